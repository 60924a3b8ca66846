Imports System.IO
Imports System.Text



Namespace AlraTro
    ''' <summary>
    ''' Each CrLf-separated line of a calendar file becomes one date. DateSerial(1500, 1, 1) marks a
    ''' line that gave no date.
    ''' </summary>
    Public Class clsCustomCalendar
        '------ Custom Calendar Declarations
        Dim sCustom() As String
        Dim dtList() As Date
        Dim sFile As String

        '------ Core Functions for validation and calculating dates Next Custom Date in File
        Private Function CalcDateField(ByVal sField As String, ByVal sDay As String, ByVal iOffset As Integer, ByVal dtNow As Date) As String
            ' Expects text like "monday 09:30": the day name, one separator, a two-digit hour, a
            ' colon at day length + 3, then two-digit minutes. A day name without that much text
            ' after it is taken as one with no time.
            Dim dtWk As Date, dtResult As Date
            Dim iHr As Integer
            Dim iMins As Integer
            Dim sTime As String
            Dim iPos As Integer
            Dim sCheck As String = LCase(sField)

            ' Determine Next Weekday (Highest Day + 1)
            dtWk = dtNow.AddDays(-dtNow.DayOfWeek - 1)
            ' Drops the time of day so that only the hour and minutes from the text are added.
            dtWk = DateSerial(dtWk.Year, dtWk.Month, dtWk.Day)
            '1. Find Day String Position
            iPos = sCheck.IndexOf(sDay)
            If iPos < 0 Then Return sCheck

            '2. Calculate Time at :03:00
            If sCheck.Length >= iPos + sDay.Length + 6 AndAlso sCheck.Substring(iPos + sDay.Length + 3, 1) = ":" Then
                sTime = sCheck.Substring(iPos + sDay.Length + 1, 2)
                If IsNumeric(sTime) Then iHr = CInt(sTime) Else iHr = 0
                sTime = sCheck.Substring(iPos + sDay.Length + 4, 2)
                If IsNumeric(sTime) Then iMins = CInt(sTime) Else iMins = 0
                'add hours and minutes to
                dtResult = dtWk.AddHours(iHr)
                dtResult = dtResult.AddMinutes(iMins)

                'add offset to get next weekday
                dtResult = dtResult.AddDays(iOffset)
                'add a full week if past todays date
                If dtResult <= dtNow Then dtResult = dtResult.AddDays(7)

                'Reset date and time to enable parsing of String Leading Zero first
                sCheck = sCheck.Substring(0, iPos) _
                       & InternalDateFormat(dtResult) _
                       & sCheck.Substring(iPos + sDay.Length)
            Else
                ' A matched day name with no time yields "", which later weekday calls pass
                ' through and which ends as the 1500 marker.
                Return ""
            End If
            Return sCheck
        End Function
        Private Function CalcDateFromToday(ByVal sField As String, ByVal sDay As String, ByVal iOffset As Integer, ByVal dtNow As Date) As String
            Dim dtResult As Date
            Dim iPos As Integer
            Dim sCheck As String = LCase(sField)

            ' InStr counts from 1, so 0 means the text is missing and the field comes back
            ' unchanged.
            iPos = InStr(sCheck, sDay)
            ''1. Find Day String Position
            If iPos > 0 Then
                dtResult = dtNow.AddDays(iOffset)
                'add another full week if the customdate is in the past
                If dtResult < dtNow Then dtResult = dtResult.AddDays(7)
                sCheck = Left(sCheck, (iPos - 1)) _
                       & InternalDateFormat(dtResult) _
                       & Mid(sCheck, iPos + Len(sDay))
            End If
            Return sCheck
        End Function
        'used to test if a minicalendar strings value can be converted to Date
        Public Function CheckDateField(ByVal sDate As String, ByVal dtNow As DateTime) As Date
            Dim sCheck As String, dtResult As Date
            Dim BC As clsBusinessCalendar
            Dim iPos As Integer
            ' Transform the String to Lower case and check for no jobfound condition
            sCheck = sDate.ToLower.Trim
            ' A blank line gives the 1500 marker instead of failing.
            If sCheck = "" Then Return DateSerial(1500, 1, 1)

            sCheck = CalcDateField(sCheck, "sunday", 1, dtNow)
            sCheck = CalcDateField(sCheck, "monday", 2, dtNow)
            sCheck = CalcDateField(sCheck, "tuesday", 3, dtNow)
            sCheck = CalcDateField(sCheck, "wednesday", 4, dtNow)
            sCheck = CalcDateField(sCheck, "thursday", 5, dtNow)
            sCheck = CalcDateField(sCheck, "friday", 6, dtNow)
            sCheck = CalcDateField(sCheck, "saturday", 0, dtNow)

            'Test if a the field contains a valid expression for today
            sCheck = CalcDateFromToday(sCheck, "today", 0, dtNow)
            sCheck = CalcDateFromToday(sCheck, "tomorrow", 1, dtNow)

            iPos = sCheck.IndexOf("workday")
            ' The business calendar file is read only when an entry mentions workday. The next
            ' business day is passed in as "now" with offset 0.
            If iPos >= 0 Then
                BC = New clsBusinessCalendar
                BC.LoadDoc(SharedFolder() & "businesscalendar.xml", "BusinessCalendarDoc")
                sCheck = CalcDateFromToday(sCheck, "workday", 0, BC.GetNextBusDay(dtNow, 1))
            End If

            'test if the string is convertable to date
            If IsDate(sCheck) Then
                dtResult = sCheck
                Return dtResult
            End If
            Return DateSerial(1500, 1, 1)
        End Function

        Public Function NextCustomDate(ByVal dtVal As Date, ByVal sCustomFile As String) As Date
            Dim iElement As Integer
            Dim s As New System.Text.StringBuilder
            NextCustomDate = DateSerial(1500, 1, 1)
            s.Append(Now.ToString("dd-MMM-yyyy") & " Trace of next CustomDate" & ControlChars.CrLf _
                                                 & "Using Custom Calendar File=" & sCustomFile & ControlChars.CrLf _
                                                 & "For the next custom date after " & dtVal.ToString("dd-MMM-yyyy HH:mm"))
            System.IO.File.WriteAllText(SharedFolder() & "NextCustomDate.txt", s.ToString)
            ' The trace file is rewritten at each stage, so a run that stops part-way still leaves
            ' its progress on disk.
            If sCustomFile = "" Then Exit Function
            ' Setup the Calendar file parameters
            If InStr(sCustomFile, "\") = 0 Then
                sCustomFile = SharedFolder() & "List\" & sCustomFile
            End If
            If System.IO.File.Exists(sCustomFile) = False Then Exit Function

            ' load file and vars
            LoadCustomCalendarfile(sCustomFile)

            s.Append("File Loaded=" & sCustomFile & ControlChars.CrLf)

            ' return the list of the next dates calculated
            s.Append(CustomCalendarValueList(Now, sCustomFile) & ControlChars.CrLf)
            For iElement = 0 To UBound(dtList)
                s.Append("Item " & iElement.ToString & "=" & dtList(iElement).ToString("dd-MMM-yyyy"))
            Next iElement
            System.IO.File.WriteAllText(SharedFolder() & "NextCustomDate.txt", s.ToString)


            ' dtList is sorted, so the first date after dtVal is the nearest one. The 1500 markers
            ' sort first and never match a later dtVal.
            For iElement = 0 To UBound(dtList)
                If dtList(iElement) > dtVal Then
                    s.Append("Returning Item=" & iElement.ToString & "=" & dtList(iElement).ToString("dd-MMM-yyyy HH:mm"))
                    System.IO.File.WriteAllText(SharedFolder() & "NextCustomDate.txt", s.ToString)
                    Return dtList(iElement)
                End If
            Next iElement
            s.Append("Returning End of Custom Control List")
            System.IO.File.WriteAllText(SharedFolder() & "NextCustomDate.txt", s.ToString)
            Return DateSerial(1500, 1, 1)
        End Function

        Public Sub LoadCustomCalendarfile(ByVal sCustomFile As String)
            Dim objReader As StreamReader
            Dim dtResult As Date
            Dim iElement As Integer
            If sCustomFile = "" Then Return
            If System.IO.File.Exists(sCustomFile) = False Then Return
            '----------- Open and parse a custom calendar schedule file item
            ' Until the file is read, the list is one marker, not an earlier file's dates.
            dtList = New Date() {DateSerial(1500, 1, 1)}
            Try
                objReader = New System.IO.StreamReader(sCustomFile)
                sFile = objReader.ReadToEnd()
                objReader.Close()
                ' Lines split only on CrLf, so a file with bare LF line ends becomes one entry. A
                ' trailing CrLf adds a blank entry that becomes a marker.
                sCustom = Split(sFile, ControlChars.CrLf)
                ReDim dtList(UBound(sCustom))
                For iElement = 0 To UBound(sCustom)
                    dtList(iElement) = DateSerial(1500, 1, 1)
                    'first test if a fixed string is contained in sCustom(iElement)
                    If IsDate(sCustom(iElement)) And sCustom(iElement).IndexOf("day ") = -1 Then
                        dtResult = sCustom(iElement)
                        dtList(iElement) = dtResult
                    Else
                        dtResult = CheckDateField(sCustom(iElement), Now)
                        dtList(iElement) = dtResult
                    End If
                Next iElement
                Array.Sort(dtList)
            Catch ex1 As System.Exception
                ' Any failure is logged and swallowed. dtList keeps what was built up to that point,
                ' sorted.
                SaveWebPage("Error-ReportNextRun", "Error Trace File - Report Next Run", ex1.Message & "<br>" & ex1.StackTrace, False)
                Array.Sort(dtList)
            End Try
            Return

        End Sub

        '---------------- Return Custom Calendar as String for Debugging
        Public Function CustomCalendarValueList(ByVal StartValue As Date, ByVal sCustomFile As String) As String
            Dim sResult As New StringBuilder()
            Dim iItem As Integer
            If sCustomFile = "" Then
                Return ""
            End If

            LoadCustomCalendarfile(sCustomFile)
            ' Shows at most the first seven entries, and the Year > 2000 test hides markers.
            ' Because the markers sort first, fewer than seven dates may appear.
            For iItem = 0 To Math.Min(6, UBound(dtList))
                If dtList(iItem).Year > 2000 Then
                    sResult.Append(ControlChars.CrLf & dtList(iItem).ToString("dd-MMM-yyyy HH:mm"))
                End If
            Next iItem
            Return sResult.ToString
        End Function

    End Class
End Namespace
