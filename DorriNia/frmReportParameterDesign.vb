''' <summary>
''' A dialog whose Close button closes it, and whose LoadReport takes a report file path.
''' </summary>
Public Class frmReportParameterDesign

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub LoadReport(ByVal ReportFile As String)
    End Sub

End Class
