Imports System.Xml

Namespace AlraTro
    ''' <summary>
    ''' An XML file of records under one root, each record holding an ID field and other fields as
    ''' child elements, such as schedule.xml: Schedule / ScheduleRecord / ScheduleID. A missing file
    ''' loads as an empty document with the given root.
    ''' </summary>
    Public Class clsRecordDoc
        Public xmlDoc As New XmlDocument
        Public xmlFile As String = ""
        Public RootNode As String = ""
        ''' <summary>
        ''' The ID values that GetIndex found, in document order.
        ''' </summary>
        Public CurrentIndex() As String = {}
        ''' <summary>
        ''' The 1-based position in CurrentIndex of the record GetField last found; 0 for none.
        ''' </summary>
        Public CurrentRecord As Integer = 0

        Public Sub LoadDoc(ByVal FileName As String, ByVal Root As String)
            xmlFile = FileName
            RootNode = Root
            If IO.File.Exists(FileName) Then
                xmlDoc = New XmlDocument
                xmlDoc.Load(FileName)
                RootNode = xmlDoc.DocumentElement.Name
            Else
                ClearXML(Root)
            End If
        End Sub

        Public Sub ClearXML(ByVal Root As String)
            RootNode = Root
            xmlDoc = New XmlDocument
            xmlDoc.LoadXml(XMLHeader(xmlFile, Root))
        End Sub

        Public Function AddXMLElement(ByRef Doc As XmlDocument, ByRef ParentNode As XmlNode, ByVal ElementName As String, ByVal ElementText As String) As XmlElement
            Return AlraTroShared.AddXMLElement(Doc, ParentNode, ElementName, ElementText)
        End Function

        ''' <summary>
        ''' The first record whose IDField element holds IDValue, or Nothing.
        ''' </summary>
        Public Function FindRecord(ByVal IDField As String, ByVal IDValue As String) As XmlNode
            For Each xID As XmlNode In xmlDoc.GetElementsByTagName(IDField)
                If xID.InnerText = IDValue Then Return xID.ParentNode
            Next
            Return Nothing
        End Function

        Public Function GetField(ByVal IDField As String, ByVal IDValue As String, ByVal FieldName As String, Optional ByVal DefaultValue As String = "") As String
            Dim xRecord As XmlNode = FindRecord(IDField, IDValue)
            CurrentRecord = Array.IndexOf(CurrentIndex, IDValue) + 1
            If xRecord Is Nothing Then Return DefaultValue
            Dim xField As XmlNode = SearchForNode(xRecord, FieldName)
            If xField Is Nothing Then Return DefaultValue
            Return xField.InnerText
        End Function

        ''' <summary>
        ''' Sets a field of the record with that ID, adding the field, and the record under the root,
        ''' when they are missing. Nothing is written to disk until SaveDoc.
        ''' </summary>
        Public Sub SaveField(ByVal Root As String, ByVal RecordName As String, ByVal IDField As String, ByVal IDValue As String, ByVal FieldName As String, ByVal FieldValue As String)
            Dim xRecord As XmlNode = FindRecord(IDField, IDValue)
            If xRecord Is Nothing Then
                Dim xRoot As XmlNode = xmlDoc.DocumentElement
                If xRoot Is Nothing Then
                    ClearXML(Root)
                    xRoot = xmlDoc.DocumentElement
                End If
                xRecord = AddXMLElement(xmlDoc, xRoot, RecordName, "")
                AddXMLElement(xmlDoc, xRecord, IDField, IDValue)
            End If
            Dim xField As XmlNode = SearchForNode(xRecord, FieldName)
            If xField Is Nothing Then xField = AddXMLElement(xmlDoc, xRecord, FieldName, "")
            xField.InnerText = FieldValue
        End Sub

        Public Sub RemoveItem(ByVal IDField As String, ByVal IDValue As String)
            Dim xRecord As XmlNode = FindRecord(IDField, IDValue)
            If xRecord IsNot Nothing Then xRecord.ParentNode.RemoveChild(xRecord)
        End Sub

        Public Sub SaveDoc(ByVal FileName As String)
            xmlFile = FileName
            xmlDoc.Save(FileName)
        End Sub

        Public Sub SaveFile(ByVal FileName As String)
            SaveDoc(FileName)
        End Sub

        ''' <summary>
        ''' Fills CurrentIndex with every value of IDField in document order.
        ''' </summary>
        Public Sub GetIndex(ByVal IDField As String)
            Dim xList As XmlNodeList = xmlDoc.GetElementsByTagName(IDField)
            ReDim CurrentIndex(xList.Count - 1)
            For i As Integer = 0 To xList.Count - 1
                CurrentIndex(i) = xList(i).InnerText
            Next
        End Sub

        Public Function RecordCount(ByVal IDField As String) As Integer
            Return xmlDoc.GetElementsByTagName(IDField).Count
        End Function

        Public Function GetNodeList(ByVal FieldName As String) As XmlNodeList
            Return xmlDoc.GetElementsByTagName(FieldName)
        End Function

        ''' <summary>
        ''' The distinct non-empty values of a field, sorted, for the filter combos.
        ''' </summary>
        Public Function GetFieldList(ByVal FieldName As String) As String()
            Dim myList As New List(Of String)
            For Each xNode As XmlNode In xmlDoc.GetElementsByTagName(FieldName)
                If xNode.InnerText <> "" And Not myList.Contains(xNode.InnerText) Then myList.Add(xNode.InnerText)
            Next
            myList.Sort()
            Return myList.ToArray
        End Function
    End Class
End Namespace
