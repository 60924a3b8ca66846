' Every test points AlraTroShared.SharedFolder at a fresh folder of its own through the
' AlraTro_SharedFolder variable, which is process-wide, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSetup
    ''' <summary>
    ''' Makes a new empty shared folder, points AlraTro_SharedFolder at it and returns its path,
    ''' ending with a backslash as on Windows: SaveHistory and others tell a full path from a bare
    ''' file name by its backslash (MONO_IOMAP=all maps it to a slash).
    ''' </summary>
    Public Function NewSharedFolder() As String
        Dim myFolder As String = Path.Combine(Path.GetTempPath(), "AlraTroTest", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(myFolder)
        myFolder &= "\"
        Environment.SetEnvironmentVariable("AlraTro_SharedFolder", myFolder)
        Return myFolder
    End Function

    ''' <summary>
    ''' The stand-in's sample report, four folders up from the test assembly (tests/bin/Debug/net48).
    ''' </summary>
    Public Function SampleReport() As String
        Return Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs", "CrystalDecisions", "Sample.rpt"))
    End Function
End Module

''' <summary>
''' Runs an action on this thread and answers every message box it shows, by clicking the button
''' named Answer ("Yes", "OK") or, with none, closing it. Returns "caption: text" for each box.
''' Every input box gets the next of Typed and OK, or, with none left, is closed (Cancel). Every
''' file dialog gets FileName and Open (or Cancel, should Open not close it after twenty tries).
''' </summary>
Public Module MessageBoxes
    Public Function ShownMessages(ByVal Job As Action, Optional ByVal Answer As String = "", Optional ByVal Typed As String() = Nothing, Optional ByVal FileName As String = "") As List(Of String)
        Dim Seen As New List(Of String)
        Dim Tries As Integer = 0
        Dim myTyped As New Queue(Of String)(If(Typed, {}))
        Dim myTimer As New Timer With {.Interval = 100}
        AddHandler myTimer.Tick,
            Sub()
                For Each myForm As Form In Application.OpenForms.Cast(Of Form).ToList
                    ' Under Mono, InputBox shows a plain Form with a text box and OK as its AcceptButton.
                    If myForm.GetType Is GetType(Form) Then
                        If myTyped.Count = 0 Then myForm.Close() : Continue For
                        myForm.Controls.OfType(Of TextBox).Single.Text = myTyped.Dequeue
                        myForm.AcceptButton.PerformClick()
                    End If
                    If myForm.GetType.Name = "DialogForm" Then
                        Tries += 1
                        myForm.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                        myForm.Controls.OfType(Of Button).First(Function(b) b.Text = If(Tries > 20, "Cancel", "Open")).PerformClick()
                    End If
                    If myForm.GetType.Name <> "MessageBoxForm" Then Continue For
                    Dim myText = myForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Seen.Add(myForm.Text & ": " & CStr(myText?.GetValue(myForm)))
                    Dim myButton = myForm.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = Answer)
                    If myButton Is Nothing Then myForm.Close() Else myButton.PerformClick()
                Next
            End Sub
        myTimer.Start()
        Try
            Job()
        Finally
            myTimer.Stop()
        End Try
        Return Seen
    End Function
End Module

''' <summary>
''' An SMTP server for Sessions sessions (one by default) on 127.0.0.1, on a port the system
''' picks, that answers every command and keeps all the clients sent: the envelope and the message.
''' </summary>
Public Class SmtpSink
    Public ReadOnly Port As Integer
    Private ReadOnly Received As New Text.StringBuilder
    Private ReadOnly Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    Private ReadOnly Worker As Threading.Thread
    Private ReadOnly Sessions As Integer

    Public Sub New(Optional ByVal Sessions As Integer = 1)
        Me.Sessions = Sessions
        Listener.Start()
        Port = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Worker = New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        Worker.Start()
    End Sub

    Private Sub Serve()
        For Session As Integer = 1 To Sessions
            Using Client = Listener.AcceptTcpClient(), Stream = Client.GetStream()
                Dim Reader As New StreamReader(Stream)
                Dim Writer As New StreamWriter(Stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                Writer.WriteLine("220 localhost")
                Dim InData As Boolean = False
                Dim Line As String = Reader.ReadLine()
                Do Until Line Is Nothing OrElse (Not InData AndAlso Line.StartsWith("QUIT"))
                    Received.AppendLine(Line)
                    If InData Then
                        If Line = "." Then InData = False : Writer.WriteLine("250 OK")
                    ElseIf Line.StartsWith("DATA") Then
                        InData = True : Writer.WriteLine("354 go on")
                    Else
                        Writer.WriteLine("250 OK")
                    End If
                    Line = Reader.ReadLine()
                Loop
                Writer.WriteLine("221 bye")
            End Using
        Next
        Listener.Stop()
    End Sub

    ''' <summary>
    ''' Waits for the sessions to end and returns all that was sent.
    ''' </summary>
    Public Function WaitForMessage() As String
        Worker.Join(20000)
        Return Received.ToString
    End Function
End Class
