Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine

Namespace AlraTro
    ''' <summary>
    ''' A command file named on the command line as @file. It is an XML settings file, root
    ''' BatchDoc, one element a setting; the repeated Parameter, Formula and TableMapping elements
    ''' carry their name in an attribute:
    '''   Output          Viewer, or the export format (as ExportReportToDisk names it, e.g.
    '''                   "Acrobat File", "Text File") to run the report with no window
    '''   ReportFile      the report to run
    '''   ExportFolder    the folder of the export, ending with "\"
    '''   ExportFile      the export's file name (a bare name goes into ExportFolder)
    '''   Parameter ParameterName="Region"   a parameter value, as clsReportParameters holds it
    '''                   ("a~b" a range, "a|b" several values, dates or keywords such as today-1)
    '''   Formula FormulaName="RecordSelection"  a formula text (the record selection)
    '''   TableMapping TableName="Orders"    the database the report table reads instead
    '''   ViewerSettings  True to apply the Viewer* settings below (as in Viewer.xml) to the viewer:
    '''                   ViewerNavigator (Off), ViewerSplit, ViewerGroupTree, ViewerState
    '''                   (Maximized, Normal), ViewerTop, ViewerLeft, ViewerHeight, ViewerWidth,
    '''                   ViewerHideToolbar, ViewerHideMenu, ViewerHideExportButton,
    '''                   ViewerHideParameterButton (True), ViewerExportToolbar (On)
    ''' Example:
    '''   &lt;BatchDoc&gt;
    '''     &lt;Output&gt;Acrobat File&lt;/Output&gt;
    '''     &lt;ReportFile&gt;C:\Reports\Sales.rpt&lt;/ReportFile&gt;
    '''     &lt;ExportFolder&gt;C:\Reports\Out\&lt;/ExportFolder&gt;
    '''     &lt;ExportFile&gt;Sales.pdf&lt;/ExportFile&gt;
    '''     &lt;Parameter ParameterName="Region"&gt;North|South&lt;/Parameter&gt;
    '''     &lt;Parameter ParameterName="OrderDate"&gt;today-7~today&lt;/Parameter&gt;
    '''   &lt;/BatchDoc&gt;
    ''' </summary>
    Public Class clsBatchFile
        Inherits clsSettingDoc
        Public Output As String = ""
        Public ReportFile As String = ""
        Public ExportFile As String = ""
        Public ExportFolder As String = ""
        Public xParameterFields As New clsReportParameters
        Private xFormulas As New clsReportFormulas
        Private xTableMappings As New clsReMap
        Public ViewerSettings As Boolean = False
        Public ViewerNavigator As String = ""
        Public ViewerSplit As String = ""
        Public ViewerGroupTree As String = "Group Tree"
        Public ViewerState As String = ""
        ' The designer's position and size, for a Normal state that gives none.
        Public ViewerTop As Integer = 0
        Public ViewerLeft As Integer = 0
        Public ViewerHeight As Integer = 501
        Public ViewerWidth As Integer = 949
        Public ViewerHideToolbar As String = ""
        Public ViewerHideMenu As String = ""
        Public ViewerHideExportButton As String = ""
        Public ViewerExportToolbar As String = ""
        Public ViewerHideParameterButton As String = ""

        Public Sub LoadFile(ByVal FileName As String)
            LoadDoc(FileName, "BatchDoc")
            Output = GetSettingNode("Output", "")
            ReportFile = GetSettingNode("ReportFile", "")
            ExportFile = GetSettingNode("ExportFile", "")
            ExportFolder = GetSettingNode("ExportFolder", "")
            For Each xNode As XmlNode In xmlDoc.GetElementsByTagName("Parameter")
                xParameterFields.LoadValueByName(xNode.Attributes("ParameterName").Value, xNode.InnerText)
            Next
            For Each xNode As XmlNode In xmlDoc.GetElementsByTagName("Formula")
                xFormulas.AddFormula(xNode.Attributes("FormulaName").Value, xNode.InnerText)
            Next
            For Each xNode As XmlNode In xmlDoc.GetElementsByTagName("TableMapping")
                xTableMappings.AddMap(xNode.Attributes("TableName").Value, xNode.InnerText)
            Next
            ViewerSettings = (GetSettingNode("ViewerSettings", "") = "True")
            ViewerNavigator = GetSettingNode("ViewerNavigator", ViewerNavigator)
            ViewerSplit = GetSettingNode("ViewerSplit", ViewerSplit)
            ViewerGroupTree = GetSettingNode("ViewerGroupTree", ViewerGroupTree)
            ViewerState = GetSettingNode("ViewerState", ViewerState)
            ViewerTop = CInt(GetSettingNode("ViewerTop", ViewerTop.ToString))
            ViewerLeft = CInt(GetSettingNode("ViewerLeft", ViewerLeft.ToString))
            ViewerHeight = CInt(GetSettingNode("ViewerHeight", ViewerHeight.ToString))
            ViewerWidth = CInt(GetSettingNode("ViewerWidth", ViewerWidth.ToString))
            ViewerHideToolbar = GetSettingNode("ViewerHideToolbar", "")
            ViewerHideMenu = GetSettingNode("ViewerHideMenu", "")
            ViewerHideExportButton = GetSettingNode("ViewerHideExportButton", "")
            ViewerExportToolbar = GetSettingNode("ViewerExportToolbar", "")
            ViewerHideParameterButton = GetSettingNode("ViewerHideParameterButton", "")
        End Sub

        Public Function GetFormula() As clsReportFormulas
            Return xFormulas
        End Function

        Public Function GetTableMappings() As clsReMap
            Return xTableMappings
        End Function

        ''' <summary>
        ''' Runs the report with no window, as the viewer's application export does, and exports it
        ''' in the Output format to ExportFolder and ExportFile. Returns the export message, or one
        ''' beginning "ERROR:" (a missing report, say), and logs it to the viewer history.
        ''' </summary>
        Public Function ProcessCommand() As String
            Dim crDoc As New ReportDocument
            Dim StartDate As Date = Now()
            Dim ExportPath As String = AlraTroShared.ApplyFolder(ExportFile, ExportFolder)
            Dim Result As String
            Dim Records As String = ""
            Try
                crDoc.Load(ReportFile)
                If xTableMappings.MapCount > 0 Then xTableMappings.ModifyDB(crDoc)
                AlraTroShared.LoginToDatabase(crDoc, AlraTroShared.SharedFolder() & "database.xml")
                Dim myParam As New clsReportParameters
                myParam.LoadNamesFromReportFile(crDoc, ReportFile)
                If xParameterFields.ParameterCount > 0 Then
                    myParam.LoadValueFromString(xParameterFields.ParameterString)
                    AlraTroShared.LoadParameter(crDoc, "", myParam, "", "")
                End If
                If xFormulas.FormulaCount > 0 Then xFormulas.ModifyFormulas(crDoc)
                AlraTroShared.BuildFolder(ExportPath)
                Result = AlraTroShared.ExportReportToDisk(crDoc, ExportPath, Output)
                Records = crDoc.Rows.Count.ToString
            Catch ex As Exception
                Result = "ERROR:" & ex.Message & " with report " & ReportFile
            End Try
            AlraTroShared.SaveHistory("viewerhistory-" & Environment.UserName & ".xml", "AlraTro Explorer", "Batch", "", ReportFile, StartDate, Now(), Result, Records, "Records")
            Return Result
        End Function
    End Class
End Namespace
