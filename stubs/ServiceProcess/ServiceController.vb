' Stand-in for the Windows service control manager (not the real one): a ServiceController with the
' members ServiceManager calls, reading and changing the state file of ServiceState.vb.
Namespace System.ServiceProcess
    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController
        Private myName As String
        Private myStatus As ServiceControllerStatus

        Private Sub New(ByVal Record As ServiceRecord)
            myName = Record.Name
            myStatus = CType([Enum].Parse(GetType(ServiceControllerStatus), Record.Status, True), ServiceControllerStatus)
        End Sub

        Public Shared Function GetServices() As ServiceController()
            Return ServiceState.Load().ConvertAll(Function(r) New ServiceController(r)).ToArray()
        End Function

        Public ReadOnly Property ServiceName() As String
            Get
                Return myName
            End Get
        End Property

        ''' <summary>The status when this controller was made, as the real one until Refresh.</summary>
        Public ReadOnly Property Status() As ServiceControllerStatus
            Get
                Return myStatus
            End Get
        End Property

        Public Sub Start()
            Change(ServiceControllerStatus.Running)
        End Sub

        Public Sub [Stop]()
            Change(ServiceControllerStatus.Stopped)
        End Sub

        Private Sub Change(ByVal NewStatus As ServiceControllerStatus)
            Dim iError As Integer = ServiceState.SetStatus(myName, NewStatus)
            If iError <> 0 Then Throw New InvalidOperationException("Cannot change service " & myName & ": error " & iError)
            myStatus = NewStatus
        End Sub
    End Class
End Namespace
