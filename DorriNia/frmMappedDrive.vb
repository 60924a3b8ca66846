''' <summary>
''' Edits the mapped-drive setting of one schedule record and saves it back to its record document.
''' LoadScheduleFile must run first, because it creates xSchedule, which every later lookup and save
''' uses, and it then reads the record through LoadScheduleItem. The mapping is kept twice:
''' CurrentMapping holds the semicolon-separated list of "drive path" entries, and CurrentMaps holds
''' its split form, re-split after every edit so the two stay in step. On save, SaveLine adds,
''' replaces or removes the entry for the chosen drive letter in memory, and SaveDrive then writes
''' the field and saves the document.
''' </summary>
Public Class frmMappedDrive
    Dim xSchedule As LanmeLin.AlraTro.clsRecordDoc
    Dim xIndex() As String
    Dim CurrentIndex As Integer
    Dim CurrentMapping As String
    Dim CurrentMaps() As String
    Dim MapDesc As String
    Public Sub LoadScheduleFile(ByVal ScheduleFile As String, ByVal ItemID As String)
        Dim xStatus As New System.Text.StringBuilder
        xSchedule = New LanmeLin.AlraTro.clsRecordDoc()
        xSchedule.LoadDoc(ScheduleFile, "Schedule")
        xSchedule.GetIndex("ScheduleID")
        xIndex = xSchedule.CurrentIndex
        LoadScheduleItem(ItemID)

        xStatus.Append("Current Logical Drives are ")
        xStatus.AppendLine("")
        ' Each logical drive is followed by ", ", so the listed drives end with a trailing
        ' separator.
        For Each drives As String In System.Environment.GetLogicalDrives
            xStatus.Append(drives & ", ")
        Next
        xStatus.AppendLine("")
        xStatus.AppendLine("")
        xStatus.AppendLine("Mapped Drives for this report: ")
        xStatus.AppendLine(MapDesc)

        lStatus.Text = xStatus.ToString
    End Sub
    Private Sub LoadScheduleItem(ByVal ItemId As String)
        Dim sMapped As String
        lScheduleID.Text = ItemId
        lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")
        CurrentMapping = xSchedule.GetField("ScheduleID", ItemId, "MappedDrive", "")
        LoadDriveList()
        ' An empty field gives a fixed message; otherwise each entry's drive part is appended
        ' after a leading space.
        If CurrentMapping = "" Then
            MapDesc = "No Drives Currently Mapped"
        Else
            CurrentMaps = Split(CurrentMapping, ";")
            For Each sMapped In CurrentMaps
                MapDesc += " " + LanmeLin.AlraTro.AlraTroShared.MappedDriveVol(sMapped)
            Next
        End If
        Me.Text = "Edit Schedule Mapped Drive Settings for Item " + ItemId
    End Sub
    Private Sub LoadDriveList()
        'Load available drive letter combobox
        Dim sL As String
        cmbMaps.Items.Clear()
        cmbMaps.Items.Add("")
        ' Codes 68 to 90 are "D" to "Z", so the list holds a blank item and then D: through Z:.
        For ix As Integer = 68 To 90
            sL = Chr(ix) + ":"
            cmbMaps.Items.Add(sL)
        Next
        ' This fires cmbMaps_SelectedIndexChanged before CurrentMaps is set on first load, which
        ' is why that handler checks for Nothing.
        cmbMaps.SelectedIndex = 0

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The in-memory list must be updated before SaveDrive writes CurrentMapping.
        SaveLine()
        SaveDrive()
    End Sub
    Private Sub RemoveLine()
        Dim sDrive As String = cmbMaps.Text
        If sDrive = "" Then Exit Sub
        If CurrentMapping = "" Then Exit Sub
        ' With a single entry, the whole mapping is cleared, and Split of "" gives a one-element
        ' array holding an empty string.
        If CurrentMaps.Count = 1 AndAlso LanmeLin.AlraTro.AlraTroShared.MappedDriveVol(CurrentMaps(0)) = sDrive Then
            CurrentMapping = ""
            CurrentMaps = Split(CurrentMapping, ";")
            Exit Sub
        End If
        For ix As Integer = 0 To CurrentMaps.Count - 1
            If LanmeLin.AlraTro.AlraTroShared.MappedDriveVol(CurrentMaps(ix)) = sDrive Then
                CurrentMaps(ix) = ""
                CurrentMapping = Join(CurrentMaps, ";")
                ' Clearing an entry in the middle leaves ";;", which is collapsed, and clearing the
                ' first or last leaves a separator at that end, which is trimmed, so the list keeps
                ' one separator between entries.
                CurrentMapping = CurrentMapping.Replace(";;", ";").Trim(";"c)
                CurrentMaps = Split(CurrentMapping, ";")
                Exit For
            End If
        Next
    End Sub
    Private Sub SaveLine()
        Dim sDrive As String = cmbMaps.Text
        ' A blank path means the selected drive's entry is to be removed instead of saved.
        If txtMap.Text = "" Then
            RemoveLine()
            Exit Sub
        End If
        ' The first entry needs no separator.
        If CurrentMapping = "" Then
            CurrentMapping = cmbMaps.Text + " " + txtMap.Text
            CurrentMaps = Split(CurrentMapping, ";")
            Exit Sub
        End If
        ' An existing entry for the same drive is replaced in place, which keeps the order of the
        ' other entries.
        For ix As Integer = 0 To CurrentMaps.Count - 1
            If LanmeLin.AlraTro.AlraTroShared.MappedDriveVol(CurrentMaps(ix)) = sDrive Then
                CurrentMaps(ix) = sDrive + " " + txtMap.Text
                CurrentMapping = Join(CurrentMaps, ";")
                CurrentMaps = Split(CurrentMapping, ";")
                Exit Sub
            End If
        Next
        ' An unmatched drive is appended, so "E: \\srv\a" plus F: with "\\srv\b" becomes "E:
        ' \\srv\a;F: \\srv\b".
        CurrentMapping = CurrentMapping + ";" + sDrive + " " + txtMap.Text
        CurrentMaps = Split(CurrentMapping, ";")

    End Sub

    Private Sub SaveDrive()
        SaveScheduleField(lScheduleID.Text, "MappedDrive", CurrentMapping)
        xSchedule.SaveDoc(xSchedule.xmlFile)
    End Sub
    Private Sub SaveScheduleField(ByVal RecordKey As String, ByVal FieldName As String, ByVal sNewValue As String)
        ' The field is written only when it differs from the stored value, although SaveDrive
        ' still saves the document.
        Dim sOldValue As String = xSchedule.GetField("ScheduleID", RecordKey, FieldName, "")
        If sOldValue = sNewValue Then
            Exit Sub
        End If

        xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", RecordKey, FieldName, sNewValue)
    End Sub

    Private Sub cmbMaps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMaps.SelectedIndexChanged
        ' These guards keep the handler from reading an empty or not-yet-split mapping.
        If CurrentMapping = "" Then Exit Sub
        If CurrentMaps Is Nothing Then Exit Sub
        If CurrentMaps.Count = 0 Then Exit Sub
        ' The path text box is filled from the first entry whose drive matches the selected
        ' letter, and is left unchanged when none matches.
        For Each sMap As String In CurrentMaps
            If cmbMaps.Text = LanmeLin.AlraTro.AlraTroShared.MappedDriveVol(sMap) Then
                txtMap.Text = LanmeLin.AlraTro.AlraTroShared.MappedDrivePath(sMap)
                Exit Sub
            End If
        Next
    End Sub
End Class
