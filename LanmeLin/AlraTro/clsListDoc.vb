Imports System.Xml

Namespace AlraTro
    ''' <summary>
    ''' A plain list of values, one element each under the root, such as printers.xml:
    ''' PrinterDoc / Printer. NewList and SaveItem fill the list, SaveList writes it, LoadList reads
    ''' it back; a missing file loads as an empty list.
    ''' </summary>
    Public Class clsListDoc
        Inherits clsSettingDoc

        Private ListItems() As String = {}

        Public ReadOnly Property Count() As Integer
            Get
                Return ListItems.Length
            End Get
        End Property

        ''' <summary>
        ''' Starts a new list with slots 0 to MaxIndex, so NewList(-1) gives an empty list.
        ''' </summary>
        Public Sub NewList(ByVal MaxIndex As Integer)
            ReDim ListItems(MaxIndex)
        End Sub

        Public Sub SaveItem(ByVal Index As Integer, ByVal ItemValue As String)
            ListItems(Index) = ItemValue
        End Sub

        Public Function FullList() As String()
            Return ListItems
        End Function

        Public Sub LoadList(ByVal FileName As String, ByVal Root As String, ByVal RecordName As String)
            LoadDoc(FileName, Root)
            Dim xList As XmlNodeList = xmlDoc.GetElementsByTagName(RecordName)
            ReDim ListItems(xList.Count - 1)
            For I As Integer = 0 To xList.Count - 1
                ListItems(I) = xList(I).InnerText
            Next
        End Sub

        Public Sub SaveList(ByVal FileName As String, ByVal Root As String, ByVal RecordName As String)
            xmlFile = FileName
            ClearXML(Root)
            Dim xRoot As XmlNode = xmlDoc.SelectSingleNode(Root)
            For Each myItem As String In ListItems
                AddXMLElement(xmlDoc, xRoot, RecordName, myItem)
            Next
            SaveFile(FileName)
        End Sub
    End Class
End Namespace
