''' <summary>
''' Edits the business calendar settings kept in businesscalendar.xml in the shared folder. On load
''' it reads and parses that document into a calendar object, fills the combo boxes with fixed
''' choices, shows the offset "today" date and copies the stored values into the controls. SaveForm
''' reloads the XML, overwrites its properties from the controls and writes it back. The
''' accounting-period and month-start handlers call it first and then refresh the period pickers or
''' the month range label from the object it returns, which is why they are gated by bFormLoading
''' until loading ends.
''' </summary>
Public Class frmBusinessCalendar
    ''' <summary>
    ''' Stays True until LoadFields has finished, because setting SelectedItem or Value there raises
    ''' the change handlers, which would otherwise save half-filled controls over the XML file.
    ''' </summary>
    Dim bFormLoading As Boolean = True

    Private Sub frmBusinessCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim MyCal As New LanmeLin.AlraTro.clsBusinessCalendar
        ' LoadDoc must come before ParseFields, since parsing reads the properties from the loaded
        ' document.
        MyCal.LoadDoc(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "businesscalendar.xml", "CalendarDoc")
        MyCal.ParseFields()

        ' LoadCombos has to run before LoadFields, because selecting by index or item needs the
        ' lists filled first; an out-of-range SelectedIndex throws.
        LoadCombos()
        LoadToday()
        LoadFields(MyCal)

        bFormLoading = False

    End Sub

    Private Sub LoadCombos()

        cmbBusinessWeek.Items.Clear()
        cmbBusinessWeek.Items.Add("Monday-Friday")
        cmbBusinessWeek.Items.Add("Monday-Saturday")

        cmbWeekStart.Items.Clear()
        ' The order matters because WeekStart is stored as the index, so 0 is Sunday and 1 is
        ' Monday.
        cmbWeekStart.Items.Add("Sunday")
        cmbWeekStart.Items.Add("Monday")
        cmbWeekStart.Items.Add("Tuesday")
        cmbWeekStart.Items.Add("Wednesday")
        cmbWeekStart.Items.Add("Thursday")
        cmbWeekStart.Items.Add("Friday")
        cmbWeekStart.Items.Add("Saturday")

        cmbAccountingPeriod.Items.Clear()
        cmbAccountingPeriod.Items.Add("Full Month")
        cmbAccountingPeriod.Items.Add("4 Weeks")
        cmbAccountingPeriod.Items.Add("4-4-5 Weeks")

        cmbMonthStart.Items.Clear()
        cmbMonthStart.Items.Add("No Adjustment")
        cmbMonthStart.Items.Add("Calendar Days")
        cmbMonthStart.Items.Add("Business Days")

        cmbHrEnd.Items.Clear()
        cmbHrStart.Items.Clear()
        ' Each item equals its index, so storing SelectedIndex in SaveForm yields the hour or
        ' minute itself, e.g. item 9 sits at index 9.
        For i As Integer = 0 To 23
            cmbHrEnd.Items.Add(i)
            cmbHrStart.Items.Add(i)
        Next

        cmbMinEnd.Items.Clear()
        cmbMinStart.Items.Clear()
        For i As Integer = 0 To 59
            cmbMinEnd.Items.Add(i)
            cmbMinStart.Items.Add(i)
        Next

    End Sub

    Private Sub LoadToday()

        ' The up-down value is a day offset from the real date, so a value of 3 shows the date
        ' three days ahead in dd-MMM-yyyy form.
        lblToday.Text = Today.AddDays(udToday.Value).ToString("dd-MMM-yyyy")

    End Sub

    Private Sub udToday_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udToday.ValueChanged

        LoadToday()

    End Sub

    Private Sub LoadFields(ByVal myCal As LanmeLin.AlraTro.clsBusinessCalendar)

        udToday.Value = myCal.AdjustToday
        cmbWeekStart.SelectedIndex = myCal.WeekStart

        cmbBusinessWeek.SelectedItem = myCal.BusinessWeek
        cmbAccountingPeriod.SelectedItem = myCal.AccountingPeriod
        cmbHrStart.SelectedItem = myCal.BusinessHourStart
        cmbMinStart.SelectedItem = myCal.BusinessMinStart
        cmbHrEnd.SelectedItem = myCal.BusinessHourEnd
        cmbMinEnd.SelectedItem = myCal.BusinessMinEnd

        dtStartYear.Value = myCal.YearStart
        txtHolidays.Text = myCal.HolidayListFile

        'MonthStart Adjustment
        If myCal.MonthStart = 0 Then myCal.MonthStart = 1
        ' The zero-to-one substitution above only changes the in-memory object; the file keeps 0
        ' until the form is saved.
        udMonthStart.Value = myCal.MonthStart
        cmbMonthStart.SelectedItem = myCal.MonthStartOption
        lblMonthRange.Text = myCal.ShowMonthRange

        ' An empty path leaves the colour as it is; a path that doesn't exist is shown in red.
        If txtHolidays.Text <> "" Then
            If IO.File.Exists(txtHolidays.Text) Then
                txtHolidays.BackColor = Color.White
            Else
                txtHolidays.BackColor = Color.Red
            End If
        End If

        LoadAccPeriods(myCal)

    End Sub

    Private Sub LoadAccPeriods(ByVal myCal As LanmeLin.AlraTro.clsBusinessCalendar)

        ' Full Month hides the three first-period pickers; any other choice shows them and fills
        ' them with last, this and next year's values.
        If cmbAccountingPeriod.Text = "Full Month" Then
            dtpPeriodOneLY.Visible = False
            dtpPeriodOneTY.Visible = False
            dtpPeriodOneNY.Visible = False
        Else
            dtpPeriodOneLY.Visible = True
            dtpPeriodOneTY.Visible = True
            dtpPeriodOneNY.Visible = True

            dtpPeriodOneTY.Value = myCal.PeriodOne
            dtpPeriodOneLY.Value = myCal.PeriodOneLY
            dtpPeriodOneNY.Value = myCal.PeriodOneNY
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm()
    End Sub

    ''' <summary>
    ''' Rereads the file without ParseFields and overwrites the properties from the controls.
    ''' YearStart is written only for Full Month and the period dates only otherwise, so the unused
    ''' value stays as it was in the file.
    ''' </summary>
    Private Function SaveForm() As LanmeLin.AlraTro.clsBusinessCalendar

        Dim MyCal As New LanmeLin.AlraTro.clsBusinessCalendar
        Dim FullName As String = LanmeLin.AlraTro.AlraTroShared.SharedFolder & "businesscalendar.xml"
        MyCal.LoadDoc(FullName, "CalendarDoc")

        MyCal.AdjustToday = udToday.Value
        MyCal.WeekStart = cmbWeekStart.SelectedIndex

        MyCal.BusinessWeek = cmbBusinessWeek.Text
        MyCal.WeekStart = cmbWeekStart.SelectedIndex
        MyCal.AccountingPeriod = cmbAccountingPeriod.Text
        MyCal.BusinessHourStart = cmbHrStart.SelectedIndex
        MyCal.BusinessMinStart = cmbMinStart.SelectedIndex
        MyCal.BusinessHourEnd = cmbHrEnd.SelectedIndex
        MyCal.BusinessMinEnd = cmbMinEnd.SelectedIndex

        'MonthStart Adjustment
        MyCal.MonthStart = udMonthStart.Value
        If MyCal.MonthStart = 0 Then MyCal.MonthStart = 1
        MyCal.MonthStartOption = cmbMonthStart.Text

        MyCal.HolidayListFile = txtHolidays.Text
        If MyCal.AccountingPeriod = "Full Month" Then
            MyCal.YearStart = dtStartYear.Value
        Else
            MyCal.PeriodOne = dtpPeriodOneTY.Value
            MyCal.PeriodOneLY = dtpPeriodOneLY.Value
            MyCal.PeriodOneNY = dtpPeriodOneNY.Value
        End If
        MyCal.SaveXMLFile(FullName)

        Return MyCal

    End Function

    Private Sub ShowMonthRange()

        Dim MyCal As LanmeLin.AlraTro.clsBusinessCalendar
        ' Previewing the range always writes the whole form to disk first.
        MyCal = SaveForm()

        ' MonthStart is set again from the raw up-down value, after SaveForm's zero-to-one
        ' substitution.
        MyCal.MonthStart = udMonthStart.Value
        MyCal.MonthStartOption = cmbMonthStart.Text

        lblMonthRange.Text = MyCal.ShowMonthRange()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    Private Sub btnHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHolidays.Click

        Dim fDialog As New OpenFileDialog
        If txtHolidays.Text <> "" Then
            ' Opens the dialog in the folder of the current holiday file, or the shared folder
            ' when none is set.
            fDialog.InitialDirectory = IO.Path.GetDirectoryName(txtHolidays.Text)
        Else
            fDialog.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
        End If
        fDialog.Filter = "Text Files|*.txt|All Files|*.*"
        If fDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtHolidays.Text = fDialog.FileName
        End If

    End Sub

    Private Sub cmbAccountingPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAccountingPeriod.SelectedIndexChanged

        Dim MyCal As LanmeLin.AlraTro.clsBusinessCalendar
        ' Skips the save and reload while LoadFields is still filling the controls.
        If bFormLoading = True Then Exit Sub

        MyCal = SaveForm()
        LoadAccPeriods(MyCal)

    End Sub

    Private Sub cmbMonthStart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMonthStart.SelectedIndexChanged
        If bFormLoading = True Then Exit Sub
        ShowMonthRange()
    End Sub

    Private Sub udMonthStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udMonthStart.ValueChanged
        If bFormLoading = True Then Exit Sub
        ShowMonthRange()
    End Sub
End Class
