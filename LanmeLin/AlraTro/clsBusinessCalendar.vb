Imports System.IO

Namespace AlraTro
    ''' <summary>
    ''' businesscalendar.xml in the shared folder (BusinessCalendarDoc), read by the relative dates
    ''' and written by frmBusinessCalendar. Each value is a child element of the same name; dates are
    ''' in internal date format. LoadDoc also parses the values, so a calendar that is loaded and
    ''' saved keeps the values it was not given.
    ''' </summary>
    Public Class clsBusinessCalendar
        Inherits clsSettingDoc

        ''' <summary>Days added to today by the dynamic string fields.</summary>
        Public AdjustToday As Integer = 0
        ''' <summary>First day of the week, Sunday = 0 to Saturday = 6.</summary>
        Public WeekStart As Integer = 0
        ''' <summary>"Monday-Friday" or "Monday-Saturday".</summary>
        Public BusinessWeek As String = "Monday-Friday"
        ''' <summary>"Full Month", "4 Weeks" or "4-4-5 Weeks".</summary>
        Public AccountingPeriod As String = "Full Month"
        Public BusinessHourStart As Integer = 9
        Public BusinessMinStart As Integer = 0
        Public BusinessHourEnd As Integer = 17
        Public BusinessMinEnd As Integer = 0
        ''' <summary>
        ''' Start of the financial year. The stored day and month are moved into the year that
        ''' holds today, so it is always the start of the current financial year.
        ''' </summary>
        Public YearStart As Date = DateSerial(Today.Year, 1, 1)
        ''' <summary>A text file of holiday dates, one a line.</summary>
        Public HolidayListFile As String = ""
        ''' <summary>The day (MonthStartOption "Calendar Days") or business day ("Business Days") on
        ''' which a month starts; 0 means plain calendar months.</summary>
        Public MonthStart As Integer = 0
        ''' <summary>"No Adjustment", "Calendar Days" or "Business Days".</summary>
        Public MonthStartOption As String = "No Adjustment"
        ''' <summary>Last day of the first period of this, last and next year, for the week-based
        ''' accounting periods.</summary>
        Public PeriodOne As Date = DateSerial(Today.Year, 1, 28)
        Public PeriodOneLY As Date = DateSerial(Today.Year - 1, 1, 28)
        Public PeriodOneNY As Date = DateSerial(Today.Year + 1, 1, 28)

        Private Holidays() As Date = {}

        Public Shadows Sub LoadDoc(ByVal FileName As String, ByVal Root As String)
            MyBase.LoadDoc(FileName, Root)
            ParseFields()
        End Sub

        Public Sub ParseFields()
            AdjustToday = Val(GetSettingNode("AdjustToday", AdjustToday.ToString))
            WeekStart = Val(GetSettingNode("WeekStart", WeekStart.ToString))
            BusinessWeek = GetSettingNode("BusinessWeek", BusinessWeek)
            AccountingPeriod = GetSettingNode("AccountingPeriod", AccountingPeriod)
            BusinessHourStart = Val(GetSettingNode("BusinessHourStart", BusinessHourStart.ToString))
            BusinessMinStart = Val(GetSettingNode("BusinessMinStart", BusinessMinStart.ToString))
            BusinessHourEnd = Val(GetSettingNode("BusinessHourEnd", BusinessHourEnd.ToString))
            BusinessMinEnd = Val(GetSettingNode("BusinessMinEnd", BusinessMinEnd.ToString))
            HolidayListFile = GetSettingNode("HolidayListFile", HolidayListFile)
            MonthStart = Val(GetSettingNode("MonthStart", MonthStart.ToString))
            MonthStartOption = GetSettingNode("MonthStartOption", MonthStartOption)
            YearStart = GetDateNode("YearStart", YearStart)
            YearStart = DateSerial(Today.Year, YearStart.Month, YearStart.Day)
            If YearStart > Today Then YearStart = YearStart.AddYears(-1)
            PeriodOne = GetDateNode("PeriodOne", PeriodOne)
            PeriodOneLY = GetDateNode("PeriodOneLY", PeriodOneLY)
            PeriodOneNY = GetDateNode("PeriodOneNY", PeriodOneNY)

            Dim myHolidays As New List(Of Date)
            If HolidayListFile <> "" AndAlso File.Exists(HolidayListFile) Then
                For Each myLine As String In File.ReadAllLines(HolidayListFile)
                    If IsDate(myLine) Then myHolidays.Add(CDate(myLine).Date)
                Next
            End If
            Holidays = myHolidays.ToArray
        End Sub

        Private Function GetDateNode(ByVal NodeName As String, ByVal DefaultValue As Date) As Date
            Dim myValue As String = GetSettingNode(NodeName, "")
            If IsInternalDateFormat(myValue) Then Return DateExtract(myValue)
            Return DefaultValue
        End Function

        Public Sub SaveXMLFile(ByVal FileName As String)
            xmlFile = FileName
            If RootNode = "" Then RootNode = "BusinessCalendarDoc"
            ClearXML(RootNode)
            SaveSettingNode("AdjustToday", AdjustToday.ToString)
            SaveSettingNode("WeekStart", WeekStart.ToString)
            SaveSettingNode("BusinessWeek", BusinessWeek)
            SaveSettingNode("AccountingPeriod", AccountingPeriod)
            SaveSettingNode("BusinessHourStart", BusinessHourStart.ToString)
            SaveSettingNode("BusinessMinStart", BusinessMinStart.ToString)
            SaveSettingNode("BusinessHourEnd", BusinessHourEnd.ToString)
            SaveSettingNode("BusinessMinEnd", BusinessMinEnd.ToString)
            SaveSettingNode("YearStart", InternalDateFormat(YearStart))
            SaveSettingNode("HolidayListFile", HolidayListFile)
            SaveSettingNode("MonthStart", MonthStart.ToString)
            SaveSettingNode("MonthStartOption", MonthStartOption)
            SaveSettingNode("PeriodOne", InternalDateFormat(PeriodOne))
            SaveSettingNode("PeriodOneLY", InternalDateFormat(PeriodOneLY))
            SaveSettingNode("PeriodOneNY", InternalDateFormat(PeriodOneNY))
            SaveFile(FileName)
        End Sub

        Private Function IsBusinessDay(ByVal dtVal As Date) As Boolean
            If dtVal.DayOfWeek = DayOfWeek.Sunday Then Return False
            If dtVal.DayOfWeek = DayOfWeek.Saturday And BusinessWeek <> "Monday-Saturday" Then Return False
            Return Array.IndexOf(Holidays, dtVal.Date) < 0
        End Function

        ''' <summary>
        ''' The date Days business days after dtVal, at the same time of day.
        ''' </summary>
        Public Function GetNextBusDay(ByVal dtVal As Date, ByVal Days As Integer) As Date
            Dim Count As Integer = 0
            Do While Count < Days
                dtVal = dtVal.AddDays(1)
                If IsBusinessDay(dtVal) Then Count += 1
            Loop
            Return dtVal
        End Function

        ''' <summary>
        ''' The day on which the month myMonth of myYear starts, by MonthStartOption.
        ''' </summary>
        Private Function MonthStartDate(ByVal myYear As Integer, ByVal myMonth As Integer) As Date
            Select Case MonthStartOption
                Case "Calendar Days"
                    Return DateSerial(myYear, myMonth, Math.Max(MonthStart, 1))
                Case "Business Days"
                    Dim myDay As Date = DateSerial(myYear, myMonth, 1)
                    If Not IsBusinessDay(myDay) Then myDay = GetNextBusDay(myDay, 1)
                    Return GetNextBusDay(myDay, Math.Max(MonthStart, 1) - 1)
                Case Else
                    Return DateSerial(myYear, myMonth, 1)
            End Select
        End Function

        ''' <summary>
        ''' The start of the accounting month that holds dtVal: this month's start once it has come
        ''' round, else last month's.
        ''' </summary>
        Public Function ThisMonthStart(ByVal dtVal As Date) As Date
            Dim myStart As Date = MonthStartDate(dtVal.Year, dtVal.Month)
            If myStart > dtVal.Date Then
                Dim myLastMonth As Date = dtVal.AddMonths(-1)
                myStart = MonthStartDate(myLastMonth.Year, myLastMonth.Month)
            End If
            Return myStart
        End Function

        ''' <summary>
        ''' The last day of the accounting month that holds dtVal, the day before the next start.
        ''' </summary>
        Public Function ThisMonthEnd(ByVal dtVal As Date) As Date
            Dim myNextMonth As Date = DateSerial(ThisMonthStart(dtVal).Year, ThisMonthStart(dtVal).Month, 1).AddMonths(1)
            Return MonthStartDate(myNextMonth.Year, myNextMonth.Month).AddDays(-1)
        End Function

        Public Function ShowMonthRange() As String
            Return ThisMonthStart(Today).ToString("dd-MMM-yyyy") & " to " & ThisMonthEnd(Today).ToString("dd-MMM-yyyy")
        End Function
    End Class
End Namespace
