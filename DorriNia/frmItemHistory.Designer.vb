<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmItemHistory))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lScheduleID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lApplication = New System.Windows.Forms.Label()
        Me.cmbWizard = New System.Windows.Forms.ComboBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lScheduleName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lFileName = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lMonth12 = New System.Windows.Forms.Label()
        Me.lMonth01 = New System.Windows.Forms.Label()
        Me.lMonth02 = New System.Windows.Forms.Label()
        Me.lMonth03 = New System.Windows.Forms.Label()
        Me.lMonth04 = New System.Windows.Forms.Label()
        Me.lMonth05 = New System.Windows.Forms.Label()
        Me.lMonth06 = New System.Windows.Forms.Label()
        Me.lMonth07 = New System.Windows.Forms.Label()
        Me.lMonth08 = New System.Windows.Forms.Label()
        Me.lMonth09 = New System.Windows.Forms.Label()
        Me.lMonth10 = New System.Windows.Forms.Label()
        Me.lMonth11 = New System.Windows.Forms.Label()
        Me.lHead1 = New System.Windows.Forms.Label()
        Me.lHead2 = New System.Windows.Forms.Label()
        Me.lCount01 = New System.Windows.Forms.Label()
        Me.LCount02 = New System.Windows.Forms.Label()
        Me.lCount03 = New System.Windows.Forms.Label()
        Me.lCount05 = New System.Windows.Forms.Label()
        Me.lCount04 = New System.Windows.Forms.Label()
        Me.lCount06 = New System.Windows.Forms.Label()
        Me.lCount07 = New System.Windows.Forms.Label()
        Me.lCount08 = New System.Windows.Forms.Label()
        Me.lCount09 = New System.Windows.Forms.Label()
        Me.lCount10 = New System.Windows.Forms.Label()
        Me.lCount11 = New System.Windows.Forms.Label()
        Me.lCount12 = New System.Windows.Forms.Label()
        Me.lAvg01 = New System.Windows.Forms.Label()
        Me.lAvg02 = New System.Windows.Forms.Label()
        Me.lAvg03 = New System.Windows.Forms.Label()
        Me.lAvg04 = New System.Windows.Forms.Label()
        Me.lAvg05 = New System.Windows.Forms.Label()
        Me.lAvg06 = New System.Windows.Forms.Label()
        Me.lAvg07 = New System.Windows.Forms.Label()
        Me.lAvg08 = New System.Windows.Forms.Label()
        Me.lAvg09 = New System.Windows.Forms.Label()
        Me.lAvg10 = New System.Windows.Forms.Label()
        Me.lAvg11 = New System.Windows.Forms.Label()
        Me.lAvg12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Schedule ID"
        '
        'lScheduleID
        '
        Me.lScheduleID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleID.Location = New System.Drawing.Point(84, 9)
        Me.lScheduleID.Name = "lScheduleID"
        Me.lScheduleID.Size = New System.Drawing.Size(100, 23)
        Me.lScheduleID.TabIndex = 2
        Me.lScheduleID.Text = " "
        Me.lScheduleID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(297, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Application"
        '
        'lApplication
        '
        Me.lApplication.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lApplication.Location = New System.Drawing.Point(362, 9)
        Me.lApplication.Name = "lApplication"
        Me.lApplication.Size = New System.Drawing.Size(143, 23)
        Me.lApplication.TabIndex = 9
        Me.lApplication.Text = " "
        '
        'cmbWizard
        '
        Me.cmbWizard.FormattingEnabled = True
        Me.cmbWizard.Location = New System.Drawing.Point(527, 11)
        Me.cmbWizard.Name = "cmbWizard"
        Me.cmbWizard.Size = New System.Drawing.Size(121, 21)
        Me.cmbWizard.TabIndex = 25
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(674, 11)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(22, 19)
        Me.btnGo.TabIndex = 26
        Me.btnGo.Text = ">"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Name"
        '
        'lScheduleName
        '
        Me.lScheduleName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lScheduleName.Location = New System.Drawing.Point(84, 40)
        Me.lScheduleName.Name = "lScheduleName"
        Me.lScheduleName.Size = New System.Drawing.Size(270, 23)
        Me.lScheduleName.TabIndex = 28
        Me.lScheduleName.Text = " "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "FileName"
        '
        'lFileName
        '
        Me.lFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lFileName.Location = New System.Drawing.Point(84, 71)
        Me.lFileName.Name = "lFileName"
        Me.lFileName.Size = New System.Drawing.Size(485, 23)
        Me.lFileName.TabIndex = 30
        Me.lFileName.Text = " "
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(621, 71)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 31
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lMonth12
        '
        Me.lMonth12.AutoSize = True
        Me.lMonth12.Location = New System.Drawing.Point(154, 412)
        Me.lMonth12.Name = "lMonth12"
        Me.lMonth12.Size = New System.Drawing.Size(49, 13)
        Me.lMonth12.TabIndex = 32
        Me.lMonth12.Text = "Month12"
        '
        'lMonth01
        '
        Me.lMonth01.AutoSize = True
        Me.lMonth01.Location = New System.Drawing.Point(154, 136)
        Me.lMonth01.Name = "lMonth01"
        Me.lMonth01.Size = New System.Drawing.Size(49, 13)
        Me.lMonth01.TabIndex = 32
        Me.lMonth01.Text = "Month01"
        '
        'lMonth02
        '
        Me.lMonth02.AutoSize = True
        Me.lMonth02.Location = New System.Drawing.Point(154, 162)
        Me.lMonth02.Name = "lMonth02"
        Me.lMonth02.Size = New System.Drawing.Size(49, 13)
        Me.lMonth02.TabIndex = 32
        Me.lMonth02.Text = "Month00"
        '
        'lMonth03
        '
        Me.lMonth03.AutoSize = True
        Me.lMonth03.Location = New System.Drawing.Point(154, 187)
        Me.lMonth03.Name = "lMonth03"
        Me.lMonth03.Size = New System.Drawing.Size(49, 13)
        Me.lMonth03.TabIndex = 32
        Me.lMonth03.Text = "Month00"
        '
        'lMonth04
        '
        Me.lMonth04.AutoSize = True
        Me.lMonth04.Location = New System.Drawing.Point(154, 211)
        Me.lMonth04.Name = "lMonth04"
        Me.lMonth04.Size = New System.Drawing.Size(49, 13)
        Me.lMonth04.TabIndex = 32
        Me.lMonth04.Text = "Month00"
        '
        'lMonth05
        '
        Me.lMonth05.AutoSize = True
        Me.lMonth05.Location = New System.Drawing.Point(154, 238)
        Me.lMonth05.Name = "lMonth05"
        Me.lMonth05.Size = New System.Drawing.Size(49, 13)
        Me.lMonth05.TabIndex = 32
        Me.lMonth05.Text = "Month00"
        '
        'lMonth06
        '
        Me.lMonth06.AutoSize = True
        Me.lMonth06.Location = New System.Drawing.Point(154, 261)
        Me.lMonth06.Name = "lMonth06"
        Me.lMonth06.Size = New System.Drawing.Size(49, 13)
        Me.lMonth06.TabIndex = 32
        Me.lMonth06.Text = "Month00"
        '
        'lMonth07
        '
        Me.lMonth07.AutoSize = True
        Me.lMonth07.Location = New System.Drawing.Point(154, 286)
        Me.lMonth07.Name = "lMonth07"
        Me.lMonth07.Size = New System.Drawing.Size(49, 13)
        Me.lMonth07.TabIndex = 32
        Me.lMonth07.Text = "Month00"
        '
        'lMonth08
        '
        Me.lMonth08.AutoSize = True
        Me.lMonth08.Location = New System.Drawing.Point(154, 311)
        Me.lMonth08.Name = "lMonth08"
        Me.lMonth08.Size = New System.Drawing.Size(49, 13)
        Me.lMonth08.TabIndex = 32
        Me.lMonth08.Text = "Month00"
        '
        'lMonth09
        '
        Me.lMonth09.AutoSize = True
        Me.lMonth09.Location = New System.Drawing.Point(154, 336)
        Me.lMonth09.Name = "lMonth09"
        Me.lMonth09.Size = New System.Drawing.Size(49, 13)
        Me.lMonth09.TabIndex = 32
        Me.lMonth09.Text = "Month00"
        '
        'lMonth10
        '
        Me.lMonth10.AutoSize = True
        Me.lMonth10.Location = New System.Drawing.Point(154, 363)
        Me.lMonth10.Name = "lMonth10"
        Me.lMonth10.Size = New System.Drawing.Size(49, 13)
        Me.lMonth10.TabIndex = 32
        Me.lMonth10.Text = "Month00"
        '
        'lMonth11
        '
        Me.lMonth11.AutoSize = True
        Me.lMonth11.Location = New System.Drawing.Point(154, 390)
        Me.lMonth11.Name = "lMonth11"
        Me.lMonth11.Size = New System.Drawing.Size(49, 13)
        Me.lMonth11.TabIndex = 32
        Me.lMonth11.Text = "Month00"
        '
        'lHead1
        '
        Me.lHead1.AutoSize = True
        Me.lHead1.Location = New System.Drawing.Point(245, 115)
        Me.lHead1.Name = "lHead1"
        Me.lHead1.Size = New System.Drawing.Size(35, 13)
        Me.lHead1.TabIndex = 33
        Me.lHead1.Text = "Count"
        '
        'lHead2
        '
        Me.lHead2.AutoSize = True
        Me.lHead2.Location = New System.Drawing.Point(343, 115)
        Me.lHead2.Name = "lHead2"
        Me.lHead2.Size = New System.Drawing.Size(47, 13)
        Me.lHead2.TabIndex = 33
        Me.lHead2.Text = "Average"
        '
        'lCount01
        '
        Me.lCount01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount01.Location = New System.Drawing.Point(231, 134)
        Me.lCount01.Name = "lCount01"
        Me.lCount01.Size = New System.Drawing.Size(51, 15)
        Me.lCount01.TabIndex = 32
        Me.lCount01.Text = "Month00"
        Me.lCount01.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LCount02
        '
        Me.LCount02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LCount02.Location = New System.Drawing.Point(229, 156)
        Me.LCount02.Name = "LCount02"
        Me.LCount02.Size = New System.Drawing.Size(51, 15)
        Me.LCount02.TabIndex = 32
        Me.LCount02.Text = "Month00"
        Me.LCount02.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount03
        '
        Me.lCount03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount03.Location = New System.Drawing.Point(229, 182)
        Me.lCount03.Name = "lCount03"
        Me.lCount03.Size = New System.Drawing.Size(51, 15)
        Me.lCount03.TabIndex = 32
        Me.lCount03.Text = "Month00"
        Me.lCount03.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount05
        '
        Me.lCount05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount05.Location = New System.Drawing.Point(229, 231)
        Me.lCount05.Name = "lCount05"
        Me.lCount05.Size = New System.Drawing.Size(51, 15)
        Me.lCount05.TabIndex = 32
        Me.lCount05.Text = "Month00"
        Me.lCount05.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount04
        '
        Me.lCount04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount04.Location = New System.Drawing.Point(229, 209)
        Me.lCount04.Name = "lCount04"
        Me.lCount04.Size = New System.Drawing.Size(51, 15)
        Me.lCount04.TabIndex = 32
        Me.lCount04.Text = "Month00"
        Me.lCount04.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount06
        '
        Me.lCount06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount06.Location = New System.Drawing.Point(229, 258)
        Me.lCount06.Name = "lCount06"
        Me.lCount06.Size = New System.Drawing.Size(51, 15)
        Me.lCount06.TabIndex = 32
        Me.lCount06.Text = "Month00"
        Me.lCount06.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount07
        '
        Me.lCount07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount07.Location = New System.Drawing.Point(229, 281)
        Me.lCount07.Name = "lCount07"
        Me.lCount07.Size = New System.Drawing.Size(51, 15)
        Me.lCount07.TabIndex = 32
        Me.lCount07.Text = "Month00"
        Me.lCount07.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount08
        '
        Me.lCount08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount08.Location = New System.Drawing.Point(229, 306)
        Me.lCount08.Name = "lCount08"
        Me.lCount08.Size = New System.Drawing.Size(51, 15)
        Me.lCount08.TabIndex = 32
        Me.lCount08.Text = "Month00"
        Me.lCount08.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount09
        '
        Me.lCount09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount09.Location = New System.Drawing.Point(229, 331)
        Me.lCount09.Name = "lCount09"
        Me.lCount09.Size = New System.Drawing.Size(51, 15)
        Me.lCount09.TabIndex = 32
        Me.lCount09.Text = "Month00"
        Me.lCount09.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount10
        '
        Me.lCount10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount10.Location = New System.Drawing.Point(229, 358)
        Me.lCount10.Name = "lCount10"
        Me.lCount10.Size = New System.Drawing.Size(51, 15)
        Me.lCount10.TabIndex = 32
        Me.lCount10.Text = "Month00"
        Me.lCount10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount11
        '
        Me.lCount11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount11.Location = New System.Drawing.Point(229, 383)
        Me.lCount11.Name = "lCount11"
        Me.lCount11.Size = New System.Drawing.Size(51, 15)
        Me.lCount11.TabIndex = 32
        Me.lCount11.Text = "Month00"
        Me.lCount11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lCount12
        '
        Me.lCount12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lCount12.Location = New System.Drawing.Point(229, 410)
        Me.lCount12.Name = "lCount12"
        Me.lCount12.Size = New System.Drawing.Size(51, 15)
        Me.lCount12.TabIndex = 32
        Me.lCount12.Text = "Month00"
        Me.lCount12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg01
        '
        Me.lAvg01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg01.Location = New System.Drawing.Point(339, 134)
        Me.lAvg01.Name = "lAvg01"
        Me.lAvg01.Size = New System.Drawing.Size(51, 15)
        Me.lAvg01.TabIndex = 32
        Me.lAvg01.Text = "Month00"
        Me.lAvg01.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg02
        '
        Me.lAvg02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg02.Location = New System.Drawing.Point(339, 156)
        Me.lAvg02.Name = "lAvg02"
        Me.lAvg02.Size = New System.Drawing.Size(51, 15)
        Me.lAvg02.TabIndex = 32
        Me.lAvg02.Text = "Month00"
        Me.lAvg02.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg03
        '
        Me.lAvg03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg03.Location = New System.Drawing.Point(339, 182)
        Me.lAvg03.Name = "lAvg03"
        Me.lAvg03.Size = New System.Drawing.Size(51, 15)
        Me.lAvg03.TabIndex = 32
        Me.lAvg03.Text = "Month00"
        Me.lAvg03.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg04
        '
        Me.lAvg04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg04.Location = New System.Drawing.Point(339, 207)
        Me.lAvg04.Name = "lAvg04"
        Me.lAvg04.Size = New System.Drawing.Size(51, 15)
        Me.lAvg04.TabIndex = 32
        Me.lAvg04.Text = "Month00"
        Me.lAvg04.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg05
        '
        Me.lAvg05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg05.Location = New System.Drawing.Point(339, 231)
        Me.lAvg05.Name = "lAvg05"
        Me.lAvg05.Size = New System.Drawing.Size(51, 15)
        Me.lAvg05.TabIndex = 32
        Me.lAvg05.Text = "Month00"
        Me.lAvg05.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg06
        '
        Me.lAvg06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg06.Location = New System.Drawing.Point(339, 258)
        Me.lAvg06.Name = "lAvg06"
        Me.lAvg06.Size = New System.Drawing.Size(51, 15)
        Me.lAvg06.TabIndex = 32
        Me.lAvg06.Text = "Month00"
        Me.lAvg06.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg07
        '
        Me.lAvg07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg07.Location = New System.Drawing.Point(339, 281)
        Me.lAvg07.Name = "lAvg07"
        Me.lAvg07.Size = New System.Drawing.Size(51, 15)
        Me.lAvg07.TabIndex = 32
        Me.lAvg07.Text = "Month00"
        Me.lAvg07.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg08
        '
        Me.lAvg08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg08.Location = New System.Drawing.Point(339, 306)
        Me.lAvg08.Name = "lAvg08"
        Me.lAvg08.Size = New System.Drawing.Size(51, 15)
        Me.lAvg08.TabIndex = 32
        Me.lAvg08.Text = "Month00"
        Me.lAvg08.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg09
        '
        Me.lAvg09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg09.Location = New System.Drawing.Point(339, 331)
        Me.lAvg09.Name = "lAvg09"
        Me.lAvg09.Size = New System.Drawing.Size(51, 15)
        Me.lAvg09.TabIndex = 32
        Me.lAvg09.Text = "Month00"
        Me.lAvg09.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg10
        '
        Me.lAvg10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg10.Location = New System.Drawing.Point(339, 356)
        Me.lAvg10.Name = "lAvg10"
        Me.lAvg10.Size = New System.Drawing.Size(51, 15)
        Me.lAvg10.TabIndex = 32
        Me.lAvg10.Text = "Month00"
        Me.lAvg10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg11
        '
        Me.lAvg11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg11.Location = New System.Drawing.Point(339, 385)
        Me.lAvg11.Name = "lAvg11"
        Me.lAvg11.Size = New System.Drawing.Size(51, 15)
        Me.lAvg11.TabIndex = 32
        Me.lAvg11.Text = "Month00"
        Me.lAvg11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lAvg12
        '
        Me.lAvg12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lAvg12.Location = New System.Drawing.Point(339, 410)
        Me.lAvg12.Name = "lAvg12"
        Me.lAvg12.Size = New System.Drawing.Size(51, 15)
        Me.lAvg12.TabIndex = 32
        Me.lAvg12.Text = "Month00"
        Me.lAvg12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmItemHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(719, 467)
        Me.Controls.Add(Me.lHead2)
        Me.Controls.Add(Me.lHead1)
        Me.Controls.Add(Me.lMonth11)
        Me.Controls.Add(Me.lMonth10)
        Me.Controls.Add(Me.lMonth09)
        Me.Controls.Add(Me.lMonth08)
        Me.Controls.Add(Me.lMonth07)
        Me.Controls.Add(Me.lMonth06)
        Me.Controls.Add(Me.lMonth05)
        Me.Controls.Add(Me.lMonth04)
        Me.Controls.Add(Me.lMonth03)
        Me.Controls.Add(Me.lMonth02)
        Me.Controls.Add(Me.lMonth01)
        Me.Controls.Add(Me.lCount04)
        Me.Controls.Add(Me.lCount12)
        Me.Controls.Add(Me.lCount11)
        Me.Controls.Add(Me.lCount10)
        Me.Controls.Add(Me.lCount09)
        Me.Controls.Add(Me.lCount08)
        Me.Controls.Add(Me.lCount07)
        Me.Controls.Add(Me.lCount06)
        Me.Controls.Add(Me.lCount05)
        Me.Controls.Add(Me.lCount03)
        Me.Controls.Add(Me.LCount02)
        Me.Controls.Add(Me.lAvg12)
        Me.Controls.Add(Me.lAvg11)
        Me.Controls.Add(Me.lAvg10)
        Me.Controls.Add(Me.lAvg09)
        Me.Controls.Add(Me.lAvg08)
        Me.Controls.Add(Me.lAvg07)
        Me.Controls.Add(Me.lAvg06)
        Me.Controls.Add(Me.lAvg05)
        Me.Controls.Add(Me.lAvg04)
        Me.Controls.Add(Me.lAvg03)
        Me.Controls.Add(Me.lAvg02)
        Me.Controls.Add(Me.lAvg01)
        Me.Controls.Add(Me.lCount01)
        Me.Controls.Add(Me.lMonth12)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lFileName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lScheduleName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.cmbWizard)
        Me.Controls.Add(Me.lApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lScheduleID)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmItemHistory"
        Me.Text = "Item Stats"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lScheduleID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lApplication As System.Windows.Forms.Label
    Friend WithEvents cmbWizard As System.Windows.Forms.ComboBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lScheduleName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lFileName As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lMonth12 As System.Windows.Forms.Label
    Friend WithEvents lMonth01 As System.Windows.Forms.Label
    Friend WithEvents lMonth02 As System.Windows.Forms.Label
    Friend WithEvents lMonth03 As System.Windows.Forms.Label
    Friend WithEvents lMonth04 As System.Windows.Forms.Label
    Friend WithEvents lMonth05 As System.Windows.Forms.Label
    Friend WithEvents lMonth06 As System.Windows.Forms.Label
    Friend WithEvents lMonth07 As System.Windows.Forms.Label
    Friend WithEvents lMonth08 As System.Windows.Forms.Label
    Friend WithEvents lMonth09 As System.Windows.Forms.Label
    Friend WithEvents lMonth10 As System.Windows.Forms.Label
    Friend WithEvents lMonth11 As System.Windows.Forms.Label
    Friend WithEvents lHead1 As System.Windows.Forms.Label
    Friend WithEvents lHead2 As System.Windows.Forms.Label
    Friend WithEvents lCount01 As System.Windows.Forms.Label
    Friend WithEvents LCount02 As System.Windows.Forms.Label
    Friend WithEvents lCount03 As System.Windows.Forms.Label
    Friend WithEvents lCount05 As System.Windows.Forms.Label
    Friend WithEvents lCount04 As System.Windows.Forms.Label
    Friend WithEvents lCount06 As System.Windows.Forms.Label
    Friend WithEvents lCount07 As System.Windows.Forms.Label
    Friend WithEvents lCount08 As System.Windows.Forms.Label
    Friend WithEvents lCount09 As System.Windows.Forms.Label
    Friend WithEvents lCount10 As System.Windows.Forms.Label
    Friend WithEvents lCount11 As System.Windows.Forms.Label
    Friend WithEvents lCount12 As System.Windows.Forms.Label
    Friend WithEvents lAvg01 As System.Windows.Forms.Label
    Friend WithEvents lAvg02 As System.Windows.Forms.Label
    Friend WithEvents lAvg03 As System.Windows.Forms.Label
    Friend WithEvents lAvg04 As System.Windows.Forms.Label
    Friend WithEvents lAvg05 As System.Windows.Forms.Label
    Friend WithEvents lAvg06 As System.Windows.Forms.Label
    Friend WithEvents lAvg07 As System.Windows.Forms.Label
    Friend WithEvents lAvg08 As System.Windows.Forms.Label
    Friend WithEvents lAvg09 As System.Windows.Forms.Label
    Friend WithEvents lAvg10 As System.Windows.Forms.Label
    Friend WithEvents lAvg11 As System.Windows.Forms.Label
    Friend WithEvents lAvg12 As System.Windows.Forms.Label
End Class
