Imports System.IO
Imports System.Xml

Namespace AlraTro
    ''' <summary>
    ''' The history clean-up that CheckHistory runs. HistorySettings.xml (HistorySettingsDoc) holds
    ''' KeepDays (history items older than this are removed; 0 keeps everything), ProcessDays (days
    ''' between clean-ups) and NextRun (internal date-time format; when missing, the clean-up is due).
    ''' </summary>
    Public Class clsHistoryProcessing
        Inherits clsSettingDoc

        Public KeepDays As Integer = 90
        Public ProcessDays As Integer = 7
        Public NextRun As DateTime = Now

        Public Sub LoadSettings(ByVal FileName As String)
            LoadDoc(FileName, "HistorySettingsDoc")
            KeepDays = Val(GetSettingNode("KeepDays", "90"))
            ProcessDays = Val(GetSettingNode("ProcessDays", "7"))
            Dim myNextRun As String = GetSettingNode("NextRun", "")
            If IsInternalDateTimeFormat(myNextRun) Then NextRun = DateTimeExtract(myNextRun) Else NextRun = Now
        End Sub

        Public Sub SaveSettings(ByVal FileName As String)
            xmlFile = FileName
            ClearXML("HistorySettingsDoc")
            SaveSettingNode("KeepDays", KeepDays.ToString)
            SaveSettingNode("ProcessDays", ProcessDays.ToString)
            SaveSettingNode("NextRun", InternalDateTimeFormat(NextRun))
            SaveFile(FileName)
        End Sub

        ''' <summary>
        ''' Removes the items older than KeepDays from every history file (every xml file of the
        ''' shared folder whose root is HistoryDoc). With SetNextRun, NextRun moves on ProcessDays
        ''' from now and the settings file is saved.
        ''' </summary>
        Public Sub ProcessHistory(ByVal SetNextRun As Boolean)
            If KeepDays > 0 Then
                Dim myLimit As String = InternalDateTimeFormat(Now.AddDays(-KeepDays))
                For Each myFile As String In Directory.GetFiles(SharedFolder(), "*.xml")
                    Dim myHistory As New clsHistory
                    Try
                        myHistory.LoadDoc(myFile, "HistoryDoc")
                    Catch ex As XmlException
                        Continue For
                    End Try
                    If myHistory.RootNode <> "HistoryDoc" Then Continue For
                    Dim myOld As New List(Of XmlNode)
                    For Each xItem As XmlNode In myHistory.GetNodeList("HistoryItem")
                        ' The internal format sorts as text, so an older time compares lower.
                        If SearchForTag(xItem, "StartTime") < myLimit Then myOld.Add(xItem)
                    Next
                    If myOld.Count > 0 Then
                        For Each xItem As XmlNode In myOld
                            xItem.ParentNode.RemoveChild(xItem)
                        Next
                        myHistory.SaveDoc(myFile)
                    End If
                Next
            End If
            If SetNextRun Then
                NextRun = Now.AddDays(ProcessDays)
                If xmlFile <> "" Then SaveSettings(xmlFile)
            End If
        End Sub
    End Class
End Namespace
