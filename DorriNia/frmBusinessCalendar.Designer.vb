<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBusinessCalendar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBusinessCalendar))
        Me.Label1 = New System.Windows.Forms.Label
        Me.udToday = New System.Windows.Forms.NumericUpDown
        Me.lblToday = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbBusinessWeek = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbWeekStart = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbAccountingPeriod = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtStartYear = New System.Windows.Forms.DateTimePicker
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpPeriodOneTY = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbHrStart = New System.Windows.Forms.ComboBox
        Me.cmbMinStart = New System.Windows.Forms.ComboBox
        Me.cmbHrEnd = New System.Windows.Forms.ComboBox
        Me.cmbMinEnd = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtHolidays = New System.Windows.Forms.TextBox
        Me.btnHolidays = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.dtpPeriodOneLY = New System.Windows.Forms.DateTimePicker
        Me.dtpPeriodOneNY = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbMonthStart = New System.Windows.Forms.ComboBox
        Me.lblMonthRange = New System.Windows.Forms.Label
        Me.udMonthStart = New System.Windows.Forms.NumericUpDown
        CType(Me.udToday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMonthStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Today Adjustment"
        '
        'udToday
        '
        Me.udToday.Location = New System.Drawing.Point(281, 18)
        Me.udToday.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udToday.Minimum = New Decimal(New Integer() {15, 0, 0, -2147483648})
        Me.udToday.Name = "udToday"
        Me.udToday.Size = New System.Drawing.Size(39, 20)
        Me.udToday.TabIndex = 3
        '
        'lblToday
        '
        Me.lblToday.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToday.Location = New System.Drawing.Point(199, 20)
        Me.lblToday.Name = "lblToday"
        Me.lblToday.Size = New System.Drawing.Size(76, 18)
        Me.lblToday.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Business Week"
        '
        'cmbBusinessWeek
        '
        Me.cmbBusinessWeek.FormattingEnabled = True
        Me.cmbBusinessWeek.Location = New System.Drawing.Point(199, 69)
        Me.cmbBusinessWeek.Name = "cmbBusinessWeek"
        Me.cmbBusinessWeek.Size = New System.Drawing.Size(121, 21)
        Me.cmbBusinessWeek.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Week Start"
        '
        'cmbWeekStart
        '
        Me.cmbWeekStart.FormattingEnabled = True
        Me.cmbWeekStart.Location = New System.Drawing.Point(199, 42)
        Me.cmbWeekStart.Name = "cmbWeekStart"
        Me.cmbWeekStart.Size = New System.Drawing.Size(121, 21)
        Me.cmbWeekStart.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Accounting Period"
        '
        'cmbAccountingPeriod
        '
        Me.cmbAccountingPeriod.FormattingEnabled = True
        Me.cmbAccountingPeriod.Location = New System.Drawing.Point(199, 147)
        Me.cmbAccountingPeriod.Name = "cmbAccountingPeriod"
        Me.cmbAccountingPeriod.Size = New System.Drawing.Size(121, 21)
        Me.cmbAccountingPeriod.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 236)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Start of Financial Year"
        '
        'dtStartYear
        '
        Me.dtStartYear.CustomFormat = "dd-MMM-yyyy"
        Me.dtStartYear.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStartYear.Location = New System.Drawing.Point(197, 230)
        Me.dtStartYear.Name = "dtStartYear"
        Me.dtStartYear.Size = New System.Drawing.Size(121, 20)
        Me.dtStartYear.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(426, 20)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(426, 67)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 12
        Me.btnExit.Text = "Close"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 266)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "End of First Period TY"
        '
        'dtpPeriodOneTY
        '
        Me.dtpPeriodOneTY.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPeriodOneTY.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPeriodOneTY.Location = New System.Drawing.Point(197, 260)
        Me.dtpPeriodOneTY.Name = "dtpPeriodOneTY"
        Me.dtpPeriodOneTY.Size = New System.Drawing.Size(121, 20)
        Me.dtpPeriodOneTY.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Business Day Start"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Business Day End"
        '
        'cmbHrStart
        '
        Me.cmbHrStart.FormattingEnabled = True
        Me.cmbHrStart.Location = New System.Drawing.Point(199, 96)
        Me.cmbHrStart.Name = "cmbHrStart"
        Me.cmbHrStart.Size = New System.Drawing.Size(66, 21)
        Me.cmbHrStart.TabIndex = 17
        '
        'cmbMinStart
        '
        Me.cmbMinStart.FormattingEnabled = True
        Me.cmbMinStart.Location = New System.Drawing.Point(271, 96)
        Me.cmbMinStart.Name = "cmbMinStart"
        Me.cmbMinStart.Size = New System.Drawing.Size(49, 21)
        Me.cmbMinStart.TabIndex = 18
        '
        'cmbHrEnd
        '
        Me.cmbHrEnd.FormattingEnabled = True
        Me.cmbHrEnd.Location = New System.Drawing.Point(199, 120)
        Me.cmbHrEnd.Name = "cmbHrEnd"
        Me.cmbHrEnd.Size = New System.Drawing.Size(66, 21)
        Me.cmbHrEnd.TabIndex = 19
        '
        'cmbMinEnd
        '
        Me.cmbMinEnd.FormattingEnabled = True
        Me.cmbMinEnd.Location = New System.Drawing.Point(271, 120)
        Me.cmbMinEnd.Name = "cmbMinEnd"
        Me.cmbMinEnd.Size = New System.Drawing.Size(49, 21)
        Me.cmbMinEnd.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 207)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Holiday List"
        '
        'txtHolidays
        '
        Me.txtHolidays.Location = New System.Drawing.Point(77, 204)
        Me.txtHolidays.Name = "txtHolidays"
        Me.txtHolidays.Size = New System.Drawing.Size(241, 20)
        Me.txtHolidays.TabIndex = 22
        '
        'btnHolidays
        '
        Me.btnHolidays.Location = New System.Drawing.Point(333, 202)
        Me.btnHolidays.Name = "btnHolidays"
        Me.btnHolidays.Size = New System.Drawing.Size(30, 23)
        Me.btnHolidays.TabIndex = 23
        Me.btnHolidays.Text = "..."
        Me.btnHolidays.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 290)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "End of First Period LY"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 312)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "End of First Period NY"
        '
        'dtpPeriodOneLY
        '
        Me.dtpPeriodOneLY.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPeriodOneLY.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPeriodOneLY.Location = New System.Drawing.Point(197, 286)
        Me.dtpPeriodOneLY.Name = "dtpPeriodOneLY"
        Me.dtpPeriodOneLY.Size = New System.Drawing.Size(121, 20)
        Me.dtpPeriodOneLY.TabIndex = 14
        '
        'dtpPeriodOneNY
        '
        Me.dtpPeriodOneNY.CustomFormat = "dd-MMM-yyyy"
        Me.dtpPeriodOneNY.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPeriodOneNY.Location = New System.Drawing.Point(197, 312)
        Me.dtpPeriodOneNY.Name = "dtpPeriodOneNY"
        Me.dtpPeriodOneNY.Size = New System.Drawing.Size(121, 20)
        Me.dtpPeriodOneNY.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Month Start"
        '
        'cmbMonthStart
        '
        Me.cmbMonthStart.FormattingEnabled = True
        Me.cmbMonthStart.Location = New System.Drawing.Point(197, 177)
        Me.cmbMonthStart.Name = "cmbMonthStart"
        Me.cmbMonthStart.Size = New System.Drawing.Size(121, 21)
        Me.cmbMonthStart.TabIndex = 28
        '
        'lblMonthRange
        '
        Me.lblMonthRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonthRange.Location = New System.Drawing.Point(330, 178)
        Me.lblMonthRange.Name = "lblMonthRange"
        Me.lblMonthRange.Size = New System.Drawing.Size(171, 23)
        Me.lblMonthRange.TabIndex = 29
        '
        'udMonthStart
        '
        Me.udMonthStart.Location = New System.Drawing.Point(133, 178)
        Me.udMonthStart.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udMonthStart.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udMonthStart.Name = "udMonthStart"
        Me.udMonthStart.Size = New System.Drawing.Size(58, 20)
        Me.udMonthStart.TabIndex = 30
        Me.udMonthStart.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmBusinessCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(526, 364)
        Me.Controls.Add(Me.udMonthStart)
        Me.Controls.Add(Me.lblMonthRange)
        Me.Controls.Add(Me.cmbMonthStart)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnHolidays)
        Me.Controls.Add(Me.txtHolidays)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbMinEnd)
        Me.Controls.Add(Me.cmbHrEnd)
        Me.Controls.Add(Me.cmbMinStart)
        Me.Controls.Add(Me.cmbHrStart)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dtpPeriodOneNY)
        Me.Controls.Add(Me.dtpPeriodOneLY)
        Me.Controls.Add(Me.dtpPeriodOneTY)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.dtStartYear)
        Me.Controls.Add(Me.cmbAccountingPeriod)
        Me.Controls.Add(Me.cmbWeekStart)
        Me.Controls.Add(Me.cmbBusinessWeek)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblToday)
        Me.Controls.Add(Me.udToday)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBusinessCalendar"
        Me.Text = "BusinessCalendar"
        CType(Me.udToday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMonthStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udToday As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblToday As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbBusinessWeek As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbWeekStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbAccountingPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtStartYear As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpPeriodOneTY As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbHrStart As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinStart As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHrEnd As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMinEnd As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHolidays As System.Windows.Forms.TextBox
    Friend WithEvents btnHolidays As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpPeriodOneLY As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpPeriodOneNY As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbMonthStart As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonthRange As System.Windows.Forms.Label
    Friend WithEvents udMonthStart As System.Windows.Forms.NumericUpDown
End Class
