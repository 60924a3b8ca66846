Imports System.Xml

Namespace AlraTro
    ''' <summary>
    ''' A history file such as history.xml or schedulehistory.xml: HistoryDoc / HistoryItem, one
    ''' item per SaveHistory call with the fields Machine, Application, Task, ItemID, User, FileRef,
    ''' StartTime, EndTime (internal date-time format), Comment, StatsValue and StatsField. Read it
    ''' back with LoadDoc and GetNodeList("HistoryItem").
    ''' </summary>
    Public Class clsHistory
        Inherits clsRecordDoc

        ''' <summary>
        ''' Appends one item to the file, creating the file when it is missing.
        ''' </summary>
        Public Sub AddItem(ByVal HistoryFile As String, ByVal Machine As String, ByVal myApp As String, ByVal myTask As String, _
                           ByVal myID As String, ByVal myUser As String, ByVal FileRef As String, ByVal myStart As DateTime, _
                           ByVal myEnd As DateTime, ByVal myComment As String, ByVal StatsVal As String, ByVal StatsField As String)
            LoadDoc(HistoryFile, "HistoryDoc")
            Dim xItem As XmlNode = AddXMLElement(xmlDoc, xmlDoc.DocumentElement, "HistoryItem", "")
            AddXMLElement(xmlDoc, xItem, "Machine", Machine)
            AddXMLElement(xmlDoc, xItem, "Application", myApp)
            AddXMLElement(xmlDoc, xItem, "Task", myTask)
            AddXMLElement(xmlDoc, xItem, "ItemID", myID)
            AddXMLElement(xmlDoc, xItem, "User", myUser)
            AddXMLElement(xmlDoc, xItem, "FileRef", FileRef)
            AddXMLElement(xmlDoc, xItem, "StartTime", InternalDateTimeFormat(myStart))
            AddXMLElement(xmlDoc, xItem, "EndTime", InternalDateTimeFormat(myEnd))
            AddXMLElement(xmlDoc, xItem, "Comment", myComment)
            AddXMLElement(xmlDoc, xItem, "StatsValue", StatsVal)
            AddXMLElement(xmlDoc, xItem, "StatsField", StatsField)
            SaveDoc(HistoryFile)
        End Sub
    End Class
End Namespace
