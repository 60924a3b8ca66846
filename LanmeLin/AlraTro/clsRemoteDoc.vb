Imports System.IO
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine

Namespace AlraTro
    ''' <summary>
    ''' A request file of the Remote folder, Remote0000.xml and on, as frmSchedule writes them:
    ''' Remote / RunNowID holds the ID of the schedule item to run now.
    ''' </summary>
    Public Class clsRemoteDoc
        Inherits clsSettingDoc

        ''' <summary>
        ''' Runs the request of every xml file in the folder, in name order, through
        ''' ProcessScheduleItem, and deletes each file first, so a request that fails is not run
        ''' again. A file that can't be read is logged and deleted as well.
        ''' </summary>
        Public Sub ProcessFolder(ByRef crDoc As ReportDocument, ByVal RemoteFolder As String)
            If Not Directory.Exists(RemoteFolder) Then Exit Sub
            Dim myFiles() As String = Directory.GetFiles(RemoteFolder, "*.xml")
            Array.Sort(myFiles)
            For Each myFile As String In myFiles
                Dim RunNowID As String = ""
                Try
                    LoadDoc(myFile, "Remote")
                    RunNowID = GetSettingNode("RunNowID", "")
                Catch ex As XmlException
                    WriteEventError("AlraTro Explorer", "Remote request " & myFile & " could not be read: " & ex.Message)
                End Try
                File.Delete(myFile)
                If RunNowID <> "" Then
                    If TraceCommon = "Service" Then TraceSave("Remote request to run " & RunNowID)
                    ProcessScheduleItem(crDoc, RunNowID)
                End If
            Next
        End Sub
    End Class
End Namespace
