' Every test points AlraTroShared.SharedFolder at a fresh folder of its own through the
' AlraTro_SharedFolder variable, which is process-wide, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSetup
    ''' <summary>
    ''' Makes a new empty shared folder, points AlraTro_SharedFolder at it and returns its path,
    ''' ending with a slash as SharedFolder's callers expect.
    ''' </summary>
    Public Function NewSharedFolder() As String
        Dim myFolder As String = Path.Combine(Path.GetTempPath(), "AlraTroTest", Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(myFolder)
        Environment.SetEnvironmentVariable("AlraTro_SharedFolder", myFolder)
        Return myFolder
    End Function
End Module
