' Emails either a Crystal report, exported on the fly to a chosen format, or a file the user
' picks, optionally passed through a named encryption setting. On load the format and encryption
' lists are filled first, then the fields are restored from per-user registry values and a shared
' message file; every close writes them back. LoadReport has to run before the process-report
' option can be ticked, while SetAttach puts the form in plain attachment mode. The chosen format
' sets the file name's extension and whether the export may become the message body. Send checks
' the addresses, exports or encrypts, mails the result and writes a history entry.
Imports CrystalDecisions.CrystalReports.Engine
Imports LanmeLin.AlraTro
Imports System.IO
Imports System.Xml

Public Class frmSendReport

    ''' <summary>
    ''' Report loaded by LoadReport and used at send time for database login, export and the history
    ''' row count; it stays Nothing until LoadReport runs.
    ''' </summary>
    Private myReport As ReportDocument
    ''' <summary>
    ''' Path of the loaded report; an empty value means no report, which
    ''' ChkProcessReport_CheckedChanged uses to refuse report mode.
    ''' </summary>
    Private CurrentReport As String = ""

    ''' <summary>
    ''' The format strings added here are matched word for word in UpdateExtension, passed to
    ''' ExportReportToDisk and saved to the registry by text, so renaming one means changing all of
    ''' those places.
    ''' </summary>
    Private Sub LoadCombos()
        Dim xMyRecord As New clsRecordDoc
        cmbFormat.Items.Clear()
        cmbFormat.Items.Add("Crystal Report")
        cmbFormat.Items.Add("RPTR Locked Crystal Report")
        cmbFormat.Items.Add("Excel")
        cmbFormat.Items.Add("Excel Record")
        cmbFormat.Items.Add("Excel Record Retain Position")
        cmbFormat.Items.Add("Excel Workbook")
        cmbFormat.Items.Add("Excel Workbook Retain Position")
        cmbFormat.Items.Add("Acrobat File")
        cmbFormat.Items.Add("Rich Text")
        cmbFormat.Items.Add("Editable Rich Text")
        cmbFormat.Items.Add("Text File")
        cmbFormat.Items.Add("CSV File")
        cmbFormat.Items.Add("Tab File")
        cmbFormat.Items.Add("HTML Document")
        cmbFormat.Items.Add("DHTML Document")
        cmbFormat.Items.Add("MS Word")
        cmbFormat.Items.Add("XML")
        ' The encryption controls stay hidden unless the settings file exists; their visibility
        ' then decides whether the encryption choice is restored, saved and applied at send.
        cmbEncryption.Visible = False
        lEncryption.Visible = False
        cmbEncryption.Items.Clear()
        If File.Exists(AlraTroShared.SharedFolder & "encryptionsettings.xml") Then
            xMyRecord.LoadDoc(AlraTroShared.SharedFolder & "encryptionsettings.xml", "EncryptionSettingDoc")
            Dim NList As XmlNodeList = xMyRecord.GetNodeList("EncryptionName")
            cmbEncryption.Visible = True
            lEncryption.Visible = True
            ' A leading blank entry gives a no-encryption choice, and a blank saved value selects
            ' it on reload.
            cmbEncryption.Items.Add("")
            For Each myNode As XmlNode In NList
                cmbEncryption.Items.Add(myNode.InnerText)
            Next

        End If


    End Sub

    ''' <summary>
    ''' Settings are saved on every close, including the Close button.
    ''' </summary>
    Private Sub frmSendReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

    Private Sub frmSendReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' LoadCombos must come first: LoadSettings selects items that must already be in the
            ' lists and reads the encryption visibility LoadCombos sets.
            LoadCombos()
            LoadSettings()
        Catch ex As Exception
            MsgBox("Error in form load: " & ex.Message, MsgBoxStyle.OkOnly, "Form Load: SendReport")
            Me.Close()
        End Try
    End Sub
    Private Sub LoadSettings()
        Dim val As String
        Dim fileName As String = AlraTroShared.SharedFolder & "SendMail.txt"
        val = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Top")
        ' A blank registry value leaves the designer position; a non-numeric one makes CInt throw,
        ' which the load handler reports before closing the form.
        If val <> "" Then
            Me.Top = CInt(val)
        End If
        val = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Left")
        If val <> "" Then
            Me.Left = CInt(val)
        End If
        txtFrom.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "From")
        txtTo.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "To")
        txtCC.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "CC")
        txtBCC.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "BCC")
        txtSubject.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Subject")
        val = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Format")
        If val <> "" Then
            ' Selecting the saved format raises SelectedIndexChanged, so UpdateExtension runs
            ' here; an empty file name stays empty after the extension change.
            cmbFormat.SelectedItem = val
        End If
        txtTagFile.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "TagFile")
        ' The message text comes from one file in the shared folder rather than from the per-user
        ' registry values.
        If File.Exists(fileName) Then
            txtMessage.Text = File.ReadAllText(fileName)
        Else
            txtMessage.Text = ""
        End If
        val = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "InBody")
        ' Only the exact value "Yes" ticks the box; blank or anything else leaves it clear.
        If val = "Yes" Then
            chkInBody.Checked = True
        Else
            chkInBody.Checked = False
        End If
        If cmbEncryption.Visible Then
            cmbEncryption.SelectedItem = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Encryption")
        End If

    End Sub

    Private Sub SaveSettings()
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Top", Me.Top.ToString)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Left", Me.Left.ToString)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "From", txtFrom.Text)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "To", txtTo.Text)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "CC", txtCC.Text)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "BCC", txtBCC.Text)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Subject", txtSubject.Text)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Format", cmbFormat.Text)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "TagFile", txtTagFile.Text)
        If chkInBody.Checked Then
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "InBody", "Yes")
        Else
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "InBody", "No")
        End If
        ' An empty message is not written, so clearing the box brings back the previously saved
        ' text next time.
        If txtMessage.Text <> "" Then
            File.WriteAllText(AlraTroShared.SharedFolder & "SendMail.txt", txtMessage.Text)
        End If
        If cmbEncryption.Visible Then
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\SendReport", "Encryption", cmbEncryption.Text)
        End If


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces any earlier report and applies the caller's parameters before the file name is
    ''' derived from the report path.
    ''' </summary>
    Public Sub LoadReport(ByVal rptFile As String, ByVal xParameters As clsReportParameters)
        myReport = New ReportDocument
        myReport.Load(rptFile)
        AlraTroShared.LoadParameter(myReport, "", xParameters, "", "")
        CurrentReport = rptFile
        ' The report's name is used only when no file name is set; UpdateExtension then swaps its
        ' extension, so "Sales.rpt" with "Acrobat File" selected becomes "Sales.pdf".
        If txtFileName.Text = "" Then
            txtFileName.Text = Path.GetFileName(rptFile)
        End If
        UpdateExtension()
        ' CurrentReport is set first because ticking this box raises CheckedChanged, which would
        ' refuse report mode while it is still empty.
        ChkProcessReport.Checked = True
    End Sub


    ''' <summary>
    ''' True always shows the typed message; False shows it only while the export is not going in
    ''' the body.
    ''' </summary>
    Private Sub SetMessageBox(ByVal Visibility As Boolean)
        If Visibility Then
            lMsg.Visible = Visibility
            txtMessage.Visible = Visibility
        Else
            lMsg.Visible = Not (chkInBody.Checked)
            txtMessage.Visible = Not (chkInBody.Checked)
        End If
    End Sub
    ''' <summary>
    ''' Formats whose output can serve as the email body (text, CSV, tab, HTML and XML) show the
    ''' in-body box; the rest hide it and always show the typed message.
    ''' </summary>
    Private Sub UpdateExtension()
        Dim extn As String = ""

        Select Case cmbFormat.Text
            Case "Crystal Report"
                extn = "rpt"
                chkInBody.Visible = False
                SetMessageBox(True)
            Case "RPTR Locked Crystal Report"
                extn = "rptr"
                chkInBody.Visible = False
                SetMessageBox(True)
            Case "Excel", "Excel Record", "Excel Record Retain Position"
                extn = "xls"
                chkInBody.Visible = False
                SetMessageBox(True)
            Case "Excel Workbook", "Excel Workbook Retain Position"
                extn = "xlsx"
                chkInBody.Visible = False
                SetMessageBox(True)
            Case "Acrobat File"
                extn = "pdf"
                chkInBody.Visible = False
                SetMessageBox(True)
            Case "Rich Text", "Editable Rich Text"
                extn = "rtf"
                chkInBody.Visible = False
                SetMessageBox(True)
            Case "Text File"
                extn = "txt"
                chkInBody.Visible = True
                SetMessageBox(False)
            Case "CSV File"
                extn = "csv"
                chkInBody.Visible = True
                SetMessageBox(False)
            Case "Tab File"
                extn = "tab"
                chkInBody.Visible = True
                SetMessageBox(False)
            Case "HTML Document", "DHTML Document"
                extn = "htm"
                chkInBody.Visible = True
                SetMessageBox(False)
            Case "MS Word"
                extn = "doc"
                chkInBody.Visible = False
                SetMessageBox(True)
            Case "XML"
                extn = "xml"
                chkInBody.Visible = True
                SetMessageBox(False)

        End Select
        ' When no case matches, extn stays empty and the in-body and message controls keep their
        ' previous state.
        txtFileName.Text = Path.ChangeExtension(txtFileName.Text, extn)

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim xParameters As New clsReportParameters
        Dim dt As DateTime = Now
        ' History is kept in one file per Windows user inside the shared folder.
        Dim xHistoryFile As String = AlraTroShared.SharedFolder & "viewerhistory-" & Environment.UserName & ".xml"
        ' To is checked with a different flag from CC and BCC, and any failure stops the send
        ' before the wait cursor is set.
        If AlraTroShared.InvalidEmail(txtTo.Text, False) Then
            MsgBox("You need a valid  address in the To Box", MsgBoxStyle.OkOnly, "Send Report")
            Exit Sub
        End If
        If AlraTroShared.InvalidEmail(txtCC.Text, True) Then
            MsgBox("There does not appear to be a valid  address in the CC Box", MsgBoxStyle.OkOnly, "Send Report")
            Exit Sub
        End If
        If AlraTroShared.InvalidEmail(txtBCC.Text, True) Then
            MsgBox("There does not appear to be a valid  address in the BCC Box", MsgBoxStyle.OkOnly, "Send Report")
            Exit Sub
        End If
        Dim InBody As Boolean
        ' A tick counts only while the box is visible, so one left over from an earlier text
        ' format is ignored for a format such as PDF.
        If chkInBody.Visible = True And chkInBody.Checked = True Then
            InBody = True
        Else
            InBody = False
        End If
        Me.Cursor = Cursors.WaitCursor
        If ChkProcessReport.Checked Then
            Dim xFileName As String
            xFileName = AlraTroShared.SharedFolder & "Output\" & txtFileName.Text
            AlraTroShared.BuildFolder(xFileName)
            ' The images folder is emptied so that files from an earlier export are not left
            ' there.
            AlraTroShared.EmptyFolder(AlraTroShared.SharedFolder & "output\images\", "*.*")
            ' Existence is checked after BuildFolder so that a folder that could not be created
            ' stops the send with a message.
            If Not Directory.Exists(AlraTroShared.SharedFolder & "Output") Then
                MsgBox("Could not create folder for working files=" & AlraTroShared.SharedFolder & "Output", MsgBoxStyle.OkOnly, "Send message")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            AlraTroShared.LoginToDatabase(myReport, AlraTroShared.SharedFolder & "database.xml")
            Dim sResult As String = AlraTroShared.ExportReportToDisk(myReport, xFileName, cmbFormat.Text)
            ' Export failure is reported through a returned string starting "ERROR:", not an
            ' exception, and that string is shown to the user.
            If sResult.StartsWith("ERROR:") Then
                MsgBox(sResult, MsgBoxStyle.OkOnly, "Send message")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The export is read as text for every format, but the text is used only for HTML
            ' rewriting or as the in-body message.
            Dim msg As String = File.ReadAllText(xFileName)
            Dim WithImages As String
            Dim InBodyImage As Boolean
            ' Matches both "HTML Document" and "DHTML Document"; the string from GetHTMLImages is
            ' appended to the export path and the whole value goes to SendMessage as the
            ' attachment argument.
            If cmbFormat.Text.IndexOf("HTML") >= 0 Then
                InBodyImage = True
                Dim dir As String = Path.GetDirectoryName(xFileName)
                WithImages = xFileName & AlraTroShared.GetHTMLImages(msg, dir)
                msg = AlraTroShared.ModHTMLFile(msg)
                ' The modified HTML replaces the exported file, so the saved file matches what is
                ' sent.
                File.WriteAllText(xFileName, msg)
            Else
                WithImages = xFileName
                InBodyImage = False
            End If
            ' In-body mode sends the export text as the body; otherwise the typed message is run
            ' through ProcessFields with the tag file and the export is attached with the image
            ' flag off.
            If InBody Then
                AlraTroShared.SendMessage(txtFrom.Text, txtTo.Text, txtCC.Text, txtBCC.Text, txtSubject.Text, msg, WithImages, InBodyImage)
            Else
                AlraTroShared.SendMessage(txtFrom.Text, txtTo.Text, txtCC.Text, txtBCC.Text, txtSubject.Text, AlraTroShared.ProcessFields(txtMessage.Text, "", xParameters, txtTagFile.Text, ""), WithImages, False)

            End If
            ' The history entry records the report path, start and end times, the recipient and
            ' the report's row count.
            AlraTroShared.SaveHistory(xHistoryFile, "AlraTro Explorer", "Viewer", "", CurrentReport, dt, Now, xFileName & " sent by Email to " & txtTo.Text, myReport.Rows.Count.ToString, "Records")

        Else
            ' In attachment mode the file name is used as typed or browsed, and the path
            ' EncryptFile returns replaces it when encryption is offered.
            Dim xFileName As String = txtFileName.Text
            If cmbEncryption.Visible Then
                xFileName = AlraTroShared.EncryptFile(txtFileName.Text, cmbEncryption.Text, "Send Report")
            End If
            ' The typed message is the body and the file only an attachment, so the body is plain
            ' text whatever body option the last format chosen left ticked.
            AlraTroShared.SendMessage(txtFrom.Text, txtTo.Text, txtCC.Text, txtBCC.Text, txtSubject.Text, AlraTroShared.ProcessFields(txtMessage.Text, "", xParameters, txtTagFile.Text, ""), xFileName, False)
            ' No report was exported here, so the row count and its unit are left blank.
            AlraTroShared.SaveHistory(xHistoryFile, "AlraTro Explorer", "Viewer", "", CurrentReport, dt, Now, xFileName & " sent by Email to " & txtTo.Text, "", "")
        End If
        Me.Cursor = Cursors.Default
        MsgBox("Email message sent to " & txtTo.Text)


    End Sub

    ''' <summary>
    ''' Keeps the file extension and the in-body controls in step with the chosen format.
    ''' </summary>
    Private Sub cmbFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFormat.SelectedIndexChanged
        UpdateExtension()

    End Sub

    ''' <summary>
    ''' Opens in the current tag file's folder, or the shared folder when none is set.
    ''' </summary>
    Private Sub btnBrowseTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseTag.Click
        Dim myBrowser As New OpenFileDialog
        If txtTagFile.Text <> "" Then
            myBrowser.InitialDirectory = Path.GetDirectoryName(txtTagFile.Text)
        Else
            myBrowser.InitialDirectory = AlraTroShared.SharedFolder
        End If
        myBrowser.Filter = "Tag Files|*.xml|All Files|*.*"
        If myBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtTagFile.Text = myBrowser.FileName
        End If

    End Sub

    ''' <summary>
    ''' Report mode shows the format list and hides attachment browsing; clearing the box does the
    ''' reverse.
    ''' </summary>
    Private Sub ChkProcessReport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkProcessReport.CheckedChanged
        If ChkProcessReport.Checked Then
            If CurrentReport = "" Then
                MsgBox("No Report Selected before you entered this form", MsgBoxStyle.OkOnly, "You must attach a file")
                ' Clearing the box raises this handler again, and that pass takes the else branch
                ' to show the browse button.
                ChkProcessReport.Checked = False
                Exit Sub
            End If
            cmbFormat.Visible = True
            Label5.Visible = True
            btnBrowseAttach.Visible = False
        Else
            cmbFormat.Visible = False
            Label5.Visible = False
            btnBrowseAttach.Visible = True
        End If
    End Sub

    Private Sub btnBrowseAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseAttach.Click
        Dim myBrowser As New OpenFileDialog
        If txtFileName.Text <> "" Then
            myBrowser.InitialDirectory = Path.GetDirectoryName(txtFileName.Text)
        Else
            myBrowser.InitialDirectory = AlraTroShared.SharedFolder
        End If
        myBrowser.Filter = "All Files|*.*"
        If myBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFileName.Text = myBrowser.FileName
        End If

    End Sub

    ''' <summary>
    ''' For callers with no report; the controls are also set directly because no CheckedChanged
    ''' event fires when the box is already clear.
    ''' </summary>
    Public Sub SetAttach()
        ChkProcessReport.Checked = False
        cmbFormat.Visible = False
        Label5.Visible = False
        btnBrowseAttach.Visible = True
    End Sub

    ''' <summary>
    ''' Ticking hides the typed message because the export becomes the body; clearing it shows the
    ''' message again.
    ''' </summary>
    Private Sub chkInBody_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInBody.CheckStateChanged
        SetMessageBox(Not (chkInBody.Checked))
    End Sub
End Class
