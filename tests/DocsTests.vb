Imports System.Xml

''' <summary>
''' The XML documents of the shared folder, the relative dates and the mail of LanmeLin.
''' </summary>
Public Class DocsTests

    <Fact>
    Public Sub SaveHistoryIsReadBackAndOldItemsAreCleanedUp()
        ' History files are named relative to the shared folder, as the LoadDoc path below shows.
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' Called with eight arguments, as frmSchedule does.
        AlraTroShared.SaveHistory("history.xml", "AlraTro Scheduler", "Schedule", "Old", "", Now.AddDays(-200), Now.AddDays(-200), "Old run")
        ' Ten arguments here. FileRef and Comment land in the item keyed A1 and are read back
        ' below.
        AlraTroShared.SaveHistory("history.xml", "AlraTro Scheduler", "Schedule", "A1", "Sales.rpt", Now, Now, "Backup Created", "3", "Records")

        Dim History As New clsHistory
        History.LoadDoc(SharedDir & "history.xml", "HistoryDoc")
        ' Both items are present before any clean-up, including the one dated 200 days back.
        Assert.Equal(2, History.GetNodeList("HistoryItem").Count)
        Assert.Equal("Sales.rpt", History.GetField("ItemID", "A1", "FileRef"))
        Assert.Equal("Backup Created", History.GetField("ItemID", "A1", "Comment"))

        ' Without HistorySettings.xml history is kept 90 days, so the clean-up drops the old item.
        Dim NextRun As DateTime = AlraTroShared.CheckHistory(False)
        ' CheckHistory returns when it should next run, which must lie in the future.
        Assert.True(NextRun > Now)
        ' Reloaded from disk, because the document loaded above still holds the two items read
        ' before the clean-up.
        History.LoadDoc(SharedDir & "history.xml", "HistoryDoc")
        Assert.Equal(1, History.GetNodeList("HistoryItem").Count)
        Assert.Equal("A1", History.GetField("ItemID", "A1", "ItemID"))
    End Sub

    <Fact>
    Public Sub ScheduleFieldSurvivesReloadAndFillsPlaceholder()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Schedule As New clsRecordDoc
        Schedule.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        ' SaveField takes the root, record element, key field, key value, field name and value.
        ' Two keys give two records.
        Schedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", "A1", "ScheduleName", "Sales")
        Schedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", "B2", "ScheduleName", "Stock")
        Schedule.SaveDoc(SharedDir & "schedule.xml")

        Dim Reloaded As New clsRecordDoc
        Reloaded.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        ' A second instance reads the saved file, so this checks what reached disk rather than
        ' memory.
        Assert.Equal("Stock", Reloaded.GetField("ScheduleID", "B2", "ScheduleName"))
        ' A key with no record yields the default passed as the last argument.
        Assert.Equal("none", Reloaded.GetField("ScheduleID", "C3", "ScheduleName", "none"))
        ' ProcessFields, with the arguments clsBurstDoc passes, reads the field for {=...}.
        Assert.Equal("Report Sales", AlraTroShared.ProcessFields("Report {=ScheduleName}", "A1", Nothing, ""))
        ' {$...} reads the tag file, here given as a full path with "/" as "..." returns it.
        Dim TagFile As String = SharedDir.TrimEnd("\"c) & "/tags.xml"
        File.WriteAllText(TagFile, "<TagDoc><Region>North</Region><Office>Leeds</Office></TagDoc>")
        ' Each {$name} is replaced by the tag file element of that name: Region gives North,
        ' Office gives Leeds.
        Assert.Equal("North-Leeds.txt", AlraTroShared.ProcessFields("{$Region}-{$Office}.txt", "A1", Nothing, TagFile))
    End Sub

    <Fact>
    Public Sub TimeZoneAndEncryptionSettingSurviveSaveAndReload()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Zones As New clsTimeZone
        ' The hour is set on the zone that FindTimeZoneValues selected, so the zone is added, then
        ' selected, then given its offset.
        Zones.NewTimeZone("EST")
        Zones.FindTimeZoneValues("EST")
        Zones.SetTimeZoneHour(-5)
        ' SaveDocument takes no path. The reload below shows it writes timezones.xml in the shared
        ' folder, as the encryption save writes encryptionsettings.xml.
        Zones.SaveDocument()
        Dim Settings As New clsEncryptionSetting
        Settings.NewSetting("Payroll")
        Settings.FindSetting("Payroll")
        Settings.SetEncryptionKey("k3y")
        Settings.SaveDocument()

        Dim ReloadedZones As New clsTimeZone
        ReloadedZones.LoadFile(SharedDir & "timezones.xml")
        ' The zone is selected again on the new instance before its hour is read.
        ReloadedZones.FindTimeZoneValues("EST")
        Assert.Equal(-5, ReloadedZones.myTimeZoneHour())
        Dim ReloadedSettings As New clsEncryptionSetting
        ReloadedSettings.LoadDoc(SharedDir & "encryptionsettings.xml", "EncryptionSettingDoc")
        ' ParseEncryption runs between LoadDoc and the lookup, as in the form test that reads the
        ' same file.
        ReloadedSettings.ParseEncryption()
        Assert.Equal("k3y", ReloadedSettings.FindSettingValue("Payroll"))
        ' A relative date in that zone is shifted by its offset.
        Assert.Equal(Today.AddHours(-5), AlraTroShared.GetDateValueField("today", "EST"))
    End Sub

    <Fact>
    Public Sub RemovingAZoneOrSettingNotInTheListRemovesNothing()
        Dim Zones As New clsTimeZone
        ' PST is removed twice: once with nothing selected and once after EST is selected. Neither
        ' call may drop EST or CET.
        Zones.NewTimeZone("EST")
        Zones.RemoveTimeZone("PST")
        Zones.NewTimeZone("CET")
        Zones.FindTimeZoneValues("EST")
        Zones.RemoveTimeZone("PST")
        ' Only the first TimeZoneCount entries of the name array are compared.
        Assert.Equal({"EST", "CET"}, Zones.TimeZone.Take(Zones.TimeZoneCount))
        Dim Settings As New clsEncryptionSetting
        Settings.NewSetting("Payroll")
        Settings.NewSetting("Sales")
        Settings.RemoveSetting("Stock")
        Assert.Equal({"Payroll", "Sales"}, Settings.EncryptionNames.Take(Settings.EncryptionCount))
    End Sub

    <Fact>
    Public Sub RemoveXMLNodeTakesARecordOutOfItsDocument()
        Dim Doc As New XmlDocument
        Doc.LoadXml("<Schedule><ScheduleRecord><ScheduleID>1</ScheduleID></ScheduleRecord><ScheduleRecord><ScheduleID>2</ScheduleID></ScheduleRecord></Schedule>")
        ' FirstChild is the record with ID 1. The record with ID 2 must be left exactly as it was.
        AlraTroShared.RemoveXMLNode(Doc, Doc.DocumentElement.FirstChild)
        Assert.Equal("<Schedule><ScheduleRecord><ScheduleID>2</ScheduleID></ScheduleRecord></Schedule>", Doc.OuterXml)
    End Sub

    <Fact>
    Public Sub XMLValueWithAnUnendedNumericReferenceIsReturned()
        ' Runs on a task with a five-second wait, so a loop on the unended reference fails the
        ' test instead of hanging it.
        Dim Convert As Threading.Tasks.Task(Of String) = Threading.Tasks.Task.Run(Function() AlraTroShared.ConvertXMLValue("caf&#0233; at &#5"))
        Assert.True(Convert.Wait(5000))
        ' &#0233; is a complete numeric reference and becomes character 233. &#5 lacks its
        ' semicolon and comes back as written.
        Assert.Equal("caf" & Chr(233) & " at &#5", Convert.Result)
    End Sub

    Private Sub WriteCalendar(ByVal SharedDir As String, ByVal Fields As String)
        ' Replaces the whole calendar file, so each call sets the calendar for the asserts that
        ' follow it.
        File.WriteAllText(SharedDir & "businesscalendar.xml", "<BusinessCalendarDoc>" & Fields & "</BusinessCalendarDoc>")
    End Sub

    <Fact>
    Public Sub RelativeDatesFollowTheBusinessCalendar()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' MonthStart 0 gives calendar months here, as the month-end expectations below assume.
        WriteCalendar(SharedDir, "<AccountingPeriod>Full Month</AccountingPeriod><MonthStart>0</MonthStart><WeekStart>1</WeekStart>")
        ' Last year's month end: 29 February when last February had one.
        Dim LastYearMonthEnd As Date = DateSerial(Today.Year - 1, Today.Month, 1).AddMonths(1).AddDays(-1)
        ' Taking day 1, moving one month on and one day back always lands on that month's last
        ' day, whatever its length.
        Assert.Equal(LastYearMonthEnd, AlraTroShared.GetDateValueField("month end lastyear", ""))
        ' WeekStart 1 is Monday: the Monday on or before today.
        Assert.Equal(Today.AddDays(-((Today.DayOfWeek + 6) Mod 7)), AlraTroShared.GetDateValueField("week start", ""))

        ' Months that start on the 5th end on the 4th of the month after their start.
        WriteCalendar(SharedDir, "<AccountingPeriod>Full Month</AccountingPeriod><MonthStart>5</MonthStart><MonthStartOption>Calendar Days</MonthStartOption>")
        ' Before the 5th, the current accounting month began on the 5th of last calendar month. On
        ' the 3rd it ends on the 4th of this month; on the 20th it ends on the 4th of next month.
        Dim StartMonth As Date = DateSerial(Today.Year, Today.Month, 1)
        If Today.Day < 5 Then StartMonth = StartMonth.AddMonths(-1)
        Assert.Equal(StartMonth.AddMonths(1).AddDays(3), AlraTroShared.GetDateValueField("month end", ""))
    End Sub


    <Fact>
    Public Sub QuarterKeywordsAndDayNumbersCountFromTheCalendarQuarterAndMonth()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        WriteCalendar(SharedDir, "<AccountingPeriod>Full Month</AccountingPeriod><MonthStart>0</MonthStart>")
        ' Quarters start on 1 January, 1 April, 1 July and 1 October.
        Dim QuarterStart As Date = DateSerial(Today.Year, ((Today.Month - 1) \ 3) * 3 + 1, 1)
        ' For a May today, (5 - 1) \ 3 * 3 + 1 = 4, so the quarter starts on 1 April.
        Assert.Equal(QuarterStart, AlraTroShared.GetDateValueField("quarter start", ""))
        ' previousquarter steps back three months. lastyear and nextyear then move that start by a
        ' whole year.
        Assert.Equal(QuarterStart.AddMonths(-3), AlraTroShared.GetDateValueField("previousquarter start", ""))
        Assert.Equal(QuarterStart.AddMonths(-3).AddYears(-1), AlraTroShared.GetDateValueField("previousquarter start lastyear", ""))
        Assert.Equal(QuarterStart.AddMonths(-3).AddYears(1), AlraTroShared.GetDateValueField("previousquarter start nextyear", ""))
        ' The previous quarter ends the day before this quarter starts, and nextyear moves that a
        ' year on.
        Assert.Equal(QuarterStart.AddDays(-1).AddYears(1), AlraTroShared.GetDateValueField("previousquarter end nextyear", ""))

        ' A day number before the 1st is a day of the previous month.
        Dim DaysBack As Integer = Today.Day + 1
        ' On the 10th, daynumber-11 is one day before the 1st, so the expected text is last
        ' month's final day number, such as 30.
        Assert.Equal(Today.AddDays(-DaysBack).Day.ToString, AlraTroShared.GetDynamicStringField("daynumber-" & DaysBack))
    End Sub

    <Fact>
    Public Sub MonthKeywordsApplyTheDayAdjustmentOnceAndStepWholePeriods()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        WriteCalendar(SharedDir, "<AccountingPeriod>Full Month</AccountingPeriod><MonthStart>0</MonthStart>")
        Dim MonthEnd As Date = DateSerial(Today.Year, Today.Month, 1).AddMonths(1).AddDays(-1)
        ' +2 moves two days past the month end.
        Assert.Equal(MonthEnd.AddDays(2), AlraTroShared.GetDateValueField("month end+2", ""))
        ' lastyear moves to the same month a year back before +2 is added once. -1 + 2 leaves one
        ' day past the start of the month after.
        Assert.Equal(DateSerial(Today.Year - 1, Today.Month, 1).AddMonths(1).AddDays(-1 + 2), AlraTroShared.GetDateValueField("month end lastyear+2", ""))
        Assert.Equal(DateSerial(Today.Year + 1, Today.Month, 1).AddMonths(1).AddDays(-1 + 2), AlraTroShared.GetDateValueField("month end nextyear+2", ""))

        ' Four-week periods, today in period one: period one ends 17 days from now.
        Dim YearStart As Date = Today.AddDays(-10)
        ' PeriodOne is 27 days after YearStart, so the first period spans 28 days counting both
        ' ends.
        Dim PeriodOne As Date = YearStart.AddDays(27)
        ' The years before and after get their period ones one calendar year away.
        WriteCalendar(SharedDir, "<AccountingPeriod>4 Weeks</AccountingPeriod>" & CalendarDates(YearStart, PeriodOne, PeriodOne.AddYears(-1), PeriodOne.AddYears(1)))
        ' Today is in period one, so month start is YearStart, and +2 adds two days.
        Assert.Equal(YearStart.AddDays(2), AlraTroShared.GetDateValueField("month start+2", ""))
        Assert.Equal(YearStart.AddYears(-1).AddDays(2), AlraTroShared.GetDateValueField("month start lastyear+2", ""))
        ' The next period is period two, four weeks after period one.
        Assert.Equal(PeriodOne.AddDays(28), AlraTroShared.GetDateValueField("nextmonth end", ""))
        ' nextyear takes the same step from next year's period one.
        Assert.Equal(PeriodOne.AddYears(1).AddDays(28), AlraTroShared.GetDateValueField("nextmonth end nextyear", ""))
        ' The period before a year's period one is the 13th of the year before, 1 + 11 x 28 days
        ' after that year's period one.
        Assert.Equal(PeriodOne.AddYears(-2).AddDays(309), AlraTroShared.GetDateValueField("previousmonth start lastyear", ""))
        ' For nextyear the previous period falls in this year, so the offset counts from this
        ' year's PeriodOne.
        Assert.Equal(PeriodOne.AddDays(309), AlraTroShared.GetDateValueField("previousmonth start nextyear", ""))

        ' 4-4-5 periods, last year 52 weeks before this one: its last period is five weeks long.
        WriteCalendar(SharedDir, "<AccountingPeriod>4-4-5 Weeks</AccountingPeriod>" & CalendarDates(YearStart, PeriodOne, PeriodOne.AddDays(-364), PeriodOne.AddDays(364)))
        ' A five-week last period that ends the day before YearStart begins 35 days before it.
        Assert.Equal(YearStart.AddDays(-35), AlraTroShared.GetDateValueField("previousmonth start", ""))

        ' Four-week periods, today in period two.
        YearStart = Today.AddDays(-40)
        ' Today is 40 days after YearStart, past period one's 27 days, so it lies in period two,
        ' which begins the day after PeriodOne.
        PeriodOne = YearStart.AddDays(27)
        WriteCalendar(SharedDir, "<AccountingPeriod>4 Weeks</AccountingPeriod>" & CalendarDates(YearStart, PeriodOne, PeriodOne.AddYears(-1), PeriodOne.AddYears(1)))
        ' 1 + 2 is the day after period one plus the +2 adjustment.
        Assert.Equal(PeriodOne.AddDays(1 + 2), AlraTroShared.GetDateValueField("month start+2", ""))
        Assert.Equal(PeriodOne.AddDays(1).AddYears(1).AddDays(2), AlraTroShared.GetDateValueField("month start nextyear+2", ""))
    End Sub

    Private Function CalendarDates(ByVal YearStart As Date, ByVal PeriodOne As Date, ByVal PeriodOneLY As Date, ByVal PeriodOneNY As Date) As String
        ' Every date goes through InternalDateFormat, the shared code's own formatter, so the file
        ' holds dates in the form it writes.
        Return "<YearStart>" & AlraTroShared.InternalDateFormat(YearStart) & "</YearStart><PeriodOne>" & AlraTroShared.InternalDateFormat(PeriodOne) &
            "</PeriodOne><PeriodOneLY>" & AlraTroShared.InternalDateFormat(PeriodOneLY) & "</PeriodOneLY><PeriodOneNY>" & AlraTroShared.InternalDateFormat(PeriodOneNY) & "</PeriodOneNY>"
    End Function

    <Fact>
    Public Sub BusinessCalendarFormKeepsItsWeekStart()
        TestSetup.NewSharedFolder()
        Dim myForm As New DorriNia.frmBusinessCalendar
        myForm.Show()
        ' A fresh form must show Monday again, so Save has to store the value rather than leave it
        ' on the closed form.
        myForm.cmbWeekStart.SelectedItem = "Monday"
        myForm.btnSave.PerformClick()
        myForm.Close()
        myForm = New DorriNia.frmBusinessCalendar
        myForm.Show()
        Assert.Equal("Monday", myForm.cmbWeekStart.Text)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub SendMessageDeliversAttachmentAndInvalidAddressIsRefused()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Sink As New SmtpSink
        Dim Smtp As New clsSMTPSettings
        Smtp.SMTPServer = "127.0.0.1"
        Smtp.SMTPPort = Sink.Port
        Smtp.SMTPFrom = "scheduler@example.com"
        Smtp.SaveFile(SharedDir & "smtpsetting.xml")
        File.WriteAllText(SharedDir & "Sales.csv", "Region,Total")

        ' An empty first argument leaves the sender to the saved SMTPFrom, which the message must
        ' carry.
        AlraTroShared.SendMessage("", "manager@example.com", "", "", "Sales report", "Attached", SharedDir & "Sales.csv")
        Dim Message As String = Sink.WaitForMessage()
        Assert.Contains("Subject: Sales report", Message)
        Assert.Contains("scheduler@example.com", Message)
        Assert.Contains("Sales.csv", Message)

        ' An address with no dot after @ is invalid. An empty one is invalid unless True is
        ' passed, which accepts it.
        Assert.True(AlraTroShared.InvalidEmail("manager@example"))
        Assert.True(AlraTroShared.InvalidEmail(""))
        Assert.False(AlraTroShared.InvalidEmail("", True))
        Assert.False(AlraTroShared.InvalidEmail("manager@example.com"))

        ' The shadow copy carries the files a wildcard attachment matches.
        Sink = New SmtpSink(2)
        Smtp.SMTPPort = Sink.Port
        Smtp.ShadowCopy = "audit@example.com"
        Smtp.SaveFile(SharedDir & "smtpsetting.xml")
        AlraTroShared.SendMessage("", "manager@example.com", "", "", "Sales report", "Attached", SharedDir & "*.csv")
        Message = Sink.WaitForMessage()
        ' Searching from the shadow recipient's RCPT TO onward checks that the copy itself carries
        ' the matched file.
        Assert.Contains("Sales.csv", Message.Substring(Message.IndexOf("RCPT TO:<audit@example.com>")))
    End Sub

    <Fact>
    Public Sub EmptyFolderKeepsASubfolderWithFilesOfAnotherType()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Directory.CreateDirectory(SharedDir & "images/old")
        Directory.CreateDirectory(SharedDir & "images/empty")
        File.WriteAllText(SharedDir & "images/old/a.xml", "a")
        File.WriteAllText(SharedDir & "images/old/b.txt", "b")
        File.WriteAllText(SharedDir & "images/c.xml", "c")

        ' Two files match, a.xml in old and c.xml at the top, and the count returned is the number
        ' of files deleted.
        Assert.Equal(2, AlraTroShared.EmptyFolder(SharedDir & "images\", "*.xml"))

        ' old keeps b.txt, since only *.xml files go, so that folder stays while the empty one is
        ' removed.
        Assert.Equal({"b.txt"}, Directory.GetFiles(SharedDir & "images/old").Select(Function(f) Path.GetFileName(f)))
        Assert.False(Directory.Exists(SharedDir & "images/empty"))
        Assert.False(File.Exists(SharedDir & "images/c.xml"))
    End Sub
End Class
