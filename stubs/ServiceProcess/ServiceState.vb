' Stand-in for the Windows service control manager (not the real one): the installed services and
' their status live in one plain text file, one line per service:
'   name|status|binpath|user|description
' The file is AlraTro_ServiceState when that environment variable is set, else
' AlraTro_ServiceState.txt in the temp folder. ServiceController reads it and sc changes it.
Imports System.Collections.Generic
Imports System.IO

Namespace System.ServiceProcess
    Friend Class ServiceRecord
        Public Name As String = ""
        Public Status As String = "Stopped"
        Public BinPath As String = ""
        Public User As String = ""
        Public Description As String = ""
    End Class

    Friend Module ServiceState
        Public Function StateFile() As String
            Dim sFile As String = Environment.GetEnvironmentVariable("AlraTro_ServiceState")
            If sFile = "" Then sFile = Path.Combine(Path.GetTempPath(), "AlraTro_ServiceState.txt")
            Return sFile
        End Function

        Public Function Load() As List(Of ServiceRecord)
            Dim Records As New List(Of ServiceRecord)
            If Not File.Exists(StateFile()) Then Return Records
            For Each sLine As String In File.ReadAllLines(StateFile())
                If sLine.Trim = "" Then Continue For
                Dim Fields() As String = sLine.Split("|"c)
                ReDim Preserve Fields(4)
                Records.Add(New ServiceRecord With {.Name = Fields(0), .Status = Fields(1), .BinPath = Fields(2), .User = Fields(3), .Description = Fields(4)})
            Next
            Return Records
        End Function

        Public Sub Save(ByVal Records As List(Of ServiceRecord))
            Dim Lines As New List(Of String)
            For Each Record As ServiceRecord In Records
                Lines.Add(String.Join("|", Record.Name, Record.Status, Record.BinPath, Record.User, Record.Description))
            Next
            File.WriteAllLines(StateFile(), Lines)
        End Sub

        ''' <summary>Service names match without regard to case, as on Windows.</summary>
        Public Function Find(ByVal Records As List(Of ServiceRecord), ByVal sName As String) As ServiceRecord
            Return Records.Find(Function(r) String.Equals(r.Name, sName, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>
        ''' Sets a service to Running or Stopped. Returns 0, or the Windows error number: 1060 not
        ''' installed, 1056 already running, 1062 not started.
        ''' </summary>
        Public Function SetStatus(ByVal sName As String, ByVal NewStatus As ServiceControllerStatus) As Integer
            Dim Records As List(Of ServiceRecord) = Load()
            Dim Record As ServiceRecord = Find(Records, sName)
            If Record Is Nothing Then Return 1060
            If Record.Status = NewStatus.ToString Then Return If(NewStatus = ServiceControllerStatus.Running, 1056, 1062)
            Record.Status = NewStatus.ToString
            Save(Records)
            Return 0
        End Function
    End Module
End Namespace
