' Handles the schedule form's menu, toolbar and combo-box events. Most handlers open another form,
' reload the grid through LoadGrid, or edit the schedule XML through clsScheduleDoc for the item
' that SelectID picks. A report can be run now in this process, with its row highlighted during
' the run. It can also be queued as a request file in a remote folder when configuration marks the
' platform as Service. A file system watcher on the shared folder colours grid rows as Current.n
' files appear and disappear, and a menu item switches it on and off and keeps that state in the
' user registry. Actions that advance next-run dates write entries to a schedule history file.
Imports LanmeLin.AlraTro

Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the selected item here, showing a wait cursor and colouring its row light green until
    ''' ProcessScheduleItem returns.
    ''' </summary>
    Private Sub RunReportNowOnDesktopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunReportNowOnDesktopToolStripMenuItem.Click
        Dim i As Integer
        If dgSchedule.RowCount = 0 Then Exit Sub 'no data to copy
        ' Both checks must pass before the current row is coloured and SelectID is used for the
        ' run.
        If dgSchedule.CurrentCell.RowIndex < 0 Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' i is still 0 at this point, so the saved colour is that of the row's first cell, and
        ' that one colour is written back to every cell after the run.
        Dim OldColor As Color = dgSchedule.Rows(dgSchedule.CurrentCell.RowIndex).Cells(i).Style.BackColor

        For i = 0 To dgSchedule.ColumnCount - 1
            dgSchedule.Rows(dgSchedule.CurrentCell.RowIndex).Cells(i).Style.BackColor = Color.LightGreen
        Next

        ' This call finishes before the restore loop below, so the row stays green and the cursor
        ' stays busy for the whole run.
        Call ProcessScheduleItem(crDoc, SelectID)

        For i = 0 To dgSchedule.ColumnCount - 1
            dgSchedule.Rows(dgSchedule.CurrentCell.RowIndex).Cells(i).Style.BackColor = OldColor
        Next
        Cursor = Cursors.Default
    End Sub
    Private Sub ViewReportLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewReportLogToolStripMenuItem.Click
        ' A new history viewer is created on each click. The forms shown below by their default
        ' instances, such as frmEditTag or frmExplorerMain, reuse that single instance.
        Dim frmHist As New LanmeLin.frmViewHistory
        frmHist.Show()
    End Sub

    Private Sub TagFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagFileToolStripMenuItem.Click
        frmEditTag.Show()
    End Sub

    Private Sub ReportViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportViewerToolStripMenuItem.Click
        frmExplorerMain.Show()
    End Sub

    Private Sub ReportBurstingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportBurstingToolStripMenuItem1.Click
        ShowBursting(False)
    End Sub

    Private Sub ImportScheduleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportScheduleToolStripMenuItem.Click
        MsgBox("Not Currently available", MsgBoxStyle.OkOnly, "Import Schedule")
    End Sub

    Private Sub RefreshScheduleDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshScheduleDatabaseToolStripMenuItem.Click
        LoadGrid()
    End Sub

    Private Sub RunReportNowOnServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunReportNowOnServerToolStripMenuItem.Click

        If dgSchedule.RowCount = 0 Then Exit Sub 'no data to copy
        If dgSchedule.CurrentCell.RowIndex < 0 Then Exit Sub

        ' The run-now request is only written when the Platform config tag reads "Service" and the
        ' scheduler is not suspended; otherwise a message names the condition that failed.
        If AlraTroShared.GetConfigTag("Platform", "Desktop") <> "Service" Then
            MsgBox("Scheduler not currently running as a service", MsgBoxStyle.OkOnly, "Run on Server")
        ElseIf AlraTroShared.IsSuspended = True Then
            MsgBox("Scheduler is currently Suspended", MsgBoxStyle.OkOnly, "Run Report Now")
        Else
            ' Nothing runs here: the request is a small XML document with a "Remote" root and a
            ' RunNowID setting holding the selected item's ID, saved into the folder that
            ' NextRemoteFolder returns.
            Dim newMsgDoc As New clsRemoteDoc

            newMsgDoc.ClearXML("Remote")
            newMsgDoc.SaveSettingNode("RunNowID", SelectID)
            newMsgDoc.SaveFile(AlraTroShared.NextRemoteFolder)
        End If
    End Sub

    Private Sub DatabaseConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseConnectionToolStripMenuItem.Click
        frmDatabase.Show()
    End Sub
    Private Sub EmailSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailSettingsToolStripMenuItem.Click
        Dim openform As New LanmeLin.frmSMTPSettings
        openform.Show()
    End Sub
    ''' <summary>
    ''' The work group, frequency and filter combos all rebuild the grid through LoadGrid whenever
    ''' their selection changes.
    ''' </summary>
    Private Sub cmbWorkGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWorkGroup.SelectedIndexChanged
        LoadGrid()
    End Sub

    Private Sub DorriNiaHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DorriNiaHelpToolStripMenuItem.Click
        Try
            ' If the help page cannot be opened, the exception is caught and reported as the help
            ' files being unreachable.
            System.Diagnostics.Process.Start("http:\\www.product-help.example\Help\scheduler.htm")
        Catch ex As Exception
            MsgBox("Cannot Access AlraTro Help Files")
        End Try
    End Sub

    Private Sub PurchaseNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseNowToolStripMenuItem.Click
        Dim myReseller As New clsReseller
        Call System.Diagnostics.Process.Start("http://" & myReseller.ResellerSite(AlraTroShared.ApplicationFolder & "\Reseller.xml"))
    End Sub

    Private Sub ActivateProductToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateProductToolStripMenuItem.Click
        ShowActivation()
    End Sub

    Private Sub AboutDorriNiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutDorriNiaToolStripMenuItem.Click
        frmAbout.Show()
        ' SetName runs after Show, so the title and description are filled in on a form that is
        ' already visible.
        frmAbout.SetName("AlraTro Scheduler", "Crystal Report Automation and Scheduling. Also includes Report Viewing and Bursting")
    End Sub

    Private Sub HistorySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistorySettingsToolStripMenuItem.Click
        Dim openform As New LanmeLin.frmHistorySettings
        openform.Show()
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        ' The ID is read before confirming, so the prompt names exactly the item that will be
        ' removed.
        Dim myID As String = SelectID()
        If MsgBox("Confirm you want to delete item " & myID, vbYesNo, "Delete Schedule Item") = vbYes Then
            Dim myScheduleDoc As New clsScheduleDoc
            ' Removal works on the file named by ScheduleFileName with root element "ScheduleDoc",
            ' and LoadGrid then rebuilds the grid.
            myScheduleDoc.LoadDoc(ScheduleFileName, "ScheduleDoc")
            myScheduleDoc.RemoveItem(myID)
            LoadGrid()
        End If
    End Sub

    Private Sub MappedDriveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MappedDriveToolStripMenuItem.Click
        frmMappedDrive.Show()
        ' The mapped-drive form receives both the schedule file path and the selected ID once it
        ' is shown.
        frmMappedDrive.LoadScheduleFile(ScheduleFileName, SelectID)
    End Sub
    ''' <summary>
    ''' Any Status other than "On", including the empty string sent by the Current Activity item,
    ''' only stops event raising; the path and filter keep their last values.
    ''' </summary>
    Private Sub SetMonitor(ByVal Status As String)
        If Status = "On" Then
            FileSystemWatcher1.Path = AlraTroShared.SharedFolder
            ' The part of the name after "Current." is later read as a grid row index by
            ' SetRowColor.
            FileSystemWatcher1.Filter = "Current.*"
            FileSystemWatcher1.EnableRaisingEvents = True
        Else
            FileSystemWatcher1.EnableRaisingEvents = False
        End If
    End Sub
    ''' <summary>
    ''' Creating Current.n turns grid row n light green; the Deleted handler below turns it back to
    ''' white.
    ''' </summary>
    Private Sub FileSystemWatcher1_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Created
        Dim Ext As String = System.IO.Path.GetExtension(e.FullPath)
        SetRowColor(Ext, Color.LightGreen)
    End Sub

    Private Sub CurrentActivityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentActivityToolStripMenuItem.Click
        ' The new toggle state is saved as "On" or an empty string under the Schedule form's user
        ' registry key, and the watcher is started or stopped to match.
        If CurrentActivityToolStripMenuItem.Checked = True Then
            CurrentActivityToolStripMenuItem.Checked = False
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "View Current Status", "")
            SetMonitor("")
        Else
            CurrentActivityToolStripMenuItem.Checked = True
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "View Current Status", "On")
            SetMonitor("On")
        End If
    End Sub
    Private Sub FileSystemWatcher1_Deleted(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Deleted
        Dim Ext As String = System.IO.Path.GetExtension(e.FullPath)
        SetRowColor(Ext, Color.White)
    End Sub
    ''' <summary>
    ''' Maps a Current file's extension to a grid row. For Current.3, the extension ".3" trims to
    ''' "3", which is numeric, so every cell of Rows(3), the fourth row, takes the colour. A
    ''' non-numeric extension changes nothing. DoEvents lets the grid repaint at once.
    ''' </summary>
    Private Sub SetRowColor(ByVal Ext As String, ByVal myColor As Color)
        Ext = Ext.TrimStart("."c)
        If IsNumeric(Ext) Then
            Dim Row As Integer = CInt(Ext)
            For Each cell As DataGridViewCell In dgSchedule.Rows(Row).Cells
                cell.Style.BackColor = myColor
            Next
        End If
        Application.DoEvents()
    End Sub

    Private Sub ToolStripFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripFilter.Click
        frmScheduleFilter.Show()
        frmScheduleFilter.LoadScheduleItem(SelectID)
    End Sub

    Private Sub SetDebugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDebugToolStripMenuItem.Click
        ' InputBox returns an empty string on Cancel, so cancelling reaches the "" case below just
        ' as entering nothing does.
        Dim myDebug As String = InputBox("Debug Command", "Enter a Debug Option (or Help for a List of Commands)")

        If myDebug = "Help" Then
            MsgBox("Burst, Parameters, Report, Service, Help", MsgBoxStyle.OkOnly, "Debug Commands")
        Else
            ' Matching is case-sensitive, and any other text falls through with no effect and no
            ' message. The empty string is accepted along with the four named options and is
            ' passed on unchanged.
            Select Case myDebug
                Case "", "Burst", "Parameters", "Report", "Service"
                    SetTraceCommon(myDebug)
                    ' The option is always applied locally first; SetEngineDebug is only called
                    ' when the user also answers Yes for the service.
                    If MsgBox("Debug set to " & myDebug & vbCrLf & _
                              "Do you want to set this for the Service?", vbYesNo) = vbYes Then
                        SetEngineDebug(myDebug)
                    End If
            End Select
        End If
    End Sub

    Private Sub DeleteTraceWebPagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTraceWebPagesToolStripMenuItem.Click
        If MsgBox("Confirm You want to Delete Trace Web Pages", vbYesNo) = vbYes Then
            ' SharedFolder is joined to "Web" with no separator, so it has to end with one. Every
            ' file in that folder whose name ends in Trace.html is deleted.
            For Each MyFile As String In System.IO.Directory.GetFiles(SharedFolder & "Web", "*Trace.html")
                System.IO.File.Delete(MyFile)
            Next
        End If
    End Sub

    Private Sub AllScheduleItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllScheduleItemsToolStripMenuItem.Click
        ' The grid checks only block the action on an empty grid; the loop below works from the
        ' schedule file, not from the current row.
        If dgSchedule.RowCount = 0 Then Exit Sub 'no data to copy
        If dgSchedule.CurrentCell.RowIndex < 0 Then Exit Sub

        Dim Choice As MsgBoxResult = MsgBox("Confirm you wish to advance this Schedule Item", vbYesNo, "Advance All Schedule Items to the next available date")
        If Choice = MsgBoxResult.Yes Then
            Dim myScheduleDoc As New clsScheduleDoc
            ' Both advance actions read schedule.xml in the shared folder with root "Schedule",
            ' unlike Remove and Insert, which use ScheduleFileName.
            myScheduleDoc.LoadDoc(AlraTroShared.SharedFolder & "schedule.xml", "Schedule")

            Dim myScheduleIDs As System.Xml.XmlNodeList
            ' Every ScheduleID element anywhere in the document is visited, and its text is used
            ' to look up that item's NextRun field.
            myScheduleIDs = myScheduleDoc.xmlDoc.GetElementsByTagName("ScheduleID")

            For Each myScheduleID As System.Xml.XmlNode In myScheduleIDs
                Dim myID As String = myScheduleID.InnerText
                Dim NextRunDate As String = myScheduleDoc.GetField("ScheduleID", myID, "NextRun")
                ' Items with no NextRun are skipped without a history entry. An item whose next
                ' run is already past is moved on by ProcessSetNextRunField and its new date is
                ' logged. One still in the future is left alone, and the ignored request is logged
                ' with its current date. Each entry uses Now for both its start and end time.
                If NextRunDate <> "" Then
                    If IsPastDateTime(NextRunDate) = True Then
                        myScheduleDoc.ProcessSetNextRunField(myID)
                        SaveHistory(AlraTroShared.SharedFolder & "ScheduleHistory.xml", "Admin", "Advance Item", myID, "Schedule.xml", Now, Now, "Item NextRunDate Advanced to " & myScheduleDoc.GetField("ScheduleID", myID, "NextRun"))
                    Else
                        SaveHistory(AlraTroShared.SharedFolder & "ScheduleHistory.xml", "Admin", "Advance Item", myID, "Schedule.xml", Now, Now, "Request to advance NextRunDate ignored as aleady " & myScheduleDoc.GetField("ScheduleID", myID, "NextRun"))
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub ThisScheduleItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThisScheduleItemToolStripMenuItem.Click
        If dgSchedule.RowCount = 0 Then Exit Sub 'no data to copy
        If dgSchedule.CurrentCell.RowIndex < 0 Then Exit Sub

        Dim Choice As MsgBoxResult = MsgBox("Confirm you wish to advance this Schedule Item", vbYesNo, "Advance Schedule Item " & SelectID)
        If Choice = MsgBoxResult.Yes Then
            Dim myScheduleDoc As New clsScheduleDoc
            myScheduleDoc.LoadDoc(AlraTroShared.SharedFolder & "schedule.xml", "Schedule")

            Dim NextRunDate As String = myScheduleDoc.GetField("ScheduleID", SelectID, "NextRun")
            ' The rules match the all-items action, except that an unscheduled item with an empty
            ' NextRun is logged as not advanceable instead of being skipped silently.
            If NextRunDate = "" Then
                SaveHistory(AlraTroShared.SharedFolder & "ScheduleHistory.xml", "Admin", "Advance Item", SelectID, "Schedule.xml", Now, Now, "Cannot advance NextRunDate if currently unscheduled")
            Else
                If IsPastDateTime(NextRunDate) = True Then
                    myScheduleDoc.ProcessSetNextRunField(SelectID)
                    SaveHistory(AlraTroShared.SharedFolder & "ScheduleHistory.xml", "Admin", "Advance Item", SelectID, "Schedule.xml", Now, Now, "Item NextRunDate Advanced to " & myScheduleDoc.GetField("ScheduleID", SelectID, "NextRun"))
                Else
                    SaveHistory(AlraTroShared.SharedFolder & "ScheduleHistory.xml", "Admin", "Advance Item", SelectID, "Schedule.xml", Now, Now, "Request to advance NextRunDate ignored as aleady " & myScheduleDoc.GetField("ScheduleID", SelectID, "NextRun"))
                End If
            End If
        End If
    End Sub

    Private Sub ProcessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessToolStripMenuItem.Click
        InsertItem("Process File (*.bat)|*.bat|All Files (*.*)|*.*", "Process")
    End Sub

    Private Sub CrystalReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrystalReportToolStripMenuItem.Click
        InsertItem("Crystal Report (*.rpt)|*.rpt|All Files (*.*)|*.*", "Crystal Report")
    End Sub

    ''' <summary>
    ''' Asks for a file of FileFilter and adds it as a schedule item of ItemApplication.
    ''' </summary>
    Private Sub InsertItem(ByVal FileFilter As String, ByVal ItemApplication As String)
        Dim dlgFile As New OpenFileDialog
        Dim myScheduleDoc As New clsScheduleDoc

        dlgFile.Filter = FileFilter
        If dlgFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            myScheduleDoc.LoadDoc(ScheduleFileName, "ScheduleDoc")
            ' The chosen file is added as a schedule item of that application.
            myScheduleDoc.AddItem(dlgFile.FileName, ItemApplication)

            Cursor = Cursors.Default
        End If
        ' The grid is reloaded even when the dialog is cancelled, while the wait cursor is only
        ' set and reset when a file was chosen.
        LoadGrid()

    End Sub

    Private Sub ResetFormLocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetFormLocationToolStripMenuItem.Click
        ' Normal state is restored first so the window leaves a maximised or minimised state
        ' before the fixed position of 162,100 and size of 1126 by 446 are applied.
        Me.WindowState = FormWindowState.Normal
        Me.Left = 162
        Me.Top = 100
        Me.Width = 1126
        Me.Height = 446
    End Sub

    Private Sub btnItemStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItemStats.Click
        frmItemHistory.Show()
        frmItemHistory.LoadScheduleItem(SelectID)

    End Sub

    Private Sub OptionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionButton.Click
        EditOptions()
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and the Options menu item, so both open the options form loaded
    ''' with the selected item.
    ''' </summary>
    Private Sub EditOptions()
        frmOptions.Show()
        frmOptions.LoadScheduleItem(SelectID)
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        EditOptions()
    End Sub

    Private Sub FilterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterToolStripMenuItem1.Click
        frmScheduleFilter.Show()
        frmScheduleFilter.LoadScheduleItem(SelectID)
    End Sub

    Private Sub StatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem.Click
        frmItemHistory.Show()
        frmItemHistory.LoadScheduleItem(SelectID)
    End Sub

    Private Sub ManageListsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageListsToolStripMenuItem.Click
        frmEditList.Show()
    End Sub

    Private Sub cmbFreq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFreq.SelectedIndexChanged
        LoadGrid()
    End Sub

    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilter.SelectedIndexChanged
        LoadGrid()
    End Sub

    Private Sub TestSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestSettingsToolStripMenuItem.Click
        Dim myDiagnostic As New LanmeLin.frmDiagnosis
        myDiagnostic.Show()
    End Sub

    Private Sub ProcessRemoteFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessRemoteFolderToolStripMenuItem.Click
        ' ProcessRemote is only called when ServerMsgCount is non-zero; at zero the user is told
        ' and nothing runs.
        Dim MsgCount As Integer = ServerMsgCount()
        If MsgCount = 0 Then
            MsgBox("No Remote Messages to Process")
            Exit Sub
        End If

        ProcessRemote(crDoc)
        MsgBox("Remote Messages Processed")
    End Sub

    Private Sub OpenScheduleDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenScheduleDatabaseToolStripMenuItem.Click
        Dim dlgFile As New OpenFileDialog
        dlgFile.Filter = "Schedule Database (schedule.xml)|schedule.xml|All Files|*.*"

        If dlgFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' ScheduleFileName is changed before loading, so it keeps the new path even if
                ' LoadGrid or ShowScheduleStatus throws. Either exception is shown in a message
                ' rather than leaving the handler.
                ScheduleFileName = dlgFile.FileName
                LoadGrid()
                ShowScheduleStatus()
            Catch ex As Exception
                MsgBox("Error Opening Schedule Database: " & ex.Message)
            End Try
        End If

    End Sub

    Private Sub UserManualMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManualMenuItem.Click
        Try
            ' A failure to open the manual is caught the same way as the scheduler help page
            ' above.
            System.Diagnostics.Process.Start("http:\\www.product-help.example\Help\AlraTroSuite.pdf")
        Catch ex As Exception
            MsgBox("Cannot Access AlraTro Help Files")
        End Try
    End Sub

    Private Sub LatestVersionMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LatestVersionMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://www.product-help.example/Help/version.htm")
        Catch ex As Exception
            MsgBox("Cannot Access AlraTro Help Files")
        End Try
    End Sub

    ''' <summary>
    ''' Edits both the minimum and the maximum date field adjustment, one after the other, each
    ''' stored as text under the System user registry key.
    ''' </summary>
    Private Sub MaximumAdjustmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaximumAdjustmentToolStripMenuItem.Click
        Dim DateField As String = GetUserReg("Software\AlraTro\Explorer\System", "DateFieldMinAdjustment")
        ' An empty stored value is shown as "blank" in the prompt.
        If DateField = "" Then DateField = "blank"

        If MsgBox("Current Minimim Adjustment is " & DateField & vbCrLf & _
                    "Do you you wish to modify?", vbYesNo, "Minimum Date Field Adjustment") = vbYes Then
            DateField = InputBox("Enter New value for Minimum Date Field Adjustment")
            ' A blank entry ends the whole handler, so leaving the minimum blank also skips the
            ' maximum prompt.
            If DateField = "" Then
                MsgBox("Adjustment cannot be blank")
                Exit Sub
            End If
            ' Non-numeric input is ignored without a message. CInt rounds before the sign test,
            ' but the original text is stored: "-2.5" rounds to -2 and is saved as "-2.5", while
            ' "-0.4" rounds to 0 and is rejected.
            If IsNumeric(DateField) Then
                Dim DateFieldNumeric As Integer = CInt(DateField)
                If DateFieldNumeric < 0 Then
                    SetUserReg("Software\AlraTro\Explorer\System", "DateFieldMinAdjustment", DateField)
                    MsgBox("New Minimum Value Saved")
                Else
                    MsgBox("ERROR: Minimum Adjustment value must be a negative number")
                End If
            End If
        End If

        DateField = GetUserReg("Software\AlraTro\Explorer\System", "DateFieldMaxAdjustment")
        If DateField = "" Then DateField = "blank"

        If MsgBox("Current Maximim Adjustment is " & DateField & vbCrLf & _
                    "Do you you wish to modify?", vbYesNo, "Maximum Date Field Adjustment") = vbYes Then
            DateField = InputBox("Enter New value for Maximum Date Field Adjustment")
            If DateField = "" Then
                MsgBox("Adjustment cannot be blank")
                Exit Sub
            End If
            If IsNumeric(DateField) Then
                Dim DateFieldNumeric As Integer = CInt(DateField)
                ' The maximum must round to a positive whole number, so "0.6" rounds to 1 and is
                ' saved as "0.6", while "0.4" rounds to 0 and is rejected.
                If DateFieldNumeric > 0 Then
                    SetUserReg("Software\AlraTro\Explorer\System", "DateFieldMaxAdjustment", DateField)
                    MsgBox("New Maximum Value Saved")
                Else
                    MsgBox("ERROR: Maximum Adjustment value must be greater than 0")
                End If
            End If
        End If
    End Sub
End Class
