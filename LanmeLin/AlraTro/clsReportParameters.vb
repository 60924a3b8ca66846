Imports System.Xml
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace AlraTro
    ''' <summary>
    ''' A report's parameter names and values, each value one string in the form
    ''' AlraTroShared.LoadParameter reads: a range as "start~end" (SetRange), several values as
    ''' "a|b|c" (GetMultiValue), and dates as a date or a relative keyword such as "today-1".
    ''' A parameter string (ParameterString, LoadValueFromString, a burst line's *ALL* value) holds
    ''' several parameters as "{?Name}value", e.g. "{?Region}North|South{?Dates}today-7~today".
    ''' The document (LoadDoc/SaveDoc) is parameters.xml beside schedule.xml: ScheduleParameterDoc /
    ''' ParameterRecord with ScheduleID, ParameterName and ParameterValue.
    ''' </summary>
    Public Class clsReportParameters
        Inherits clsRecordDoc
        Private myNames As New List(Of String)
        Private myValues As New List(Of String)
        Private myReports As New List(Of String)
        ''' <summary>
        ''' The parameters LoadNamesFromDoc found, one line each.
        ''' </summary>
        Public TraceString As New StringBuilder

        Public Sub New()
            ' An empty document still saves, as frmBurst's work-file mode calls SaveDoc with none
            ' loaded.
            ClearXML("ScheduleParameterDoc")
        End Sub

        Public ReadOnly Property ParameterCount() As Integer
            Get
                Return myNames.Count
            End Get
        End Property

        ''' <summary>
        ''' The parameter string of every value, "{?Name}value" one after another.
        ''' </summary>
        Public ReadOnly Property ParameterString() As String
            Get
                Dim sb As New StringBuilder
                For i As Integer = 0 To myNames.Count - 1
                    sb.Append("{?" & myNames(i) & "}" & myValues(i))
                Next
                Return sb.ToString
            End Get
        End Property

        Public Function GetParameterName(ByVal Index As Integer) As String
            Return myNames(Index)
        End Function

        ''' <summary>
        ''' The subreport a parameter belongs to; "" for the main report.
        ''' </summary>
        Public Function GetParameterReport(ByVal Index As Integer) As String
            Return myReports(Index)
        End Function

        Public Function GetValuebyIndex(ByVal Index As Integer) As String
            Return myValues(Index)
        End Function

        Public Function GetValuebyName(ByVal ParameterName As String) As String
            Dim i As Integer = myNames.IndexOf(PlainName(ParameterName))
            If i < 0 Then Return ""
            Return myValues(i)
        End Function

        ''' <summary>
        ''' Names, subreports and current values of the parameters of a loaded report. A value
        ''' already held for a name, such as one typed on the bursting form, is kept.
        ''' </summary>
        Public Sub LoadNamesFromDoc(ByVal crDoc As ReportDocument)
            Dim myHeld As New List(Of String)(myNames)
            Dim myHeldValues As New List(Of String)(myValues)
            myNames.Clear()
            myValues.Clear()
            myReports.Clear()
            TraceString = New StringBuilder
            Dim i As Integer
            For Each crField As ParameterFieldDefinition In crDoc.DataDefinition.ParameterFields
                myNames.Add(crField.Name)
                myReports.Add(crField.ReportName)
                i = myHeld.IndexOf(crField.Name)
                myValues.Add(If(i < 0, "", myHeldValues(i)))
                TraceString.Append("Parameter=" & crField.Name & " Report=" & crField.ReportName & "</br>")
            Next
            LoadValuesFromDoc(crDoc)
        End Sub

        ''' <summary>
        ''' Loads the report file into crDoc unless it holds it already, then its parameters; no
        ''' file gives none.
        ''' </summary>
        Public Sub LoadNamesFromReportFile(ByVal crDoc As ReportDocument, ByVal ReportFile As String)
            myNames.Clear()
            myValues.Clear()
            myReports.Clear()
            If ReportFile = "" Then Exit Sub
            If crDoc.FileName <> ReportFile Then crDoc.Load(ReportFile)
            LoadNamesFromDoc(crDoc)
        End Sub

        ''' <summary>
        ''' Dynamic defaults: parameterdefaults.xml in the report's folder holds
        ''' Parameter ParameterName="..." nodes whose values, often date keywords, replace the
        ''' report's own.
        ''' </summary>
        Public Sub LoadDefaults(ByVal crDoc As ReportDocument, ByVal BaseFolder As String)
            LoadValuesFromXML(IO.Path.Combine(BaseFolder, "parameterdefaults.xml"), "ParameterDefaultsDoc", "")
        End Sub

        ''' <summary>
        ''' The values the report holds now: a range as "start~end", several values as "a|b".
        ''' </summary>
        Public Sub LoadValuesFromDoc(ByVal crDoc As ReportDocument)
            Dim myList As List(Of String)
            For Each crField As ParameterFieldDefinition In crDoc.DataDefinition.ParameterFields
                myList = New List(Of String)
                For Each crValue As Object In crField.CurrentValues
                    If TypeOf crValue Is ParameterRangeValue Then
                        myList.Add(AlraTroShared.SetRange(CType(crValue, ParameterRangeValue).StartValue.ToString, CType(crValue, ParameterRangeValue).EndValue.ToString))
                    Else
                        myList.Add(CType(crValue, ParameterDiscreteValue).Value.ToString)
                    End If
                Next
                If myList.Count > 0 Then SetValue(crField.Name, Join(myList.ToArray, "|"), True)
            Next
        End Sub

        ''' <summary>
        ''' Values for the names already loaded: from the Parameter ParameterName="..." nodes of
        ''' FileName (a burst work file), and for a schedule item ID from its ParameterRecord
        ''' records in the parameters.xml beside FileName (the schedule file or parameters.xml).
        ''' </summary>
        Public Sub LoadValuesFromXML(ByVal FileName As String, ByVal Root As String, ByVal ID As String)
            Dim xFile As New clsRecordDoc
            xFile.LoadDoc(FileName, Root)
            For Each xNode As XmlNode In xFile.GetNodeList("Parameter")
                If xNode.Attributes("ParameterName") IsNot Nothing Then
                    SetValue(xNode.Attributes("ParameterName").Value, xNode.InnerText, False)
                End If
            Next
            If ID = "" Then Exit Sub
            xFile.LoadDoc(IO.Path.Combine(IO.Path.GetDirectoryName(FileName), "parameters.xml"), "ScheduleParameterDoc")
            For Each xRecord As XmlNode In xFile.GetNodeList("ParameterRecord")
                If AlraTroShared.SearchForTag(xRecord, "ScheduleID") = ID Then
                    SetValue(AlraTroShared.SearchForTag(xRecord, "ParameterName"), AlraTroShared.SearchForTag(xRecord, "ParameterValue"), False)
                End If
            Next
        End Sub

        ''' <summary>
        ''' A parameter string, "{?Name}value{?Name2}value2".
        ''' </summary>
        Public Sub LoadValueFromString(ByVal ParameterString As String)
            LoadValuesFromBurstString(ParameterString)
        End Sub

        ''' <summary>
        ''' The *ALL* value of a burst line, in the parameter string form.
        ''' </summary>
        Public Sub LoadValuesFromBurstString(ByVal BurstString As String)
            Dim myPos As Integer
            For Each myItem As String In Split(BurstString, "{?")
                myPos = myItem.IndexOf("}")
                If myPos >= 0 Then LoadValueByName(myItem.Substring(0, myPos), myItem.Substring(myPos + 1))
            Next
        End Sub

        ''' <summary>
        ''' The name may be given plain or as "{?Name}", as burst lines hold it; a new name is added.
        ''' </summary>
        Public Sub LoadValueByName(ByVal ParameterName As String, ByVal ParameterValue As String)
            SetValue(ParameterName, ParameterValue, True)
        End Sub

        Public Sub LoadValueByIndex(ByVal Index As Integer, ByVal ParameterValue As String)
            myValues(Index) = ParameterValue
        End Sub

        ''' <summary>
        ''' The value stored in the document for a schedule item, or "".
        ''' </summary>
        Public Function GetParameterValue(ByVal ParameterName As String, ByVal ScheduleID As String) As String
            Dim xRecord As XmlNode = FindParameterRecord(ScheduleID, ParameterName)
            If xRecord Is Nothing Then Return ""
            Return AlraTroShared.SearchForTag(xRecord, "ParameterValue")
        End Function

        ''' <summary>
        ''' Sets a schedule item's value in the document, adding its record when missing. Nothing
        ''' is written to disk until SaveDoc.
        ''' </summary>
        Public Sub SaveParameterNode(ByVal ScheduleID As String, ByVal ParameterName As String, ByVal ParameterValue As String, ByVal Root As String)
            Dim xRecord As XmlNode = FindParameterRecord(ScheduleID, ParameterName)
            If xRecord Is Nothing Then
                If xmlDoc.DocumentElement Is Nothing Then ClearXML(Root)
                xRecord = AddXMLElement(xmlDoc, xmlDoc.DocumentElement, "ParameterRecord", "")
                AddXMLElement(xmlDoc, xRecord, "ScheduleID", ScheduleID)
                AddXMLElement(xmlDoc, xRecord, "ParameterName", ParameterName)
                AddXMLElement(xmlDoc, xRecord, "ParameterValue", "")
            End If
            AlraTroShared.SearchForNode(xRecord, "ParameterValue").InnerText = ParameterValue
        End Sub

        Private Function FindParameterRecord(ByVal ScheduleID As String, ByVal ParameterName As String) As XmlNode
            For Each xRecord As XmlNode In xmlDoc.GetElementsByTagName("ParameterRecord")
                If AlraTroShared.SearchForTag(xRecord, "ScheduleID") = ScheduleID And AlraTroShared.SearchForTag(xRecord, "ParameterName") = ParameterName Then Return xRecord
            Next
            Return Nothing
        End Function

        Private Sub SetValue(ByVal ParameterName As String, ByVal ParameterValue As String, ByVal AddName As Boolean)
            ParameterName = PlainName(ParameterName)
            Dim i As Integer = myNames.IndexOf(ParameterName)
            If i >= 0 Then
                myValues(i) = ParameterValue
            ElseIf AddName And ParameterName <> "" Then
                myNames.Add(ParameterName)
                myValues.Add(ParameterValue)
                myReports.Add("")
            End If
        End Sub

        Private Function PlainName(ByVal ParameterName As String) As String
            If ParameterName.StartsWith("{?") And ParameterName.EndsWith("}") Then Return ParameterName.Substring(2, ParameterName.Length - 3)
            Return ParameterName
        End Function
    End Class
End Namespace
