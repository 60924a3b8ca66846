Imports CrystalDecisions.CrystalReports.Engine

Namespace AlraTro
    ''' <summary>
    ''' Formula texts to put into a report before it is shown or exported, by formula name, such
    ''' as a batch file's Formula FormulaName="RecordSelection" nodes. The formula a report offers
    ''' here is its record selection, named RecordSelection.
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

        Public Sub ModifyFormulas(ByRef crDoc As ReportDocument)
            For i As Integer = 0 To myNames.Count - 1
                If myNames(i) = "RecordSelection" Then
                    crDoc.DataDefinition.RecordSelectionFormula = myTexts(i)
                Else
                    Throw New clsKiwiError("No formula " & myNames(i) & " in report " & crDoc.FileName)
                End If
            Next
        End Sub
    End Class
End Namespace
