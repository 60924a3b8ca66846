' Menu handlers for the schedule form. They open the selected Crystal Report item in the explorer
' form, open the encryption settings and send-report forms, create a backup, and restore a
' schedule and parameters pair from the Backup folder. Backup and restore each append an entry to
' History.xml through SaveHistory.
Imports LanmeLin
Imports LanmeLin.AlraTro
Imports System.IO

Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    Private Sub RunReportInViewerFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunReportInViewerFormToolStripMenuItem.Click
        ' An empty grid returns silently, before CurrentCell is read; a negative row index gets a
        ' message instead.
        If dgSchedule.RowCount = 0 Then Exit Sub
        'determine which report we intend to see
        If dgSchedule.CurrentCell.RowIndex < 0 Then
            MsgBox("No Schedule Item Selected")
            Exit Sub
        End If
        ' Only an exact "Crystal Report" match continues, because the explorer form is given a
        ' report file to load.
        If SelectApp() <> "Crystal Report" Then
            MsgBox("Can only use this menu item if Schedule Item is a Crystal Report")
            Exit Sub
        End If
        Dim sScheduleID As String = SelectID()
        ' open the schedule xml file
        Dim Schedule As New clsRecordDoc
        ' The schedule file is reread from the shared folder each time, so the report file comes
        ' from what is on disk, not from the grid.
        Schedule.LoadDoc(SharedFolder() & "schedule.xml", "Schedule")
        'get the report file for the schedule item
        Dim ReportFile As String = Schedule.GetField("ScheduleID", sScheduleID, "ScheduleFile", "")
        'Display that report file in Main -- this only works right now for crystal Reports
        frmExplorerMain.Show()
        frmExplorerMain.LoadReportFile(ReportFile)
        frmExplorerMain.Refresh()

    End Sub

    Private Sub EncryptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncryptionToolStripMenuItem.Click
        Dim f As New frmEncryptionSetting
        f.Show()
    End Sub

    Private Sub BackupScheduleDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupScheduleDatabaseToolStripMenuItem.Click
        LanmeLin.AlraTro.AlraTroShared.ProcessBackup()
        ' The history text ends with the current two-digit month from the "MM" format, e.g.
        ' "Backup Created for 07".
        SaveHistory("History.xml", "AlraTro Scheduler", "Schedule", "Backup", "", Now, Now, "Backup Created for " & Now.ToString("MM"), "", "")
    End Sub

    Private Sub RestoreScheduleDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreScheduleDatabaseToolStripMenuItem.Click
        Dim Ofiledialog As New OpenFileDialog
        Ofiledialog.Filter = "Schedule Backup|Schedule*.xml|All Files (*.*)|*.*"
        Ofiledialog.InitialDirectory = SharedFolder() & "Backup"
        ' Cancelling the dialog leaves everything unchanged.
        If Ofiledialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim SchedPath As String = Ofiledialog.FileName
            If MsgBox("Confirm you want to restore " & SchedPath, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                'get the corresponding parameters.xml backup for the schedule---
                Dim ParamFile As String = SharedFolder() & "Backup\" & "parameters" & SchedPath.Substring(SchedPath.Length - 6, 2) & ".xml"
                ' Without the matching Parameters backup neither file is copied, so the two stay
                ' matched.
                If Not File.Exists(ParamFile) Then
                    MsgBox("No matching parameters backup " & ParamFile & " - nothing restored", MsgBoxStyle.OkOnly, "Restore")
                    Exit Sub
                End If
                'copy these files to their regeneration position--- schedule.xml and parameters.xml
                File.Copy(SchedPath, SharedFolder() & "schedule.xml", True)
                File.Copy(ParamFile, SharedFolder() & "parameters.xml", True)

                MsgBox("Files Restored")
                ' The history entry keeps the backup path that was restored.
                SaveHistory("History.xml", "AlraTro Scheduler", "Schedule", "Restore", SchedPath, Now, Now, "Restore from Backup", "", "")
            End If
        End If
    End Sub

    Private Sub SendTestMessageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendTestMessageToolStripMenuItem.Click
        frmSendReport.Show()
    End Sub
End Class
