Imports CrystalDecisions.CrystalReports.Engine

Namespace AlraTro
    ''' <summary>
    ''' Table re-mappings: each names a report table and the location (table in the database) it
    ''' is to read instead, such as a batch file's TableMapping TableName="Orders" nodes.
    ''' </summary>
    Public Class clsReMap
        Private myTables As New List(Of String)
        Private myLocations As New List(Of String)

        Public ReadOnly Property MapCount() As Integer
            Get
                Return myTables.Count
            End Get
        End Property

        Public Sub AddMap(ByVal TableName As String, ByVal NewLocation As String)
            myTables.Add(TableName)
            myLocations.Add(NewLocation)
        End Sub

        ''' <summary>
        ''' Tables of the main report that are not named keep their location.
        ''' </summary>
        Public Sub ModifyDB(ByRef crDoc As ReportDocument)
            Dim i As Integer
            For Each aTable As Table In crDoc.Database.Tables
                i = myTables.IndexOf(aTable.Name)
                If i >= 0 Then aTable.Location = myLocations(i)
            Next
        End Sub
    End Class
End Namespace
