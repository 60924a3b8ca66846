' A dialog that lets the user choose how a print date is set, and remembers the choice for each
' user through AlraTroShared's user registry helpers. On load it fills the date-option list,
' restores the saved position and fields, and then decides which controls show. The check box and
' the list rerun that visibility rule whenever they change. Closing by any route stores the window
' position, but the check box, the chosen option and the calendar date are written only when Save
' is pressed, so closing without saving discards edits to them.
Option Explicit On

Imports LanmeLin
Imports LanmeLin.AlraTro
Imports System.Windows.Forms

Public Class frmPrintDate

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPrintDate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveFormSettings()
    End Sub

    Private Sub frmPrintDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadCombos must run before LoadSettings so the saved option text can match an item, and
        ' CheckOptions runs last so visibility reflects the restored values.
        LoadCombos()
        LoadSettings()
        CheckOptions()
    End Sub

    ''' <summary>
    ''' These item texts are the values stored under DateOption, and "Calendar" is compared by text
    ''' elsewhere, so renaming an item stops a saved choice from being restored.
    ''' </summary>
    Private Sub LoadCombos()
        'Print date combo
        cmbPrintDate.Items.Clear()
        With cmbPrintDate
            .Items.Add("Calendar")
            .Items.Add("Today ThisYear")
            .Items.Add("Week Start ThisYear")
            .Items.Add("Week End ThisYear")
            .Items.Add("Month Start ThisYear")
            .Items.Add("Month End ThisYear")
            .Items.Add("PreviousMonth Start ThisYear")
            .Items.Add("PreviousMonth End ThisYear")
            .Items.Add("NextMonth Start ThisYear")
            .Items.Add("NextMonth End ThisYear")
            .Items.Add("Calendar Year Start ThisYear")
            .Items.Add("Calendar Year End ThisYear")
            .Items.Add("Financial Year Start ThisYear")
            .Items.Add("Financial Year End ThisYear")
        End With
    End Sub

    Private Sub LoadSettings()
        Dim lngTop As Integer
        Dim lngLeft As Integer
        Dim strOption As String
        'First do the location of the form
        strOption = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "Top")
        If strOption <> "" Then
            ' The stored text is converted implicitly to Integer, and a missing key leaves the
            ' form at its default position.
            lngTop = strOption
            Me.Top = lngTop
        End If
        strOption = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "Left")
        If strOption <> "" Then
            lngLeft = strOption
            Me.Left = lngLeft
        End If
        strOption = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "SetDate")
        ' The stored flag is inverted relative to the check box: "Set" means unchecked, while any
        ' other value, including a missing key, leaves it checked. Changing Checked here also
        ' fires CheckedChanged.
        If strOption = "Set" Then
            chkSetDate.Checked = False
        Else
            chkSetDate.Checked = True
        End If

        strOption = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "DateOption")
        ' If the stored text matches no item, nothing is selected, so CheckOptions keeps the
        ' calendar picker hidden.
        cmbPrintDate.SelectedItem = strOption


        strOption = AlraTroShared.GetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "DateValue")
        ' Falls back to today's date when the stored value is absent or not in the internal date
        ' format.
        If AlraTroShared.IsInternalDateFormat(strOption) Then
            dtPrintDate.Value = AlraTroShared.DateExtract(strOption)
        Else
            dtPrintDate.Value = Today
        End If

    End Sub

    ''' <summary>
    ''' When checked, both date controls are hidden; otherwise the list shows, and the calendar
    ''' picker appears only for the "Calendar" option.
    ''' </summary>
    Private Sub CheckOptions()
        If chkSetDate.Checked Then
            cmbPrintDate.Visible = False
            dtPrintDate.Visible = False
        Else
            cmbPrintDate.Visible = True
            If cmbPrintDate.Text = "Calendar" Then
                dtPrintDate.Visible = True
            Else
                dtPrintDate.Visible = False
            End If
        End If
    End Sub

    Private Sub SaveFormSettings()
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "Top", Me.Top.ToString)
        AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "Left", Me.Left.ToString)
    End Sub

    ''' <summary>
    ''' Mirrors LoadSettings: when checked it writes only "NOT Set" and leaves the previously stored
    ''' option and date untouched.
    ''' </summary>
    Private Sub SaveFormFields()
        If chkSetDate.Checked Then
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "SetDate", "NOT Set")
        Else
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "SetDate", "Set")
            AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "DateOption", cmbPrintDate.Text)
            ' For any other option DateValue keeps its earlier value, which LoadSettings still
            ' restores into the hidden picker.
            If cmbPrintDate.Text = "Calendar" Then
                AlraTroShared.SetUserReg("Software\AlraTro\Explorer\Forms\PrintDate", "DateValue", AlraTroShared.InternalDateFormat(dtPrintDate.Value))
            End If
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFormFields()
        Me.Close()
    End Sub

    Private Sub chkSetDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSetDate.CheckedChanged
        CheckOptions()
    End Sub

    Private Sub cmbPrintDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrintDate.SelectedIndexChanged
        CheckOptions()
    End Sub
End Class
