Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Shows the summary properties stored in a report file (title, subject, author, keywords and
''' comments). Opened from the Filter form for the item's report.
''' </summary>
Public Class frmOLEProperties

    Public Sub LoadReport(ByVal RptFile As String)
        Dim rpt As New ReportDocument
        Me.Text = "Report Properties - " & RptFile
        Try
            rpt.Load(RptFile)
            txtTitle.Text = rpt.SummaryInfo.ReportTitle
            txtSubject.Text = rpt.SummaryInfo.ReportSubject
            txtAuthor.Text = rpt.SummaryInfo.ReportAuthor
            txtKeywords.Text = rpt.SummaryInfo.KeywordsInReport
            txtComments.Text = rpt.SummaryInfo.ReportComments
            rpt.Close()
        Catch ex As Exception
            MsgBox("Error- " & ex.Message, MsgBoxStyle.OkOnly, "Report Properties")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
