''' <summary>
''' Edits the e-mail delivery settings of one record in a schedule document. LoadScheduleFile loads
''' the document, calls GetIndex on ScheduleID, then fills the controls from the record whose
''' ScheduleID matches the given item. Saving reads the key back from the ID label and writes only
''' the fields whose text differs from the stored value, counting them in SaveCount. The document is
''' written to its own file only when that count is above zero. The document field is set only by
''' LoadScheduleFile, so that call has to come before Save is clicked.
''' </summary>
Public Class frmScheduleWhereMail


   ''' <summary>
   ''' Set only in LoadScheduleFile; every field read and write in this form goes through it.
   ''' </summary>
   Private xSchedule As LanmeLin.AlraTro.clsRecordDoc
   ''' <summary>
   ''' Counts the fields changed by the current save click and is reset at the start of each one.
   ''' </summary>
   Private SaveCount As Integer

   Public Sub LoadScheduleFile(ByVal ScheduleFile As String, ByVal ItemID As String)
      xSchedule = New LanmeLin.AlraTro.clsRecordDoc
      xSchedule.LoadDoc(ScheduleFile, "Schedule")

      ' Runs before any field lookup, and every lookup searches by the ScheduleID field.
      xSchedule.GetIndex("ScheduleID")

      LoadScheduleItem(ItemID)

   End Sub

   Private Sub LoadScheduleItem(ByVal ItemId As String)

      ' This label also serves as the record key that btnSave_Click reads back.
      Me.lScheduleID.Text = ItemId

      Me.lScheduleName.Text = xSchedule.GetField("ScheduleID", ItemId, "ScheduleName", "")
      Me.lApplication.Text = xSchedule.GetField("ScheduleID", ItemId, "Application", "")
      Me.txtTo.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailTo", "")
      Me.txtCC.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailCC", "")
      Me.txtBCC.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailBCC", "")
      Me.txtFrom.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailFrom", "")
      Me.txtSubject.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailSubject", "")
      Me.txtAttach.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailAttach", "")
      Me.txtMessage.Text = xSchedule.GetField("ScheduleID", ItemId, "EMailMessage", "")
      Me.cmbAddressType.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "EMailAddressType", "")
      Me.cmbFormat.SelectedItem = xSchedule.GetField("ScheduleID", ItemId, "EMailMessageFormat", "")
      Me.Text = "Edit Schedule Destination for Item " & ItemId

   End Sub

   Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

      Me.Close()

   End Sub

   Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

      Dim sKey As String
      Me.SaveCount = 0

      sKey = Me.lScheduleID.Text

      ' The name and application labels are display-only and are never written back.
      SaveScheduleField(sKey, "EMailTo", Me.txtTo.Text)
      SaveScheduleField(sKey, "EMailCC", Me.txtCC.Text)
      SaveScheduleField(sKey, "EMailBCC", Me.txtBCC.Text)
      SaveScheduleField(sKey, "EMailFrom", Me.txtFrom.Text)
      SaveScheduleField(sKey, "EMailSubject", Me.txtSubject.Text)
      SaveScheduleField(sKey, "EMailAttach", Me.txtAttach.Text)
      SaveScheduleField(sKey, "EMailMessage", Me.txtMessage.Text)
      SaveScheduleField(sKey, "EMailAddressType", Me.cmbAddressType.Text)
      SaveScheduleField(sKey, "EMailMessageFormat", Me.cmbFormat.Text)

      ' For example, if only the subject was edited, one field differs, SaveCount is 1 and the
      ' document is written once; with no edits nothing is written.
      If Me.SaveCount > 0 Then
         xSchedule.SaveDoc(xSchedule.xmlFile)
      End If
   End Sub

   Private Sub SaveScheduleField(ByVal RecordKey As String, ByVal FieldName As String, ByVal sNewValue As String)
      Dim sFieldValue As String

      sFieldValue = xSchedule.GetField("ScheduleID", RecordKey, FieldName, "")

      ' When the values are equal, the field is not written and not counted.
      If sFieldValue <> sNewValue Then
         xSchedule.SaveField("Schedule", "ScheduleRecord", "ScheduleID", RecordKey, FieldName, sNewValue)
         Me.SaveCount = Me.SaveCount + 1
      End If

   End Sub

   Private Sub LoadCombos()
      Me.cmbAddressType.Items.Clear()
      Me.cmbAddressType.Items.Add("Standard Address")
      Me.cmbAddressType.Items.Add("Address File")

      Me.cmbFormat.Items.Clear()
      Me.cmbFormat.Items.Add("Text")
      Me.cmbFormat.Items.Add("HTML")

   End Sub

   Private Sub frmScheduleWhereMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

      LoadCombos()

   End Sub

   Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

   End Sub
End Class
