' Edits where one Crystal Report schedule record sends its output. The record lives in
' schedule.xml, and its destination can be disk, e-mail, printer or bursting. The form starts when
' a caller invokes LoadScheduleFile or LoadScheduleItem. LoadScheduleItem fills the controls from
' the record, and cmbDestination's change event runs SetFormControls to show only the controls
' that destination uses. SaveForm writes back only the fields that belong to the chosen
' destination, and it saves the document only when at least one value changed. Other buttons copy
' the settings through a shared clipboard file, push them to a whole workgroup, or open related
' editors.
Option Strict On
Public Class frmScheduleWhere
    ''' <summary>
    ''' Holds the record document that every read and save goes through; LoadScheduleItem replaces
    ''' it with a fresh copy on each call.
    ''' </summary>
    Dim xSchedule As LanmeLin.AlraTro.clsRecordDoc
    ''' <summary>
    ''' Holds the ScheduleID index that LoadScheduleFile takes from its file; nothing else assigns
    ''' it, and btnFind checks it before loading an item.
    ''' </summary>
    Dim xIndex() As String
    Dim CurrentIndex As Integer
    ''' <summary>
    ''' Counts fields that SaveScheduleField actually changed during one SaveForm pass; a count of
    ''' zero means the document is not written.
    ''' </summary>
    Dim SaveCount As Integer
    Dim xLocalClipboard As LanmeLin.AlraTro.clsLocalClipboard
    Dim SavedClipboard As Boolean
    Dim SaveSuccess As String


    ''' <summary>
    ''' Builds the index from ScheduleFile, then loads the item; the item itself is read from the
    ''' shared schedule.xml, because LoadScheduleItem loads that file into xSchedule again.
    ''' </summary>
    Public Sub LoadScheduleFile(ByVal ScheduleFile As String, ByVal ItemID As String)
        xSchedule = New LanmeLin.AlraTro.clsRecordDoc
        xSchedule.LoadDoc(ScheduleFile, "Schedule")
        xSchedule.GetIndex("ScheduleID")
        xIndex = xSchedule.CurrentIndex
        LoadScheduleItem(ItemID)
    End Sub
    ''' <summary>
    ''' Reloads schedule.xml on every call so the fields show what is stored on disk, then reads
    ''' each field by ScheduleID, using "" when a field is missing. Combo matching needs the items
    ''' LoadCombos adds when the form loads.
    ''' </summary>
    Public Sub LoadScheduleItem(ByVal ItemId As String)
        xSchedule = New LanmeLin.AlraTro.clsRecordDoc
        xSchedule.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "schedule.xml", "Schedule")
        lScheduleID.Text = ItemId
        lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
        lFileName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleFile", "")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")
        lWorkGroup.Text = xSchedule.GetField("ScheduleID", ItemId, "WorkGroup", "")
        ' The workgroup button appears only when the record names a workgroup, because
        ' btnWorkGroup_Click applies the settings to that group.
        If lWorkGroup.Text <> "" Then
            btnWorkGroup.Visible = True
        Else
            btnWorkGroup.Visible = False
        End If
        ' Setting the destination fires cmbDestination_SelectedIndexChanged, so the visibility of
        ' the later controls already matches this record before the branches below read from them.
        cmbDestination.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "Destination", "")
        If cmbDestination.Text = "Printer" Then
            cmbPrinters.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "Printer", "")
        ElseIf cmbDestination.Text = "Bursting" Then
            ' Bursting keeps its detail file under BurstFile. When that is blank it defaults to
            ' the schedule file with a .bst extension, e.g. C:\r\sales.rpt becomes C:\r\sales.bst.
            txtOutput.Text = xSchedule.GetField("ScheduleID", ItemId, "BurstFile", "")
            If txtOutput.Text = "" Then
                txtOutput.Text = System.IO.Path.ChangeExtension(lFileName.Text, "bst")
            End If
        Else
            ' Selecting the format fires cmbFormat_SelectedIndexChanged, which may rewrite
            ' txtOutput from the previous item; the next line then replaces it with the stored
            ' OutputFile, so these two steps must stay in this order.
            cmbFormat.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "OutputFormat", "")
            txtOutput.Text = xSchedule.GetField("ScheduleID", ItemId, "OutputFile", "")
            If txtOutput.Text = "" Then
                ' With no stored output file, the default name comes from the schedule file and
                ' the chosen format.
                txtOutput.Text = LanmeLin.AlraTro.AlraTroShared.DefaultOutputFile(lFileName.Text, cmbFormat.Text)
            End If
            If cmbDestination.Text = "EMail" Then
                Me.txtTo.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailTo", "")
                txtCC.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailCC", "")
                txtBCC.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailBCC", "")
                txtFrom.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailFrom", "")
                txtSubject.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailSubject", "")
                txtMessage.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailMessage", "")
            End If
        End If
        ' Encryption is read only when its combo is visible, which SetFormControls allows for Disk
        ' and EMail. Visible also reads false while the form itself is hidden.
        If cmbEncryption.Visible = True Then
            cmbEncryption.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "Encryption", "")
        End If
        LoadWizard()
        Me.Text = "Edit Crystal Reports Destination for Item " & ItemId
        ' This runs again at the end, so the controls are arranged even when the destination did
        ' not change its selected index.
        SetFormControls()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads another record by ID, but only if its Application field is "Crystal Report"; an
    ''' unknown ID reads as "" and is rejected the same way.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim xResponse As String
        xResponse = InputBox("Select Schedule ID", "Find Schedule Item", "")
        If xResponse = "" Then Exit Sub
        If xSchedule.GetField("ScheduleID", xResponse, "Application", "") <> "Crystal Report" Then
            MsgBox("That Schedule Item is Not a Crystal Report", vbOKOnly, "Find Schedule Item")
            Exit Sub
        End If
        If xIndex.Count > 0 Then
            Call LoadScheduleItem(xResponse)
        End If
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveForm()
    End Sub
    ''' <summary>
    ''' Writes the fields of the current destination back under the ID shown in lScheduleID. Fields
    ''' of other destinations are left as stored, so switching from EMail to Printer keeps the old
    ''' EMail values in the record.
    ''' </summary>
    Private Sub SaveForm()
        SaveCount = 0
        Dim RecordKey As String
        RecordKey = lScheduleID.Text
        SaveScheduleField(RecordKey, "Destination", cmbDestination.Text)
        If cmbDestination.Text = "Printer" Then
            SaveScheduleField(RecordKey, "Printer", cmbPrinters.Text)
        ElseIf cmbDestination.Text = "Bursting" Then
            ' This repeats the load-time default so a bursting record never saves an empty
            ' BurstFile.
            If txtOutput.Text = "" Then
                txtOutput.Text = System.IO.Path.ChangeExtension(lFileName.Text, "bst")
            End If
            Call SaveScheduleField(RecordKey, "BurstFile", txtOutput.Text)
        Else
            Call SaveScheduleField(RecordKey, "OutputFile", txtOutput.Text)
            Call SaveScheduleField(RecordKey, "OutputFormat", cmbFormat.Text)
            If cmbDestination.Text = "EMail" Then
                SaveScheduleField(RecordKey, "EMailTo", txtTo.Text)
                SaveScheduleField(RecordKey, "EMailCC", Me.txtCC.Text)
                SaveScheduleField(RecordKey, "EMailBCC", Me.txtBCC.Text)
                SaveScheduleField(RecordKey, "EMailFrom", Me.txtFrom.Text)
                SaveScheduleField(RecordKey, "EMailSubject", Me.txtSubject.Text)
                SaveScheduleField(RecordKey, "EMailMessage", Me.txtMessage.Text)
            End If

        End If
        If cmbEncryption.Visible = True Then
            SaveScheduleField(RecordKey, "Encryption", cmbEncryption.Text)
        End If
        ' Saves the document only when some field differed. For example, with Destination
        ' unchanged and only OutputFile edited, SaveCount is 1 and the document is saved once.
        If SaveCount > 0 Then
            xSchedule.SaveDoc(xSchedule.xmlFile)
        End If
    End Sub
    ''' <summary>
    ''' Shows the controls a destination uses and hides the rest. Printer shows only the printer
    ''' list; Disk and EMail show output, format and encryption, and EMail adds the mail group;
    ''' Bursting shows the output box relabelled "Detail File" plus the burst editor button. Any
    ''' other text leaves visibility unchanged.
    ''' </summary>
    Private Sub SetFormControls()
        Select Case cmbDestination.Text
            Case "Printer"
                cmbPrinters.Visible = True
                txtOutput.Visible = False
                lOutput.Visible = False
                btnBrowse.Visible = False
                gbEmail.Visible = False
                btnEditBurst.Visible = False
                cmbFormat.Visible = False
                lFormat.Visible = False
                lEncryption.Visible = False
                cmbEncryption.Visible = False
            Case "Disk"
                cmbPrinters.Visible = False
                txtOutput.Visible = True
                lOutput.Visible = True
                btnBrowse.Visible = True
                cmbFormat.Visible = True
                lFormat.Visible = True
                gbEmail.Visible = False
                btnEditBurst.Visible = False
                lOutput.Text = "Output"
                lEncryption.Visible = True
                cmbEncryption.Visible = True

            Case "EMail"
                cmbPrinters.Visible = False
                gbEmail.Visible = True
                txtOutput.Visible = True
                lOutput.Visible = True
                btnBrowse.Visible = True
                cmbFormat.Visible = True
                lFormat.Visible = True
                btnEditBurst.Visible = False
                lOutput.Text = "Output"
                lEncryption.Visible = True
                cmbEncryption.Visible = True

            Case "Bursting"
                cmbPrinters.Visible = False
                txtOutput.Visible = True
                lOutput.Visible = True
                btnBrowse.Visible = True
                gbEmail.Visible = False
                btnEditBurst.Visible = True
                cmbFormat.Visible = False
                lFormat.Visible = False
                lOutput.Text = "Detail File"
                lEncryption.Visible = False
                cmbEncryption.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Reads the stored value first and writes only when the new value differs, so unchanged fields
    ''' neither touch the document nor raise SaveCount.
    ''' </summary>
    Private Sub SaveScheduleField(ByVal RecordKey As String, ByVal FieldName As String, ByVal sNewValue As String)
        Dim sOldValue As String
        sOldValue = xSchedule.GetField("ScheduleID", RecordKey, FieldName, "")
        If sOldValue <> sNewValue Then
            xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", RecordKey, FieldName, sNewValue)
            SaveCount = SaveCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Stores destination, format and, for EMail only, the mail fields in LocalClipboard.xml under
    ''' the shared folder. The SaveWhereClipboard flag marks that the file now holds destination
    ''' settings for btnPasteClipboard_Click.
    ''' </summary>
    Private Sub btnSaveClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClipboard.Click
        xLocalClipboard = New LanmeLin.AlraTro.clsLocalClipboard
        xLocalClipboard.LoadFile(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "LocalClipboard.xml")
        xLocalClipboard.SaveWhereClipboard = True
        xLocalClipboard.WhereDestination = cmbDestination.Text
        xLocalClipboard.WhereFormat = cmbFormat.Text
        If cmbDestination.Text = "EMail" Then
            xLocalClipboard.WhereTo = txtTo.Text
            xLocalClipboard.WhereCC = txtCC.Text
            xLocalClipboard.WhereBCC = txtBCC.Text
            xLocalClipboard.WhereFrom = txtFrom.Text
            xLocalClipboard.WhereSubject = txtSubject.Text
            xLocalClipboard.WhereMessage = txtMessage.Text
        End If
        xLocalClipboard.SaveNodes(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "LocalClipboard.xml")

    End Sub
    ''' <summary>
    ''' Copies the stored settings into the form without saving them. Selecting the destination and
    ''' format fires their change events, which rearrange the controls and adjust the output file's
    ''' extension. The printer and output path are not part of the clipboard.
    ''' </summary>
    Private Sub btnPasteClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteClipboard.Click
        xLocalClipboard = New LanmeLin.AlraTro.clsLocalClipboard
        xLocalClipboard.LoadFile(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "LocalClipboard.xml")
        ' A false flag means no destination settings were ever copied into the clipboard file, so
        ' nothing is pasted.
        If xLocalClipboard.SaveWhereClipboard = False Then
            MsgBox("Nothing currently saved on the clipboard", vbOKOnly, "Paste from Clipboard")
        Else
            cmbDestination.SelectedItem = xLocalClipboard.WhereDestination
            cmbFormat.SelectedItem = xLocalClipboard.WhereFormat
            If xLocalClipboard.WhereDestination = "EMail" Then
                Me.txtTo.Text = xLocalClipboard.WhereTo
                txtCC.Text = xLocalClipboard.WhereCC
                txtBCC.Text = xLocalClipboard.WhereBCC
                txtFrom.Text = xLocalClipboard.WhereFrom
                txtSubject.Text = xLocalClipboard.WhereSubject
                txtMessage.Text = xLocalClipboard.WhereMessage
            End If
        End If

    End Sub

    Private Sub frmScheduleWhere_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SavedClipboard = False
        LoadCombos()
    End Sub
    ''' <summary>
    ''' Fills the combos from fixed lists and shared-folder files. The exact item strings matter,
    ''' because SetFormControls, SaveForm and btnBrowse_Click compare against them.
    ''' </summary>
    Private Sub LoadCombos()
        Dim xListFile As New LanmeLin.AlraTro.clsListDoc
        Dim xRecordDoc As New LanmeLin.AlraTro.clsRecordDoc
        cmbDestination.Items.Clear()
        cmbDestination.Items.Add("Disk")
        cmbDestination.Items.Add("EMail")
        cmbDestination.Items.Add("Printer")
        cmbDestination.Items.Add("Bursting")
        cmbPrinters.Items.Clear()
        ' Printer names come from printers.xml; when the list is empty, the printer combo stays
        ' empty.
        xListFile.LoadList(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "printers.xml", "PrinterDoc", "Printer")
        If xListFile.Count > 0 Then
            Dim I As Integer
            Dim xList() As String = xListFile.FullList()
            For I = 0 To xList.Length - 1
                cmbPrinters.Items.Add(xList(I))
            Next
        End If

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

        ' Encryption starts hidden and is shown only when encryptionsettings.xml exists. The
        ' leading blank entry lets a record choose no encryption.
        cmbEncryption.Visible = False
        lEncryption.Visible = False

        cmbEncryption.Items.Clear()
        If IO.File.Exists(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "encryptionsettings.xml") = True Then
            xRecordDoc.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "encryptionsettings.xml", "EncryptionSettingDoc")
            Dim xList As Xml.XmlNodeList
            Dim xNode As Xml.XmlNode
            xList = xRecordDoc.GetNodeList("EncryptionName")
            cmbEncryption.Visible = True
            lEncryption.Visible = True
            cmbEncryption.Items.Add("")
            For Each xNode In xList
                cmbEncryption.Items.Add(xNode.InnerText)
            Next
        End If
    End Sub

    
    Private Sub LoadWizard()
        LanmeLin.AlraTro.AlraTroShared.LoadWizardCombo(cmbWizard, lApplication.Text, 2)
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' Opens the schedule form that cmbWizard names for this same schedule ID.
        Main.ShowScheduleForm(cmbWizard.Text, lScheduleID.Text)
    End Sub

    ''' <summary>
    ''' Also fires when LoadScheduleItem or a paste sets SelectedItem programmatically, which keeps
    ''' the control layout in step with the loaded data.
    ''' </summary>
    Private Sub cmbDestination_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDestination.SelectedIndexChanged
        Call SetFormControls()
    End Sub

    Private Sub btnEditBurst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditBurst.Click
        ' Saves first so the stored record holds the current destination and burst file before
        ' frmBurst receives the schedule ID.
        Call SaveForm()
        frmBurst.Show()
        frmBurst.LoadScheduleFormSettings(lScheduleID.Text)
    End Sub

    ''' <summary>
    ''' Keeps the output file in step with the format. A blank box gets the default name from the
    ''' schedule file. Otherwise only the extension is replaced, e.g. out\sales.pdf becomes
    ''' out\sales with the extension SelectOutputExt returns for the new format.
    ''' </summary>
    Private Sub cmbFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFormat.SelectedIndexChanged
        Select Case txtOutput.Text
            Case ""
                txtOutput.Text = LanmeLin.AlraTro.AlraTroShared.DefaultOutputFile(lFileName.Text, cmbFormat.Text)
            Case Else
                txtOutput.Text = System.IO.Path.ChangeExtension(txtOutput.Text, LanmeLin.AlraTro.AlraTroShared.SelectOutputExt(cmbFormat.Text))
        End Select
    End Sub

    ''' <summary>
    ''' After a yes/no confirmation, sends each destination field through ApplyWorkGroupField for
    ''' the named workgroup. It follows the same branches as SaveForm but takes values from the
    ''' form, not the saved record. OutputFile and Encryption are not passed, so Disk and EMail
    ''' members keep their own output paths.
    ''' </summary>
    Private Sub btnWorkGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkGroup.Click
        If MsgBox("Confirm you want to copy these settings to every member of this workgroup", vbYesNo, "Copy to WorkGroup=" & lWorkGroup.Text) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' A blank destination stops here, before any field is applied to the workgroup.
        If cmbDestination.Text = "" Then
            MsgBox("No Destination specified")
            Exit Sub
        End If
        LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Destination", cmbDestination.Text)
        If cmbDestination.Text = "Printer" Then
            LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Printer", cmbPrinters.Text)
        ElseIf cmbDestination.Text = "Bursting" Then
            LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "BurstFile", txtOutput.Text)
        Else
            LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "OutputFormat", cmbFormat.Text)
            If cmbDestination.Text = "EMail" Then
                LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "EMailTo", txtTo.Text)
                LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "EMailCC", txtCC.Text)
                LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "EMailBCC", txtBCC.Text)
                LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "EMailFrom", txtFrom.Text)
                LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "EMailSubject", txtSubject.Text)
                LanmeLin.AlraTro.AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "EMailMessage", txtMessage.Text)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Picks a file for txtOutput. The dialog starts in the current file's folder, or the shared
    ''' folder when the box is blank, and its filter is chosen from the format list. A format not
    ''' listed leaves the filter empty.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim xSaveDialog As New SaveFileDialog
        Dim sFilter As String = ""
        If txtOutput.Text <> "" Then
            xSaveDialog.InitialDirectory = System.IO.Path.GetDirectoryName(txtOutput.Text)
        Else
            xSaveDialog.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
        End If
        Select Case cmbFormat.Text
            Case "Crystal Report"
                sFilter = "Crystal Report|*.rpt|All Files|*.*"
            Case "RPTR Locked Crystal Report"
                sFilter = "Crystal Report (Read Only)|*.rptr|All Files|*.*"

            Case "Excel", "Excel Record", "Excel Record Retain Position"
                sFilter = "Excel Document|*.xls|All Files|*.*"

            Case "Excel Workbook", "Excel Workbook Retain Position"
                sFilter = "Excel Workbook|*.xlsx|All Files|*.*"

            Case "Acrobat File"
                sFilter = "Acrobat File|*.pdf|All Files|*.*"

            Case "Rich Text", "Editable Rich Text"
                sFilter = "Rich Text File|*.rtf|All Files|*.*"

            Case "Text File"
                sFilter = "Text File|*.txt|All Files|*.*"

            Case "CSV File"
                sFilter = "CSV File|*.csv|All Files|*.*"

            Case "Tab File"
                sFilter = "Tab File|*.tab|All Files|*.*"

            Case "HTML Document", "DHTML Document"
                sFilter = "HTML File|*.html;*.htm|All Files|*.*"

            Case "MS Word"
                sFilter = "Word Document|*.doc;*.docx|All Files|*.*"

            Case "XML"
                sFilter = "XML File|*.xml|All Files|*.*"

        End Select
        ' Bursting always filters on .bst, whatever format is selected, because its output box
        ' holds the detail file.
        If cmbDestination.Text = "Bursting" Then
            xSaveDialog.Filter = "Burst Files|*.bst|All Files|*.*"
        Else
            xSaveDialog.Filter = sFilter
        End If

        If xSaveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtOutput.Text = xSaveDialog.FileName
        End If
    End Sub

End Class
