Imports System.Xml
Imports CrystalDecisions.Shared

Namespace AlraTro
    ''' <summary>
    ''' database.xml: DatabaseDoc / DatabaseRecord, keyed by RecID, with Server and Database (the
    ''' connection as saved in the report), UseTrusted, User, Password or EncryptedPassword,
    ''' SetLocation, NewServer and NewDatabase. Flags are stored as Yes or No.
    ''' </summary>
    Public Class clsDatabaseDoc
        Inherits clsRecordDoc

        Public UseTrusted As Boolean = False
        Public User As String = ""
        Public Password As String = ""
        Public SetLocation As Boolean = False
        Public NewServer As String = ""
        Public NewDatabase As String = ""
        Public UseEncryptedPassword As Boolean = False

        ''' <summary>
        ''' Fills the logon fields above from the first record whose Server is the connection's
        ''' server and whose Database is empty or the connection's database, ignoring case. With no
        ''' such record they are cleared, so the report keeps its own logon, and a record of the
        ''' connection (the first free RecID from 0, UseTrusted and SetLocation No) is added and
        ''' saved, for the user to fill in on frmDatabase.
        ''' </summary>
        Public Sub FindPassword(ByVal DatabaseFile As String, ByVal myConnection As ConnectionInfo)
            If DatabaseFile <> xmlFile Then LoadDoc(DatabaseFile, "DatabaseDoc")
            UseTrusted = False
            User = ""
            Password = ""
            SetLocation = False
            NewServer = ""
            NewDatabase = ""
            UseEncryptedPassword = False
            For Each xRecord As XmlNode In GetNodeList("DatabaseRecord")
                Dim myDatabase As String = SearchForTag(xRecord, "Database")
                If String.Equals(SearchForTag(xRecord, "Server"), myConnection.ServerName, StringComparison.OrdinalIgnoreCase) _
                   And (myDatabase = "" Or String.Equals(myDatabase, myConnection.DatabaseName, StringComparison.OrdinalIgnoreCase)) Then
                    UseTrusted = SearchForTag(xRecord, "UseTrusted") = "Yes"
                    User = SearchForTag(xRecord, "User")
                    Password = SearchForTag(xRecord, "Password")
                    If Password = "" And SearchForTag(xRecord, "EncryptedPassword") <> "" Then
                        UseEncryptedPassword = True
                        Password = New Simple3Des("ENCRYPTION_KEY_PLACEHOLDER").DecryptData(SearchForTag(xRecord, "EncryptedPassword"))
                    End If
                    SetLocation = SearchForTag(xRecord, "SetLocation") = "Yes"
                    NewServer = SearchForTag(xRecord, "NewServer")
                    NewDatabase = SearchForTag(xRecord, "NewDatabase")
                    Exit Sub
                End If
            Next
            Dim myRecID As Integer = 0
            While FindRecord("RecID", myRecID.ToString) IsNot Nothing
                myRecID += 1
            End While
            SaveField("DatabaseDoc", "DatabaseRecord", "RecID", myRecID.ToString, "Server", myConnection.ServerName)
            SaveField("DatabaseDoc", "DatabaseRecord", "RecID", myRecID.ToString, "Database", myConnection.DatabaseName)
            SaveField("DatabaseDoc", "DatabaseRecord", "RecID", myRecID.ToString, "UseTrusted", "No")
            SaveField("DatabaseDoc", "DatabaseRecord", "RecID", myRecID.ToString, "SetLocation", "No")
            SaveDoc(DatabaseFile)
        End Sub

        Public Overloads Sub RemoveItem(ByVal RecID As String)
            RemoveItem("RecID", RecID)
        End Sub
    End Class
End Namespace
