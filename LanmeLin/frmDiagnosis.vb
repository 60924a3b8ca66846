Imports System.IO
Imports System.Text.RegularExpressions
Imports LanmeLin.AlraTro

''' <summary>
''' Shows the platform page of this machine: shared folder and its source, memory, drives and
''' printers. The page is written once a session (the program deletes it when it starts).
''' </summary>
Public Class frmDiagnosis

    Private Sub frmDiagnosis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormPosition(Me, "Diagnosis")
        If File.Exists(WebFolder() & "Platform.html") = False Then SavePlatformWebPage("Platform.html", "AlraTro Platform Details")
        txtDiagnosis.Text = PageText(File.ReadAllText(WebFolder() & "Platform.html"))
        txtDiagnosis.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' The page as plain lines: each line or paragraph break becomes a new line and the other
    ''' tags, with the page's style sheet, are left out.
    ''' </summary>
    Private Function PageText(ByVal Html As String) As String
        Html = Regex.Replace(Html, "<head>.*?</head>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
        Html = Regex.Replace(Html, "[\r\n]", "")
        Html = Regex.Replace(Html, "</br>|<br>|</p>|</h1>|</h2>", vbCrLf, RegexOptions.IgnoreCase)
        Return System.Net.WebUtility.HtmlDecode(Regex.Replace(Html, "<[^>]*>", ""))
    End Function

    Private Sub frmDiagnosis_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me, "Diagnosis")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
