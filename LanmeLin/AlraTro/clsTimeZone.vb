' Holds named time zones, each with separate hour and minute offsets, in three parallel arrays
' that LoadFile and ParseTimeZones fill from the inherited xmlDoc and SaveDocument writes back.
' FindTimeZoneValues or GetTimeZoneValues makes one entry current, and the my getters and Set
' methods read or change that entry's offsets. NewTimeZone and RemoveTimeZone keep live entries at
' indices 0 to TimeZoneCount - 1.
Imports System.Xml.XPath
Imports System.Xml

Namespace AlraTro
    Public Class clsTimeZone
        Inherits clsRecordDoc

        Public TimeZone(50) As String
        Public TimeZoneHour(50) As Integer
        Public TimeZoneMinutes(50) As Integer
        Public TimeZoneCount As Integer = 0

        ''' <summary>
        ''' -1 means no zone has been chosen yet. Until then the getters return 0 and the setters do
        ''' nothing.
        ''' </summary>
        Public CurrentTimeZone As Integer = -1

        Public Function myTimeZoneHour() As Integer
            If CurrentTimeZone < 0 Then Return 0
            Return TimeZoneHour(CurrentTimeZone)
        End Function

        Public Function myTimeZoneMinutes() As Integer
            If CurrentTimeZone < 0 Then Return 0
            Return TimeZoneMinutes(CurrentTimeZone)
        End Function
        Public Sub SetTimeZoneHour(ByVal HourVal As Integer)
            If CurrentTimeZone < 0 Then Return
            TimeZoneHour(CurrentTimeZone) = HourVal
            Return
        End Sub
        Public Sub SetTimeZoneMinutes(ByVal MinVal As Integer)
            If CurrentTimeZone < 0 Then Return
            TimeZoneMinutes(CurrentTimeZone) = MinVal
            Return
        End Sub
        Public Sub NewTimeZone(ByVal ZoneCode As String)
            ' The cap of 50 leaves the last array slot unused by this method. Codes are not
            ' checked for duplicates, so lookups find the first match.
            If TimeZoneCount >= 50 Then Return
            TimeZone(TimeZoneCount) = ZoneCode
            TimeZoneHour(TimeZoneCount) = 0
            TimeZoneMinutes(TimeZoneCount) = 0
            TimeZoneCount += 1
        End Sub
        Public Sub FindTimeZoneValues(ByVal ZoneCode As String)
            Dim I As Integer


            ' An empty code or an empty list selects slot 0 and overwrites it as Local Zone with
            ' zero offsets, without changing TimeZoneCount.
            If ZoneCode = "" Or TimeZoneCount = 0 Then
                CurrentTimeZone = 0
                TimeZone(0) = "Local Zone"
                TimeZoneHour(0) = 0
                TimeZoneMinutes(0) = 0
            Else
                ' With no match, CurrentTimeZone keeps its earlier value, which may still be -1.
                ' RemoveTimeZone relies on this to detect a missing code.
                For I = 0 To TimeZoneCount - 1
                    If TimeZone(I) = ZoneCode Then
                        CurrentTimeZone = I
                        Exit For
                    End If

                Next I

            End If

        End Sub

        Public Sub RemoveTimeZone(ByVal ZoneCode As String)
            Dim I As Integer
            If ZoneCode = "" Or TimeZoneCount = 0 Then Return
            FindTimeZoneValues(ZoneCode)
            ' A code not in the list leaves the selection as it was, and nothing is removed.
            If CurrentTimeZone < 0 OrElse TimeZone(CurrentTimeZone) <> ZoneCode Then Return
            ' Later entries shift down one slot over the removed one, and the selection then
            ' returns to slot 0.
            If CurrentTimeZone < TimeZoneCount - 1 Then
                For I = CurrentTimeZone To TimeZoneCount - 2
                    TimeZone(I) = TimeZone(I + 1)
                    TimeZoneHour(I) = TimeZoneHour(I + 1)
                    TimeZoneMinutes(I) = TimeZoneMinutes(I + 1)
                Next I
            End If
            TimeZoneCount -= 1
            CurrentTimeZone = 0
            Return
        End Sub


        Public Sub GetTimeZoneValues(ByVal ZoneCode As String)
            Dim I As Integer


            If ZoneCode = "" Or TimeZoneCount = 0 Then

                CurrentTimeZone = 0
                TimeZone(0) = "Local Zone"
                TimeZoneHour(0) = 0
                TimeZoneMinutes(0) = 0
            Else


                ' This works like FindTimeZoneValues, except that an unmatched code selects slot 0
                ' instead of keeping the old selection.
                For I = 0 To TimeZoneCount - 1
                    If TimeZone(I) = ZoneCode Then
                        CurrentTimeZone = I
                        Return
                    End If
                Next I
                CurrentTimeZone = 0
            End If

        End Sub
        Private Sub ClearNodes(ByVal NodeID As Integer)
            TimeZone(NodeID) = ""
            TimeZoneHour(NodeID) = 0
            TimeZoneMinutes(NodeID) = 0
        End Sub
        Public Sub ParseTimeZones()
            Dim NodeList As XmlNodeList = xmlDoc.GetElementsByTagName("TimeZoneItem")

            TimeZoneCount = 0

            For Each xn As XmlNode In NodeList
                ' Blanking the slot first means an item lacking a child element gets an empty name
                ' or a zero offset, not values left from earlier contents.
                ClearNodes(TimeZoneCount)
                For Each SubNode As XmlNode In xn.ChildNodes
                    Select Case SubNode.Name
                        Case "TimeZone"
                            TimeZone(TimeZoneCount) = SubNode.InnerText
                        Case "TimeZoneHour"
                            ' CInt throws on text that is not a number, so one bad offset stops
                            ' parsing partway, and TimeZoneCount counts only the items before it.
                            TimeZoneHour(TimeZoneCount) = CInt(SubNode.InnerText)
                        Case "TimeZoneMinutes"
                            TimeZoneMinutes(TimeZoneCount) = CInt(SubNode.InnerText)
                    End Select
                Next
                TimeZoneCount += 1
            Next
            Return
        End Sub

        Public Sub LoadFile(ByVal FileName As String)
            If IO.File.Exists(FileName) Then
                xmlDoc = New XmlDocument
                Try
                    xmlDoc.Load(FileName)
                Catch ex As Exception
                    ' Only the file name is carried into the new error, not the original
                    ' exception's message.
                    Throw New clsKiwiError("Error loading " & FileName)
                End Try
                ParseTimeZones()
            Else
                ' No parse runs here, so the arrays and the count keep their earlier values.
                ClearXML("TimeZoneDoc")
            End If

        End Sub
        Public Sub SaveDocument()
            Dim RecordNode As XmlNode
            xmlFile = SharedFolder() & "timezones.xml"
            RootNode = "TimeZoneDoc"
            ClearXML(RootNode)

            Dim xRoot As XmlNode = xmlDoc.SelectSingleNode(RootNode)
            If TimeZoneCount > 0 Then
                For I As Integer = 0 To TimeZoneCount - 1
                    RecordNode = AddXMLElement(xmlDoc, xRoot, "TimeZoneItem", "")
                    AddXMLElement(xmlDoc, RecordNode, "TimeZone", TimeZone(I))
                    ' Offsets are written as integer text so ParseTimeZones can read them back
                    ' with CInt. For example, hour 5 and minutes 30 are written as 5 and 30.
                    AddXMLElement(xmlDoc, RecordNode, "TimeZoneHour", TimeZoneHour(I).ToString)
                    AddXMLElement(xmlDoc, RecordNode, "TimeZoneMinutes", TimeZoneMinutes(I).ToString)
                Next
            End If
            xmlDoc.Save(xmlFile)
        End Sub

    End Class
End Namespace
