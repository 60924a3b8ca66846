' Shared static helpers that resolve the program's folders, build and empty folder trees, name
' burst and remote files, write HTML status pages, list ODBC data sources and printers, and keep a
' trace buffer. Almost every path comes from SharedFolder, which checks the disk and environment
' again on each call, so results can change while the program runs. CheckPublicFolder creates the
' folder tree that the web, burst, remote and diagnostics methods later write into. The trace
' buffer is process-wide shared state: NewTrace must run before TraceSave.
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Drawing.Printing

Namespace AlraTro
Partial Public Class AlraTroShared
    ''' <summary>
    ''' ODBC return code for a successful call; FetchDSNs keeps fetching only while SQLDataSources
    ''' returns this value.
    ''' </summary>
    Private Const SQL_SUCCESS = 0

    ''' <summary>
    ''' ODBC direction code asking SQLDataSources for the next data source after the one returned
    ''' last.
    ''' </summary>
    Private Const SQL_FETCH_NEXT = 1
#Region "Web Page"
    ''' <summary>
    ''' Process-wide trace text, shared by every caller; it is Nothing until NewTrace creates it.
    ''' </summary>
    Public Shared TraceString As StringBuilder
    ''' <summary>
    ''' String arguments are fixed-size buffers that the driver manager fills; the ByRef Short
    ''' arguments receive how many characters it wrote into each.
    ''' </summary>
    Private Declare Function SQLDataSources Lib "ODBC32.DLL" (ByVal henv As Integer, ByVal fDirection As Short, ByVal szDSN As String, ByVal cbDSNMax As Short, ByRef pcbDSN As Short, ByVal szDescription As String, ByVal cbDescriptionMax As Short, ByRef pcbDescription As Short) As Short
    ''' <summary>
    ''' Allocates the ODBC environment handle that SQLDataSources needs; a return of -1 is the ODBC
    ''' error code.
    ''' </summary>
    Private Declare Function SQLAllocEnv Lib "ODBC32.DLL" (ByRef env As Integer) As Short
    Public Shared TraceCommon As String = ""

#End Region
    ''' <summary>
    ''' Product name from the assembly info; DataFolder builds its per-application folder from it.
    ''' </summary>
    Public Shared Function ApplicationName() As String
        ApplicationName = My.Application.Info.ProductName
    End Function
    ''' <summary>
    ''' Folder of the running program, always ending in "\" so callers can append a file name.
    ''' </summary>
    Public Shared Function ApplicationFolder() As String
        ApplicationFolder = My.Application.Info.DirectoryPath & "\"
    End Function
    Public Shared Function ApplicationVersion() As String
        ApplicationVersion = My.Application.Info.Version.ToString
    End Function
    Public Shared Function SharedFolder() As String
        Dim RootFolder As String, LocalFolder As String

        ' The order of lookup is: a AlraTro\Shared folder on the drive of the program, then the
        ' environment variable, then common application data. SharedFolderSource must keep the
        ' same order.
        LocalFolder = Path.GetPathRoot(My.Application.Info.DirectoryPath) & "AlraTro\Shared\"

        ' The disk is checked on every call, so creating this folder later makes it win over the
        ' other two sources from then on.
        If Directory.Exists(LocalFolder) Then Return LocalFolder

        ' The variable's value is returned as given, so it must end in "\": callers such as
        ' OutputFolder and WebFolder append names directly.
        RootFolder = Environment.GetEnvironmentVariable("AlraTro_SharedFolder")
        If RootFolder <> "" Then Return RootFolder


        ' The default folder is only named here, not created; CheckPublicFolder creates it.
        Return PublicDataFolder() & "AlraTro\Shared\"

    End Function
    ''' <summary>
    ''' Gives the same decision as SharedFolder as readable text for the platform web page.
    ''' </summary>
    Public Shared Function SharedFolderSource() As String
        Dim LocalFolder As String, RootFolder As String

        LocalFolder = Path.GetPathRoot(My.Application.Info.DirectoryPath) & "AlraTro\Shared\"
        If Directory.Exists(LocalFolder) Then Return "Local Folder=" & LocalFolder
        RootFolder = Environment.GetEnvironmentVariable("AlraTro_SharedFolder")
        If RootFolder <> "" Then Return "Environment Variable = AlraTro_SharedFolder"
        Return "Default=" & PublicDataFolder() & "AlraTro\Shared\"

    End Function
    ''' <summary>
    ''' The environment variable overrides the output location on its own; otherwise output goes to
    ''' Output\ under the shared folder, whichever source that came from.
    ''' </summary>
    Public Shared Function OutputFolder() As String
        Dim RootFolder As String

        RootFolder = Environment.GetEnvironmentVariable("AlraTro_OutputFolder")
        If RootFolder <> "" Then Return RootFolder

        Return SharedFolder() & "Output\"

    End Function
    Public Shared Function RemoteFolder() As String
        Return SharedFolder() & "Remote\"
    End Function
    Public Shared Function ListFolder() As String
        Return SharedFolder() & "List\"
    End Function
    ' Return the supplied SourceFile with a folder 
    Public Shared Function ApplyFolder(ByVal SourceFile As String, ByVal FolderName As String) As String
        ' For example "a.xml" with "C:\Data\" gives "C:\Data\a.xml", while "sub\a.xml" is returned
        ' unchanged.
        ApplyFolder = SourceFile
        ' Only a bare name with no "\" or "/" gets the folder. FolderName must end with "\".
        If SourceFile.IndexOfAny({"\"c, "/"c}) < 0 Then _
        ApplyFolder = FolderName & SourceFile
    End Function
    ''' <summary>
    ''' Per-application folder under common application data, independent of the shared folder
    ''' lookup: two programs with different product names get separate folders.
    ''' </summary>
    Public Shared Function DataFolder() As String
        DataFolder = PublicDataFolder() & "AlraTro\" & ApplicationName() & "\"
    End Function
    ''' <summary>
    ''' A Help folder beside the program takes precedence over the shared one.
    ''' </summary>
    Public Shared Function HelpFolder() As String
        Dim LocalFolder As String

        LocalFolder = ApplicationFolder() & "\Help"
        If Directory.Exists(LocalFolder) Then Return LocalFolder & "\"
        Return SharedFolder() & "Help\"
    End Function
    ''' <summary>
    ''' Any major version of 6 or higher returns True, so every later Windows version counts as
    ''' well.
    ''' </summary>
    Public Shared Function IsVista() As Boolean
        ' XP = 5, Win2008 = 6
        If Environment.OSVersion.Version.Major >= 6 Then Return True
        Return False
    End Function
    Public Shared Function PublicDataFolder() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\"
    End Function
    ''' <summary>
    ''' Returns data source names split on "|"; because each name is added with a leading "|",
    ''' element 0 is always empty. For names "A" and "B" the list is "|A|B", which splits into "",
    ''' "A", "B"; with none the result is one empty element.
    ''' </summary>
    Public Shared Function FetchDSNs() As String()
        Dim FetchReturn As Short, env As Integer, SourceName As String
        Dim Description As String
        Dim NewList As String = ""
        Dim SourceNameLength As Short, DescriptionLength As Short

        FetchReturn = 0
        ' When the environment cannot be allocated the loop is skipped and only the empty element
        ' is returned.
        If SQLAllocEnv(env) <> -1 Then
            ' Any return other than success, including the end-of-list code, ends the loop after
            ' that call's buffers are processed.
            While FetchReturn = SQL_SUCCESS
                ' Fresh 1024-space buffers give the call room to write; the returned lengths then
                ' cut them down to the text actually written.
                SourceName = Space(1024)
                Description = Space(1024)
                FetchReturn = SQLDataSources(env, SQL_FETCH_NEXT, SourceName, 1024, _
                                            SourceNameLength, Description, 1024, DescriptionLength)

                SourceName = Left(SourceName, SourceNameLength)
                Description = Left(Description, DescriptionLength)
                ' Skips an entry whose text is still all spaces, such as a buffer the final call
                ' left unwritten.
                If SourceName <> Space(SourceNameLength) Then
                    NewList = NewList & "|" & SourceName
                End If
            End While
        End If


        Return Split(NewList, "|")
    End Function
    ''' <summary>
    ''' Writes the installed printer names to printers.xml in the shared folder; failures are logged
    ''' to the event log and not rethrown.
    ''' </summary>
    Public Shared Sub RebuildPrinterList()
        Dim mySettingDoc As New clsListDoc

        Try
            Dim Count As Integer = 0

            ' Passes the last index that SaveItem will use, since items are saved at 0 up to the
            ' printer count minus one.
            mySettingDoc.NewList(PrinterSettings.InstalledPrinters.Count - 1)

            For Each myPrinter As Object In PrinterSettings.InstalledPrinters
                mySettingDoc.SaveItem(Count, myPrinter.ToString)
                Count += 1
            Next
            mySettingDoc.SaveList(SharedFolder() & "printers.xml", "PrinterDoc", "Printer")

        Catch ex As Exception
            WriteEventError("AlraTro Explorer", "ERROR in building Printer List: " & ex.Message)
        End Try

    End Sub
    'Saving trace file
    Public Shared Sub NewTrace(ByVal TraceName As String)

        ' Starts a new buffer, discarding any earlier trace; text is HTML-tagged so it can be
        ' shown as a page.
        TraceString = New StringBuilder(3000)
        TraceString.Append(TraceName & " Trace started at " & Now().ToString("dd-MMM-yyyy HH:mm") & "</p>")
    End Sub
    ''' <summary>
    ''' Requires NewTrace to have run first; otherwise TraceString is Nothing and the append throws.
    ''' </summary>
    Public Shared Sub TraceSave(ByVal NewLine As String)

        TraceString.Append(Now().ToString("HH:mm") & " " & NewLine & "</br>")
    End Sub
    ''' <summary>
    ''' Replaces debug.xml in the shared folder with a single DebugValue holding the given message.
    ''' </summary>
    Public Shared Sub SetEngineDebug(ByVal DebugMessage As String)
        Dim mySettingDoc As New clsSettingDoc

        mySettingDoc.ClearXML("DebugDoc")
        mySettingDoc.SetNodeValue("DebugDoc", "DebugValue", DebugMessage)
        mySettingDoc.SaveFile(SharedFolder() & "debug.xml")
    End Sub
    'AlraTro Combo ordering
    Public Shared Sub LoadWizardCombo(ByVal cmbWizard As System.Windows.Forms.ComboBox, ByVal myApp As String, ByVal ComboIndex As Integer)

        ' Clearing first keeps the list at exactly these eight entries on repeated calls. Their
        ' order fixes what each index means, so ComboIndex must be 0 to 7, or -1 for no selection;
        ' any other value makes SelectedIndex throw.
        cmbWizard.Items.Clear()
        cmbWizard.Items.Add("Properties")
        cmbWizard.Items.Add("Where")
        cmbWizard.Items.Add("Options")
        cmbWizard.Items.Add("Filter")
        cmbWizard.Items.Add("Notify")
        cmbWizard.Items.Add("When")
        cmbWizard.Items.Add("Statistics")
        cmbWizard.Items.Add("Parameters")

        cmbWizard.SelectedIndex = ComboIndex
    End Sub
    ''' <summary>
    ''' Pages are written here, and WebHeading builds its menu from the .html files in this folder.
    ''' </summary>
    Public Shared Function WebFolder() As String
        WebFolder = SharedFolder() & "Web\"
    End Function
    ''' <summary>
    ''' A page is heading, body and tail in that order; an existing file of the same name is
    ''' overwritten.
    ''' </summary>
    Public Shared Sub SaveWebPage(ByVal PageFile As String, ByVal PageHeading As String, ByVal PageContents As String, Optional ByVal WithoutLinks As Boolean = False)
        Try
            ' If the Web folder does not exist the writer throws, and the error is only logged, so
            ' CheckPublicFolder should have created it.
            Using myFile As New StreamWriter(WebFolder() & PageFile)

                myFile.WriteLine(WebHeading(PageHeading, WithoutLinks))
                myFile.WriteLine(PageContents)
                myFile.WriteLine(WebTail)
                myFile.Close()
            End Using

        Catch ex As Exception
            WriteEventError("AlraTro Explorer", "Could not write to web file=" & PageFile & " Error=" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The heading shows the host name and the current time; the body and html tags it opens are
    ''' closed by WebTail.
    ''' </summary>
    Public Shared Function WebHeading(ByVal PageHeading As String, ByVal NoLinks As Boolean) As String
        Dim myList As StringBuilder

        myList = New StringBuilder(2000)

        myList.Append("<html>" & StyleSheet() & "<body><h1>" & Dns.GetHostName & _
            ": " & PageHeading & "</h1><h2>" & Now().ToString("dd-MMM-yyyy HH:mm") & "</h2>")
        ' Without a Web folder, or when links are not wanted, the heading has no menu.
        If Not Directory.Exists(WebFolder()) Then Return myList.ToString
        If NoLinks Then Return myList.ToString
        Dim myFiles() As String
        ' Every .html file in the folder becomes a menu link, including an earlier copy of the
        ' page being written.
        myFiles = Directory.GetFiles(WebFolder(), "*.html")
        If myFiles.Count <= 0 Then Return myList.ToString
        myList.Append("<p class=""menu"">")
        For Each myFile As String In myFiles
            ' Links use the bare file name, which works because every page is saved into the same
            ' Web folder.
            myList.Append("<a href=""" & Path.GetFileName(myFile) & """>" & Path.GetFileNameWithoutExtension(myFile) & "</a> ")
        Next
        myList.Append("</p>")
        Debug.Print(myList.Length.ToString)
        WebHeading = myList.ToString
    End Function
    ''' <summary>
    ''' Defines the classes the other page builders use: tail in WebTail, whitecell in WhiteCell,
    ''' boldheading in SavePlatformWebPage and menu in WebHeading.
    ''' </summary>
    Public Shared Function StyleSheet() As String
        StyleSheet = "<head><style type=""text/css"">" & vbCrLf & _
           "body {color:#000;font-size: x-small;font-family: Verdana, Arial, Helvetica, sans-serif;font-style: normal;}" & vbCrLf & _
           "h1 {color:#FFFFFF;font-size: medium;font-family: Verdana, Arial, Helvetica, sans-serif;font-weight:bold;background-color:#800080;}" & vbCrLf & _
           "h2 {font-size: x-small;font-family: Verdana, Arial, Helvetica, sans-serif;font-weight:bold}" & vbCrLf & _
           ".boldheading {color:#000;font-size: x-small;font-family: Verdana, Arial, Helvetica, sans-serif;font-weight:bold}" & vbCrLf & _
           ".tail {font-size: xx-small;font-family: Verdana, Arial, Helvetica, sans-serif;font-weight:bold}" & vbCrLf & _
           ".cell {font-size: xx-small;font-family: Verdana, Arial, Helvetica, sans-serif;}" & vbCrLf & _
           ".boldcell {font-size: xx-small;font-family: Verdana, Arial, Helvetica, sans-serif;font-weight:bold}" & vbCrLf & _
           ".whitecell {font-size: xx-small;font-family: Verdana, Arial, Helvetica, sans-serif;font-weight:bold;color:#FFFFFF;}" & vbCrLf & _
           ".menu {color:#FFFFFF;font-style:bold;background-color=""#C0C0C0"";}" & vbCrLf & _
           "</style></head>" & vbCrLf
    End Function
    ''' <summary>
    ''' The year is taken from today's date each time a page is written.
    ''' </summary>
    Public Shared Function WebTail() As String
        WebTail = "<hr><p class=""tail"">AlraTro Explorer (c) " & Today.Year.ToString & " AlraTro Ltd</p></body></html>"
    End Function
    ''' <summary>
    ''' With an empty hRef the text is a plain left-aligned cell; otherwise it is a centred link.
    ''' sWidth is inserted as given, such as "20%".
    ''' </summary>
    Public Shared Function WhiteCell(ByVal sText As String, ByVal sWidth As String, ByVal hRef As String) As String
        If hRef = "" Then
            Return "<td width=""" & sWidth & """> <p align=""left"" class=""whitecell"">" & sText & "</td>"
        Else
            Return "<td width=""" & sWidth & """><a href=""" & hRef & """> <p align=""center"" class=""whitecell"">" & sText & "</a></td>"
        End If
    End Function
    ' Check availability of a website
    ' Connect to port 80
    Public Shared Function IsConnectionAvailable() As Boolean
        ' Create a request to a website
        ' to check our availability on the internet
        Dim objUrl As New System.Uri("http://www.vendor.example")
        ' Create a new WebRequest object to the above URL 
        Dim objWebReq As WebRequest = WebRequest.Create(objUrl)
        ' try getting the webrequest and
        ' a respective webresponse
        ' from the URL...
        ' This will fail if we're working
        ' offline, so that's how we know
        Dim objresp As WebResponse
        Try
            ' Any failure, whether name lookup, timeout or an HTTP error status that makes
            ' GetResponse throw, counts as offline; the request's default timeout is 100 seconds,
            ' so an offline check can wait that long.
            objresp = objWebReq.GetResponse
            objresp.Close()
            objresp = Nothing
            Return True
            ' if an error occurred, assume that we're not
            ' connected to the webserver, and exit the function
        Catch ex As Exception       ' WebRequest wont connect 
            ' Releasing the references here only drops them; no response exists to close when
            ' GetResponse threw.
            objresp = Nothing
            objWebReq = Nothing
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Saves the list as webdata.xml in the shared folder with no credentials and no progress
    ''' dialog; the download call has no Try, so an error after a successful reach test goes to the
    ''' caller.
    ''' </summary>
    Public Shared Sub DownloadBlackList()
        ' The download is attempted only after a successful reach test, so when offline nothing
        ' happens.
        ' The list of an earlier run is overwritten (100000 ms is the timeout of the short form).
        If IsConnectionAvailable() Then My.Computer.Network.DownloadFile("http://www.vendor.example/download/blacklist.xml", SharedFolder() & "webdata.xml", "", "", False, 100000, True)

    End Sub
    ''' <summary>
    ''' Builds a diagnostics page about the program, its folders, the machine, drives and printers,
    ''' then saves it to the Web folder with the usual menu of links.
    ''' </summary>
    Public Shared Sub SavePlatformWebPage(ByVal HTMLFile As String, ByVal PageTitle As String)
        Dim myFileText As New StringBuilder(3000)

        myFileText.Append("Application: " & AlraTroShared.ApplicationName() & "</br>" & vbCrLf)
        myFileText.Append("Version: " & AlraTroShared.ApplicationVersion & "</br>" & vbCrLf)
        myFileText.Append("Data Folder: " & AlraTroShared.DataFolder & "</br>" & vbCrLf)
        myFileText.Append("Shared Folder: " & AlraTroShared.SharedFolder & "</p>" & vbCrLf)
        myFileText.Append("Shared Folder Source:" & AlraTroShared.SharedFolderSource & "</p>" & vbCrLf)
        myFileText.Append("Machine: " & My.Computer.Name & "</br>" & vbCrLf)
        myFileText.Append("Operating System: " & My.Computer.Info.OSFullName & "</br>" & vbCrLf)
        myFileText.Append("Processor Count: " & Environment.ProcessorCount & "</br>" & vbCrLf)
        myFileText.Append("Total Physical Memory: " & AlraTroShared.SizeString(My.Computer.Info.TotalPhysicalMemory) & "</br>" & vbCrLf)
        myFileText.Append("Available Physical Memory: " & AlraTroShared.SizeString(My.Computer.Info.AvailablePhysicalMemory) & "</br>" & vbCrLf)
        myFileText.Append("Total Virtual Memory: " & AlraTroShared.SizeString(My.Computer.Info.TotalVirtualMemory) & "</br>" & vbCrLf)
        myFileText.Append("Available Virtual Memory: " & AlraTroShared.SizeString(My.Computer.Info.AvailableVirtualMemory) & "</br>" & vbCrLf)
        myFileText.Append("Timezone: " & System.TimeZone.CurrentTimeZone.StandardName & "</br>" & vbCrLf)
        myFileText.Append("User Domain: " & System.Environment.UserDomainName & "</br>" & vbCrLf)
        myFileText.Append("UserName: " & System.Environment.UserName & "</p>" & vbCrLf)
        myFileText.Append("<p class=""boldheading"">Shared Files in " & SharedFolder() & "</p>" & vbCrLf)

        Dim myFile As String, myFolderFile As String

        ' Only .xml files directly in the shared folder are listed.
        For Each myFolderFile In Directory.EnumerateFiles(SharedFolder(), "*.xml")
            myFile = Path.GetFileName(myFolderFile)
            ' The "../" prefix is needed because the page is saved in the Web subfolder, one level
            ' below these files.
            myFileText.Append("<a href=""../" & myFile & """>" & myFile & "</a><br>" & vbCrLf)
        Next

        myFileText.Append("<p class=""boldheading"">Logical Drives</p>" & vbCrLf)
        ' Logical Drives
        Dim Drives() As String, myDrive As String
        ' Drives are joined with ", " after each one, so the list ends with a trailing separator.
        Drives = Environment.GetLogicalDrives()
        For Each myDrive In Drives
            myFileText.Append(myDrive & ", ")
        Next
        myFileText.Append("</br>")


        myFileText.Append("<p class=""boldheading"">Available Printers</p>" & vbCrLf)
        Dim myObject As Object
        ' Printer names are read live here, not from printers.xml.
        For Each myObject In PrinterSettings.InstalledPrinters
            myFileText.Append(myObject.ToString & "</br>" & vbCrLf)
        Next

        AlraTroShared.SaveWebPage(HTMLFile, PageTitle, myFileText.ToString, False)
    End Sub
    ''' <summary>
    ''' Creates each folder along sName but treats the text after the last "\" as a file name and
    ''' never creates it; callers therefore pass a path ending in a file name, or ending in "\" so
    ''' the last part is empty.
    ''' </summary>
    Public Shared Sub BuildFolder(ByVal sName As String)
        Dim ServerStart As Integer, ServerSlash As Integer, sRoute() As String, sScope As Integer, sBuildFolder As String

        ' Empty input, a "|"-separated list of names and an already existing folder are left
        ' alone.
        If sName = "" Then Exit Sub
        If sName.IndexOf("|") >= 0 Then Exit Sub
        If Directory.Exists(sName) Then Exit Sub
        ' For a UNC path the server and share are kept whole as the starting folder, since they
        ' cannot be created.
        If sName.Substring(0, 2) = "\\" Then
            ' For "\\srv\share\x\y.txt" this finds the "\" after srv at 5, then ServerSlash is the
            ' "\" after share at 11.
            ServerStart = sName.IndexOf("\", 3)
            ServerSlash = sName.IndexOf("\", ServerStart + 1)
            sRoute = Split(sName.Substring(ServerSlash + 1), "\")
            ' Continuing that example, the start is "\\srv\share", the parts are "x" and "y.txt",
            ' and only "\\srv\share\x" is created.
            sBuildFolder = sName.Substring(0, ServerSlash)
        Else
            sRoute = Split(sName, "\")
            sBuildFolder = ""
        End If
        ' For "C:\A\B\f.xml" the parts are "C:", "A", "B" and "f.xml"; the loop stops before the
        ' last, building "C:", "C:\A" and "C:\A\B" and creating only those that are missing.
        For sScope = 0 To UBound(sRoute) - 1
            If sBuildFolder = "" Then
                sBuildFolder = sRoute(sScope)
            Else
                sBuildFolder = sBuildFolder & "\" & sRoute(sScope)
            End If
            If Not Directory.Exists(sBuildFolder) Then
                Try
                    Directory.CreateDirectory(sBuildFolder)

                Catch ex As Exception
                    ' A folder that cannot be created is recorded by replacing CallStack.txt in
                    ' the Diagnostics folder, which CheckPublicFolder creates; the loop then goes
                    ' on to deeper folders.
                    IO.File.WriteAllText(SharedFolder() & "Diagnostics\CallStack.txt", ex.StackTrace)
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Deletes the files matching sPattern in the folder of sFile and in all its subfolders, then
    ''' removes the subfolders left empty. Returns the number of files deleted, or 0 if the folder
    ''' does not exist.
    ''' </summary>
    Public Shared Function EmptyFolder(ByVal sFile As String, ByVal sPattern As String) As Integer
        ' Only the folder part of sFile is used; its file name is ignored.
        Dim Count As Integer, myFolder As String, mySubFolder As String, myFile As String, myFolderList() As String, myFileList() As String
        ' Remove file name
        myFolder = Path.GetDirectoryName(sFile)

        ' Delete folder but not the file
        Count = 0
        ' An empty pattern means every file.
        If sPattern = "" Then sPattern = "*.*"
        If Not Directory.Exists(myFolder) Then Return 0

        myFolderList = Directory.GetDirectories(myFolder)
        If Not (myFolderList Is Nothing) Then
            For Each mySubFolder In myFolderList
                ' The dummy "a.txt" makes GetDirectoryName return the subfolder itself, so each
                ' level recurses the same way, deepest folders first, and their counts add to this
                ' one.
                Count += EmptyFolder(mySubFolder & "\a.txt", sPattern)
                ' The subfolder is deleted only when clearing it left it empty, since
                ' Directory.Delete without the recursive flag needs an empty folder; files that
                ' do not match sPattern keep it.
                If Directory.GetFileSystemEntries(mySubFolder).Length = 0 Then Directory.Delete(mySubFolder)
            Next
        End If

        ' Files of this folder are deleted only after all its subfolders are handled.
        myFileList = Directory.GetFiles(myFolder, sPattern)
        If Not (myFileList Is Nothing) Then
            For Each myFile In myFileList
                IO.File.Delete(myFile)
                Count += 1
            Next
        End If

        Return Count
    End Function
    ''' <summary>
    ''' A name containing "\" keeps its own folder; a bare or empty name goes to a numbered run
    ''' folder under Burst. For example "Sales", index 7 and "Acrobat File" give
    ''' Burst\Run_000007\Sales.pdf under the shared folder.
    ''' </summary>
    Public Shared Function BurstFileName(ByVal FileName As String, ByVal BurstIndex As Integer, ByVal BurstFormat As String) As String
        Dim File As String, Folder As String
        If FileName.IndexOf("\") >= 0 Then
            Folder = Path.GetDirectoryName(FileName) & "\"
            File = Path.GetFileName(FileName)
        Else
            ' The index is padded to six digits, so 42 gives Run_000042.
            Folder = AlraTroShared.SharedFolder & "Burst\Run_" & BurstIndex.ToString("000000") & "\"
            If FileName = "" Then
                File = "Export"
            Else
                File = FileName
            End If
        End If
        ' The extension always follows the format, replacing any extension the caller gave.
        File = AlraTroShared.CheckExtension(File, BurstFormat)
        ' Folder ends in "\", so BuildFolder creates every level of it, and the returned path's
        ' folder exists on return.
        AlraTroShared.BuildFolder(Folder)
        Return Folder & File
    End Function
    ' Ensure that there are no files in the Burst folders of PID/Schedule Name
    Public Shared Sub EmptyBurstFolder()
        ' Deletes the files of each direct subfolder of Burst, then the subfolder itself.
        Dim BurstFolders() As String, myBurstFolder As String, myBurstFiles() As String, myFile As String
        ' The Burst folder must exist, since it is listed before the Try.
        BurstFolders = Directory.GetDirectories(SharedFolder() & "Burst")

        Try
            For Each myBurstFolder In BurstFolders
                myBurstFiles = Directory.GetFiles(myBurstFolder, "*.*")
                If Not (myBurstFiles Is Nothing) Then
                    For Each myFile In myBurstFiles
                        IO.File.Delete(myFile)
                    Next
                End If
                ' This delete needs an empty folder, so a run folder holding a further folder
                ' throws; any error ends the loop, leaving the remaining folders, and is logged.
                Directory.Delete(myBurstFolder)
            Next
        Catch ex As Exception
            WriteEventError("Bursting", "Error when clearing bursting folder=" & SharedFolder() & "Burst")
        End Try
    End Sub
    ' Check that file extension matches the file format - fix the extension if not.
    Public Shared Function CheckExtension(ByVal FileName As String, ByVal FileFormat As String) As String
        ' Format names compare case-insensitively; ChangeExtension replaces an existing extension
        ' or adds one, so "Report.txt" as "Excel" becomes "Report.xls". Several formats share one
        ' extension.
        Select Case FileFormat.ToLower
            Case "acrobat file"
                Return Path.ChangeExtension(FileName, "pdf")
            Case "crystal report"
                Return Path.ChangeExtension(FileName, "rpt")
            Case "rptr locked crystal report"
                Return Path.ChangeExtension(FileName, "rptr")
            Case "excel", "excel record", "excel data only", "excel record retain position"
                Return Path.ChangeExtension(FileName, "xls")
            Case "excel workbook", "excel workbook retain position"
                Return Path.ChangeExtension(FileName, "xlsx")
            Case "rich text"
                Return Path.ChangeExtension(FileName, "rtf")
            Case "editable rich text"
                Return Path.ChangeExtension(FileName, "rtf")
            Case "text file"
                Return Path.ChangeExtension(FileName, "txt")
            Case "csv file"
                Return Path.ChangeExtension(FileName, "csv")
            Case "tab file"
                Return Path.ChangeExtension(FileName, "tab")
            Case "html document"
                Return Path.ChangeExtension(FileName, "html")
            Case "dhtml document"
                Return Path.ChangeExtension(FileName, "html")
            Case "ms word"
                Return Path.ChangeExtension(FileName, "doc")
            Case "xml"
                Return Path.ChangeExtension(FileName, "xml")
            Case Else
                ' An unknown format leaves the name unchanged.
                Return FileName
        End Select
    End Function
    ''' <summary>
    ''' Counts every file in the Remote folder, or 0 when it does not exist.
    ''' </summary>
    Public Shared Function ServerMsgCount() As Integer
        ' Check at least one server message has been accepted
        Dim RemoteFiles() As String, RemoteFolder As String

        RemoteFolder = AlraTroShared.RemoteFolder
        If Not Directory.Exists(RemoteFolder) Then Return 0
        RemoteFiles = Directory.GetFiles(RemoteFolder)
        ' UBound of an empty array is -1, so no files gives 0.
        Return UBound(RemoteFiles) + 1
    End Function
    ' Check there are messages to exit
    Public Shared Function SharedXMLCount() As Integer
        ' Counts only .xml files directly in the shared folder, or 0 when it is missing.
        Dim SharedFiles() As String
        If Not Directory.Exists(SharedFolder) Then Return 0
        SharedFiles = Directory.GetFiles(SharedFolder, "*.xml")
        Return UBound(SharedFiles) + 1
    End Function
    ''' <summary>
    ''' Returns the first unused name from Remote0000.xml to Remote9999.xml; the file is not created
    ''' here, so the caller must write it.
    ''' </summary>
    Public Shared Function NextRemoteFolder() As String
        Dim FileName As String


        ' The dummy file name makes BuildFolder create the Remote folder itself.
        If Not Directory.Exists(AlraTroShared.RemoteFolder) Then BuildFolder(AlraTroShared.RemoteFolder & "Remotexx.xml")
        ' Names are searched in order, so a gap left by a deleted file is reused before higher
        ' numbers.
        For Count As Integer = 0 To 9999
            FileName = AlraTroShared.RemoteFolder & "Remote" & Count.ToString("0000") & ".xml"
            If Not File.Exists(FileName) Then Return FileName
        Next

        ' When all 10000 names are taken, every caller gets this one fixed name.
        Return AlraTroShared.RemoteFolder & "RemoteLimitReached.xml"

    End Function
    ''' <summary>
    ''' Makes sure the folder tree used by the other methods exists; each path ends in a placeholder
    ''' file name that BuildFolder skips, so only the folders are created.
    ''' </summary>
    Public Shared Sub CheckPublicFolder()
        Dim PublicFolder As String

        PublicFolder = SharedFolder()

        Try
            ' Creates the shared folder itself, which its default location does not guarantee.
            BuildFolder(PublicFolder & "Schedule.xml")
            BuildFolder(PublicFolder & "Web\Platform.html")
            BuildFolder(PublicFolder & "Burst\Me.bst")
            BuildFolder(PublicFolder & "Remote\Command.xml")
            ' The Diagnostics folder receives BuildFolder's own failure record, so it comes before
            ' the output and data folders.
            BuildFolder(PublicFolder & "Diagnostics\CallStack.txt")
            BuildFolder(OutputFolder() & "myReport.pdf")
            BuildFolder(DataFolder() & "Me.xml")

        Catch ex As Exception
            ' BuildFolder handles creation errors itself, so this catches other failures, which
            ' are logged and not rethrown.
            WriteEventError("AlraTro Explorer", "ERROR in building Shared Folders: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
