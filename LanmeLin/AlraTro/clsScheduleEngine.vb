Imports CrystalDecisions.CrystalReports.Engine

Namespace AlraTro
    ''' <summary>
    ''' The desktop scheduler that Main starts when config.xml's Platform is "Desktop": on its
    ''' timer it runs each item of the schedule whose NextRun has passed, unless the scheduler is
    ''' suspended or busy, and moves that item on.
    ''' </summary>
    Public Class clsScheduleEngine
        Inherits clsScheduleDoc

        Public HistoryFile As String = ""
        ''' <summary>
        ''' The earliest NextRun of the schedule, as RefreshRunDate last found it.
        ''' </summary>
        Public NextRunDate As Date = DateSerial(1500, 1, 1)
        Private WithEvents ScheduleTimer As New System.Windows.Forms.Timer

        ''' <summary>
        ''' Writes an empty schedule.xml to the shared folder when there is none yet.
        ''' </summary>
        Public Sub SaveScheduleFile()
            If IO.File.Exists(SharedFolder() & "schedule.xml") Then Exit Sub
            ClearXML("Schedule")
            SaveDoc(SharedFolder() & "schedule.xml")
        End Sub

        ''' <summary>
        ''' Reads the schedule file again, since the scheduler window changes it, and finds the
        ''' earliest NextRun.
        ''' </summary>
        Public Sub RefreshRunDate()
            LoadDoc(xmlFile, RootNode)
            NextRunDate = DateSerial(1500, 1, 1)
            For Each xNextRun As Xml.XmlNode In xmlDoc.GetElementsByTagName("NextRun")
                If IsInternalDateTimeFormat(xNextRun.InnerText) Then
                    Dim dtNext As Date = DateTimeExtract(xNextRun.InnerText)
                    If NextRunDate.Year < 2000 Or dtNext < NextRunDate Then NextRunDate = dtNext
                End If
            Next
        End Sub

        Public Sub StartTimer()
            ScheduleTimer.Interval = 30000
            ScheduleTimer.Start()
        End Sub

        Private Sub ScheduleTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ScheduleTimer.Tick
            RunDueItems()
        End Sub

        ''' <summary>
        ''' The timer's work: runs every due item, one at a time, with the busy flag set.
        ''' </summary>
        Public Sub RunDueItems()
            If IsSuspended() Or IsBusy() Then Exit Sub
            RefreshRunDate()
            Dim myIDs As New List(Of String)
            For Each xID As Xml.XmlNode In xmlDoc.GetElementsByTagName("ScheduleID")
                If IsDue(xID.InnerText) Then myIDs.Add(xID.InnerText)
            Next
            If myIDs.Count = 0 Then Exit Sub
            For Each ItemID As String In myIDs
                SetBusy("Desktop Scheduler processing item " & ItemID)
                Try
                    ProcessItem(New ReportDocument, ItemID, HistoryFile)
                Finally
                    ClearBusy()
                End Try
            Next
            RefreshRunDate()
        End Sub
    End Class
End Namespace
