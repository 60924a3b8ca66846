' Declares the designer-side half of a Windows Forms window for schedule items, built around the
' dgSchedule DataGridView with a menu strip, tool strip, status strip, tool-strip combo boxes, an
' ImageList and a FileSystemWatcher. Besides the controls, it holds the state that the form's
' other partial parts share: a Crystal Reports document, an XML schedule document and its file
' name, a history file path, a sort field, a refresh flag and the last selected grid cell. The
' constructor must run InitializeComponent before any control field is used. Dispose releases the
' designer's component container before the base form.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml
Imports System.Net.Mail

Imports System.IO

Imports LanmeLin.AlraTro
Imports System.Xml.Linq

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSchedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, so code that creates the form can set it before showing the form; it starts as
    ''' False.
    ''' </summary>
    Public StartUpForm As Boolean = False
#Region "alratrocode"

    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic. This field holds a Crystal Reports
    ''' ReportDocument and stays Nothing until some code assigns one.
    ''' </summary>
    Dim crDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' The schedule loaded as a LINQ to XML document; it is Nothing until a schedule has been read,
    ''' so callers must check it before querying elements.
    ''' </summary>
    Private xSchedule As XDocument
    ''' <summary>
    ''' The path of the file behind xSchedule, kept next to the document so the two can be saved or
    ''' reloaded together.
    ''' </summary>
    Private ScheduleFileName As String
    ''' <summary>
    ''' Computed once per instance when the field initializers run, which is before
    ''' InitializeComponent in the constructor. The file name is concatenated directly, with no
    ''' separator inserted here, so the path is well-formed only if SharedFolder returns a string
    ''' that already ends with one.
    ''' </summary>
    Private HistoryFile As String = AlraTroShared.SharedFolder() & "desktophistory.xml"

#End Region

#Region "tw2bform"

    ''' <summary>
    ''' Defaults to False, like any Boolean field that has no initializer.
    ''' </summary>
    Private SetRefresh As Boolean
    ''' <summary>
    ''' Starts as "ID", so any sort that happens before the user picks one from the Sort menu uses
    ''' that column name.
    ''' </summary>
    Private SortField As String = "ID" 'default
#End Region

#Region "tw2bformsort"

    ''' <summary>
    ''' -1 marks that no grid cell has been recorded yet. DataGridView row indices start at 0, so
    ''' this value never collides with a real row.
    ''' </summary>
    Private CurrentRow As Integer = -1
    ''' <summary>
    ''' Uses the same -1 convention as CurrentRow for the column index. The two fields should be set
    ''' and cleared together so they describe a single cell.
    ''' </summary>
    Private CurrentCol As Integer = -1

#End Region

    ''' <summary>
    ''' InitializeComponent creates and wires every control field below. Until it returns, those
    ''' WithEvents fields are Nothing, so no code that touches controls may run before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees that the base form is disposed even if releasing the
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization and managed objects must
            ' not be touched, so the container is released only on an explicit Dispose. components
            ' may also be Nothing when the designer created nothing that needs it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last, so the base form tears down its controls and window handle after the
            ' container's components are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field is backed by a property. Assigning a new object to one detaches its
    ''' Handles-bound event handlers from the old object and attaches them to the new one, and
    ''' assigning Nothing leaves the handlers unhooked.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenScheduleDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseScheduleDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshScheduleDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportScheduleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrystalReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertClusterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiskCommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MailMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SQLTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MappedDriveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParameterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditClusterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageListsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunReportNowOnDesktopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunReportNowOnServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewReportLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DestinationDomainToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByScheduleIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByFrequencyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByNextRunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByLastRunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByDestinationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByStatusMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportBurstingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BackupAndRestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupScheduleDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreScheduleDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SuspendReportProcessingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResumeReportProcessingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetAdministratorCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DorriNiaHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TroubleshootingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendTestMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendFilesToAlraTroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDebugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshPrinterListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventLogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteEventLogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutDorriNiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Supplies images by index or key to the menu and tool-strip items that reference it, so
    ''' reordering its images changes which picture each item shows.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BusinessCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeZonesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The status bar at the bottom of the form.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Hosts the toolbar buttons and the combo boxes declared further down (cmbWorkGroup, cmbFreq,
    ''' cmbFilter).
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The grid where the form shows schedule items. CurrentRow, CurrentCol and SortField describe
    ''' its selection and ordering.
    ''' </summary>
    Friend WithEvents dgSchedule As System.Windows.Forms.DataGridView
    Friend WithEvents DomainShortcutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripScheduleProperties As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripWhen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripWhere As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripNotify As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripParameters As System.Windows.Forms.ToolStripButton
    Friend WithEvents ByRunCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ByAverageRunTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TagFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseConnectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrystalReportFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A drop-down hosted on a tool strip. Its SelectedIndexChanged and similar events reach the
    ''' form only through Handles clauses on this WithEvents field.
    ''' </summary>
    Friend WithEvents cmbWorkGroup As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents HistorySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrentActivityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Raises file-change events through Handles clauses on this field. Unless its
    ''' SynchronizingObject is set, those events arrive on a thread-pool thread, and touching
    ''' controls from them would need Invoke.
    ''' </summary>
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents ToolStripWizard As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteTraceWebPagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThisScheduleItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllScheduleItemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetFormLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A toolbar button, separate from the Statistics menu items, that reaches statistics from the
    ''' tool strip.
    ''' </summary>
    Friend WithEvents btnItemStats As System.Windows.Forms.ToolStripButton
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A tool-strip button that sits beside the cmbFreq and cmbFilter drop-downs declared next.
    ''' </summary>
    Friend WithEvents OptionButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A tool-strip drop-down whose list items are set outside this declaration.
    ''' </summary>
    Friend WithEvents cmbFreq As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' A second tool-strip drop-down, handled like cmbFreq.
    ''' </summary>
    Friend WithEvents cmbFilter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TestSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProcessRemoteFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserManualMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LatestVersionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaximumAdjustmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Unlike the fields above, these two use the unqualified ToolStripMenuItem type. No Imports
    ''' line in this file covers System.Windows.Forms, so the name resolves through a project-level
    ''' import.
    ''' </summary>
    Friend WithEvents RunReportInViewerFormToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EncryptionToolStripMenuItem As ToolStripMenuItem
End Class
