' Keeps named encryption keys in two parallel arrays, filled from the inherited xmlDoc by
' ParseEncryption and written back by SaveDocument as EncryptionItem elements. FindSetting or
' FindSettingValue picks the current entry by name, and myEncryptionKey and SetEncryptionKey then
' read or change that entry's key. NewSetting and RemoveSetting keep live entries packed at
' indices 0 to EncryptionCount - 1.
Imports System.Xml
Imports System.Xml.XPath

Namespace AlraTro
    Public Class clsEncryptionSetting
        Inherits clsRecordDoc

        Public EncryptionNames(1000) As String
        Public EncryptionKeys(1000) As String
        Public EncryptionCount As Integer
        Public CurrentEncryptionId As Integer

        Public Function myEncryptionKey() As String
            If CurrentEncryptionId < 0 Then Return ""
            Return EncryptionKeys(CurrentEncryptionId)
        End Function
        Public Sub SetEncryptionKey(ByVal NewVal As String)
            If CurrentEncryptionId < 0 Then Return
            EncryptionKeys(CurrentEncryptionId) = NewVal
        End Sub

        Public Sub ParseEncryption()
            Dim NodeList As XmlNodeList = xmlDoc.GetElementsByTagName("EncryptionItem")

            EncryptionCount = 0

            ' Each item takes a slot even when it has no name or key child, so both arrays are
            ' blanked first. Child elements with other names are ignored.
            For Each xn As XmlNode In NodeList
                EncryptionNames(EncryptionCount) = ""
                EncryptionKeys(EncryptionCount) = ""
                For Each SubNode As XmlNode In xn.ChildNodes
                    Select Case SubNode.Name
                        Case "EncryptionName"
                            EncryptionNames(EncryptionCount) = SubNode.InnerText
                        Case "EncryptionKey"
                            EncryptionKeys(EncryptionCount) = SubNode.InnerText
                    End Select
                Next
                EncryptionCount += 1
            Next
            Return
        End Sub
        Public Sub NewSetting(ByVal myCode As String)
            ' New entries stop at 50, well below the array size. Names are not checked for
            ' duplicates, so lookups find the first match.
            If EncryptionCount >= 50 Then Return
            EncryptionNames(EncryptionCount) = myCode
            EncryptionKeys(EncryptionCount) = ""
            EncryptionCount += 1
        End Sub

        Public Sub SaveDocument()
            Dim RecordNode As XmlNode
            xmlFile = SharedFolder() & "encryptionsettings.xml"
            RootNode = "EncryptionSettingDoc"
            ' The document is rebuilt from the arrays alone, in array order, in the shape that
            ' ParseEncryption reads.
            ClearXML(RootNode)

            Dim xRoot As XmlNode = xmlDoc.SelectSingleNode(RootNode)
            If EncryptionCount > 0 Then
                For I As Integer = 0 To EncryptionCount - 1
                    RecordNode = AddXMLElement(xmlDoc, xRoot, "EncryptionItem", "")
                    AddXMLElement(xmlDoc, RecordNode, "EncryptionName", EncryptionNames(I))
                    AddXMLElement(xmlDoc, RecordNode, "EncryptionKey", EncryptionKeys(I))
                Next
            End If
            xmlDoc.Save(xmlFile)
        End Sub
        Public Sub FindSetting(ByVal SettingName As String)
            Dim I As Integer

            ' With an empty name or an empty list, slot 0 is selected and overwritten with the
            ' name Setting and an empty key, while EncryptionCount stays unchanged.
            If SettingName = "" Or EncryptionCount = 0 Then

                CurrentEncryptionId = 0
                EncryptionNames(0) = "Setting"
                EncryptionKeys(0) = ""
            Else


                ' The first matching name becomes current. With no match, the earlier selection is
                ' kept.
                For I = 0 To EncryptionCount - 1
                    If EncryptionNames(I) = SettingName Then
                        CurrentEncryptionId = I
                        Return
                    End If
                Next I
            End If

        End Sub
        Public Function FindSettingValue(ByVal SettingName As String) As String
            Dim I As Integer
            ' Unlike FindSetting, this never writes slot 0 and returns an empty string for no
            ' match, but a match also becomes the current entry.
            If SettingName = "" Or EncryptionCount = 0 Then
                Return ""
            Else
                For I = 0 To EncryptionCount - 1
                    If EncryptionNames(I) = SettingName Then
                        CurrentEncryptionId = I
                        Return EncryptionKeys(I)
                    End If
                Next I
                Return ""
            End If
        End Function

        Public Sub RemoveSetting(ByVal SettingName As String)
            Dim I As Integer

            If SettingName = "" Or EncryptionCount = 0 Then Return
            FindSetting(SettingName)
            ' A name not in the list leaves the selection as it was, and nothing is removed.
            If EncryptionNames(CurrentEncryptionId) <> SettingName Then Return
            ' Later entries move down one slot. For example, with three entries and index 0
            ' removed, slots 1 and 2 move to 0 and 1 and the count becomes 2.
            If CurrentEncryptionId < EncryptionCount - 1 Then
                For I = CurrentEncryptionId To EncryptionCount - 2
                    EncryptionNames(I) = EncryptionNames(I + 1)
                    EncryptionKeys(I) = EncryptionKeys(I + 1)
                Next I
            End If
            EncryptionCount -= 1
            CurrentEncryptionId = 0
            Return

        End Sub
    End Class
End Namespace
