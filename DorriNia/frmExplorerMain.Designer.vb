<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExplorerMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExplorerMain))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsingExistingParameterValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AskForNewParameterValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoRefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAutoRefreshTimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAutoRefreshLocalTimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewViewerWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomainShortcutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncryptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistorySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFormSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DynamicParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportBurstingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportSchedulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetFormLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlraTroHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LatestVersionInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutDorriNiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainContainer = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.OpenButton = New System.Windows.Forms.ToolStripButton()
        Me.FolderButton = New System.Windows.Forms.ToolStripButton()
        Me.cmbFolders = New System.Windows.Forms.ToolStripComboBox()
        Me.AppButton = New System.Windows.Forms.ToolStripButton()
        Me.EmailButton = New System.Windows.Forms.ToolStripButton()
        Me.SettingsButton = New System.Windows.Forms.ToolStripButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.DatabaseButton = New System.Windows.Forms.ToolStripButton()
        Me.cmbGroupTree = New System.Windows.Forms.ToolStripComboBox()
        Me.SubContainer = New System.Windows.Forms.SplitContainer()
        Me.filesListBox = New System.Windows.Forms.ListBox()
        Me.CRViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.AutoTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.MainContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainContainer.Panel1.SuspendLayout()
        Me.MainContainer.Panel2.SuspendLayout()
        Me.MainContainer.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SubContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SubContainer.Panel1.SuspendLayout()
        Me.SubContainer.Panel2.SuspendLayout()
        Me.SubContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(949, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SelectFolderToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.NewViewerWindowToolStripMenuItem, Me.ToolStripSeparator1, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OpenToolStripMenuItem.Text = "Open Report File"
        '
        'SelectFolderToolStripMenuItem
        '
        Me.SelectFolderToolStripMenuItem.Name = "SelectFolderToolStripMenuItem"
        Me.SelectFolderToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SelectFolderToolStripMenuItem.Text = "Select Folder"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsingExistingParameterValuesToolStripMenuItem, Me.AskForNewParameterValuesToolStripMenuItem, Me.AutoRefreshToolStripMenuItem, Me.SetAutoRefreshTimerToolStripMenuItem, Me.SetAutoRefreshLocalTimerToolStripMenuItem})
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        '
        'UsingExistingParameterValuesToolStripMenuItem
        '
        Me.UsingExistingParameterValuesToolStripMenuItem.Name = "UsingExistingParameterValuesToolStripMenuItem"
        Me.UsingExistingParameterValuesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.UsingExistingParameterValuesToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.UsingExistingParameterValuesToolStripMenuItem.Text = "Using Existing Parameter Values"
        '
        'AskForNewParameterValuesToolStripMenuItem
        '
        Me.AskForNewParameterValuesToolStripMenuItem.Name = "AskForNewParameterValuesToolStripMenuItem"
        Me.AskForNewParameterValuesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.AskForNewParameterValuesToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AskForNewParameterValuesToolStripMenuItem.Text = "Ask for New Parameter Values"
        '
        'AutoRefreshToolStripMenuItem
        '
        Me.AutoRefreshToolStripMenuItem.Name = "AutoRefreshToolStripMenuItem"
        Me.AutoRefreshToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AutoRefreshToolStripMenuItem.Text = "Auto Refresh"
        '
        'SetAutoRefreshTimerToolStripMenuItem
        '
        Me.SetAutoRefreshTimerToolStripMenuItem.Name = "SetAutoRefreshTimerToolStripMenuItem"
        Me.SetAutoRefreshTimerToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.SetAutoRefreshTimerToolStripMenuItem.Text = "Set AutoRefresh Default Timer"
        '
        'SetAutoRefreshLocalTimerToolStripMenuItem
        '
        Me.SetAutoRefreshLocalTimerToolStripMenuItem.Name = "SetAutoRefreshLocalTimerToolStripMenuItem"
        Me.SetAutoRefreshLocalTimerToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.SetAutoRefreshLocalTimerToolStripMenuItem.Text = "Set AutoRefresh Local Timer"
        '
        'NewViewerWindowToolStripMenuItem
        '
        Me.NewViewerWindowToolStripMenuItem.Name = "NewViewerWindowToolStripMenuItem"
        Me.NewViewerWindowToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.NewViewerWindowToolStripMenuItem.Text = "New Viewer Window"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatabaseSettingsToolStripMenuItem, Me.DomainShortcutsToolStripMenuItem, Me.EmailSettingsToolStripMenuItem, Me.EncryptionToolStripMenuItem, Me.HistorySettingsToolStripMenuItem, Me.SaveFormSettingsToolStripMenuItem, Me.DynamicParametersToolStripMenuItem, Me.ToolStripSeparator4, Me.TestSettingsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'DatabaseSettingsToolStripMenuItem
        '
        Me.DatabaseSettingsToolStripMenuItem.Name = "DatabaseSettingsToolStripMenuItem"
        Me.DatabaseSettingsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.DatabaseSettingsToolStripMenuItem.Text = "Database Settings"
        '
        'DomainShortcutsToolStripMenuItem
        '
        Me.DomainShortcutsToolStripMenuItem.Name = "DomainShortcutsToolStripMenuItem"
        Me.DomainShortcutsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.DomainShortcutsToolStripMenuItem.Text = "Domain Shortcuts"
        '
        'EmailSettingsToolStripMenuItem
        '
        Me.EmailSettingsToolStripMenuItem.Name = "EmailSettingsToolStripMenuItem"
        Me.EmailSettingsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.EmailSettingsToolStripMenuItem.Text = "Email Settings"
        '
        'EncryptionToolStripMenuItem
        '
        Me.EncryptionToolStripMenuItem.Name = "EncryptionToolStripMenuItem"
        Me.EncryptionToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.EncryptionToolStripMenuItem.Text = "Encryption"
        '
        'HistorySettingsToolStripMenuItem
        '
        Me.HistorySettingsToolStripMenuItem.Name = "HistorySettingsToolStripMenuItem"
        Me.HistorySettingsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.HistorySettingsToolStripMenuItem.Text = "History Settings"
        '
        'SaveFormSettingsToolStripMenuItem
        '
        Me.SaveFormSettingsToolStripMenuItem.Name = "SaveFormSettingsToolStripMenuItem"
        Me.SaveFormSettingsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SaveFormSettingsToolStripMenuItem.Text = "Save Form Settings"
        '
        'DynamicParametersToolStripMenuItem
        '
        Me.DynamicParametersToolStripMenuItem.Name = "DynamicParametersToolStripMenuItem"
        Me.DynamicParametersToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.DynamicParametersToolStripMenuItem.Text = "Dynamic Parameters"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(180, 6)
        '
        'TestSettingsToolStripMenuItem
        '
        Me.TestSettingsToolStripMenuItem.Name = "TestSettingsToolStripMenuItem"
        Me.TestSettingsToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.TestSettingsToolStripMenuItem.Text = "Test Settings"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportToolStripMenuItem, Me.HistoryToolStripMenuItem, Me.FileWindowToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ReportToolStripMenuItem.Text = "Report"
        '
        'HistoryToolStripMenuItem
        '
        Me.HistoryToolStripMenuItem.Name = "HistoryToolStripMenuItem"
        Me.HistoryToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.HistoryToolStripMenuItem.Text = "History"
        '
        'FileWindowToolStripMenuItem
        '
        Me.FileWindowToolStripMenuItem.Name = "FileWindowToolStripMenuItem"
        Me.FileWindowToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.FileWindowToolStripMenuItem.Text = "Navigator"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigureToolStripMenuItem, Me.ReportBurstingToolStripMenuItem, Me.ReportSchedulerToolStripMenuItem, Me.ResetFormLocationToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ConfigureToolStripMenuItem
        '
        Me.ConfigureToolStripMenuItem.Name = "ConfigureToolStripMenuItem"
        Me.ConfigureToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ConfigureToolStripMenuItem.Text = "Configure"
        '
        'ReportBurstingToolStripMenuItem
        '
        Me.ReportBurstingToolStripMenuItem.Name = "ReportBurstingToolStripMenuItem"
        Me.ReportBurstingToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ReportBurstingToolStripMenuItem.Text = "Report Bursting"
        '
        'ReportSchedulerToolStripMenuItem
        '
        Me.ReportSchedulerToolStripMenuItem.Name = "ReportSchedulerToolStripMenuItem"
        Me.ReportSchedulerToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ReportSchedulerToolStripMenuItem.Text = "Report Scheduler"
        '
        'ResetFormLocationToolStripMenuItem
        '
        Me.ResetFormLocationToolStripMenuItem.Name = "ResetFormLocationToolStripMenuItem"
        Me.ResetFormLocationToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ResetFormLocationToolStripMenuItem.Text = "Reset Form Location"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlraTroHelpToolStripMenuItem, Me.UserManualToolStripMenuItem, Me.LatestVersionInformationToolStripMenuItem, Me.PurchaseNowToolStripMenuItem, Me.ActivateProductToolStripMenuItem, Me.ToolStripSeparator3, Me.AboutDorriNiaToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AlraTroHelpToolStripMenuItem
        '
        Me.AlraTroHelpToolStripMenuItem.Name = "AlraTroHelpToolStripMenuItem"
        Me.AlraTroHelpToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AlraTroHelpToolStripMenuItem.Text = "AlraTro Explorer Help"
        '
        'UserManualToolStripMenuItem
        '
        Me.UserManualToolStripMenuItem.Name = "UserManualToolStripMenuItem"
        Me.UserManualToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.UserManualToolStripMenuItem.Text = "User Manual"
        '
        'LatestVersionInformationToolStripMenuItem
        '
        Me.LatestVersionInformationToolStripMenuItem.Name = "LatestVersionInformationToolStripMenuItem"
        Me.LatestVersionInformationToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.LatestVersionInformationToolStripMenuItem.Text = "Latest Version Information"
        '
        'PurchaseNowToolStripMenuItem
        '
        Me.PurchaseNowToolStripMenuItem.Name = "PurchaseNowToolStripMenuItem"
        Me.PurchaseNowToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.PurchaseNowToolStripMenuItem.Text = "Purchase Now"
        '
        'ActivateProductToolStripMenuItem
        '
        Me.ActivateProductToolStripMenuItem.Name = "ActivateProductToolStripMenuItem"
        Me.ActivateProductToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ActivateProductToolStripMenuItem.Text = "Activate Product"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        'AboutDorriNiaToolStripMenuItem
        '
        Me.AboutDorriNiaToolStripMenuItem.Name = "AboutDorriNiaToolStripMenuItem"
        Me.AboutDorriNiaToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AboutDorriNiaToolStripMenuItem.Text = "About AlraTro Explorer"
        '
        'MainContainer
        '
        Me.MainContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.MainContainer.IsSplitterFixed = True
        Me.MainContainer.Location = New System.Drawing.Point(0, 24)
        Me.MainContainer.Name = "MainContainer"
        Me.MainContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainContainer.Panel1
        '
        Me.MainContainer.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'MainContainer.Panel2
        '
        Me.MainContainer.Panel2.Controls.Add(Me.SubContainer)
        Me.MainContainer.Size = New System.Drawing.Size(949, 477)
        Me.MainContainer.SplitterDistance = 25
        Me.MainContainer.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenButton, Me.FolderButton, Me.cmbFolders, Me.AppButton, Me.EmailButton, Me.SettingsButton, Me.btnRefresh, Me.DatabaseButton, Me.cmbGroupTree})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(661, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'OpenButton
        '
        Me.OpenButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenButton.Image = CType(resources.GetObject("OpenButton.Image"), System.Drawing.Image)
        Me.OpenButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenButton.Text = "Open"
        Me.OpenButton.ToolTipText = "Open Report File"
        '
        'FolderButton
        '
        Me.FolderButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FolderButton.Image = CType(resources.GetObject("FolderButton.Image"), System.Drawing.Image)
        Me.FolderButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(23, 22)
        Me.FolderButton.Text = "Select Folder"
        '
        'cmbFolders
        '
        Me.cmbFolders.AutoSize = False
        Me.cmbFolders.Name = "cmbFolders"
        Me.cmbFolders.Size = New System.Drawing.Size(363, 23)
        '
        'AppButton
        '
        Me.AppButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AppButton.Image = CType(resources.GetObject("AppButton.Image"), System.Drawing.Image)
        Me.AppButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AppButton.Name = "AppButton"
        Me.AppButton.Size = New System.Drawing.Size(23, 22)
        Me.AppButton.Text = "Save to Disk or View in Application"
        '
        'EmailButton
        '
        Me.EmailButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EmailButton.Image = CType(resources.GetObject("EmailButton.Image"), System.Drawing.Image)
        Me.EmailButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(23, 22)
        Me.EmailButton.Text = "Send Email"
        '
        'SettingsButton
        '
        Me.SettingsButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SettingsButton.Image = CType(resources.GetObject("SettingsButton.Image"), System.Drawing.Image)
        Me.SettingsButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.Size = New System.Drawing.Size(23, 22)
        Me.SettingsButton.Text = "Settings"
        '
        'btnRefresh
        '
        Me.btnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(23, 22)
        Me.btnRefresh.Text = "Refresh All Objects"
        '
        'DatabaseButton
        '
        Me.DatabaseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DatabaseButton.Image = CType(resources.GetObject("DatabaseButton.Image"), System.Drawing.Image)
        Me.DatabaseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DatabaseButton.Name = "DatabaseButton"
        Me.DatabaseButton.Size = New System.Drawing.Size(23, 22)
        Me.DatabaseButton.Text = "Database"
        '
        'cmbGroupTree
        '
        Me.cmbGroupTree.Name = "cmbGroupTree"
        Me.cmbGroupTree.Size = New System.Drawing.Size(121, 25)
        '
        'SubContainer
        '
        Me.SubContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SubContainer.Location = New System.Drawing.Point(0, 0)
        Me.SubContainer.Name = "SubContainer"
        '
        'SubContainer.Panel1
        '
        Me.SubContainer.Panel1.Controls.Add(Me.filesListBox)
        '
        'SubContainer.Panel2
        '
        Me.SubContainer.Panel2.Controls.Add(Me.CRViewer)
        Me.SubContainer.Size = New System.Drawing.Size(949, 448)
        Me.SubContainer.SplitterDistance = 168
        Me.SubContainer.TabIndex = 4
        '  
        'filesListBox
        '
        Me.filesListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.filesListBox.FormattingEnabled = True
        Me.filesListBox.Location = New System.Drawing.Point(0, 0)
        Me.filesListBox.Name = "filesListBox"
        Me.filesListBox.Size = New System.Drawing.Size(168, 448)
        Me.filesListBox.TabIndex = 0
        '
        'CRViewer
        '
        Me.CRViewer.ActiveViewIndex = -1
        Me.CRViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRViewer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CRViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CRViewer.Location = New System.Drawing.Point(0, 0)
        Me.CRViewer.Name = "CRViewer"
        Me.CRViewer.Size = New System.Drawing.Size(777, 448)
        Me.CRViewer.TabIndex = 0
        '
        'frmExplorerMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(949, 501)
        Me.Controls.Add(Me.MainContainer)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmExplorerMain"
        Me.Text = "AlraTro Explorer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MainContainer.Panel1.ResumeLayout(False)
        Me.MainContainer.Panel1.PerformLayout()
        Me.MainContainer.Panel2.ResumeLayout(False)
        CType(Me.MainContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainContainer.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SubContainer.Panel1.ResumeLayout(False)
        Me.SubContainer.Panel2.ResumeLayout(False)
        CType(Me.SubContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SubContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportBurstingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutDorriNiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlraTroHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MainContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FolderButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SettingsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DatabaseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SubContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents filesListBox As System.Windows.Forms.ListBox
    Friend WithEvents ActivateProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportSchedulerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewViewerWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistorySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbFolders As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbGroupTree As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents FileWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFormSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResetFormLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents DynamicParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TestSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatestVersionInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CRViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsingExistingParameterValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AskForNewParameterValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoRefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAutoRefreshTimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoTimer As System.Windows.Forms.Timer
    Friend WithEvents SetAutoRefreshLocalTimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DomainShortcutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EncryptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
