' Starts the desktop application. It prepares the shared folders, reads the activation record,
' starts the desktop schedule timer if configured, reads the command line, then opens one starting
' form and runs the message loop. Main fills the activation code, expiry date and both license
' flags once and keeps them in module fields, so ShowBursting and ShowSchedule only decide
' correctly after Main has run. An empty activation code counts as a trial that stays usable until
' its expiry date passes; after that only the activation form is offered.
Imports LanmeLin
Imports LanmeLin.AlraTro
Module Main

    Public SetDate As String = "" 'date variable for checking
    ''' <summary>
    ''' Held at module level so the engine and its timer stay alive for the whole run; it is only
    ''' created when desktop scheduling is configured.
    ''' </summary>
    Public xScheduleEngine As clsScheduleEngine

    ''' <summary>
    ''' Written only by Main from the activation record; the Show routines below read these fields
    ''' to choose between the requested form and the activation form.
    ''' </summary>
    Private myActivationCode As String
    Private myActivationExpiryDate As Date
    Private myScheduleLicense As Boolean
    Private myBurstingLicense As Boolean

    Public Sub Main()
        Dim sCommandLine As String = ""
        Dim xActivate As New clsActivate
        Dim xReportFormulas As New clsReportFormulas
        Dim xTableMappings As New clsReMap
        Dim xBatchFile As New clsBatchFile
        Dim ShowViewerSettings As Boolean
        Dim sFile As String = ""
        Dim xParameterString As String = ""
        Dim sStartUpMenu As String = ""


        Try
            ' A leftover Platform.html is removed on each start. Any failure preparing the folders
            ' ends Main, and with it the program, before activation is read.
            If IO.File.Exists(AlraTroShared.WebFolder & "Platform.html") = True Then
                IO.File.Delete(AlraTroShared.WebFolder & "Platform.html")
            End If
            AlraTroShared.CheckPublicFolder()
            AlraTroShared.CheckHistory(True)
        Catch mye As Exception
            MsgBox("Error creating Public Folders: " & mye.Message, , "Starting")
            Exit Sub
        End Try

        Try
            xActivate.Load()
            myActivationCode = xActivate.ActivationCode
            myActivationExpiryDate = xActivate.ExpiredDate
            myBurstingLicense = xActivate.ProductCheck(myActivationCode, "KB")
            myScheduleLicense = xActivate.ProductCheck(myActivationCode, "KS")

            ' A schedule license also grants bursting, so a schedule-only activation still gets
            ' the Burst menu and the bursting form.
            If myScheduleLicense = True And myBurstingLicense = False Then
                myBurstingLicense = True
            End If

        Catch ex As Exception
            MsgBox("ERROR with activation file: " & ex.Message, MsgBoxStyle.OkOnly, "AlraTro Explorer")
            Application.Exit()
        End Try
        'Check Expiration Code
        Try
            xActivate = Nothing
            ' Only an empty activation code is subject to the expiry date. If that date has
            ' passed, the activation form is shown and Application.Run keeps the message loop
            ' going until the application is exited elsewhere. Exit Sub then ends the program
            ' without any of the later start-up steps.
            If myActivationCode = "" Then
                'Check Expiration Code
                If myActivationExpiryDate < Today Then
                    ShowActivation()
                    Application.Run()
                    Exit Sub
                End If
            End If
        Catch mye As Exception
            MsgBox("Error with activation processing: " & mye.Message, , "Starting")
            Exit Sub
        End Try

        Try
            ' The printer list is built only when printers.xml is missing, so deleting that file
            ' forces a rebuild on the next start.
            If IO.File.Exists(AlraTroShared.SharedFolder & "printers.xml") = False Then
                AlraTroShared.RebuildPrinterList()
            End If
        Catch ex As Exception
            MsgBox("Error with build printer list: " & ex.Message, , "Starting")
            Exit Sub
        End Try


        Try
            ' Desktop scheduling runs only when the Platform/Suspended config tag reads exactly
            ' "Desktop". The history path is set and schedule.xml loaded before RefreshRunDate and
            ' StartTimer, so the timer starts only after the schedule file has been read.
            If AlraTroShared.GetConfigTag("Platform", "Suspended") = "Desktop" Then
                xScheduleEngine = New clsScheduleEngine
                xScheduleEngine.SaveScheduleFile()
                xScheduleEngine.HistoryFile = AlraTroShared.SharedFolder & "ScheduleHistory.xml"
                xScheduleEngine.LoadDoc(AlraTroShared.SharedFolder & "schedule.xml", "Schedule")
                xScheduleEngine.RefreshRunDate()
                xScheduleEngine.StartTimer()
            End If
        Catch mye As Exception
            MsgBox("Error with Dekstop scheduling: " & mye.Message, , "Starting")
            Exit Sub
        End Try

        Try
            If My.Application.CommandLineArgs.Count > 0 Then
                sCommandLine = ""
                ' Arguments are rejoined with single spaces and the leading space is then dropped,
                ' so a path split at its spaces comes back whole. For example, the arguments C:\My
                ' and Reports\a.rpt give "C:\My Reports\a.rpt".
                For i As Integer = 0 To My.Application.CommandLineArgs.Count - 1
                    sCommandLine = sCommandLine & " " & My.Application.CommandLineArgs(i)
                Next
                sCommandLine = sCommandLine.Substring(1)
                ' Only whole-line matches select a start-up mode, and the keyword tests ignore
                ' case. Anything else is taken as an @command file or a report file path.
                If sCommandLine = "*" Then
                    sStartUpMenu = "Select Application"
                ElseIf sCommandLine.ToLower = "*schedule" Then
                    sStartUpMenu = "Report Scheduler"
                ElseIf sCommandLine.ToLower = "*burst" Then
                    sStartUpMenu = "Report Bursting"
                ElseIf sCommandLine.ToLower = "*activate" Then
                    sStartUpMenu = "Activation"
                ElseIf sCommandLine.ToLower = "/help" Then
                    MsgBox("Command Line options are *schedule, *burst, *activate, a rpt file name or @command file name", , "Command Line Options")
                    Exit Sub
                Else
                    ' If the arguments join to an empty string, Substring(0, 1) throws, and the
                    ' outer handler reports it and ends start-up.
                    If sCommandLine.Substring(0, 1) = "@" Then
                        Dim xBatch As New clsBatchFile
                        xBatch.LoadFile(sCommandLine.Substring(1))
                        ' A command file whose output is "viewer" and that names a report only
                        ' supplies settings for the viewer opened below. Its formulas, table
                        ' mappings and parameter string replace the empty defaults created at the
                        ' top of Main.
                        If xBatch.Output.ToLower = "viewer" And xBatch.ReportFile <> "" Then
                            sFile = xBatch.ReportFile
                            xParameterString = xBatch.xParameterFields.ParameterString
                            xReportFormulas = xBatch.GetFormula
                            xTableMappings = xBatch.GetTableMappings
                            If xBatch.ViewerSettings = True Then
                                ShowViewerSettings = True
                                xBatchFile = xBatch
                            End If
                        Else
                            ' Any other command file is executed without showing a form, and End
                            ' stops the process at once, skipping the message loop.
                            xBatch.ProcessCommand()
                            End
                        End If
                    Else

                        Try
                            ' A missing file only produces a message; start-up continues and the
                            ' viewer opens with no report.
                            If IO.File.Exists(sCommandLine) = True Then
                                sFile = sCommandLine
                            Else
                                MsgBox("Cannot Find File=" & sCommandLine, , "Command Line Processing")
                            End If


                        Catch ex As Exception
                            MsgBox("Invalid Command Line Option=" & sCommandLine, , "Command Line Processing")
                        End Try
                    End If
                End If
            End If
        Catch mye As Exception
            MsgBox("Error with command line processing: " & mye.Message, , "Starting")
            Exit Sub
        End Try

        Try
            ' sStartUpMenu stays empty when there are no arguments, or when the argument was a
            ' report file or a viewer command file; both lead to the viewer case.
            Select Case sStartUpMenu
                Case "Select Application"
                    If myScheduleLicense = True Then
                        Dim xS As New frmSelectApplication
                        xS.Show()
                        Application.Run()
                    Else
                        MsgBox("Select Application only available with a full Scheduler License")
                        Application.Exit()
                    End If

                ' Formulas, mappings and parameters reach the viewer only when non-empty, and all
                ' are assigned before LoadReportFile is called. Batch viewer settings are applied
                ' last, through LoadBatchSettings.
                Case "", "Report Viewer"
                    Dim xExplorerMain As frmExplorerMain = ShowViewer(True)
                    If myBurstingLicense = True Then
                        xExplorerMain.ShowMenu("Burst")
                    End If
                    If myScheduleLicense = True Then
                        xExplorerMain.ShowMenu("Schedule")
                    End If
                    If xReportFormulas.FormulaCount > 0 Then
                        xExplorerMain.ReportFormulas = xReportFormulas
                    End If
                    If xTableMappings.MapCount > 0 Then
                        xExplorerMain.TableMapping = xTableMappings
                    End If
                    If xParameterString <> "" Then
                        xExplorerMain.ParameterString = xParameterString
                    End If
                    If sFile <> "" Then
                        xExplorerMain.LoadReportFile(sFile)
                    End If
                    If ShowViewerSettings = True Then
                        xExplorerMain.HasBatchSettings = True
                        xExplorerMain.BatchSettings = xBatchFile
                        xExplorerMain.LoadBatchSettings()
                    End If
                Case "Report Scheduler"
                    ShowSchedule(True)
                Case "Report Bursting"
                    Dim xBurstMain As frmBurst = ShowBursting(True)
                    If myScheduleLicense = True Then
                        ' ShowBursting returns Nothing when it showed the activation form instead,
                        ' so the schedule menu is only added to a real bursting form.
                        If xBurstMain Is Nothing = False Then
                            xBurstMain.ShowScheduleMenu()
                        End If
                    End If
                Case "Activation"
                    Dim xActi As New frmActivate
                    xActi.Show()
                    xActi.Shutdown = True
                Case Else
                    frmExplorerMain.Show()
                    frmExplorerMain.StartUpForm = True

            End Select
            ' Run without a form keeps looping after the start form closes; the loop ends only
            ' when the application is exited elsewhere.
            Application.Run()
        Catch mye As Exception
            MsgBox("Error with startup form: " & mye.Message, , "Starting")
        End Try

    End Sub

    ''' <summary>
    ''' Show Viewer form
    ''' </summary>
    ''' <param name="bStartUp">The application is being shutdown</param>
    ''' <returns>The show viewer form</returns>
    ''' <remarks></remarks>
    Public Function ShowViewer(ByVal bStartUp As Boolean) As frmExplorerMain
        ' Each call creates a new viewer window; bStartUp is stored on the form after it is shown,
        ' and Main passes True.
        Dim xMain As New frmExplorerMain
        xMain.Show()
        xMain.StartUpForm = bStartUp
        Return xMain
    End Function

    ''' <summary>
    ''' Show bursting form 
    ''' </summary>
    ''' <param name="ShutdownStatus">the application is being shutdown</param>
    ''' <remarks></remarks>
    Public Function ShowBursting(ByVal ShutdownStatus As Boolean) As frmBurst
        ' The bursting platform page is written on every call, even when the activation form is
        ' shown instead.
        AlraTroShared.SavePlatformWebPage("BurstPlatform.html", "AlraTro Bursting Platform Details")

        ' This is the same expiry rule as in Main: only a trial, with no activation code, can
        ' expire. An expired trial gets the activation form, and Nothing is returned.
        If myActivationCode = "" Then
            'Check Expiration Code
            If myActivationExpiryDate < Today Then
                Dim xAct As New frmActivate
                xAct.Show()
                xAct.Shutdown = True
                xAct.Shutdown = ShutdownStatus
                Return Nothing
            End If
        End If

        ' The bursting form opens for a trial, or when either license flag is set; a code granting
        ' neither product gets the activation form. Because Main forces bursting on for a schedule
        ' license, a schedule-only code also opens here.
        If myActivationCode = "" Or myScheduleLicense = True Or myBurstingLicense = True Then
            Dim xMain As New frmBurst
            xMain.Show()
            xMain.LoadRegFormSettings()
            xMain.StartUpForm = ShutdownStatus
            Return xMain
        Else
            Dim xAct As New frmActivate
            xAct.Show()
            xAct.Shutdown = True
            xAct.Shutdown = ShutdownStatus
            Return Nothing
        End If
        
    End Function


    ''' <summary>
    ''' Show Schedule form
    ''' </summary>
    ''' <param name="ShutdownStatus">the application is being shutdown</param>
    ''' <remarks></remarks>
    Public Sub ShowSchedule(ByVal ShutdownStatus As Boolean)


        ' This mirrors ShowBursting, but an activated copy needs the schedule license. frmSchedule
        ' is the form's default instance, so repeated calls bring back the same window while it is
        ' open rather than creating new ones.
        If myActivationCode = "" Then
            'Check Expiration Code
            If myActivationExpiryDate < Today Then
                Dim xAct As New frmActivate
                xAct.Show()
                xAct.Shutdown = True
                xAct.Shutdown = ShutdownStatus
                Exit Sub
            End If
        End If
        If myActivationCode = "" Or myScheduleLicense = True Then

            frmSchedule.Show()
            frmSchedule.StartUpForm = ShutdownStatus
        Else
            Dim xAct As New frmActivate
            xAct.Show()
            xAct.Shutdown = True
            xAct.Shutdown = ShutdownStatus
        End If

    End Sub

    ''' <summary>
    ''' show the activation form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowActivation()
        ' Main uses this when a trial has expired, before any other form exists.
        Dim xMain As New frmActivate
        xMain.Show()
        xMain.Shutdown = True
    End Sub


    ''' <summary>
    ''' Show the Time Zone from
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowTimeZone()
        Dim xMain As New frmTimeZone
        xMain.Show()
    End Sub

    ''' <summary>
    ''' Show the Business calendar form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowBusinessCalendar()
        Dim xMain As New frmBusinessCalendar
        xMain.Show()
    End Sub

    ''' <summary>
    ''' show schedule form that has an item selected
    ''' </summary>
    ''' <param name="FormName">Name of the form to be shown</param>
    ''' <param name="SelectID">Item ID selected</param>
    ''' <remarks></remarks>
    Public Sub ShowScheduleForm(ByVal FormName As String, ByVal SelectID As String)

        ' Each name maps to one schedule editor, and the form is shown before the selected item is
        ' loaded into it; an unrecognised name does nothing. Most editors are default instances,
        ' so a second request reuses the open window, while Parameters creates a new LanmeLin form
        ' on each call. Editors given a path read the shared schedule.xml; the others load the
        ' item by its ID alone.
        Select Case FormName
            Case "Properties"
                frmScheduleProperties.Show()
                frmScheduleProperties.LoadScheduleFile(AlraTroShared.SharedFolder & "schedule.xml", SelectID)
            Case "Where"
                frmScheduleWhere.Show()
                frmScheduleWhere.LoadScheduleFile(AlraTroShared.SharedFolder & "schedule.xml", SelectID)
            Case "Parameters"
                Dim xParameters As New LanmeLin.frmParameters
                xParameters.Show()
                xParameters.LoadScheduleItem(SelectID)
            Case "Filter"
                frmScheduleFilter.Show()
                frmScheduleFilter.LoadScheduleItem(SelectID)
            Case "Notify"
                frmScheduleNotify.Show()
                frmScheduleNotify.LoadScheduleFile(AlraTroShared.SharedFolder & "schedule.xml", SelectID)
            Case "When"
                frmScheduleWhen.Show()
                frmScheduleWhen.LoadScheduleItem(SelectID)
            Case "Statistics"
                frmItemHistory.Show()
                frmItemHistory.LoadScheduleItem(SelectID)
        End Select
    End Sub


End Module
