' Stand-in for the Windows sc command (not the real one), run by the sc script beside this file:
'   sc create NAME binpath= PATH [start= TYPE] [obj= USER] [password= PASSWORD]
'   sc description NAME TEXT
'   sc delete NAME | sc start NAME | sc stop NAME
' It changes the state file of ServiceState.vb. The password and start type are accepted and not
' kept; start only marks the service Running, no program is run.
Namespace System.ServiceProcess
    Friend Module ScCommand
        Function Main(ByVal Args() As String) As Integer
            If Args.Length < 2 Then
                Console.WriteLine("Usage: sc create|description|delete|start|stop NAME [options]")
                Return 1
            End If
            Dim sName As String = Args(1)
            Dim Records As Collections.Generic.List(Of ServiceRecord) = ServiceState.Load()
            Dim Record As ServiceRecord = ServiceState.Find(Records, sName)
            Dim iError As Integer = 0

            Select Case Args(0).ToLower
                Case "create"
                    If Record IsNot Nothing Then
                        iError = 1073
                    Else
                        Record = New ServiceRecord With {.Name = sName}
                        ' Options come as "key=" followed by the value in the next argument.
                        For i As Integer = 2 To Args.Length - 2 Step 2
                            Select Case Args(i).ToLower
                                Case "binpath=" : Record.BinPath = Args(i + 1)
                                Case "obj=" : Record.User = Args(i + 1)
                            End Select
                        Next
                        If Record.BinPath = "" Then
                            Console.WriteLine("[SC] CreateService: binpath= is required")
                            Return 1
                        End If
                        Records.Add(Record)
                        ServiceState.Save(Records)
                    End If
                Case "description"
                    If Record Is Nothing Then
                        iError = 1060
                    Else
                        Record.Description = If(Args.Length > 2, Args(2), "")
                        ServiceState.Save(Records)
                    End If
                Case "delete"
                    If Record Is Nothing Then
                        iError = 1060
                    Else
                        Records.Remove(Record)
                        ServiceState.Save(Records)
                    End If
                Case "start"
                    iError = ServiceState.SetStatus(sName, ServiceControllerStatus.Running)
                Case "stop"
                    iError = ServiceState.SetStatus(sName, ServiceControllerStatus.Stopped)
                Case Else
                    Console.WriteLine("[SC] Unknown command " & Args(0))
                    Return 1
            End Select

            If iError <> 0 Then
                Console.WriteLine("[SC] " & Args(0) & " FAILED " & iError)
            Else
                Console.WriteLine("[SC] " & Args(0) & " SUCCESS")
            End If
            Return iError
        End Function
    End Module
End Namespace
