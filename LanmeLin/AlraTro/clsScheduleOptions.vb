Namespace AlraTro
    ''' <summary>
    ''' Declared by Main; it holds nothing yet.
    ''' </summary>
    Public Class clsScheduleOptions
    End Class
End Namespace
