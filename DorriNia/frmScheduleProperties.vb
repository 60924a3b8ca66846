' Edits one schedule record at a time from an XML schedule document whose records are keyed by
' ScheduleID. LoadScheduleFile must be called first: it loads the document, builds the ordered
' list of IDs that the navigation buttons step through, and shows the requested record. Showing a
' record fills the controls from its fields. Saving compares each control with the stored field,
' writes only the fields that differ, and rewrites the file only if at least one changed. The
' form's Load event fills the combos, and whether each combo is visible decides whether its field
' is read and saved.
Imports System.Windows.Forms.Form
Imports LanmeLin
Imports LanmeLin.AlraTro.AlraTroShared

Public Class frmScheduleProperties
    Inherits Form

#Region "General Declarations"
    Private xSchedule As AlraTro.clsRecordDoc
    ''' <summary>
    ''' ScheduleID values in the order the document's index returns them; CurrentIndex is the
    ''' position of the displayed record in this array.
    ''' </summary>
    Private xIndex() As String
    Private CurrentIndex As Integer
    ''' <summary>
    ''' Number of fields written by the current save; reset at the start of each save.
    ''' </summary>
    Private SaveCount As Integer
    Public CrDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Set when a record had no Application and the label was defaulted, so that Save also stores
    ''' that default.
    ''' </summary>
    Private bSaveAppTag As Boolean = False
#End Region

    Public Sub LoadScheduleFile(ByVal ScheduleFile As String, ByVal ItemID As String)
        xSchedule = New AlraTro.clsRecordDoc
        xSchedule.LoadDoc(ScheduleFile, "Schedule")
        xSchedule.GetIndex("ScheduleID")
        xIndex = xSchedule.CurrentIndex
        ' Array.IndexOf returns -1 when ItemID is not in the index; Next then moves to position 0
        ' and Previous does nothing.
        CurrentIndex = Array.IndexOf(xIndex, ItemID)
        LoadScheduleItem(ItemID)
        ' Must follow LoadScheduleItem because it reads lApplication.Text, including the Crystal
        ' Report default set there.
        LoadWizard()
    End Sub

    Public Sub LoadScheduleItem(ByVal ItemId As String)
        lScheduleID.Text = ItemId
        txtScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
        txtFileName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleFile", "")
        txtTagFile.Text = xSchedule.GetField("ScheduleID", ItemId, "TagFile", "")
        txtDescription.Text = xSchedule.GetField("ScheduleID", ItemId, "Description", "")
        lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")
        ' The file check applies only to Crystal Report items, which an empty Application also
        ' means (see below). A missing file turns the box pink but does not block editing or saving.
        txtFileName.BackColor = SystemColors.Window
        If lApplication.Text = "Crystal Report" Or lApplication.Text = "" Then
            'Because this window will handle non-crystal files we
            'will make sure that the schedule file exists if application = Crystal Report
            If IO.File.Exists(txtFileName.Text) Then
                txtFileName.BackColor = SystemColors.Window
            Else
                txtFileName.BackColor = Color.Pink
            End If
        End If
        If lApplication.Text = "" Then
            lApplication.Text = "Crystal Report"
            bSaveAppTag = True
        End If
        ' The combos are only filled from the record while visible, matching Save, which only
        ' writes them while visible.
        If cmbWorkGroup.Visible Then cmbWorkGroup.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "WorkGroup", "")
        If cmbTimeZone.Visible Then cmbTimeZone.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "TimeZone", "")
        Me.Text = "Edit Schedule Item " & ItemId
    End Sub

#Region "Navigation"
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        ' An empty schedule leaves the form and CurrentIndex unchanged.
        If xIndex.Count > 0 Then
            LoadScheduleItem(xIndex(0))
            CurrentIndex = 0
        End If
    End Sub

    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        If xIndex.Count > 0 Then
            CurrentIndex = xIndex.Count - 1
            LoadScheduleItem(xIndex(CurrentIndex))
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' With three IDs the last position is 2, and 2 < 2 is false, so Next stays on the last
        ' record.
        If CurrentIndex < xIndex.Count - 1 Then
            CurrentIndex += 1
            LoadScheduleItem(xIndex(CurrentIndex))
        End If
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        If CurrentIndex > 0 Then
            CurrentIndex -= 1
            LoadScheduleItem(xIndex(CurrentIndex))
        End If
    End Sub
#End Region

#Region "Save"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveCount = 0
        Dim ItemID As String = lScheduleID.Text
        ' Written only when the Application was defaulted on load, so stored Applications are not
        ' rewritten needlessly.
        If bSaveAppTag Then SaveScheduleField(ItemID, "Application", lApplication.Text)
        SaveScheduleField(ItemID, "ScheduleName", txtScheduleName.Text)
        SaveScheduleField(ItemID, "ScheduleFile", txtFileName.Text)
        SaveScheduleField(ItemID, "TagFile", txtTagFile.Text)
        SaveScheduleField(ItemID, "Description", txtDescription.Text)
        If cmbWorkGroup.Visible Then SaveScheduleField(ItemID, "WorkGroup", cmbWorkGroup.Text)
        If cmbTimeZone.Visible Then SaveScheduleField(ItemID, "TimeZone", cmbTimeZone.Text)
        ' The file is rewritten only when at least one field changed, to the document's own
        ' xmlFile path.
        If SaveCount > 0 Then xSchedule.SaveDoc(xSchedule.xmlFile)
    End Sub
    Private Sub SaveScheduleField(ByVal RecordKey As String, ByVal FieldName As String, ByVal sNewValue As String)
        ' A missing field reads as "", so an empty control over a missing field counts as
        ' unchanged and creates nothing.
        Dim CurrentValue As String = xSchedule.GetField("ScheduleID", RecordKey, FieldName, "")
        If CurrentValue <> sNewValue Then
            xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", RecordKey, FieldName, sNewValue)
            SaveCount += 1
        End If
    End Sub
#End Region

    Private Sub frmScheduleProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCombos()
    End Sub

    Private Sub LoadCombos()
        'Create and initialize the combo boxes with the workgroup and timezone lists
        Dim xTZ As New AlraTro.clsRecordDoc
        Dim WorkGroups As String()
        Dim WorkGroup As String
        Dim TZNodes As System.Xml.XmlNodeList
        Dim TZNode As System.Xml.XmlNode
        WorkGroups = WorkGroupList()
        cmbWorkGroup.Items.Clear()
        ' The list is cleared first so reloading does not duplicate entries; the leading blank
        ' item allows no workgroup.
        cmbWorkGroup.Items.Add("")
        For Each WorkGroup In WorkGroups
            cmbWorkGroup.Items.Add(WorkGroup)
        Next
        ' The time zone controls stay hidden unless timezones.xml exists in the shared folder, and
        ' while hidden Save skips TimeZone.
        cmbTimeZone.Visible = False
        lTimeZone.Visible = False
        cmbTimeZone.Items.Clear()
        If IO.File.Exists(SharedFolder() & "timezones.xml") Then
            'Load the timezone list
            xTZ.LoadDoc(SharedFolder() & "timezones.xml", "TimeZoneDocument")
            TZNodes = xTZ.GetNodeList("TimeZone")
            cmbTimeZone.Visible = True
            lTimeZone.Visible = True
            cmbTimeZone.Items.Add("")
            For Each TZNode In TZNodes
                ' Each TimeZone node's inner text becomes one list item.
                cmbTimeZone.Items.Add(TZNode.InnerText)
            Next
        End If
    End Sub

    Private Sub LoadWizard()
        LoadWizardCombo(cmbWizard, lApplication.Text, 1)
    End Sub

    Private Sub btnBrowseFileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseFileName.Click
        'Used to browse for the schedule filename for Crystal Reports
        Dim OpenDialog As New OpenFileDialog
        ' Browsing is refused for other applications because the file check and file name only
        ' apply to Crystal Reports.
        If lApplication.Text <> "Crystal Report" Then
            MsgBox("File name only applies to Crystal Reports", vbOKOnly, "Browse for Files")
            Return
        End If
        If txtFileName.Text <> "" Then
            ' Starts the dialog in the folder of the current file; an empty box starts in the
            ' shared folder instead.
            OpenDialog.InitialDirectory = IO.Path.GetDirectoryName(txtFileName.Text)
        Else
            OpenDialog.InitialDirectory = SharedFolder()
        End If
        OpenDialog.Filter = "Report  Files|*.rpt;*.rptr|All Files|*.*"
        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then txtFileName.Text = OpenDialog.FileName
    End Sub

    Private Sub btnBrowseTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseTag.Click
        'Used to browse for tag filename 
        Dim OpenDialog As New OpenFileDialog
        If (txtTagFile.Text <> "") Then
            ' Same rule as the report browser: the current tag file's folder, else the shared
            ' folder.
            OpenDialog.InitialDirectory = IO.Path.GetDirectoryName(txtTagFile.Text)
        Else
            OpenDialog.InitialDirectory = SharedFolder()
        End If
        OpenDialog.Filter = "Tag Files|*.xml|All Files|*.*"
        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then txtTagFile.Text = OpenDialog.FileName
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' Passes the wizard chosen in the combo and the displayed ScheduleID to
        ' Main.ShowScheduleForm.
        Main.ShowScheduleForm(cmbWizard.Text, lScheduleID.Text)
    End Sub
End Class
