Imports LanmeLin.AlraTro
Imports System.IO
Imports System.Xml.Linq

''' <summary>
''' The scheduler window's own events, the grid of schedule items and the menus that open the
''' item forms, sort the grid and suspend or resume report processing.
''' </summary>
Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ScheduleFileName has to be set first, because LoadCombos reads its Application values and
    ''' LoadGrid reads its items. LoadGrid then has to run before ShowScheduleStatus, which counts
    ''' the grid rows. If any step throws, the rest are skipped, so SetRefresh is only set when
    ''' every earlier step succeeds.
    ''' </summary>
    Private Sub frmSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' SharedFolder's result is joined with no separator, so it must end with one for the
            ' path to land inside that folder.
            ScheduleFileName = SharedFolder() & "schedule.xml"
            LoadCombos()
            LoadGrid()
            ShowScheduleStatus()
            LoadFormSettings()
            ' Only the exact text "On" turns the watcher on. Any other stored value, including an
            ' empty one, leaves the menu unchecked and the watcher off.
            If GetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "View Current Status") = "On" Then
                CurrentActivityToolStripMenuItem.Checked = True
                SetMonitor("On")
            Else
                SetMonitor("")
            End If
            ' From now on the grid is read again each time the window comes back to the front,
            ' since the item forms change schedule.xml.
            SetRefresh = True
        Catch ex As Exception
            MsgBox("Error with Schedule Form Load: " & ex.Message, , "Starting")
        End Try
    End Sub

    Private Sub frmSchedule_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If SetRefresh = False Or xSchedule Is Nothing Then Exit Sub
        ' The position is saved before LoadGrid clears the rows, which loses the current cell.
        ' With no current cell, the earlier CurrentRow and CurrentCol are kept. For example, if
        ' row 4 was selected but only 3 rows now pass the filters, the check below fails and the
        ' selection is left as LoadGrid leaves it.
        If dgSchedule.CurrentCell IsNot Nothing Then
            CurrentRow = dgSchedule.CurrentCell.RowIndex
            CurrentCol = dgSchedule.CurrentCell.ColumnIndex
        End If
        LoadGrid()
        ShowScheduleStatus()
        ' The same cell is selected again when the grid still has it.
        If CurrentRow >= 0 And CurrentRow < dgSchedule.RowCount And CurrentCol >= 0 And CurrentCol < dgSchedule.ColumnCount Then
            dgSchedule.CurrentCell = dgSchedule.Rows(CurrentRow).Cells(CurrentCol)
        End If
    End Sub

    Private Sub frmSchedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A minimized window stores nothing; a maximized one keeps its last normal bounds.
        If WindowState = FormWindowState.Minimized Then Exit Sub
        ' The state written here is Normal or Maximized, and LoadFormSettings only acts on
        ' "Maximized".
        SetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "State", WindowState.ToString)
        SaveFormPosition(Me, "Schedule")
    End Sub

    Private Sub frmSchedule_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' When this is the startup form, closing it ends the whole application.
        If StartUpForm Then Application.Exit()
    End Sub

    Private Sub LoadFormSettings()
        ' A maximized window restores only its state and skips LoadFormPosition, so its saved
        ' bounds are not applied.
        If GetUserReg("Software\AlraTro\Explorer\Forms\Schedule", "State") = "Maximized" Then
            Me.WindowState = FormWindowState.Maximized
            Exit Sub
        End If
        LoadFormPosition(Me, "Schedule")
    End Sub

    ''' <summary>
    ''' The first entry of each filter combo shows every item.
    ''' </summary>
    Private Sub LoadCombos()
        ' myDoc is used only to read the distinct Application values of the schedule file for
        ' cmbFilter.
        Dim myDoc As New clsRecordDoc
        cmbWorkGroup.Items.Clear()
        cmbWorkGroup.Items.Add("All Work Groups")
        cmbWorkGroup.Items.AddRange(WorkGroupList())
        cmbFreq.Items.Clear()
        cmbFreq.Items.Add("All Frequencies")
        cmbFreq.Items.AddRange(FrequencyList())
        myDoc.LoadDoc(ScheduleFileName, "Schedule")
        cmbFilter.Items.Clear()
        cmbFilter.Items.Add("All Applications")
        cmbFilter.Items.AddRange(myDoc.GetFieldList("Application"))
        ' Each combo was cleared above, so setting index 0 raises SelectedIndexChanged. The
        ' combos' handlers call LoadGrid, which means LoadCombos can load the grid up to three
        ' times before Load's own call.
        cmbWorkGroup.SelectedIndex = 0
        cmbFreq.SelectedIndex = 0
        cmbFilter.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills the grid with the items of ScheduleFileName that pass the three filter combos, in
    ''' SortField order. The row of the item being processed (its Current.ID marker file) is green.
    ''' </summary>
    Private Sub LoadGrid()
        ' A missing file gives an empty Schedule root and an empty grid. A malformed file makes
        ' XDocument.Load throw to the caller, where Load and OpenScheduleDatabase catch it.
        If File.Exists(ScheduleFileName) Then
            xSchedule = XDocument.Load(ScheduleFileName)
        Else
            xSchedule = New XDocument(New XElement("Schedule"))
        End If
        ' Columns are created only on the first call. Their names match the dictionary keys below
        ' and the SortField values set in SortMenuItem_Click.
        If dgSchedule.ColumnCount = 0 Then
            dgSchedule.ReadOnly = True
            dgSchedule.Columns.Add("ID", "ID")
            dgSchedule.Columns.Add("Name", "Name")
            dgSchedule.Columns.Add("Application", "Application")
            dgSchedule.Columns.Add("Frequency", "Frequency")
            dgSchedule.Columns.Add("NextRun", "Next Run")
            dgSchedule.Columns.Add("LastRun", "Previous Run")
            dgSchedule.Columns.Add("Destination", "Destination")
            dgSchedule.Columns.Add("StatusMessage", "Status Message")
            dgSchedule.Columns.Add("RunCount", "Run Count")
            dgSchedule.Columns.Add("AverageRunTime", "Average Run Time")
        End If

        Dim myItems As New List(Of Dictionary(Of String, String))
        For Each xRecord As XElement In xSchedule.Root.Elements("ScheduleRecord")
            Dim myItem As New Dictionary(Of String, String)
            myItem("ID") = RecordField(xRecord, "ScheduleID")
            myItem("Name") = RecordField(xRecord, "ScheduleName")
            myItem("Application") = RecordField(xRecord, "Application")
            myItem("Frequency") = RecordField(xRecord, "ScheduleFrequency")
            myItem("NextRun") = RecordField(xRecord, "NextRun")
            myItem("LastRun") = RecordField(xRecord, "LastRun")
            myItem("Destination") = RecordField(xRecord, "Destination")
            myItem("StatusMessage") = RecordField(xRecord, "LastRunMsg")
            ' Run count and average run time add up the twelve monthly figures that frmItemHistory shows.
            Dim RunCount As Integer = 0
            Dim TotalTime As Integer = 0
            For iMonth As Integer = 1 To 12
                ' The month fields are named Count01 to Count12 and TotalTime01 to TotalTime12
                ' through the "00" format. Val turns a missing or non-numeric field into 0.
                RunCount += CInt(Val(RecordField(xRecord, "Count" & iMonth.ToString("00"))))
                TotalTime += CInt(Val(RecordField(xRecord, "TotalTime" & iMonth.ToString("00"))))
            Next
            myItem("RunCount") = RunCount.ToString
            ' For example, 4 runs totalling 10 give "2.50". With zero runs the cell is blank
            ' instead of dividing by zero.
            myItem("AverageRunTime") = If(RunCount > 0, (TotalTime / RunCount).ToString("0.00"), "")
            ' Index 0 is the "All" entry, so it skips its check. The other entries compare exactly
            ' and case-sensitively. Work group is read straight from the record because it has no
            ' grid column.
            If cmbWorkGroup.SelectedIndex > 0 AndAlso RecordField(xRecord, "WorkGroup") <> cmbWorkGroup.Text Then Continue For
            If cmbFreq.SelectedIndex > 0 AndAlso myItem("Frequency") <> cmbFreq.Text Then Continue For
            If cmbFilter.SelectedIndex > 0 AndAlso myItem("Application") <> cmbFilter.Text Then Continue For
            myItems.Add(myItem)
        Next

        Dim mySorted As IEnumerable(Of Dictionary(Of String, String))
        ' SortField must be one of the dictionary keys, or the lookup inside the sort lambda fails
        ' once the rows are enumerated below.
        Select Case SortField
            Case "NextRun", "LastRun"
                ' NextRun and LastRun are ordered by SortDateField's value rather than by their
                ' stored text.
                mySorted = myItems.OrderBy(Function(myItem) SortDateField(myItem(SortField)))
            Case "ID", "RunCount", "AverageRunTime"
                ' Numeric columns sort by Val, so "10" comes after "9", and a blank AverageRunTime
                ' counts as 0 and sorts first.
                mySorted = myItems.OrderBy(Function(myItem) Val(myItem(SortField)))
            Case Else
                ' All other columns sort as text, ignoring case. OrderBy is stable, so equal keys
                ' keep their order in the file.
                mySorted = myItems.OrderBy(Function(myItem) myItem(SortField), StringComparer.CurrentCultureIgnoreCase)
        End Select

        ' The sort is deferred, so it actually runs while the loop below enumerates mySorted.
        dgSchedule.Rows.Clear()
        For Each myItem In mySorted
            ' Rows.Add returns the new row's index, which is used for colouring. The date cells
            ' show PresentDateTime's form of the dates, while sorting used the raw values.
            Dim iRow As Integer = dgSchedule.Rows.Add(myItem("ID"), myItem("Name"), myItem("Application"), myItem("Frequency"), _
                                                      PresentDateTime(myItem("NextRun")), PresentDateTime(myItem("LastRun")), myItem("Destination"), _
                                                      myItem("StatusMessage"), myItem("RunCount"), myItem("AverageRunTime"))
            ' The marker file's name is "Current." followed by the item ID.
            If File.Exists(SharedFolder() & "Current." & myItem("ID")) Then
                For Each cell As DataGridViewCell In dgSchedule.Rows(iRow).Cells
                    cell.Style.BackColor = Color.LightGreen
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' A missing element gives "" so that callers, and Val on the totals, need no null checks.
    ''' </summary>
    Private Function RecordField(ByVal xRecord As XElement, ByVal FieldName As String) As String
        If xRecord.Element(FieldName) Is Nothing Then Return ""
        Return xRecord.Element(FieldName).Value
    End Function

    ''' <summary>
    ''' The ID of the item in the current grid row, or "" when the grid is empty.
    ''' </summary>
    Private Function SelectID() As String
        If dgSchedule.CurrentRow Is Nothing Then Return ""
        Return CStr(dgSchedule.CurrentRow.Cells("ID").Value)
    End Function

    ''' <summary>
    ''' The Application of the item in the current grid row.
    ''' </summary>
    Private Function SelectApp() As String
        If dgSchedule.CurrentRow Is Nothing Then Return ""
        Return CStr(dgSchedule.CurrentRow.Cells("Application").Value)
    End Function

    Private Sub ShowScheduleStatus()
        ' RowCount counts the rows shown after filtering, not every record in the file. For
        ' example: "...schedule.xml   12 Items   Report Processing Suspended".
        Dim myStatus As String = ScheduleFileName & "   " & dgSchedule.RowCount.ToString & " Items"
        If IsSuspended() Then myStatus = myStatus & "   Report Processing Suspended"
        If IsBusy() Then myStatus = myStatus & "   " & GetBusyMessage()
        ' The strip is cleared first so that it holds a single status label.
        StatusStrip1.Items.Clear()
        StatusStrip1.Items.Add(myStatus)
    End Sub

    Private Sub ShowItemForm(ByVal FormName As String)
        ' On an empty grid nothing opens. Otherwise the named form receives the current row's ID.
        If dgSchedule.RowCount = 0 Then Exit Sub
        ShowScheduleForm(FormName, SelectID)
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click, ToolStripScheduleProperties.Click
        ShowItemForm("Properties")
    End Sub

    Private Sub WhereToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhereToolStripMenuItem.Click, ToolStripWhere.Click
        ShowItemForm("Where")
    End Sub

    Private Sub WhenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhenToolStripMenuItem.Click, ToolStripWhen.Click
        ShowItemForm("When")
    End Sub

    Private Sub NotifyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyToolStripMenuItem.Click, ToolStripNotify.Click
        ShowItemForm("Notify")
    End Sub

    Private Sub ParameterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParameterToolStripMenuItem.Click, ToolStripParameters.Click
        ShowItemForm("Parameters")
    End Sub

    Private Sub StatisticsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatisticsToolStripMenuItem1.Click
        ShowItemForm("Statistics")
    End Sub

    ''' <summary>
    ''' Select Case True takes the first case whose menu item is the sender. "By Schedule ID" has no
    ''' case of its own and falls to Case Else, which gives "ID".
    ''' </summary>
    Private Sub SortMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ByScheduleIDToolStripMenuItem.Click, _
            ByNameToolStripMenuItem.Click, ByApplicationToolStripMenuItem.Click, ByFrequencyToolStripMenuItem.Click, ByNextRunToolStripMenuItem.Click, _
            ByLastRunToolStripMenuItem.Click, ByDestinationToolStripMenuItem.Click, ByStatusMessageToolStripMenuItem.Click, _
            ByRunCountToolStripMenuItem.Click, ByAverageRunTimeToolStripMenuItem.Click
        ' SortField holds the name of the grid column to sort by.
        Select Case True
            Case sender Is ByNameToolStripMenuItem : SortField = "Name"
            Case sender Is ByApplicationToolStripMenuItem : SortField = "Application"
            Case sender Is ByFrequencyToolStripMenuItem : SortField = "Frequency"
            Case sender Is ByNextRunToolStripMenuItem : SortField = "NextRun"
            Case sender Is ByLastRunToolStripMenuItem : SortField = "LastRun"
            Case sender Is ByDestinationToolStripMenuItem : SortField = "Destination"
            Case sender Is ByStatusMessageToolStripMenuItem : SortField = "StatusMessage"
            Case sender Is ByRunCountToolStripMenuItem : SortField = "RunCount"
            Case sender Is ByAverageRunTimeToolStripMenuItem : SortField = "AverageRunTime"
            Case Else : SortField = "ID"
        End Select
        ' Sorting rebuilds the grid from the file instead of reordering the existing rows, so any
        ' changes to the file appear as well.
        LoadGrid()
    End Sub

    Private Sub SuspendReportProcessingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuspendReportProcessingToolStripMenuItem.Click
        ' The status line is rebuilt at once so that it shows the suspended state.
        SetSuspended()
        ShowScheduleStatus()
    End Sub

    Private Sub ResumeReportProcessingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResumeReportProcessingToolStripMenuItem.Click
        ' Resuming also rebuilds the status line, dropping the suspended text as soon as
        ' IsSuspended reports it.
        ClearSuspended()
        ShowScheduleStatus()
    End Sub

    Private Sub BusinessCalendarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusinessCalendarToolStripMenuItem.Click
        ShowBusinessCalendar()
    End Sub

    Private Sub TimeZonesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeZonesToolStripMenuItem.Click
        ShowTimeZone()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
