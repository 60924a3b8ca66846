' Stand-in for the Crystal Reports runtime, not the real one: reads the stand-in's report file.
'
' A report file is plain text (extension .rpt; .rptr marks a locked report), one entry a line:
'
'   Title: Monthly Sales             summary info, read back through ReportDocument.SummaryInfo
'   Subject: ...                       (ReportTitle, ReportSubject, ReportAuthor,
'   Author: ...                         ReportComments, KeywordsInReport)
'   Comments: ...
'   Keywords: ...
'   RecordSelection: {Orders.Region} = {?Region}     DataDefinition.RecordSelectionFormula
'   SavedData: Yes                     the report was saved with data (HasSavedData); default No
'   Parameter: Name|Kind|Discrete or Range|default1;default2|Multiple
'              Kind is String, Number, Date, DateTime or Boolean; the defaults (may be empty) are
'              written as Number 12.5, Date 2024-01-31, DateTime 2024-01-31 08:00:00, Boolean
'              True/False; a range default is start..end; the last field is optional and
'              "Multiple" allows several values
'   Table: Name|Server|Database|User   a table with its connection; an empty User means
'                                      integrated security; no password is stored
'   Row: value|value|...               a data row
'   Subreport: Name                    starts a subreport: the Table, Parameter and Row lines
'                                      after it belong to it, up to the next Subreport line
'
' Blank lines and lines starting with # are skipped. Any other line, a wrong number of fields, an
' unknown kind or a default that does not fit its kind makes the file malformed, as does a file
' with no entries: Load then throws InvalidDataException naming the line.

