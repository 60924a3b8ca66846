Imports DorriNia

Public Class ScheduleFormTests
    Private Shared Function Record(ByVal ID As String, ByVal Fields As String) As String
        Return "<ScheduleRecord><ScheduleID>" & ID & "</ScheduleID>" & Fields & "</ScheduleRecord>"
    End Function

    Private Shared Function GridIDs(ByVal myForm As frmSchedule) As String()
        Return myForm.dgSchedule.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ID").Value)).ToArray
    End Function

    ''' <summary>
    ''' Shows the scheduler window on the shared folder's schedule.xml; its Load shows no message.
    ''' </summary>
    Private Shared Function ShowSchedule() As frmSchedule
        Dim myForm As New frmSchedule
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.Show()))
        Return myForm
    End Function

    Private Shared Sub SelectRow(ByVal myForm As frmSchedule, ByVal ID As String)
        Dim myRow As DataGridViewRow = myForm.dgSchedule.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ID").Value) = ID)
        myForm.dgSchedule.CurrentCell = myRow.Cells(0)
    End Sub

    <Fact>
    Public Sub GridShowsTheItemsSortedAndFiltered()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & _
                          Record("1", "<ScheduleName>Charlie</ScheduleName><WorkGroup>Sales</WorkGroup><NextRun>2030/01/03 08:00:00</NextRun>") & _
                          Record("2", "<ScheduleName>alpha</ScheduleName><NextRun>2030/01/01 08:00:00</NextRun>") & _
                          Record("10", "<ScheduleName>Bravo</ScheduleName><WorkGroup>Sales</WorkGroup><NextRun>2030/01/02 08:00:00</NextRun>") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()

        Assert.Equal({"1", "2", "10"}, GridIDs(myForm))
        myForm.ByNameToolStripMenuItem.PerformClick()
        Assert.Equal({"2", "10", "1"}, GridIDs(myForm))
        myForm.ByNextRunToolStripMenuItem.PerformClick()
        Assert.Equal({"2", "10", "1"}, GridIDs(myForm))
        Assert.Equal("01-Jan-2030 08:00", myForm.dgSchedule.Rows(0).Cells("NextRun").Value)
        myForm.cmbWorkGroup.SelectedItem = "Sales"
        Assert.Equal({"10", "1"}, GridIDs(myForm))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheSelectedItem()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<ScheduleName>One</ScheduleName>") & Record("2", "<ScheduleName>Two</ScheduleName>") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()
        SelectRow(myForm, "2")

        Dim Shown As List(Of String) = MessageBoxes.ShownMessages(Sub() myForm.RemoveToolStripMenuItem.PerformClick(), "Yes")

        Assert.Equal({"Delete Schedule Item: Confirm you want to delete item 2"}, Shown)
        Assert.Equal({"1"}, GridIDs(myForm))
        Dim myDoc As New clsRecordDoc
        myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        Assert.Equal("One", myDoc.GetField("ScheduleID", "1", "ScheduleName"))
        Assert.Equal("", myDoc.GetField("ScheduleID", "2", "ScheduleName"))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub InsertCrystalReportAddsAReportItem()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Report As String = TestSetup.SampleReport()
        Dim myForm As frmSchedule = ShowSchedule()

        MessageBoxes.ShownMessages(Sub() myForm.CrystalReportToolStripMenuItem.PerformClick(), FileName:=Report)

        Assert.Equal({"1"}, GridIDs(myForm))
        Dim myDoc As New clsRecordDoc
        myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        Assert.Equal("Crystal Report", myDoc.GetField("ScheduleID", "1", "Application"))
        Assert.Equal(Report, myDoc.GetField("ScheduleID", "1", "ScheduleFile"))
        SelectRow(myForm, "1")
        myForm.PropertiesToolStripMenuItem.PerformClick()
        Dim myProperties As frmScheduleProperties = Application.OpenForms.OfType(Of frmScheduleProperties).Single
        Assert.Equal("Crystal Report", myProperties.lApplication.Text)
        Assert.Equal(Report, myProperties.txtFileName.Text)
        myProperties.Close()
        myForm.Close()
    End Sub

    <Fact>
    Public Sub RunNowOnDesktopExportsADiskItemAndWritesItsHistory()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Report As String = TestSetup.SampleReport()
        Dim OutFile As String = SharedDir & "Out/Sample.pdf"
        Directory.CreateDirectory(SharedDir & "Out")
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("7", "<Application>Crystal Report</Application><ScheduleFile>" & Report & _
                          "</ScheduleFile><Destination>Disk</Destination><OutputFormat>Acrobat File</OutputFormat><OutputFile>" & OutFile & "</OutputFile>") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()
        SelectRow(myForm, "7")

        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.RunReportNowOnDesktopToolStripMenuItem.PerformClick()))

        Assert.True(File.Exists(OutFile))
        Assert.Contains("Disk Export to", File.ReadAllText(SharedDir & "schedulehistory.xml"))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub RestoreBringsBackTheBackedUpSchedule()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Original As String = "<Schedule>" & Record("1", "<ScheduleName>Kept</ScheduleName>") & "</Schedule>"
        File.WriteAllText(SharedDir & "schedule.xml", Original)
        File.WriteAllText(SharedDir & "parameters.xml", "<ParameterDoc />")
        Dim myForm As frmSchedule = ShowSchedule()
        myForm.BackupScheduleDatabaseToolStripMenuItem.PerformClick()
        Dim Backup As String = SharedDir & "Backup/schedule" & Today.ToString("dd") & ".xml"
        Assert.True(File.Exists(Backup))
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule />")

        ' Without the matching parameters backup nothing is restored.
        Dim ParamBackup As String = SharedDir & "Backup/parameters" & Today.ToString("dd") & ".xml"
        File.Move(ParamBackup, ParamBackup & ".away")
        Dim Refused As List(Of String) = MessageBoxes.ShownMessages(Sub() myForm.RestoreScheduleDatabaseToolStripMenuItem.PerformClick(), "Yes", FileName:=Backup)
        Assert.Contains("nothing restored", Refused.Last)
        Assert.Equal("<Schedule />", File.ReadAllText(SharedDir & "schedule.xml"))
        File.Move(ParamBackup & ".away", ParamBackup)

        ' The file dialog gets the backup's name; the message boxes are answered Yes.
        Dim Shown As List(Of String) = MessageBoxes.ShownMessages(Sub() myForm.RestoreScheduleDatabaseToolStripMenuItem.PerformClick(), "Yes", FileName:=Backup)

        Assert.Contains("Files Restored", Shown.Last)
        Assert.Equal(Original, File.ReadAllText(SharedDir & "schedule.xml"))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub NextRunSavedOnTheWhenFormIsTheOneTheEngineRuns()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Directory.CreateDirectory(SharedDir & "To")
        File.WriteAllText(SharedDir & "a.txt", "a")
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<Application>Disk Command</Application><DiskAction>Copy File</DiskAction>" & _
                          "<DiskFrom>" & SharedDir & "a.txt</DiskFrom><DiskTo>" & SharedDir & "To</DiskTo><NextRun>" & _
                          AlraTroShared.InternalDateTimeFormat(Now.AddDays(1)) & "</NextRun>") & "</Schedule>")
        Dim WhenForm As New frmScheduleWhen
        WhenForm.Show()
        WhenForm.LoadScheduleItem("1")
        Dim NewRun As Date = Today.AddMinutes(-1)

        WhenForm.cmbFrequency.SelectedItem = "Daily"
        WhenForm.dtNextRun.Value = NewRun
        WhenForm.btnSave.PerformClick()
        WhenForm.Close()

        Dim Engine As New clsScheduleEngine
        Engine.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        Engine.RefreshRunDate()
        Assert.Equal(NewRun, Engine.NextRunDate)
        Engine.RunDueItems()
        Assert.True(File.Exists(SharedDir & "To/a.txt"))
        Dim myDoc As New clsRecordDoc
        myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        Assert.Equal(AlraTroShared.InternalDateTimeFormat(NewRun.AddDays(1)), myDoc.GetField("ScheduleID", "1", "NextRun"))
    End Sub
End Class
