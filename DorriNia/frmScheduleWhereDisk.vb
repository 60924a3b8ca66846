''' <summary>
''' Form for editing the disk-command fields of one record in a schedule document. LoadScheduleFile
''' loads the document, builds an index on ScheduleID and fills the controls for one item, while the
''' Load event fills the combo lists. Saving compares four edited fields with the cached document,
''' writes only the changed ones and counts them in SaveCount. The document is written back to its
''' file only when at least one field changed. Changing the action shows or hides the destination
''' controls.
''' </summary>
Public Class frmScheduleWhereDisk
    Private xSchedule As LanmeLin.AlraTro.clsRecordDoc
    Private SaveCount As Integer

    Public Sub LoadScheduleFile(ByVal ScheduleFile As String, ByVal ItemID As String)
        xSchedule = New LanmeLin.AlraTro.clsRecordDoc
        xSchedule.LoadDoc(ScheduleFile, "Schedule")
        ' Every GetField lookup in this form is keyed on ScheduleID, so this index is requested
        ' before LoadScheduleItem runs.
        xSchedule.GetIndex("ScheduleID")
        LoadScheduleItem(ItemID)

    End Sub

    Private Sub LoadScheduleItem(ByVal ItemId As String)
        ' This label holds the record key that btnSave_Click reads back, so it must stay set to
        ' the loaded item.
        lScheduleID.Text = ItemId
        lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
        cmbAction.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "DiskAction", "")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")
        cmbCopyRule.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "DiskRule", "")
        txtFileFrom.Text = xSchedule.GetField("ScheduleID", ItemId, "DiskFrom", "")
        txtFileTo.Text = xSchedule.GetField("ScheduleID", ItemId, "DiskTo", "")
        ' Brings control visibility in line with the action just loaded, whatever the combo events
        ' did.
        SetActionFields()
        Me.Text = "Edit Disk Command for Item " & ItemId

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim sRecord As String

        ' Reset on every click so edits counted by an earlier save cannot force a needless write.
        SaveCount = 0
        sRecord = lScheduleID.Text

        SaveScheduleField(sRecord, "DiskAction", cmbAction.Text)
        SaveScheduleField(sRecord, "DiskRule", cmbCopyRule.Text)
        SaveScheduleField(sRecord, "DiskFrom", txtFileFrom.Text)
        SaveScheduleField(sRecord, "DiskTo", txtFileTo.Text)
        ' For example, if only DiskTo was edited, SaveCount is 1 and the file is rewritten; with
        ' no edits nothing is written.
        If SaveCount > 0 Then
            xSchedule.SaveDoc(xSchedule.xmlFile)
        End If
    End Sub

    Private Sub SaveScheduleField(ByVal RecordKey As String, ByVal FieldName As String, ByVal sNewValue As String)
        Dim sOriginal As String

        sOriginal = xSchedule.GetField("ScheduleID", RecordKey, FieldName, "")
        ' The default of "" means a missing field and an empty new value count as unchanged, so
        ' nothing is stored.
        If sOriginal <> sNewValue Then
            'Save change to cache
            xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", RecordKey, FieldName, sNewValue)
            SaveCount += 1
        End If
    End Sub

    Private Sub LoadCombos()
        cmbAction.Items.Clear()
        ' The blank entry lets the action be cleared, and SetActionFields handles it like Delete
        ' File.
        cmbAction.Items.Add("")
        cmbAction.Items.Add("Delete File")
        cmbAction.Items.Add("Copy File")
        cmbAction.Items.Add("Move File")
        cmbAction.Items.Add("Rename File")
        cmbAction.Items.Add("List Directory")
        cmbCopyRule.Items.Clear()
        cmbCopyRule.Items.Add("Skip Duplicates")
        cmbCopyRule.Items.Add("Replace Duplicates")

    End Sub

    Private Sub SetActionFields()

        ' Matches on the displayed text, so any value not listed here leaves the controls as they
        ' were.
        Select Case cmbAction.Text
            Case "", "Delete File"
                lFileTo.Visible = False
                txtFileTo.Visible = False
                btnBrowseTo.Visible = False
                cmbCopyRule.Visible = False
            Case "Copy File", "Move File", "Rename File"
                lFileTo.Visible = True
                txtFileTo.Visible = True
                btnBrowseTo.Visible = True
                cmbCopyRule.Visible = True
                ' Copy, move and rename all need a destination path and a duplicate rule.
                lFileTo.Text = "To"
            Case "List Directory"
                lFileTo.Visible = True
                txtFileTo.Visible = True
                btnBrowseTo.Visible = False
                cmbCopyRule.Visible = False
                ' List Directory reuses the destination box for its output target but needs no
                ' copy rule or browse button.
                lFileTo.Text = "Send To"
        End Select
    End Sub


    Private Sub frmScheduleWhereDisk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadCombos()

    End Sub

    Private Sub cmbAction_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAction.SelectedValueChanged
        'change fields on screen
        SetActionFields()


    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim xDialog As System.Windows.Forms.OpenFileDialog

        xDialog = New OpenFileDialog
        If txtFileFrom.Text <> "" Then
            ' A bare file name yields an empty directory here.
            xDialog.InitialDirectory = IO.Path.GetDirectoryName(txtFileFrom.Text)
        Else
            ' The shared folder is the start point when no source path is entered yet.
            xDialog.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder()
        End If
        xDialog.Filter = "All Files|*.*"
        If xDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFileFrom.Text = xDialog.FileName
        End If
    End Sub
    ''' <summary>
    ''' Mirrors btnBrowse_Click but fills the destination path instead of the source.
    ''' </summary>
    Private Sub btnBrowseTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseTo.Click
        Dim xDialog As System.Windows.Forms.OpenFileDialog

        xDialog = New OpenFileDialog
        If txtFileTo.Text <> "" Then
            xDialog.InitialDirectory = IO.Path.GetDirectoryName(txtFileTo.Text)
        Else
            xDialog.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder()
        End If
        xDialog.Filter = "All Files|*.*"
        If xDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFileTo.Text = xDialog.FileName
        End If

    End Sub
End Class
