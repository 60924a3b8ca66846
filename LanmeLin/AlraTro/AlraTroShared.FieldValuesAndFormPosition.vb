Imports System.IO

Namespace AlraTro

    Partial Public Class AlraTroShared

#Region "Field Values for ProcessFields"
        ''' <summary>
        ''' {$Tag}: the text of the child element Tag of a tag file (TagDoc / Tag), as frmEditTag
        ''' writes it. A bare name is looked for in the shared folder; no file or no tag gives "".
        ''' </summary>
        Public Shared Function GetTagValue(ByVal TagFile As String, ByVal TagName As String) As String
            If TagFile = "" Then Return ""
            TagFile = ApplyFolder(TagFile, SharedFolder())
            If Not File.Exists(TagFile) Then Return ""
            Dim myTags As New clsSettingDoc
            myTags.LoadDoc(TagFile, "TagDoc")
            Return myTags.GetSettingNode(TagName, "")
        End Function

        ''' <summary>
        ''' {.Name}: the description of the domain shortcut Name in domain.xml (DomainDoc /
        ''' DomainRecord / DomainID, DomainDescription), "" when there is none.
        ''' </summary>
        Public Shared Function GetDomain(ByVal DomainID As String) As String
            Dim myDomains As New clsRecordDoc
            myDomains.LoadDoc(SharedFolder() & "domain.xml", "DomainDoc")
            Return myDomains.GetField("DomainID", DomainID, "DomainDescription", "")
        End Function

        ''' <summary>
        ''' {!mask}: the current date and time in the given format, e.g. {!yyyyMMdd} gives 20240131.
        ''' </summary>
        Public Shared Function GetDateMask(ByVal DateMask As String) As String
            Return Now.ToString(DateMask)
        End Function

        ''' <summary>
        ''' {=Field}: the value of a field of the schedule item Id in schedule.xml, such as
        ''' ScheduleName or ScheduleFile.
        ''' </summary>
        Public Shared Function GetReportProperty(ByVal PropertyName As String, ByVal Id As String) As String
            Dim mySchedule As New clsRecordDoc
            mySchedule.LoadDoc(SharedFolder() & "schedule.xml", "Schedule")
            Return mySchedule.GetField("ScheduleID", Id, PropertyName, "")
        End Function

        ''' <summary>
        ''' {?Name}: the value of the parameter Name, "" when no parameters are given.
        ''' </summary>
        Public Shared Function GetParamValue(ByVal xParameter As clsReportParameters, ByVal ParamName As String) As String
            If xParameter Is Nothing Then Return ""
            Return xParameter.GetValuebyName(ParamName)
        End Function

        ''' <summary>
        ''' The non-blank lines of a text file (such as a List folder file) joined by Separator; "|"
        ''' joins them as HTML rows. A missing file gives "".
        ''' </summary>
        Public Shared Function GetFileContents(ByVal FileName As String, ByVal Separator As String) As String
            If Not File.Exists(FileName) Then Return ""
            If Separator = "|" Then Separator = "<br>"
            Dim myLines As New List(Of String)
            For Each myLine As String In File.ReadAllLines(FileName)
                If myLine.Trim <> "" Then myLines.Add(myLine.Trim)
            Next
            Return String.Join(Separator, myLines)
        End Function
#End Region

#Region "Form Position"
        ''' <summary>
        ''' Saves a form's Top, Left, Height and Width under Software\AlraTro\Explorer\Forms\FormName;
        ''' only the Normal state is saved, so a minimized or maximized size is never restored.
        ''' </summary>
        Public Shared Sub SaveFormPosition(ByVal myForm As Form, ByVal FormName As String)
            If myForm.WindowState <> FormWindowState.Normal Then Exit Sub
            SetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Top", myForm.Top.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Left", myForm.Left.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Height", myForm.Height.ToString)
            SetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Width", myForm.Width.ToString)
        End Sub

        ''' <summary>
        ''' Restores what SaveFormPosition saved; a value never saved leaves the form as it is.
        ''' </summary>
        Public Shared Sub LoadFormPosition(ByVal myForm As Form, ByVal FormName As String)
            Dim Val As String
            Val = GetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Top")
            If Val <> "" Then myForm.Top = CInt(Val)
            Val = GetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Left")
            If Val <> "" Then myForm.Left = CInt(Val)
            Val = GetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Height")
            If Val <> "" Then myForm.Height = CInt(Val)
            Val = GetUserReg("Software\AlraTro\Explorer\Forms\" & FormName, "Width")
            If Val <> "" Then myForm.Width = CInt(Val)
        End Sub
#End Region

    End Class

End Namespace
