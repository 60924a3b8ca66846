Partial Class frmSchedule
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSchedule))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenScheduleDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseScheduleDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshScheduleDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusinessCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomainShortcutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EncryptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistorySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaximumAdjustmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeZonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrystalReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrystalReportFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertClusterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiskCommandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MailMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SQLTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MappedDriveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScheduleItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParameterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditClusterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageListsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TagFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewReportLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemCalendarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DestinationDomainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrentActivityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunReportNowOnDesktopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunReportNowOnServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunReportInViewerFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessRemoteFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByScheduleIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByFrequencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByNextRunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByLastRunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByDestinationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByStatusMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByRunCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ByAverageRunTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportBurstingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupAndRestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupScheduleDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreScheduleDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SuspendReportProcessingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumeReportProcessingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetAdministratorCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetFormLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThisScheduleItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllScheduleItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DorriNiaHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserManualMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LatestVersionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TroubleshootingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendTestMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendFilesToAlraTroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetDebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshPrinterListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteEventLogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteTraceWebPagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutDorriNiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripWizard = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripScheduleProperties = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripWhere = New System.Windows.Forms.ToolStripButton()
        Me.OptionButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripNotify = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripWhen = New System.Windows.Forms.ToolStripButton()
        Me.btnItemStats = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripParameters = New System.Windows.Forms.ToolStripButton()
        Me.cmbWorkGroup = New System.Windows.Forms.ToolStripComboBox()
        Me.cmbFreq = New System.Windows.Forms.ToolStripComboBox()
        Me.cmbFilter = New System.Windows.Forms.ToolStripComboBox()
        Me.dgSchedule = New System.Windows.Forms.DataGridView()
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dgSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InsertToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.RunToolStripMenuItem, Me.SortToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem, Me.TestToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1110, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenScheduleDatabaseToolStripMenuItem, Me.CloseScheduleDatabaseToolStripMenuItem, Me.RefreshScheduleDatabaseToolStripMenuItem, Me.ImportScheduleToolStripMenuItem, Me.ToolStripSeparator7, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenScheduleDatabaseToolStripMenuItem
        '
        Me.OpenScheduleDatabaseToolStripMenuItem.Name = "OpenScheduleDatabaseToolStripMenuItem"
        Me.OpenScheduleDatabaseToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.OpenScheduleDatabaseToolStripMenuItem.Text = "Open Schedule Database"
        '
        'CloseScheduleDatabaseToolStripMenuItem
        '
        Me.CloseScheduleDatabaseToolStripMenuItem.Name = "CloseScheduleDatabaseToolStripMenuItem"
        Me.CloseScheduleDatabaseToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.CloseScheduleDatabaseToolStripMenuItem.Text = "Close Schedule Database"
        '
        'RefreshScheduleDatabaseToolStripMenuItem
        '
        Me.RefreshScheduleDatabaseToolStripMenuItem.Name = "RefreshScheduleDatabaseToolStripMenuItem"
        Me.RefreshScheduleDatabaseToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RefreshScheduleDatabaseToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.RefreshScheduleDatabaseToolStripMenuItem.Text = "Refresh Schedule Database"
        '
        'ImportScheduleToolStripMenuItem
        '
        Me.ImportScheduleToolStripMenuItem.Name = "ImportScheduleToolStripMenuItem"
        Me.ImportScheduleToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ImportScheduleToolStripMenuItem.Text = "Import Schedule"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(231, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BusinessCalendarToolStripMenuItem, Me.DatabaseConnectionToolStripMenuItem, Me.DomainShortcutsToolStripMenuItem, Me.EmailSettingsToolStripMenuItem, Me.EncryptionToolStripMenuItem, Me.HistorySettingsToolStripMenuItem, Me.MaximumAdjustmentToolStripMenuItem, Me.TimeZonesToolStripMenuItem, Me.ToolStripSeparator4, Me.TestSettingsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'BusinessCalendarToolStripMenuItem
        '
        Me.BusinessCalendarToolStripMenuItem.Name = "BusinessCalendarToolStripMenuItem"
        Me.BusinessCalendarToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.BusinessCalendarToolStripMenuItem.Text = "Business Calendar"
        '
        'DatabaseConnectionToolStripMenuItem
        '
        Me.DatabaseConnectionToolStripMenuItem.Name = "DatabaseConnectionToolStripMenuItem"
        Me.DatabaseConnectionToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DatabaseConnectionToolStripMenuItem.Text = "Database Connection"
        '
        'DomainShortcutsToolStripMenuItem
        '
        Me.DomainShortcutsToolStripMenuItem.Name = "DomainShortcutsToolStripMenuItem"
        Me.DomainShortcutsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.DomainShortcutsToolStripMenuItem.Text = "Domain Shortcuts"
        '
        'EmailSettingsToolStripMenuItem
        '
        Me.EmailSettingsToolStripMenuItem.Name = "EmailSettingsToolStripMenuItem"
        Me.EmailSettingsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.EmailSettingsToolStripMenuItem.Text = "Email Settings"
        '
        'EncryptionToolStripMenuItem
        '
        Me.EncryptionToolStripMenuItem.Name = "EncryptionToolStripMenuItem"
        Me.EncryptionToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.EncryptionToolStripMenuItem.Text = "Encryption and Compression"
        '
        'HistorySettingsToolStripMenuItem
        '
        Me.HistorySettingsToolStripMenuItem.Name = "HistorySettingsToolStripMenuItem"
        Me.HistorySettingsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.HistorySettingsToolStripMenuItem.Text = "History Settings"
        '
        'MaximumAdjustmentToolStripMenuItem
        '
        Me.MaximumAdjustmentToolStripMenuItem.Name = "MaximumAdjustmentToolStripMenuItem"
        Me.MaximumAdjustmentToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.MaximumAdjustmentToolStripMenuItem.Text = "Maximum Adjustment"
        '
        'TimeZonesToolStripMenuItem
        '
        Me.TimeZonesToolStripMenuItem.Name = "TimeZonesToolStripMenuItem"
        Me.TimeZonesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TimeZonesToolStripMenuItem.Text = "TimeZones"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(224, 6)
        '
        'TestSettingsToolStripMenuItem
        '
        Me.TestSettingsToolStripMenuItem.Name = "TestSettingsToolStripMenuItem"
        Me.TestSettingsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TestSettingsToolStripMenuItem.Text = "Test Settings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(231, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrystalReportToolStripMenuItem, Me.CrystalReportFolderToolStripMenuItem, Me.InsertClusterToolStripMenuItem, Me.DiskCommandToolStripMenuItem, Me.MailMessageToolStripMenuItem, Me.SQLTaskToolStripMenuItem, Me.EventToolStripMenuItem, Me.MappedDriveToolStripMenuItem, Me.ProcessToolStripMenuItem})
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.InsertToolStripMenuItem.Text = "Insert"
        '
        'CrystalReportToolStripMenuItem
        '
        Me.CrystalReportToolStripMenuItem.Name = "CrystalReportToolStripMenuItem"
        Me.CrystalReportToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CrystalReportToolStripMenuItem.Text = "Crystal Report"
        '
        'CrystalReportFolderToolStripMenuItem
        '
        Me.CrystalReportFolderToolStripMenuItem.Name = "CrystalReportFolderToolStripMenuItem"
        Me.CrystalReportFolderToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CrystalReportFolderToolStripMenuItem.Text = "Crystal Report Folder"
        '
        'InsertClusterToolStripMenuItem
        '
        Me.InsertClusterToolStripMenuItem.Name = "InsertClusterToolStripMenuItem"
        Me.InsertClusterToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.InsertClusterToolStripMenuItem.Text = "Cluster"
        '
        'DiskCommandToolStripMenuItem
        '
        Me.DiskCommandToolStripMenuItem.Name = "DiskCommandToolStripMenuItem"
        Me.DiskCommandToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DiskCommandToolStripMenuItem.Text = "Disk Command"
        '
        'MailMessageToolStripMenuItem
        '
        Me.MailMessageToolStripMenuItem.Name = "MailMessageToolStripMenuItem"
        Me.MailMessageToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.MailMessageToolStripMenuItem.Text = "Mail Message"
        '
        'SQLTaskToolStripMenuItem
        '
        Me.SQLTaskToolStripMenuItem.Name = "SQLTaskToolStripMenuItem"
        Me.SQLTaskToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SQLTaskToolStripMenuItem.Text = "SQL Task"
        Me.SQLTaskToolStripMenuItem.Visible = False
        '
        'EventToolStripMenuItem
        '
        Me.EventToolStripMenuItem.Name = "EventToolStripMenuItem"
        Me.EventToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EventToolStripMenuItem.Text = "Event"
        Me.EventToolStripMenuItem.Visible = False
        '
        'MappedDriveToolStripMenuItem
        '
        Me.MappedDriveToolStripMenuItem.Name = "MappedDriveToolStripMenuItem"
        Me.MappedDriveToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.MappedDriveToolStripMenuItem.Text = "Mapped Drive"
        '
        'ProcessToolStripMenuItem
        '
        Me.ProcessToolStripMenuItem.Name = "ProcessToolStripMenuItem"
        Me.ProcessToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ProcessToolStripMenuItem.Text = "Process"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScheduleItemToolStripMenuItem, Me.ParameterToolStripMenuItem, Me.RemoveToolStripMenuItem, Me.EditClusterToolStripMenuItem, Me.ManageListsToolStripMenuItem, Me.TagFileToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'ScheduleItemToolStripMenuItem
        '
        Me.ScheduleItemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PropertiesToolStripMenuItem, Me.WhereToolStripMenuItem, Me.WhenToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.FilterToolStripMenuItem1, Me.NotifyToolStripMenuItem, Me.StatisticsToolStripMenuItem1})
        Me.ScheduleItemToolStripMenuItem.Name = "ScheduleItemToolStripMenuItem"
        Me.ScheduleItemToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ScheduleItemToolStripMenuItem.Text = "Schedule Item"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'WhereToolStripMenuItem
        '
        Me.WhereToolStripMenuItem.Name = "WhereToolStripMenuItem"
        Me.WhereToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.WhereToolStripMenuItem.Text = "Where"
        '
        'WhenToolStripMenuItem
        '
        Me.WhenToolStripMenuItem.Name = "WhenToolStripMenuItem"
        Me.WhenToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.WhenToolStripMenuItem.Text = "When"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'FilterToolStripMenuItem1
        '
        Me.FilterToolStripMenuItem1.Name = "FilterToolStripMenuItem1"
        Me.FilterToolStripMenuItem1.Size = New System.Drawing.Size(127, 22)
        Me.FilterToolStripMenuItem1.Text = "Filter"
        '
        'NotifyToolStripMenuItem
        '
        Me.NotifyToolStripMenuItem.Name = "NotifyToolStripMenuItem"
        Me.NotifyToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.NotifyToolStripMenuItem.Text = "Notify"
        '
        'StatisticsToolStripMenuItem1
        '
        Me.StatisticsToolStripMenuItem1.Name = "StatisticsToolStripMenuItem1"
        Me.StatisticsToolStripMenuItem1.Size = New System.Drawing.Size(127, 22)
        Me.StatisticsToolStripMenuItem1.Text = "Statistics"
        '
        'ParameterToolStripMenuItem
        '
        Me.ParameterToolStripMenuItem.Name = "ParameterToolStripMenuItem"
        Me.ParameterToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ParameterToolStripMenuItem.Text = "Parameter"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove Item from Schedule"
        '
        'EditClusterToolStripMenuItem
        '
        Me.EditClusterToolStripMenuItem.Name = "EditClusterToolStripMenuItem"
        Me.EditClusterToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.EditClusterToolStripMenuItem.Text = "Cluster"
        '
        'ManageListsToolStripMenuItem
        '
        Me.ManageListsToolStripMenuItem.Name = "ManageListsToolStripMenuItem"
        Me.ManageListsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ManageListsToolStripMenuItem.Text = "Manage Lists"
        '
        'TagFileToolStripMenuItem
        '
        Me.TagFileToolStripMenuItem.Name = "TagFileToolStripMenuItem"
        Me.TagFileToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.TagFileToolStripMenuItem.Text = "Tag File"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewReportLogToolStripMenuItem, Me.ItemCalendarToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.CurrentActivityToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'ViewReportLogToolStripMenuItem
        '
        Me.ViewReportLogToolStripMenuItem.Name = "ViewReportLogToolStripMenuItem"
        Me.ViewReportLogToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ViewReportLogToolStripMenuItem.Text = "History"
        '
        'ItemCalendarToolStripMenuItem
        '
        Me.ItemCalendarToolStripMenuItem.Name = "ItemCalendarToolStripMenuItem"
        Me.ItemCalendarToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ItemCalendarToolStripMenuItem.Text = "Item Calendar"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DestinationDomainToolStripMenuItem})
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.StatisticsToolStripMenuItem.Text = "Statistics"
        '
        'DestinationDomainToolStripMenuItem
        '
        Me.DestinationDomainToolStripMenuItem.Name = "DestinationDomainToolStripMenuItem"
        Me.DestinationDomainToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DestinationDomainToolStripMenuItem.Text = "Destination Domain"
        '
        'CurrentActivityToolStripMenuItem
        '
        Me.CurrentActivityToolStripMenuItem.Name = "CurrentActivityToolStripMenuItem"
        Me.CurrentActivityToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CurrentActivityToolStripMenuItem.Text = "Current Activity"
        '
        'RunToolStripMenuItem
        '
        Me.RunToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunReportNowOnDesktopToolStripMenuItem, Me.RunReportNowOnServerToolStripMenuItem, Me.RunReportInViewerFormToolStripMenuItem, Me.ProcessRemoteFolderToolStripMenuItem})
        Me.RunToolStripMenuItem.Name = "RunToolStripMenuItem"
        Me.RunToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.RunToolStripMenuItem.Text = "Run"
        '
        'RunReportNowOnDesktopToolStripMenuItem
        '
        Me.RunReportNowOnDesktopToolStripMenuItem.Name = "RunReportNowOnDesktopToolStripMenuItem"
        Me.RunReportNowOnDesktopToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RunReportNowOnDesktopToolStripMenuItem.Text = "Run Report Now on Desktop"
        '
        'RunReportNowOnServerToolStripMenuItem
        '
        Me.RunReportNowOnServerToolStripMenuItem.Name = "RunReportNowOnServerToolStripMenuItem"
        Me.RunReportNowOnServerToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RunReportNowOnServerToolStripMenuItem.Text = "Run Report Now on Server"
        '
        'RunReportInViewerFormToolStripMenuItem
        '
        Me.RunReportInViewerFormToolStripMenuItem.Name = "RunReportInViewerFormToolStripMenuItem"
        Me.RunReportInViewerFormToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RunReportInViewerFormToolStripMenuItem.Text = "Run Report in Viewer Form"
        '
        'ProcessRemoteFolderToolStripMenuItem
        '
        Me.ProcessRemoteFolderToolStripMenuItem.Name = "ProcessRemoteFolderToolStripMenuItem"
        Me.ProcessRemoteFolderToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ProcessRemoteFolderToolStripMenuItem.Text = "Process Remote Folder"
        '
        'SortToolStripMenuItem
        '
        Me.SortToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ByScheduleIDToolStripMenuItem, Me.ByNameToolStripMenuItem, Me.ByApplicationToolStripMenuItem, Me.ByFrequencyToolStripMenuItem, Me.ByNextRunToolStripMenuItem, Me.ByLastRunToolStripMenuItem, Me.ByDestinationToolStripMenuItem, Me.ByStatusMessageToolStripMenuItem, Me.ByRunCountToolStripMenuItem, Me.ByAverageRunTimeToolStripMenuItem})
        Me.SortToolStripMenuItem.Name = "SortToolStripMenuItem"
        Me.SortToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.SortToolStripMenuItem.Text = "Sort"
        '
        'ByScheduleIDToolStripMenuItem
        '
        Me.ByScheduleIDToolStripMenuItem.Name = "ByScheduleIDToolStripMenuItem"
        Me.ByScheduleIDToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByScheduleIDToolStripMenuItem.Text = "by Schedule ID"
        '
        'ByNameToolStripMenuItem
        '
        Me.ByNameToolStripMenuItem.Name = "ByNameToolStripMenuItem"
        Me.ByNameToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByNameToolStripMenuItem.Text = "by Name"
        '
        'ByApplicationToolStripMenuItem
        '
        Me.ByApplicationToolStripMenuItem.Name = "ByApplicationToolStripMenuItem"
        Me.ByApplicationToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByApplicationToolStripMenuItem.Text = "by Application"
        '
        'ByFrequencyToolStripMenuItem
        '
        Me.ByFrequencyToolStripMenuItem.Name = "ByFrequencyToolStripMenuItem"
        Me.ByFrequencyToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByFrequencyToolStripMenuItem.Text = "by Frequency"
        '
        'ByNextRunToolStripMenuItem
        '
        Me.ByNextRunToolStripMenuItem.Name = "ByNextRunToolStripMenuItem"
        Me.ByNextRunToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByNextRunToolStripMenuItem.Text = "by Next Run"
        '
        'ByLastRunToolStripMenuItem
        '
        Me.ByLastRunToolStripMenuItem.Name = "ByLastRunToolStripMenuItem"
        Me.ByLastRunToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByLastRunToolStripMenuItem.Text = "by Previous Run"
        '
        'ByDestinationToolStripMenuItem
        '
        Me.ByDestinationToolStripMenuItem.Name = "ByDestinationToolStripMenuItem"
        Me.ByDestinationToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByDestinationToolStripMenuItem.Text = "by Destination"
        '
        'ByStatusMessageToolStripMenuItem
        '
        Me.ByStatusMessageToolStripMenuItem.Name = "ByStatusMessageToolStripMenuItem"
        Me.ByStatusMessageToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByStatusMessageToolStripMenuItem.Text = "by Status Message"
        '
        'ByRunCountToolStripMenuItem
        '
        Me.ByRunCountToolStripMenuItem.Name = "ByRunCountToolStripMenuItem"
        Me.ByRunCountToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByRunCountToolStripMenuItem.Text = "by Run Count"
        '
        'ByAverageRunTimeToolStripMenuItem
        '
        Me.ByAverageRunTimeToolStripMenuItem.Name = "ByAverageRunTimeToolStripMenuItem"
        Me.ByAverageRunTimeToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ByAverageRunTimeToolStripMenuItem.Text = "By Average Run Time"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReportViewerToolStripMenuItem, Me.ReportBurstingToolStripMenuItem1, Me.ToolStripSeparator2, Me.BackupAndRestoreToolStripMenuItem, Me.ToolStripSeparator3, Me.SuspendReportProcessingToolStripMenuItem, Me.ResumeReportProcessingToolStripMenuItem, Me.ToolStripSeparator5, Me.ResetAdministratorCountToolStripMenuItem, Me.ResetFormLocationToolStripMenuItem, Me.RefreshReportToolStripMenuItem, Me.AdvanceToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ReportViewerToolStripMenuItem
        '
        Me.ReportViewerToolStripMenuItem.Name = "ReportViewerToolStripMenuItem"
        Me.ReportViewerToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ReportViewerToolStripMenuItem.Text = "Report Viewer"
        '
        'ReportBurstingToolStripMenuItem1
        '
        Me.ReportBurstingToolStripMenuItem1.Name = "ReportBurstingToolStripMenuItem1"
        Me.ReportBurstingToolStripMenuItem1.Size = New System.Drawing.Size(217, 22)
        Me.ReportBurstingToolStripMenuItem1.Text = "Report Bursting"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(214, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'BackupAndRestoreToolStripMenuItem
        '
        Me.BackupAndRestoreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupScheduleDatabaseToolStripMenuItem, Me.RestoreScheduleDatabaseToolStripMenuItem})
        Me.BackupAndRestoreToolStripMenuItem.Name = "BackupAndRestoreToolStripMenuItem"
        Me.BackupAndRestoreToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.BackupAndRestoreToolStripMenuItem.Text = "Backup and Restore"
        '
        'BackupScheduleDatabaseToolStripMenuItem
        '
        Me.BackupScheduleDatabaseToolStripMenuItem.Name = "BackupScheduleDatabaseToolStripMenuItem"
        Me.BackupScheduleDatabaseToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.BackupScheduleDatabaseToolStripMenuItem.Text = "Backup Schedule Database"
        '
        'RestoreScheduleDatabaseToolStripMenuItem
        '
        Me.RestoreScheduleDatabaseToolStripMenuItem.Name = "RestoreScheduleDatabaseToolStripMenuItem"
        Me.RestoreScheduleDatabaseToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.RestoreScheduleDatabaseToolStripMenuItem.Text = "Restore Schedule Database"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(214, 6)
        '
        'SuspendReportProcessingToolStripMenuItem
        '
        Me.SuspendReportProcessingToolStripMenuItem.Name = "SuspendReportProcessingToolStripMenuItem"
        Me.SuspendReportProcessingToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.SuspendReportProcessingToolStripMenuItem.Text = "Suspend Report Processing"
        '
        'ResumeReportProcessingToolStripMenuItem
        '
        Me.ResumeReportProcessingToolStripMenuItem.Name = "ResumeReportProcessingToolStripMenuItem"
        Me.ResumeReportProcessingToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ResumeReportProcessingToolStripMenuItem.Text = "Resume Report Processing"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(214, 6)
        '
        'ResetAdministratorCountToolStripMenuItem
        '
        Me.ResetAdministratorCountToolStripMenuItem.Name = "ResetAdministratorCountToolStripMenuItem"
        Me.ResetAdministratorCountToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ResetAdministratorCountToolStripMenuItem.Text = "Reset Administrator Count"
        '
        'ResetFormLocationToolStripMenuItem
        '
        Me.ResetFormLocationToolStripMenuItem.Name = "ResetFormLocationToolStripMenuItem"
        Me.ResetFormLocationToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.ResetFormLocationToolStripMenuItem.Text = "Reset Form Location"
        '
        'RefreshReportToolStripMenuItem
        '
        Me.RefreshReportToolStripMenuItem.Name = "RefreshReportToolStripMenuItem"
        Me.RefreshReportToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.RefreshReportToolStripMenuItem.Text = "Refresh Report"
        '
        'AdvanceToolStripMenuItem
        '
        Me.AdvanceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThisScheduleItemToolStripMenuItem, Me.AllScheduleItemsToolStripMenuItem})
        Me.AdvanceToolStripMenuItem.Name = "AdvanceToolStripMenuItem"
        Me.AdvanceToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.AdvanceToolStripMenuItem.Text = "Advance"
        '
        'ThisScheduleItemToolStripMenuItem
        '
        Me.ThisScheduleItemToolStripMenuItem.Name = "ThisScheduleItemToolStripMenuItem"
        Me.ThisScheduleItemToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ThisScheduleItemToolStripMenuItem.Text = "This Schedule Item"
        '
        'AllScheduleItemsToolStripMenuItem
        '
        Me.AllScheduleItemsToolStripMenuItem.Name = "AllScheduleItemsToolStripMenuItem"
        Me.AllScheduleItemsToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AllScheduleItemsToolStripMenuItem.Text = "All Schedule Items"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DorriNiaHelpToolStripMenuItem, Me.UserManualMenuItem, Me.LatestVersionMenuItem, Me.PurchaseNowToolStripMenuItem, Me.ActivateProductToolStripMenuItem, Me.TroubleshootingToolStripMenuItem, Me.ToolStripSeparator6, Me.AboutDorriNiaToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'DorriNiaHelpToolStripMenuItem
        '
        Me.DorriNiaHelpToolStripMenuItem.Name = "DorriNiaHelpToolStripMenuItem"
        Me.DorriNiaHelpToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.DorriNiaHelpToolStripMenuItem.Text = "On Line Help"
        '
        'UserManualMenuItem
        '
        Me.UserManualMenuItem.Name = "UserManualMenuItem"
        Me.UserManualMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.UserManualMenuItem.Text = "User Manual"
        '
        'LatestVersionMenuItem
        '
        Me.LatestVersionMenuItem.Name = "LatestVersionMenuItem"
        Me.LatestVersionMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.LatestVersionMenuItem.Text = "Latest Version Information"
        '
        'PurchaseNowToolStripMenuItem
        '
        Me.PurchaseNowToolStripMenuItem.Name = "PurchaseNowToolStripMenuItem"
        Me.PurchaseNowToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.PurchaseNowToolStripMenuItem.Text = "Purchase Now"
        '
        'ActivateProductToolStripMenuItem
        '
        Me.ActivateProductToolStripMenuItem.Name = "ActivateProductToolStripMenuItem"
        Me.ActivateProductToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ActivateProductToolStripMenuItem.Text = "Activate Product"
        '
        'TroubleshootingToolStripMenuItem
        '
        Me.TroubleshootingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SendTestMessageToolStripMenuItem, Me.SendFilesToAlraTroToolStripMenuItem, Me.SetDebugToolStripMenuItem, Me.RefreshPrinterListToolStripMenuItem, Me.EventLogsToolStripMenuItem, Me.DeleteEventLogsToolStripMenuItem, Me.DeleteTraceWebPagesToolStripMenuItem})
        Me.TroubleshootingToolStripMenuItem.Name = "TroubleshootingToolStripMenuItem"
        Me.TroubleshootingToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.TroubleshootingToolStripMenuItem.Text = "Troubleshooting"
        '
        'SendTestMessageToolStripMenuItem
        '
        Me.SendTestMessageToolStripMenuItem.Name = "SendTestMessageToolStripMenuItem"
        Me.SendTestMessageToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SendTestMessageToolStripMenuItem.Text = "Send Test Message"
        '
        'SendFilesToAlraTroToolStripMenuItem
        '
        Me.SendFilesToAlraTroToolStripMenuItem.Name = "SendFilesToAlraTroToolStripMenuItem"
        Me.SendFilesToAlraTroToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SendFilesToAlraTroToolStripMenuItem.Text = "Send Files to AlraTro"
        '
        'SetDebugToolStripMenuItem
        '
        Me.SetDebugToolStripMenuItem.Name = "SetDebugToolStripMenuItem"
        Me.SetDebugToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SetDebugToolStripMenuItem.Text = "Set Debug"
        '
        'RefreshPrinterListToolStripMenuItem
        '
        Me.RefreshPrinterListToolStripMenuItem.Name = "RefreshPrinterListToolStripMenuItem"
        Me.RefreshPrinterListToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.RefreshPrinterListToolStripMenuItem.Text = "Refresh Printer List"
        '
        'EventLogsToolStripMenuItem
        '
        Me.EventLogsToolStripMenuItem.Name = "EventLogsToolStripMenuItem"
        Me.EventLogsToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.EventLogsToolStripMenuItem.Text = "Event Logs"
        '
        'DeleteEventLogsToolStripMenuItem
        '
        Me.DeleteEventLogsToolStripMenuItem.Name = "DeleteEventLogsToolStripMenuItem"
        Me.DeleteEventLogsToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DeleteEventLogsToolStripMenuItem.Text = "Delete Event Logs"
        '
        'DeleteTraceWebPagesToolStripMenuItem
        '
        Me.DeleteTraceWebPagesToolStripMenuItem.Name = "DeleteTraceWebPagesToolStripMenuItem"
        Me.DeleteTraceWebPagesToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DeleteTraceWebPagesToolStripMenuItem.Text = "Delete Trace Web Pages"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(220, 6)
        '
        'AboutDorriNiaToolStripMenuItem
        '
        Me.AboutDorriNiaToolStripMenuItem.Name = "AboutDorriNiaToolStripMenuItem"
        Me.AboutDorriNiaToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AboutDorriNiaToolStripMenuItem.Text = "About AlraTro Scheduler"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowIconsToolStripMenuItem})
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.TestToolStripMenuItem.Text = "Test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'ShowIconsToolStripMenuItem
        '
        Me.ShowIconsToolStripMenuItem.Name = "ShowIconsToolStripMenuItem"
        Me.ShowIconsToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ShowIconsToolStripMenuItem.Text = "Show Icons"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Explorer.ico")
        Me.ImageList1.Images.SetKeyName(1, "cViewServer.ico")
        Me.ImageList1.Images.SetKeyName(2, "BusCal.ico")
        Me.ImageList1.Images.SetKeyName(3, "DynDate.ico")
        Me.ImageList1.Images.SetKeyName(4, "AdjTime.ico")
        Me.ImageList1.Images.SetKeyName(5, "BOOK02.ICO")
        Me.ImageList1.Images.SetKeyName(6, "OPENFOLD.ICO")
        Me.ImageList1.Images.SetKeyName(7, "CRDFLE07.ICO")
        Me.ImageList1.Images.SetKeyName(8, "CLOCK02.ICO")
        Me.ImageList1.Images.SetKeyName(9, "MAIL01A.ICO")
        Me.ImageList1.Images.SetKeyName(10, "GreenKey.ico")
        Me.ImageList1.Images.SetKeyName(11, "PackList.ico")
        Me.ImageList1.Images.SetKeyName(12, "BigReport.ico")
        Me.ImageList1.Images.SetKeyName(13, "Collection.ico")
        Me.ImageList1.Images.SetKeyName(14, "SQL.ICO")
        Me.ImageList1.Images.SetKeyName(15, "MultiRun.ico")
        Me.ImageList1.Images.SetKeyName(16, "Parm.ico")
        Me.ImageList1.Images.SetKeyName(17, "MultiRun.ico")
        Me.ImageList1.Images.SetKeyName(18, "New.ico")
        Me.ImageList1.Images.SetKeyName(19, "NewVal.ico")
        Me.ImageList1.Images.SetKeyName(20, "Prog.ICO")
        Me.ImageList1.Images.SetKeyName(21, "Global.ICO")
        Me.ImageList1.Images.SetKeyName(22, "FileCopy.ico")
        Me.ImageList1.Images.SetKeyName(23, "PrintOut.ico")
        Me.ImageList1.Images.SetKeyName(24, "SUN.ICO")
        Me.ImageList1.Images.SetKeyName(25, "Map.ICO")
        Me.ImageList1.Images.SetKeyName(26, "PEN01.ICO")
        Me.ImageList1.Images.SetKeyName(27, "BigReport5.ico")
        Me.ImageList1.Images.SetKeyName(28, "BigReport3.ico")
        Me.ImageList1.Images.SetKeyName(29, "Process.ico")
        Me.ImageList1.Images.SetKeyName(30, "cViewServer.ico")
        Me.ImageList1.Images.SetKeyName(31, "cViewRemote.ico")
        Me.ImageList1.Images.SetKeyName(32, "cvb.ico")
        Me.ImageList1.Images.SetKeyName(33, "SQL.ICO")
        Me.ImageList1.Images.SetKeyName(34, "Pick.ico")
        Me.ImageList1.Images.SetKeyName(35, "SECUR08.ICO")
        Me.ImageList1.Images.SetKeyName(36, "SECUR02B.ICO")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 386)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1110, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripWizard, Me.ToolStripScheduleProperties, Me.ToolStripWhere, Me.OptionButton, Me.ToolStripFilter, Me.ToolStripNotify, Me.ToolStripWhen, Me.btnItemStats, Me.ToolStripParameters, Me.cmbWorkGroup, Me.cmbFreq, Me.cmbFilter})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1110, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripWizard
        '
        Me.ToolStripWizard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWizard.Image = CType(resources.GetObject("ToolStripWizard.Image"), System.Drawing.Image)
        Me.ToolStripWizard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWizard.Name = "ToolStripWizard"
        Me.ToolStripWizard.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripWizard.Text = "ToolStripButton1"
        Me.ToolStripWizard.ToolTipText = "Wizard"
        '
        'ToolStripScheduleProperties
        '
        Me.ToolStripScheduleProperties.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripScheduleProperties.Image = CType(resources.GetObject("ToolStripScheduleProperties.Image"), System.Drawing.Image)
        Me.ToolStripScheduleProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripScheduleProperties.Name = "ToolStripScheduleProperties"
        Me.ToolStripScheduleProperties.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripScheduleProperties.Text = "Properties"
        '
        'ToolStripWhere
        '
        Me.ToolStripWhere.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWhere.Image = CType(resources.GetObject("ToolStripWhere.Image"), System.Drawing.Image)
        Me.ToolStripWhere.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWhere.Name = "ToolStripWhere"
        Me.ToolStripWhere.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripWhere.Text = "Where"
        '
        'OptionButton
        '
        Me.OptionButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OptionButton.Image = CType(resources.GetObject("OptionButton.Image"), System.Drawing.Image)
        Me.OptionButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OptionButton.Name = "OptionButton"
        Me.OptionButton.Size = New System.Drawing.Size(23, 22)
        Me.OptionButton.Text = "Options"
        '
        'ToolStripFilter
        '
        Me.ToolStripFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripFilter.Image = CType(resources.GetObject("ToolStripFilter.Image"), System.Drawing.Image)
        Me.ToolStripFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripFilter.Name = "ToolStripFilter"
        Me.ToolStripFilter.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripFilter.Text = "Filter"
        '
        'ToolStripNotify
        '
        Me.ToolStripNotify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripNotify.Image = CType(resources.GetObject("ToolStripNotify.Image"), System.Drawing.Image)
        Me.ToolStripNotify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripNotify.Name = "ToolStripNotify"
        Me.ToolStripNotify.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripNotify.Text = "Notify Messages"
        '
        'ToolStripWhen
        '
        Me.ToolStripWhen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWhen.Image = CType(resources.GetObject("ToolStripWhen.Image"), System.Drawing.Image)
        Me.ToolStripWhen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWhen.Name = "ToolStripWhen"
        Me.ToolStripWhen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripWhen.Text = "When"
        '
        'btnItemStats
        '
        Me.btnItemStats.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnItemStats.Image = CType(resources.GetObject("btnItemStats.Image"), System.Drawing.Image)
        Me.btnItemStats.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnItemStats.Name = "btnItemStats"
        Me.btnItemStats.Size = New System.Drawing.Size(23, 22)
        Me.btnItemStats.Text = "Item Statistics"
        '
        'ToolStripParameters
        '
        Me.ToolStripParameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripParameters.Image = CType(resources.GetObject("ToolStripParameters.Image"), System.Drawing.Image)
        Me.ToolStripParameters.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripParameters.Name = "ToolStripParameters"
        Me.ToolStripParameters.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripParameters.Text = "ToolStripButton1"
        Me.ToolStripParameters.ToolTipText = "Report Parameters"
        '
        'cmbWorkGroup
        '
        Me.cmbWorkGroup.Name = "cmbWorkGroup"
        Me.cmbWorkGroup.Size = New System.Drawing.Size(121, 25)
        '
        'cmbFreq
        '
        Me.cmbFreq.Name = "cmbFreq"
        Me.cmbFreq.Size = New System.Drawing.Size(121, 25)
        '
        'cmbFilter
        '
        Me.cmbFilter.Name = "cmbFilter"
        Me.cmbFilter.Size = New System.Drawing.Size(121, 25)
        '
        'dgSchedule
        '
        Me.dgSchedule.AllowUserToAddRows = False
        Me.dgSchedule.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgSchedule.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgSchedule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgSchedule.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSchedule.Location = New System.Drawing.Point(0, 49)
        Me.dgSchedule.Name = "dgSchedule"
        Me.dgSchedule.Size = New System.Drawing.Size(1110, 337)
        Me.dgSchedule.TabIndex = 4
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'frmSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1110, 408)
        Me.Controls.Add(Me.dgSchedule)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmSchedule"
        Me.Text = "Scheduling"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dgSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
