Imports Ionic.Zip
Imports LanmeLin

''' <summary>
''' Settings entered on the library's forms are checked through the shared routines that later read
''' them: mail, encryption and report parameters.
''' </summary>
Public Class LibFormsTests

    <Fact>
    Public Sub SMTPSettingsSavedOnTheFormAreTheOnesSendMessageUses()
        TestSetup.NewSharedFolder()
        Dim Sink As New SmtpSink
        Dim myForm As New frmSMTPSettings
        myForm.Show()
        myForm.txtServer.Text = "127.0.0.1"
        ' The port is the sink's, so the saved settings send mail to the local test sink.
        myForm.udPort.Value = Sink.Port
        myForm.txtFrom.Text = "reports@alratro.example"
        myForm.btnSave.PerformClick()
        myForm.Close()

        ' No sender is given, so the From address must come from the saved settings.
        AlraTroShared.SendMessage("", "boss@alratro.example", "", "", "Monthly Sales", "See attached", "")

        Dim Received As String = Sink.WaitForMessage()
        ' The sink records the SMTP envelope, so sender and recipient are checked exactly as sent.
        Assert.Contains("MAIL FROM:<reports@alratro.example>", Received)
        Assert.Contains("RCPT TO:<boss@alratro.example>", Received)
        Assert.Contains("Subject: Monthly Sales", Received)
    End Sub

    <Fact>
    Public Sub SMTPSettingsWithAnUnconfirmedPasswordAreNotSaved()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim myForm As New frmSMTPSettings
        myForm.Show()
        myForm.txtServer.Text = "127.0.0.1"
        myForm.chkAuthentication.Checked = True
        myForm.txtPassword.Text = "one"
        myForm.txtConfirm.Text = "two"

        ' Save must show exactly this one message when the password and its confirmation differ.
        Dim Shown As List(Of String) = ShownMessages(Sub() myForm.btnSave.PerformClick())
        myForm.Close()

        Assert.Equal({"Error with Password: You did not type in the same Confirm password"}, Shown)
        ' No settings file is written when the check fails.
        Assert.False(File.Exists(SharedDir & "smtpsetting.xml"))
    End Sub

    <Fact>
    Public Sub EncryptionPasswordAddedOnTheFormIsTheOneEncryptFileUses()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim myForm As New frmEncryptionSetting
        myForm.Show()
        myForm.cmbEncryptionName.Text = "Payroll"
        ' The name is typed first and New adds it. The key is then typed for that entry before
        ' Save.
        myForm.btnNew.PerformClick()
        myForm.txtKey.Text = "s3cret"
        myForm.btnSave.PerformClick()
        myForm.Close()
        Directory.CreateDirectory(SharedDir & "Output")
        Dim Report As String = SharedDir & "Output/salaries.pdf"
        File.WriteAllText(Report, "salary figures")

        ' The setting is looked up by name, so the key saved on the form becomes the zip password.
        Dim ZipName As String = AlraTroShared.EncryptFile(Report, "Payroll", "7")

        Using myZip As ZipFile = ZipFile.Read(ZipName)
            ' The entry is stored under the file name alone, without its folder.
            Dim myEntry As ZipEntry = myZip("salaries.pdf")
            Assert.True(myEntry.UsesEncryption)
            Assert.Equal(EncryptionAlgorithm.WinZipAes256, myEntry.Encryption)
            Dim myStream As New MemoryStream
            ' Extracting with the form's key recovers the original text, which shows that the key
            ' was applied.
            myEntry.ExtractWithPassword(myStream, "s3cret")
            Assert.Equal("salary figures", Text.Encoding.UTF8.GetString(myStream.ToArray))
        End Using
    End Sub

    <Fact>
    Public Sub EncryptionSettingUsedByAScheduleItemIsNotRemoved()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        File.WriteAllText(SharedDir & "encryptionsettings.xml", "<EncryptionSettingDoc><EncryptionItem><EncryptionName>Payroll</EncryptionName>" & _
                          "<EncryptionKey>s3cret</EncryptionKey></EncryptionItem></EncryptionSettingDoc>")
        ' Schedule item 1 names the Payroll setting, so the setting is in use.
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule><ScheduleRecord><ScheduleID>1</ScheduleID><Encryption>Payroll</Encryption></ScheduleRecord></Schedule>")
        Dim myForm As New frmEncryptionSetting
        myForm.Show()

        Dim Shown As List(Of String) = ShownMessages(Sub() myForm.btnRemove.PerformClick())
        myForm.btnSave.PerformClick()
        myForm.Close()

        ' Remove answers with one message, and the later Save must still keep the key.
        Assert.Single(Shown)
        Dim mySettings As New clsEncryptionSetting
        mySettings.LoadDoc(SharedDir & "encryptionsettings.xml", "EncryptionSettingDoc")
        mySettings.ParseEncryption()
        Assert.Equal("s3cret", mySettings.FindSettingValue("Payroll"))
    End Sub
    <Fact>
    Public Sub ParameterValueSavedOnTheFormIsTheOneAScheduledRunApplies()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Report As String = TestSetup.SampleReport()
        Dim OutFile As String = SharedDir & "Sample.txt"
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule><ScheduleRecord><ScheduleID>1</ScheduleID><Application>Crystal Report</Application>" & _
                          "<ScheduleFile>" & Report & "</ScheduleFile><Destination>Disk</Destination><OutputFormat>Text File</OutputFormat>" & _
                          "<OutputFile>" & OutFile & "</OutputFile></ScheduleRecord></Schedule>")
        Dim myForm As New frmParameters
        myForm.Show()
        myForm.LoadScheduleItem("1")
        ' Column 0 holds the parameter name and column 1 its value. Only the Region row is
        ' changed.
        For Each myRow As DataGridViewRow In myForm.dgParameters.Rows
            If CStr(myRow.Cells(0).Value) = "Region" Then myRow.Cells(1).Value = "West"
        Next
        myForm.btnSave.PerformClick()
        myForm.Close()

        ' The run reads the value saved by the form, so the export must show West.
        AlraTroShared.ProcessScheduleItem(Nothing, "1")

        Assert.Contains("Region = West", File.ReadAllText(OutFile))
    End Sub
End Class