Imports System.IO
Imports System.Globalization
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Friend NotInheritable Class ReportFile

        Private Sub New()
        End Sub

        Friend Shared Sub Read(ByVal path As String, ByVal report As ReportDocument)
            If Not File.Exists(path) Then Throw New FileNotFoundException("Report file not found: " & path, path)
            Dim current As ReportDocument = report
            Dim section As New Section
            Dim entries As Integer = 0
            Dim lineNo As Integer = 0
            report.mFileName = path
            report.ReportDefinition.Sections.Add(section)
            For Each rawLine As String In File.ReadAllLines(path)
                lineNo += 1
                Dim line As String = rawLine.Trim
                If line = "" OrElse line.StartsWith("#") Then Continue For
                Dim colon As Integer = line.IndexOf(":"c)
                If colon <= 0 Then Throw Malformed(path, lineNo, "expected 'Key: value'")
                Dim value As String = line.Substring(colon + 1).Trim
                Dim fields() As String = value.Split("|"c)
                entries += 1
                Select Case line.Substring(0, colon).Trim.ToLowerInvariant
                    Case "title" : report.SummaryInfo.ReportTitle = value
                    Case "subject" : report.SummaryInfo.ReportSubject = value
                    Case "author" : report.SummaryInfo.ReportAuthor = value
                    Case "comments" : report.SummaryInfo.ReportComments = value
                    Case "keywords" : report.SummaryInfo.KeywordsInReport = value
                    Case "recordselection" : report.DataDefinition.RecordSelectionFormula = value
                    Case "saveddata"
                        If value.ToLowerInvariant <> "yes" AndAlso value.ToLowerInvariant <> "no" Then Throw Malformed(path, lineNo, "SavedData is Yes or No")
                        report.mHasSavedData = (value.ToLowerInvariant = "yes")
                    Case "table"
                        If fields.Length <> 4 OrElse fields(0).Trim = "" Then Throw Malformed(path, lineNo, "Table: Name|Server|Database|User")
                        current.Database.Tables.Add(New Table(fields(0).Trim, fields(1).Trim, fields(2).Trim, fields(3).Trim))
                    Case "parameter"
                        Dim p As ParameterFieldDefinition = ReadParameter(fields, current.mSubreportName, path, lineNo)
                        report.DataDefinition.ParameterFields.Add(p)
                        If current IsNot report Then current.DataDefinition.ParameterFields.Add(p)
                    Case "row"
                        current.mRows.Add(fields)
                    Case "subreport"
                        If value = "" Then Throw Malformed(path, lineNo, "Subreport: Name")
                        current = New ReportDocument
                        current.mLoaded = True
                        current.mFileName = path
                        current.mSubreportName = value
                        report.mSubreports.Add(current)
                        section.ReportObjects.Add(New SubreportObject(report, value))
                    Case Else
                        Throw Malformed(path, lineNo, "unknown entry")
                End Select
            Next
            If entries = 0 Then Throw Malformed(path, lineNo, "no report entries")
            report.mLoaded = True
        End Sub

        Private Shared Function ReadParameter(ByVal fields() As String, ByVal reportName As String, ByVal path As String, ByVal lineNo As Integer) As ParameterFieldDefinition
            If fields.Length < 3 OrElse fields.Length > 5 OrElse fields(0).Trim = "" Then Throw Malformed(path, lineNo, "Parameter: Name|Kind|Discrete or Range|defaults|Multiple")
            Dim kind As ParameterValueKind
            Select Case fields(1).Trim.ToLowerInvariant
                Case "string" : kind = ParameterValueKind.StringParameter
                Case "number" : kind = ParameterValueKind.NumberParameter
                Case "date" : kind = ParameterValueKind.DateParameter
                Case "datetime" : kind = ParameterValueKind.DateTimeParameter
                Case "boolean" : kind = ParameterValueKind.BooleanParameter
                Case Else : Throw Malformed(path, lineNo, "unknown parameter kind " & fields(1))
            End Select
            Dim rangeKind As DiscreteOrRangeKind
            Select Case fields(2).Trim.ToLowerInvariant
                Case "discrete" : rangeKind = DiscreteOrRangeKind.DiscreteValue
                Case "range" : rangeKind = DiscreteOrRangeKind.RangeValue
                Case Else : Throw Malformed(path, lineNo, "Discrete or Range expected, found " & fields(2))
            End Select
            Dim multiple As Boolean = False
            If fields.Length = 5 Then
                If fields(4).Trim.ToLowerInvariant = "multiple" Then
                    multiple = True
                ElseIf fields(4).Trim <> "" Then
                    Throw Malformed(path, lineNo, "Multiple or nothing expected, found " & fields(4))
                End If
            End If
            Dim p As New ParameterFieldDefinition(fields(0).Trim, reportName, kind, rangeKind, multiple)
            If fields.Length >= 4 AndAlso fields(3).Trim <> "" Then
                Try
                    For Each d As String In fields(3).Split(";"c)
                        Dim ends() As String = d.Split(New String() {".."}, StringSplitOptions.None)
                        If rangeKind = DiscreteOrRangeKind.RangeValue AndAlso ends.Length = 2 Then
                            Dim r As New ParameterRangeValue
                            r.StartValue = ReadValue(ends(0).Trim, kind)
                            r.EndValue = ReadValue(ends(1).Trim, kind)
                            p.DefaultValues.Add(r)
                        Else
                            Dim v As New ParameterDiscreteValue
                            v.Value = ReadValue(d.Trim, kind)
                            p.DefaultValues.Add(v)
                        End If
                    Next
                Catch ex As FormatException
                    Throw Malformed(path, lineNo, "default value does not fit " & fields(1).Trim & ": " & ex.Message)
                End Try
            End If
            Return p
        End Function

        Private Shared Function ReadValue(ByVal text As String, ByVal kind As ParameterValueKind) As Object
            Select Case kind
                Case ParameterValueKind.NumberParameter : Return Double.Parse(text, NumberStyles.Float, CultureInfo.InvariantCulture)
                Case ParameterValueKind.DateParameter : Return Date.ParseExact(text, "yyyy-MM-dd", CultureInfo.InvariantCulture)
                Case ParameterValueKind.DateTimeParameter : Return Date.ParseExact(text, "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                Case ParameterValueKind.BooleanParameter : Return Boolean.Parse(text)
                Case Else : Return text
            End Select
        End Function

        Private Shared Function Malformed(ByVal path As String, ByVal lineNo As Integer, ByVal reason As String) As Exception
            Return New InvalidDataException("Not a valid report file: " & path & ", line " & lineNo.ToString & ": " & reason)
        End Function

    End Class

End Namespace
