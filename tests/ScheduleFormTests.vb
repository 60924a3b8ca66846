Imports DorriNia

''' <summary>
''' Drives the scheduler window and its item forms through their own menu items and buttons, with
''' MessageBoxes answering any dialog, then checks the grid and the reloaded schedule.xml.
''' </summary>
Public Class ScheduleFormTests
    ''' <summary>
    ''' Same builder as in SchedTests: Fields is raw XML, and ID is the text GetField matches.
    ''' </summary>
    Private Shared Function Record(ByVal ID As String, ByVal Fields As String) As String
        Return "<ScheduleRecord><ScheduleID>" & ID & "</ScheduleID>" & Fields & "</ScheduleRecord>"
    End Function

    Private Shared Function GridIDs(ByVal myForm As frmSchedule) As String()
        ' Reads the ID column in display order, so a sort or filter shows up as the order of the
        ' array.
        Return myForm.dgSchedule.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ID").Value)).ToArray
    End Function

    ''' <summary>
    ''' Shows the scheduler window on the shared folder's schedule.xml; its Load shows no message.
    ''' </summary>
    Private Shared Function ShowSchedule() As frmSchedule
        Dim myForm As New frmSchedule
        ' Show runs the form's Load inside ShownMessages, which closes any message box; the
        ' assertion fails if Load raised any.
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.Show()))
        Return myForm
    End Function

    Private Shared Sub SelectRow(ByVal myForm As frmSchedule, ByVal ID As String)
        ' First throws when no row has that ID. Setting CurrentCell makes that row the one the
        ' menu commands act on.
        Dim myRow As DataGridViewRow = myForm.dgSchedule.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("ID").Value) = ID)
        myForm.dgSchedule.CurrentCell = myRow.Cells(0)
    End Sub

    <Fact>
    Public Sub GridShowsTheItemsSortedAndFiltered()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & _
                          Record("1", "<ScheduleName>Charlie</ScheduleName><WorkGroup>Sales</WorkGroup><NextRun>2030/01/03 08:00:00</NextRun>") & _
                          Record("2", "<ScheduleName>alpha</ScheduleName><NextRun>2030/01/01 08:00:00</NextRun>") & _
                          Record("10", "<ScheduleName>Bravo</ScheduleName><WorkGroup>Sales</WorkGroup><NextRun>2030/01/02 08:00:00</NextRun>") & _
                          Record("3", "<ScheduleName>delta</ScheduleName><NextRun>2030/01/01 07:00:00</NextRun>") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()

        ' The first order is numeric by ID: "10" comes after "3", which a text comparison would
        ' reverse.
        Assert.Equal({"1", "2", "3", "10"}, GridIDs(myForm))
        myForm.ByNameToolStripMenuItem.PerformClick()
        ' The name sort ignores case: alpha, Bravo, Charlie, delta.
        Assert.Equal({"2", "10", "1", "3"}, GridIDs(myForm))
        myForm.ByNextRunToolStripMenuItem.PerformClick()
        ' The next-run sort compares date and time: 07:00 on 1 January comes before 08:00 on the
        ' same day.
        Assert.Equal({"3", "2", "10", "1"}, GridIDs(myForm))
        ' The grid shows NextRun as dd-MMM-yyyy HH:mm, not in the stored yyyy/MM/dd HH:mm:ss form.
        Assert.Equal("01-Jan-2030 07:00", myForm.dgSchedule.Rows(0).Cells("NextRun").Value)
        myForm.cmbWorkGroup.SelectedItem = "Sales"
        ' The workgroup filter keeps the next-run order: Bravo's 2 January before Charlie's 3
        ' January.
        Assert.Equal({"10", "1"}, GridIDs(myForm))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheSelectedItem()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<ScheduleName>One</ScheduleName>") & Record("2", "<ScheduleName>Two</ScheduleName>") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()
        SelectRow(myForm, "2")

        ' "Yes" answers the single delete confirmation.
        Dim Shown As List(Of String) = MessageBoxes.ShownMessages(Sub() myForm.RemoveToolStripMenuItem.PerformClick(), "Yes")

        Assert.Equal({"Delete Schedule Item: Confirm you want to delete item 2"}, Shown)
        Assert.Equal({"1"}, GridIDs(myForm))
        ' The reload shows the delete was saved; a field of a missing item reads as "".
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

        ' The file dialog is given the report path. In an empty schedule, the new item gets ID 1.
        MessageBoxes.ShownMessages(Sub() myForm.CrystalReportToolStripMenuItem.PerformClick(), FileName:=Report)

        Assert.Equal({"1"}, GridIDs(myForm))
        Dim myDoc As New clsRecordDoc
        myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        Assert.Equal("Crystal Report", myDoc.GetField("ScheduleID", "1", "Application"))
        Assert.Equal(Report, myDoc.GetField("ScheduleID", "1", "ScheduleFile"))
        SelectRow(myForm, "1")
        myForm.PropertiesToolStripMenuItem.PerformClick()
        ' Properties opens a non-modal form, and Single also checks that only one is open.
        Dim myProperties As frmScheduleProperties = Application.OpenForms.OfType(Of frmScheduleProperties).Single
        ' The properties form shows the same application and file that were saved.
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

        ' An empty list means the export raised no message box.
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
        ' The backup name carries only the day of the month, so last month's copy of the same day
        ' has the same name.
        Dim Backup As String = SharedDir & "Backup/schedule" & Today.ToString("dd") & ".xml"
        Dim ParamBackup As String = SharedDir & "Backup/parameters" & Today.ToString("dd") & ".xml"
        ' Last month's copy of the same day is refreshed.
        Directory.CreateDirectory(SharedDir & "Backup")
        File.WriteAllText(Backup, "<Schedule />")
        ' The month-old write time marks that copy as stale, so the backup overwrites it.
        File.SetLastWriteTime(Backup, Today.AddMonths(-1))
        Dim myForm As frmSchedule = ShowSchedule()
        myForm.BackupScheduleDatabaseToolStripMenuItem.PerformClick()
        Assert.Equal(Original, File.ReadAllText(Backup))
        ' A missing parameters copy is made though the schedule copy is current.
        File.Delete(ParamBackup)
        ' The schedule copy is now current, but the missing parameters copy is made anyway.
        myForm.BackupScheduleDatabaseToolStripMenuItem.PerformClick()
        Assert.True(File.Exists(ParamBackup))
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule />")

        ' Without the matching parameters backup nothing is restored.
        File.Move(ParamBackup, ParamBackup & ".away")
        ' The restore is refused even though the schedule backup exists and the user answered Yes.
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
        ' The form is shown before LoadScheduleItem so that its controls exist when the item is
        ' loaded.
        Dim WhenForm As New frmScheduleWhen
        WhenForm.Show()
        WhenForm.LoadScheduleItem("1")
        ' A minute before today's midnight, which is already overdue.
        Dim NewRun As Date = Today.AddMinutes(-1)

        WhenForm.cmbFrequency.SelectedItem = "Daily"
        WhenForm.dtNextRun.Value = NewRun
        WhenForm.btnSave.PerformClick()
        WhenForm.Close()

        Dim Engine As New clsScheduleEngine
        Engine.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        Engine.RefreshRunDate()
        ' The engine reads back exactly the value picked on the form, so saving neither lost nor
        ' added any part of the time.
        Assert.Equal(NewRun, Engine.NextRunDate)
        Engine.RunDueItems()
        Assert.True(File.Exists(SharedDir & "To/a.txt"))
        Dim myDoc As New clsRecordDoc
        myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        ' The Daily step is taken from the saved run time, not from Now, which gives today at
        ' 23:59.
        Assert.Equal(AlraTroShared.InternalDateTimeFormat(NewRun.AddDays(1)), myDoc.GetField("ScheduleID", "1", "NextRun"))
    End Sub

    <Fact>
    Public Sub ItemFormsStepToTheNeighboursOfTheOpenedItem()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' Records with no fields are enough for stepping by ID.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "") & Record("2", "") & Record("3", "") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()
        SelectRow(myForm, "2")
        myForm.PropertiesToolStripMenuItem.PerformClick()
        Dim myProperties As frmScheduleProperties = Application.OpenForms.OfType(Of frmScheduleProperties).Single
        ' Next moves from the opened item 2 to item 3.
        myProperties.btnNext.PerformClick()
        Assert.Equal("3", myProperties.lScheduleID.Text)
        myProperties.Close()
        ' The notify form opens as the item forms' Go opens it.
        Main.ShowScheduleForm("Notify", "2")
        Dim myNotify As frmScheduleNotify = Application.OpenForms.OfType(Of frmScheduleNotify).Single
        myNotify.btnPrevious.PerformClick()
        Assert.Equal("1", myNotify.lScheduleID.Text)
        myNotify.Close()
        myForm.Close()
    End Sub

    <Fact>
    Public Sub TagEditorSavesTheTagsAsListed()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim TagFile As String = SharedDir & "tags.xml"
        File.WriteAllText(TagFile, "<TagDoc><A>a</A><B>b</B><C>c</C></TagDoc>")
        ' The saved tag file setting is cleared, so the editor opens with no file loaded.
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\EditTag", "TagFile", "")
        Dim myForm As frmSchedule = ShowSchedule()
        myForm.TagFileToolStripMenuItem.PerformClick()
        Dim myTags As frmEditTag = Application.OpenForms.OfType(Of frmEditTag).Single

        ' A tag added before any file is loaded, saved with no file named, then a file browsed to
        ' while it is selected.
        MessageBoxes.ShownMessages(Sub() myTags.btnNew.PerformClick(), Typed:={"First"})
        ' Saving with no file named shows only this prompt.
        Assert.Equal({"Save Tags: Enter or browse for the tag file to save to"}, MessageBoxes.ShownMessages(Sub() myTags.btnSave.PerformClick()))
        ' Browsing loads the file's tags, and the unsaved "First" is no longer listed.
        MessageBoxes.ShownMessages(Sub() myTags.btnBrowse.PerformClick(), FileName:=TagFile)
        Assert.Equal({"A", "B", "C"}, myTags.lbTags.Items.Cast(Of String))
        myTags.lbTags.SelectedItem = "B"
        myTags.btnRemove.PerformClick()
        MessageBoxes.ShownMessages(Sub() myTags.btnNew.PerformClick(), Typed:={"D"})
        myTags.txtTagValue.Text = "d"
        myTags.btnSave.PerformClick()

        ' Tags are saved in list order: B is gone, and D is added last with the value typed for
        ' it.
        Assert.Equal("<TagDoc><A>a</A><C>c</C><D>d</D></TagDoc>", Xml.Linq.XDocument.Load(TagFile).Root.ToString(Xml.Linq.SaveOptions.DisableFormatting))
        myTags.Close()
        myForm.Close()
    End Sub

    <Fact>
    Public Sub MappedDriveSaveChangesOnlyTheChosenDrive()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' MappedDrive holds entries of drive then path, separated by semicolons.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<MappedDrive>E: \\srv\e;F: \\srv\f;G: \\srv\g</MappedDrive>") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()
        SelectRow(myForm, "1")
        myForm.MappedDriveToolStripMenuItem.PerformClick()
        Dim myMaps As frmMappedDrive = Application.OpenForms.OfType(Of frmMappedDrive).Single
        Dim Mapping = Function() As String
                          Dim myDoc As New clsRecordDoc
                          myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
                          Return myDoc.GetField("ScheduleID", "1", "MappedDrive")
                      End Function

        ' An empty path removes the chosen drive's entry: the first, the last, then one not mapped.
        For Each Drive As String In {"E:", "G:", "H:"}
            myMaps.cmbMaps.SelectedItem = Drive
            myMaps.txtMap.Text = ""
            myMaps.btnSave.PerformClick()
            ' Removing the first entry leaves no leading semicolon.
            If Drive = "E:" Then Assert.Equal("F: \\srv\f;G: \\srv\g", Mapping())
        Next

        ' Removing the last entry leaves no trailing semicolon, and removing the unmapped H:
        ' changes nothing.
        Assert.Equal("F: \\srv\f", Mapping())
        myMaps.Close()
        myForm.Close()
    End Sub

    <Fact>
    Public Sub OptionsCopiedToTheItemsWorkGroup()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' Item 3 has an empty WorkGroup, so it is outside the copy.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule>" & Record("1", "<WorkGroup>Sales</WorkGroup>") & Record("2", "<WorkGroup>Sales</WorkGroup>") & _
                          Record("3", "<WorkGroup></WorkGroup>") & "</Schedule>")
        Dim myForm As frmSchedule = ShowSchedule()
        SelectRow(myForm, "1")
        myForm.OptionButton.PerformClick()
        Dim myOptions As frmOptions = Application.OpenForms.OfType(Of frmOptions).Single
        myOptions.cmbNoRecords.SelectedItem = "No Report is Sent"

        ' "Yes" answers the one confirmation the copy asks for.
        Dim Shown As List(Of String) = MessageBoxes.ShownMessages(Sub() myOptions.btnWorkGroup.PerformClick(), "Yes")

        Assert.Equal({"Copy to WorkGroup=Sales: Confirm you want to copy these settings to every item with this workgroup"}, Shown)
        Dim myDoc As New clsRecordDoc
        myDoc.LoadDoc(SharedDir & "schedule.xml", "Schedule")
        ' Item 2 shares item 1's workgroup and gets the option; item 3 does not.
        Assert.Equal("No Report is Sent", myDoc.GetField("ScheduleID", "2", "NoRecords"))
        Assert.Equal("", myDoc.GetField("ScheduleID", "3", "NoRecords"))
        myOptions.Close()
        myForm.Close()
    End Sub
End Class
