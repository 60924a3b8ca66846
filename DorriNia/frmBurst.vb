' Edits and runs report bursting jobs for a Crystal Reports file. A burst detail file holds one
' line per output, each naming the burst parameter, its value, output kind, format, destination
' and an extra field, and the form lets the user browse, edit, add, remove and search those lines.
' The form works either on a standalone work file or on a schedule entry in the shared
' schedule.xml, and loads and saves branch on whether ScheduleId is empty. Parameter names come
' from the report through the shared ReportDocument, with non-burst values kept in
' xReportParameters. Edits reach the line array only through SaveCurrentLine, so every selection
' change, save and run commits the edit panel first before ProcessBursting hands lines and
' parameters to the burst engine.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Text

Public Class frmBurst
  ''' <summary>
  ''' Raw lines of the loaded burst detail file. It stays Nothing until a file is read or a line is
  ''' added, and each entry in lbBurst is expected to sit at the same index as its line here.
  ''' </summary>
  Dim sFileLines() As String
  ''' <summary>
  ''' Index into sFileLines of the line shown in the edit panel, or -1 when none is shown, which
  ''' stops SaveCurrentLine from writing panel values anywhere.
  ''' </summary>
  Dim CurrentLine As Integer
  Dim bPause As Boolean
  Dim TagFileName As String
  ''' <summary>
  ''' Names and values of the report's parameters. It is replaced on each successful
  ''' LoadReportParameters call and read when saving and when processing.
  ''' </summary>
  Dim xReportParameters As LanmeLin.AlraTro.clsReportParameters
  ''' <summary>
  ''' Settings document of the open work file. It is created empty on form load so that lookups made
  ''' during parameter loading work before any file is opened.
  ''' </summary>
  Dim xBurstFile As LanmeLin.AlraTro.clsSettingDoc
  ''' <summary>
  ''' Path the work-file settings are saved to. In schedule mode it holds the schedule.xml path
  ''' instead, and an empty value means no save target has been chosen.
  ''' </summary>
  Dim BurstWorkFile As String
  Dim BSTFile As String
  ''' <summary>
  ''' Name of the parameter whose value txtOtherParamVal currently shows. ShowOtherParameterValue
  ''' writes the box back to this name before switching to another parameter.
  ''' </summary>
  Dim CurrentParameter As String = ""
  Dim xmlFile As String
  ''' <summary>
  ''' Empty for a work file. A non-empty value selects schedule mode, in which saves go to
  ''' schedule.xml and parameters.xml keyed by this ID and browsing for a new report is blocked.
  ''' </summary>
  Dim ScheduleId As String
  ''' <summary>
  ''' Single report document reused both for reading parameter names and for processing.
  ''' </summary>
  Dim crDoc As ReportDocument
  ''' <summary>
  ''' Parameters file that processing and schedule saves read from and write to.
  ''' </summary>
  Dim ParameterControlFile As String
  ''' <summary>
  ''' Lower-cased text of the last search, used to tell a repeat search from a new one.
  ''' </summary>
  Dim CurrentSearch As String
  ''' <summary>
  ''' The 1900 default marks "not run in this session". The Year &gt; 2000 checks in both save
  ''' methods write LastRun and LastRunMsg only after ProcessBursting has set this to the current
  ''' time.
  ''' </summary>
  Dim CurrentRunDate As Date = #1/1/1900#
  Dim CurrentResult As String = ""
  ''' <summary>
  ''' Set by the caller when this form is the application's main form, so that closing it or
  ''' choosing Exit ends the application.
  ''' </summary>
  Public StartUpForm As Boolean = False
  Dim NoRecords As String = "No Report is Sent"

  Private Sub frmBurst_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Ends the whole application only when this form was started as the main form; otherwise only
    ' the form closes.
    If StartUpForm Then Application.Exit()
  End Sub

  ''' <summary>
  ''' Writes each burst setting into the schedule.xml record whose ScheduleID matches ScheduleId,
  ''' one SaveField call per field, then writes the file back. Values of the non-burst parameters
  ''' are not stored here; SaveParametersforID puts them in parameters.xml.
  ''' </summary>
  Private Sub SaveScheduleFile()
    Dim myDoc As New LanmeLin.AlraTro.clsRecordDoc
    Dim myFile As String = LanmeLin.AlraTro.AlraTroShared.SharedFolder & "schedule.xml"
    myDoc.LoadDoc(myFile, "Schedule")
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "ScheduleFile", txtReportName.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstExportFile", txtEmailFile.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstMessage", txtEmailMessage.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstFile", txtBurstFile.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "TagFile", txtTagFile.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstSelect", cmbSelect.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstSelectFrom", txtSelectFrom.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstSelectTo", txtSelectTo.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstParameter", cmbParameter.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstSender", txtSender.Text)
    myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "BurstAttach", txtAttach.Text)
    ' Example: while CurrentRunDate is still 1/1/1900 the year test fails, and the record's
    ' existing LastRun and LastRunMsg are left as they were.
    If CurrentRunDate.Year > 2000 Then
      myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "LastRun", LanmeLin.AlraTro.AlraTroShared.InternalDateTimeFormat(CurrentRunDate))
      myDoc.SaveField("Schedule", "ScheduleRecord", "ScheduleID", ScheduleId, "LastRunMsg", CurrentResult)
    End If
    myDoc.SaveFile(myFile)
  End Sub

  Private Sub SaveBurstControlFile()
    Dim myKey As String
    Dim myValue As String
    Dim i As Integer
    ' The work file is reloaded, cleared under its BurstingDoc root with ClearXML, and then
    ' refilled from the form's current values.
    xBurstFile = New LanmeLin.AlraTro.clsSettingDoc
    xBurstFile.LoadDoc(BurstWorkFile, "BurstingDoc")
    xBurstFile.ClearXML("BurstingDoc")
    xBurstFile.SaveSettingNode("ReportFile", txtReportName.Text)
    xBurstFile.SaveSettingNode("BurstFile", txtBurstFile.Text)
    xBurstFile.SaveSettingNode("TagFile", txtTagFile.Text)
    xBurstFile.SaveSettingNode("Select", cmbSelect.Text)
    xBurstFile.SaveSettingNode("SelectFrom", txtSelectFrom.Text)
    xBurstFile.SaveSettingNode("SelectTo", txtSelectTo.Text)
    xBurstFile.SaveSettingNode("ControlParameter", cmbParameter.Text)
    xBurstFile.SaveSettingNode("BurstMessage", txtEmailMessage.Text)
    xBurstFile.SaveSettingNode("BurstExportFile", txtEmailFile.Text)
    xBurstFile.SaveSettingNode("BurstSender", txtSender.Text)
    xBurstFile.SaveSettingNode("BurstAttach", txtAttach.Text)
    If CurrentRunDate.Year > 2000 Then
      xBurstFile.SaveSettingNode("LastRun", LanmeLin.AlraTro.AlraTroShared.InternalDateTimeFormat(CurrentRunDate))
      xBurstFile.SaveSettingNode("LastRunMsg", CurrentResult)
    End If
    ' Stores one ParameterName node per named report parameter except the burst parameter, whose
    ' value comes from each burst line. For example, with Region and Year where Region is the
    ' burst parameter, only Year is saved. LoadReportParameters reads these nodes back by name.
    If Not xReportParameters Is Nothing Then
      If xReportParameters.ParameterCount > 0 Then
        For i = 0 To xReportParameters.ParameterCount - 1
          myKey = xReportParameters.GetParameterName(i)
          If myKey <> "" And myKey <> cmbParameter.Text Then
            myValue = xReportParameters.GetValuebyIndex(i)
            xBurstFile.SaveSettingNodeWithAttribute("ParameterName", myKey, "Parameter", myValue)
          End If
        Next
      End If
    End If
    xBurstFile.SaveFile(BurstWorkFile)
  End Sub

  ''' <summary>
  ''' Reopens the work file last recorded in the registry and copies its stored settings into the
  ''' form. With no recorded file, the fields take whatever xBurstFile already holds, which on a
  ''' fresh form means the empty defaults.
  ''' </summary>
  Public Sub LoadRegFormSettings()
    Dim myValue As String = LanmeLin.AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\Burst", "WorkFile")
    ' When this runs right after LoadWorkFile, the registry already holds that file's name, so the
    ' same file is read a second time here.
    If myValue <> "" Then LoadWorkFile(myValue)
    myValue = xBurstFile.GetSettingNode("Select", "")
    ' An empty stored selection falls back to the first choice, Select All.
    If myValue = "" Then
      cmbSelect.SelectedIndex = 0
    Else
      cmbSelect.SelectedItem = myValue
    End If
    txtSelectFrom.Text = xBurstFile.GetSettingNode("SelectFrom", "")
    txtSelectTo.Text = xBurstFile.GetSettingNode("SelectTo", "")
    txtEmailMessage.Text = xBurstFile.GetSettingNode("BurstMessage", "")
    txtEmailFile.Text = xBurstFile.GetSettingNode("BurstExportFile", "")
    TagFileName = xBurstFile.GetSettingNode("TagFile", "")
    txtTagFile.Text = TagFileName
    txtSender.Text = xBurstFile.GetSettingNode("BurstSender", "")
    txtAttach.Text = xBurstFile.GetSettingNode("BurstAttach", "")
    ' Clearing the schedule ID puts the form in work-file mode, so later saves go to the work
    ' file.
    ScheduleId = ""
  End Sub

  ''' <summary>
  ''' Fills the form from one schedule.xml record. Report parameters are loaded before the burst
  ''' detail file because DisplayBSTFile formats the list differently when the chosen burst
  ''' parameter is *ALL*. Values from parameters.xml are applied afterwards so they override
  ''' anything loaded earlier.
  ''' </summary>
  Public Sub LoadScheduleFormSettings(ByVal myScheduleID As String)
    Dim myDoc As New LanmeLin.AlraTro.clsRecordDoc
    Dim myFile As String = LanmeLin.AlraTro.AlraTroShared.SharedFolder & "schedule.xml"
    ' Setting this keeps the menu Save, which tests only BurstWorkFile, from opening the Save As
    ' dialog for a schedule entry.
    BurstWorkFile = myFile
    Me.Cursor = Cursors.WaitCursor
    xmlFile = myFile
    ScheduleId = myScheduleID
    myDoc.LoadDoc(myFile, "Schedule")
    myDoc.GetIndex(myScheduleID)
    txtTagFile.Text = myDoc.GetField("ScheduleID", ScheduleId, "TagFile", "")
    txtEmailFile.Text = myDoc.GetField("ScheduleID", ScheduleId, "BurstExportFile", "")
    txtEmailMessage.Text = myDoc.GetField("ScheduleID", ScheduleId, "BurstMessage", "")
    txtBurstFile.Text = myDoc.GetField("ScheduleID", ScheduleId, "BurstFile", "")
    txtAttach.Text = myDoc.GetField("ScheduleID", ScheduleId, "BurstAttach", "")
    txtReportName.Text = myDoc.GetField("ScheduleID", ScheduleId, "ScheduleFile", "")
    LoadReportParameters(crDoc, txtReportName.Text, myDoc.GetField("ScheduleID", ScheduleId, "BurstParameter", ""), LanmeLin.AlraTro.AlraTroShared.SharedFolder & "parameters.xml", "ScheduleParameterDoc")
    LoadBstFile(txtBurstFile.Text)
    txtSelectFrom.Text = myDoc.GetField("ScheduleID", ScheduleId, "BurstSelectFrom", "")
    txtSelectTo.Text = myDoc.GetField("ScheduleID", ScheduleId, "BurstSelectTo", "")
    Dim myValue As String = myDoc.GetField("ScheduleID", ScheduleId, "BurstSelect", "")
    If myValue = "" Then
      cmbSelect.SelectedIndex = 0
    Else
      cmbSelect.SelectedItem = myValue
    End If
    LoadScheduleParameter()
    ' Clearing the tracked name stops ShowOtherParameterValue from writing a stale text box value
    ' into the newly loaded parameters. It then only displays the selected parameter's value.
    CurrentParameter = ""
    ShowOtherParameterValue()
    Me.Text = "Schedule Item: " & ScheduleId
    Me.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Overrides report parameter values with those stored in parameters.xml for this schedule ID. A
  ''' parameter with no stored value, or an empty one, keeps its current value.
  ''' </summary>
  Private Sub LoadScheduleParameter()
    Dim i As Integer
    Dim myName As String
    Dim myValue As String
    Dim xParams As New LanmeLin.AlraTro.clsReportParameters
    ParameterControlFile = LanmeLin.AlraTro.AlraTroShared.SharedFolder & "parameters.xml"
    xParams.LoadDoc(ParameterControlFile, "ScheduleParameterDoc")
    xParams.LoadValuesFromXML(ParameterControlFile, "ScheduleParameterDoc", "ParameterRecord")
    ' With no report parameters, or none loaded because the report file is missing, there is
    ' nothing to override.
    If xReportParameters Is Nothing Then Exit Sub
    If xReportParameters.ParameterCount = 0 Then Exit Sub
    For i = 0 To xReportParameters.ParameterCount - 1
      myName = xReportParameters.GetParameterName(i)
      myValue = xParams.GetParameterValue(myName, ScheduleId)
      If myValue <> "" Then
        xReportParameters.LoadValueByName(myName, myValue)
      End If
    Next
  End Sub

  ''' <summary>
  ''' Opens a work file. It records the file in the registry as the last work file, titles the form
  ''' with the file name, loads the report and burst file the work file points to, and then loads
  ''' the report's parameters with their stored values.
  ''' </summary>
  Private Sub LoadWorkFile(ByVal FileName As String)
    LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Burst", "WorkFile", FileName)
    BurstWorkFile = FileName
    Me.Text = System.IO.Path.GetFileName(FileName)
    Me.Cursor = Cursors.WaitCursor
    xBurstFile = New LanmeLin.AlraTro.clsSettingDoc
    xBurstFile.LoadDoc(BurstWorkFile, "BurstingDoc")
    Dim myValue As String = xBurstFile.GetSettingNode("ReportFile", "")
    If myValue <> "" Then
      txtReportName.Text = myValue
      myValue = xBurstFile.GetSettingNode("BurstFile", "")
      ' Without a stored burst file name, the report's path with a .bst extension is used; for
      ' example, C:\Reports\Sales.rpt gives C:\Reports\Sales.bst.
      If myValue = "" Then
        txtBurstFile.Text = System.IO.Path.ChangeExtension(txtReportName.Text, "bst")
      Else
        txtBurstFile.Text = myValue
      End If
      LoadBstFile(txtBurstFile.Text)
    End If
    myValue = xBurstFile.GetSettingNode("ControlParameter", "")
    ' This runs even when no report file is stored, because an empty report name skips the
    ' missing-file check in LoadReportParameters.
    LoadReportParameters(crDoc, txtReportName.Text, myValue, BurstWorkFile, "BurstingDoc")
    Me.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Clears only the report, burst file, tag file and message boxes; the other fields keep their
  ''' values.
  ''' </summary>
  Private Sub NewWorkFile()
    txtReportName.Text = ""
    txtBurstFile.Text = ""
    txtTagFile.Text = ""
    txtEmailMessage.Text = ""
  End Sub

  ''' <summary>
  ''' Restores the window position saved by frmBurst_FormClosing. A value missing from the registry
  ''' leaves that coordinate unchanged, and CInt throws on a non-numeric value, which frmBurst_Load
  ''' reports.
  ''' </summary>
  Private Sub LoadFormSettings()
    Dim myValue As String = LanmeLin.AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\Burst", "Top")
    Dim myNo As Integer
    If myValue <> "" Then
      myNo = CInt(myValue)
      Me.Top = myNo
    End If
    myValue = LanmeLin.AlraTro.AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\Burst", "Left")
    If myValue <> "" Then
      myNo = CInt(myValue)
      Me.Left = myNo
    End If
  End Sub

  ''' <summary>
  ''' The path is recorded even when the file does not exist, and in that case the previous lines
  ''' and list stay as they were. A successful read resets the current line so that no stale panel
  ''' values are written into the new lines.
  ''' </summary>
  Private Sub LoadBstFile(ByVal FileName As String)
    BSTFile = FileName
    If System.IO.File.Exists(FileName) = False Then Exit Sub
    sFileLines = System.IO.File.ReadAllLines(FileName)
    CurrentLine = -1
    DisplayBSTFile()
  End Sub

  ''' <summary>
  ''' Rebuilds lbBurst from sFileLines, showing each line's value field. Only lines that split on
  ''' commas into exactly six fields are listed. SaveCurrentLine and ShowCurrentLine use the list
  ''' index directly as the line index, so the two stay aligned only when every line has six fields.
  ''' </summary>
  Private Sub DisplayBSTFile()
    lbBurst.Items.Clear()
    If sFileLines.Count = 0 Then Exit Sub
    If cmbParameter.Text = "*ALL*" Then
      Dim myLine As String
      Dim sAllLine() As String
      Dim myBurst As New LanmeLin.AlraTro.clsBurstParameter
      ' The combo holds each parameter name plus the trailing *ALL* entry, so with three names it
      ' has four items and 2 is passed.
      myBurst.SetSize(cmbParameter.Items.Count - 2)
      For Each myLine In sFileLines
        sAllLine = Split(myLine, ",")
        If sAllLine.Count = 6 Then
          ' In *ALL* mode the second field holds every parameter, as in {?Region}North{?Year}2020,
          ' and the list shows the text that clsBurstParameter builds from it.
          myBurst.ExtractBurst(LanmeLin.AlraTro.AlraTroShared.StripQuotes(sAllLine(1)))
          lbBurst.Items.Add(myBurst.BurstList)
        End If
      Next
    Else
      Dim myLine As String
      Dim sAllLine() As String
      For Each myLine In sFileLines
        sAllLine = Split(myLine, ",")
        If sAllLine.Count = 6 Then
          lbBurst.Items.Add(LanmeLin.AlraTro.AlraTroShared.StripQuotes(sAllLine(1)))
        End If
      Next
    End If
    lLineNo.Text = sFileLines.Count.ToString & " loaded"
  End Sub

  ''' <summary>
  ''' Reads the report's parameter names into a new xReportParameters, loads stored values from
  ''' ControlFile when one is given, and fills the burst parameter combo and grid. An empty
  ''' ControlFile, as passed by btnBrowse, loads no stored values.
  ''' </summary>
  Private Sub LoadReportParameters(ByVal myDoc As ReportDocument, ByVal RptFile As String, ByVal ParameterName As String, ByVal ControlFile As String, ByVal RootNode As String)
    ' A named report that does not exist is flagged in red, and the previous parameters and combo
    ' contents are kept. An empty name passes this check.
    If System.IO.File.Exists(RptFile) = False And RptFile <> "" Then
      txtReportName.BackColor = Color.Red
      Exit Sub
    End If
    txtReportName.BackColor = Color.White
    xReportParameters = New LanmeLin.AlraTro.clsReportParameters
    xReportParameters.LoadNamesFromReportFile(myDoc, RptFile)

    If ControlFile <> "" Then
      xReportParameters.LoadValuesFromXML(ControlFile, RootNode, "")
      ParameterControlFile = ControlFile
    End If

    cmbParameter.Items.Clear()
    txtOtherParamVal.Visible = False
    cmbOtherParameters.Visible = False
    cmbOtherParameters.Items.Clear()
    ' ParameterCount counts every parameter, but only those with a name and an empty report field
    ' become burst parameter choices below.
    If xReportParameters.ParameterCount = 0 Then Exit Sub
    Dim myname As String
    Dim myGroup As String
    Dim myValue As String
    Dim I As Integer
    For I = 0 To xReportParameters.ParameterCount - 1
      myname = xReportParameters.GetParameterName(I)
      myGroup = xReportParameters.GetParameterReport(I)
      If myname <> "" And myGroup = "" Then
        cmbParameter.Items.Add(myname)
        ' Each listed parameter then takes the value stored for it in the work document, or an
        ' empty string when none is stored, replacing any value loaded from ControlFile.
        myValue = xBurstFile.GetSettingNodeWithAttribute("ParameterName", myname, "Parameter", "")
        xReportParameters.LoadValueByIndex(I, myValue)
      End If
    Next
    ' The grid is filled before *ALL* is appended, so it lists only real parameter names.
    LoadGridNames()
    ' *ALL* is offered only when there are at least two choices; for example, Region and Year give
    ' Region, Year, *ALL*.
    If cmbParameter.Items.Count > 1 Then
      cmbParameter.Items.Add("*ALL*")
    End If
    ' Changing the selection raises cmbParameter_SelectedIndexChanged, which already rebuilds the
    ' other-parameters combo.
    If ParameterName = "" Then
      cmbParameter.SelectedIndex = 0
    Else
      cmbParameter.SelectedItem = ParameterName
    End If
    If xReportParameters.ParameterCount > 1 Then
      LoadOtherParametersIntoCombo()
    End If
  End Sub

  ''' <summary>
  ''' Switches the parameter panel between two editing modes. For *ALL*, every value is edited in
  ''' the grid and the single-value controls are hidden. Otherwise txtValue holds the burst value
  ''' and each other listed parameter is offered in cmbOtherParameters for one-at-a-time editing.
  ''' </summary>
  Private Sub LoadOtherParametersIntoCombo()
    If cmbParameter.Text = "*ALL*" Then
      'this is the case for reading all lines into gridview
      cmbOtherParameters.Items.Clear()
      txtOtherParamVal.Visible = False
      cmbOtherParameters.Visible = False
      lOtherParam.Visible = False
      lblValue.Visible = False
      txtValue.Visible = False
      dgParameters.Visible = True
      ' The parameter group moves right to x 485 in grid mode and back to x 204 in single-value
      ' mode.
      gbParameters.Left = 485
    Else
      lblValue.Visible = True
      txtValue.Visible = True
      dgParameters.Visible = False
      gbParameters.Left = 204
      Dim myData As String
      cmbOtherParameters.Items.Clear()
      txtOtherParamVal.Visible = True
      cmbOtherParameters.Visible = True
      lOtherParam.Visible = True
      For Each myData In cmbParameter.Items
        ' Example: with Region, Year and *ALL* listed and Region chosen, only Year is offered.
        If myData <> cmbParameter.Text And myData <> "" And myData <> "*ALL*" Then
          cmbOtherParameters.Items.Add(myData)
        End If
      Next
      If cmbOtherParameters.Items.Count = 0 Then
        txtOtherParamVal.Visible = False
        cmbOtherParameters.Visible = False
        lOtherParam.Visible = False
      Else
        ' Selecting the first entry raises cmbOtherParameters_SelectedIndexChanged, which shows
        ' that parameter's value.
        cmbOtherParameters.SelectedIndex = 0
      End If
    End If
  End Sub

  ''' <summary>
  ''' Adds one grid row per combo item, with the name in the first column; GridValues and
  ''' ShowGridValues read each value from the second column.
  ''' </summary>
  Private Sub LoadGridNames()
    Dim i As Integer
    dgParameters.Rows.Clear()
    For i = 0 To cmbParameter.Items.Count - 1
      dgParameters.Rows.Add(cmbParameter.Items(i))
    Next
  End Sub

  ''' <summary>
  ''' Commits the value box to the parameter that was showing, then shows the value of the newly
  ''' selected one. The order matters because CurrentParameter still names the previous selection
  ''' when the write happens. Save and process call this to commit a pending edit; with the combo
  ''' unchanged, it writes and rereads the same parameter.
  ''' </summary>
  Private Sub ShowOtherParameterValue()
    If xReportParameters Is Nothing Then Exit Sub
    If CurrentParameter <> "" Then
      xReportParameters.LoadValueByName(CurrentParameter, txtOtherParamVal.Text)
    End If
    CurrentParameter = cmbOtherParameters.Text
    txtOtherParamVal.Text = xReportParameters.GetValuebyName(CurrentParameter)
  End Sub

  Private Sub frmBurst_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Saves the window position so LoadFormSettings can restore it next time.
    LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Burst", "Top", Me.Top.ToString)
    LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Burst", "Left", Me.Left.ToString)
  End Sub

  Private Sub frmBurst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Creates the empty settings document and the shared report document first so that later
    ' parameter loads can use them, then fills the fixed choice lists and restores the window
    ' position. Any failure is shown in a message box and the form still opens.
    Try
      xBurstFile = New LanmeLin.AlraTro.clsSettingDoc
      BurstWorkFile = ""
      crDoc = New ReportDocument
      LoadCombos()
      LoadFormSettings()
    Catch ex As Exception
      MsgBox("Error with Burst Form Load: " & ex.Message, , "Starting")
    End Try
  End Sub

  ''' <summary>
  ''' Fills the fixed choices. Burst lines store the output and format as these exact texts and
  ''' ShowCurrentLine selects them by text, so renaming an entry leaves older lines unmatched.
  ''' </summary>
  Private Sub LoadCombos()
    Dim myList As New LanmeLin.AlraTro.clsListDoc
    cmbFormat.Items.Clear()
    cmbFormat.Items.Add("Crystal Report")
    cmbFormat.Items.Add("RPTR Locked Crystal Report")
    cmbFormat.Items.Add("Excel")
    cmbFormat.Items.Add("Excel Record")
    cmbFormat.Items.Add("Excel Record Retain Position")
    cmbFormat.Items.Add("Excel Workbook")
    cmbFormat.Items.Add("Excel Workbook Retain Position")
    cmbFormat.Items.Add("Acrobat File")
    cmbFormat.Items.Add("Rich Text")
    cmbFormat.Items.Add("Editable Rich Text")
    cmbFormat.Items.Add("Text File")
    cmbFormat.Items.Add("CSV File")
    cmbFormat.Items.Add("Tab File")
    cmbFormat.Items.Add("HTML Document")
    cmbFormat.Items.Add("DHTML Document")
    cmbFormat.Items.Add("MS Word")
    cmbFormat.Items.Add("XML")

    cmbOutput.Items.Clear()
    cmbOutput.Items.Add("Disk")
    cmbOutput.Items.Add("EMail")
    cmbSelect.Items.Clear()
    cmbSelect.Items.Add("Select All")
    cmbSelect.Items.Add("Select Range")
    cmbPrinters.Items.Clear()
    myList.LoadList(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "printers.xml", "PrinterDoc", "Printer")
    ' Printer output is offered only when printers.xml lists at least one printer, and the printer
    ' list stays hidden until Printer is chosen.
    If myList.Count > 0 Then
      cmbOutput.Items.Add("Printer")
      Dim myPrinter As String
      For Each myPrinter In myList.FullList
        cmbPrinters.Items.Add(myPrinter)
      Next
    End If
    cmbPrinters.Visible = False
  End Sub

  ''' <summary>
  ''' Appends a line by joining the array, adding a copy of its last line and splitting again, then
  ''' adds a list entry. The copy carries the last line's fields until the user edits the new entry
  ''' and moves off it or saves.
  ''' </summary>
  Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
    Dim myList As String
    If cmbParameter.Text = "*ALL*" Then
      ' With no lines yet, the first line is built directly: *ALL* followed by the grid's
      ' name-and-value text and four empty fields, or the burst parameter name, New and four empty
      ' fields. Either way the line has six fields.
      If sFileLines Is Nothing Then
        myList = cmbParameter.Text & "," & GridValues(False) & ",,,,"
      Else
        myList = Join(sFileLines, vbCrLf) & vbCrLf & sFileLines(sFileLines.Count - 1)
      End If
      sFileLines = Split(myList, vbCrLf)
      ' Only the comma-separated grid values are shown in the list, matching what SaveCurrentLine
      ' shows for *ALL* lines.
      lbBurst.Items.Add(GridValues(True))
    Else
      If sFileLines Is Nothing Then
        myList = cmbParameter.Text & ",New,,,,"
      Else
        myList = Join(sFileLines, vbCrLf) & vbCrLf & sFileLines(sFileLines.Count - 1)
      End If
      sFileLines = Split(myList, vbCrLf)
      lbBurst.Items.Add("New")
    End If
  End Sub

  ''' <summary>
  ''' Chooses a new report file in work-file mode only; schedule entries keep their report. A .bst
  ''' file with the report's base name is picked up when it exists, and parameters are loaded with
  ''' no control file, so no stored values are applied.
  ''' </summary>
  Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
    Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
    If ScheduleId <> "" Then Exit Sub
    If txtReportName.Text <> "" Then
      'create initial directory based on previous selection
      openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtReportName.Text)
    Else
      openFileDialog1.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
    End If
    openFileDialog1.Filter = "Report Files|*.rpt|All Files|*.*"
    If openFileDialog1.ShowDialog = DialogResult.OK Then
      txtReportName.Text = openFileDialog1.FileName
      Dim myBurstFile As String = System.IO.Path.ChangeExtension(txtReportName.Text, "bst")
      If System.IO.File.Exists(myBurstFile) Then txtBurstFile.Text = myBurstFile
      LoadReportParameters(crDoc, txtReportName.Text, "", "", "")
    End If
  End Sub

  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
    ' A form with neither a work file nor a schedule entry asks for a file name first; otherwise
    ' it saves in place.
    If BurstWorkFile = "" And ScheduleId = "" Then
      SaveAs()
    Else
      SaveBurstFile()
    End If
  End Sub

  ''' <summary>
  ''' Work files keep parameter values in the work file itself, while schedule entries keep them in
  ''' parameters.xml keyed by schedule ID.
  ''' </summary>
  Private Sub SaveParameterstoFile()
    If xReportParameters Is Nothing Then Exit Sub
    If ScheduleId = "" Then
      xReportParameters.SaveDoc(BurstWorkFile)
    Else
      SaveParametersforID()
    End If
  End Sub

  ''' <summary>
  ''' Loads parameters.xml, replaces this schedule's values for every parameter except the burst
  ''' parameter, and writes the whole file back, so the records of other schedules are kept.
  ''' </summary>
  Private Sub SaveParametersforID()
    Dim i As Integer
    Dim myKey As String
    Dim xParams As New LanmeLin.AlraTro.clsReportParameters
    xParams.LoadDoc(ParameterControlFile, "ScheduleParameterDoc")
    xParams.LoadValuesFromXML(ParameterControlFile, "ScheduleParameterDoc", "ParameterRecord")
    If xReportParameters.ParameterCount = 0 Then Exit Sub
    For i = 0 To xReportParameters.ParameterCount - 1
      myKey = xReportParameters.GetParameterName(i)
      If myKey <> cmbParameter.Text Then
        xParams.SaveParameterNode(ScheduleId, myKey, xReportParameters.GetValuebyIndex(i), "ScheduleParameterDoc")
      End If
    Next
    xParams.SaveDoc(ParameterControlFile)
  End Sub

  ''' <summary>
  ''' Saves in a fixed order: the edit panel into the current line, the lines to the burst file, the
  ''' pending other-parameter edit, then the parameter values and the work file or schedule record.
  ''' Nothing at all is saved while no burst lines exist.
  ''' </summary>
  Private Sub SaveBurstFile()
    If sFileLines Is Nothing Then Exit Sub
    SaveCurrentLine()
    ' An empty burst file name skips writing the lines, but the settings are still saved.
    If txtBurstFile.Text <> "" Then System.IO.File.WriteAllLines(txtBurstFile.Text, sFileLines)
    ShowOtherParameterValue()
    ' Example: report C:\Reports\Sales.rpt with no work file gives C:\Reports\Sales.bwf.
    If BurstWorkFile = "" Then BurstWorkFile = System.IO.Path.ChangeExtension(txtReportName.Text, "bwf")
    SaveParameterstoFile()
    If ScheduleId = "" Then
      SaveBurstControlFile()
    Else
      SaveScheduleFile()
    End If
  End Sub

  ''' <summary>
  ''' Writes the edit panel back into sFileLines at CurrentLine, wrapping every field in double
  ''' quotes, and refreshes the list text when it changed. An index of -1 or past the end writes
  ''' nothing.
  ''' </summary>
  Private Sub SaveCurrentLine()
    If CurrentLine < 0 Then Exit Sub
    If CurrentLine > sFileLines.Count - 1 Then Exit Sub
    Dim myDest As String
    If cmbOutput.Text = "Printer" Then
      ' For Printer output, the destination field holds the chosen printer name instead of the
      ' destination box.
      myDest = cmbPrinters.Text
    Else
      myDest = txtDestination.Text
    End If
    If cmbParameter.Text <> "*ALL*" Then
      ' Example: burst parameter Region, value North, EMail, Acrobat File, destination D and other
      ' text X give "{?Region}","North","EMail","Acrobat File","D","X".
      sFileLines(CurrentLine) = """{?" & cmbParameter.Text & "}"",""" & txtValue.Text & """,""" & cmbOutput.Text & """,""" & cmbFormat.Text & """,""" & myDest & """,""" & txtOther.Text & """"
      If lbBurst.Items(CurrentLine).ToString <> txtValue.Text Then
        lbBurst.Items(CurrentLine) = txtValue.Text
      End If
      Exit Sub
    End If
    'this is the case where all parameters are to be processed together
    sFileLines(CurrentLine) = """*ALL*"",""" & GridValues(False) & """,""" & cmbOutput.Text & """,""" & cmbFormat.Text & """,""" & myDest & """,""" & txtOther.Text & """"
    Dim myList As String = GridValues(True)
    If lbBurst.Items(CurrentLine).ToString <> myList Then
      lbBurst.Items(CurrentLine) = myList
    End If
  End Sub

  ''' <summary>
  ''' Builds text from the grid's value column. With ValuesOnly, values are joined with a comma and
  ''' space for display. Otherwise each value is tagged with its name as {?name}value with no
  ''' separator, which is the form stored in *ALL* burst lines.
  ''' </summary>
  Private Function GridValues(ByVal ValuesOnly As Boolean) As String
    Dim sb As New StringBuilder
    Dim i As Integer
    Dim myName As String
    Dim myValue As String
    If ValuesOnly Then
      For i = 0 To dgParameters.Rows.Count - 1
        If dgParameters.Rows(i).Cells(1).Value Is Nothing Then
          myValue = ""
        Else
          myValue = dgParameters.Rows(i).Cells(1).Value.ToString
        End If
        ' The separator is added only once the text so far is non-empty, so empty leading values
        ' leave no trace; for example, values empty, 5 and 7 give "5, 7".
        If sb.ToString <> "" Then
          sb.Append(", " & myValue)
        Else
          sb.Append(myValue)
        End If
      Next
    Else
      For i = 0 To dgParameters.Rows.Count - 1
        myName = dgParameters.Rows(i).Cells(0).Value.ToString
        If dgParameters.Rows(i).Cells(1).Value Is Nothing Then
          myValue = ""
        Else
          myValue = dgParameters.Rows(i).Cells(1).Value.ToString
        End If
        sb.Append("{?" & myName & "}" & myValue)
      Next
    End If
    Return sb.ToString
  End Function

  ''' <summary>
  ''' Loads the line at myIndex into the edit panel and makes it the current line. A negative index,
  ''' as when the list loses its selection, changes nothing. The counter is zero-based, so the
  ''' fourth of ten entries shows 3 of 9.
  ''' </summary>
  Private Sub ShowCurrentLine(ByVal myIndex As Integer)
    If myIndex < 0 Then Exit Sub
    CurrentLine = myIndex
    lLineNo.Text = myIndex.ToString & " of " & (lbBurst.Items.Count - 1).ToString
    Dim sString() As String = Split(sFileLines(CurrentLine), ",")
    ' A line without exactly six fields still becomes current, but the panel keeps showing the
    ' previous values.
    If sString.Count <> 6 Then Exit Sub
    If cmbParameter.Text = "*ALL*" Then
      ShowGridValues(LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(1)))
    Else
      txtValue.Text = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(1))
    End If
    cmbOutput.SelectedItem = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(2))
    cmbFormat.SelectedItem = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(3))
    txtDestination.Text = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(4))
    txtOther.Text = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(5))
    If cmbOutput.Text = "Printer" Then
      If LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(4)) = "" Then
        ' An empty printer destination falls back to the first printer.
        cmbPrinters.SelectedIndex = 0
      Else
        cmbPrinters.SelectedItem = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(4))
      End If
    End If
    ShowOutputOptions()
  End Sub

  ''' <summary>
  ''' Parses a stored {?name}value string and writes each value into the grid row whose first cell
  ''' holds that name, matching by name rather than by position.
  ''' </summary>
  Private Sub ShowGridValues(ByVal GridString As String)
    Dim i As Integer
    Dim myName As String
    Dim myBurst As New LanmeLin.AlraTro.clsBurstParameter
    myBurst.SetSize(dgParameters.RowCount - 1)
    myBurst.ExtractBurst(GridString)
    For i = 0 To myBurst.MaxCount
      myName = dgParameters.Rows(i).Cells(0).Value.ToString
      dgParameters.Rows(i).Cells(1).Value = myBurst.GetParameterValue(myName)
    Next
  End Sub

  ''' <summary>
  ''' Shows only the fields that apply to the chosen output: a file name for Disk, recipients plus
  ''' the extra field and message for EMail, and the printer list without a format for Printer.
  ''' </summary>
  Private Sub ShowOutputOptions()
    Select Case cmbOutput.Text
      Case "Disk"
        lblDest.Text = "FileName"
        lblOther.Visible = False
        txtOther.Visible = False
        lblEmail.Visible = False
        txtEmailMessage.Visible = False
        cmbPrinters.Visible = False
        lblFormat.Visible = True
        cmbFormat.Visible = True
      Case "EMail"
        lblDest.Text = "Email To"
        lblOther.Visible = True
        txtOther.Visible = True
        lblEmail.Visible = True
        txtEmailMessage.Visible = True
        cmbPrinters.Visible = False
        lblFormat.Visible = True
        cmbFormat.Visible = True
      Case "Printer"
        lblDest.Text = "Printer"
        lblOther.Visible = False
        txtOther.Visible = False
        lblEmail.Visible = False
        txtEmailMessage.Visible = False
        cmbPrinters.Visible = True
        lblFormat.Visible = False
        cmbFormat.Visible = False
    End Select
  End Sub

  Private Sub lbBurst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbBurst.SelectedIndexChanged
    ' Commits the edits of the line being left before loading the newly selected one; reversing
    ' the order would overwrite the panel and lose those edits.
    SaveCurrentLine()
    ShowCurrentLine(lbBurst.SelectedIndex)
  End Sub

  Private Sub btnBrowseBurstFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseBurstFile.Click
    SelectBurstDetailFile()
  End Sub

  ''' <summary>
  ''' The dialog starts in the burst file's folder, else the report's, else the shared folder, and
  ''' the chosen file is read at once.
  ''' </summary>
  Private Sub SelectBurstDetailFile()
    Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
    If txtBurstFile.Text <> "" Then
      'create initial directory based on previous selection
      openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtBurstFile.Text)
    ElseIf txtReportName.Text <> "" Then
      'create initial directory based on previous selection
      openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtReportName.Text)
    Else
      openFileDialog1.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
    End If
    openFileDialog1.Filter = "Burst Detail Files (*.bst)|*.bst|All Files|*.*"
    If openFileDialog1.ShowDialog = DialogResult.OK Then
      txtBurstFile.Text = openFileDialog1.FileName
      LoadBstFile(txtBurstFile.Text)
    End If
  End Sub

  Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
    ' Saving first means the run uses the edited lines and parameters and leaves them on disk. As
    ' a result, LastRun records the previous run of this session, because the new run's time is
    ' saved only at the next save.
    SaveBurstFile()
    ProcessBursting()
  End Sub

  ''' <summary>
  ''' Picks the line range, checks the SMTP error address, copies the form's settings, lines and
  ''' parameters into a new clsBurstDoc, and runs it synchronously while showing progress through
  ''' its events. The run time is taken at the start, so even a run cancelled later in this method
  ''' counts as run at the next save.
  ''' </summary>
  Private Sub ProcessBursting()
    Dim RangeError As String
    Dim myDoc As LanmeLin.AlraTro.clsBurstDoc
    Dim mySMTP As New LanmeLin.AlraTro.clsSMTPSettings
    myDoc = New LanmeLin.AlraTro.clsBurstDoc
    CurrentRunDate = Now()
    If cmbSelect.Text = "Select All" Then
      myDoc.SelectFrom = 0
      ' Select All covers every line, for example 0 to 9 for ten lines.
      myDoc.SelectTo = sFileLines.Count - 1
    Else
      ' The range is checked against the last list index, and a non-empty message means it is
      ' invalid.
      RangeError = LanmeLin.AlraTro.AlraTroShared.CheckBurstRange(txtSelectFrom.Text, txtSelectTo.Text, lbBurst.Items.Count - 1)
      If RangeError <> "" Then
        MsgBox(RangeError, , "Burst with selected range")
        Exit Sub
      End If
      Dim myStr1 As String
      Dim myStr2 As String
      Try
        myDoc.SelectFrom = CInt(txtSelectFrom.Text)
        myDoc.SelectTo = CInt(txtSelectTo.Text)
        ' The confirmation shows the value fields of the first and last lines in the range, for
        ' example North to West.
        myStr1 = ExtractParameterFromLine(myDoc.SelectFrom)
        myStr2 = ExtractParameterFromLine(myDoc.SelectTo)
        If MsgBox("Confirm you wish to run for selected range" & vbCrLf & myStr1 & " to " & myStr2, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
      Catch ex As Exception
        CurrentResult = "Error getting range values - run cancelled"

        MsgBox(CurrentResult, , "Burst with selected range")
        Exit Sub
      End Try
    End If
    mySMTP.LoadFile(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "smtpsetting.xml")
    myDoc.ErrorAddress = mySMTP.ErrorAddress
    ' A run stops here on an invalid error address, before anything is sent.
    If LanmeLin.AlraTro.AlraTroShared.InvalidEmail(myDoc.ErrorAddress, True) Then
      MsgBox("Error Email address in SMTP Settings is invalid: " & myDoc.ErrorAddress)
      Exit Sub
    End If
    If lbBurst.Items.Count = 0 Then Exit Sub
    btnPause.Visible = True
    myDoc.ReportName = txtReportName.Text
    myDoc.BurstCount = lbBurst.Items.Count
    myDoc.BurstParameter = cmbParameter.Text
    myDoc.EMailFile = txtEmailFile.Text
    myDoc.EMailMsg = txtEmailMessage.Text
    myDoc.TagFile = txtTagFile.Text
    myDoc.BurstSender = txtSender.Text
    myDoc.BurstAttach = txtAttach.Text
    myDoc.sFileLines = sFileLines
    ' Commits any pending other-parameter edit before the parameters are handed over.
    ShowOtherParameterValue()
    myDoc.xReportParameters = xReportParameters
    ' Handlers are attached only to this run's new clsBurstDoc, so repeated runs do not stack them
    ' on one object.
    AddHandler myDoc.RecordCompleted, AddressOf BurstRecordProcessed
    AddHandler myDoc.RecordError, AddressOf BurstErrorEventHandler
    AddHandler myDoc.RecordPaused, AddressOf BurstingPausedHandler

    Try
      Me.Cursor = Cursors.WaitCursor
      ' The call blocks until the run ends, while the progress handler's DoEvents keeps the form
      ' repainting.
      CurrentResult = myDoc.ProcessBursting(crDoc, ParameterControlFile, ScheduleId)
      Me.Cursor = Cursors.Default
      btnPause.Visible = False
      lblProcessing.Text = CurrentResult
    Catch ex As Exception
      CurrentResult = "Error during burst processing: " & ex.Message
      MsgBox(CurrentResult, , "Burst Processing")
    End Try
  End Sub

  ''' <summary>
  ''' Shows the engine's error message and sets Paused on the engine that raised it.
  ''' </summary>
  Private Sub BurstErrorEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim myDoc As LanmeLin.AlraTro.clsBurstDoc
    myDoc = sender
    MsgBox("Error during Processing: " & myDoc.ErrorMessage, , "Bursting Error")
    myDoc.Paused = True
  End Sub

  Private Sub BurstRecordProcessed(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim myDoc As LanmeLin.AlraTro.clsBurstDoc
    myDoc = sender
    ' Lets the form handle pending messages, including clicks, before showing the engine's current
    ' progress message.
    Application.DoEvents()
    lblProcessing.Text = myDoc.CurrentMessage
  End Sub

  Private Sub BurstingPausedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
  End Sub

  ''' <summary>
  ''' Returns the unquoted value field of a line, or an empty string for an out-of-range index or a
  ''' line without six fields.
  ''' </summary>
  Private Function ExtractParameterFromLine(ByVal LineNo As Integer) As String
    If LineNo < 0 Or LineNo > sFileLines.Count - 1 Then Return ""
    Dim sString() As String = Split(sFileLines(LineNo), ",")
    If sString.Count = 6 Then
      Return LanmeLin.AlraTro.AlraTroShared.StripQuotes(sString(1))
    End If
    Return ""
  End Function

  Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
    bPause = True
  End Sub

  Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    If StartUpForm Then Application.Exit()
  End Sub

  Private Sub AboutDorriNiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutDorriNiaToolStripMenuItem.Click
    frmAbout.Show()
    ' The form is shown first, then given the title and description to display.
    frmAbout.SetName("AlraTro Bursting", "Crystal Report Bursting. Also includes Report Viewing")
  End Sub

  Private Sub ConfigureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigureToolStripMenuItem.Click
    frmTools.Show()
  End Sub

  ''' <summary>
  ''' Checks each non-empty burst line's destination field as an email address and looks up its
  ''' domain, appending results to SMTP Domains.txt and errors to SMTP Errors.txt in the shared
  ''' folder. The files are appended to rather than replaced, so earlier checks remain.
  ''' </summary>
  Private Sub CheckEmailList()
    Dim myLine As String
    Dim i As Integer
    Dim sLineParts() As String
    Dim EmailAddress As String
    Dim sdom() As String
    Dim myDom As String
    Dim myAdd As String
    Dim myGoodText As String = "Checking Email List with " & txtBurstFile.Text
    Dim myErrorText As String = "Email Address Errors in " & txtBurstFile.Text
    For i = 0 To sFileLines.Count - 1
      myLine = sFileLines(i)
      If myLine <> "" Then
        sLineParts = Split(myLine, ",")
        EmailAddress = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sLineParts(4))
        ' Each report line starts with parameter=value, a five-digit zero-padded line number and
        ' the bracketed address, for example {?Region}=North line=00007 [address].
        myAdd = LanmeLin.AlraTro.AlraTroShared.StripQuotes(sLineParts(0)) & "=" & LanmeLin.AlraTro.AlraTroShared.StripQuotes(sLineParts(1)) & " line=" & i.ToString("00000") & " [" & EmailAddress & "] "
        ' Addresses containing a semicolon are rejected here, so in this check one line cannot
        ' name several recipients.
        If LanmeLin.AlraTro.AlraTroShared.InvalidEmail(EmailAddress, True) Or EmailAddress.IndexOf(";") >= 0 Then
          myErrorText &= vbCrLf & myAdd & EmailAddress & " Address has invalid characters"
          Continue For
        End If
        ' The domain is the text after the first @, and an empty lookup result counts as not
        ' found.
        sdom = Split(EmailAddress, "@")
        myDom = LanmeLin.AlraTro.AlraTroShared.NSLookup(sdom(1))
        If myDom = "" Then
          myErrorText &= vbCrLf & myAdd & sdom(1) & " Not Found"
        Else
          myGoodText &= vbCrLf & myAdd & sdom(1) & " Processed at site=" & myDom
        End If
      End If
    Next
    System.IO.File.AppendAllText(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "SMTP Domains.txt", myGoodText)
    System.IO.File.AppendAllText(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "SMTP Errors.txt", myErrorText)
    MsgBox("Text Files written to " & LanmeLin.AlraTro.AlraTroShared.SharedFolder, , "SMTP Address Check")
  End Sub

  Private Sub CheckEmailDomainsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEmailDomainsToolStripMenuItem.Click
    CheckEmailList()
  End Sub

  Private Sub ViewHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewHistoryToolStripMenuItem.Click
    Dim myHistory As New LanmeLin.frmViewHistory
    myHistory.Show()
  End Sub

  Private Sub btnBrowseTagFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseTagFile.Click
    Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
    ' The dialog starts in the tag file's folder, else the report's, else the shared folder.
    If txtTagFile.Text <> "" Then
      openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtTagFile.Text)
    ElseIf txtReportName.Text <> "" Then
      openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtReportName.Text)
    Else
      openFileDialog1.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
    End If
    openFileDialog1.Filter = "Tag Files|*.xml|All Files|*.*"
    If openFileDialog1.ShowDialog = DialogResult.OK Then
      txtTagFile.Text = openFileDialog1.FileName
    End If
  End Sub

  Private Sub EmailSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailSettingsToolStripMenuItem.Click
    Dim mySetting As New LanmeLin.frmSMTPSettings
    mySetting.Show()
  End Sub

  Private Sub ReportSchedulerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportSchedulerToolStripMenuItem.Click
    ShowSchedule(False)
  End Sub

  Public Sub ShowScheduleMenu()
    ' Public so that the caller can make the scheduler menu item visible.
    ReportSchedulerToolStripMenuItem.Visible = True
  End Sub

  ''' <summary>
  ''' For Select Range, fills empty or non-numeric bounds with the full range, 0 to the last list
  ''' index (0 to 9 for ten entries). It then warns, without changing the bounds, when
  ''' CheckBurstRange rejects them.
  ''' </summary>
  Private Sub cmbSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSelect.SelectedIndexChanged
    If cmbSelect.Text = "Select All" Then
      gbSelect.Visible = False
    Else
      gbSelect.Visible = True
      If txtSelectFrom.Text = "" Then txtSelectFrom.Text = "0"
      If txtSelectTo.Text = "" Then txtSelectTo.Text = (lbBurst.Items.Count - 1).ToString
      If IsNumeric(txtSelectFrom.Text) = False Then txtSelectFrom.Text = "0"
      If IsNumeric(txtSelectTo.Text) = False Then txtSelectTo.Text = (lbBurst.Items.Count - 1).ToString
      Dim myMsg As String = LanmeLin.AlraTro.AlraTroShared.CheckBurstRange(txtSelectFrom.Text, txtSelectTo.Text, lbBurst.Items.Count - 1)
      If myMsg <> "" Then
        MsgBox(myMsg, , "Error with Range Selection")
      End If
    End If
  End Sub

  Private Sub cmbOutput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutput.SelectedIndexChanged
    ShowOutputOptions()
  End Sub

  Private Sub cmbOtherParameters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOtherParameters.SelectedIndexChanged
    ShowOtherParameterValue()
  End Sub

  Private Sub cmbParameter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbParameter.SelectedIndexChanged
    ' Switching the burst parameter swaps between grid and single-value editing.
    LoadOtherParametersIntoCombo()
  End Sub

  ''' <summary>
  ''' Loads the chosen work file, then copies its stored selection, message, tag and attachment
  ''' settings into the form, which also leaves schedule mode.
  ''' </summary>
  Private Sub OpenControlFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenControlFileToolStripMenuItem.Click
    Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
    If BurstWorkFile <> "" Then
      openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(BurstWorkFile)
    ElseIf txtReportName.Text <> "" Then
      openFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtReportName.Text)
    Else
      openFileDialog1.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
    End If
    openFileDialog1.Filter = "Burst Work Files (*.bwf)|*.bwf|All Files|*.*"
    If openFileDialog1.ShowDialog = DialogResult.OK Then
      LoadWorkFile(openFileDialog1.FileName)
      LoadRegFormSettings()
    End If
  End Sub

  Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
    ' Unlike btnSave, this tests only BurstWorkFile.
    If BurstWorkFile = "" Then
      SaveAs()
    Else
      SaveBurstFile()
    End If
  End Sub

  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
    SaveAs()
  End Sub

  ''' <summary>
  ''' Makes the chosen file the work file, saves through SaveBurstFile, and records the name in the
  ''' registry so it reopens next time. Schedule mode is not cleared, so a schedule entry still
  ''' saves to schedule.xml.
  ''' </summary>
  Private Sub SaveAs()
    Dim SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog()
    If BurstWorkFile <> "" Then
      SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(BurstWorkFile)
    ElseIf txtReportName.Text <> "" Then
      SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtReportName.Text)
    Else
      SaveFileDialog1.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
    End If
    SaveFileDialog1.Filter = "Burst Work Files (*.bwf)|*.bwf|All Files|*.*"
    If SaveFileDialog1.ShowDialog = DialogResult.OK Then
      BurstWorkFile = SaveFileDialog1.FileName
      SaveBurstFile()
      LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Burst", "WorkFile", SaveFileDialog1.FileName)
    End If
  End Sub

  ''' <summary>
  ''' Starts a new work file at the chosen path. It resets the current line so no panel values reach
  ''' the old lines, clears the main fields and the burst file name, records the path and saves.
  ''' That save writes nothing while no burst lines are loaded.
  ''' </summary>
  Private Sub NewWorkFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewWorkFileToolStripMenuItem.Click
    Dim SaveFileDialog1 As New System.Windows.Forms.SaveFileDialog
    SaveFileDialog1.Filter = "Burst Work Files (*.bwf)|*.bwf|All Files|*.*"
    If BurstWorkFile <> "" Then
      SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(BurstWorkFile)
    ElseIf txtReportName.Text <> "" Then
      SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(txtReportName.Text)
    Else
      SaveFileDialog1.InitialDirectory = LanmeLin.AlraTro.AlraTroShared.SharedFolder
    End If
    If SaveFileDialog1.ShowDialog = DialogResult.OK Then
      CurrentLine = -1
      NewWorkFile()
      BurstWorkFile = SaveFileDialog1.FileName
      LanmeLin.AlraTro.AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\Burst", "WorkFile", SaveFileDialog1.FileName)
      Me.Text = System.IO.Path.GetFileName(BurstWorkFile)
      txtBurstFile.Text = ""
      If BurstWorkFile = "" And ScheduleId = "" Then
        SaveAs()
      Else
        SaveBurstFile()
      End If
    End If
  End Sub

  Private Sub TagFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagFileToolStripMenuItem.Click
    ' The editor is shown even with no tag file, and it loads tags only when a tag file is set.
    frmEditTag.Show()
    If txtTagFile.Text <> "" Then frmEditTag.LoadTags(txtTagFile.Text)
  End Sub

  Private Sub ReportViewerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportViewerToolStripMenuItem.Click
    ShowViewer(False)
  End Sub

  Private Sub ActivateNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateNowToolStripMenuItem.Click
    ShowActivation()
  End Sub

  Private Sub DatabaseConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseConnectionToolStripMenuItem.Click
    frmDatabase.Show()
  End Sub

  Private Sub AlraTroHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlraTroHelpToolStripMenuItem.Click
    ' Opens local help from the shared folder first, then from the application folder, and
    ' otherwise from the web.
    If System.IO.Directory.Exists(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "Help") Then
      System.Diagnostics.Process.Start(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "Help\bursting.htm")
    ElseIf System.IO.Directory.Exists(LanmeLin.AlraTro.AlraTroShared.ApplicationFolder & "Help") Then
      System.Diagnostics.Process.Start(LanmeLin.AlraTro.AlraTroShared.ApplicationFolder & "Help\bursting.htm")
    Else
      System.Diagnostics.Process.Start("http:\\www.reportburst.example\Help\bursting.htm")
    End If
  End Sub

  Private Sub PurchaseNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseNowToolStripMenuItem.Click
    Dim myReseller As New LanmeLin.AlraTro.clsReseller
    System.Diagnostics.Process.Start("http://" & myReseller.ResellerSite(LanmeLin.AlraTro.AlraTroShared.ApplicationFolder & "\Reseller.xml"))
  End Sub

  Private Sub btnBrowseAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseAttach.Click
    Dim openFileDialog1 As New OpenFileDialog()
    openFileDialog1.Filter = "All Files|*.*"

    If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
      ' Each further chosen file is appended after a semicolon, so the box holds a
      ' semicolon-separated list.
      If txtAttach.Text = "" Then
        txtAttach.Text = openFileDialog1.FileName
      Else
        txtAttach.Text = txtAttach.Text & ";" & openFileDialog1.FileName
      End If
    End If
  End Sub

  Private Sub HistorySettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HistorySettingsToolStripMenuItem.Click
    Dim myHist As New LanmeLin.frmHistorySettings
    myHist.Show()
  End Sub

  Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
    Me.Close()
  End Sub

  Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
    Dim i As Integer
    Dim StartLine As Integer = 0
    If txtSearchFor.Text.ToLower <> CurrentSearch Then
      StartLine = 0
      CurrentSearch = txtSearchFor.Text.ToLower
    Else
      StartLine = lbBurst.SelectedIndex + 1
    End If
    For i = StartLine To sFileLines.Count - 1
      If sFileLines(i).ToLower.IndexOf(CurrentSearch) >= 0 Then
        lbBurst.SelectedIndex = i
        Exit Sub
      End If
    Next
    MsgBox("""" & txtSearchFor.Text & """ not found")
  End Sub

  ''' <summary>
  ''' Removes the selected line by copying all the others into a new array, rebuilds the list, and
  ''' shows the entry now at the same position, or the last one when the removed entry was last.
  ''' </summary>
  Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
    If lbBurst.SelectedItem Is Nothing Then Exit Sub
    If MsgBox("Confirm you wish to remove " & lbBurst.Text & " from list?", MsgBoxStyle.YesNo, "Remove Item") <> MsgBoxResult.Yes Then Exit Sub
    SaveCurrentLine()
    Dim myLines As New List(Of String)
    Dim myItem As Integer = lbBurst.SelectedIndex
    Dim i As Integer
    For i = 0 To sFileLines.Count - 1
      If i <> myItem Then myLines.Add(sFileLines(i))
    Next
    sFileLines = myLines.ToArray
    DisplayBSTFile()
    If myItem < lbBurst.Items.Count Then
      ShowCurrentLine(myItem)
    Else
      ShowCurrentLine(lbBurst.Items.Count - 1)
    End If
  End Sub

  Private Sub TestSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TestSettingsToolStripMenuItem.Click
    Dim myForm As New LanmeLin.frmDiagnosis
    myForm.Show()
  End Sub

  Private Sub UserManualToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles UserManualToolStripMenuItem.Click
    ' A failure to start the viewer is reported in a message box instead of being thrown.
    Try
      System.Diagnostics.Process.Start("http:\\www.reportburst.example\Help\AlraTroSuite.pdf")
    Catch ex As Exception
      MsgBox("Cannot Access AlraTro Help Files")
    End Try
  End Sub

  Private Sub LatestVersionInformationToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles LatestVersionInformationToolStripMenuItem.Click
    Try
      System.Diagnostics.Process.Start("http://www.reportburst.example/Help/version.htm")
    Catch ex As Exception
      MsgBox("Cannot Access AlraTro Help Files")
    End Try
  End Sub

  Private Sub DomainShortcutsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DomainShortcutsToolStripMenuItem.Click
    Dim myForm As New frmEditSetting
    myForm.Show()
    ' Opens the generic setting editor on domain.xml, naming the record element and the ID and
    ' description fields it edits.
    myForm.LoadDocument(LanmeLin.AlraTro.AlraTroShared.SharedFolder & "domain.xml", "DomainDoc", "DomainRecord", "DomainID", "DomainDescription")
  End Sub

End Class
