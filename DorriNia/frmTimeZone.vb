' A Windows Forms editor for the time zone offsets kept in a shared XML document. On load it fills
' the minutes list with fixed quarter-hour choices, then loads and parses the document into a
' clsTimeZone instance whose zone count drives the code combo. Choosing a code looks up that
' zone's values and copies its hour and minutes into the controls, and editing those controls
' writes them straight back. New and Remove change the instance and rebuild the combo, but nothing
' reaches disk until Save.
Imports LanmeLin.AlraTro

Public Class frmTimeZone
    Dim xTimeZone As New clsTimeZone
    Dim CurrentIndex As Integer
    Dim CurrentRootNode As String
    Dim RecordTag As String
    Dim RecordIDField As String
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub LoadDocument(ByVal myFileName As String, ByVal myRoot As String, ByVal myRecord As String, ByVal IDField As String)
        RecordIDField = IDField
        CurrentRootNode = myRoot
        RecordTag = myRecord
        ' A fresh instance is created so that reloading drops any unsaved edits from the previous
        ' document.
        xTimeZone = New clsTimeZone
        xTimeZone.LoadDoc(myFileName, myRoot)
        xTimeZone.ParseTimeZones()
        If xTimeZone.TimeZoneCount > 0 Then
            xTimeZone.CurrentRecord = 0
            LoadRecordItem()
        End If
    End Sub
    Private Sub LoadForm()
        LoadDocument(AlraTroShared.SharedFolder() & "timezones.xml", "TimeZoneDocument", "TimeZoneItem", "TimeZone")
        If xTimeZone.TimeZoneCount > 0 Then
            LoadZoneCombo()
            ' Setting the index raises SelectedIndexChanged, which looks up the first zone and
            ' shows its values.
            cmbTimeZoneCode.SelectedIndex = 0
        Else
            MsgBox("Currently no Time Zone Information")
        End If
    End Sub
    Private Sub LoadZoneCombo()
        Dim i As Integer

        If xTimeZone.TimeZoneCount > 0 Then
            cmbTimeZoneCode.Items.Clear()
            For i = 0 To xTimeZone.TimeZoneCount - 1
                cmbTimeZoneCode.Items.Add(xTimeZone.TimeZone(i))
            Next
            ' Rebuilding the list resets the current zone to index 0.
            xTimeZone.CurrentTimeZone = 0
        Else
            cmbTimeZoneCode.Items.Clear()
        End If
    End Sub
    Public Sub LoadRecordItem()
        Dim i As Integer
        ' The displayed ID is one-based, so index 0 shows as "1".
        i = xTimeZone.CurrentTimeZone + 1
        lblID.Text = i.ToString
        udHour.Text = xTimeZone.myTimeZoneHour.ToString
        ' The selection is made by text, so the stored minutes only appear when they match one of
        ' the listed strings "0", "15", "30" or "45".
        cmbMinutes.SelectedItem = xTimeZone.myTimeZoneMinutes.ToString
    End Sub
    Private Sub frmTimeZone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The minutes choices must exist before LoadForm runs, because LoadRecordItem selects a
        ' minutes item by its text.
        LoadCombos()
        LoadForm()
    End Sub
    Private Sub LoadCombos()
        cmbMinutes.Items.Clear()
        cmbMinutes.Items.Add("0")
        cmbMinutes.Items.Add("15")
        cmbMinutes.Items.Add("30")
        cmbMinutes.Items.Add("45")
        cmbMinutes.SelectedIndex = 0
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim NewTimeZone As String
        NewTimeZone = InputBox("Enter Code or Name for new time zone")
        If NewTimeZone = "" Then
            MsgBox("New Time Zone Cannot be blank", , "New Time Zone")
        Else
            xTimeZone.NewTimeZone(NewTimeZone)
            LoadZoneCombo()
            ' Selecting the last entry raises SelectedIndexChanged, which loads and shows that
            ' entry's values.
            cmbTimeZoneCode.SelectedIndex = xTimeZone.TimeZoneCount - 1
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        xTimeZone.SaveDocument()
    End Sub

    Private Sub cmbTimeZoneCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTimeZoneCode.SelectedIndexChanged
        Dim tz As String
        tz = cmbTimeZoneCode.Text
        If tz = "" Then
            'Ignore
        Else
            xTimeZone.FindTimeZoneValues(tz)
            LoadRecordItem()
        End If
    End Sub

    Private Sub udHour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udHour.ValueChanged
        xTimeZone.SetTimeZoneHour(udHour.Value)
    End Sub

    Private Sub cmbMinutes_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMinutes.SelectedValueChanged
        ' This also fires when LoadRecordItem selects the loaded minutes, so the same value is
        ' stored back.
        xTimeZone.SetTimeZoneMinutes(cmbMinutes.Text)
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim TimeZoneCode As String
        TimeZoneCode = cmbTimeZoneCode.Text
        If TimeZoneCode = "" Then
            'Ignore
        ElseIf AlraTroShared.CountScheduleTag("TimeZone", TimeZoneCode) = 0 Then
            xTimeZone.RemoveTimeZone(TimeZoneCode)
            LoadZoneCombo()
            ' When no zones remain, nothing is reselected, so the hour and minutes controls keep
            ' the removed zone's values.
            If xTimeZone.TimeZoneCount > 0 Then cmbTimeZoneCode.SelectedIndex = 0
        Else
            MsgBox("Cannot Delete a TimeZone that is being used on a schedule item", , "Delete Time Zone")
        End If
    End Sub
End Class
