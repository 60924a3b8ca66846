' Stand-in for the Crystal Reports runtime, not the real one: the report viewer control of
' CrystalDecisions.Windows.Forms. It shows the plain text rendering of its ReportSource (a
' ReportDocument or a report file name) in a read-only text box, with a tool strip holding the
' Export and Parameters buttons and a side panel for the group tree or the parameter values.
' It asks for parameter values in plain input boxes (see AskParameterValues).

Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None
        GroupTree
        ParameterPanel
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly mText As New TextBox
        Private ReadOnly mPanel As New ListBox
        Private ReadOnly mTools As New ToolStrip
        Private ReadOnly mExportButton As New ToolStripButton("Export")
        Private ReadOnly mParameterButton As New ToolStripButton("Parameters")
        Private mSource As Object
        Private mDocument As ReportDocument
        Private mError As String = ""
        Private mToolPanelView As ToolPanelViewType = ToolPanelViewType.GroupTree

        Public Property ActiveViewIndex As Integer = -1

        ''' <summary>
        ''' When False, RefreshReport asks for the parameter values again.
        ''' </summary>
        Public Property ReuseParameterValuesOnRefresh As Boolean = True

        Public Sub New()
            mText.Multiline = True
            mText.ReadOnly = True
            mText.ScrollBars = ScrollBars.Both
            mText.WordWrap = False
            mText.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9.0!)
            mText.Dock = DockStyle.Fill
            mPanel.Dock = DockStyle.Left
            mPanel.Width = 180
            mTools.Dock = DockStyle.Top
            mTools.Items.Add(mExportButton)
            mTools.Items.Add(mParameterButton)
            AddHandler mExportButton.Click, AddressOf ExportButton_Click
            AddHandler mParameterButton.Click, AddressOf ParameterButton_Click
            ' Docking lays out the last added control first, so the fill box is added first.
            Controls.Add(mText)
            Controls.Add(mPanel)
            Controls.Add(mTools)
            Draw()
        End Sub

        ''' <summary>
        ''' A ReportDocument is shown as it stands; a file name is loaded into a new document. When
        ''' a parameter of it has no current value, the viewer asks for the values first.
        ''' </summary>
        Public Property ReportSource As Object
            Get
                Return mSource
            End Get
            Set(ByVal value As Object)
                mSource = value
                OpenSource()
                If mDocument IsNot Nothing AndAlso mDocument.DataDefinition.ParameterFields.Any(Function(p) p.CurrentValues.Count = 0) Then AskParameterValues()
                Draw()
            End Set
        End Property

        Public Property ShowExportButton As Boolean
            Get
                Return mExportButton.Available
            End Get
            Set(ByVal value As Boolean)
                mExportButton.Available = value
            End Set
        End Property

        Public Property ShowParameterPanelButton As Boolean
            Get
                Return mParameterButton.Available
            End Get
            Set(ByVal value As Boolean)
                mParameterButton.Available = value
            End Set
        End Property

        Public Property ToolPanelView As ToolPanelViewType
            Get
                Return mToolPanelView
            End Get
            Set(ByVal value As ToolPanelViewType)
                mToolPanelView = value
                Draw()
            End Set
        End Property

        ''' <summary>
        ''' Reads the data again (a file name source is loaded again) and draws anew.
        ''' </summary>
        Public Sub RefreshReport()
            If TypeOf mSource Is String Then
                OpenSource()
            ElseIf mDocument IsNot Nothing AndAlso mDocument.mLoaded Then
                Try
                    mDocument.Refresh()
                    mError = ""
                Catch ex As Exception
                    mError = ex.Message
                End Try
            End If
            If Not ReuseParameterValuesOnRefresh AndAlso mDocument IsNot Nothing Then AskParameterValues()
            Draw()
        End Sub

        ''' <summary>
        ''' Asks for each parameter's value in turn in an input box showing its name and current
        ''' value, a range as its two ends, and applies it as LoadParameter does: a discrete or a
        ''' range value into CurrentValues. Cancel or an empty answer keeps the value it had.
        ''' </summary>
        Private Sub AskParameterValues()
            For Each p As ParameterFieldDefinition In mDocument.DataDefinition.ParameterFields
                Dim sPrompt As String = p.Name & " = " & ReportDocument.ParameterText(p)
                Dim myValues As New ParameterValues
                If p.DiscreteOrRangeKind = DiscreteOrRangeKind.RangeValue Then
                    Dim sStart As String = InputBox(sPrompt & vbCrLf & "Start of the range:", "Enter Parameter Values")
                    Dim sEnd As String = If(sStart = "", "", InputBox(sPrompt & vbCrLf & "End of the range:", "Enter Parameter Values"))
                    If sEnd <> "" Then myValues.Add(New ParameterRangeValue With {.StartValue = sStart, .EndValue = sEnd})
                Else
                    Dim sValue As String = InputBox(sPrompt, "Enter Parameter Values")
                    If sValue <> "" Then myValues.Add(New ParameterDiscreteValue With {.Value = sValue})
                End If
                If myValues.Count > 0 Then p.ApplyCurrentValues(myValues)
            Next
        End Sub

        Private Sub OpenSource()
            mError = ""
            mDocument = TryCast(mSource, ReportDocument)
            If TypeOf mSource Is String AndAlso CStr(mSource) <> "" Then
                Try
                    mDocument = New ReportDocument
                    mDocument.Load(CStr(mSource))
                Catch ex As Exception
                    mError = ex.Message
                End Try
            End If
        End Sub

        Private Sub Draw()
            Dim shown As String
            If mError <> "" Then
                shown = "Error: " & mError
            ElseIf mDocument Is Nothing Then
                shown = ""
            Else
                shown = mDocument.Render("Report viewer")
            End If
            mText.Text = shown.Replace(vbLf, vbCrLf)
            mPanel.Items.Clear()
            mPanel.Visible = (mToolPanelView <> ToolPanelViewType.None)
            If mDocument Is Nothing OrElse Not mDocument.mLoaded Then Exit Sub
            If mToolPanelView = ToolPanelViewType.GroupTree Then
                mPanel.Items.Add(mDocument.SummaryInfo.ReportTitle)
                For Each subreport As ReportDocument In mDocument.mSubreports
                    mPanel.Items.Add("  " & subreport.mSubreportName)
                Next
            ElseIf mToolPanelView = ToolPanelViewType.ParameterPanel Then
                For Each p As ParameterFieldDefinition In mDocument.DataDefinition.ParameterFields
                    mPanel.Items.Add(p.Name & " = " & ReportDocument.ParameterText(p))
                Next
            End If
        End Sub

        Private Sub ExportButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            If mDocument Is Nothing OrElse Not mDocument.mLoaded Then Exit Sub
            Using dialog As New SaveFileDialog
                dialog.Filter = "Text file (*.txt)|*.txt"
                If dialog.ShowDialog(Me) = DialogResult.OK Then mDocument.ExportToDisk(ExportFormatType.Text, dialog.FileName)
            End Using
        End Sub

        Private Sub ParameterButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            ToolPanelView = ToolPanelViewType.ParameterPanel
        End Sub

    End Class

End Namespace
