Imports System.Security.Cryptography
Imports System.Text

Namespace AlraTro
    ''' <summary>
    ''' The licence held in activate.xml in the shared folder: the licence name, the activation code
    ''' and, for a trial, the date it expires. A code is the products it grants, each a two-letter
    ''' product (KV viewer, KB bursting, KS scheduler) and a two-digit user count, then "-" and the
    ''' issuer's signature of those products in Base64. A trial date is stored the same way: the date,
    ''' "-" and the issuer's signature of the date. Only the issuer's public key is held here, so a
    ''' code or date is checked but never made. A stored code or date that fails the check is read as
    ''' none.
    ''' </summary>
    Public Class clsActivate
        Private Const PublicModulus As String = "0IyxPTBY7MJX6TWpD1R9aRLImlTnYfNTwbfI8YJktz+uQ4lUkyC0qqo5hTDnBP7PuWzPFAzA4bKnevJrYS8dNtEBhS4/twQ530NA3xXG+5kn6OzD2Nlunj4/GmipduEESngtEuK3LroZ+1lPIDwbGXDsKmdQ/PJi1czWBgc6AQ8="
        Private Const PublicExponent As String = "AQAB"

        Public ActivateFile As String = SharedFolder() & "activate.xml"
        Public LicenseName As String = ""
        Public ActivationCode As String = ""
        ''' <summary>
        ''' Date.MinValue when activate.xml holds no date, so there is no trial.
        ''' </summary>
        Public ExpiredDate As Date = Date.MinValue

        Public Sub Load()
            Dim xDoc As New clsSettingDoc
            xDoc.LoadDoc(ActivateFile, "ActivateDoc")
            LicenseName = xDoc.GetSettingNode("LicenseName", "")
            ActivationCode = xDoc.GetSettingNode("ActivationCode", "")
            ExpiredDate = Date.MinValue
            Dim myDate As String = xDoc.GetSettingNode("ExpiredDate", "")
            Dim myPos As Integer = myDate.LastIndexOf("-")
            If myPos > 0 AndAlso IsInternalDateFormat(myDate) AndAlso Signed(myDate.Substring(0, myPos), myDate.Substring(myPos + 1)) Then ExpiredDate = DateExtract(myDate)
            If ActivationCode <> "" And FailCheckDigits(ActivationCode) Then
                ActivationCode = ""
                ExpiredDate = Date.MinValue
            End If
        End Sub

        ''' <summary>
        ''' Writes the name and code, keeping the stored expiry date as it is.
        ''' </summary>
        Public Sub SaveFile(ByVal FileName As String)
            Dim xDoc As New clsSettingDoc
            xDoc.LoadDoc(FileName, "ActivateDoc")
            xDoc.SaveSettingNode("LicenseName", LicenseName)
            xDoc.SaveSettingNode("ActivationCode", ActivationCode)
            xDoc.SaveFile(FileName)
        End Sub

        Public Sub ApplyCode(ByVal Code As String)
            ActivationCode = Code
            SaveFile(ActivateFile)
        End Sub

        Public Function isDuplicateCode(ByVal Code As String) As Boolean
            Return Code <> "" And Code = ActivationCode
        End Function

        ''' <summary>
        ''' True when the code is not products, "-" and a signature of them that the public key
        ''' verifies.
        ''' </summary>
        Public Function FailCheckDigits(ByVal Code As String) As Boolean
            Dim myPos As Integer = Code.IndexOf("-")
            If myPos < 4 Or myPos Mod 4 <> 0 Then Return True
            Dim myProducts As String = Code.Substring(0, myPos)
            For i As Integer = 0 To myProducts.Length - 4 Step 4
                If "KV KB KS".IndexOf(myProducts.Substring(i, 2)) < 0 Or Not IsNumeric(myProducts.Substring(i + 2, 2)) Then Return True
            Next
            Return Not Signed(myProducts, Code.Substring(myPos + 1))
        End Function

        ''' <summary>
        ''' True when Signature is the issuer's signature of Text in Base64, as the public key verifies it.
        ''' </summary>
        Private Function Signed(ByVal Text As String, ByVal Signature As String) As Boolean
            Try
                Using myKey As New RSACryptoServiceProvider
                    myKey.ImportParameters(New RSAParameters With {.Modulus = Convert.FromBase64String(PublicModulus), .Exponent = Convert.FromBase64String(PublicExponent)})
                    Return myKey.VerifyData(Encoding.ASCII.GetBytes(Text), "SHA256", Convert.FromBase64String(Signature))
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The users the code grants for a product, 0 when it grants none or fails the check.
        ''' </summary>
        Public Function ProductUserCount(ByVal Product As String) As Integer
            If ActivationCode = "" OrElse FailCheckDigits(ActivationCode) Then Return 0
            For i As Integer = 0 To ActivationCode.IndexOf("-") - 4 Step 4
                If ActivationCode.Substring(i, 2) = Product Then Return CInt(ActivationCode.Substring(i + 2, 2))
            Next
            Return 0
        End Function

        Public Function ProductCheck(ByVal Code As String, ByVal Product As String) As Boolean
            If Code = "" OrElse FailCheckDigits(Code) Then Return False
            Return Code.Substring(0, Code.IndexOf("-")).IndexOf(Product) Mod 4 = 0
        End Function

        Public Function StatusMessage() As String
            If ActivationCode <> "" Then Return "Activated for " & LicenseName & vbCrLf
            If ExpiredDate >= Today Then Return "Trial expires " & ExpiredDate.ToString("dd-MMM-yyyy") & vbCrLf
            Return "Not activated" & vbCrLf
        End Function

        Public Function ProductUserCountMessage(ByVal Product As String, ByVal UserCount As Integer) As String
            Return Product & " users: " & UserCount.ToString & vbCrLf
        End Function
    End Class
End Namespace
