' Shows a Crystal Report's file dates, comments, selection formula and tables, and edits the
' record, group and data selection overrides stored for one schedule entry in the shared
' schedule.xml. LoadScheduleItem reads the entry and rejects any application other than "Crystal
' Report". It then calls LoadReport, overlays the saved overrides and fills the wizard combo.
' LoadReport sets the shared CanSave flag, which btnSave checks before SaveForm writes each flag
' and formula back to the same entry. The other buttons open related forms on the current file
' name or reload the report.
Imports CrystalDecisions.CrystalReports.Engine
Imports LanmeLin.AlraTro
Public Class frmScheduleFilter

    ''' <summary>
    ''' Starts True and is only changed by LoadReport, so if the report file is missing and
    ''' LoadReport never runs, saving is still allowed.
    ''' </summary>
    Dim CanSave As Boolean = True
    ''' <summary>
    ''' Opens the report only to read its properties and closes it on both the success and error
    ''' paths; it also resets txtRecordSelection to the report's own formula.
    ''' </summary>
    Sub LoadReport(ByVal RptFile As String)
        Dim rpt As New ReportDocument
        Dim tbl As Table
        Dim tli As CrystalDecisions.Shared.TableLogOnInfo

        txtFileName.Text = RptFile

        Try
            rpt.Load(RptFile)

            'Get File Creation and LastWrite date and time
            Dim f As New System.IO.FileInfo(RptFile)
            ' Day, abbreviated month, four-digit year and 24-hour time.
            lblCreated.Text = f.CreationTime.ToString("dd-MMM-yyyy HH:mm")
            lblModified.Text = f.LastWriteTime.ToString("dd-MMM-yyyy HH:mm")
            txtComments.Text = rpt.SummaryInfo.ReportComments
            txtRecordSelection.Text = rpt.DataDefinition.RecordSelectionFormula

            If rpt.IsRPTR Then
                chkRPTR.Checked = True
            Else
                chkRPTR.Checked = False
            End If

            'What objects are used in this report?
            If rpt.Database.Tables.Count = 0 Then
                lblDatabase.Text = "Warning - no tables in the main report so a Filter cannot be applied"
                ' A report with no main tables cannot take a filter, so saving is blocked until a
                ' later load finds tables.
                CanSave = False
            Else
                ' Cleared here so the loop below appends exactly one line per table.
                lblDatabase.Text = ""
                CanSave = True
            End If

            For Each tbl In rpt.Database.Tables
                tli = tbl.LogOnInfo
                ' For example, a table Orders on server S1 and database D1 adds "Orders
                ' (Server=S1; Database=D1)".
                lblDatabase.Text += tbl.Name & " (Server=" & tli.ConnectionInfo.ServerName & "; Database=" & tli.ConnectionInfo.DatabaseName & ")" & vbCrLf
            Next

            rpt.Close()
            rpt = Nothing

        Catch ex As Exception
            ' If loading fails before the table count is checked, CanSave keeps whatever value it
            ' had before.
            rpt.Close()
            MsgBox("Error- " & ex.Message, MsgBoxStyle.OkOnly, "Report Properties")
        End Try
    End Sub

    ''' <summary>
    ''' Each GetField call looks up the record whose ScheduleID equals ID and returns the named
    ''' field, or the given default when the field is absent.
    ''' </summary>
    Sub LoadScheduleItem(ByVal ID As String)

        Dim clsRecordDoc As New clsRecordDoc
        Dim cFile As String = AlraTroShared.SharedFolder & "schedule.xml"
        Dim sel As String

        lScheduleID.Text = ID
        clsRecordDoc.LoadDoc(cFile, "Schedule")
        clsRecordDoc.GetIndex(ID)

        txtFileName.Text = clsRecordDoc.GetField("ScheduleID", ID, "ScheduleFile", "")
        lApplication.Text = clsRecordDoc.GetField("ScheduleID", ID, "Application", "")
        ' The match is exact, and the form closes before any report or filter is loaded.
        If lApplication.Text <> "Crystal Report" Then
            MsgBox("This form only available for Crystal Reports")
            Me.Close()
            Exit Sub
        End If

        If IO.File.Exists(txtFileName.Text) Then
            'The file exists
            txtFileName.BackColor = Color.White
            ' LoadReport must run first because it fills txtRecordSelection from the report; the
            ' saved override below replaces it only when the flag is "Yes".
            Call LoadReport(txtFileName.Text)

            'Load the filters -- Record Selection Formula
            sel = clsRecordDoc.GetField("ScheduleID", ID, "ModifyRecordSelection", "No")
            If sel = "Yes" Then
                chkRecordSelection.Checked = True
                txtRecordSelection.Text = clsRecordDoc.GetField("ScheduleID", ID, "NewRecordSelection", "No")
            Else
                chkRecordSelection.Checked = False
            End If

            'Group Selection Fomula
            sel = clsRecordDoc.GetField("ScheduleID", ID, "ModifyGroupSelection", "No")
            If sel = "Yes" Then
                chkGroupSelection.Checked = True
                txtGroupSelection.Text = clsRecordDoc.GetField("ScheduleID", ID, "NewGroupSelection", "No")
            Else
                chkGroupSelection.Checked = False
            End If

            'Data Selection Fomula
            sel = clsRecordDoc.GetField("ScheduleID", ID, "ModifyDataSelection", "No")
            If sel = "Yes" Then
                chkDataSelection.Checked = True
                txtDataSelection.Text = clsRecordDoc.GetField("ScheduleID", ID, "NewDataSelection", "No")
            Else
                chkDataSelection.Checked = False
            End If

        Else
            ' A red box marks a missing file; in that case the saved filters are not shown at all.
            txtFileName.BackColor = Color.Red
        End If
        ' Runs in both branches, so the wizard list is available even when the file is missing.
        Call LoadWizard()
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Call ShowScheduleForm(cmbWizard.Text, lScheduleID.Text)
    End Sub

    Private Sub OpenReportFile()
        Dim frm As New OpenFileDialog
        frm.Filter = "Crystal Report (*.rpt)|*.rpt|All Files|*.*"
        If frm.ShowDialog = DialogResult.OK Then
            'Save the current crystal report
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\ReportProperty", "CurrentFile", frm.FileName)
            LoadReport(frm.FileName)
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        Call OpenReportFile()
    End Sub

    Private Sub btnParameters_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnParameters.Click
        Dim p As New frmReportParameterDesign
        p.Show()
        p.LoadReport(txtFileName.Text)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        If CanSave = True Then
            SaveForm()
        Else
            MsgBox("Cannot save filters for a report with no main database", , "Cannot Save")
        End If
    End Sub

    ''' <summary>
    ''' Reloads schedule.xml from disk rather than reusing the copy read at load time, then saves
    ''' the whole document once at the end.
    ''' </summary>
    Private Sub SaveForm()
        Dim clsRecordDoc As New clsRecordDoc
        Dim ID As String = lScheduleID.Text

        clsRecordDoc.LoadDoc(AlraTroShared.SharedFolder & "schedule.xml", "Schedule")
        If chkRecordSelection.Checked = True Then
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "ModifyRecordSelection", "Yes")
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "NewRecordSelection", txtRecordSelection.Text)
        Else
            ' Only the flag is written here; any earlier NewRecordSelection text stays in the file
            ' and reappears if the flag is later set back to "Yes".
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "ModifyRecordSelection", "No")
        End If

        If chkGroupSelection.Checked = True Then
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "ModifyGroupSelection", "Yes")
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "NewGroupSelection", txtGroupSelection.Text)
        Else
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "ModifyGroupSelection", "No")
        End If

        If chkDataSelection.Checked = True Then
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "ModifyDataSelection", "Yes")
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "NewDataSelection", txtDataSelection.Text)
        Else
            clsRecordDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ID, "ModifyDataSelection", "No")
        End If

        clsRecordDoc.SaveDoc(AlraTroShared.SharedFolder & "schedule.xml")
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOLE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOLE.Click
        Dim o As New frmOLEProperties
        o.Show()
        ' The OLE form opens even with no file name, but a report is loaded into it only when one
        ' is set.
        If txtFileName.Text <> "" Then o.LoadReport(txtFileName.Text)
    End Sub


    ''' <summary>
    ''' Fills cmbWizard from the current application name; the 4 is passed through unchanged.
    ''' </summary>
    Private Sub LoadWizard()
        'Load Combo
        AlraTroShared.LoadWizardCombo(cmbWizard, lApplication.Text, 4)

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        If txtFileName.Text = "" Then
            MsgBox("No Report specified")
            Exit Sub
        End If

        ' A missing file gives the same message as an empty name.
        If System.IO.File.Exists(txtFileName.Text) = False Then
            MsgBox("No Report specified")
            Exit Sub
        End If

        Call LoadReport(txtFileName.Text)

    End Sub
End Class
