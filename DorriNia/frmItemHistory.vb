' Shows per-month statistics for one schedule entry read from schedule.xml in the shared folder.
' The Load event only fills the twelve month headings, which do not depend on the item. A caller
' must invoke LoadScheduleItem to build xSchedule and fill the item labels. LoadValues and
' LoadWizard then read lScheduleID.Text and lApplication.Text, so those labels act as shared
' state. The Go button hands the chosen wizard and the schedule id on to ShowScheduleForm.
Imports LanmeLin.AlraTro
Public Class frmItemHistory
    ''' <summary>
    ''' Created by LoadScheduleItem; every later lookup queries it by ScheduleID, using the value
    ''' held in lScheduleID.Text.
    ''' </summary>
    Private xSchedule As clsRecordDoc
    Private xIndex() As String
    Private CurrentIndex As Integer
    Private Sub frmItemHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDates()
    End Sub
    ''' <summary>
    ''' Heading N sits over the CountNN and TotalTimeNN fields loaded in LoadValues, so each column
    ''' is a calendar month rather than a count of months back.
    ''' </summary>
    Private Sub LoadDates()
        lMonth01.Text = DateLabel(1)
        lMonth02.Text = DateLabel(2)
        lMonth03.Text = DateLabel(3)
        lMonth04.Text = DateLabel(4)
        lMonth05.Text = DateLabel(5)
        lMonth06.Text = DateLabel(6)
        lMonth07.Text = DateLabel(7)
        lMonth08.Text = DateLabel(8)
        lMonth09.Text = DateLabel(9)
        lMonth10.Text = DateLabel(10)
        lMonth11.Text = DateLabel(11)
        lMonth12.Text = DateLabel(12)
    End Sub
    ''' <summary>
    ''' MonthNumber is a calendar month (1 to 12), not a distance from today. A month not yet past
    ''' this year takes last year's date: on any day in May 2024, months 1 to 4 show 2024 and months
    ''' 5 to 12 show 2023.
    ''' </summary>
    Private Function DateLabel(ByVal MonthNumber As Integer) As String
        Dim Month As Integer
        Dim Year As Integer
        Year = Today.Year
        Month = MonthNumber
        If Today.Month <= MonthNumber Then
            Year = Year - 1
        End If
        ' The month abbreviation comes from the current culture, followed by a hyphen and the
        ' four-digit year.
        Return DateSerial(Year, Month, 1).ToString("MMM-yyyy")
    End Function
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Count labels show the raw field text. CalcAverage re-reads the same count field along with
    ''' its matching TotalTime field.
    ''' </summary>
    Private Sub LoadValues()
        lCount01.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count01", "")
        LCount02.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count02", "")
        lCount03.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count03", "")
        lCount04.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count04", "")
        lCount05.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count05", "")
        lCount06.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count06", "")
        lCount07.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count07", "")
        lCount08.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count08", "")
        lCount09.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count09", "")
        lCount10.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count10", "")
        lCount11.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count11", "")
        lCount12.Text = xSchedule.GetField("ScheduleID", lScheduleID.Text, "Count12", "")
        lAvg01.Text = CalcAverage("Count01", "TotalTime01")
        lAvg02.Text = CalcAverage("Count02", "TotalTime02")
        lAvg03.Text = CalcAverage("Count03", "TotalTime03")
        lAvg04.Text = CalcAverage("Count04", "TotalTime04")
        lAvg05.Text = CalcAverage("Count05", "TotalTime05")
        lAvg06.Text = CalcAverage("Count06", "TotalTime06")
        lAvg07.Text = CalcAverage("Count07", "TotalTime07")
        lAvg08.Text = CalcAverage("Count08", "TotalTime08")
        lAvg09.Text = CalcAverage("Count09", "TotalTime09")
        lAvg10.Text = CalcAverage("Count10", "TotalTime10")
        lAvg11.Text = CalcAverage("Count11", "TotalTime11")
        lAvg12.Text = CalcAverage("Count12", "TotalTime12")
    End Sub
    ''' <summary>
    ''' Returns an empty string when the count is blank, non-numeric or zero, or when the total is
    ''' non-numeric. Otherwise it returns total divided by count, to two decimals.
    ''' </summary>
    Private Function CalcAverage(ByVal CountTag As String, ByVal TotalTag As String) As String
        Dim Count As String
        Dim Total As String
        Dim CountVal As Integer
        Dim TotalVal As Integer
        Dim Average As Double
        Count = xSchedule.GetField("ScheduleID", lScheduleID.Text, CountTag, "")
        Total = xSchedule.GetField("ScheduleID", lScheduleID.Text, TotalTag, "")
        If Count = "" Then
            Return ""
        End If
        If IsNumeric(Count) Then
            ' CInt rounds a fractional string to the nearest whole number, with ties going to the
            ' even number, so "2.5" becomes 2.
            CountVal = CInt(Count)
            If CountVal = 0 Then
                Return ""
            End If
            If IsNumeric(Total) Then
                TotalVal = CInt(Total)
                ' The / operator gives a Double, so the fraction is kept: total 25 and count 4
                ' give 6.25, while total 25 and count 3 give 8.333…, shown as "8.33".
                Average = TotalVal / CountVal
                Return Average.ToString("0.00")
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' This is the public entry point, and the order of its steps matters. The document must be
    ''' loaded before any field is read.
    ''' </summary>
    Public Sub LoadScheduleItem(ByVal ItemId As String)
        xSchedule = New clsRecordDoc
        xSchedule.LoadDoc(AlraTroShared.SharedFolder() & "schedule.xml", "Schedule")
        ' This must come before LoadValues, because every count and average lookup takes the id
        ' from this label.
        lScheduleID.Text = ItemId
        lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
        lFileName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleFile", "")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")
        LoadValues()
        ' This runs after lApplication has been filled, because LoadWizard reads the application
        ' name from that label.
        LoadWizard()
        Me.Text = "Schedule Statistics for Item " & ItemId
    End Sub

    Private Sub LoadWizard()
        ' Fills the wizard combo for this item's application; btnGo later reads the chosen text
        ' from it.
        AlraTroShared.LoadWizardCombo(cmbWizard, lApplication.Text, 6)
    End Sub
    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' Passes the combo's current text together with the id of the item shown on this form.
        ShowScheduleForm(cmbWizard.Text, lScheduleID.Text)
    End Sub
End Class
