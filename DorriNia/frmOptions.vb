' Edits the delivery options of one schedule record in schedule.xml. LoadScheduleItem reads the
' record into the form's labels, combos and text boxes, and SaveFields writes them back and saves
' the document. The Load event fills the three fixed combos that LoadValues then selects into.
' HideFields shows the notify controls only while "Send Notify Message" is chosen. The xSchedule
' document is created in LoadScheduleItem and shared with SaveFields, so that method must run
' before Save is pressed; other buttons copy options through a per-user registry key, push them to
' a workgroup, or open the wizard.
Imports LanmeLin.AlraTro

Public Class frmOptions
    Dim xSchedule As clsRecordDoc
    Dim xIndex() As String
    Dim CurrentIndex As Integer

    'Button to start Schedule Wizard
    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click

        ' Passes the chosen wizard and the loaded schedule ID, so it depends on LoadScheduleItem
        ' having set lScheduleID.
        Main.ShowScheduleForm(cmbWizard.Text, lScheduleID.Text)

    End Sub
    Private Sub LoadWizard()

        ' Preselects item 3 of the wizard combo, Filter.
        AlraTroShared.LoadWizardCombo(cmbWizard, lApplication.Text, 3)

    End Sub
  
    ''' <summary>
    ''' ItemId is matched against the ScheduleID field of each Schedule record; every field read
    ''' below is looked up by that same key.
    ''' </summary>
    Public Sub LoadScheduleItem(ByVal ItemId As String)
        'Load the item details
        xSchedule = New clsRecordDoc
        xSchedule.LoadDoc(AlraTroShared.SharedFolder() & "schedule.xml", "Schedule")
        lScheduleID.Text = ItemId
        lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application")
        lWorkGroup.Text = xSchedule.GetField("ScheduleID", ItemId, "WorkGroup")
        ' Only the exact text "True" checks the box; an empty field or any other text leaves it
        ' unchecked.
        If xSchedule.GetField("ScheduleID", ItemId, "SaveRetainedData") = "True" Then
            chkRetainData.Checked = True
        Else
            chkRetainData.Checked = False
        End If

        ' LoadValues reads the ID back from lScheduleID and LoadWizard reads lApplication, so both
        ' labels must be set before these calls.
        LoadValues()
        LoadWizard()

        Me.Text = "Schedule Options for Item " & ItemId

    End Sub
    Private Sub LoadValues()
        Dim Item As String
        Item = Me.lScheduleID.Text

        Dim xValue As String = xSchedule.GetField("ScheduleID", Item, "NoRecords")
        ' Supplies a default when NoRecords was never saved, e.g. a record with Destination
        ' "Bursting" shows "No Report is Sent", and any other destination shows "Send Empty
        ' Report".
        If xValue = "" Then
            ' if there is no record at NoRecords Check the destination - if Bursting
            If xSchedule.GetField("ScheduleID", Item, "Destination") = "Bursting" Then
                xValue = "No Report is Sent"
            Else
                xValue = "Send Empty Report"
            End If
        End If
        ' SelectedItem only selects a value already in the list, so LoadCombos must have filled
        ' the combo with these exact strings.
        cmbNoRecords.SelectedItem = xValue

        cmbEmail.SelectedItem = xSchedule.GetField("ScheduleID", Item, "InBody", "Attachment")
        cmbHTML.SelectedItem = xSchedule.GetField("ScheduleID", Item, "HTMLOptions", "One Page")

        txtNotifyTo.Text = xSchedule.GetField("ScheduleID", Item, "NoRecordsNotifyTo")
        txtMsg.Text = xSchedule.GetField("ScheduleID", Item, "NoRecordsNotifyMessage")

        ' Called here as well as on selection change, so the notify controls match the loaded
        ' value even if the selection event does not fire.
        HideFields()

    End Sub
    Private Sub HideFields()
        ' The comparison is on the exact item text added in LoadCombos; renaming that item would
        ' hide the notify fields permanently.
        If cmbNoRecords.Text <> "Send Notify Message" Then

            Me.txtMsg.Visible = False
            Me.txtNotifyTo.Visible = False
            Me.lNotifyTo.Visible = False
            Me.lMsg.Visible = False

        Else
            Me.txtMsg.Visible = True
            Me.txtNotifyTo.Visible = True
            Me.lNotifyTo.Visible = True
            Me.lMsg.Visible = True
        End If
    End Sub


    Private Sub SaveFields()
        ' All fields are written, including the notify fields while they are hidden, so earlier
        ' notify text is kept rather than cleared.
        xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", Me.lScheduleID.Text, "NoRecords", Me.cmbNoRecords.Text)
        xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", Me.lScheduleID.Text, "InBody", Me.cmbEmail.Text)
        xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", Me.lScheduleID.Text, "HTMLOptions", Me.cmbHTML.Text)
        xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", Me.lScheduleID.Text, "NoRecordsNotifyTo", Me.txtNotifyTo.Text)
        xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", Me.lScheduleID.Text, "NoRecordsNotifyMessage", Me.txtMsg.Text)
        ' Stored as the text "True" or "False", the form that the load check expects.
        If chkRetainData.Checked Then
            xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", Me.lScheduleID.Text, "SaveRetainedData", "True")
        Else
            xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", Me.lScheduleID.Text, "SaveRetainedData", "False")
        End If
        ' Nothing reaches disk until this call; the SaveField calls only change the loaded
        ' document.
        xSchedule.SaveDoc(xSchedule.xmlFile)

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveFields()

    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub btnSaveClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClipboard.Click
        'Save fields on clipboard

        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "NoRecords", Me.cmbNoRecords.Text)
        ' Save and paste use the same registry value names, so a name changed here must also
        ' change in btnPasteClipboard_Click.
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "InBody", Me.cmbEmail.Text)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "HTML", Me.cmbHTML.Text)
        If Me.cmbNoRecords.Text = "Send Notify Message" Then
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "NoRecordsNotifyTo", Me.txtNotifyTo.Text)
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "NoRecordsNofifyMessage", Me.txtMsg.Text)
        End If

    End Sub

    Private Sub btnPasteClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteClipboard.Click
        'Paste fields from clipboard

        Dim sValue As String
        sValue = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "NoRecords")
        ' An empty NoRecords value is taken to mean nothing was ever copied, so no other field is
        ' read.
        If sValue = "" Then
            MsgBox("No options currently saved on the clipboard", MsgBoxStyle.OkOnly, "Paste from Clipboard")
        Else
            ' Changing the selection raises SelectedIndexChanged, which runs HideFields; pasted
            ' values only change the form until Save is pressed.
            Me.cmbNoRecords.SelectedItem = sValue
            Me.cmbEmail.SelectedItem = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "InBody")
            Me.cmbHTML.SelectedItem = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "HTML")
            ' The notify fields are pasted only when the pasted choice needs them, matching what
            ' the copy stored.
            If Me.cmbNoRecords.Text = "Send Notify Message" Then
                Me.txtNotifyTo.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "NoRecordsNotifyTo")
                Me.txtMsg.Text = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\ClipBoard\Options", "NoRecordsNofifyMessage")
            End If
        End If

    End Sub

    Private Sub btnWorkGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkGroup.Click
        'Apply fields to workgroup
        Dim sMsg As MsgBoxResult
        sMsg = MsgBox("Confirm you want to copy these settings to every item with this workgroup", MsgBoxStyle.YesNo, "Copy to WorkGroup=" & lWorkGroup.Text)
        ' Any answer but Yes leaves every item unchanged.
        If sMsg <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        ' Only the NoRecords, HTML and email options go to the workgroup; SaveRetainedData is not
        ' copied.
        AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "NoRecords", Me.cmbNoRecords.Text)
        AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "HTMLOptions", Me.cmbHTML.Text)
        AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "InBody", Me.cmbEmail.Text)
        If Me.cmbNoRecords.Text = "Send Notify Message" Then
            AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "NoRecordsNotifyMessage", Me.txtMsg.Text)
            AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "NoRecordsNotifyTo", Me.txtNotifyTo.Text)
        End If

    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombos()
    End Sub
    Private Sub LoadCombos()
        ' Clearing first stops repeated loads from adding duplicate items.
        Me.cmbNoRecords.Items.Clear()
        Me.cmbNoRecords.Items.Add("Send Empty Report")
        Me.cmbNoRecords.Items.Add("No Report is Sent")
        Me.cmbNoRecords.Items.Add("Send Notify Message")
        Me.cmbEmail.Items.Clear()
        Me.cmbEmail.Items.Add("Attachment")
        Me.cmbEmail.Items.Add("In Body")
        Me.cmbHTML.Items.Clear()
        Me.cmbHTML.Items.Add("One Page")
        Me.cmbHTML.Items.Add("Separate Pages")
    End Sub

    Private Sub cmbNoRecords_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNoRecords.SelectedIndexChanged
        ' Keeps the notify controls in step with the selection, whether a user or code changes it.
        HideFields()
    End Sub
End Class
