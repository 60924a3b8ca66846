' Stand-in for the Crystal Reports runtime, not the real one: the value, logon and export option
' types of CrystalDecisions.Shared, holding only the members that AlraTro's code calls.

Namespace CrystalDecisions.Shared

    Public Enum ParameterValueKind
        StringParameter
        NumberParameter
        DateParameter
        DateTimeParameter
        BooleanParameter
    End Enum

    Public Enum DiscreteOrRangeKind
        DiscreteValue
        RangeValue
    End Enum

    Public Enum ReportObjectKind
        SubreportObject
    End Enum

    Public Enum ExportDestinationType
        DiskFile
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat
        CrystalReport
        RPTR
        Excel
        ExcelRecord
        ExcelWorkbook
        RichText
        EditableRTF
        Text
        CharacterSeparatedValues
        TabSeperatedText
        HTML32
        HTML40
        WordForWindows
        Xml
    End Enum

    ''' <summary>
    ''' One value of a parameter: either a ParameterDiscreteValue or a ParameterRangeValue.
    ''' </summary>
    Public MustInherit Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue
        Public Property Value As Object
    End Class

    Public Class ParameterRangeValue
        Inherits ParameterValue
        Public Property StartValue As Object
        Public Property EndValue As Object
    End Class

    Public Class ParameterValues
        Inherits System.Collections.ObjectModel.Collection(Of ParameterValue)
    End Class

    ''' <summary>
    ''' Where a table reads its data. The password is kept for the logon only and is never written
    ''' out by the stand-in.
    ''' </summary>
    Public Class ConnectionInfo
        Public Property ServerName As String = ""
        Public Property DatabaseName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
        Public Property IntegratedSecurity As Boolean
        Public ReadOnly Property Attributes As New ConnectionAttributes

        Friend Function Copy() As ConnectionInfo
            Dim c As New ConnectionInfo
            c.ServerName = ServerName
            c.DatabaseName = DatabaseName
            c.UserID = UserID
            c.Password = Password
            c.IntegratedSecurity = IntegratedSecurity
            c.Attributes.Collection.AddRange(Attributes.Collection)
            Return c
        End Function
    End Class

    ''' <summary>
    ''' The driver attributes of a connection. A report file of the stand-in carries none, so the
    ''' collection stays empty.
    ''' </summary>
    Public Class ConnectionAttributes
        Public ReadOnly Property Collection As New List(Of NameValuePairs2)
    End Class

    Public Class NameValuePairs2
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo

        Friend Function Copy() As TableLogOnInfo
            Dim t As New TableLogOnInfo
            t.ConnectionInfo = ConnectionInfo.Copy()
            Return t
        End Function
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property ExportDestinationOptions As Object
        Public Property ExportFormatOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String = ""
    End Class

    Public Class ExcelDataOnlyFormatOptions
        Public Property MaintainRelativeObjectPosition As Boolean
    End Class

End Namespace
