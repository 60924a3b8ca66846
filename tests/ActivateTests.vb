''' <summary>
''' Checks that activation data grants nothing unless it verifies: a missing activate.xml, codes
''' typed into the form, and hand-written dates or codes in the file must each leave no code, a past
''' expiry and zero users. Each test starts from a new shared folder, so no activate.xml carries
''' over between tests.
''' </summary>
Public Class ActivateTests
    <Fact>
    Public Sub NoActivateFileGivesNoLicenceAndNoTrial()
        TestSetup.NewSharedFolder()
        Dim xActivate As New clsActivate
        xActivate.Load()
        Assert.Equal("", xActivate.ActivationCode)
        ' With no file, the expiry must already be past, so no trial runs.
        Assert.True(xActivate.ExpiredDate < Today)
        Assert.False(xActivate.ProductCheck(xActivate.ActivationCode, "KS"))
        Assert.False(xActivate.ProductCheck(xActivate.ActivationCode, "KB"))
    End Sub

    <Fact>
    Public Sub ApplyRefusesMalformedAndForgedCodes()
        Dim myShared = TestSetup.NewSharedFolder()
        Dim myForm As New LanmeLin.frmActivate
        myForm.Show()
        ' Three shapes are tried: no dash at all, product pairs without a dash, and a product
        ' prefix with a well-formed base64 tail that does not verify.
        For Each myCode In {"not a code", "KS02KB03", "KS02-" & Convert.ToBase64String(New Byte(127) {})}
            myForm.txtActivateCode.Text = myCode
            ' ShownMessages runs the click and returns each message box text, so exactly one
            ' rejection is expected per code.
            Assert.Equal({"Check Activation Code: Invalid or Expired Activation Code"}, MessageBoxes.ShownMessages(Sub() myForm.btnApply.PerformClick()))
        Next
        ' A refused code must not be written out.
        Assert.False(File.Exists(myShared & "activate.xml"))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub HandWrittenTrialDateGivesNoTrial()
        Dim myShared = TestSetup.NewSharedFolder()
        ' A bare date and a date with a base64 tail are both refused as a trial expiry.
        For Each myDate In {"2999/12/31", "2999/12/31-" & Convert.ToBase64String(New Byte(127) {})}
            File.WriteAllText(myShared & "activate.xml", "<ActivateDoc><ActivationCode></ActivationCode><ExpiredDate>" & myDate & "</ExpiredDate></ActivateDoc>")
            Dim xActivate As New clsActivate
            xActivate.Load()
            Assert.True(xActivate.ExpiredDate < Today)
            Assert.Equal("Not activated" & vbCrLf, xActivate.StatusMessage)
            Assert.Equal(0, xActivate.ProductUserCount("KV"))
        Next
    End Sub

    <Fact>
    Public Sub StoredForgedCodeAndDateGiveNoLicence()
        Dim myShared = TestSetup.NewSharedFolder()
        File.WriteAllText(myShared & "activate.xml", "<ActivateDoc><LicenseName>Test</LicenseName><ActivationCode>KS99-" & Convert.ToBase64String(New Byte(127) {}) & "</ActivationCode><ExpiredDate>2999/12/31</ExpiredDate></ActivateDoc>")
        Dim xActivate As New clsActivate
        xActivate.Load()
        ' Load drops the stored code itself, so the code is already empty before any check.
        Assert.Equal("", xActivate.ActivationCode)
        Assert.True(xActivate.ExpiredDate < Today)
        Assert.Equal(0, xActivate.ProductUserCount("KS"))
        Dim myForm As New LanmeLin.frmActivate
        myForm.Show()
        ' Only the text after the first ": " is compared. Clear finds nothing because Load already
        ' dropped the code.
        Assert.Equal({"No Activation Code Found"}, MessageBoxes.ShownMessages(Sub() myForm.btnClear.PerformClick()).Select(Function(s) s.Substring(s.IndexOf(": ") + 2)))
        myForm.Close()
    End Sub
End Class
