' Edits the six notify fields (success, fail and burst, each with a message) of one schedule
' record and lets the user step through records, save changes, copy values through a shared
' clipboard file, or push them to a workgroup. LoadScheduleFile must run first: it builds xIndex
' and CurrentIndex from the file passed in, which the navigation buttons depend on. Field values,
' though, are always read from schedule.xml in the shared folder by LoadScheduleItem.
' LoadScheduleItem replaces xSchedule on every call, so a save always writes to the document of
' the record currently shown.
Option Strict Off
Option Explicit On

Imports LanmeLin.AlraTro

Public Class frmScheduleNotify


    Private xSchedule As clsRecordDoc

    ''' <summary>
    ''' ScheduleID values in the order GetIndex returned them; only LoadScheduleFile sets this, so
    ''' navigating before that call has no array to index.
    ''' </summary>
    Private xIndex() As String
    ''' <summary>
    ''' Position of the shown record in xIndex, or -1 when the starting ItemID was not found.
    ''' </summary>
    Private CurrentIndex As Integer
    ''' <summary>
    ''' Counts fields that differed from the stored value during the current save.
    ''' </summary>
    Private SaveCount As Integer
    Private xLocalClipboard As clsLocalClipboard

    Public Sub LoadScheduleFile(ByVal ScheduleFile As String, ByVal ItemID As String)

        xSchedule = New clsRecordDoc
        xSchedule.LoadDoc(ScheduleFile, "Schedule")

        xSchedule.GetIndex("ScheduleID")
        xIndex = xSchedule.CurrentIndex
        ' If ItemID is missing, Array.IndexOf yields -1; with 3 IDs, Next then gives -1 < 2 and
        ' moves to entry 0, while Previous does nothing.
        CurrentIndex = Array.IndexOf(xIndex, ItemID)

        LoadScheduleItem(ItemID)

    End Sub

    Public Sub LoadScheduleItem(ByVal ItemId As String)

        xSchedule = New clsRecordDoc
        ' Reads the file again on each call, so any unsaved text box edits are discarded when
        ' moving to another record.
        xSchedule.LoadDoc(AlraTroShared.SharedFolder() & "schedule.xml", "Schedule")

        lScheduleID.Text = ItemId

        lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
        lFileName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleFile", "")
        lWorkGroup.Text = xSchedule.GetField("ScheduleID", ItemId, "WorkGroup", "")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")

        txtSuccess.Text = xSchedule.GetField("ScheduleID", ItemId, "Notify-Success", "")
        txtSuccessMessage.Text = xSchedule.GetField("ScheduleID", ItemId, "Notify-SuccessMessage", "")
        txtFail.Text = xSchedule.GetField("ScheduleID", ItemId, "Notify-Fail", "")
        txtFailMessage.Text = xSchedule.GetField("ScheduleID", ItemId, "Notify-FailMessage", "")
        txtBurst.Text = xSchedule.GetField("ScheduleID", ItemId, "Notify-Burst", "")
        txtBurstMessage.Text = xSchedule.GetField("ScheduleID", ItemId, "Notify-BurstMessage", "")

        ' The wizard list is keyed on lApplication.Text, so it must be loaded after that label is
        ' filled.
        LoadWizard()

        Me.Text = "Edit Schedule Notify Settings for Item " & ItemId

    End Sub

    Private Sub LoadWizard()
        AlraTroShared.LoadWizardCombo(cmbWizard, lApplication.Text, 5)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' Opens the wizard chosen in the combo for the record shown.
        Main.ShowScheduleForm(cmbWizard.Text, lScheduleID.Text)
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click

        ' An empty index leaves the form on its current record.
        If xIndex.Count > 0 Then
            LoadScheduleItem(xIndex(0))
            CurrentIndex = 0
        End If

    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click

        If xIndex.Count > 0 Then
            ' With 4 IDs, CurrentIndex becomes 3, the last valid position.
            CurrentIndex = xIndex.Count - 1
            LoadScheduleItem(xIndex(CurrentIndex))
        End If

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Stops at the last entry: with 4 IDs and CurrentIndex 3, 3 >= 3, so nothing loads.
        If CurrentIndex >= xIndex.Count - 1 Then
            'do nothing
        Else
            CurrentIndex += 1
            LoadScheduleItem(xIndex(CurrentIndex))

        End If

    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click

        ' Also covers -1, the value left when the starting ID was not in the index.
        If CurrentIndex <= 0 Then
            'do nothing
        Else
            CurrentIndex -= 1
            LoadScheduleItem(xIndex(CurrentIndex))
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Reset so only changes from this click decide whether the file is written.
        SaveCount = 0

        Dim ItemId As String = lScheduleID.Text

        SaveScheduleField(ItemId, "Notify-Success", txtSuccess.Text)
        SaveScheduleField(ItemId, "Notify-SuccessMessage", txtSuccessMessage.Text)
        SaveScheduleField(ItemId, "Notify-Fail", txtFail.Text)
        SaveScheduleField(ItemId, "Notify-FailMessage", txtFailMessage.Text)
        SaveScheduleField(ItemId, "Notify-Burst", txtBurst.Text)
        SaveScheduleField(ItemId, "Notify-BurstMessage", txtBurstMessage.Text)

        ' The file is rewritten only when at least one field changed, to the same file xSchedule
        ' was loaded from.
        If SaveCount > 0 Then
            xSchedule.SaveDoc(xSchedule.xmlFile)
        End If

    End Sub

    Private Sub SaveScheduleField(ByVal RecordKey As String, ByVal FieldName As String, ByVal sNewValue As String)

        Dim sOldValue As String

        sOldValue = xSchedule.GetField("ScheduleID", RecordKey, FieldName, "")

        ' Equal values skip SaveField, so an unchanged field neither rewrites the record nor
        ' counts toward saving.
        If Not sOldValue = sNewValue Then
            xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", RecordKey, FieldName, sNewValue)
            SaveCount += 1
        End If

    End Sub

    Private Sub btnSaveClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClipboard.Click

        xLocalClipboard = New clsLocalClipboard
        ' Loads the existing clipboard file first, then sets the notify values and writes the
        ' nodes back to the same path.
        xLocalClipboard.LoadFile(AlraTroShared.SharedFolder & "LocalClipboard.xml")

        ' This flag is what the paste button checks to tell whether notify values were ever
        ' stored.
        xLocalClipboard.SaveNotifyClipboard = True
        xLocalClipboard.SaveSuccess = txtSuccess.Text
        xLocalClipboard.SaveSuccessMsg = txtSuccessMessage.Text
        xLocalClipboard.SaveFail = txtFail.Text
        xLocalClipboard.SaveFailMsg = txtFailMessage.Text
        xLocalClipboard.SaveBurst = txtBurst.Text
        xLocalClipboard.SaveBurstMsg = txtBurstMessage.Text

        xLocalClipboard.SaveNodes(AlraTroShared.SharedFolder & "LocalClipboard.xml")

    End Sub

    Private Sub btnPasteClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteClipboard.Click

        xLocalClipboard = New clsLocalClipboard
        xLocalClipboard.LoadFile(AlraTroShared.SharedFolder & "LocalClipboard.xml")

        If xLocalClipboard.SaveNotifyClipboard = False Then
            MsgBox("Nothing currently saved on the clipboard", MsgBoxStyle.OkOnly, "Paste from Clipboard")
            Exit Sub
        End If

        ' Pasting only fills the text boxes; nothing reaches schedule.xml until Save is clicked.
        txtSuccess.Text = xLocalClipboard.SaveSuccess
        txtSuccessMessage.Text = xLocalClipboard.SaveSuccessMsg
        txtFail.Text = xLocalClipboard.SaveFail
        txtFailMessage.Text = xLocalClipboard.SaveFailMsg
        txtBurst.Text = xLocalClipboard.SaveBurst
        txtBurstMessage.Text = xLocalClipboard.SaveBurstMsg

    End Sub

    Private Sub btnWorkGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkGroup.Click

        Dim Results As MsgBoxResult
        Results = MsgBox("Confirm you want to copy these settings to every member of this workgroup", MsgBoxStyle.YesNo, "Copy to WorkGroup=" & lWorkGroup.Text)
        ' Any answer other than Yes cancels the copy.
        If Not Results = MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' Empty boxes are skipped, so a blank field never overwrites a workgroup member's value;
        ' each call is made directly and does not depend on SaveCount or the Save button.
        If Not txtSuccess.Text = "" Then AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Notify-Success", txtSuccess.Text)
        If Not txtSuccessMessage.Text = "" Then AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Notify-SuccessMessage", txtSuccessMessage.Text)
        If Not txtFail.Text = "" Then AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Notify-Fail", txtFail.Text)
        If Not txtFailMessage.Text = "" Then AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Notify-FailMessage", txtFailMessage.Text)
        If Not txtBurst.Text = "" Then AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Notify-Burst", txtBurst.Text)
        If Not txtBurstMessage.Text = "" Then AlraTroShared.ApplyWorkGroupField(lWorkGroup.Text, "Notify-BurstMessage", txtBurstMessage.Text)

    End Sub

End Class
