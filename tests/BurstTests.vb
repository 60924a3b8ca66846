Imports DorriNia

''' <summary>
''' Bursting: the detail lines of a control file run through clsBurstDoc, from the bursting window
''' and from a schedule item.
''' </summary>
Public Class BurstTests
    ''' <summary>
    ''' Path of the sample report, fetched once for the whole class. BurstItem writes it into each
    ''' schedule item, and tests copy it beside Sales.bst or swap it out of schedule.xml.
    ''' </summary>
    Private Shared ReadOnly Report As String = TestSetup.SampleReport()

    ''' <summary>
    ''' A new shared folder, with its folders as every start makes them, holding schedule item 1:
    ''' the sample report burst by Region over the detail lines of Sales.bst.
    ''' </summary>
    Private Shared Function BurstItem() As String
        ' The returned folder is joined to file names with no separator added, so the code relies
        ' on it ending in one.
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        AlraTroShared.CheckPublicFolder()
        ' Sales.bst is named here but each test writes it after this call, so every test sets its
        ' own detail lines before anything reads them.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule><ScheduleRecord><ScheduleID>1</ScheduleID><ScheduleFile>" & Report & "</ScheduleFile>" & _
                          "<Destination>Bursting</Destination><BurstFile>" & SharedDir & "Sales.bst</BurstFile><BurstParameter>Region</BurstParameter>" & _
                          "<BurstSelect>Select All</BurstSelect></ScheduleRecord></Schedule>")
        Return SharedDir
    End Function

    ''' <summary>
    ''' Builds one detail line of six quoted fields: parameter, value, destination Disk, format Text
    ''' File, an output path holding {?Region}, and an empty last field. For North the tests expect
    ''' the placeholder filled, giving Out\Sales_North.txt.
    ''' </summary>
    Private Shared Function DiskLine(ByVal Region As String, ByVal SharedDir As String) As String
        Return """{?Region}"",""" & Region & """,""Disk"",""Text File"",""" & SharedDir & "Out\Sales_{?Region}.txt"","""""
    End Function

    ''' <summary>
    ''' Returns the text of every Comment node in burstdetail.xml in document order. Tests take
    ''' First, Last or a count of it, so the order of log entries is part of what they check.
    ''' </summary>
    Private Shared Function DetailComments(ByVal SharedDir As String) As String()
        Dim myDoc As New clsRecordDoc
        myDoc.LoadDoc(SharedDir & "burstdetail.xml", "HistoryDoc")
        Return myDoc.GetNodeList("Comment").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText).ToArray
    End Function

    ''' <summary>
    ''' Points a run's mail at the loopback server on the given port. An empty ErrorAddress is used
    ''' later to check a run with no redirect.
    ''' </summary>
    Private Shared Sub SaveSmtp(ByVal SharedDir As String, ByVal Port As Integer, ByVal ErrorAddress As String)
        Dim Smtp As New clsSMTPSettings With {.SMTPServer = "127.0.0.1", .SMTPPort = Port, .SMTPFrom = "burst@example.com", .ErrorAddress = ErrorAddress}
        Smtp.SaveFile(SharedDir & "smtpsetting.xml")
    End Sub

    <Fact>
    Public Sub RunNowBurstsEachLineToItsOwnFile()
        Dim SharedDir As String = BurstItem()
        File.WriteAllLines(SharedDir & "Sales.bst", {DiskLine("North", SharedDir), DiskLine("South", SharedDir), DiskLine("East", SharedDir)})
        Dim myForm As New frmBurst
        myForm.Show()
        ' Loads schedule item 1 from BurstItem into the window, with its control file and Select
        ' All choice.
        myForm.LoadScheduleFormSettings("1")

        ' Clicking inside ShownMessages catches any message box, so an empty list means the run
        ' raised none.
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.btnProcess.PerformClick()))

        ' The three lines are counted from zero, so North, South and East give the range 0 to 2.
        Assert.Equal("Bursting Completed: 0 to 2", myForm.lblProcessing.Text)
        For Each Region As String In {"North", "South", "East"}
            ' Each export holds its own line's value, which shows that {?Region} was filled in
            ' both the parameter and the output path.
            Assert.Contains("  Region = " & Region & vbLf, File.ReadAllText(SharedDir & "Out\Sales_" & Region & ".txt"))
        Next
        Assert.Equal(3, DetailComments(SharedDir).Count(Function(c) c.StartsWith("Disk Export to")))
        myForm.Close()
    End Sub

    ''' <summary>
    ''' The bursting window as Main.ShowBursting opens it for a new user, with no work file in the
    ''' registry; opening shows no message.
    ''' </summary>
    Private Shared Function NewUsersBurstWindow() As frmBurst
        ' Passing False makes the delete do nothing when the key is missing.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\AlraTro\Explorer\Forms\Burst", False)
        Dim myForm As New frmBurst
        ' Opening and loading run inside ShownMessages, so a message raised by the missing work
        ' file would fail the assert.
        Assert.Empty(MessageBoxes.ShownMessages(Sub()
                                                    myForm.Show()
                                                    myForm.LoadRegFormSettings()
                                                End Sub))
        Return myForm
    End Function

    <Fact>
    Public Sub FirstStartWithNoWorkFileOpensOnSelectAll()
        TestSetup.NewSharedFolder()
        Dim myForm As frmBurst = NewUsersBurstWindow()
        Assert.Equal("Select All", myForm.cmbSelect.Text)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub WorkFileWithNoDetailFileListsTheLinesOfTheReportsBstFile()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' The report and its .bst share the base name Sales. The work file names only the report,
        ' and the window is expected to find Sales.bst from that.
        File.Copy(Report, SharedDir & "Sales.rpt")
        File.WriteAllLines(SharedDir & "Sales.bst", {DiskLine("North", SharedDir), DiskLine("South", SharedDir)})
        Dim WorkFile As New clsSettingDoc
        WorkFile.LoadDoc(SharedDir & "Sales.bwf", "BurstingDoc")
        WorkFile.SaveSettingNode("ReportFile", SharedDir & "Sales.rpt")
        WorkFile.SaveFile(SharedDir & "Sales.bwf")
        Dim myForm As frmBurst = NewUsersBurstWindow()

        ' FileName answers the open-file dialog that the menu item raises.
        MessageBoxes.ShownMessages(Sub() myForm.OpenControlFileToolStripMenuItem.PerformClick(), FileName:=SharedDir & "Sales.bwf")

        Assert.Equal(SharedDir & "Sales.bst", myForm.txtBurstFile.Text)
        ' The list holds the value field of each detail line, in file order.
        Assert.Equal({"North", "South"}, myForm.lbBurst.Items.Cast(Of String))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub ScheduleItemWithAMissingReportOpensWithItsDetailLines()
        Dim SharedDir As String = BurstItem()
        ' Points the item at Gone.rpt, which is never created, and leaves the burst file entry
        ' unchanged.
        File.WriteAllText(SharedDir & "schedule.xml", File.ReadAllText(SharedDir & "schedule.xml").Replace(Report, SharedDir & "Gone.rpt"))
        File.WriteAllLines(SharedDir & "Sales.bst", {DiskLine("North", SharedDir)})
        Dim myForm As New frmBurst
        myForm.Show()

        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.LoadScheduleFormSettings("1")))

        ' A missing report is marked by a red report-name box rather than a message, and the
        ' detail lines still load.
        Assert.Equal(Drawing.Color.Red, myForm.txtReportName.BackColor)
        Assert.Equal({"North"}, myForm.lbBurst.Items.Cast(Of String))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub RunNowCarriesTheOtherParameterTypedOnTheForm()
        Dim SharedDir As String = BurstItem()
        File.Copy(Report, SharedDir & "Sales.rpt")
        File.WriteAllLines(SharedDir & "Sales.bst", {DiskLine("North", SharedDir), DiskLine("South", SharedDir)})
        Dim myForm As frmBurst = NewUsersBurstWindow()
        ' Each browse dialog is answered with a file, filling the report and burst-file boxes as a
        ' user would.
        MessageBoxes.ShownMessages(Sub() myForm.btnBrowse.PerformClick(), FileName:=SharedDir & "Sales.rpt")
        MessageBoxes.ShownMessages(Sub() myForm.btnBrowseBurstFile.PerformClick(), FileName:=SharedDir & "Sales.bst")
        ' MinimumAmount is not the burst parameter, so its value is typed once and must reach
        ' every line's run.
        myForm.cmbOtherParameters.SelectedItem = "MinimumAmount"
        myForm.txtOtherParamVal.Text = "500"

        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.btnProcess.PerformClick()))

        For Each Region As String In {"North", "South"}
            Assert.Contains("  MinimumAmount = 500" & vbLf, File.ReadAllText(SharedDir & "Out\Sales_" & Region & ".txt"))
        Next
        myForm.Close()
    End Sub

    <Fact>
    Public Sub InvalidAddressGoesToTheErrorAddressOrIsLogged()
        Dim SharedDir As String = BurstItem()
        ' One EMail line whose address has no @, with {?Region} in the subject to show the
        ' placeholder is filled in the redirected mail.
        File.WriteAllText(SharedDir & "Sales.bst", """{?Region}"",""North"",""EMail"",""Text File"",""not-an-address"",""Sales for {?Region}""")
        Dim Sink As New SmtpSink
        SaveSmtp(SharedDir, Sink.Port, "errors@example.com")

        AlraTroShared.ProcessScheduleItem(Nothing, "1")

        ' Blocks until the sink holds the redirected mail, which carries the export as Export.txt.
        Dim Message As String = Sink.WaitForMessage()
        Assert.Contains("To: errors@example.com", Message)
        Assert.Contains("Subject: Sales for North", Message)
        Assert.Contains("Export.txt", Message)
        Assert.Contains("ERROR- Report Burst Send Email to not-an-address for {?Region}=North so redirecting to errors@example.com", DetailComments(SharedDir))

        ' Second run with no error address: the bad line is only logged, and Last picks this run's
        ' entry after the first run's.
        SaveSmtp(SharedDir, 25, "")
        AlraTroShared.ProcessScheduleItem(Nothing, "1")

        Assert.Equal("ERROR- Report Burst Send Email to not-an-address for {?Region}=North", DetailComments(SharedDir).Last)
        Assert.False(File.Exists(SharedDir & "Burst\Run_000000\Export.txt"))
    End Sub

    <Fact>
    Public Sub InBodyTextMailAfterAnHTMLOneCarriesNoAttachment()
        Dim SharedDir As String = BurstItem()
        ' Turns on InBody for the item. The South line then checks that a Text File mail after the
        ' HTML one carries none of its attachment.
        File.WriteAllText(SharedDir & "schedule.xml", File.ReadAllText(SharedDir & "schedule.xml").Replace("</ScheduleRecord>", "<InBody>In Body</InBody></ScheduleRecord>"))
        File.WriteAllLines(SharedDir & "Sales.bst", {"""{?Region}"",""North"",""EMail"",""HTML Document"",""north@example.com"",""Sales for North""", _
                                                    """{?Region}"",""South"",""EMail"",""Text File"",""south@example.com"",""Sales for South"""})
        ' Built with 2, the sink returns both mails in one text. The split on MAIL FROM: separates
        ' them, and part 0 is what precedes the first.
        Dim Sink As New SmtpSink(2)
        SaveSmtp(SharedDir, Sink.Port, "")

        AlraTroShared.ProcessScheduleItem(Nothing, "1")

        Dim Messages As String() = Sink.WaitForMessage().Split({"MAIL FROM:"}, StringSplitOptions.None)
        Assert.Contains("Subject: Sales for North", Messages(1))
        Assert.Contains("Export.htm", Messages(1))
        Assert.Contains("Subject: Sales for South", Messages(2))
        Assert.DoesNotContain("Export.htm", Messages(2))
    End Sub

    <Fact>
    Public Sub LineOfTheWrongFormatIsLoggedAndTheRunGoesOn()
        Dim SharedDir As String = BurstItem()
        ' The first line has only three fields. It must be logged first, while South, after it,
        ' still exports and the run completes.
        File.WriteAllLines(SharedDir & "Sales.bst", {"""{?Region}"",""Central"",""Disk""", DiskLine("South", SharedDir)})

        AlraTroShared.ProcessScheduleItem(Nothing, "1")

        Assert.Equal("ERROR: Line is incorrect format", DetailComments(SharedDir).First)
        Assert.True(File.Exists(SharedDir & "Out\Sales_South.txt"))
        Assert.Contains("Report Bursting Run Completed", File.ReadAllText(SharedDir & "bursthistory.xml"))
    End Sub

    <Fact>
    Public Sub RangeRefusesToBelowFrom()
        ' With From 5 and To 3 the check returns the message naming 5. With From 3 and To 5 it
        ' returns an empty string, meaning accepted.
        Assert.Equal("'To' Value Must be equal to or larger than 5", AlraTroShared.CheckBurstRange("5", "3", 9))
        Assert.Equal("", AlraTroShared.CheckBurstRange("3", "5", 9))
    End Sub
End Class
