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
End Module

''' <summary>
''' Runs an action on this thread and answers every message box it shows, by clicking the button
''' named Answer ("Yes", "OK") or, with none, closing it. Returns "caption: text" for each box.
''' </summary>
Public Module MessageBoxes
    Public Function ShownMessages(ByVal Job As Action, Optional ByVal Answer As String = "") As List(Of String)
        Dim Seen As New List(Of String)
        Dim myTimer As New Timer With {.Interval = 100}
        AddHandler myTimer.Tick,
            Sub()
                For Each myForm As Form In Application.OpenForms.Cast(Of Form).ToList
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
