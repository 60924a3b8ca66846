''' <summary>
''' Tests the scheduler's item processing, next-run arithmetic and engine pass by writing a
''' schedule.xml into a fresh shared folder, making one call, then reloading the file to check what
''' was saved. Record builds each ScheduleRecord from raw field XML. CopyItem also creates the
''' source file and target folder that a copy-file disk command needs. LoadSchedule reopens the
''' saved document with a new clsScheduleDoc, so assertions read what is on disk rather than an
''' object in memory. Each test calls TestSetup.NewSharedFolder first, because that points the
''' process-wide shared folder at the test's own directory before any schedule file is written or
''' read.
''' </summary>
Public Class SchedTests
    ''' <summary>
    ''' Fields is pasted in unescaped, so callers must pass well-formed XML fragments. GetField
    ''' later finds the record by matching ScheduleID against the same ID text.
    ''' </summary>
    Private Shared Function Record(ByVal ID As String, ByVal Fields As String) As String
        Return "<ScheduleRecord><ScheduleID>" & ID & "</ScheduleID>" & Fields & "</ScheduleRecord>"
    End Function

    ''' <summary>
    ''' SharedDir ends with a backslash, so plain concatenation gives the file path. A fresh load
    ''' after each Process call shows only what that call saved.
    ''' </summary>
    Private Shared Function LoadSchedule(ByVal SharedDir As String) As clsScheduleDoc
        Dim myDoc As New clsScheduleDoc
        myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        Return myDoc
    End Function

    ''' <summary>
    ''' A copy-file disk command, due at NextRun, that copies Source into the To folder.
    ''' </summary>
    Private Shared Function CopyItem(ByVal ID As String, ByVal SharedDir As String, ByVal NextRun As Date) As String
        ' Each item gets its own From and To folders named by its ID, so items in one schedule
        ' never share a source or target, and the test can tell which one ran.
        Directory.CreateDirectory(SharedDir & "From" & ID)
        File.WriteAllText(SharedDir & "From" & ID & "/a.txt", "a")
        Directory.CreateDirectory(SharedDir & "To" & ID)
        ' NextRun is written with InternalDateTimeFormat, the form the engine reads. The Daily
        ' frequency gives the engine a rule for moving NextRun on after the run.
        Return Record(ID, "<Application>Disk Command</Application><ScheduleFrequency>Daily</ScheduleFrequency>" & _
                      "<DiskAction>Copy File</DiskAction><DiskFrom>" & SharedDir & "From" & ID & "/a.txt</DiskFrom>" & _
                      "<DiskTo>" & SharedDir & "To" & ID & "</DiskTo><NextRun>" & AlraTroShared.InternalDateTimeFormat(NextRun) & "</NextRun>")
    End Function

    <Fact>
    Public Sub DiskItemLeavesExportHistoryAndLastRun()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Report As String = TestSetup.SampleReport()
        Dim OutFile As String = SharedDir & "Sample.pdf"
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<Application>Crystal Report</Application><ScheduleFile>" & Report & _
                          "</ScheduleFile><Destination>Disk</Destination><OutputFormat>Acrobat File</OutputFormat><OutputFile>" & OutFile & "</OutputFile>") & "</Schedule>")

        ' No form is passed; the item is found by ID alone in the schedule.xml of the shared
        ' folder.
        AlraTroShared.ProcessScheduleItem(Nothing, "1")

        Assert.True(File.Exists(OutFile))
        Dim myDoc As clsScheduleDoc = LoadSchedule(SharedDir)
        ' LastRunMsg and LastRun come from the reloaded file, which shows ProcessScheduleItem
        ' saved the record and did not only change it in memory.
        Assert.StartsWith("Disk Export to", myDoc.GetField("ScheduleID", "1", "LastRunMsg"))
        ' Only the date prefix is compared, so the time of the run does not matter.
        Assert.StartsWith(Today.ToString("yyyy/MM/dd"), myDoc.GetField("ScheduleID", "1", "LastRun"))
        ' The history is written to schedulehistory.xml beside schedule.xml.
        Assert.Contains("Disk Export to", File.ReadAllText(SharedDir & "schedulehistory.xml"))
    End Sub

    <Fact>
    Public Sub RenameOfAWildcardWithReplaceDuplicatesKeepsTheFile()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Directory.CreateDirectory(SharedDir & "Out")
        File.WriteAllText(SharedDir & "Out/a.txt", "a")

        ' The pattern's text is not in the matched path, so the target is the file itself.
        Dim Result As String = AlraTroShared.ProcessRenameCommand(SharedDir & "Out/*.txt", SharedDir & "Out/b.txt", "Replace Duplicates")

        ' A failed rename is reported as a returned string beginning "ERROR:", not as an
        ' exception. The next check shows the matched file was neither deleted nor overwritten by
        ' Replace Duplicates.
        Assert.StartsWith("ERROR:", Result)
        Assert.Equal("a", File.ReadAllText(SharedDir & "Out/a.txt"))
    End Sub

    <Fact>
    Public Sub NextRunMovesByDailyAndWeeklyFrequency()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' Formatting and re-extracting drops any precision the internal format does not keep, so
        ' Past.AddDays(1) formats to exactly the string the code saves.
        Dim Past As Date = AlraTroShared.DateTimeExtract(AlraTroShared.InternalDateTimeFormat(Now.AddMinutes(-5)))
        Dim NextRun As String = "<NextRun>" & AlraTroShared.InternalDateTimeFormat(Past) & "</NextRun>"
        ' Both records share the same past NextRun, so frequency is the only thing that differs
        ' between their results.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<ScheduleFrequency>Daily</ScheduleFrequency>" & NextRun) & _
                          Record("2", "<ScheduleFrequency>Weekly</ScheduleFrequency>" & NextRun) & "</Schedule>")
        Dim myDoc As clsScheduleDoc = LoadSchedule(SharedDir)

        ' Each call advances one record and saves it; the reload below reads both saved values.
        myDoc.ProcessSetNextRunField("1")
        myDoc.ProcessSetNextRunField("2")

        myDoc = LoadSchedule(SharedDir)
        ' The step is added to the old NextRun, not to Now. For example, 2030/01/01 08:00:00
        ' becomes 2030/01/02 08:00:00 for Daily and 2030/01/08 08:00:00 for Weekly.
        Assert.Equal(AlraTroShared.InternalDateTimeFormat(Past.AddDays(1)), myDoc.GetField("ScheduleID", "1", "NextRun"))
        Assert.Equal(AlraTroShared.InternalDateTimeFormat(Past.AddDays(7)), myDoc.GetField("ScheduleID", "2", "NextRun"))
    End Sub

    <Fact>
    Public Sub NextRunFollowsTheDaysOfWeekAndDaysOfMonthMasks()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' The masks keep the hour and minute of the run.
        Dim Past As Date = Today.AddHours(Now.Hour).AddMinutes(Now.Minute - 5)
        ' From last December the next 5th of the month is in January.
        Dim December As Date = DateSerial(Today.Year - 1, 12, 20).AddHours(8)
        ' Record 1 may run only on Mondays, and record 2 only on the 5th of a month.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<ScheduleFrequency>Days of Week</ScheduleFrequency><ScheduleDays>Mon</ScheduleDays><NextRun>" & _
                          AlraTroShared.InternalDateTimeFormat(Past) & "</NextRun>") & Record("2", "<ScheduleFrequency>Days of Month</ScheduleFrequency>" & _
                          "<ScheduleDays>5</ScheduleDays><NextRun>" & AlraTroShared.InternalDateTimeFormat(December) & "</NextRun>") & "</Schedule>")

        ' Each call works on its own freshly loaded document, so the second load also contains
        ' record 1's saved result.
        LoadSchedule(SharedDir).ProcessSetNextRunField("1")
        LoadSchedule(SharedDir).ProcessSetNextRunField("2")

        ' The search starts the day after Past, so on a Monday the expected run is a week away,
        ' not today.
        Dim Monday As Date = Past.AddDays(1)
        Do While Monday.DayOfWeek <> DayOfWeek.Monday
            Monday = Monday.AddDays(1)
        Loop
        ' The Days of Month result is the first 5th at 08:00 later than now, even though the
        ' stored NextRun is months back. On the 10th, this month's 5th has passed, so next month's
        ' is expected; on the 3rd, this month's is expected.
        Dim Fifth As Date = DateSerial(Today.Year, Today.Month, 5).AddHours(8)
        If Fifth <= Now Then Fifth = Fifth.AddMonths(1)
        Dim myDoc As clsScheduleDoc = LoadSchedule(SharedDir)
        Assert.Equal(AlraTroShared.InternalDateTimeFormat(Monday), myDoc.GetField("ScheduleID", "1", "NextRun"))
        Assert.Equal(AlraTroShared.InternalDateTimeFormat(Fifth), myDoc.GetField("ScheduleID", "2", "NextRun"))
    End Sub

    <Fact>
    Public Sub CustomCalendarGivesTheNearestDateOfItsFile()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' The record is five minutes overdue, so the calendar must supply a later date.
        Dim NextRun As String = "<NextRun>" & AlraTroShared.InternalDateTimeFormat(Now.AddMinutes(-5)) & "</NextRun>"
        Directory.CreateDirectory(SharedDir & "List")
        ' The dates are not in order: 2030/01/03 comes after 2030/01/05 in the file, yet it is the
        ' one expected.
        File.WriteAllText(SharedDir & "List/dates.txt", "2030/01/05" & vbCrLf & "monday" & vbCrLf & "friday 9" & vbCrLf & "2030/01/03")
        Dim Custom As String = "<ScheduleFrequency>Custom Calendar</ScheduleFrequency><CustomCalendar>dates.txt</CustomCalendar>" & NextRun
        ' CustomCalendar holds only a bare file name, and the file is read from the List folder of
        ' the shared folder.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", Custom) & Record("2", Custom) & "</Schedule>")

        LoadSchedule(SharedDir).ProcessSetNextRunField("1")
        ' A file that cannot be read gives no date.
        Using Locked As New FileStream(SharedDir & "List/dates.txt", FileMode.Open, FileAccess.Read, FileShare.None)
            LoadSchedule(SharedDir).ProcessSetNextRunField("2")
        End Using

        Dim myDoc As clsScheduleDoc = LoadSchedule(SharedDir)
        ' A date line with no time gives 00:00:00.
        Assert.Equal("2030/01/03 00:00:00", myDoc.GetField("ScheduleID", "1", "NextRun"))
        Assert.Equal("", myDoc.GetField("ScheduleID", "2", "NextRun"))
    End Sub

    <Fact>
    Public Sub BusinessDaysSkipAHolidayOfTheBusinessCalendar()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Past As Date = AlraTroShared.DateTimeExtract(AlraTroShared.InternalDateTimeFormat(Now.AddMinutes(-5)))
        ' NextWeekday moves at least one day and then past Saturday and Sunday; from a Friday it
        ' returns the next Monday.
        Dim NextWeekday = Function(d As Date) As Date
                              d = d.AddDays(1)
                              Do While d.DayOfWeek = DayOfWeek.Saturday Or d.DayOfWeek = DayOfWeek.Sunday
                                  d = d.AddDays(1)
                              Loop
                              Return d
                          End Function
        ' The holiday is the very weekday the item would otherwise run next.
        Dim Holiday As Date = NextWeekday(Past)
        File.WriteAllText(SharedDir & "holidays.txt", Holiday.ToString("yyyy-MM-dd"))
        ' The business calendar names the holiday list by its full path, and the list holds dates
        ' as yyyy-MM-dd.
        File.WriteAllText(SharedDir & "businesscalendar.xml", "<BusinessCalendarDoc><HolidayListFile>" & SharedDir & "holidays.txt</HolidayListFile></BusinessCalendarDoc>")
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<ScheduleFrequency>Business Days</ScheduleFrequency><NextRun>" & _
                          AlraTroShared.InternalDateTimeFormat(Past) & "</NextRun>") & "</Schedule>")

        LoadSchedule(SharedDir).ProcessSetNextRunField("1")

        ' The expected run skips both the weekend and the holiday and keeps Past's time. With a
        ' Thursday Past and a Friday holiday, it lands on Monday.
        Assert.Equal(AlraTroShared.InternalDateTimeFormat(NextWeekday(Holiday)), LoadSchedule(SharedDir).GetField("ScheduleID", "1", "NextRun"))
    End Sub

    <Fact>
    Public Sub EngineRunsTheDueItemOnly()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' Item 1 is five minutes overdue and item 2 a day ahead, in one document, so a single
        ' RunDueItems pass must tell them apart.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & CopyItem("1", SharedDir, Now.AddMinutes(-5)) & CopyItem("2", SharedDir, Now.AddDays(1)) & "</Schedule>")
        Dim Engine As New clsScheduleEngine
        Engine.LoadDoc(SharedDir & "schedule.xml", "Schedule")

        Engine.RunDueItems()

        Assert.True(File.Exists(SharedDir & "To1/a.txt"))
        Assert.False(File.Exists(SharedDir & "To2/a.txt"))
        Dim myDoc As clsScheduleDoc = LoadSchedule(SharedDir)
        Assert.NotEqual("", myDoc.GetField("ScheduleID", "1", "LastRun"))
        ' After running, the Daily item's NextRun has moved past now, so the next pass would not
        ' run it again.
        Assert.False(AlraTroShared.IsPastDateTime(myDoc.GetField("ScheduleID", "1", "NextRun")))
        Assert.Equal("", myDoc.GetField("ScheduleID", "2", "LastRun"))
        ' The busy state is cleared once the pass ends.
        Assert.False(AlraTroShared.IsBusy())
    End Sub

    <Fact>
    Public Sub SuspendedEngineRunsNothing()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & CopyItem("1", SharedDir, Now.AddMinutes(-5)) & "</Schedule>")
        ' Suspension is set before the engine is created and loaded. The overdue item is then not
        ' copied, and its LastRun stays empty.
        AlraTroShared.SetSuspended()
        Dim Engine As New clsScheduleEngine
        Engine.LoadDoc(SharedDir & "schedule.xml", "Schedule")

        Engine.RunDueItems()

        Assert.False(File.Exists(SharedDir & "To1/a.txt"))
        Assert.Equal("", LoadSchedule(SharedDir).GetField("ScheduleID", "1", "LastRun"))
    End Sub
End Class
