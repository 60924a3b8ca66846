Imports System.Security.Cryptography
Imports System.Text

Namespace AlraTro
    ''' <summary>
    ''' TripleDES with its key and IV taken from the SHA1 hash of a passphrase. EncryptData gives
    ''' Base64 text, DecryptData turns that text back into the original.
    ''' </summary>
    Public Class Simple3Des
        Private TripleDes As New TripleDESCryptoServiceProvider

        Public Sub New(ByVal Key As String)
            ' KeySize is 192 bits and BlockSize 64, so the key takes 24 bytes of the passphrase's
            ' hash and the IV takes its first 8; one passphrase therefore fixes both.
            TripleDes.Key = HashKey(Key, TripleDes.KeySize \ 8)
            TripleDes.IV = HashKey(Key, TripleDes.BlockSize \ 8)
        End Sub

        Private Function HashKey(ByVal Key As String, ByVal Length As Integer) As Byte()
            Dim myHash() As Byte = New SHA1CryptoServiceProvider().ComputeHash(Encoding.Unicode.GetBytes(Key))
            ' ReDim Preserve keeps the first Length bytes: the 20-byte SHA1 hash is cut to 8 for
            ' the IV, or padded with zero bytes up to 24 for the key.
            ReDim Preserve myHash(Length - 1)
            Return myHash
        End Function

        Public Function EncryptData(ByVal PlainText As String) As String
            Dim myBytes() As Byte = Encoding.Unicode.GetBytes(PlainText)
            ' Each call makes a fresh encryptor from the shared Key and IV, so equal plain text
            ' always gives equal Base64 text.
            Dim myResult() As Byte = TripleDes.CreateEncryptor.TransformFinalBlock(myBytes, 0, myBytes.Length)
            Return Convert.ToBase64String(myResult)
        End Function

        Public Function DecryptData(ByVal EncryptedText As String) As String
            Dim myBytes() As Byte = Convert.FromBase64String(EncryptedText)
            Dim myResult() As Byte = TripleDes.CreateDecryptor.TransformFinalBlock(myBytes, 0, myBytes.Length)
            ' Must match the UTF-16 encoding used in EncryptData; text not made with the same
            ' passphrase normally fails in TransformFinalBlock.
            Return Encoding.Unicode.GetString(myResult)
        End Function
    End Class
End Namespace
