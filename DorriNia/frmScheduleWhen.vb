''' <summary>
''' Edits when a schedule item runs: its ScheduleFrequency (with the ScheduleDays mask of the
''' "Days of" frequencies), its NextRun, the CustomCalendar file of the "Custom Calendar"
''' frequency and its TimeZone.
''' </summary>
Public Class frmScheduleWhen
    ''' <summary>
    ''' The schedule document read from schedule.xml by LoadScheduleItem. btnSave_Click and
    ''' SaveScheduleField read and change this same instance, so an item must be loaded before Save
    ''' is pressed.
    ''' </summary>
    Private xSchedule As LanmeLin.AlraTro.clsRecordDoc
    ''' <summary>
    ''' Reset at the start of each save and raised once per field whose value differs, so the
    ''' document is written only when at least one field changed.
    ''' </summary>
    Private SaveCount As Integer

    ''' <summary>
    ''' LoadCombos clears and refills the lists, so it must already have run from the Load handler.
    ''' Otherwise the calendar added below would be wiped out.
    ''' </summary>
    Public Sub LoadScheduleItem(ByVal ItemId As String)
        xSchedule = New LanmeLin.AlraTro.clsRecordDoc
        xSchedule.LoadDoc(SharedFolder() & "schedule.xml", "Schedule")
        lScheduleID.Text = ItemId
        lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")
        ' Setting the frequency raises SelectedIndexChanged, which enables or disables the days
        ' box and calendar combo to suit it.
        cmbFrequency.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "ScheduleFrequency", "")
        txtScheduleDays.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleDays", "")
        ' An item with no NextRun is unscheduled.
        Dim NextRun As String = xSchedule.GetField("ScheduleID", ItemId, "NextRun", "")
        ' Only a NextRun in the internal format ticks chkScheduled. Any other text, including
        ' empty, leaves the picker disabled at whatever value it held.
        If IsInternalDateTimeFormat(NextRun) Then
            chkScheduled.Checked = True
            dtNextRun.Value = DateTimeExtract(NextRun)
        Else
            chkScheduled.Checked = False
        End If
        dtNextRun.Enabled = chkScheduled.Checked
        Dim CustomCalendar As String = xSchedule.GetField("ScheduleID", ItemId, "CustomCalendar", "")
        ' A calendar named in the record but missing from the List folder is appended so it can
        ' still be shown and saved back unchanged. The empty check stops a second blank entry,
        ' since LoadCombos already added one.
        If CustomCalendar <> "" And cmbCalendar.Items.Contains(CustomCalendar) = False Then cmbCalendar.Items.Add(CustomCalendar)
        cmbCalendar.SelectedItem = CustomCalendar
        ' The time zone is read only when LoadCombos found timezones.xml.
        If cmbTimeZone.Visible Then cmbTimeZone.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "TimeZone", "")
        LoadWizardCombo(cmbWizard, lApplication.Text, 5)
        Me.Text = "Edit When Schedule Item " & ItemId & " Runs"
    End Sub

    Private Sub frmScheduleWhen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombos()
    End Sub

    Private Sub LoadCombos()
        cmbFrequency.Items.Clear()
        cmbFrequency.Items.AddRange(New String() {"Once", "Hourly", "Daily", "Business Days", "Weekly", "Monthly", "Yearly", _
                                                  "Days of Week", "Days of Month", "Working Days of Month", "Custom Calendar"})
        ' Custom calendars are files in the shared List folder, saved by name alone.
        cmbCalendar.Items.Clear()
        cmbCalendar.Items.Add("")
        If IO.Directory.Exists(ListFolder()) Then
            For Each myFile As String In IO.Directory.GetFiles(ListFolder())
                cmbCalendar.Items.Add(IO.Path.GetFileName(myFile))
            Next
        End If
        ' As on frmScheduleProperties, the time zone is offered only when timezones.xml exists.
        cmbTimeZone.Visible = False
        lTimeZone.Visible = False
        cmbTimeZone.Items.Clear()
        If IO.File.Exists(SharedFolder() & "timezones.xml") Then
            Dim xTZ As New LanmeLin.AlraTro.clsRecordDoc
            xTZ.LoadDoc(SharedFolder() & "timezones.xml", "TimeZoneDocument")
            cmbTimeZone.Visible = True
            lTimeZone.Visible = True
            cmbTimeZone.Items.Add("")
            For Each TZNode As System.Xml.XmlNode In xTZ.GetNodeList("TimeZone")
                cmbTimeZone.Items.Add(TZNode.InnerText)
            Next
        End If
    End Sub

    Private Sub cmbFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFrequency.SelectedIndexChanged
        ' Contains is case-sensitive and matches Days of Week, Days of Month and Working Days of
        ' Month.
        txtScheduleDays.Enabled = cmbFrequency.Text.Contains("Days of")
        cmbCalendar.Enabled = (cmbFrequency.Text = "Custom Calendar")
    End Sub

    Private Sub chkScheduled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScheduled.CheckedChanged
        dtNextRun.Enabled = chkScheduled.Checked
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveCount = 0
        Dim ItemID As String = lScheduleID.Text
        ' Unticking chkScheduled saves an empty NextRun, which LoadScheduleItem reads back as
        ' unscheduled.
        Dim NextRun As String = ""
        If chkScheduled.Checked Then
            ' Runs are set to the minute.
            Dim dtNext As Date = dtNextRun.Value
            ' Seconds and fractions are dropped. Example: 09:05:42 gives the date plus 9 hours and
            ' 5 minutes, so 09:05:00.
            NextRun = InternalDateTimeFormat(dtNext.Date.AddHours(dtNext.Hour).AddMinutes(dtNext.Minute))
        End If
        SaveScheduleField(ItemID, "ScheduleFrequency", cmbFrequency.Text)
        ' Disabled controls are still saved, so the days and calendar text are written whatever
        ' frequency is chosen.
        SaveScheduleField(ItemID, "ScheduleDays", txtScheduleDays.Text)
        SaveScheduleField(ItemID, "NextRun", NextRun)
        SaveScheduleField(ItemID, "CustomCalendar", cmbCalendar.Text)
        ' When timezones.xml is absent the stored TimeZone is left untouched.
        If cmbTimeZone.Visible Then SaveScheduleField(ItemID, "TimeZone", cmbTimeZone.Text)
        If SaveCount > 0 Then xSchedule.SaveDoc(xSchedule.xmlFile)
    End Sub

    Private Sub SaveScheduleField(ByVal RecordKey As String, ByVal FieldName As String, ByVal sNewValue As String)
        ' With "" as the default, a field the record lacks compares equal to an empty new value
        ' and is not written.
        Dim CurrentValue As String = xSchedule.GetField("ScheduleID", RecordKey, FieldName, "")
        If CurrentValue <> sNewValue Then
            xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", RecordKey, FieldName, sNewValue)
            SaveCount += 1
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Main.ShowScheduleForm(cmbWizard.Text, lScheduleID.Text)
    End Sub
End Class
