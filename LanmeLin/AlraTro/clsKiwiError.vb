Namespace AlraTro
    ''' <summary>
    ''' The library's own error, thrown with a message such as "Error loading timezones.xml".
    ''' </summary>
    Public Class clsKiwiError
        Inherits Exception

        Public Sub New(ByVal Message As String)
            MyBase.New(Message)
        End Sub
    End Class
End Namespace
