Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace AlraTro
    ''' <summary>
    ''' Table re-mappings: each names a report table and the database it is to read instead, so a
    ''' report made on development data runs on live data; such as a batch file's
    ''' TableMapping TableName="Orders" nodes.
    ''' </summary>
    Public Class clsReMap
        Private myTables As New List(Of String)
        Private myDatabases As New List(Of String)

        Public ReadOnly Property MapCount() As Integer
            Get
                Return myTables.Count
            End Get
        End Property

        Public Sub AddMap(ByVal TableName As String, ByVal NewDatabase As String)
            myTables.Add(TableName)
            myDatabases.Add(NewDatabase)
        End Sub

        ''' <summary>
        ''' Tables of the main report that are not named keep their database.
        ''' </summary>
        Public Sub ModifyDB(ByRef crDoc As ReportDocument)
            Dim i As Integer
            Dim logoninfo As TableLogOnInfo
            For Each aTable As Table In crDoc.Database.Tables
                i = myTables.IndexOf(aTable.Name)
                If i >= 0 Then
                    logoninfo = aTable.LogOnInfo
                    logoninfo.ConnectionInfo.DatabaseName = myDatabases(i)
                    aTable.ApplyLogOnInfo(logoninfo)
                End If
            Next
        End Sub
    End Class
End Namespace
