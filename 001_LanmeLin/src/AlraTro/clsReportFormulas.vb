Imports CrystalDecisions.CrystalReports.Engine

Namespace AlraTro
    ''' <summary>
    ''' Formula texts to put into a report before it is shown or exported, by formula name, such
    ''' as a batch file's Formula FormulaName="Title" nodes.
    ''' </summary>
    Public Class clsReportFormulas
        Private myNames As New List(Of String)
        Private myTexts As New List(Of String)

        Public ReadOnly Property FormulaCount() As Integer
            Get
                Return myNames.Count
            End Get
        End Property

        Public Sub AddFormula(ByVal FormulaName As String, ByVal FormulaText As String)
            myNames.Add(FormulaName)
            myTexts.Add(FormulaText)
        End Sub

        ''' <summary>
        ''' A name the report lacks raises the report's own error.
        ''' </summary>
        Public Sub ModifyFormulas(ByRef crDoc As ReportDocument)
            For i As Integer = 0 To myNames.Count - 1
                crDoc.DataDefinition.FormulaFields(myNames(i)).Text = myTexts(i)
            Next
        End Sub
    End Class
End Namespace
