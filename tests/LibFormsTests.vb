Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Ionic.Zip
Imports LanmeLin

Public Class LibFormsTests

    ''' <summary>
    ''' A one-connection SMTP sink on 127.0.0.1: it answers every command and keeps what the
    ''' client sent, so a test can read the envelope and the message.
    ''' </summary>
    Private Class SmtpSink
        Public ReadOnly Port As Integer
        Public ReadOnly Received As New Text.StringBuilder
        Private ReadOnly myListener As New TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly myThread As Thread

        Public Sub New()
            myListener.Start()
            Port = CType(myListener.LocalEndpoint, IPEndPoint).Port
            myThread = New Thread(AddressOf Serve) With {.IsBackground = True}
            myThread.Start()
        End Sub

        Private Sub Serve()
            Using myClient As TcpClient = myListener.AcceptTcpClient()
                Dim myStream As NetworkStream = myClient.GetStream()
                Dim myReader As New StreamReader(myStream)
                Dim myWriter As New StreamWriter(myStream) With {.AutoFlush = True, .NewLine = vbCrLf}
                Dim InData As Boolean = False
                myWriter.WriteLine("220 sink")
                Do
                    Dim myLine As String = myReader.ReadLine()
                    If myLine Is Nothing Then Exit Do
                    SyncLock Received
                        Received.AppendLine(myLine)
                    End SyncLock
                    If InData Then
                        If myLine = "." Then InData = False : myWriter.WriteLine("250 queued")
                    ElseIf myLine.StartsWith("DATA") Then
                        InData = True : myWriter.WriteLine("354 go on")
                    ElseIf myLine.StartsWith("QUIT") Then
                        myWriter.WriteLine("221 bye") : Exit Do
                    Else
                        myWriter.WriteLine("250 OK")
                    End If
                Loop
            End Using
            myListener.Stop()
        End Sub

        Public Function Text() As String
            myThread.Join(10000)
            SyncLock Received
                Return Received.ToString
            End SyncLock
        End Function
    End Class

    <Fact>
    Public Sub SMTPSettingsSavedOnTheFormAreTheOnesSendMessageUses()
        TestSetup.NewSharedFolder()
        Dim Sink As New SmtpSink
        Dim myForm As New frmSMTPSettings
        myForm.Show()
        myForm.txtServer.Text = "127.0.0.1"
        myForm.udPort.Value = Sink.Port
        myForm.txtFrom.Text = "reports@alratro.example"
        myForm.btnSave.PerformClick()
        myForm.Close()

        ' No sender is given, so the From address must come from the saved settings.
        AlraTroShared.SendMessage("", "boss@alratro.example", "", "", "Monthly Sales", "See attached", "")

        Dim Received As String = Sink.Text()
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

        Dim Shown As List(Of String) = ShownMessages(Sub() myForm.btnSave.PerformClick())
        myForm.Close()

        Assert.Equal({"Error with Password: You did not type in the same Confirm password"}, Shown)
        Assert.False(File.Exists(SharedDir & "smtpsetting.xml"))
    End Sub

    <Fact>
    Public Sub EncryptionPasswordAddedOnTheFormIsTheOneEncryptFileUses()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim myForm As New frmEncryptionSetting
        myForm.Show()
        myForm.cmbEncryptionName.Text = "Payroll"
        myForm.btnNew.PerformClick()
        myForm.txtKey.Text = "s3cret"
        myForm.btnSave.PerformClick()
        myForm.Close()
        Directory.CreateDirectory(SharedDir & "Output")
        Dim Report As String = SharedDir & "Output/salaries.pdf"
        File.WriteAllText(Report, "salary figures")

        Dim ZipName As String = AlraTroShared.EncryptFile(Report, "Payroll", "7")

        Using myZip As ZipFile = ZipFile.Read(ZipName)
            Dim myEntry As ZipEntry = myZip("salaries.pdf")
            Assert.True(myEntry.UsesEncryption)
            Dim myStream As New MemoryStream
            myEntry.ExtractWithPassword(myStream, "s3cret")
            Assert.Equal("salary figures", Text.Encoding.UTF8.GetString(myStream.ToArray))
        End Using
    End Sub

    <Fact>
    Public Sub EncryptionSettingUsedByAScheduleItemIsNotRemoved()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        File.WriteAllText(SharedDir & "encryptionsettings.xml", "<EncryptionSettingDoc><EncryptionItem><EncryptionName>Payroll</EncryptionName>" & _
                          "<EncryptionKey>s3cret</EncryptionKey></EncryptionItem></EncryptionSettingDoc>")
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule><ScheduleRecord><ScheduleID>1</ScheduleID><Encryption>Payroll</Encryption></ScheduleRecord></Schedule>")
        Dim myForm As New frmEncryptionSetting
        myForm.Show()

        Dim Shown As List(Of String) = ShownMessages(Sub() myForm.btnRemove.PerformClick())
        myForm.btnSave.PerformClick()
        myForm.Close()

        Assert.Single(Shown)
        Dim mySettings As New clsEncryptionSetting
        mySettings.LoadDoc(SharedDir & "encryptionsettings.xml", "EncryptionSettingDoc")
        mySettings.ParseEncryption()
        Assert.Equal("s3cret", mySettings.FindSettingValue("Payroll"))
    End Sub
    <Fact>
    Public Sub ParameterValueSavedOnTheFormIsTheOneAScheduledRunApplies()
        Dim SharedDir As String = TestSetup.NewSharedFolder()
        Dim Report As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs", "CrystalDecisions", "Sample.rpt"))
        Dim OutFile As String = SharedDir & "Sample.txt"
        File.WriteAllText(SharedDir & "schedule.xml", "<Schedule><ScheduleRecord><ScheduleID>1</ScheduleID><Application>Crystal Report</Application>" & _
                          "<ScheduleFile>" & Report & "</ScheduleFile><Destination>Disk</Destination><OutputFormat>Text File</OutputFormat>" & _
                          "<OutputFile>" & OutFile & "</OutputFile></ScheduleRecord></Schedule>")
        Dim myForm As New frmParameters
        myForm.Show()
        myForm.LoadScheduleItem("1")
        For Each myRow As DataGridViewRow In myForm.dgParameters.Rows
            If CStr(myRow.Cells(0).Value) = "Region" Then myRow.Cells(1).Value = "West"
        Next
        myForm.btnSave.PerformClick()
        myForm.Close()

        AlraTroShared.ProcessScheduleItem(Nothing, "1")

        Assert.Contains("Region = West", File.ReadAllText(OutFile))
    End Sub
End Class
