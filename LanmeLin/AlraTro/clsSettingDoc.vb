Imports System.Xml

Namespace AlraTro
    ''' <summary>
    ''' An XML file of single settings, each a child element of the root, such as config.xml:
    ''' ConfigDoc / Platform. A missing file loads as an empty document with the given root.
    ''' </summary>
    Public Class clsSettingDoc
        ''' <summary>
        ''' LoadDoc and ClearXML replace the whole document, so an XmlNode kept from before still
        ''' belongs to the old one.
        ''' </summary>
        Public xmlDoc As New XmlDocument
        ''' <summary>
        ''' LoadDoc and SaveFile set this; ClearXML passes it to XMLHeader.
        ''' </summary>
        Public xmlFile As String = ""
        ''' <summary>
        ''' All the plain setting methods read and write under this element; while it is empty,
        ''' GetSettingNode returns defaults.
        ''' </summary>
        Public RootNode As String = ""

        Public Sub LoadDoc(ByVal FileName As String, ByVal Root As String)
            ' The path is kept even when the file is missing, so a later save goes to the
            ' requested file.
            xmlFile = FileName
            If IO.File.Exists(FileName) Then
                xmlDoc = New XmlDocument
                xmlDoc.Load(FileName)
                ' The root name comes from the file, not from Root, so a file with another root
                ' keeps its own.
                RootNode = xmlDoc.DocumentElement.Name
            Else
                ClearXML(Root)
            End If
        End Sub

        Public Sub ClearXML(ByVal Root As String)
            RootNode = Root
            xmlDoc = New XmlDocument
            ' The blank document is built from XMLHeader's text for the current file and root.
            xmlDoc.LoadXml(XMLHeader(xmlFile, Root))
        End Sub

        Public Function GetSettingNode(ByVal NodeName As String, ByVal DefaultValue As String) As String
            Return GetNodeValue(RootNode, NodeName, DefaultValue)
        End Function

        Public Sub SaveSettingNode(ByVal NodeName As String, ByVal NodeValue As String)
            SetNodeValue(RootNode, NodeName, NodeValue)
        End Sub

        ''' <summary>
        ''' The default when the document has no such node, or no root at all (New with no LoadDoc).
        ''' </summary>
        Public Function GetNodeValue(ByVal Root As String, ByVal NodeName As String, ByVal DefaultValue As String) As String
            If Root = "" Then Return DefaultValue
            Dim xRoot As XmlNode = xmlDoc.SelectSingleNode(Root)
            If xRoot Is Nothing Then Return DefaultValue
            ' SearchForNode looks under the root only, so a node of that name elsewhere is not
            ' found.
            Dim xNode As XmlNode = SearchForNode(xRoot, NodeName)
            If xNode Is Nothing Then Return DefaultValue
            Return xNode.InnerText
        End Function

        Public Sub SetNodeValue(ByVal Root As String, ByVal NodeName As String, ByVal NodeValue As String)
            Dim xRoot As XmlNode = xmlDoc.SelectSingleNode(Root)
            ' A missing root and node are both created, so the first save into a blank document
            ' builds them.
            If xRoot Is Nothing Then xRoot = AddXMLElement(xmlDoc, xmlDoc, Root, "")
            Dim xNode As XmlNode = SearchForNode(xRoot, NodeName)
            If xNode Is Nothing Then xNode = AddXMLElement(xmlDoc, xRoot, NodeName, "")
            xNode.InnerText = NodeValue
        End Sub

        ''' <summary>
        ''' Settings that share an element name and differ by an attribute, such as
        ''' Parameter ParameterName="Region".
        ''' </summary>
        Public Function GetSettingNodeWithAttribute(ByVal AttributeName As String, ByVal AttributeValue As String, ByVal NodeName As String, ByVal DefaultValue As String) As String
            Dim xNode As XmlNode = FindNodeWithAttribute(AttributeName, AttributeValue, NodeName)
            If xNode Is Nothing Then Return DefaultValue
            Return xNode.InnerText
        End Function

        Public Sub SaveSettingNodeWithAttribute(ByVal AttributeName As String, ByVal AttributeValue As String, ByVal NodeName As String, ByVal NodeValue As String)
            Dim xNode As XmlNode = FindNodeWithAttribute(AttributeName, AttributeValue, NodeName)
            If xNode Is Nothing Then
                Dim xRoot As XmlNode = xmlDoc.SelectSingleNode(RootNode)
                If xRoot Is Nothing Then xRoot = AddXMLElement(xmlDoc, xmlDoc, RootNode, "")
                Dim xElement As XmlElement = AddXMLElement(xmlDoc, xRoot, NodeName, "")
                ' A new element carries the attribute so FindNodeWithAttribute finds it next time.
                xElement.SetAttribute(AttributeName, AttributeValue)
                xNode = xElement
            End If
            xNode.InnerText = NodeValue
        End Sub

        Private Function FindNodeWithAttribute(ByVal AttributeName As String, ByVal AttributeValue As String, ByVal NodeName As String) As XmlNode
            ' GetElementsByTagName searches the whole document, not only the root's children; the
            ' first match wins.
            For Each xNode As XmlNode In xmlDoc.GetElementsByTagName(NodeName)
                If xNode.Attributes(AttributeName) IsNot Nothing AndAlso xNode.Attributes(AttributeName).Value = AttributeValue Then Return xNode
            Next
            Return Nothing
        End Function

        Public Sub SaveFile(ByVal FileName As String)
            xmlFile = FileName
            ' Writes the in-memory document as it stands; clsSMTPSettings rebuilds it first and
            ' then calls this.
            xmlDoc.Save(FileName)
        End Sub
    End Class
End Namespace
