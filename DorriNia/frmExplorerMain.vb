Imports CrystalDecisions.CrystalReports.Engine
Imports LanmeLin.AlraTro

''' <summary>
''' Main report viewer form. Layout settings come from one of three sources, in this order of
''' precedence: batch settings, then Viewer.xml in the shared folder, then the registry.
''' </summary>
Public Class frmExplorerMain
    '''***************************************************************************************************************************
    '''<Date>  11/24/2008</date>
    '''
    '''<Purpose>
    '''<name>frmExplorerMain</name>
    '''<summary>Main Viewer application used for Viewing Reports
    '''* ---------------------------------------------------------------------------------------------------------
    '''*                                             Properties
    '''* ParameterString = String that can be passed to automatically set report parameters
    '''* ReportFormulas= Formulas to be added to the report before the report is displayed.
    '''* TableMapping= ReMaps one report to another
    '''* ---------------------------------------------------------------------------------------------------------
    '''* --------------------------------------------------------------------------------------------------------- 
    '''*                                             Methods - Displays
    '''*ListFiles=List all Files in a folder
    '''* ProcessFile= Processes the file
    '''* SaveFormSettings= Saves all of the forms ReportForm setting into the registry
    '''* LoadFormSettings= Loads all of the forms ReportForm setting from the registry and positions the viewer
    '''* SaveSettingsFile= Saves all the forms settings into a text file
    '''* LoadSettingsFile=Loads all the forms settings from a text file
    '''* LoadReportFile= Loads a report and displays it in the report viewer
    '''* CollapseWindows=Collapses the File Navigator so the report viewer fils the entire form
    '''* CheckGroupButton=Checks the combo box for the group selection then activiates the feature in the report viewer
    '''* LoadCombos= loads the various combo boxes for toolstrips and menu strips
    '''* LoadFolderList=Loads the current folder of reports
    '''* OpenReportFile=Opens a report file usually for a skin or when you dont know the folder the report is in.
    '''* --------------------------------------------------------------------------------------------------------- 
    '''</summary>
    ''' </Purpose>
    ''' 
    '''***************************************************************************************************************************
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' When True, closing this form or choosing Exit ends the whole application. Other viewer
    ''' windows only close themselves.
    ''' </summary>
    Public StartUpForm As Boolean = False
    ''' <summary>
    ''' Full path of the last report passed to ProcessFile, or empty if none. The email, application
    ''' and refresh actions all check it.
    ''' </summary>
    Private CurrentReport As String
    ''' <summary>
    ''' One history file per Windows user, kept in the shared folder.
    ''' </summary>
    Private HistoryFile As String = SharedFolder() & "viewerhistory-" & Environment.UserName & ".xml"
    Private bRefreshToolbar As Boolean = False
    ''' <summary>
    ''' Preset parameter values in the form clsReportParameters.LoadValueFromString reads. Empty
    ''' means the user is prompted.
    ''' </summary>
    Public ParameterString As String
    Public ReportFormulas As clsReportFormulas
    Public TableMapping As clsReMap
    Private crDoc As ReportDocument
    ''' <summary>
    ''' Last folder taken from cmbFolders. It is used only to stop the combo handler re-entering
    ''' itself.
    ''' </summary>
    Private CurrentFolder As String
    Private SessionCount As Integer = 0
    Private SessionStart As Date = Now()
    ''' <summary>
    ''' Mirrors the Dynamic Parameters menu check. It is read from the registry only when no
    ''' Viewer.xml exists.
    ''' </summary>
    Private DynamicParameters As Boolean = False
    ''' <summary>
    ''' When True, LoadFormSettings skips the file and the registry. The caller applies
    ''' LoadBatchSettings instead.
    ''' </summary>
    Public HasBatchSettings As Boolean = False
    Public BatchSettings As New clsBatchFile
    Public SetPrintDate As String = ""

    
    ''' <summary>
    ''' Lists the top-level *.rpt files of a folder and then rebuilds the folder combo. It does
    ''' nothing while the Navigator is hidden. An empty path, or a folder that cannot be read, clears
    ''' the list and leaves only drives in the combo.
    ''' </summary>
    Private Sub ListFiles(ByVal folderPath As String)
        '*****************************************************************************************************************
        '*ListFiles - Given a folder path, find all the Crystal Reports in that directory and add them to a listbox
        'Input: String - Location of Folder to Search for Crystal Reports
        '*****************************************************************************************************************
        'Verify that the Files Menu is Checked so we are supposed to be view the File list
        If FileWindowToolStripMenuItem.Checked = False Then Exit Sub
        ' A folder that cannot be read, gone or on a drive with no media, is listed as none.
        If Not System.IO.Directory.Exists(folderPath) Then folderPath = ""
        Me.filesListBox.Items.Clear()
        If folderPath <> "" Then
            Dim s As String
            ' Only the given folder is searched, never subfolders. Subfolders are offered through
            ' cmbFolders instead.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles _
                (folderPath, FileIO.SearchOption.SearchTopLevelOnly, "*.rpt")
                s = System.IO.Path.GetFileName(foundFile)
                filesListBox.Items.Add(s)
            Next
            ' The title shows the folder path until a report is opened, then ProcessFile replaces
            ' it with the report path.
            Me.Text = folderPath
            Try
                ' The trailing backslash lets SelectedItem in LoadFileCombo match, since every
                ' combo item ends in one. Example: "C:\Reports" becomes "C:\Reports\" and splits
                ' into "C:", "Reports" and "". That adds "C:\" and "C:\Reports\", and the final
                ' empty part adds nothing.
                If folderPath.Substring(folderPath.Length - 1, 1) <> "\" Then folderPath = folderPath & "\"
            Catch Ex As Exception
                MsgBox(Ex.Message)
            End Try
        End If
        LoadFileCombo(folderPath)
    End Sub
    ''' <summary>
    ''' Builds the combo from three groups: each ancestor of the folder, then the folder's direct
    ''' subfolders, then the other drives. All entries end in a backslash so they can be compared
    ''' with the stored folder.
    ''' </summary>
    Private Sub LoadFileCombo(ByVal FolderPath As String)
        '*****************************************************************************************************************
        '*LoadFileCombo - Loads combo that allows one step access to previously visited folders. 
        'Given a folder path add all the folder as path increases and display it in a combobox. 
        'Allows the user to switch from one folder to a previous folder without having to step back one at a time
        '*Called From ListFiles. This function is called anytime we change folder paths or load files to the list box.
        'Input: String  - Path of Report Files
        '*****************************************************************************************************************
        Dim StringPath As String = ""
        Dim DriveMapping As String = ""
        'Clear the current combobox of cached chances
        cmbFolders.Items.Clear()
        If FolderPath <> "" Then
            'So now we have broken down the string into an array.
            'Add to StringPath starts with creating a path with only the drive: - Drivemapping is the array(0) added to a "\"
            'Then as you add each array(n) you add it to the original path plus all previous arrays
            'Then you add the new string to the combobox. This will list all the folders as you go down the folder path
            Dim sDir As String
            ' A trailing backslash leaves an empty last part, which the check below skips.
            ' Example: "D:\A\B\" gives "D:\", "D:\A\", "D:\A\B\".
            Dim sFolders() As String = Split(FolderPath, "\")
            ' This matches the form GetLogicalDrives returns, for example "C:\", so the current
            ' drive is not listed twice.
            DriveMapping = sFolders(0) + "\"
            For Each sDir In sFolders
                StringPath += sDir & "\"
                If sDir <> "" Then cmbFolders.Items.Add(StringPath)
            Next
            'Add to the combobox any subfolders from the current foldername
            For Each folder As String In System.IO.Directory.GetDirectories(FolderPath)
                ' Directory names come back without a trailing backslash, so one is added to keep
                ' every item in the same form.
                cmbFolders.Items.Add(folder + "\")
            Next
        End If
        'List all the Drives on the current machine so the user can switch folders to other drives 
        For Each sDrive As String In System.Environment.GetLogicalDrives
            If sDrive <> DriveMapping Then
                cmbFolders.Items.Add(sDrive)
            End If
        Next
        'Set the selected item for the combo box to the current folder name
        cmbFolders.SelectedItem = FolderPath
    End Sub

    ''' <summary>
    ''' Writes one history entry for the whole session, with the number of reports opened.
    ''' </summary>
    Private Sub frmExplorerMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveHistory(HistoryFile, "AlraTro Explorer", "Report Session", "", "", SessionStart, Now(), "Session Completed", SessionCount.ToString, "Reports")
        crDoc.Close()
        If StartUpForm = True Then Application.Exit()
    End Sub
    ''' <summary>
    ''' FormClosing runs before FormClosed, so the layout is stored before the session entry is
    ''' written.
    ''' </summary>
    Private Sub ExplorerMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            SaveFormSettings()
    End Sub
    ''' <summary>
    ''' The order matters. LoadCombos must fill cmbGroupTree before LoadFormSettings selects a
    ''' stored item in it.
    ''' </summary>
    Private Sub ExplorerMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '*****************************************************************************************************************
        '*Load - Loads Files List from Registry Setting - Loads Reports In Folder, Loads each file into FileList 
        '*Detects if HTML for Javascrip to Display Platform has been generated
        '*****************************************************************************************************************
        Dim sFolder As String
        ' crDoc must exist before any report can be loaded. btnRefresh replaces it later.
        crDoc = New ReportDocument
        LoadCombos()
        LoadFormSettings()
        If System.IO.File.Exists(WebFolder() & "ViewerPlatform.html") = False Then SavePlatformWebPage("ViewerPlatform.html", "AlraTro Viewer Platform Details")
        'Load Current Viewing Folder
        sFolder = GetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder")
        If sFolder <> "" Then
            ' The stored folder is listed only if the Navigator was left on, since ListFiles exits
            ' otherwise.
            ListFiles(sFolder)
        End If
        CurrentReport = ""
        ' These two items stay hidden until ShowMenu turns one of them on.
        ReportBurstingToolStripMenuItem.Visible = False
        ReportSchedulerToolStripMenuItem.Visible = False
        ' Both objects start empty, so ProcessFile skips remapping and formulas until a caller
        ' fills them.
        ReportFormulas = New clsReportFormulas
        TableMapping = New clsReMap
    End Sub

   
    Private Sub SelectFolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectFolderToolStripMenuItem.Click
        '****************************************************************************************************
        '*SelectFolderToolStripMenuItem-Select Viewing Folder from FolderExplorer Dialog
        '****************************************************************************************************' 
        LoadFolderList()
    End Sub
    Private Sub LoadFolderList()
        Dim sFolder As String
        sFolder = GetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder")
        ' The dialog opens at the last folder used when one is stored.
        If sFolder <> "" Then FolderBrowserDialog1.SelectedPath = sFolder
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Save folder setting
            ListFiles(FolderBrowserDialog1.SelectedPath)
            ' The backslash is added so the stored folder can be joined directly to a file name.
            SetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder", FolderBrowserDialog1.SelectedPath & "\")
        End If
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        '****************************************************************************************************
        '*ExitToolStripMenuItem-Checks to see if in batch mode and either Shutsdown batch mode or closes form
        '****************************************************************************************************'
        If StartUpForm = True Then
            Application.Exit()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub DatabaseSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatabaseSettingsToolStripMenuItem.Click
        '****************************************************************************************************
        '*DatabaseSettingsToolStripMenuItem-Configure Database Login Setting Form 
        '****************************************************************************************************' 
        frmDatabase.Show()
    End Sub
    Private Sub AboutDorriNiaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutDorriNiaToolStripMenuItem.Click
        '****************************************************************************************************
        '*AboutDorriNiaToolStripMenuItem-Opens the about AlraTro Explorer Form. 
        '*Contains Information, Version as well as embedded License Terms 
        '****************************************************************************************************' 
        frmAbout.Show()
        frmAbout.SetName("AlraTro Explorer", "Crystal Report Viewing")
    End Sub
    Private Sub PurchaseNowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchaseNowToolStripMenuItem.Click
        '****************************************************************************************************
        '*PurchaseNowToolStripMenuItem-Starts the users default internet browser to the Pricing Plans section
        '*of the reseller website.
        '****************************************************************************************************' 
        Dim po As New clsReseller
        System.Diagnostics.Process.Start("http://" + po.ResellerSite(ApplicationFolder() & "\Reseller.xml"))
    End Sub
    Private Sub ActivateProductToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivateProductToolStripMenuItem.Click
        '****************************************************************************************************
        '*ActivateProductToolStripMenuItem-Opens the Activation Wizard located in the Main Form. 
        '****************************************************************************************************
        Main.ShowActivation()
    End Sub

    ''' <summary>
    ''' Runs the whole load sequence on the shared crDoc. The order is load, remap tables, log on,
    ''' parameters, formulas, then assign to the viewer. Any exception shows a message and stops
    ''' before the history entry is written.
    ''' </summary>
    Private Sub ProcessFile(ByVal ReportFileName As String)
        '****************************************************************************************************
        '*ProcessFile - Takes a Report Filename, injects Parameters and displays in the report viewer
        'Input: String - Report Name (with path)
        '****************************************************************************************************
        Dim BaseFolder As String = System.IO.Path.GetDirectoryName(ReportFileName)
        Dim StartDate As Date = Now()
        ' The count rises before the load is tried, so failed loads are still counted in the
        ' session total.
        SessionCount += 1
        Me.Text = ReportFileName
        'Step 1 - Open the report document
        Try
            'Load Report into Report Document
            CurrentReport = ReportFileName
            crDoc.Load(CurrentReport)
            'Step 1a Inject Report Tables, changes the report design to use tables in a different database. Used for prototyping and to allow quick transfer
            'From development, to live data.
            If TableMapping.MapCount > 0 Then TableMapping.ModifyDB(crDoc)
            'Step 2: LoadFormDatabase - Log off of all Tables associated with this report and relogon to the current active database
            LoginToDatabase(crDoc, SharedFolder() & "database.xml")
            'Step3 - Load Parameters - Get Parameter Names and Default Values from Report
            Dim myparam As New clsReportParameters
            ' Parameter names and report defaults come first. Dynamic defaults can then overwrite
            ' them, and ParameterString values overwrite both.
            myparam.LoadNamesFromReportFile(crDoc, ReportFileName)
            'Alternate Step 3b_ Add Dynamic Defaults based on Dynamic Parameter module
            If DynamicParameters = True Then myparam.LoadDefaults(crDoc, BaseFolder)
            ' Parameters are pushed into crDoc only when a preset string exists. With no string,
            ' the viewer asks the user.
            If ParameterString <> "" Then
                myparam.LoadValueFromString(ParameterString)
                'Step 4 Set Parameters - Set the CR Document Parameter with the user selected values
                LoadParameter(crDoc, "", myparam, "", "")
            Else
                ' With no preset string, refreshes must not silently reuse old values, so the
                ' viewer prompts for parameters.
                CRViewer.ReuseParameterValuesOnRefresh = False
            End If
            'Step 5 - Add Formulas to Report (if any) 
            If ReportFormulas.FormulaCount > 0 Then ReportFormulas.ModifyFormulas(crDoc)
            'Step 6 View Report
            CRViewer.ReportSource = crDoc
            CRViewer.Visible = True
            CRViewer.Refresh()
        Catch Ex As Exception
            MsgBox("Error Loading Report:" & Ex.Message, MsgBoxStyle.OkOnly, "Loading: " & ReportFileName)
            Exit Sub
        End Try
        ' Reached only on success. It logs the start and end time and the record count of the
        ' viewed report.
        SaveHistory(HistoryFile, "AlraTro Explorer", "View Report", "", ReportFileName, StartDate, Now(), "Viewed Report", crDoc.Rows.Count.ToString, "Records")
    End Sub
    Private Sub FolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderButton.Click
        '****************************************************************************************************
        '*FolderButton-Select Viewing Folder from FolderExplorer Dialog
        '****************************************************************************************************' 
        LoadFolderList()
    End Sub
    Private Sub filesListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles filesListBox.DoubleClick
        '****************************************************************************************************
        '*filesListBox_Click-Processes the selected file
        '****************************************************************************************************  
        Dim sFolder As String
        sFolder = GetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder")
        Try
            ' Clearing ParameterString makes any report picked from the list prompt for its
            ' parameters. A preset string survives only through LoadReportFile, which is the path
            ' btnRefresh and other forms use.
            ParameterString = ""
            ' The stored folder must already end in a backslash. With nothing selected, the path
            ' is the bare folder, and ProcessFile reports the load error itself.
            ProcessFile(sFolder & filesListBox.Text)
        Catch ex As Exception
            MsgBox("Error Processing Report: " & ex.Message, MsgBoxStyle.OkOnly, "Report Selected")
        End Try
    End Sub


    ''' <summary>
    ''' Writes the layout to the registry. A minimized window stores nothing. Position, size and
    ''' group tree are stored only in the normal state, so a maximized window keeps its last normal
    ''' bounds.
    ''' </summary>
    Private Sub SaveFormSettings()
        '*****************************************************************************************************************
        '*SaveFormSettings - Saves all of the forms ReportForm setting into the registry
        '*****************************************************************************************************************
        If WindowState.ToString = "Minimized" Then Exit Sub
        If FileWindowToolStripMenuItem.Checked = True Then
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Navigator", "On")
            ' The splitter is saved only while the navigator is shown, since a collapsed panel has
            ' no useful distance.
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Split", SubContainer.SplitterDistance)
        Else
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Navigator", "Off")
        End If
        SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "State", WindowState.ToString)
        If Me.WindowState = FormWindowState.Normal Then
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Top", Me.Top.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Left", Me.Left.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Height", Me.Height.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Width", Me.Width.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "GroupTree", cmbGroupTree.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same rules as SaveFormSettings, but written to a settings document. The file is still saved
    ''' when minimized, just without new layout values.
    ''' </summary>
    Private Sub SaveSettingsFile(ByVal FileName As String)
        '*****************************************************************************************************************
        '*SaveSettingsFile - Save all the settings to a file instead of the registry
        '*****************************************************************************************************************
        Dim oDoc As New clsSettingDoc
        oDoc.LoadDoc(FileName, "ViewerDoc")
        If WindowState.ToString <> "Minimized" Then
            If FileWindowToolStripMenuItem.Checked = True Then
                oDoc.SaveSettingNode("Navigator", "On")
                oDoc.SaveSettingNode("Split", SubContainer.SplitterDistance)
            Else
                oDoc.SaveSettingNode("Navigator", "Off")
            End If
            oDoc.SaveSettingNode("State", WindowState.ToString)
            If Me.WindowState = FormWindowState.Normal Then
                oDoc.SaveSettingNode("Top", Me.Top.ToString)
                oDoc.SaveSettingNode("Left", Me.Left.ToString)
                oDoc.SaveSettingNode("Height", Me.Height.ToString)
                oDoc.SaveSettingNode("Width", Me.Width.ToString)
                oDoc.SaveSettingNode("GroupTree", cmbGroupTree.Text)
            End If
        End If
        oDoc.SaveFile(FileName)
    End Sub
    ''' <summary>
    ''' Item order matters: index 1 is "Group Tree", the default. CheckGroupButton compares these
    ''' exact texts.
    ''' </summary>
    Private Sub LoadCombos()
        '*****************************************************************************************************************
        '*LoadCombos - Loads various combo boxes with their default values
        '*****************************************************************************************************************        
        Dim sGroupTree As String
        cmbGroupTree.Items.Clear()
        cmbGroupTree.Items.Add("None")
        cmbGroupTree.Items.Add("Group Tree")
        cmbGroupTree.Items.Add("Parameters")
        'SetDefault Group Tree
        sGroupTree = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "GroupTree")
        If sGroupTree = "" Then
            ' Selecting an item raises SelectedIndexChanged, which applies the tool panel to the
            ' viewer at once.
            cmbGroupTree.SelectedIndex = 1
        Else
            cmbGroupTree.SelectedItem = sGroupTree
        End If
    End Sub
    ''' <summary>
    ''' Viewer.xml, if present, replaces the registry values entirely. In that case the Dynamic
    ''' Parameters value is not read and DynamicParameters stays False.
    ''' </summary>
    Private Sub LoadFormSettings()
        '*****************************************************************************************************************
        '*LoadFormSettings - Loads all of the forms ReportForm setting from the registry and positions the viewer
        '*****************************************************************************************************************
        Dim sVal As String
        Dim iNum As Integer
        Dim sState As String

        If HasBatchSettings = True Then Exit Sub
        If System.IO.File.Exists(SharedFolder() & "Viewer.xml") = True Then
            LoadSettingsFile(SharedFolder() & "Viewer.xml")
        Else
            sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Navigator")
            If sVal = "Off" Then
                SubContainer.Panel1Collapsed = True
                cmbFolders.Visible = False
                FileWindowToolStripMenuItem.Checked = False
            Else
                Me.SubContainer.Panel1Collapsed = False
                Me.FileWindowToolStripMenuItem.Checked = True
                cmbFolders.Visible = True
                'Get Window Split Size
                sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Split")
                If sVal = "" Then
                    ' 168 is the designer's splitter distance, used when no value has been stored.
                    SubContainer.SplitterDistance = 168
                Else
                    ' Stored sizes must be whole numbers, or CInt raises during form load.
                    iNum = CInt(sVal)
                    SubContainer.SplitterDistance = iNum
                End If
            End If
            sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "GroupTree")
            If sVal = "" Then sVal = "Group Tree"
            cmbGroupTree.SelectedItem = sVal

            sState = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "State")
            ' The match is case-sensitive. Minimized is never stored, and any other value leaves
            ' the designer size and position.
            Select Case sState
                Case "Maximized"
                    Me.WindowState = FormWindowState.Maximized
                Case "Normal"
                    sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Top")
                    If sVal <> "" Then
                        iNum = CInt(sVal)
                        Me.Top = iNum
                    End If
                    sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Left")
                    If sVal <> "" Then
                        iNum = CInt(sVal)
                        Me.Left = iNum
                    End If
                    sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Height")
                    If sVal <> "" Then
                        iNum = CInt(sVal)
                        Me.Height = iNum
                    End If
                    sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Width")
                    If sVal <> "" Then
                        iNum = CInt(sVal)
                        Me.Width = iNum
                    End If
            End Select
            sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Dynamic Parameters")
            If sVal = "True" Then
                DynamicParametersToolStripMenuItem.Checked = True
                DynamicParameters = True
            Else
                DynamicParametersToolStripMenuItem.Checked = False
                DynamicParameters = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the registry, the file can also hide the toolbar, the menu, and the export and
    ''' parameter buttons. State is matched without case, and an empty state counts as normal.
    ''' </summary>
    Private Sub LoadSettingsFile(ByVal FileName As String)
        '*****************************************************************************************************************
        '*LoadSettingsFile - Load all the settings from a file instead of the registry
        '*****************************************************************************************************************
        Dim sVal As String
        Dim iNum As Integer
        Dim sState As String
        Dim oDoc As New clsSettingDoc
        oDoc.LoadDoc(FileName, "ViewerDoc")
        sVal = oDoc.GetSettingNode("Navigator", "")
        If sVal = "Off" Then
            SubContainer.Panel1Collapsed = True
            cmbFolders.Visible = False
            FileWindowToolStripMenuItem.Checked = False
        Else
            Me.SubContainer.Panel1Collapsed = False
            Me.FileWindowToolStripMenuItem.Checked = True
            cmbFolders.Visible = True
            'Get Window Split Size
            sVal = oDoc.GetSettingNode("Split", "")
            If sVal = "" Then
                SubContainer.SplitterDistance = 168
            Else
                iNum = CInt(sVal)
                SubContainer.SplitterDistance = iNum
            End If
        End If
        sVal = oDoc.GetSettingNode("GroupTree", "")
        If sVal = "" Then sVal = "Group Tree"
        cmbGroupTree.SelectedItem = sVal

        sState = oDoc.GetSettingNode("State", "")
        Select Case sState.ToLower
            Case Is = "maximized"
                Me.WindowState = FormWindowState.Maximized
            Case "normal", ""
                sVal = oDoc.GetSettingNode("Top", "")
                If sVal <> "" Then
                    iNum = CInt(sVal)
                    Me.Top = iNum
                End If
                sVal = oDoc.GetSettingNode("Left", "")
                If sVal <> "" Then
                    iNum = CInt(sVal)
                    Me.Left = iNum
                End If
                sVal = oDoc.GetSettingNode("Height", "")
                If sVal <> "" Then
                    iNum = CInt(sVal)
                    Me.Height = iNum
                End If
                sVal = oDoc.GetSettingNode("Width", "")
                If sVal <> "" Then
                    iNum = CInt(sVal)
                    Me.Width = iNum
                End If
        End Select
        sVal = oDoc.GetSettingNode("HideToolbar", "")
        If sVal = "True" Then
            ToolStrip1.Visible = False
            ' With the toolbar or menu hidden, the viewer is moved to the top to use the freed
            ' space.
            CRViewer.Top = 0
        End If
        sVal = oDoc.GetSettingNode("HideMenu", "")
        If sVal = "True" Then
            MenuStrip1.Visible = False
            CRViewer.Top = 0
        End If
        sVal = oDoc.GetSettingNode("HideExportButton", "")
        If sVal = "True" Then CRViewer.ShowExportButton = False
        sVal = oDoc.GetSettingNode("ExportToolbar", "")
        ' The export-only layout keeps the toolbar visible but hides everything except the
        ' application button and the refresh button.
        If sVal = "On" Then
            ToolStrip1.Visible = True
            OpenButton.Visible = False
            FolderButton.Visible = False
            cmbFolders.Visible = False
            EmailButton.Visible = False
            SettingsButton.Visible = False
            DatabaseButton.Visible = False
            cmbGroupTree.Visible = False
            CRViewer.ShowExportButton = False
        End If
        sVal = oDoc.GetSettingNode("HideParameterButton", "")
        If sVal = "True" Then CRViewer.ShowParameterPanelButton = False

    End Sub

    ''' <summary>
    ''' Called by the creator after the form has loaded. It overrides whatever LoadFormSettings
    ''' applied.
    ''' </summary>
    Public Sub LoadBatchSettings()
        '*****************************************************************************************************************
        '*LoadBatchSettings - Batch Settings overwrite registry/file settings
        '*****************************************************************************************************************
        Dim iNum As Integer
        Dim sState As String
        If BatchSettings.ViewerNavigator = "Off" Then
            SubContainer.Panel1Collapsed = True
            cmbFolders.Visible = False
            FileWindowToolStripMenuItem.Checked = False
        Else
            Me.SubContainer.Panel1Collapsed = False
            Me.FileWindowToolStripMenuItem.Checked = True
            cmbFolders.Visible = True
            'Get Window Split Size
            If IsNumeric(BatchSettings.ViewerSplit) = True Then
                iNum = BatchSettings.ViewerSplit
                SubContainer.SplitterDistance = iNum
            End If
        End If
        cmbGroupTree.SelectedItem = BatchSettings.ViewerGroupTree
        sState = BatchSettings.ViewerState
        Select Case sState.ToLower
            Case Is = "maximized"
                Me.WindowState = FormWindowState.Maximized
            Case "normal", ""
                Me.Top = BatchSettings.ViewerTop
                Me.Left = BatchSettings.ViewerLeft
                Me.Height = BatchSettings.ViewerHeight
                Me.Width = BatchSettings.ViewerWidth
        End Select
        If BatchSettings.ViewerHideToolbar = "True" Then
            ToolStrip1.Visible = False
            CRViewer.Top = 0
        End If
        If BatchSettings.ViewerHideMenu = "True" Then
            MenuStrip1.Visible = False
            CRViewer.Top = 0
        End If
        If BatchSettings.ViewerHideExportButton = "True" Then CRViewer.ShowExportButton = False
        ' Unlike the settings file, this export-only layout also hides btnRefresh.
        If BatchSettings.ViewerExportToolbar = "On" Then
            ToolStrip1.Visible = True
            OpenButton.Visible = False
            FolderButton.Visible = False
            cmbFolders.Visible = False
            EmailButton.Visible = False
            SettingsButton.Visible = False
            DatabaseButton.Visible = False
            cmbGroupTree.Visible = False
            CRViewer.ShowExportButton = False
            btnRefresh.Visible = False
        End If
        If BatchSettings.ViewerHideParameterButton = "True" Then CRViewer.ShowParameterPanelButton = False
    End Sub

    Private Sub EmailSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailSettingsToolStripMenuItem.Click
        '****************************************************************************************************
        '*EmailSettingsToolStripMenuItem_Click-Open the Email Settings Form for Reset Password and PrintDate
        '****************************************************************************************************  
        Dim frmTorun As New LanmeLin.frmSMTPSettings
        frmTorun.Show()
    End Sub

    Private Sub ConfigureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigureToolStripMenuItem.Click
        '****************************************************************************************************
        '*ConfigureToolStripMenuItem_Click-Fired when clicking on the Tools/Configure Menu Item. Opens the
        '*Tools Configuration form (frmTools) - Opens Tool Form, loads OwnerFormName with "Viewer" and references back 
        '*to this instance of the viewer. 
        '****************************************************************************************************  
        bRefreshToolbar = True
        frmTools.Show()
        frmTools.OwnerFormName = "Viewer"
        frmTools.OwnerMasterForm = Me
    End Sub

    Private Sub BurstButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '****************************************************************************************************
        '*BurstButton_Click - Opens the Report Bursting Wizard located on the Main Form.
        '****************************************************************************************************              
        Main.ShowBursting(False)
    End Sub

    Private Sub ReportBurstingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportBurstingToolStripMenuItem.Click
        '****************************************************************************************************
        '*ReportBurstingToolStripMenuItem_Click - Opens the Report Bursting Wizard located on the Main Form.
        '****************************************************************************************************              
        Main.ShowBursting(False)
    End Sub

    Private Sub ReportSchedulerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportSchedulerToolStripMenuItem.Click
        '****************************************************************************************************
        '*ReportSchedulerToolStripMenuItem_Click - Fired when Report Scheduler Menu Item is clicked on. Opens
        '*The Report Scheduler located in the Main form.
        '****************************************************************************************************              
        Main.ShowSchedule(False)
    End Sub
    Private Sub ScheduleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '****************************************************************************************************
        '*ScheduleButton_Click - Fired when Report Scheduler Menu Button is clicked on. Opens
        '*The Report Scheduler located in the Main form.
        '****************************************************************************************************  
        Main.ShowSchedule(False)
    End Sub
    Private Sub NewViewerWindowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewViewerWindowToolStripMenuItem.Click
        '****************************************************************************************************
        '*NewViewerWindowToolStripMenuItem_Click - Fired when NewViewer Button is clicked on. Opens a new 
        '*AlraTro Viewer Instance.
        '****************************************************************************************************
        ' Opens a separate viewer instance, which keeps its own report, parameters and timer.
        Main.ShowViewer(False)

    End Sub
    ''' <summary>
    ''' Picking a file also lists its folder and stores that folder as current, so the file list
    ''' matches the report shown.
    ''' </summary>
    Private Sub OpenReportFile()
        '****************************************************************************************************
        '*OpenReportFile - Fired when OpenReportFileMenu is clicked - Brings up the Open File Dialog to 
        'browse for the report file path. 
        '****************************************************************************************************
        Dim openMyFile As New OpenFileDialog
        Dim sFolder As String
        openMyFile.Filter = "Crystal Report (*.rpt)|*.rpt|All Files|*.*"
        If openMyFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sFolder = System.IO.Path.GetDirectoryName(openMyFile.FileName)
            ListFiles(sFolder)
            SetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder", sFolder & "\")
            Try
                ProcessFile(sFolder & "\" & System.IO.Path.GetFileName(openMyFile.FileName))
            Catch ex As Exception
                MsgBox("Error Viewing Report: " & ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' A missing file is ignored without any message. Any error while listing or loading shows one
    ''' generic message.
    ''' </summary>
    Public Sub LoadReportFile(ByVal FileName As String)
        '****************************************************************************************************
        '*LoadReportFile - Loads a Report File, useful to open a report from a different viewing form in 
        'a webbrowser
        'Input: String - Report File Name
        'Output - None - Loads the Report
        '****************************************************************************************************
        Dim sFolder As String
        Try
            If System.IO.File.Exists(FileName) = True Then
                sFolder = System.IO.Path.GetDirectoryName(FileName)
                ListFiles(sFolder)
                SetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder", sFolder & "\")
                ProcessFile(sFolder & "\" & System.IO.Path.GetFileName(FileName))
            End If
        Catch ex As Exception
            MsgBox("Error Processing File=" & FileName, MsgBoxStyle.OkOnly, "Process Report")
        End Try
    End Sub

    Private Sub OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        '****************************************************************************************************
        '*OpenButton_Click - Open Button on Toolstrip. Calls SubRoutine - OpenFileDialog, brings up the 
        '*Report Open Dialog Box
        '****************************************************************************************************
        OpenReportFile()
    End Sub
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        '****************************************************************************************************
        '*OpenToolStripMenuItem_Click - Open Toolstrip Menu Item. Calls SubRoutine - OpenFileDialog, brings 
        '*up the Report Open Dialog Box
        '**************************************************************************************************** 
        OpenReportFile()
    End Sub

    Private Sub ReportLockingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '****************************************************************************************************
        '*ReportLockingToolstriptem - Fired when Clicked - Opens the frmLockReport form.
        '*Note: This form feature is not in use at the moment.
        '****************************************************************************************************
        frmLockReport.Show()
    End Sub

    Private Sub EmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click
        '****************************************************************************************************
        '*EmailButton_Click - Fired when email Button is clicked - Opens the Email Reports Form, 
        'Automatically sends a report depending on how many is configured and on the current Crystal Report 
        'if a CurrentReport Path is loaded.
        '**************************************************************************************************** 
        frmSendReport.Show()
        ' With a report loaded, the email form receives the path and the parameter values
        ' currently in crDoc. Otherwise it opens for a plain attachment.
        If CurrentReport <> "" Then
            'a Report is loaded
            frmSendReport.LoadReport(CurrentReport, ExtractParameters)
        Else
            frmSendReport.SetAttach()
        End If
    End Sub
    ''' <summary>
    ''' Reads names and values from crDoc, so the result reflects the last loaded document. After
    ''' btnRefresh that is the freshly loaded copy.
    ''' </summary>
    Private Function ExtractParameters() As clsReportParameters
        '****************************************************************************************************
        '*ExtractParameters- Sub-routine - Takes the loaded Crystal Report and creates a clsReportParameters
        '*object. Loads the Parameter Names and Parameter Values
        '****************************************************************************************************
        Dim oParams As New clsReportParameters
        oParams.LoadNamesFromDoc(crDoc)
        oParams.LoadValuesFromDoc(crDoc)
        Return oParams
    End Function
    Private Sub HistoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HistoryToolStripMenuItem.Click
        '****************************************************************************************************
        '*HistoryToolStripMenuItem_Click - Fired when History Menu Item clicked - Opens the View History
        'Form for this viewer.
        '****************************************************************************************************
        Dim frmtorun As New LanmeLin.frmViewHistory
        frmtorun.Show()
    End Sub

    Private Sub HistorySettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HistorySettingsToolStripMenuItem.Click
        '****************************************************************************************************
        '*HistorySettingsToolStripMenuItem_Click - Fired when History Settings Menu Item clicked - Opens the 
        '*History Settings Form for this viewer.
        '****************************************************************************************************
        Dim frmtorun As New LanmeLin.frmHistorySettings()
        frmtorun.Show()
    End Sub

    Private Sub AlraTroHelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlraTroHelpToolStripMenuItem.Click
        '****************************************************************************************************
        '*AlraTroHelpToolStripMenuItem_Click - Fired when Help Menu Item clicked - Opens the 
        '*Appropriate Help File for this form. Checks for Local Help File. If not present opens the online
        'version of the viewer Help file. 
        '****************************************************************************************************       
        If System.IO.Directory.Exists(LanmeLin.AlraTro.AlraTroShared.SharedFolder() & "Help") = True Then
            System.Diagnostics.Process.Start(LanmeLin.AlraTro.AlraTroShared.SharedFolder() & "Help\Viewer.htm")
        ElseIf System.IO.Directory.Exists(LanmeLin.AlraTro.AlraTroShared.ApplicationFolder() & "Help") = True Then
            System.Diagnostics.Process.Start(LanmeLin.AlraTro.AlraTroShared.ApplicationFolder() & "Help\Viewer.htm")
        Else
            System.Diagnostics.Process.Start("http:\\www.alratro.example\Help\viewer.htm")
        End If

    End Sub

    Private Sub PrintDateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '****************************************************************************************************
        '*PrintDateToolStripMenuItem_Click - Fired when Print Date Menu Item is Clicked on. The Print Date
        'feature adds the date parameter, Report Print Date. As this
        'is a user defined parameter this feature is not available in this version
        '****************************************************************************************************
        MsgBox("Feature Not available in this version", MsgBoxStyle.OkOnly, "Set Print Date")
    End Sub
    Private Sub FileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '****************************************************************************************************
        ' * FileButton_Click - Collapses the file list so that only the report viewer is viewed.
        ' * This button is checked and set to on by default for this form. When checked it opens the file browser 
        ' * window so you can select one item out of the listbox. Clicking it again collapses it and saves its last
        ' * position.
        ' *****************************************************************************************************
        Dim sVal As String
        Dim iNum As Integer
        If SubContainer.Visible = True Then
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Split", SubContainer.SplitterDistance.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "FileBoxVisible", "Off")
            SubContainer.Visible = False
        Else
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "FileBoxVisible", "On")
            'Get Window Split Size
            sVal = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Split")
            If sVal <> "" Then
                iNum = CInt(sVal)
                SubContainer.Visible = True
                SubContainer.SplitterDistance = iNum
            End If
        End If

    End Sub
    Private Sub FileWindowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileWindowToolStripMenuItem.Click
        '****************************************************************************************************
        ' * FileWindowToolStripMenuItem_Click - Collapses the file list so that only the report viewer is viewed.
        ' * When the file list is collapsed it opens the file browser window again and lists the files of the
        ' * current report folder.
        ' *****************************************************************************************************
        If cmbFolders.Visible = True Then
            CollapseWindows(True)
        Else
            ' CollapseWindows(False) must run before ListFiles. ListFiles exits at once while the
            ' Navigator item is unchecked, so in the other order the list would stay empty.
            CollapseWindows(False)
            If CurrentReport = "" Then
                ' With no report loaded, an empty path clears the file list and fills the combo
                ' with drives only.
                ListFiles("")
            Else
                ListFiles(System.IO.Path.GetDirectoryName(CurrentReport))
            End If
        End If
    End Sub

    Private Sub CollapseWindows(ByVal bFlag As Boolean)
        '****************************************************************************************************
        ' * CollapseWindows - Collapses or shows the file list so that only the report viewer is viewed.
        ' *****************************************************************************************************
        cmbFolders.Visible = Not bFlag
        SubContainer.Panel1Collapsed = bFlag
        FileWindowToolStripMenuItem.Checked = Not bFlag

    End Sub
    Private Sub cmbGroupTree_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroupTree.SelectedIndexChanged
        CheckGroupButton()
    End Sub
    Private Sub CheckGroupButton()

        ' The texts must match the items added in LoadCombos. Anything else, including "None",
        ' hides the tool panel.
        If cmbGroupTree.Text = "Group Tree" Then
            CRViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
        ElseIf cmbGroupTree.Text = "Parameters" Then
            CRViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.ParameterPanel
        Else
            CRViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        End If
    End Sub
    Private Sub cmbFolders_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFolders.SelectedIndexChanged
        ' LoadFileCombo sets SelectedItem, which raises this event again and would call ListFiles,
        ' which rebuilds the combo. Comparing with CurrentFolder ends that loop after at most one
        ' extra pass, for example when a path without a trailing backslash comes back as the same
        ' path with one.
        If cmbFolders.Text = CurrentFolder Then Exit Sub
        CurrentFolder = cmbFolders.Text
        ' Every combo item ends in a backslash, so the stored CurrentFolder does too.
        ' filesListBox_DoubleClick relies on that when it joins this value straight onto a file
        ' name.
        SetUserReg("Software\AlraTro\Explorer\System", "CurrentFolder", CurrentFolder)
        ' Empty text, as while the items are being cleared, must not trigger a listing.
        If cmbFolders.Text <> "" Then ListFiles(cmbFolders.Text)

    End Sub
    ''' <summary>
    ''' Unknown names are ignored. Each menu item stays visible once it has been shown.
    ''' </summary>
    Public Sub ShowMenu(ByVal MenuName As String)
        '****************************************************************************************************
        '*ShowMenu - Enables The Scheduler and Bursting as menu items for the file menu display only when the form
        ' is called as part of a schedule or bursting routine
        '****************************************************************************************************
        Select Case MenuName
            Case "Burst"
                ReportBurstingToolStripMenuItem.Visible = True
            Case "Schedule"
                ReportSchedulerToolStripMenuItem.Visible = True
        End Select
    End Sub

    Private Sub SaveFormSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveFormSettingsToolStripMenuItem.Click
        '****************************************************************************************************
        '*SaveFormSettingsToolStripMenuItem_Click - Fired when Save Form Settings Menu Item clicked. Saves  
        '*Current Form Setting to a XML File.
        '****************************************************************************************************
        'Save Setting File
        SaveSettingsFile(SharedFolder() & "Viewer.xml")
    End Sub

    Private Sub AppButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppButton.Click
        '****************************************************************************************************
        '*AppButton_Click - Fired when Application Menu Item clicked. Opens the the Application Window 
        '*and passes it the current report and parameters
        '****************************************************************************************************
        If CurrentReport <> "" Then
            frmApplication.Show()
            frmApplication.LoadReport(CurrentReport, ExtractParameters)
            ' Each setting is passed only when it holds something, so frmApplication keeps its own
            ' values otherwise.
            If TableMapping.MapCount > 0 Then frmApplication.TableMapping = TableMapping
            If ParameterString <> "" Then frmApplication.ParameterString = Me.ParameterString
            If ReportFormulas.FormulaCount > 0 Then frmApplication.ReportFormulas = Me.ReportFormulas
        Else
            ' Without a loaded report there is nothing to pass, so the form is not opened.
            MsgBox("You need to view a report before you can export it or view it inside an application", MsgBoxStyle.OkOnly, "View Report in application")
        End If
    End Sub

    ''' <summary>
    ''' The choice is stored as "True" or "False", the texts LoadFormSettings compares against.
    ''' </summary>
    Private Sub DynamicParametersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DynamicParametersToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*DynamicParametersToolStrip - Toggle for turning on dynamic parameters
        '*****************************************************************************************************************
        If DynamicParametersToolStripMenuItem.Checked = True Then
            DynamicParametersToolStripMenuItem.Checked = False
            DynamicParameters = False
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Dynamic Parameters", "False")
        Else
            DynamicParametersToolStripMenuItem.Checked = True
            DynamicParameters = True
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "Dynamic Parameters", "True")
        End If
    End Sub
    ''' <summary>
    ''' The caller's object replaces ReportFormulas. It takes effect at the next ProcessFile.
    ''' </summary>
    Public Sub LoadFormulas(ByVal FormulaRequest As clsReportFormulas)
        '*****************************************************************************************************************
        '*LoadFormulas - Takes the caller's clsReportFormulas Object
        '*****************************************************************************************************************
        ReportFormulas = FormulaRequest
    End Sub
    Private Sub btnDiskExport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '****************************************************************************************************
        '*btnDiskExport_Click - No button assigned for this feature which allows you to view a report
        ' into a Windows Application
        '****************************************************************************************************
        If CurrentReport <> "" Then
            frmApplication.Show()
            frmApplication.LoadReport(CurrentReport, ExtractParameters)
        Else
            MsgBox("You need to view a report before you can export it", MsgBoxStyle.OkOnly, "Export Report")
        End If
    End Sub
    Private Sub ResetFormLocationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetFormLocationToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*ResetFormLocationToolStripMenuItem_Click - Resets the form location and size
        '*****************************************************************************************************************       
        Me.WindowState = FormWindowState.Normal
        Me.Left = 187
        Me.Top = 125
        Me.Width = 965
        Me.Height = 539

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        '*****************************************************************************************************************
        '*btnRefresh_Click - Refresh Button, reopens current report and reinjects it back into the viewer
        '*****************************************************************************************************************
        crDoc.Close()
        crDoc = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' When CurrentReport is empty, File.Exists fails and LoadReportFile does nothing.
        LoadReportFile(CurrentReport)
    End Sub
    Private Sub SetPrintDateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmSetPrintDate.Show()
    End Sub

    Private Sub TestSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestSettingsToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*TestSettingsToolStripMenuItem_Click -  Opens the frmDiagnosis form to view diagnostic information about the current machine
        '*****************************************************************************************************************
        Dim frmToRun As New LanmeLin.frmDiagnosis
        frmToRun.Show()
    End Sub

    Private Sub LatestVersionInformationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LatestVersionInformationToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*LatestVersionInformationToolStripMenuItem_Click - Latest Version Information, last updates
        '*****************************************************************************************************************
        Try
            System.Diagnostics.Process.Start("http://www.alratro.example/Help/version.htm")
        Catch ex As Exception
            MsgBox("Cannot Access AlraTro Help Files")
        End Try
    End Sub

    Private Sub UserManualToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserManualToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*UserManualToolStripMenuItem_Click - User Manual Information
        '*****************************************************************************************************************
        Try
            System.Diagnostics.Process.Start("http:\\www.alratro.example\Help\AlraTroSuite.pdf")
        Catch ex As Exception
            MsgBox("Cannot Access AlraTro Help Files")
        End Try
    End Sub

    Private Sub AskForNewParameterValuesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AskForNewParameterValuesToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*AskForNewParameterValuesToolStripMenuItem_Click - Refreshes the Report with ReuseParameterValuesOnRefresh = False
        '*****************************************************************************************************************
        CRViewer.ReuseParameterValuesOnRefresh = False
        CRViewer.RefreshReport()
    End Sub
    ''' <summary>
    ''' Toggles the timer. The interval is the stored default in seconds times 1000, for example 30
    ''' seconds gives 30000 ms.
    ''' </summary>
    Private Sub AutoRefreshToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoRefreshToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*AutoRefreshToolStripMenuItem_Click - Turns on or Off the Auto Refresh Functionailty
        '*****************************************************************************************************************
        Dim sNum As String
        Dim iFreq As Integer = 30
        AutoRefreshToolStripMenuItem.Checked = Not AutoRefreshToolStripMenuItem.Checked
        If AutoRefreshToolStripMenuItem.Checked = True Then
            sNum = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "AutoTimer")
            If sNum = "" Then
                iFreq = 30
            Else
                ' The stored value must be a whole number of at least 1 second. Values above
                ' 2147483 overflow the Integer product below.
                iFreq = CInt(sNum)
            End If
            AutoTimer.Interval = iFreq * 1000
            AutoTimer.Enabled = True
        Else
            AutoTimer.Enabled = False
        End If

    End Sub
    Private Sub SetAutoRefreshTimerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetAutoRefreshTimerToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*SetAutoRefreshTimerToolStripMenuItem_Click - Reset the Default Auto Refresh Timer
        '*****************************************************************************************************************
        Dim sNum As String
        Dim iFreq As Integer = 30
        sNum = GetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "AutoTimer")
        If sNum = "" Then
            iFreq = 30
        Else
            iFreq = CInt(sNum)
        End If
        ' Answering No leaves the timer and its state as they were.
        If MsgBox("AutoTimer Currently set to " & iFreq.ToString & " seconds. Do you want to change this?", MsgBoxStyle.YesNo, "Set AutoTimer") = MsgBoxResult.Yes Then
            sNum = InputBox("How many seconds do you want to set the default timer for?", "Set AutoTimer")
            ' Cancel gives "", and only a whole number of at least 1 second is kept.
            If Not Integer.TryParse(sNum, iFreq) OrElse iFreq < 1 Then Exit Sub
            ' This becomes the default for every viewer, and it also starts the timer on this
            ' form.
            SetUserReg("Software\AlraTro\Explorer\Forms\MainForm", "AutoTimer", sNum)
            AutoRefreshToolStripMenuItem.Checked = True
            AutoTimer.Interval = iFreq * 1000
            AutoTimer.Enabled = True
        End If
    End Sub

    Private Sub UsingExistingParameterValuesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsingExistingParameterValuesToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*UsingExistingParameterValuesToolStripMenuItem_Click - Set Refresh the Report using the existing Parameter Values
        '*****************************************************************************************************************
        CRViewer.ReuseParameterValuesOnRefresh = True
        CRViewer.RefreshReport()
    End Sub

    ''' <summary>
    ''' Each tick brings the form forward and refreshes with the existing parameter values, so no
    ''' prompt interrupts an unattended refresh.
    ''' </summary>
    Private Sub AutoTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoTimer.Tick
        '*****************************************************************************************************************
        '*AutoTimer_Tick is fired when the AutoTimer's Timer Interval is reached. When it is set to enabled this is it
        '* fires and refreshes the report using the existing parameters
        '*****************************************************************************************************************
        Me.BringToFront()
        CRViewer.ReuseParameterValuesOnRefresh = True
        CRViewer.RefreshReport()
    End Sub
    ''' <summary>
    ''' The interval applies to this form only and is not stored. The answer must be a whole number
    ''' of seconds of at least 1, or CInt or the timer interval raises.
    ''' </summary>
    Private Sub SetAutoRefreshLocalTimerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetAutoRefreshLocalTimerToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*SetAutoRefreshLocalTimerToolStripMenuItem_Click - Set a local Timer for this form instance
        '*****************************************************************************************************************
        Dim iFreq As Integer
        Dim sTime As String
        sTime = InputBox("How many seconds do you want to set the local timer for this form instance?", "Set AutoTimer")
        iFreq = CInt(sTime)
        AutoRefreshToolStripMenuItem.Checked = True
        AutoTimer.Interval = iFreq * 1000
        AutoTimer.Enabled = True
    End Sub
    Private Sub DomainShortcutsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainShortcutsToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*DomainShortcutToolStripMenuItem_Click - Launches the frmEditSettings form in order to review and edit previously set Domain Shortcuts
        '*****************************************************************************************************************
        Dim frmToRun As New frmEditSetting
        frmToRun.Show()
        ' The last three arguments name the record, id and description nodes that frmEditSetting
        ' reads from domain.xml.
        frmToRun.LoadDocument(SharedFolder() & "domain.xml", "DomainDoc", "DomainRecord", "DomainID", "DomainDescription")
    End Sub

    Private Sub EncryptionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EncryptionToolStripMenuItem.Click
        '*****************************************************************************************************************
        '*EncryptionToolStripMenuItem_Click- Opens the frmEncryptionSetting Form to set and edit the type of report 
        'encryption to be performed on email attached reports
        '*****************************************************************************************************************
        Dim frmToRun As New LanmeLin.frmEncryptionSetting
        frmToRun.Show()
    End Sub
End Class
