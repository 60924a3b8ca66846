' Stand-in for the Crystal Reports runtime, not the real one: the report engine types of
' CrystalDecisions.CrystalReports.Engine, holding only the members that AlraTro's code calls.
' A report is the plain text file described in ReportFile.vb. Exports and prints write a plain
' text rendering of the loaded report (format, title, parameter values, table logons without
' passwords, rows), not PDF, Excel or Word; a printer is a file in the spool folder (see
' PrintToPrinter).

Imports System.IO
Imports System.Text
Imports System.Globalization
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Friend mLoaded As Boolean
        Friend mFileName As String = ""
        Friend mHasSavedData As Boolean
        Friend mSubreportName As String = ""
        Friend mRows As New List(Of String())
        Friend mSubreports As New List(Of ReportDocument)
        Private mSummaryInfo As New SummaryInfo
        Private mDatabase As New Database
        Private mDataDefinition As New DataDefinition
        Private mReportDefinition As New ReportDefinition
        Private mPrintOptions As New PrintOptions

        ''' <summary>
        ''' Reads a report file; a missing file throws FileNotFoundException and a malformed one
        ''' InvalidDataException, leaving the document empty.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            Close()
            Try
                ReportFile.Read(filename, Me)
            Catch
                Close()
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Empties the document; it answers as an unloaded one until the next Load.
        ''' </summary>
        Public Sub Close()
            mLoaded = False
            mFileName = ""
            mHasSavedData = False
            mRows = New List(Of String())
            mSubreports = New List(Of ReportDocument)
            mSummaryInfo = New SummaryInfo
            mDatabase = New Database
            mDataDefinition = New DataDefinition
            mReportDefinition = New ReportDefinition
        End Sub

        ''' <summary>
        ''' Reads the rows of the main report and of each subreport again from the report file,
        ''' so saved data is no longer shown. Parameter values and logons stay as set.
        ''' </summary>
        Public Sub Refresh()
            RequireLoaded()
            Dim fresh As New ReportDocument
            ReportFile.Read(mFileName, fresh)
            mRows = fresh.mRows
            For Each subreport As ReportDocument In mSubreports
                subreport.mRows = New List(Of String())
                For Each freshSub As ReportDocument In fresh.mSubreports
                    If freshSub.mSubreportName = subreport.mSubreportName Then subreport.mRows = freshSub.mRows
                Next
            Next
            mHasSavedData = False
        End Sub

        Public ReadOnly Property FileName As String
            Get
                Return mFileName
            End Get
        End Property

        ''' <summary>
        ''' True for a locked report, that is a report file with the .rptr extension.
        ''' </summary>
        Public ReadOnly Property IsRPTR As Boolean
            Get
                Return mFileName.EndsWith(".rptr", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property HasSavedData As Boolean
            Get
                Return mHasSavedData
            End Get
        End Property

        Public ReadOnly Property HasRecords As Boolean
            Get
                Return mRows.Count > 0
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(mRows.Count)
            End Get
        End Property

        Public ReadOnly Property SummaryInfo As SummaryInfo
            Get
                Return mSummaryInfo
            End Get
        End Property

        Public ReadOnly Property Database As Database
            Get
                Return mDatabase
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return mReportDefinition
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return mPrintOptions
            End Get
        End Property

        Public Sub ExportToDisk(ByVal formatType As ExportFormatType, ByVal fileName As String)
            RequireLoaded()
            File.WriteAllText(fileName, Render("Export format: " & formatType.ToString))
        End Sub

        Public Sub Export(ByVal options As ExportOptions)
            RequireLoaded()
            Dim disk As DiskFileDestinationOptions = TryCast(options.ExportDestinationOptions, DiskFileDestinationOptions)
            If options.ExportDestinationType <> ExportDestinationType.DiskFile OrElse disk Is Nothing OrElse disk.DiskFileName = "" Then
                Throw New InvalidOperationException("Export needs a disk file destination with a file name")
            End If
            Dim heading As String = "Export format: " & options.ExportFormatType.ToString
            Dim excel As ExcelDataOnlyFormatOptions = TryCast(options.ExportFormatOptions, ExcelDataOnlyFormatOptions)
            If excel IsNot Nothing Then heading &= vbLf & "Format options: MaintainRelativeObjectPosition=" & excel.MaintainRelativeObjectPosition.ToString
            File.WriteAllText(disk.DiskFileName, Render(heading))
        End Sub

        ''' <summary>
        ''' Appends the rendering, once per copy, to the file named after PrintOptions.PrinterName
        ''' with the extension .txt in the spool folder: the folder named by the environment
        ''' variable AlraTro_PrinterSpool, else Spool under the system temp folder, created when
        ''' missing. An empty printer name gives "Default"; \ / : * ? " &lt; &gt; | and other
        ''' characters not allowed in a file name become "_".
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            RequireLoaded()
            Dim spool As String = Environment.GetEnvironmentVariable("AlraTro_PrinterSpool")
            If String.IsNullOrEmpty(spool) Then spool = Path.Combine(Path.GetTempPath(), "Spool")
            Directory.CreateDirectory(spool)
            Dim printer As String = If(mPrintOptions.PrinterName = "", "Default", mPrintOptions.PrinterName)
            Dim spoolName As String = printer
            For Each c As Char In "\/:*?""<>|".ToCharArray().Concat(Path.GetInvalidFileNameChars())
                spoolName = spoolName.Replace(c, "_"c)
            Next
            Dim job As New StringBuilder
            Dim copy As Integer
            For copy = 1 To nCopies
                job.Append(Render("Printer: " & printer & vbLf & "Copy " & copy.ToString & " of " & nCopies.ToString &
                                  ", collated=" & collated.ToString & ", pages " & startPageN.ToString & " to " & endPageN.ToString))
                job.Append(vbLf)
            Next
            File.AppendAllText(Path.Combine(spool, spoolName & ".txt"), job.ToString)
        End Sub

        Private Sub RequireLoaded()
            If Not mLoaded Then Throw New InvalidOperationException("No report is loaded")
        End Sub

        ''' <summary>
        ''' The plain text rendering that exports, prints and the viewer show.
        ''' </summary>
        Friend Function Render(ByVal heading As String) As String
            Dim sb As New StringBuilder
            sb.Append(heading & vbLf)
            If Not mLoaded Then
                sb.Append("No report is loaded" & vbLf)
                Return sb.ToString
            End If
            sb.Append("Report file: " & mFileName & vbLf)
            If IsRPTR Then sb.Append("Locked report (RPTR)" & vbLf)
            sb.Append("Title: " & mSummaryInfo.ReportTitle & vbLf)
            If mSummaryInfo.ReportSubject <> "" Then sb.Append("Subject: " & mSummaryInfo.ReportSubject & vbLf)
            If mSummaryInfo.ReportAuthor <> "" Then sb.Append("Author: " & mSummaryInfo.ReportAuthor & vbLf)
            If mSummaryInfo.ReportComments <> "" Then sb.Append("Comments: " & mSummaryInfo.ReportComments & vbLf)
            If mSummaryInfo.KeywordsInReport <> "" Then sb.Append("Keywords: " & mSummaryInfo.KeywordsInReport & vbLf)
            If mDataDefinition.RecordSelectionFormula <> "" Then sb.Append("Record selection: " & mDataDefinition.RecordSelectionFormula & vbLf)
            sb.Append("Parameters: " & mDataDefinition.ParameterFields.Count.ToString & vbLf)
            For Each p As ParameterFieldDefinition In mDataDefinition.ParameterFields
                sb.Append("  " & If(p.ReportName = "", "", "[" & p.ReportName & "] ") & p.Name & " = " & ParameterText(p) & vbLf)
            Next
            RenderData(sb, Me, "")
            For Each subreport As ReportDocument In mSubreports
                sb.Append("Subreport: " & subreport.mSubreportName & vbLf)
                RenderData(sb, subreport, "  ")
            Next
            Return sb.ToString
        End Function

        Private Shared Sub RenderData(ByVal sb As StringBuilder, ByVal report As ReportDocument, ByVal indent As String)
            sb.Append(indent & "Tables: " & report.Database.Tables.Count.ToString & vbLf)
            For Each t As Table In report.Database.Tables
                Dim c As ConnectionInfo = t.LogOnInfo.ConnectionInfo
                sb.Append(indent & "  " & t.Name & ": Server=" & c.ServerName & "; Database=" & c.DatabaseName & "; " &
                          If(c.IntegratedSecurity, "Integrated Security", "User=" & c.UserID) & vbLf)
            Next
            sb.Append(indent & "Rows: " & report.mRows.Count.ToString & vbLf)
            For Each r As String() In report.mRows
                sb.Append(indent & "  " & String.Join(" | ", r) & vbLf)
            Next
        End Sub

        ''' <summary>
        ''' The current values of a parameter: discrete values as text, ranges as "start to end",
        ''' several values separated by "; ".
        ''' </summary>
        Friend Shared Function ParameterText(ByVal p As ParameterFieldDefinition) As String
            If p.CurrentValues.Count = 0 Then Return "(no value)"
            Dim parts As New List(Of String)
            For Each v As ParameterValue In p.CurrentValues
                If TypeOf v Is ParameterRangeValue Then
                    Dim r As ParameterRangeValue = DirectCast(v, ParameterRangeValue)
                    parts.Add(ValueText(r.StartValue, p.ParameterValueKind) & " to " & ValueText(r.EndValue, p.ParameterValueKind))
                Else
                    parts.Add(ValueText(DirectCast(v, ParameterDiscreteValue).Value, p.ParameterValueKind))
                End If
            Next
            Return String.Join("; ", parts)
        End Function

        Private Shared Function ValueText(ByVal value As Object, ByVal kind As ParameterValueKind) As String
            If value Is Nothing Then Return ""
            If TypeOf value Is Date Then
                If kind = ParameterValueKind.DateParameter Then Return CDate(value).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            End If
            Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class Rows
        Private ReadOnly mCount As Integer

        Friend Sub New(ByVal count As Integer)
            mCount = count
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mCount
            End Get
        End Property
    End Class

    Public Class SummaryInfo
        Public Property ReportTitle As String = ""
        Public Property ReportSubject As String = ""
        Public Property ReportAuthor As String = ""
        Public Property ReportComments As String = ""
        Public Property KeywordsInReport As String = ""
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Inherits System.Collections.ObjectModel.Collection(Of Table)
    End Class

    ''' <summary>
    ''' A table of a report. LogOnInfo hands out a copy; edits to it count only once they are
    ''' given back through ApplyLogOnInfo.
    ''' </summary>
    Public Class Table
        Private ReadOnly mName As String
        Private mLogOnInfo As New TableLogOnInfo

        Friend Sub New(ByVal name As String, ByVal server As String, ByVal databaseName As String, ByVal user As String)
            mName = name
            mLogOnInfo.ConnectionInfo.ServerName = server
            mLogOnInfo.ConnectionInfo.DatabaseName = databaseName
            mLogOnInfo.ConnectionInfo.UserID = user
            mLogOnInfo.ConnectionInfo.IntegratedSecurity = (user = "")
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property LogOnInfo As TableLogOnInfo
            Get
                Return mLogOnInfo.Copy()
            End Get
        End Property

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            mLogOnInfo = logOnInfo.Copy()
        End Sub
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
        Public Property RecordSelectionFormula As String = ""
    End Class

    ''' <summary>
    ''' The parameters of a report, by position or by name (name matched without regard to case).
    ''' The main report lists its subreports' parameters too, with their ReportName set.
    ''' </summary>
    Public Class ParameterFieldDefinitions
        Inherits System.Collections.ObjectModel.Collection(Of ParameterFieldDefinition)

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                For Each p As ParameterFieldDefinition In Me
                    If String.Equals(p.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return p
                Next
                Throw New ArgumentException("No parameter named " & fieldName, "fieldName")
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Private ReadOnly mName As String
        Private ReadOnly mReportName As String
        Private ReadOnly mValueKind As ParameterValueKind
        Private ReadOnly mRangeKind As DiscreteOrRangeKind
        Private ReadOnly mMultiple As Boolean
        Private ReadOnly mDefaultValues As New ParameterValues
        Private mCurrentValues As New ParameterValues

        Friend Sub New(ByVal name As String, ByVal reportName As String, ByVal valueKind As ParameterValueKind, ByVal rangeKind As DiscreteOrRangeKind, ByVal multiple As Boolean)
            mName = name
            mReportName = reportName
            mValueKind = valueKind
            mRangeKind = rangeKind
            mMultiple = multiple
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property ParameterFieldName As String
            Get
                Return mName
            End Get
        End Property

        ''' <summary>
        ''' "" for a parameter of the main report, else the name of its subreport.
        ''' </summary>
        Public ReadOnly Property ReportName As String
            Get
                Return mReportName
            End Get
        End Property

        Public ReadOnly Property ParameterValueKind As ParameterValueKind
            Get
                Return mValueKind
            End Get
        End Property

        Public ReadOnly Property DiscreteOrRangeKind As DiscreteOrRangeKind
            Get
                Return mRangeKind
            End Get
        End Property

        Public ReadOnly Property EnableAllowMultipleValue As Boolean
            Get
                Return mMultiple
            End Get
        End Property

        Public ReadOnly Property DefaultValues As ParameterValues
            Get
                Return mDefaultValues
            End Get
        End Property

        Public ReadOnly Property CurrentValues As ParameterValues
            Get
                Return mCurrentValues
            End Get
        End Property

        ''' <summary>
        ''' The parameter takes a copy of the given values as its current values, so later edits
        ''' of the caller's collection do not reach it.
        ''' </summary>
        Public Sub ApplyCurrentValues(ByVal values As ParameterValues)
            Dim applied As New ParameterValues
            For Each v As ParameterValue In values
                applied.Add(v)
            Next
            mCurrentValues = applied
        End Sub
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections
    End Class

    Public Class Sections
        Inherits System.Collections.ObjectModel.Collection(Of Section)
    End Class

    Public Class Section
        Public ReadOnly Property ReportObjects As New ReportObjects
    End Class

    Public Class ReportObjects
        Inherits System.Collections.ObjectModel.Collection(Of ReportObject)
    End Class

    Public MustInherit Class ReportObject
        Public MustOverride ReadOnly Property Kind As ReportObjectKind
    End Class

    Public Class SubreportObject
        Inherits ReportObject
        Private ReadOnly mParent As ReportDocument
        Private ReadOnly mSubreportName As String

        Friend Sub New(ByVal parent As ReportDocument, ByVal subreportName As String)
            mParent = parent
            mSubreportName = subreportName
        End Sub

        Public Overrides ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.SubreportObject
            End Get
        End Property

        Public ReadOnly Property SubreportName As String
            Get
                Return mSubreportName
            End Get
        End Property

        ''' <summary>
        ''' The subreport of the loaded report with that name; the same document each time, so
        ''' logons applied to its tables stay.
        ''' </summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            For Each subreport As ReportDocument In mParent.mSubreports
                If String.Equals(subreport.mSubreportName, subreportName, StringComparison.OrdinalIgnoreCase) Then Return subreport
            Next
            Throw New ArgumentException("No subreport named " & subreportName, "subreportName")
        End Function
    End Class

End Namespace
