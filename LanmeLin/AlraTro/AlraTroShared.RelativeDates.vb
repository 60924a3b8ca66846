' Turns a relative date keyword, such as the start or end of a week, month, quarter or financial
' year qualified by thisyear, lastyear or nextyear, into a concrete Date, and is compiled only
' when PocketPC is not defined. GetDateValueField loads a business calendar document from the
' shared folder to get the week start, month start day, accounting period style, year start and
' period one ends. It then selects a case on the keyword part of the field and adds the adjustment
' taken from the same field. A field that is already a literal date skips all of this. When a time
' zone name is given, a time zone document is loaded and the current zone's hour and minute
' offsets are added to the result.
#If Not PocketPC Then
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Strings
Imports System
Imports System.Math
Imports System.Data.SqlClient
Imports System.Environment
Imports System.Xml
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Namespace AlraTro

    Partial Public Class AlraTroShared
        ''' <summary>
        ''' DateField is either a literal date or a keyword with an adjustment, which GetDateField
        ''' and GetDateAdj separate. An empty TimeZone means no time shift. An unrecognised keyword
        ''' does not raise an error; it falls to the Case Else value of DateSerial(1900, 1, 1).
        ''' </summary>
        Shared Function GetDateValueField(ByVal DateField As String, ByVal TimeZone As String) As Date
            ' Most cases only set ReturnDate, so their result passes through the time zone step at
            ' the end; cases that use Return directly leave with no time shift.
            Dim ReturnDate As Date
            Dim WeekStartDate As Date
            Dim thisMonthStart As Date
            Dim lastMonthStart As Date
            Dim previousMonthStart As Date
            ' First holds the weekday number from 1 to 7; the quarter cases later reuse it as a
            ' zero-based quarter index from 0 to 3.
            Dim todayDay As Integer
            Dim dateOffset As Integer
            ' Position within the 4-4-5 cycle while the period walks step forward; it only changes
            ' the step length when AccountingPeriod is "4-4-5 Weeks".
            Dim monthPart As Integer
            Dim nextPeriod As Date
            Dim NextMonthStart As Date
            ' Hour and minute offsets stay 0 unless a time zone name is passed and looked up.
            Dim hourOffset As Integer
            Dim minuteOffset As Integer
            ' Created on every call but loaded only when TimeZone is not empty.
            Dim sTimeZone As New clsTimeZone
            Dim LDoc As clsBusinessCalendar

            hourOffset = 0
            minuteOffset = 0
            LDoc = New clsBusinessCalendar

            ' A literal date returns at once through CDate, so neither document is loaded and no
            ' time zone shift is applied. Whatever IsDate accepts under the current culture takes
            ' this path.
            If IsDate(DateField) Then
                'To support the loading of old data files. This may actully be a date and not a Date Field
                Return CDate(DateField)
            Else
                ' Dates with 'Today' as a prefix
                LDoc.LoadDoc(SharedFolder() + "businesscalendar.xml", "BusinessCalendarDoc")
                LDoc.ParseFields()
                ' With Sunday as the first day, Weekday gives 1 for Sunday through 7 for Saturday.
                todayDay = Weekday(Today, FirstDayOfWeek.Sunday)
                ' Adding 1 lines a zero-based WeekStart up with Sunday as 0. Example: WeekStart 1
                ' and today a Thursday (5) gives Today plus (1 + 1 - 5) = Today minus 3, which is
                ' Monday.
                WeekStartDate = Today.AddDays(LDoc.WeekStart + 1 - todayDay)
                ' If the configured weekday comes later in the week than today, the computed date
                ' lies ahead, so stepping back seven days gives the most recent one. Example:
                ' WeekStart 5 and today a Tuesday (3) gives Today plus 3, a Friday in the future,
                ' and minus 7 gives last Friday.
                If WeekStartDate > Today Then
                    WeekStartDate = WeekStartDate.AddDays(-7)
                End If

                ' Most cases add this value as a number of days. The monthago cases use it instead
                ' as a count of whole months to go back and add no days.
                dateOffset = GetDateAdj(DateField)

                ' Lower-casing makes keyword matching case-insensitive. In most groups a keyword
                ' without a year suffix is handled the same as its thisyear form.
                Select Case GetDateField(DateField).ToLower
                    ' AddYears keeps the month and day, and it moves a 29 February to 28 February
                    ' when the target year has no leap day.
                    Case "today", "today thisyear" : ReturnDate = Today.AddDays(dateOffset)
                    Case "today lastyear" : ReturnDate = Today.AddYears(-1).AddDays(dateOffset)
                    Case "today nextyear" : ReturnDate = Today.AddYears(1).AddDays(dateOffset)

                    ' This case returns directly, so unlike the lastyear and nextyear forms it is
                    ' never shifted by a passed time zone.
                    Case "week start", "week start thisyear" : Return WeekStartDate.AddDays(dateOffset)
                    ' Moving by a calendar year keeps the day of the month, not the weekday, so
                    ' the result usually falls on a different weekday from the configured week
                    ' start.
                    Case "week start lastyear" : ReturnDate = WeekStartDate.AddYears(-1).AddDays(dateOffset)
                    Case "week start nextyear" : ReturnDate = WeekStartDate.AddYears(1).AddDays(dateOffset)

                    ' The week is taken as seven days starting on WeekStartDate, so its end is six
                    ' days after the start.
                    Case "week end", "week end thisyear" : ReturnDate = WeekStartDate.AddDays(6).AddDays(dateOffset)
                    Case "week end lastyear" : ReturnDate = WeekStartDate.AddDays(6).AddYears(-1).AddDays(dateOffset)
                    Case "week end nextyear" : ReturnDate = WeekStartDate.AddDays(6).AddYears(1).AddDays(dateOffset)

                    Case "month start", "month start thisyear"
                        ' The check is an exact, case-sensitive match on "Full Month". Any other
                        ' value, including "4 Weeks", "4-4-5 Weeks" or an unknown string, takes
                        ' the period walk, and because the ElseIf tests the opposite condition,
                        ' one of the two branches always runs.
                        If LDoc.AccountingPeriod = "Full Month" Then
                            thisMonthStart = DateSerial(Today.Year, Today.Month, 1)
                            lastMonthStart = thisMonthStart.AddDays(dateOffset)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = lastMonthStart.AddDays(dateOffset)
                            End If
                            ' has the month start already come round this month ?
                            thisMonthStart = LDoc.ThisMonthStart(Today)
                            ReturnDate = thisMonthStart.AddDays(dateOffset)
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            ' The count starts at 2 because the walk begins at the first day of
                            ' period two.
                            monthPart = 2
                            ' Today on or before PeriodOne means today is still in period one,
                            ' which begins at YearStart.
                            If Today <= LDoc.PeriodOne Then
                                ReturnDate = LDoc.YearStart.AddDays(dateOffset)
                            Else
                                ' Walks period starts from the day after PeriodOne. For "4-4-5
                                ' Weeks": pass one sets monthPart to 3, records PeriodOne + 1 and
                                ' steps 28 days to PeriodOne + 29; pass two sets monthPart to 4,
                                ' which resets it to 1 and steps 35 days to PeriodOne + 64. So
                                ' periods two and three last four and five weeks, then 4, 4, 5
                                ' repeats. When the loop stops, NextMonthStart is the latest
                                ' period start on or before today and nextPeriod is the first
                                ' start after today.
                                nextPeriod = LDoc.PeriodOne.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ' The start of the period that contains today.
                                thisMonthStart = NextMonthStart
                                ReturnDate = thisMonthStart.AddDays(dateOffset)
                            End If
                        End If

                    ' The lastyear form of a month start: this year's start moved back one
                    ' calendar year.
                    Case "month start lastyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            thisMonthStart = DateSerial(Today.Year, Today.Month, 1)
                            ' if no month start has been specified then return an 'averaged' offfest month start, else carry on
                            If LDoc.MonthStart = 0 Then
                                ' When MonthStart is 0 this returns directly, so the first of the
                                ' same calendar month a year ago is given with no time zone shift.
                                Return thisMonthStart.AddYears(-1).AddDays(dateOffset)
                            End If
                            ' has the month start already come round this month ?
                            lastMonthStart = LDoc.ThisMonthStart(Today)
                            ' DateSerial keeps only the year and month of ThisMonthStart and
                            ' forces the day to 1. Example: if ThisMonthStart gives day 15 of
                            ' month 6, the result is day 1 of month 6 last year.
                            ReturnDate = DateSerial(lastMonthStart.Year - 1, lastMonthStart.Month, 1).AddDays(dateOffset)
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            ' In period one, last year's start is taken as YearStart moved back
                            ' one calendar year.
                            If Today <= LDoc.PeriodOne Then
                                nextPeriod = LDoc.YearStart
                                ReturnDate = nextPeriod.AddYears(-1).AddDays(dateOffset)
                            Else
                                ' Same walk as the thisyear case, run on this year's calendar; the
                                ' found start is moved back a year afterwards rather than walking
                                ' last year's calendar.
                                nextPeriod = LDoc.PeriodOne.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                nextPeriod = NextMonthStart
                                ' The start of the current period, one calendar year earlier, plus
                                ' the adjustment.
                                ReturnDate = nextPeriod.AddYears(-1).AddDays(dateOffset)
                            End If
                        End If

                    Case "month start nextyear"
                        ' The nextyear form of a month start: this year's start moved forward one
                        ' calendar year.
                        If LDoc.AccountingPeriod = "Full Month" Then
                            thisMonthStart = DateSerial(Today.Year, Today.Month, 1)
                            ' if no month start has been specified then return an 'averaged' offfest month start, else carry on
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = thisMonthStart.AddYears(1).AddDays(dateOffset)
                            Else
                                ' has the month start already come round this month ?
                                lastMonthStart = LDoc.ThisMonthStart(Today)
                                ' As in the lastyear form, only the year and month of
                                ' ThisMonthStart survive; the day is forced to 1.
                                ReturnDate = DateSerial(lastMonthStart.Year + 1, lastMonthStart.Month, 1).AddDays(dateOffset)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            ' In period one, next year's start is YearStart plus one calendar
                            ' year.
                            If Today <= LDoc.PeriodOne Then
                                nextPeriod = LDoc.YearStart
                                ReturnDate = nextPeriod.AddYears(1).AddDays(dateOffset)
                            Else
                                ' Same walk on this year's calendar; the found start is moved
                                ' forward a year afterwards.
                                nextPeriod = LDoc.PeriodOne.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                nextPeriod = NextMonthStart
                                ReturnDate = nextPeriod.AddYears(1).AddDays(dateOffset)
                            End If
                        End If

                    Case "month end", "month end thisyear"
                        ' Month end for the current month or period.
                        If LDoc.AccountingPeriod = "Full Month" Then
                            thisMonthStart = DateSerial(Today.Year, Today.Month, 1)
                            thisMonthStart = thisMonthStart.AddMonths(1)
                            If LDoc.MonthStart = 0 Then
                                ' With no configured start day, the first of next month minus one
                                ' day gives the last day of this month; dateOffset - 1 folds the
                                ' adjustment and the step back into a single call. Example: month
                                ' 2 of a non-leap year gives the first of month 3 minus 1, which
                                ' is day 28.
                                ReturnDate = thisMonthStart.AddDays(dateOffset - 1)
                            Else
                                ' has the month start already come round this month ?
                                thisMonthStart = LDoc.ThisMonthEnd(Today)
                                ReturnDate = thisMonthStart.AddDays(dateOffset)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            ' In period one, the current period ends on PeriodOne itself.
                            If Today <= LDoc.PeriodOne Then
                                nextPeriod = LDoc.PeriodOne
                                ReturnDate = nextPeriod.AddDays(dateOffset)
                            Else
                                nextPeriod = LDoc.PeriodOne.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ' After the walk nextPeriod is the start of the next period, so
                                ' one day before it is the last day of the current period. Example
                                ' for "4 Weeks" with today at PeriodOne + 40: the loop passes
                                ' PeriodOne + 1 and PeriodOne + 29 and stops at PeriodOne + 57,
                                ' giving PeriodOne + 56.
                                ReturnDate = nextPeriod.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "month end lastyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The first of the same month last year, then one month on and one day
                            ' back, gives that month's last day. For month 12 the step lands on
                            ' the first of month 1 of this year, so the result is the last day of
                            ' month 12 last year.
                            thisMonthStart = DateSerial(Today.Year - 1, Today.Month, 1)
                            thisMonthStart = thisMonthStart.AddMonths(1).AddDays(-1)
                            If LDoc.MonthStart = 0 Then
                                ' With a configured start day, this year's ThisMonthEnd is moved
                                ' back a calendar year instead.
                                ReturnDate = thisMonthStart.AddDays(dateOffset)
                            Else
                                ' has the month start already come round this month ?
                                ReturnDate = LDoc.ThisMonthEnd(Today).AddYears(-1).AddDays(dateOffset)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            ' The test compares today with this year's PeriodOne, and when today
                            ' is still inside it, last year's period one end is returned.
                            If Today <= LDoc.PeriodOne Then
                                ReturnDate = LDoc.PeriodOneLY.AddDays(dateOffset)
                            Else
                                ' Unlike the month start forms, this walks last year's own
                                ' calendar from PeriodOneLY and compares with the same day a year
                                ' ago, so the period lengths follow last year's layout.
                                nextPeriod = LDoc.PeriodOneLY.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today.AddYears(-1)
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ' One day before the first period start after the same day last
                                ' year, which is the end of the period that contained it.
                                ReturnDate = nextPeriod.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "month end nextyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The same month a year ahead, one month on and one day back, gives
                            ' that month's last day next year.
                            thisMonthStart = DateSerial(Today.Year + 1, Today.Month, 1)
                            thisMonthStart = thisMonthStart.AddMonths(1).AddDays(-1)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = thisMonthStart.AddDays(dateOffset)
                            Else
                                ' has the month start already come round this month ?
                                ReturnDate = LDoc.ThisMonthEnd(Today).AddYears(1).AddDays(dateOffset)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            ' The test compares today with this year's PeriodOne; inside it, next
                            ' year's period one end is returned.
                            If Today <= LDoc.PeriodOne Then
                                ReturnDate = LDoc.PeriodOneNY.AddDays(dateOffset)
                            Else
                                ' Walks next year's own calendar from PeriodOneNY against the same
                                ' day next year.
                                nextPeriod = LDoc.PeriodOneNY.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today.AddYears(1)
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ' One day before the first period start after the same day next
                                ' year.
                                ReturnDate = nextPeriod.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "previousmonth start", "previousmonth start thisyear"
                        ' Start of the previous month or period.
                        If LDoc.AccountingPeriod = "Full Month" Then
                            lastMonthStart = Today.AddMonths(-1)
                            If LDoc.MonthStart = 0 Then
                                ' AddMonths(-1) clamps the day to the shorter month, for example
                                ' day 31 of month 3 becomes the last day of month 2, and
                                ' DateSerial then resets the day to 1.
                                ReturnDate = DateSerial(lastMonthStart.Year, lastMonthStart.Month, 1).AddDays(dateOffset)
                            Else
                                ' With a configured start day, this month's start from
                                ' ThisMonthStart is moved back one month.
                                ReturnDate = LDoc.ThisMonthStart(Today).AddMonths(-1).AddDays(dateOffset)
                            End If
                        Else
                            monthPart = 2
                            If Today <= LDoc.PeriodOne Then
                                ' When today is still in period one, the previous period is the
                                ' last one of last year. For "4 Weeks", 309 = 1 + 11 × 28 days
                                ' after the end of last year's period one, which is the start of
                                ' its 13th four-week period. For "4-4-5 Weeks", 1 + 43 weeks is the
                                ' start of its 12th period, the last five-week one.
                                If LDoc.AccountingPeriod = "4 Weeks" Then
                                    ReturnDate = LDoc.PeriodOneLY.AddDays(dateOffset + 309)
                                Else
                                    ReturnDate = LDoc.PeriodOneLY.AddDays(dateOffset + 1 + 43 * 7)
                                End If
                            Else
                                ' previousMonthStart stays one step behind NextMonthStart. Both
                                ' begin at YearStart, so when today is in period two the previous
                                ' period is period one. Example for "4 Weeks" with today at
                                ' PeriodOne + 40: pass one sets previous to YearStart and current
                                ' to PeriodOne + 1, pass two sets previous to PeriodOne + 1 and
                                ' current to PeriodOne + 29, so the result is PeriodOne + 1.
                                nextPeriod = LDoc.PeriodOne.AddDays(1)
                                NextMonthStart = LDoc.YearStart
                                previousMonthStart = LDoc.YearStart
                                While nextPeriod <= Today
                                    monthPart += 1
                                    previousMonthStart = NextMonthStart
                                    NextMonthStart = nextPeriod

                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ReturnDate = previousMonthStart.AddDays(dateOffset)
                            End If
                        End If

                    Case "previousmonth start lastyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The same calendar month a year ago, then the first of the month
                            ' before it.
                            lastMonthStart = Today.AddMonths(-1).AddYears(-1)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = DateSerial(lastMonthStart.Year, lastMonthStart.Month, 1).AddDays(dateOffset)
                            Else
                                ReturnDate = LDoc.ThisMonthStart(Today).AddMonths(-1).AddYears(-1).AddDays(dateOffset)
                            End If
                        Else
                            monthPart = 2
                            ' This form compares the same day last year with last year's period
                            ' one, so the choice follows last year's calendar.
                            If Today.AddYears(-1) <= LDoc.PeriodOneLY Then
                                If LDoc.AccountingPeriod = "4 Weeks" Then
                                    ' The period before last year's period one is the last period
                                    ' of the year before that, so last year's period one end is
                                    ' moved back a year and the same day count is added as in the
                                    ' thisyear form.
                                    ReturnDate = LDoc.PeriodOneLY.AddYears(-1).AddDays(dateOffset + 309)
                                Else
                                    ReturnDate = LDoc.PeriodOneLY.AddYears(-1).AddDays(dateOffset + 1 + 43 * 7)
                                End If
                            Else
                                ' Walks last year's calendar with the same one-step lag, starting
                                ' from last year's YearStart.
                                nextPeriod = LDoc.PeriodOneLY.AddDays(1)
                                NextMonthStart = LDoc.YearStart.AddYears(-1)
                                previousMonthStart = LDoc.YearStart.AddYears(-1)
                                While nextPeriod <= Today.AddYears(-1)
                                    monthPart += 1
                                    previousMonthStart = NextMonthStart
                                    NextMonthStart = nextPeriod

                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ReturnDate = previousMonthStart.AddDays(dateOffset)
                            End If
                        End If

                    Case "previousmonth start nextyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The previous calendar month, moved one year ahead, then its first
                            ' day.
                            lastMonthStart = Today.AddMonths(-1).AddYears(1)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = DateSerial(lastMonthStart.Year, lastMonthStart.Month, 1).AddDays(dateOffset)
                            Else
                                ReturnDate = LDoc.ThisMonthStart(Today).AddMonths(-1).AddYears(1).AddDays(dateOffset)
                            End If
                        Else
                            monthPart = 2
                            ' When the same day next year is still in next year's period one, the
                            ' previous period is the last one of this year, so this year's
                            ' PeriodOne and the same day counts are used.
                            If Today.AddYears(1) <= LDoc.PeriodOneNY Then
                                If LDoc.AccountingPeriod = "4 Weeks" Then
                                    ReturnDate = LDoc.PeriodOne.AddDays(dateOffset + 309)
                                Else
                                    ReturnDate = LDoc.PeriodOne.AddDays(dateOffset + 1 + 43 * 7)
                                End If
                            Else
                                ' Walks next year's calendar from PeriodOneNY with the one-step
                                ' lag, starting from YearStart plus a year.
                                nextPeriod = LDoc.PeriodOneNY.AddDays(1)
                                NextMonthStart = LDoc.YearStart.AddYears(1)
                                previousMonthStart = LDoc.YearStart.AddYears(1)
                                While nextPeriod <= Today.AddYears(1)
                                    monthPart += 1
                                    previousMonthStart = NextMonthStart
                                    NextMonthStart = nextPeriod

                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ReturnDate = previousMonthStart.AddDays(dateOffset)
                            End If
                        End If

                    Case "previousmonth end", "previousmonth end thisyear"
                        ' End of the previous month or period.
                        If LDoc.AccountingPeriod = "Full Month" Then
                            thisMonthStart = DateSerial(Today.Year, Today.Month, 1)
                            ' With MonthStart 0 this test always passes, giving the day before the
                            ' first of this month. Otherwise, before the configured day the result
                            ' goes one month further back. Example: MonthStart 15 and today day 10
                            ' of month 6 give the first of month 5 minus one day, the last day of
                            ' month 4. Both results use calendar month starts, not the configured
                            ' start day.
                            If Today.Day >= LDoc.MonthStart Then
                                ' past the month start day return the day before the start of the month
                                ReturnDate = thisMonthStart.AddDays(dateOffset - 1)
                            Else
                                ' return the day before the last month start
                                lastMonthStart = thisMonthStart.AddMonths(-1)
                                ReturnDate = DateSerial(lastMonthStart.Year, lastMonthStart.Month, 1).AddDays(dateOffset - 1)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            If Today <= LDoc.PeriodOne Then
                                ' In period one, the previous period ends the day before
                                ' YearStart.
                                ReturnDate = LDoc.YearStart.AddDays(dateOffset - 1)
                            Else
                                nextPeriod = LDoc.PeriodOne.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today
                                    monthPart += 1
                                    NextMonthStart = nextPeriod

                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ' NextMonthStart is the start of the current period, so one day
                                ' earlier is the last day of the previous period.
                                ReturnDate = NextMonthStart.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "previousmonth end lastyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The same test as the thisyear form, moved back a year; Today.Day is
                            ' still today's day of the month.
                            thisMonthStart = DateSerial(Today.Year - 1, Today.Month, 1)
                            If Today.Day >= LDoc.MonthStart Then
                                ' past the month start day return the day before the start of the month
                                ReturnDate = thisMonthStart.AddDays(dateOffset - 1)
                            Else
                                ' return the day before the last month start
                                lastMonthStart = thisMonthStart.AddMonths(-1)
                                ReturnDate = DateSerial(lastMonthStart.Year, lastMonthStart.Month, 1).AddDays(dateOffset - 1)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            ' Uses last year's calendar: if the same day a year ago was in period
                            ' one, the previous period ended the day before last year's YearStart.
                            If Today.AddYears(-1) <= LDoc.PeriodOneLY Then
                                ReturnDate = LDoc.YearStart.AddYears(-1).AddDays(dateOffset - 1)
                            Else
                                nextPeriod = LDoc.PeriodOneLY.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today.AddYears(-1)
                                    monthPart += 1
                                    NextMonthStart = nextPeriod

                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ' Start of the period containing the same day last year, minus one
                                ' day.
                                ReturnDate = NextMonthStart.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "previousmonth end nextyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The same test as the thisyear form, moved forward a year.
                            thisMonthStart = DateSerial(Today.Year + 1, Today.Month, 1)
                            If Today.Day >= LDoc.MonthStart Then
                                ' past the month start day return the day before the start of the month
                                ReturnDate = thisMonthStart.AddDays(dateOffset - 1)
                            Else
                                ' return the day before the last month start
                                lastMonthStart = thisMonthStart.AddMonths(-1)
                                ReturnDate = DateSerial(lastMonthStart.Year, lastMonthStart.Month, 1).AddDays(dateOffset - 1)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            ' Uses next year's calendar: if the same day next year falls in period
                            ' one, the previous period ends the day before next year's YearStart.
                            If Today.AddYears(1) <= LDoc.PeriodOneNY Then
                                ReturnDate = LDoc.YearStart.AddYears(1).AddDays(dateOffset - 1)
                            Else
                                nextPeriod = LDoc.PeriodOneNY.AddDays(1)
                                NextMonthStart = nextPeriod
                                While nextPeriod <= Today.AddYears(1)
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ' Start of the period containing the same day next year, minus one
                                ' day.
                                ReturnDate = NextMonthStart.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "nextmonth start", "nextmonth start thisyear"
                        ' Start of the next month or period.
                        If LDoc.AccountingPeriod = "Full Month" Then
                            NextMonthStart = Today.AddMonths(1)
                            If LDoc.MonthStart = 0 Then
                                ' AddMonths(1) may clamp the day, but DateSerial resets it to 1,
                                ' so this is the first of next calendar month.
                                ReturnDate = DateSerial(NextMonthStart.Year, NextMonthStart.Month, 1).AddDays(dateOffset)
                            Else
                                ' With a configured start day, this month's start from
                                ' ThisMonthStart is moved on by one month.
                                ReturnDate = LDoc.ThisMonthStart(Today).AddMonths(1).AddDays(dateOffset)
                            End If
                        Else
                            monthPart = 2
                            ' No period one check is needed: if today is on or before PeriodOne
                            ' the loop never runs and the result is PeriodOne + 1, the start of
                            ' period two. Otherwise the loop stops at the first period start after
                            ' today.
                            nextPeriod = LDoc.PeriodOne.AddDays(1)
                            While nextPeriod <= Today
                                monthPart += 1
                                If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                    monthPart = 1
                                    nextPeriod = nextPeriod.AddDays(7 * 5)
                                Else
                                    nextPeriod = nextPeriod.AddDays(7 * 4)
                                End If
                            End While
                            ReturnDate = nextPeriod.AddDays(dateOffset)
                        End If

                    Case "nextmonth start lastyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' Next calendar month, one year back, and day 1.
                            NextMonthStart = Today.AddMonths(1)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = DateSerial(NextMonthStart.Year - 1, NextMonthStart.Month, 1).AddDays(dateOffset)
                            Else
                                ReturnDate = LDoc.ThisMonthStart(Today).AddMonths(1).AddYears(-1).AddDays(dateOffset)
                            End If
                        Else
                            monthPart = 2
                            ' The same search on last year's calendar, against the same day a year
                            ' ago.
                            nextPeriod = LDoc.PeriodOneLY.AddDays(1)
                            While nextPeriod <= Today.AddYears(-1)
                                monthPart += 1
                                If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                    monthPart = 1
                                    nextPeriod = nextPeriod.AddDays(7 * 5)
                                Else
                                    nextPeriod = nextPeriod.AddDays(7 * 4)
                                End If
                            End While
                            ReturnDate = nextPeriod.AddDays(dateOffset)
                        End If

                    Case "nextmonth start nextyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' Next calendar month, one year ahead, and day 1.
                            NextMonthStart = Today.AddMonths(1)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = DateSerial(NextMonthStart.Year + 1, NextMonthStart.Month, 1).AddDays(dateOffset)
                            Else
                                ReturnDate = LDoc.ThisMonthStart(Today).AddMonths(1).AddYears(1).AddDays(dateOffset)
                            End If
                        Else
                            monthPart = 2
                            ' The same search on next year's calendar, against the same day next
                            ' year.
                            nextPeriod = LDoc.PeriodOneNY.AddDays(1)
                            While nextPeriod <= Today.AddYears(1)
                                monthPart += 1
                                If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                    monthPart = 1
                                    nextPeriod = nextPeriod.AddDays(7 * 5)
                                Else
                                    nextPeriod = nextPeriod.AddDays(7 * 4)
                                End If
                            End While
                            ReturnDate = nextPeriod.AddDays(dateOffset)
                        End If

                    Case "nextmonth end", "nextmonth end thisyear"
                        ' End of the next month or period.
                        If LDoc.AccountingPeriod = "Full Month" Then
                            thisMonthStart = DateSerial(Today.Year, Today.Month, 1)
                            ' Two months after the first of this month, minus one day, gives the
                            ' last day of next month. Example: month 11 gives the first of month 1
                            ' next year, so the result is the last day of month 12.
                            thisMonthStart = thisMonthStart.AddMonths(2)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = thisMonthStart.AddDays(dateOffset - 1)
                            Else
                                ' With a configured start day, this month's end from ThisMonthEnd
                                ' is moved on by one month.
                                ReturnDate = LDoc.ThisMonthEnd(Today).AddMonths(1).AddDays(dateOffset)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            If Today <= LDoc.PeriodOne Then
                                ' Inside period one the next period is period two, which the walk
                                ' below always steps as 28 days, so its end is PeriodOne + 28.
                                ReturnDate = LDoc.PeriodOne.AddDays(7 * 4 + dateOffset)
                            Else
                                nextPeriod = LDoc.PeriodOne.AddDays(1)
                                NextMonthStart = nextPeriod
                                ' The loop tests NextMonthStart, which trails nextPeriod by one
                                ' step, so it runs one extra pass and nextPeriod ends two starts
                                ' past today. Example for "4 Weeks" with today at PeriodOne + 10:
                                ' passes step nextPeriod to PeriodOne + 29 and then PeriodOne +
                                ' 57; the loop stops once NextMonthStart is PeriodOne + 29; the
                                ' result is PeriodOne + 56, the end of the period after the
                                ' current one.
                                While NextMonthStart <= Today
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ReturnDate = nextPeriod.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "nextmonth end lastyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The same calendar month a year ago, moved on two months, minus one
                            ' day: the last day of the following month last year.
                            thisMonthStart = DateSerial(Today.Year - 1, Today.Month, 1)
                            thisMonthStart = thisMonthStart.AddMonths(2)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = thisMonthStart.AddDays(dateOffset - 1)
                            Else
                                ' With a configured start day, this month's end is moved back a
                                ' year and on a month.
                                ReturnDate = LDoc.ThisMonthEnd(Today).AddYears(-1).AddMonths(1).AddDays(dateOffset)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            If Today.AddYears(-1) <= LDoc.PeriodOneLY Then
                                ' Returns at once, so last year's period-two end is given without
                                ' the time zone shift.
                                Return LDoc.PeriodOneLY.AddDays(7 * 4 + dateOffset)
                            Else
                                ' The same lagging walk on last year's calendar, against the same
                                ' day a year ago.
                                nextPeriod = LDoc.PeriodOneLY.AddDays(1)
                                NextMonthStart = nextPeriod
                                While NextMonthStart <= Today.AddYears(-1)
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ReturnDate = nextPeriod.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "nextmonth end nextyear"
                        If LDoc.AccountingPeriod = "Full Month" Then
                            ' The same calendar month a year ahead, moved on two months, minus one
                            ' day.
                            thisMonthStart = DateSerial(Today.Year + 1, Today.Month, 1)
                            thisMonthStart = thisMonthStart.AddMonths(2)
                            If LDoc.MonthStart = 0 Then
                                ReturnDate = thisMonthStart.AddDays(dateOffset - 1)
                            Else
                                ' With a configured start day, this month's end is moved on a year
                                ' and a month.
                                ReturnDate = LDoc.ThisMonthEnd(Today).AddYears(1).AddMonths(1).AddDays(dateOffset)
                            End If
                        ElseIf LDoc.AccountingPeriod <> "Full Month" Then
                            monthPart = 2
                            If Today.AddYears(1) <= LDoc.PeriodOneNY Then
                                ' Returns at once, so next year's period-two end is given without
                                ' the time zone shift.
                                Return LDoc.PeriodOneNY.AddDays(7 * 4 + dateOffset)
                            Else
                                ' The same lagging walk on next year's calendar, against the same
                                ' day next year.
                                nextPeriod = LDoc.PeriodOneNY.AddDays(1)
                                NextMonthStart = nextPeriod
                                While NextMonthStart <= Today.AddYears(1)
                                    monthPart += 1
                                    NextMonthStart = nextPeriod
                                    ' 4 4 5 shift
                                    If monthPart > 3 And LDoc.AccountingPeriod = "4-4-5 Weeks" Then
                                        monthPart = 1
                                        nextPeriod = nextPeriod.AddDays(7 * 5)
                                    Else
                                        nextPeriod = nextPeriod.AddDays(7 * 4)
                                    End If
                                End While
                                ReturnDate = nextPeriod.AddDays(dateOffset - 1)
                            End If
                        End If

                    Case "monthago start thisyear"
                        ' Here dateOffset counts months back from the first of this month, and no
                        ' days are added. Example: dateOffset 2 in month 5 gives day 1 of month 3.
                        nextPeriod = DateSerial(Today.Year, Today.Month, 1)
                        nextPeriod = nextPeriod.AddMonths(-dateOffset)
                        ReturnDate = DateSerial(nextPeriod.Year, nextPeriod.Month, 1)

                    Case "monthago end thisyear"
                        ' Stepping to the month after the target and back one day gives the target
                        ' month's last day. Example: dateOffset 2 in month 5 gives day 1 of month
                        ' 4 minus one day, the last day of month 3, the same month as the start
                        ' form.
                        nextPeriod = DateSerial(Today.Year, Today.Month, 1)
                        nextPeriod = nextPeriod.AddMonths(1 - dateOffset)
                        nextPeriod = DateSerial(nextPeriod.Year, nextPeriod.Month, 1)
                        ReturnDate = nextPeriod.AddDays(-1)

                    Case "monthago start nextyear"
                        ' The same count of months back, starting from this month next year.
                        nextPeriod = DateSerial(Today.Year + 1, Today.Month, 1)
                        nextPeriod = nextPeriod.AddMonths(-dateOffset)
                        ReturnDate = DateSerial(nextPeriod.Year, nextPeriod.Month, 1)

                    Case "monthago end nextyear"
                        ' End of the month dateOffset months before this month next year.
                        nextPeriod = DateSerial(Today.Year + 1, Today.Month, 1)
                        nextPeriod = nextPeriod.AddMonths(1 - dateOffset)
                        nextPeriod = DateSerial(nextPeriod.Year, nextPeriod.Month, 1)
                        ReturnDate = nextPeriod.AddDays(-1)

                    Case "monthago start previousyear"
                        ' The same count of months back, starting from this month last year.
                        nextPeriod = DateSerial(Today.Year - 1, Today.Month, 1)
                        nextPeriod = nextPeriod.AddMonths(-dateOffset)
                        ReturnDate = DateSerial(nextPeriod.Year, nextPeriod.Month, 1)

                    Case "monthago end previousyear"
                        ' End of the month dateOffset months before this month last year.
                        nextPeriod = DateSerial(Today.Year - 1, Today.Month, 1)
                        nextPeriod = nextPeriod.AddMonths(1 - dateOffset)
                        nextPeriod = DateSerial(nextPeriod.Year, nextPeriod.Month, 1)
                        ReturnDate = nextPeriod.AddDays(-1)

                    Case "quarter start", "quarter start thisyear"
                        ' Integer division gives the zero-based quarter: months 1 to 3 give 0 and
                        ' months 4 to 6 give 1, so month 5 starts its quarter in month 4.
                        todayDay = (Today.Month - 1) \ 3
                        ReturnDate = DateSerial(Today.Year, todayDay * 3 + 1, 1).AddDays(dateOffset)

                    Case "quarter end", "quarter end thisyear"
                        ' The month after the quarter, minus one day. For the fourth quarter the
                        ' month is 13, which DateSerial rolls over to month 1 of the next year, so
                        ' the result is the last day of month 12.
                        todayDay = (Today.Month - 1) \ 3 + 1
                        ReturnDate = DateSerial(Today.Year, todayDay * 3 + 1, 1).AddDays(dateOffset - 1)

                    Case "quarter start lastyear"
                        ' Calendar quarter start for the same quarter last year.
                        todayDay = (Today.Month - 1) \ 3
                        ReturnDate = DateSerial(Today.Year - 1, todayDay * 3 + 1, 1).AddDays(dateOffset)

                    Case "quarter end lastyear"
                        ' Calendar quarter end for the same quarter last year, with the same
                        ' month-13 rollover.
                        todayDay = (Today.Month - 1) \ 3 + 1
                        ReturnDate = DateSerial(Today.Year - 1, todayDay * 3 + 1, 1).AddDays(dateOffset - 1)

                    Case "quarter start nextyear"
                        ' Calendar quarter start for the same quarter next year.
                        todayDay = (Today.Month - 1) \ 3
                        ReturnDate = DateSerial(Today.Year + 1, todayDay * 3 + 1, 1).AddDays(dateOffset)

                    Case "quarter end nextyear"
                        ' Calendar quarter end for the same quarter next year.
                        todayDay = (Today.Month - 1) \ 3 + 1
                        ReturnDate = DateSerial(Today.Year + 1, todayDay * 3 + 1, 1).AddDays(dateOffset - 1)

                    Case "previousquarter start", "previousquarter start thisyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' In the first quarter the previous quarter starts on day 1 of month 10 of
                        ' the year before. Otherwise index * 3 - 2 steps back one quarter; index 2
                        ' (months 7 to 9) gives month 4.
                        If todayDay = 0 Then
                            ReturnDate = DateSerial(Today.Year - 1, 10, 1).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year, todayDay * 3 - 2, 1).AddDays(dateOffset)
                        End If

                    Case "previousquarter end", "previousquarter end thisyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' In the first quarter the previous quarter ends on the last day of the
                        ' year before; otherwise it ends the day before the current quarter
                        ' starts.
                        If todayDay = 0 Then
                            ReturnDate = DateSerial(Today.Year - 1, 12, 31).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year, todayDay * 3 + 1, 1).AddDays(-1).AddDays(dateOffset)
                        End If

                    Case "previousquarter start lastyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' The lastyear form moves both branches back one more year.
                        If todayDay = 0 Then
                            ReturnDate = DateSerial(Today.Year - 2, 10, 1).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year - 1, todayDay * 3 - 2, 1).AddDays(dateOffset)
                        End If

                    Case "previousquarter end lastyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' Previous quarter end for the same quarter last year; in the first
                        ' quarter that is the last day of the year two back.
                        If todayDay = 0 Then
                            ReturnDate = DateSerial(Today.Year - 2, 12, 31).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year - 1, todayDay * 3 + 1, 1).AddDays(dateOffset - 1)
                        End If

                    Case "previousquarter start nextyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' For next year's first quarter, the previous quarter starts on day 1 of
                        ' month 10 of this year.
                        If todayDay = 0 Then
                            ReturnDate = DateSerial(Today.Year, 10, 1).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year + 1, todayDay * 3 - 2, 1).AddDays(dateOffset)
                        End If

                    Case "previousquarter end nextyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' For next year's first quarter, the previous quarter ends on the last day
                        ' of this year.
                        If todayDay = 0 Then
                            ReturnDate = DateSerial(Today.Year, 12, 31).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year + 1, todayDay * 3 + 1, 1).AddDays(dateOffset - 1)
                        End If

                    Case "nextquarter start", "nextquarter start thisyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' In the fourth quarter the next quarter starts on day 1 of month 1 next
                        ' year; otherwise it starts three months after the current quarter.
                        If todayDay = 3 Then
                            ReturnDate = DateSerial(Today.Year + 1, 1, 1).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year, (todayDay + 1) * 3 + 1, 1).AddDays(dateOffset)
                        End If

                    Case "nextquarter end", "nextquarter end thisyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' (index + 1) * 3 + 4 is the month after the next quarter, minus one day.
                        ' Index 2 gives month 13, which DateSerial rolls to month 1 of next year,
                        ' so the result is the last day of this year.
                        If todayDay = 3 Then
                            ReturnDate = DateSerial(Today.Year + 1, 3, 31).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year, (todayDay + 1) * 3 + 4, 1).AddDays(dateOffset - 1)
                        End If

                    Case "nextquarter start lastyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' The lastyear form: for the fourth quarter, the next quarter last year
                        ' starts on day 1 of month 1 of this year.
                        If todayDay = 3 Then
                            ReturnDate = DateSerial(Today.Year, 1, 1).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year - 1, (todayDay + 1) * 3 + 1, 1).AddDays(dateOffset)
                        End If

                    Case "nextquarter end lastyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' The lastyear form: for the fourth quarter, the next quarter last year
                        ' ends on the last day of month 3 this year.
                        If todayDay = 3 Then
                            ReturnDate = DateSerial(Today.Year, 3, 31).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year - 1, (todayDay + 1) * 3 + 4, 1).AddDays(dateOffset - 1)
                        End If

                    Case "nextquarter start nextyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' The nextyear form: for the fourth quarter, the next quarter after next
                        ' year's fourth quarter starts two years ahead.
                        If todayDay = 3 Then
                            ReturnDate = DateSerial(Today.Year + 2, 1, 1).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year + 1, (todayDay + 1) * 3 + 1, 1).AddDays(dateOffset)
                        End If

                    Case "nextquarter end nextyear"
                        todayDay = (Today.Month - 1) \ 3
                        ' The nextyear form: for the fourth quarter, the result falls in month 3
                        ' two years ahead.
                        If todayDay = 3 Then
                            ReturnDate = DateSerial(Today.Year + 2, 3, 31).AddDays(dateOffset)
                        Else
                            ReturnDate = DateSerial(Today.Year + 1, (todayDay + 1) * 3 + 4, 1).AddDays(dateOffset - 1)
                        End If

                        'Dates with calendaryear start/end, year start/end, financialyear start/end as prefix
                    Case "firstquarter start", "firstquarter start thisyear"
                        ' Fixed calendar quarter boundaries of the current year; only the year
                        ' comes from today, and dateOffset is added in days.
                        ReturnDate = DateSerial(Today.Year, 1, 1).AddDays(dateOffset)

                    Case "firstquarter end", "firstquarter end thisyear"
                        ReturnDate = DateSerial(Today.Year, 3, 31).AddDays(dateOffset)

                    Case "secondquarter start", "secondquarter start thisyear"
                        ReturnDate = DateSerial(Today.Year, 4, 1).AddDays(dateOffset)

                    Case "secondquarter end", "secondquarter end thisyear"
                        ReturnDate = DateSerial(Today.Year, 6, 30).AddDays(dateOffset)

                    Case "thirdquarter start", "thirdquarter start thisyear"
                        ReturnDate = DateSerial(Today.Year, 7, 1).AddDays(dateOffset)

                    Case "thirdquarter end", "thirdquarter end thisyear"
                        ReturnDate = DateSerial(Today.Year, 9, 30).AddDays(dateOffset)

                    Case "fourthquarter start", "fourthquarter start thisyear"
                        ReturnDate = DateSerial(Today.Year, 10, 1).AddDays(dateOffset)

                    Case "fourthquarter end", "fourthquarter end thisyear"
                        ReturnDate = DateSerial(Today.Year, 12, 31).AddDays(dateOffset)

                    Case "calendar year start", "year start", "calendar year start thisyear", "year start thisyear"
                        ' Calendar year boundaries are independent of the business calendar.
                        ReturnDate = DateSerial(Today.Year, 1, 1).AddDays(dateOffset)

                    Case "calendar year end", "year end", "calendar year end thisyear", "year end thisyear"
                        ' Day 1 of next year minus one day gives the last day of this year.
                        ReturnDate = DateSerial(Today.Year, 1, 1).AddYears(1).AddDays(dateOffset - 1)

                    Case "calendar year start lastyear", "year start lastyear"
                        ReturnDate = DateSerial(Today.Year - 1, 1, 1).AddDays(dateOffset)

                    Case "calendar year end lastyear", "year end lastyear"
                        ' The day before day 1 of this year is the last day of last year.
                        ReturnDate = DateSerial(Today.Year, 1, 1).AddDays(dateOffset - 1)

                    Case "calendar year start nextyear", "year start nextyear"
                        ReturnDate = DateSerial(Today.Year + 1, 1, 1).AddDays(dateOffset)

                    Case "calendar year end nextyear", "year end nextyear"
                        ' The day before day 1 two years ahead is the last day of next year.
                        ReturnDate = DateSerial(Today.Year + 2, 1, 1).AddDays(dateOffset - 1)

                    ' Financial year boundaries come from YearStart; each year ends the day before
                    ' the following YearStart.
                    Case "financial year start", "financial year start thisyear" : ReturnDate = LDoc.YearStart.AddDays(dateOffset)
                    Case "financial year end", "financial year end thisyear" : ReturnDate = LDoc.YearStart.AddYears(1).AddDays(dateOffset - 1)
                    Case "financial year start lastyear" : ReturnDate = LDoc.YearStart.AddYears(-1).AddDays(dateOffset)
                    ' Last year's financial year ends the day before this year's YearStart.
                    Case "financial year end lastyear" : ReturnDate = LDoc.YearStart.AddDays(dateOffset - 1)
                    Case "financial year start nextyear" : ReturnDate = LDoc.YearStart.AddYears(1).AddDays(dateOffset)
                    ' The day adjustment is applied before the two-year step, so the result is
                    ' next year's financial year end.
                    Case "financial year end nextyear" : ReturnDate = LDoc.YearStart.AddDays(dateOffset - 1).AddYears(2)

                    ' Period one end dates are taken as given by the calendar for this, last and
                    ' next year.
                    Case "periodone end thisyear" : ReturnDate = LDoc.PeriodOne.AddDays(dateOffset)
                    Case "periodone end lastyear" : ReturnDate = LDoc.PeriodOneLY.AddDays(dateOffset)
                    Case "periodone end nextyear" : ReturnDate = LDoc.PeriodOneNY.AddDays(dateOffset)

                    Case "previousrunningqtr start"
                        ' Running quarters are three-month windows anchored on the first of the
                        ' current calendar month. Example: in month 5 the previous running quarter
                        ' starts on day 1 of month 2.
                        ReturnDate = DateSerial(Today.Year, Today.Month, 1).AddMonths(-3).AddDays(dateOffset)

                    Case "previousrunningqtr end"
                        ' The previous running quarter ends the day before this month starts.
                        ReturnDate = DateSerial(Today.Year, Today.Month, 1).AddDays(dateOffset - 1)

                    Case "currentrunningqtr start"
                        ' The current running quarter starts on the first of this month.
                        ReturnDate = DateSerial(Today.Year, Today.Month, 1).AddDays(dateOffset)

                    Case "currentrunningqtr end"
                        ' The current running quarter ends three months on, minus one day; in
                        ' month 5 that is the last day of month 7.
                        ReturnDate = DateSerial(Today.Year, Today.Month, 1).AddMonths(3).AddDays(dateOffset - 1)

                    Case "nextrunningqtr start"
                        ' The next running quarter starts three months after the first of this
                        ' month.
                        ReturnDate = DateSerial(Today.Year, Today.Month, 1).AddMonths(3).AddDays(dateOffset)

                    Case "nextrunningqtr end"
                        ' The next running quarter ends six months after the first of this month,
                        ' minus one day.
                        ReturnDate = DateSerial(Today.Year, Today.Month, 1).AddMonths(6).AddDays(dateOffset - 1)

                    ' An unknown keyword yields this fixed value and still passes through the time
                    ' zone step below, so with a zone given the returned value is shifted from it.
                    Case Else : ReturnDate = DateSerial(1900, 1, 1)
                End Select
            End If

            ' An empty TimeZone returns the date unshifted, so timezones.xml is only read when a
            ' zone name is passed.
            If TimeZone = "" Then Return ReturnDate
            'initialise more time zone objects
            sTimeZone.LoadDoc(SharedFolder() + "timezones.xml", "TimeZoneDocument")
            sTimeZone.ParseTimeZones()
            sTimeZone.FindTimeZoneValues(TimeZone)
            'need to add or subtract the difference between the app time zone and the passed time zone
            hourOffset = sTimeZone.TimeZoneHour(sTimeZone.CurrentTimeZone)
            minuteOffset = sTimeZone.TimeZoneMinutes(sTimeZone.CurrentTimeZone)
            'Have to add or subtract hours and minutes and seconds to get exact time difference
            Return ReturnDate.AddHours(hourOffset).AddMinutes(minuteOffset)
        End Function
    End Class

End Namespace

#End If
