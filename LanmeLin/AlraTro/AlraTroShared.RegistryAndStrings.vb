' Keeps per-user settings in the registry under HKEY_CURRENT_USER\Software\AlraTro and the
' application name, and keeps a marker file in the shared folder naming the batch item being
' processed. The string helpers escape text for XML with CheckXML and undo it with
' ConvertXMLValue, and they validate, parse and format the internal date strings, which run year,
' month, day and optional time, as in "2024/03/05 14:30:00". The scheduling helpers turn a weekday
' or day-of-month mask into the next run time after a given moment, and return 1 January 1500 when
' the mask is empty. Date-field tokens such as "Today-3" are built by BuildDateField and split
' back by GetDateField and GetDateAdj.
#Region "Imports"
Imports System.IO
Imports Microsoft.Win32
Imports System.Text
Imports Ionic.Zip
Imports System.Net.Mail

#End Region

Namespace AlraTro
    Partial Public Class AlraTroShared

#Region "Registry Functions"

        ''' <summary>
        ''' Keeps at most one "CurrentBurst" marker file in the shared folder: every old marker is
        ''' deleted, then a new one is written unless Id is empty. Passing "" therefore clears the
        ''' marker. Errors are written to the event log, not thrown.
        ''' </summary>
        Public Shared Sub SetBatch(ByVal Id As String, Optional ByVal myItem As String = "")

            Try

                ' The pattern matches any file whose name starts with "CurrentBurst", whatever
                ' item suffix an earlier call gave it.
                Dim myFiles() As String = Directory.GetFiles(SharedFolder(), "CurrentBurst*.*")

                If myFiles.Length > 0 Then
                    For Each name As String In myFiles
                        File.Delete(name)
                    Next name
                End If

                If Id = "" Then
                    Return
                End If

                ' The file name carries the Id and item, for example "CurrentBurst 42.7", and its
                ' text repeats them with a "dd-MMM-yyyy HH:mm" timestamp.
                File.WriteAllText(SharedFolder() & "CurrentBurst " & Id & "." & myItem, Now.ToString("dd-MMM-yyyy HH:mm") & " Currently Processing Burst  " & Id & " item " & myItem)
            Catch ex As Exception
                WriteEventError("AlraTro Common", "Error durring Processing of item " & Id & "; " & ex.Message)

            End Try

        End Sub

        ''' <summary>
        ''' The key is opened read-only. When the key or the value is missing, oKey or its value is
        ''' Nothing, and the resulting exception is caught, so the caller gets "".
        ''' </summary>
        Public Shared Function GetUserReg(ByVal sKey As String, ByVal sName As String) As String
            Dim oKey As RegistryKey = Registry.CurrentUser.OpenSubKey(sKey, False)
            Try
                Return oKey.GetValue(sName).ToString
            Catch
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Opens the key for writing and creates it when it does not exist yet, so the first save
        ''' of a setting also creates its key path.
        ''' </summary>
        Public Shared Sub SetUserReg(ByVal sKey As String, ByVal sName As String, ByVal sVal As String)

            Dim oKey As RegistryKey = Registry.CurrentUser.OpenSubKey(sKey, True)

            If oKey Is Nothing Then
                oKey = Registry.CurrentUser.CreateSubKey(sKey)
            End If
            oKey.SetValue(sName, sVal)

        End Sub

        ''' <summary>
        ''' Registry.SetValue creates the Node key under the application's key if it is missing, and
        ''' stores the value as a registry string.
        ''' </summary>
        Public Shared Sub SaveReg(ByVal Node As String, ByVal Key As String, ByVal sValue As String)
            Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\AlraTro\" & ApplicationName() & "\" & Node, Key, sValue, RegistryValueKind.String)
        End Sub

        Public Shared Function GetReg(ByVal Node As String, ByVal Key As String, ByVal sDefault As String) As String
            Try
                ' sDefault is returned when the value name or its key is absent. Any exception is
                ' logged and "" is returned.
                Return (If(Registry.GetValue("HKEY_CURRENT_USER\Software\AlraTro\" & ApplicationName() & "\" & Node, Key, sDefault), sDefault)).ToString
            Catch ex As Exception
                WriteEventError(ApplicationName(), "Error Retrieving from Node='" & "HKEY_CURRENTUSER\Software\AlraTro\" & _
                                ApplicationName() & "\" & Node & "', Key=" & Key)
            End Try
            ' Reached only after an exception has been logged.
            Return ""
        End Function

#End Region

#Region "String Functions"

        ''' <summary>
        ''' Stores the text in the shared TraceCommon field, so the value is visible to every caller
        ''' in the process.
        ''' </summary>
        Public Shared Sub SetTraceCommon(ByVal TraceString As String)
            AlraTroShared.TraceCommon = TraceString
        End Sub

        ''' <summary>
        ''' Removes at most one double quote from each end, checked separately. """abc""" gives abc,
        ''' and a lone quote character gives "".
        ''' </summary>
        Public Shared Function StripQuotes(ByVal s As String) As String
            Dim ss As String = s
            If Left(ss, 1) = """" Then
                ss = Mid(ss, 2)
            End If
            If Right(ss, 1) = """" Then
                ss = Left(ss, Len(ss) - 1)
            End If
            Return ss
        End Function

        ''' <summary>
        ''' Produces text that can be placed inside an XML element or attribute. Named entities
        ''' cover the five XML special characters, CR LF pairs become numeric references, and
        ''' characters above 126 become four-digit numeric references. ConvertXMLValue reverses all
        ''' of this.
        ''' </summary>
        Public Shared Function CheckXML(ByVal sVal As String) As String
            Dim I As Integer
            Dim ascval As Integer
            Dim sLen As Integer

            'Search for special characters and substitute
            Dim sStr As String = sVal

            ' The ampersand is escaped first. Escaping it after the other entities would turn
            ' "&lt;" into "&amp;lt;". For example, "a<b & c" becomes "a&lt;b &amp; c".
            If sStr.IndexOf("&") >= 0 Then
                sStr = sStr.Replace("&", "&amp;")
            End If
            ' Only the CR LF pair is converted, so a lone CR or LF passes through. Because this
            ' runs after the "&" step, the ampersands of the inserted references are not escaped
            ' again.
            If sStr.IndexOf(vbCrLf) >= 0 Then
                sStr = sStr.Replace(vbCrLf, "&#0013;&#0010;")
            End If
            If sStr.IndexOf(">") >= 0 Then
                sStr = sStr.Replace(">", "&gt;")
            End If
            If sStr.IndexOf("<") >= 0 Then
                sStr = sStr.Replace("<", "&lt;")
            End If
            If sStr.IndexOf("'") >= 0 Then
                sStr = sStr.Replace("'", "&apos;")
            End If
            If sStr.IndexOf("""") >= 0 Then
                sStr = sStr.Replace("""", "&quot;")
            End If

            'search for special characters outside the normal range
            sLen = Len(sStr)

            I = 1
            While I <= sLen
                ascval = Asc(Mid(sStr, I, 1))
                ' Characters with an Asc value above 126 become a four-digit numeric reference, so
                ' 233 gives "&#0233;". The inserted characters are all below 127, so re-measuring
                ' the length and stepping on by one scans past them without change.
                If ascval > 126 Then
                    sStr = Left(sStr, I - 1) & "&#" & Format(ascval, "0000") & ";" & _
                           Mid(sStr, I + 1)
                    sLen = Len(sStr)
                End If
                I = I + 1
            End While
            Return (sStr)
        End Function

        ''' <summary>
        ''' Reverses CheckXML. It also turns the "[[--CRLF--]]" marker into a line break.
        ''' </summary>
        Public Shared Function ConvertXMLValue(ByVal sSource As String) As String
            Dim sTarget As String = sSource
            Dim iStart As Integer
            Dim iEnd As Integer
            If sTarget.IndexOf("[[--CRLF--]]") >= 0 Then
                sTarget = sTarget.Replace("[[--CRLF--]]", vbCrLf)
            End If

            If sTarget.IndexOf("&#0013;&#0010;") >= 0 Then
                sTarget = sTarget.Replace("&#0013;&#0010;", vbCrLf)
            End If

            ' Each "&#digits;" reference is replaced by Chr of its number, the counterpart of the
            ' Asc used by CheckXML, so "&#0233;" gives back Chr(233). The search restarts from the
            ' start of the string after each replacement.
            iStart = sTarget.IndexOf("&#")
            While iStart >= 0
                iEnd = sTarget.IndexOf(";", iStart)
                If iEnd > 0 Then
                    ' Text between "&#" and ";" that is not an integer makes CInt throw, and
                    ' nothing here catches it.
                    sTarget = sTarget.Substring(0, iStart) & Chr(CInt(sTarget.Substring(iStart + 2, iEnd - iStart - 2))) & _
                    sTarget.Substring(iEnd + 1)
                Else
                    ' With no ";" left, no later reference can end either.
                    Exit While
                End If
                iStart = sTarget.IndexOf("&#")
            End While
            If sTarget.IndexOf("&gt;") >= 0 Then
                sTarget = sTarget.Replace("&gt;", ">")
            End If
            If sTarget.IndexOf("&lt;") >= 0 Then
                sTarget = sTarget.Replace("&lt;", "<")
            End If
            If sTarget.IndexOf("&apos;") >= 0 Then
                sTarget = sTarget.Replace("&apos;", "'")
            End If
            If sTarget.IndexOf("&quot;") >= 0 Then
                sTarget = sTarget.Replace("&quot;", """")
            End If
            ' "&amp;" is decoded last so that an escaped entity such as "&amp;lt;" comes back as
            ' the text "&lt;" rather than "<".
            If sTarget.IndexOf("&amp;") >= 0 Then
                sTarget = sTarget.Replace("&amp;", "&")
            End If
            Return (sTarget)
        End Function

        ''' <summary>
        ''' sFor is a ";"-separated list, and the result is True when any entry occurs in sSearch,
        ''' matching case. For example, "ERR;WARN" matches "WARN: disk low".
        ''' </summary>
        Public Shared Function SearchString(ByVal sSearch As String, ByVal sFor As String) As Boolean
            Dim I As Integer
            If sSearch = "" Or sFor = "" Then
                Return (False)
            End If

            Dim sSearchArr() As String = Split(sFor, ";")

            For I = 0 To UBound(sSearchArr)
                ' An empty entry, such as the one left by a trailing ";" in "ERR;", matches any
                ' non-empty sSearch, because IndexOf("") is 0.
                If sSearch.IndexOf(sSearchArr(I)) >= 0 Then
                    Return True
                End If
            Next

            Return False

        End Function

        ''' <summary>
        ''' Accepts the internal date layout with "/", "-" or "." as separators. Only the first ten
        ''' characters are checked, so a string with a time after the date also passes.
        ''' </summary>
        Public Shared Function IsInternalDateFormat(ByVal s As String) As Boolean
            Dim Temp As String = s.Replace("-", "/").Replace(".", "/")
            Dim MyDate As Integer
            If Temp.Length < 10 Then
                Return False
            End If
            If Temp.Substring(4, 1) <> "/" Or Temp.Substring(7, 1) <> "/" Then
                Return False
            End If
            MyDate = ExtractDigits(Temp, 0, 4)
            If MyDate = 0 Then
                Return False
            End If
            MyDate = ExtractDigits(Temp, 5, 2)
            If MyDate < 1 Or MyDate > 12 Then
                Return False
            End If
            ' The day is checked only against 1 to 31, not against the month's length. DateSerial
            ' in DateExtract then carries an extra day into the next month, so "2023/02/30"
            ' becomes 2 March.
            MyDate = ExtractDigits(Temp, 8, 2)
            If MyDate < 1 Or MyDate > 31 Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' Requires a valid date, a space at position 10, and HH:mm with hour 0 to 23 and minute 0
        ''' to 59. For example, "2024-03-05 14:30" passes.
        ''' </summary>
        Public Shared Function IsInternalDateTimeFormat(ByVal s As String) As Boolean
            Dim Temp As String = s.Replace("-", "/").Replace(".", "/")
            Dim MyTime As Integer
            If Temp.Length < 16 Then
                Return False
            End If
            If Not IsInternalDateFormat(Temp) Then
                Return False
            End If
            If Temp.Substring(10, 1) <> " " Or Temp.Substring(13, 1) <> ":" Then
                Return False
            End If
            MyTime = ExtractDigits(Temp, 11, 2)
            If MyTime < 0 Or MyTime > 23 Then
                Return False
            End If
            MyTime = ExtractDigits(Temp, 14, 2)
            If MyTime < 0 Or MyTime > 59 Then
                Return False
            End If
            ' Seconds are checked only when the string is exactly 19 characters long.
            If Temp.Length = 19 Then
                If Temp.Substring(16, 1) <> ":" Then
                    Return False
                End If
                MyTime = ExtractDigits(Temp, 17, 2)
                If MyTime < 0 Or MyTime > 59 Then
                    Return False
                End If
            End If
            Return True
        End Function

        Public Shared Function InternalDateFormat(ByVal dtVal As Date) As String
            Return dtVal.ToString("yyyy/MM/dd")
        End Function

        ''' <summary>
        ''' Performs no validation, and a part that is short or not numeric reads as 0. Callers
        ''' check IsInternalDateFormat first.
        ''' </summary>
        Public Shared Function DateExtract(ByVal sVal As String) As Date
            Dim myYear As Integer
            Dim myMonth As Integer
            Dim myDay As Integer

            myYear = ExtractDigits(sVal, 0, 4)
            myMonth = ExtractDigits(sVal, 5, 2)
            myDay = ExtractDigits(sVal, 8, 2)
            Return (DateSerial(myYear, myMonth, myDay))
        End Function

        ''' <summary>
        ''' Date-only strings and strings in any other layout return False. Only a valid date-time
        ''' strictly before Now returns True.
        ''' </summary>
        Public Shared Function IsPastDateTime(ByVal StringDate As String) As Boolean
            Dim DateVal As Date
            If StringDate = "" Then Return False
            If IsInternalDateTimeFormat(StringDate) Then
                DateVal = DateTimeExtract(StringDate)
                If DateVal < Now() Then
                    Return True
                End If
            End If
            Return False
        End Function

        Public Shared Function InternalDateTimeFormat(ByVal dtVal As Date) As String
            Return dtVal.ToString("yyyy/MM/dd HH:mm:ss")
        End Function

        Public Shared Function DateTimeExtract(ByVal sVal As String) As Date
            Dim myYear As Integer
            Dim myMonth As Integer
            Dim myDay As Integer
            Dim myHour As Integer
            Dim myMinute As Integer
            Dim mySecond As Integer

            myYear = ExtractDigits(sVal, 0, 4)
            myMonth = ExtractDigits(sVal, 5, 2)
            myDay = ExtractDigits(sVal, 8, 2)
            myHour = ExtractDigits(sVal, 11, 2)
            myMinute = ExtractDigits(sVal, 14, 2)
            ' A string without seconds reads seconds as 0, because ExtractDigits returns 0 past
            ' the end of the string. "2024/03/05 14:30" therefore gives 14:30:00.
            mySecond = ExtractDigits(sVal, 17, 2)
            Return DateSerial(myYear, myMonth, myDay).AddHours(myHour).AddMinutes(myMinute).AddSeconds(mySecond)
        End Function

        ''' <summary>
        ''' Reformats an internal date-time for display, so "2024/03/05 14:30:00" becomes
        ''' "05-Mar-2024 14:30" under an English culture. Any other text is returned unchanged, and
        ''' an exception yields "".
        ''' </summary>
        Public Shared Function PresentDateTime(ByVal DateString As String) As String
            Dim MyDate As Date
            Try
                If DateString = "" Then
                    Return ""
                End If
                If IsInternalDateTimeFormat(DateString) Then
                    MyDate = DateTimeExtract(DateString)
                    Return (MyDate.ToString("dd-MMM-yyyy HH:mm"))
                End If
                Return (DateString)
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Like PresentDateTime but for dates only, giving "dd-MMM-yyyy". A date-time string also
        ''' passes IsInternalDateFormat, so it is shown as its date alone.
        ''' </summary>
        Public Shared Function PresentDate(ByVal DateString As String) As String
            If DateString = "" Then
                Return ""
            End If

            If IsInternalDateFormat(DateString) Then
                Dim MyDate As Date = DateExtract(DateString)

                Return (MyDate.ToString("dd-MMM-yyyy"))
            End If

            Return (DateString)
        End Function

        ''' <summary>
        ''' Returns 0 when the string is too short or the slice is not numeric. Callers treat 0 as
        ''' invalid for years, months and days, but it is a valid value for hours and minutes.
        ''' </summary>
        Private Shared Function ExtractDigits(ByVal s As String, ByVal start As Integer, ByVal length As Integer) As Integer

            If s.Length < start + length Then
                Return 0
            End If

            If IsNumeric(s.Substring(start, length)) Then
                Return (CInt(s.Substring(start, length)))
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Returns the text before the first match of Delimiter, or "" when it is absent. With
        ''' "key=value" and "=" it gives "key".
        ''' </summary>
        Public Shared Function ExtractPrefix(ByVal Source As String, ByVal Delimiter As String) As String

            Dim myIndex As Integer = Source.IndexOf(Delimiter)

            If myIndex < 0 Then
                Return ""
            End If

            Return Source.Substring(0, myIndex)
        End Function

        Public Shared Function ExtractSuffix(ByVal Source As String, ByVal Delimiter As String) As String
            Dim myIndex As Integer = Source.IndexOf(Delimiter)

            If myIndex < 0 Then
                Return ""
            End If

            ' The suffix starts one character past the delimiter's first character. With a
            ' one-character delimiter, "key=value" gives "value".
            Return Source.Substring(myIndex + 1)
        End Function

        ''' <summary>
        ''' Treats CharList as a set of single characters, and returns True as soon as any of them
        ''' occurs in Source. An empty Source or CharList returns False.
        ''' </summary>
        Public Shared Function InvalidCharCheck(ByVal Source As String, ByVal CharList As String) As Boolean
            If Source = "" Then
                Return False
            End If
            If CharList = "" Then
                Return False
            End If

            For index As Integer = 0 To CharList.Length - 1
                If Source.IndexOf(CharList.Substring(index, 1)) >= 0 Then
                    Return True
                End If
            Next

            Return False

        End Function

        ''' <summary>
        ''' Finds the earliest moment after dtVal, at dtVal's hour and minute, that falls on one of
        ''' the ";"-separated day names "Sun" to "Sat". For example, with today not later than
        ''' Wednesday 2024-03-06 09:00 and the mask "Mon;Fri", Monday 03-04 is not after dtVal and
        ''' moves to 03-11, while Friday 03-08 09:00 is kept and returned.
        ''' </summary>
        Public Shared Function CalcDaysOfWeek(ByVal dtVal As Date, ByVal WeekMask As String) As Date
            Dim strChars() As String = Split(If(Right(WeekMask, 1) = ";", WeekMask, WeekMask & ";"), ";")
            Dim dtTest As Date = DateSerial(dtVal.Year, dtVal.Month, dtVal.Day)
            Dim Idx As Integer
            Dim strDay As String

            ' A past dtVal is replaced by today, so the search week is never earlier than the
            ' current one.
            If dtTest < Today Then
                dtTest = Today
            End If
            ' Weekday with a Sunday start gives 1 for Sunday through 7 for Saturday, so this steps
            ' back to that week's Sunday. A Wednesday gives 4 and moves back 3 days.
            dtTest = dtTest.AddDays(-Weekday(dtTest, FirstDayOfWeek.Sunday) + 1)

            If WeekMask = "" Then
                Return (DateSerial(1500, 1, 1))
            End If

            ' The last split element, after the ";" that ends the mask, is skipped. "Mon;Fri;" and
            ' "Mon;Fri" both search Mon and Fri, as the ";" is added when missing.
            Dim SearchDates(strChars.Count - 2) As Date

            For Idx = 0 To strChars.Count - 2
                strDay = strChars(Idx)

                Select Case strDay
                    Case "Sun"
                        SearchDates(Idx) = dtTest
                    Case "Mon"
                        SearchDates(Idx) = dtTest.AddDays(1)
                    Case "Tue"
                        SearchDates(Idx) = dtTest.AddDays(2)
                    Case "Wed"
                        SearchDates(Idx) = dtTest.AddDays(3)
                    Case "Thu"
                        SearchDates(Idx) = dtTest.AddDays(4)
                    Case "Fri"
                        SearchDates(Idx) = dtTest.AddDays(5)
                    Case "Sat"
                        SearchDates(Idx) = dtTest.AddDays(6)
                End Select
                SearchDates(Idx) = SearchDates(Idx).AddHours(dtVal.Hour).AddMinutes(dtVal.Minute)

                ' A day at or before dtVal is pushed one week on, so each candidate lies after
                ' dtVal when dtVal is not before today.
                If SearchDates(Idx) <= dtVal Then
                    SearchDates(Idx) = SearchDates(Idx).AddDays(7)
                End If
            Next Idx

            ' Sorting puts the earliest candidate first.
            Array.Sort(SearchDates)

            Return SearchDates(0)

        End Function

        ''' <summary>
        ''' Finds the earliest moment after dtVal, at its hour and minute, on one of the listed day
        ''' numbers. For example, dtVal 2024-03-20 08:00 with "5,25" gives 04-05 for 5, because
        ''' 03-05 has passed, and 03-25 for 25, so 03-25 08:00 is returned.
        ''' </summary>
        Public Shared Function CalcDaysOfMonth(ByVal dtVal As Date, ByVal MonthMask As String) As Date
            Dim strChars() As String
            Dim Idx As Integer
            Dim DayNumber As Integer
            Dim dtTest As Date = DateSerial(dtVal.Year, dtVal.Month, 1)

            If MonthMask = "" Then
                Return (DateSerial(1500, 1, 1))
            End If

            ' ";" takes precedence as the separator, and "," is used only when no ";" is present.
            If MonthMask.Contains(";") Then
                strChars = Split(MonthMask, ";")
            Else
                If MonthMask.Contains(",") Then
                    strChars = Split(MonthMask, ",")
                Else
                    strChars = New String() {MonthMask}
                End If
            End If

            Dim SearchDates(strChars.Count - 1) As Date
            For Idx = 0 To strChars.Count - 1
                If IsNumeric(strChars(Idx)) Then
                    DayNumber = CInt(strChars(Idx))
                    SearchDates(Idx) = dtTest.AddDays(DayNumber - 1)
                    SearchDates(Idx) = SearchDates(Idx).AddHours(dtVal.Hour).AddMinutes(dtVal.Minute)
                    If SearchDates(Idx) <= dtVal Then
                        SearchDates(Idx) = SearchDates(Idx).AddMonths(1)
                    End If
                Else
                    ' A non-numeric token, including the empty one left by a trailing separator,
                    ' is placed three years out so the final year check drops it.
                    SearchDates(Idx) = dtVal.AddYears(3)
                End If
            Next Idx

            Array.Sort(SearchDates)

            ' The result is accepted only if it falls no later than the year after dtVal's year.
            ' When every token was non-numeric, 1 January 1500 is returned.
            If SearchDates(0).Year <= dtVal.Year + 1 Then
                Return SearchDates(0)
            Else
                Return DateSerial(1500, 1, 1)
            End If
        End Function

        ''' <summary>
        ''' Returns the DayNo-th working day counted from the 1st of the month, skipping Sundays,
        ''' Saturdays when SaturdayOff is set, and the listed holidays. For March 2024 with
        ''' Saturdays off, day 1 is Friday the 1st and day 2 is Monday the 4th. HolidayList must not
        ''' be Nothing, and its dates need no time part, because they are compared to midnight
        ''' values.
        ''' </summary>
        Public Shared Function WorkingDay(ByVal myYear As Integer, ByVal myMonth As Integer, ByVal DayNo As Integer, ByVal SaturdayOff As Boolean, ByVal HolidayList() As Date) As Date
            ' Starts on the day before the 1st, so the first step of the loop lands on the 1st. A
            ' DayNo of 0 or less returns that previous day.
            Dim Result As Date = DateSerial(myYear, myMonth, 1).AddDays(-1)
            Dim Day As Integer = 0

            Do While Day < DayNo
                Day += 1
                Result = Result.AddDays(1)
                ' Saturday is tested before Sunday, so a Saturday that is off moves onto Sunday,
                ' and the Sunday test then moves it on to Monday.
                If Result.DayOfWeek = DayOfWeek.Saturday And SaturdayOff = True Then
                    Result = Result.AddDays(1)
                End If
                If Result.DayOfWeek = DayOfWeek.Sunday Then
                    Result = Result.AddDays(1)
                End If
                ' Each holiday is checked once, in list order, so a date reached by skipping a
                ' holiday is checked only against the holidays that come later in the list.
                If HolidayList.Count > 0 Then
                    For Each Holiday As Date In HolidayList
                        If Result = Holiday Then
                            Result = Result.AddDays(1)
                        End If
                    Next
                End If
            Loop

            Return Result
        End Function

        ''' <summary>
        ''' Works like CalcDaysOfMonth, but each number means the n-th working day with Saturdays
        ''' off and no holidays. A "," is treated the same as a ";".
        ''' </summary>
        Public Shared Function CalcWorkingDaysOfMonth(ByVal dtVal As Date, ByVal MonthMask As String) As Date

            Dim Hour As Integer = dtVal.Hour
            Dim Minute As Integer = dtVal.Minute
            Dim dtNextMonth As Date = dtVal.Date.AddMonths(1)
            Dim DtSched As Date

            If MonthMask = "" Then
                Return (DateSerial(1500, 1, 1))
            End If

            If MonthMask.Contains(",") Then
                MonthMask = MonthMask.Replace(",", ";")
            End If

            Dim strChars As String()
            If MonthMask.Contains(";") Then
                strChars = Split(MonthMask, ";")
            Else
                strChars = New String() {MonthMask}
            End If

            Dim SearchDates(strChars.Count - 1) As Date
            For Idx As Integer = 0 To strChars.Count - 1
                If IsNumeric(strChars(Idx)) Then
                    Dim DayNumber As Integer = CInt(strChars(Idx))
                    ' Sets the time of the n-th working day of dtVal's month to dtVal's hour and
                    ' minute.
                    DtSched = WorkingDay(dtVal.Year, dtVal.Month, DayNumber, True, New Date() {}).AddHours(Hour)
                    SearchDates(Idx) = DtSched.AddMinutes(Minute)
                    If SearchDates(Idx) <= dtVal Then
                        ' When that moment is not after dtVal, the same working-day number in the
                        ' following month is used. dtNextMonth supplies only its year and month.
                        DtSched = WorkingDay(dtNextMonth.Year, dtNextMonth.Month, DayNumber, True, New Date() {})
                        SearchDates(Idx) = DtSched.AddHours(Hour).AddMinutes(Minute)
                    End If

                Else
                    SearchDates(Idx) = dtVal.AddYears(3)
                End If
            Next Idx

            If SearchDates.Count > 1 Then
                Array.Sort(SearchDates)
            End If

            ' Unlike CalcDaysOfMonth, this limit is set from the current year rather than dtVal's
            ' year.
            If SearchDates(0).Year <= Today.Year + 1 Then
                Return SearchDates(0)
            Else
                Return DateSerial(1500, 1, 1)
            End If
        End Function

        ''' <summary>
        ''' Uses decimal gigabytes of 10^9 bytes, rounded to one place, so 1,500,000,000 gives "1.5
        ''' GB".
        ''' </summary>
        Public Shared Function SizeString(ByVal DiskSize As System.UInt64) As String
            Return (Math.Round(DiskSize / 1000000000, 1)).ToString & " GB"
        End Function

        ''' <summary>
        ''' Returns the Index-th "|"-separated part, counting from 0, or "" when Index is out of
        ''' range. For example, "a|b|c" with 1 gives "b".
        ''' </summary>
        Public Shared Function GetMultiValue(ByVal ParmValues As String, ByVal Index As Integer) As String
            Dim strChars() As String = Split(ParmValues, "|")

            If Index < 0 Or Index > UBound(strChars) Then
                Return ""
            End If

            Return (strChars(Index))
        End Function

        ''' <summary>
        ''' Returns the text before the first "~" in a range made by SetRange, so "10~20" gives
        ''' "10". A string with no "~", or one that starts with "~", gives "".
        ''' </summary>
        Public Shared Function GetStartRange(ByVal s As String) As String
            If s = "" Then
                Return ""
            End If
            Dim myIndex As Integer = s.IndexOf("~")
            If myIndex >= 1 Then
                Return (s.Substring(0, myIndex))
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Returns the text after the first "~". Because a "~" at position 0 is rejected here too,
        ''' "~20" gives "" even though it has an end value.
        ''' </summary>
        Public Shared Function GetEndRange(ByVal s As String) As String
            If s = "" Then
                Return ""
            End If
            Dim myIndex As Integer = s.IndexOf("~")
            If myIndex >= 1 Then
                Return (s.Substring(myIndex + 1))
            Else
                Return ""
            End If
        End Function

        ''' <summary>
        ''' Joins two values with "~", the separator that GetStartRange and GetEndRange split on.
        ''' </summary>
        Public Shared Function SetRange(ByVal StartVal As String, ByVal EndVal As String) As String
            Return (StartVal & "~" & EndVal)
        End Function

        ''' <summary>
        ''' Reads the signed day offset from a token built by BuildDateField, such as "Today-3",
        ''' which gives -3, or "Today+2", which gives 2. A token with no offset, or one that is not
        ''' numeric, gives 0.
        ''' </summary>
        Public Shared Function GetDateAdj(ByVal DateField As String) As Integer
            Dim DayAdj As Integer = 0
            Dim myIndex As Integer = DateField.IndexOf("-")
            Dim sValue As String
            If myIndex >= 0 Then
                ' The slice keeps the "-", so IsNumeric and CInt read the value as negative.
                sValue = DateField.Substring(myIndex)
                If IsNumeric(sValue) Then
                    DayAdj = CInt(sValue)
                End If
            End If
            ' When both signs are present, the value after "+" replaces the one found after "-".
            myIndex = DateField.IndexOf("+")
            If myIndex >= 0 Then
                sValue = DateField.Substring(myIndex + 1)
                If IsNumeric(sValue) Then
                    DayAdj = CInt(sValue)
                End If
            End If
            Return DayAdj
        End Function

        ''' <summary>
        ''' Returns the name part of a token, cut at the first "-" or, failing that, at the first
        ''' "+". "Today-3" gives "Today".
        ''' </summary>
        Public Shared Function GetDateField(ByVal DateField As String) As String
            Dim myIndex As Integer = DateField.IndexOf("-")
            If myIndex >= 0 Then
                Return DateField.Substring(0, myIndex)
            End If
            myIndex = DateField.IndexOf("+")
            If myIndex >= 0 Then
                Return DateField.Substring(0, myIndex)
            End If
            Return DateField
        End Function

        ''' <summary>
        ''' A "Calendar" choice gives a literal internal date or date-time. Because that layout uses
        ''' "/", the result contains no "-" or "+" for GetDateField and GetDateAdj to split on. Any
        ''' other choice gives the name with a signed offset, so "Today" with -3 gives "Today-3" and
        ''' with 0 gives "Today".
        ''' </summary>
        Public Shared Function BuildDateField(ByVal ComboText As String, ByVal DateValue As Date, ByVal Adj As Decimal, ByVal IncludeTime As Boolean) As String
            If ComboText = "Calendar" Then
                If IncludeTime Then
                    Return InternalDateTimeFormat(DateValue)
                Else
                    Return InternalDateFormat(DateValue)
                End If
            End If

            If Adj = 0 Then
                Return ComboText
            End If

            If Adj < 0 Then
                Return ComboText & Adj.ToString
            End If

            If Adj > 0 Then
                Return ComboText & "+" & Adj.ToString
            End If

            Return ComboText
        End Function

        ''' <summary>
        ''' Turns a display or stored value into a Date that can be sorted. An empty string and
        ''' unreadable text both map to 1 January 3000, so they sort after real dates.
        ''' </summary>
        Public Shared Function SortDateField(ByVal DateString As String) As Date
            If DateString = "" Then
                Return DateSerial(3000, 1, 1)
            End If
            ' A date-time is tested first, as the date test also accepts it and would drop its time.
            If IsInternalDateTimeFormat(DateString) Then
                Return DateTimeExtract(DateString)
            End If
            If IsInternalDateFormat(DateString) Then
                Return DateExtract(DateString)
            End If
            ' Falls back to the current culture's date parsing for text that is not in the
            ' internal layout.
            If IsDate(DateString) Then
                Return CDate(DateString)
            End If
            Return DateSerial(3000, 1, 1)

        End Function

        ''' <summary>
        ''' Sorts the same way as SortDateField but removes the time, so values from the same day
        ''' compare as equal.
        ''' </summary>
        Public Shared Function SortDateOnly(ByVal DateString As String) As Date
            Dim dtValue As Date = SortDateField(DateString)
            Return DateSerial(dtValue.Year, dtValue.Month, dtValue.Day)
        End Function

#Region "prompt functions"

        ''' <summary>
        ''' Numeric text is reformatted with two decimals, so "3.14159" gives "3.14". Other text, or
        ''' text that fails to convert, is returned unchanged.
        ''' </summary>
        Public Shared Function TwoDecimals(ByVal S As String) As String
            Dim D As Double
            Try
                If IsNumeric(S) Then
                    D = CDbl(S)
                    Return D.ToString("0.00")
                End If
                Return S
            Catch ex As Exception
                Return S
            End Try
        End Function

#End Region

#End Region

    End Class
End Namespace
