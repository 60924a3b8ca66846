<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBurst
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBurst))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtReportName = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBurstFile = New System.Windows.Forms.TextBox()
        Me.lbBurst = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.cmbParameter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbOtherParameters = New System.Windows.Forms.ComboBox()
        Me.txtOtherParamVal = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnBrowseBurstFile = New System.Windows.Forms.Button()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.lblProcessing = New System.Windows.Forms.Label()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWorkFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenControlFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenBurstFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomainShortcutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistorySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadStandardMessageFromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyStandardFormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyStandardOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckEmailDomainsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TagFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportSchedulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlraTroHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LatestVersionInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutDorriNiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmailMessage = New System.Windows.Forms.TextBox()
        Me.lblEmailFile = New System.Windows.Forms.Label()
        Me.txtEmailFile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTagFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseTagFile = New System.Windows.Forms.Button()
        Me.lOtherParam = New System.Windows.Forms.Label()
        Me.cmbSelect = New System.Windows.Forms.ComboBox()
        Me.gbSelect = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSelectTo = New System.Windows.Forms.TextBox()
        Me.txtSelectFrom = New System.Windows.Forms.TextBox()
        Me.lLineNo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAttach = New System.Windows.Forms.TextBox()
        Me.btnBrowseAttach = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.dgParameters = New System.Windows.Forms.DataGridView()
        Me.Parameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbParameters = New System.Windows.Forms.GroupBox()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.txtDestination = New System.Windows.Forms.TextBox()
        Me.cmbPrinters = New System.Windows.Forms.ComboBox()
        Me.lblDest = New System.Windows.Forms.Label()
        Me.cmbFormat = New System.Windows.Forms.ComboBox()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.cmbOutput = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearchFor = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.gbSelect.SuspendLayout()
        CType(Me.dgParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Report File"
        '
        'txtReportName
        '
        Me.txtReportName.Location = New System.Drawing.Point(83, 37)
        Me.txtReportName.Name = "txtReportName"
        Me.txtReportName.Size = New System.Drawing.Size(752, 20)
        Me.txtReportName.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(841, 35)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(31, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Detail File"
        '
        'txtBurstFile
        '
        Me.txtBurstFile.Location = New System.Drawing.Point(82, 63)
        Me.txtBurstFile.Name = "txtBurstFile"
        Me.txtBurstFile.Size = New System.Drawing.Size(753, 20)
        Me.txtBurstFile.TabIndex = 4
        '
        'lbBurst
        '
        Me.lbBurst.FormattingEnabled = True
        Me.lbBurst.Location = New System.Drawing.Point(80, 173)
        Me.lbBurst.Name = "lbBurst"
        Me.lbBurst.Size = New System.Drawing.Size(119, 199)
        Me.lbBurst.TabIndex = 5
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(12, 173)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(62, 23)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(12, 202)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(62, 23)
        Me.btnRemove.TabIndex = 7
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'cmbParameter
        '
        Me.cmbParameter.FormattingEnabled = True
        Me.cmbParameter.Location = New System.Drawing.Point(82, 137)
        Me.cmbParameter.Name = "cmbParameter"
        Me.cmbParameter.Size = New System.Drawing.Size(121, 21)
        Me.cmbParameter.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Parameter"
        '
        'cmbOtherParameters
        '
        Me.cmbOtherParameters.FormattingEnabled = True
        Me.cmbOtherParameters.Location = New System.Drawing.Point(323, 137)
        Me.cmbOtherParameters.Name = "cmbOtherParameters"
        Me.cmbOtherParameters.Size = New System.Drawing.Size(121, 21)
        Me.cmbOtherParameters.TabIndex = 21
        '
        'txtOtherParamVal
        '
        Me.txtOtherParamVal.Location = New System.Drawing.Point(450, 137)
        Me.txtOtherParamVal.Name = "txtOtherParamVal"
        Me.txtOtherParamVal.Size = New System.Drawing.Size(120, 20)
        Me.txtOtherParamVal.TabIndex = 22
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(888, 35)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 23
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnBrowseBurstFile
        '
        Me.btnBrowseBurstFile.Location = New System.Drawing.Point(841, 63)
        Me.btnBrowseBurstFile.Name = "btnBrowseBurstFile"
        Me.btnBrowseBurstFile.Size = New System.Drawing.Size(31, 23)
        Me.btnBrowseBurstFile.TabIndex = 24
        Me.btnBrowseBurstFile.Text = "..."
        Me.btnBrowseBurstFile.UseVisualStyleBackColor = True
        '
        'btnProcess
        '
        Me.btnProcess.Location = New System.Drawing.Point(636, 134)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(66, 23)
        Me.btnProcess.TabIndex = 25
        Me.btnProcess.Text = "Run Now"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'lblProcessing
        '
        Me.lblProcessing.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProcessing.Location = New System.Drawing.Point(636, 95)
        Me.lblProcessing.Name = "lblProcessing"
        Me.lblProcessing.Size = New System.Drawing.Size(327, 38)
        Me.lblProcessing.TabIndex = 26
        Me.lblProcessing.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnPause
        '
        Me.btnPause.Location = New System.Drawing.Point(897, 134)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(66, 23)
        Me.btnPause.TabIndex = 27
        Me.btnPause.Text = "Pause"
        Me.btnPause.UseVisualStyleBackColor = True
        Me.btnPause.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 24)
        Me.MenuStrip1.TabIndex = 28
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWorkFileToolStripMenuItem, Me.OpenControlFileToolStripMenuItem, Me.OpenReportToolStripMenuItem, Me.OpenBurstFileToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewWorkFileToolStripMenuItem
        '
        Me.NewWorkFileToolStripMenuItem.Name = "NewWorkFileToolStripMenuItem"
        Me.NewWorkFileToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.NewWorkFileToolStripMenuItem.Text = "New Work File"
        '
        'OpenControlFileToolStripMenuItem
        '
        Me.OpenControlFileToolStripMenuItem.Name = "OpenControlFileToolStripMenuItem"
        Me.OpenControlFileToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.OpenControlFileToolStripMenuItem.Text = "Open Work File"
        '
        'OpenReportToolStripMenuItem
        '
        Me.OpenReportToolStripMenuItem.Name = "OpenReportToolStripMenuItem"
        Me.OpenReportToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.OpenReportToolStripMenuItem.Text = "Select Report"
        '
        'OpenBurstFileToolStripMenuItem
        '
        Me.OpenBurstFileToolStripMenuItem.Name = "OpenBurstFileToolStripMenuItem"
        Me.OpenBurstFileToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.OpenBurstFileToolStripMenuItem.Text = "Select Detail File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatabaseConnectionToolStripMenuItem, Me.DomainShortcutsToolStripMenuItem, Me.EmailSettingsToolStripMenuItem, Me.HistorySettingsToolStripMenuItem, Me.ToolStripSeparator2, Me.TestSettingsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'DatabaseConnectionToolStripMenuItem
        '
        Me.DatabaseConnectionToolStripMenuItem.Name = "DatabaseConnectionToolStripMenuItem"
        Me.DatabaseConnectionToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DatabaseConnectionToolStripMenuItem.Text = "Database Connection"
        '
        'DomainShortcutsToolStripMenuItem
        '
        Me.DomainShortcutsToolStripMenuItem.Name = "DomainShortcutsToolStripMenuItem"
        Me.DomainShortcutsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DomainShortcutsToolStripMenuItem.Text = "Domain Shortcuts"
        '
        'EmailSettingsToolStripMenuItem
        '
        Me.EmailSettingsToolStripMenuItem.Name = "EmailSettingsToolStripMenuItem"
        Me.EmailSettingsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.EmailSettingsToolStripMenuItem.Text = "Email Settings"
        '
        'HistorySettingsToolStripMenuItem
        '
        Me.HistorySettingsToolStripMenuItem.Name = "HistorySettingsToolStripMenuItem"
        Me.HistorySettingsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.HistorySettingsToolStripMenuItem.Text = "History Settings"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(184, 6)
        '
        'TestSettingsToolStripMenuItem
        '
        Me.TestSettingsToolStripMenuItem.Name = "TestSettingsToolStripMenuItem"
        Me.TestSettingsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.TestSettingsToolStripMenuItem.Text = "Test Settings"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StandardMessageToolStripMenuItem, Me.LoadStandardMessageFromFileToolStripMenuItem, Me.ApplyStandardFormatToolStripMenuItem, Me.ApplyStandardOutputToolStripMenuItem, Me.CheckEmailDomainsToolStripMenuItem, Me.ViewHistoryToolStripMenuItem, Me.TagFileToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'StandardMessageToolStripMenuItem
        '
        Me.StandardMessageToolStripMenuItem.Name = "StandardMessageToolStripMenuItem"
        Me.StandardMessageToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.StandardMessageToolStripMenuItem.Text = "Standard Message"
        '
        'LoadStandardMessageFromFileToolStripMenuItem
        '
        Me.LoadStandardMessageFromFileToolStripMenuItem.Name = "LoadStandardMessageFromFileToolStripMenuItem"
        Me.LoadStandardMessageFromFileToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.LoadStandardMessageFromFileToolStripMenuItem.Text = "Load Standard Message from File"
        '
        'ApplyStandardFormatToolStripMenuItem
        '
        Me.ApplyStandardFormatToolStripMenuItem.Name = "ApplyStandardFormatToolStripMenuItem"
        Me.ApplyStandardFormatToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ApplyStandardFormatToolStripMenuItem.Text = "Apply Standard Format"
        '
        'ApplyStandardOutputToolStripMenuItem
        '
        Me.ApplyStandardOutputToolStripMenuItem.Name = "ApplyStandardOutputToolStripMenuItem"
        Me.ApplyStandardOutputToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ApplyStandardOutputToolStripMenuItem.Text = "Apply Standard Output"
        '
        'CheckEmailDomainsToolStripMenuItem
        '
        Me.CheckEmailDomainsToolStripMenuItem.Name = "CheckEmailDomainsToolStripMenuItem"
        Me.CheckEmailDomainsToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.CheckEmailDomainsToolStripMenuItem.Text = "Check Email Domains"
        '
        'ViewHistoryToolStripMenuItem
        '
        Me.ViewHistoryToolStripMenuItem.Name = "ViewHistoryToolStripMenuItem"
        Me.ViewHistoryToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.ViewHistoryToolStripMenuItem.Text = "View History"
        '
        'TagFileToolStripMenuItem
        '
        Me.TagFileToolStripMenuItem.Name = "TagFileToolStripMenuItem"
        Me.TagFileToolStripMenuItem.Size = New System.Drawing.Size(249, 22)
        Me.TagFileToolStripMenuItem.Text = "Tag File"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigureToolStripMenuItem, Me.ReportViewerToolStripMenuItem, Me.ReportSchedulerToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ConfigureToolStripMenuItem
        '
        Me.ConfigureToolStripMenuItem.Name = "ConfigureToolStripMenuItem"
        Me.ConfigureToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ConfigureToolStripMenuItem.Text = "Configure Tools"
        '
        'ReportViewerToolStripMenuItem
        '
        Me.ReportViewerToolStripMenuItem.Name = "ReportViewerToolStripMenuItem"
        Me.ReportViewerToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ReportViewerToolStripMenuItem.Text = "Report Viewer"
        '
        'ReportSchedulerToolStripMenuItem
        '
        Me.ReportSchedulerToolStripMenuItem.Name = "ReportSchedulerToolStripMenuItem"
        Me.ReportSchedulerToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.ReportSchedulerToolStripMenuItem.Text = "Report Scheduler"
        Me.ReportSchedulerToolStripMenuItem.Visible = False
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlraTroHelpToolStripMenuItem, Me.UserManualToolStripMenuItem, Me.LatestVersionInformationToolStripMenuItem, Me.PurchaseNowToolStripMenuItem, Me.ActivateNowToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutDorriNiaToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AlraTroHelpToolStripMenuItem
        '
        Me.AlraTroHelpToolStripMenuItem.Name = "AlraTroHelpToolStripMenuItem"
        Me.AlraTroHelpToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.AlraTroHelpToolStripMenuItem.Text = "AlraTro Bursting Help"
        '
        'UserManualToolStripMenuItem
        '
        Me.UserManualToolStripMenuItem.Name = "UserManualToolStripMenuItem"
        Me.UserManualToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.UserManualToolStripMenuItem.Text = "User Manual"
        '
        'LatestVersionInformationToolStripMenuItem
        '
        Me.LatestVersionInformationToolStripMenuItem.Name = "LatestVersionInformationToolStripMenuItem"
        Me.LatestVersionInformationToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.LatestVersionInformationToolStripMenuItem.Text = "Latest Version Information"
        '
        'PurchaseNowToolStripMenuItem
        '
        Me.PurchaseNowToolStripMenuItem.Name = "PurchaseNowToolStripMenuItem"
        Me.PurchaseNowToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.PurchaseNowToolStripMenuItem.Text = "Purchase Now"
        '
        'ActivateNowToolStripMenuItem
        '
        Me.ActivateNowToolStripMenuItem.Name = "ActivateNowToolStripMenuItem"
        Me.ActivateNowToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ActivateNowToolStripMenuItem.Text = "Activate Product"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(212, 6)
        '
        'AboutDorriNiaToolStripMenuItem
        '
        Me.AboutDorriNiaToolStripMenuItem.Name = "AboutDorriNiaToolStripMenuItem"
        Me.AboutDorriNiaToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.AboutDorriNiaToolStripMenuItem.Text = "About AlraTro Bursting"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(13, 423)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(96, 13)
        Me.lblEmail.TabIndex = 31
        Me.lblEmail.Text = "Standard Message"
        '
        'txtEmailMessage
        '
        Me.txtEmailMessage.Location = New System.Drawing.Point(12, 448)
        Me.txtEmailMessage.Multiline = True
        Me.txtEmailMessage.Name = "txtEmailMessage"
        Me.txtEmailMessage.Size = New System.Drawing.Size(420, 114)
        Me.txtEmailMessage.TabIndex = 32
        '
        'lblEmailFile
        '
        Me.lblEmailFile.AutoSize = True
        Me.lblEmailFile.Location = New System.Drawing.Point(13, 391)
        Me.lblEmailFile.Name = "lblEmailFile"
        Me.lblEmailFile.Size = New System.Drawing.Size(51, 13)
        Me.lblEmailFile.TabIndex = 33
        Me.lblEmailFile.Text = "FileName"
        '
        'txtEmailFile
        '
        Me.txtEmailFile.Location = New System.Drawing.Point(70, 391)
        Me.txtEmailFile.Name = "txtEmailFile"
        Me.txtEmailFile.Size = New System.Drawing.Size(362, 20)
        Me.txtEmailFile.TabIndex = 34
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Tag File"
        '
        'txtTagFile
        '
        Me.txtTagFile.Location = New System.Drawing.Point(83, 86)
        Me.txtTagFile.Name = "txtTagFile"
        Me.txtTagFile.Size = New System.Drawing.Size(487, 20)
        Me.txtTagFile.TabIndex = 36
        '
        'btnBrowseTagFile
        '
        Me.btnBrowseTagFile.Location = New System.Drawing.Point(576, 90)
        Me.btnBrowseTagFile.Name = "btnBrowseTagFile"
        Me.btnBrowseTagFile.Size = New System.Drawing.Size(31, 23)
        Me.btnBrowseTagFile.TabIndex = 37
        Me.btnBrowseTagFile.Text = "..."
        Me.btnBrowseTagFile.UseVisualStyleBackColor = True
        '
        'lOtherParam
        '
        Me.lOtherParam.AutoSize = True
        Me.lOtherParam.Location = New System.Drawing.Point(212, 140)
        Me.lOtherParam.Name = "lOtherParam"
        Me.lOtherParam.Size = New System.Drawing.Size(89, 13)
        Me.lOtherParam.TabIndex = 38
        Me.lOtherParam.Text = "Other Parameters"
        '
        'cmbSelect
        '
        Me.cmbSelect.FormattingEnabled = True
        Me.cmbSelect.Location = New System.Drawing.Point(734, 136)
        Me.cmbSelect.Name = "cmbSelect"
        Me.cmbSelect.Size = New System.Drawing.Size(149, 21)
        Me.cmbSelect.TabIndex = 39
        '
        'gbSelect
        '
        Me.gbSelect.Controls.Add(Me.Label9)
        Me.gbSelect.Controls.Add(Me.txtSelectTo)
        Me.gbSelect.Controls.Add(Me.txtSelectFrom)
        Me.gbSelect.Location = New System.Drawing.Point(636, 163)
        Me.gbSelect.Name = "gbSelect"
        Me.gbSelect.Size = New System.Drawing.Size(327, 57)
        Me.gbSelect.TabIndex = 40
        Me.gbSelect.TabStop = False
        Me.gbSelect.Text = "Select Line Numbers"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(144, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "to"
        '
        'txtSelectTo
        '
        Me.txtSelectTo.Location = New System.Drawing.Point(205, 19)
        Me.txtSelectTo.Name = "txtSelectTo"
        Me.txtSelectTo.Size = New System.Drawing.Size(100, 20)
        Me.txtSelectTo.TabIndex = 43
        '
        'txtSelectFrom
        '
        Me.txtSelectFrom.Location = New System.Drawing.Point(17, 19)
        Me.txtSelectFrom.Name = "txtSelectFrom"
        Me.txtSelectFrom.Size = New System.Drawing.Size(100, 20)
        Me.txtSelectFrom.TabIndex = 42
        '
        'lLineNo
        '
        Me.lLineNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lLineNo.Location = New System.Drawing.Point(205, 173)
        Me.lLineNo.Name = "lLineNo"
        Me.lLineNo.Size = New System.Drawing.Size(100, 18)
        Me.lLineNo.TabIndex = 41
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Sender"
        '
        'txtSender
        '
        Me.txtSender.Location = New System.Drawing.Point(82, 111)
        Me.txtSender.Name = "txtSender"
        Me.txtSender.Size = New System.Drawing.Size(362, 20)
        Me.txtSender.TabIndex = 47
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(447, 423)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 13)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Other File Attachments"
        '
        'txtAttach
        '
        Me.txtAttach.Location = New System.Drawing.Point(450, 448)
        Me.txtAttach.Multiline = True
        Me.txtAttach.Name = "txtAttach"
        Me.txtAttach.Size = New System.Drawing.Size(351, 114)
        Me.txtAttach.TabIndex = 49
        '
        'btnBrowseAttach
        '
        Me.btnBrowseAttach.Location = New System.Drawing.Point(768, 418)
        Me.btnBrowseAttach.Name = "btnBrowseAttach"
        Me.btnBrowseAttach.Size = New System.Drawing.Size(31, 23)
        Me.btnBrowseAttach.TabIndex = 50
        Me.btnBrowseAttach.Text = "..."
        Me.btnBrowseAttach.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(888, 64)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 23
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'dgParameters
        '
        Me.dgParameters.AllowUserToAddRows = False
        Me.dgParameters.AllowUserToDeleteRows = False
        Me.dgParameters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgParameters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Parameter, Me.Value})
        Me.dgParameters.Location = New System.Drawing.Point(204, 202)
        Me.dgParameters.Name = "dgParameters"
        Me.dgParameters.Size = New System.Drawing.Size(245, 170)
        Me.dgParameters.TabIndex = 52
        '
        'Parameter
        '
        Me.Parameter.HeaderText = "Parameter"
        Me.Parameter.Name = "Parameter"
        Me.Parameter.ReadOnly = True
        '
        'Value
        '
        Me.Value.HeaderText = "Value"
        Me.Value.Name = "Value"
        '
        'gbParameters
        '
        Me.gbParameters.Controls.Add(Me.txtOther)
        Me.gbParameters.Controls.Add(Me.lblOther)
        Me.gbParameters.Controls.Add(Me.txtDestination)
        Me.gbParameters.Controls.Add(Me.cmbPrinters)
        Me.gbParameters.Controls.Add(Me.lblDest)
        Me.gbParameters.Controls.Add(Me.cmbFormat)
        Me.gbParameters.Controls.Add(Me.lblFormat)
        Me.gbParameters.Controls.Add(Me.cmbOutput)
        Me.gbParameters.Controls.Add(Me.Label5)
        Me.gbParameters.Controls.Add(Me.txtValue)
        Me.gbParameters.Controls.Add(Me.lblValue)
        Me.gbParameters.Location = New System.Drawing.Point(484, 214)
        Me.gbParameters.Name = "gbParameters"
        Me.gbParameters.Size = New System.Drawing.Size(367, 158)
        Me.gbParameters.TabIndex = 53
        Me.gbParameters.TabStop = False
        Me.gbParameters.Text = "Bursting Run"
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(80, 129)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(161, 20)
        Me.txtOther.TabIndex = 49
        '
        'lblOther
        '
        Me.lblOther.AutoSize = True
        Me.lblOther.Location = New System.Drawing.Point(18, 131)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(43, 13)
        Me.lblOther.TabIndex = 48
        Me.lblOther.Text = "Subject"
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(80, 102)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(161, 20)
        Me.txtDestination.TabIndex = 47
        '
        'cmbPrinters
        '
        Me.cmbPrinters.FormattingEnabled = True
        Me.cmbPrinters.Location = New System.Drawing.Point(80, 102)
        Me.cmbPrinters.Name = "cmbPrinters"
        Me.cmbPrinters.Size = New System.Drawing.Size(161, 21)
        Me.cmbPrinters.TabIndex = 46
        '
        'lblDest
        '
        Me.lblDest.AutoSize = True
        Me.lblDest.Location = New System.Drawing.Point(17, 105)
        Me.lblDest.Name = "lblDest"
        Me.lblDest.Size = New System.Drawing.Size(60, 13)
        Me.lblDest.TabIndex = 18
        Me.lblDest.Text = "Destination"
        '
        'cmbFormat
        '
        Me.cmbFormat.FormattingEnabled = True
        Me.cmbFormat.Location = New System.Drawing.Point(80, 75)
        Me.cmbFormat.Name = "cmbFormat"
        Me.cmbFormat.Size = New System.Drawing.Size(161, 21)
        Me.cmbFormat.TabIndex = 17
        '
        'lblFormat
        '
        Me.lblFormat.AutoSize = True
        Me.lblFormat.Location = New System.Drawing.Point(18, 78)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(39, 13)
        Me.lblFormat.TabIndex = 16
        Me.lblFormat.Text = "Format"
        '
        'cmbOutput
        '
        Me.cmbOutput.FormattingEnabled = True
        Me.cmbOutput.Location = New System.Drawing.Point(80, 48)
        Me.cmbOutput.Name = "cmbOutput"
        Me.cmbOutput.Size = New System.Drawing.Size(161, 21)
        Me.cmbOutput.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Output To"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(80, 22)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(161, 20)
        Me.txtValue.TabIndex = 13
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Location = New System.Drawing.Point(18, 25)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(34, 13)
        Me.lblValue.TabIndex = 12
        Me.lblValue.Text = "Value"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(12, 256)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(61, 23)
        Me.btnSearch.TabIndex = 54
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearchFor
        '
        Me.txtSearchFor.Location = New System.Drawing.Point(9, 232)
        Me.txtSearchFor.Name = "txtSearchFor"
        Me.txtSearchFor.Size = New System.Drawing.Size(64, 20)
        Me.txtSearchFor.TabIndex = 55
        '
        'frmBurst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 581)
        Me.Controls.Add(Me.txtSearchFor)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.gbParameters)
        Me.Controls.Add(Me.dgParameters)
        Me.Controls.Add(Me.btnBrowseAttach)
        Me.Controls.Add(Me.txtAttach)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtSender)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lLineNo)
        Me.Controls.Add(Me.gbSelect)
        Me.Controls.Add(Me.cmbSelect)
        Me.Controls.Add(Me.lOtherParam)
        Me.Controls.Add(Me.btnBrowseTagFile)
        Me.Controls.Add(Me.txtTagFile)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtEmailFile)
        Me.Controls.Add(Me.lblEmailFile)
        Me.Controls.Add(Me.txtEmailMessage)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.lblProcessing)
        Me.Controls.Add(Me.btnProcess)
        Me.Controls.Add(Me.btnBrowseBurstFile)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtOtherParamVal)
        Me.Controls.Add(Me.cmbOtherParameters)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbParameter)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lbBurst)
        Me.Controls.Add(Me.txtBurstFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtReportName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmBurst"
        Me.Text = "Report Bursting"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.gbSelect.ResumeLayout(False)
        Me.gbSelect.PerformLayout()
        CType(Me.dgParameters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbParameters.ResumeLayout(False)
        Me.gbParameters.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtReportName As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBurstFile As System.Windows.Forms.TextBox
    Friend WithEvents lbBurst As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents cmbParameter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbOtherParameters As System.Windows.Forms.ComboBox
    Friend WithEvents txtOtherParamVal As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnBrowseBurstFile As System.Windows.Forms.Button
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents lblProcessing As System.Windows.Forms.Label
    Friend WithEvents btnPause As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportSchedulerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutDorriNiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlraTroHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenBurstFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmailMessage As System.Windows.Forms.TextBox
    Friend WithEvents StandardMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadStandardMessageFromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyStandardFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyStandardOutputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblEmailFile As System.Windows.Forms.Label
    Friend WithEvents txtEmailFile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTagFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseTagFile As System.Windows.Forms.Button
    Friend WithEvents lOtherParam As System.Windows.Forms.Label
    Friend WithEvents CheckEmailDomainsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbSelect As System.Windows.Forms.ComboBox
    Friend WithEvents gbSelect As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSelectTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSelectFrom As System.Windows.Forms.TextBox
    Friend WithEvents lLineNo As System.Windows.Forms.Label
    Friend WithEvents OpenControlFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWorkFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TagFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseConnectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtAttach As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseAttach As System.Windows.Forms.Button
    Friend WithEvents HistorySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dgParameters As System.Windows.Forms.DataGridView
    Friend WithEvents Parameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gbParameters As System.Windows.Forms.GroupBox
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents cmbPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents lblDest As System.Windows.Forms.Label
    Friend WithEvents cmbFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents cmbOutput As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearchFor As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TestSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatestVersionInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DomainShortcutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
