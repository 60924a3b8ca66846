Imports CrystalDecisions.CrystalReports.Engine
Imports LanmeLin.AlraTro

''' <summary>
''' Edits the report parameter values of one schedule item, which a scheduled run of the item
''' applies to its report. Main.ShowScheduleForm("Parameters", id) shows it, then calls
''' LoadScheduleItem.
''' </summary>
Public Class frmParameters
    Dim ScheduleFile As String
    Dim ScheduleID As String = ""

    Private Sub frmParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormPosition(Me, "Parameters")
    End Sub

    Private Sub frmParameters_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me, "Parameters")
    End Sub

    Public Sub LoadScheduleItem(ByVal ItemId As String)
        Dim xSchedule As New clsRecordDoc
        Dim xParameters As New clsReportParameters
        Dim crDoc As New ReportDocument
        Dim ReportFile As String
        Dim i As Integer

        ScheduleID = ItemId
        ScheduleFile = SharedFolder() & "schedule.xml"
        xSchedule.LoadDoc(ScheduleFile, "Schedule")
        ReportFile = xSchedule.GetField("ScheduleID", ItemId, "ScheduleFile")
        lScheduleID.Text = ItemId
        lReportFile.Text = ReportFile
        Me.Text = "Report Parameters for Item " & ItemId

        dgParameters.Rows.Clear()
        xParameters.LoadNamesFromReportFile(crDoc, ReportFile)
        xParameters.LoadValuesFromXML(ScheduleFile, "Schedule", ItemId)
        ' Only the main report's own parameters are listed, the ones a scheduled run sets.
        For i = 0 To xParameters.ParameterCount - 1
            If xParameters.GetParameterName(i) <> "" And xParameters.GetParameterReport(i) = "" Then
                dgParameters.Rows.Add(xParameters.GetParameterName(i), xParameters.GetValuebyIndex(i))
            End If
        Next
        crDoc.Close()
    End Sub

    ''' <summary>
    ''' The values go to the item's ParameterRecord records in parameters.xml beside the schedule
    ''' file, where a scheduled run's LoadValuesFromXML reads them.
    ''' </summary>
    Private Sub SaveParameters()
        Dim xParams As New clsReportParameters
        Dim ParameterControlFile As String = SharedFolder() & "parameters.xml"
        Dim myValue As String
        If ScheduleID = "" Then Exit Sub
        dgParameters.EndEdit()
        xParams.LoadDoc(ParameterControlFile, "ScheduleParameterDoc")
        For Each myRow As DataGridViewRow In dgParameters.Rows
            myValue = CStr(myRow.Cells(colValue.Index).Value)
            If myValue Is Nothing Then myValue = ""
            xParams.SaveParameterNode(ScheduleID, CStr(myRow.Cells(colName.Index).Value), myValue, "ScheduleParameterDoc")
        Next
        xParams.SaveDoc(ParameterControlFile)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveParameters()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
