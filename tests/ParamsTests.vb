Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Batch command files and report parameters, run as Main.vb and the viewer run them.
''' </summary>
Public Class ParamsTests

    ''' <summary>
    ''' Writes a batch file that exports ReportFile as Sales.txt in the shared folder, with the
    ''' given Parameter elements inside. Returns ProcessCommand's result text: a Disk Export line,
    ''' or an ERROR: message.
    ''' </summary>
    Private Function RunBatch(ByVal SharedDir As String, ByVal ReportFile As String, ByVal Parameters As String) As String
        AlraTroShared.CheckPublicFolder()
        File.WriteAllText(SharedDir & "batch.xml", "<BatchDoc><Output>Text File</Output><ReportFile>" & ReportFile & "</ReportFile>" &
                          "<ExportFolder>" & SharedDir & "</ExportFolder><ExportFile>Sales.txt</ExportFile>" & Parameters & "</BatchDoc>")
        Dim xBatch As New clsBatchFile
        xBatch.LoadFile(SharedDir & "batch.xml")
        Return xBatch.ProcessCommand()
    End Function

    <Fact>
    Public Sub BatchFileExportsReportWithItsParameterValues()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' Each Parameter element's ParameterName picks the report parameter, and both values must
        ' appear in the export.
        Dim Result As String = RunBatch(SharedDir, SampleReport(),
            "<Parameter ParameterName=""Region"">South</Parameter><Parameter ParameterName=""MinimumAmount"">500</Parameter>")
        Assert.Equal("Disk Export to " & SharedDir & "Sales.txt", Result)
        Dim Export As String = File.ReadAllText(SharedDir & "Sales.txt")
        Assert.Contains("Export format: Text", Export)
        Assert.Contains("Region = South", Export)
        Assert.Contains("MinimumAmount = 500", Export)
        ' With no user configured, the subreport's table keeps the user saved in the report, as the main report's does.
        Assert.Contains("Customer: Server=localhost; Database=CrmDb; User=report", Export)
    End Sub

    <Fact>
    Public Sub BatchFileWithMissingReportEndsInReportedError()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' The report path does not exist, so the result starts with ERROR:, names the file, and no
        ' export appears.
        Dim Result As String = RunBatch(SharedDir, SharedDir & "Missing.rpt", "")
        Assert.StartsWith("ERROR:", Result)
        Assert.Contains("Missing.rpt", Result)
        Assert.False(File.Exists(SharedDir & "Sales.txt"))
        ' The run is logged to the viewer history with its error.
        Dim History As New clsRecordDoc
        ' The viewer history file is per user, named after the Windows user name.
        History.LoadDoc(SharedDir & "viewerhistory-" & Environment.UserName & ".xml", "HistoryDoc")
        Assert.Equal(Result, History.GetNodeList("Comment")(0).InnerText)
    End Sub

    <Fact>
    Public Sub ParameterStringWithRangeAndSeveralValuesReachesReport()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        ' The report file declares Regions with several discrete string values and Period as a
        ' date range, as the asserts below read them.
        File.WriteAllText(SharedDir & "Orders.rpt", "Title: Orders" & vbLf & "Parameter: Regions|String|Discrete||Multiple" & vbLf & "Parameter: Period|Date|Range|" & vbLf)
        Dim crDoc As New ReportDocument
        Dim Params As New clsReportParameters
        Params.LoadNamesFromReportFile(crDoc, SharedDir & "Orders.rpt")
        ' {?Name} starts each parameter's values, | separates discrete values, and ~ separates the
        ' two ends of a range. yearnumber is expected to become this year's number.
        Params.LoadValueFromString("{?Regions}North|East|yearnumber{?Period}2024-01-01~2024-01-31")
        AlraTroShared.LoadParameter(crDoc, "", Params, "", "")

        Dim Regions As ParameterValues = crDoc.DataDefinition.ParameterFields("Regions").CurrentValues
        Assert.Equal({"North", "East", Today.Year.ToString}, Regions.Cast(Of ParameterDiscreteValue).Select(Function(v) CStr(v.Value)))
        Dim Period As ParameterValues = crDoc.DataDefinition.ParameterFields("Period").CurrentValues
        ' A range gives one value holding both ends, not two discrete values.
        Assert.Equal(1, Period.Count)
        Assert.Equal(#1/1/2024#, CDate(CType(Period(0), ParameterRangeValue).StartValue))
        Assert.Equal(#1/31/2024#, CDate(CType(Period(0), ParameterRangeValue).EndValue))
    End Sub

    <Fact>
    Public Sub ViewedReportRecordsEachConnectionAndTheLogonSavedOnItIsApplied()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim myViewer As New DorriNia.frmExplorerMain
        myViewer.Show()
        ' Loading the sample report in the viewer records its two connections in database.xml.
        MessageBoxes.ShownMessages(Sub() myViewer.LoadReportFile(SampleReport()))
        myViewer.Close()
        Dim Records As New clsDatabaseDoc
        Records.LoadDoc(SharedDir & "database.xml", "DatabaseDoc")
        ' GetIndex fills CurrentIndex with the RecID of each record, in file order.
        Records.GetIndex("RecID")
        Assert.Equal({"0", "1"}, Records.CurrentIndex)
        Assert.Equal({"SalesDb", "CrmDb"}, Records.CurrentIndex.Select(Function(r) Records.GetField("RecID", r, "Database")))
        Dim myForm As New DorriNia.frmDatabase
        myForm.Show()
        ' The form opens on the first connection, SalesDb, so the user saved here shows up on the
        ' Orders line of the export.
        myForm.txtUser.Text = "clerk"
        myForm.txtPassword.Text = "secret"
        myForm.txtConfirm.Text = "secret"
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.btnSave.PerformClick()))
        myForm.Close()
        RunBatch(SharedDir, SampleReport(), "")
        Assert.Contains("Orders: Server=localhost; Database=SalesDb; User=clerk", File.ReadAllText(SharedDir & "Sales.txt"))
        ' Once the first connection is removed, the form shows the next one and saves onto it.
        myForm = New DorriNia.frmDatabase
        myForm.Show()
        ' Remove is answered Yes, and its single message names the connection removed.
        Assert.EndsWith("Database=SalesDb", Assert.Single(MessageBoxes.ShownMessages(Sub() myForm.btnRemove.PerformClick(), "Yes")))
        Assert.Equal("CrmDb", myForm.txtDatabase.Text)
        myForm.txtUser.Text = "auditor"
        myForm.txtPassword.Text = "secret"
        myForm.txtConfirm.Text = "secret"
        Assert.Empty(MessageBoxes.ShownMessages(Sub() myForm.btnSave.PerformClick()))
        myForm.Close()
        Records.LoadDoc(SharedDir & "database.xml", "DatabaseDoc")
        ' The new user lands on record 1, the CrmDb connection.
        Assert.Equal("auditor", Records.GetField("RecID", "1", "User"))
    End Sub
End Class
