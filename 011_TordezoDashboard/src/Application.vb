' Starts a dashboard program and runs it in one of three modes chosen by a startup XML document. A
' singleton builds itself on first access, initializes the framework, loads configuration from the
' folder given on the command line and creates the shared class factory and filter utils. Run then
' either checks licensing and shows the main form, or runs an unattended loop that exports
' matching charts as PNG files and writes an Info.xml index. In the unattended mode, a background
' thread watches the startup info file's folder. It drives the loop through an AutoResetEvent and
' the shared _stop and _cancelCurrentCommand flags, so a file change restarts work and five quiet
' minutes or an error end it.
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports RalleRix
Imports TordeZomon

Public Class Application
    Private Const InactivityTimeoutInMinutes = 5
    ''' <summary>
    ''' Filled only by Initialize, so ClassFactory and FilterUtils stay Nothing until Instance has
    ''' been read once.
    ''' </summary>
    Private Shared _classFactory As ClassFactory
    Private Shared _filterUtils As FilterUtils
    Private Shared _appSingleton As Application

    ''' <summary>
    ''' Each Set wakes the unattended loop's single WaitOne once and then resets. A Set made while a
    ''' command is still running stays pending, so the loop runs again at once.
    ''' </summary>
    Private _newCommandEvent As New AutoResetEvent(False)
    ''' <summary>
    ''' Written by the watcher thread when a command file is created or changed, cleared at the
    ''' start of each loop pass, and polled between indicators so a running export stops early.
    ''' </summary>
    Private _cancelCurrentCommand As Boolean
    ''' <summary>
    ''' Ends both the watcher loop and the command loop; set by the watcher on timeout or error, by
    ''' a Stop action, by the loop's Catch and by stopCommunicationFileWatcherThread.
    ''' </summary>
    Private _stop As Boolean = False
    Private _communicationDocument As MSXML2.IXMLDOMDocument2
    ''' <summary>
    ''' Directory part of the startup info path; it must be set before the watcher thread starts
    ''' because waitForFileChange reads it on every pass.
    ''' </summary>
    Private _strPathToWatch As String
    ''' <summary>
    ''' Holds the first exception from either thread; AutoGenerateLayout's Finally reports it
    ''' through message 744.
    ''' </summary>
    Private _exceptionForMessage744 As Exception

    Private _processingSystemManagerDrilldown As Boolean = False

    ''' <summary>
    ''' Created lazily: the first subclass of Application found in the calling assembly's types is
    ''' instantiated, or the base class if there is none, and Initialize runs exactly once on that
    ''' new object.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Application
        Get
            If _appSingleton Is Nothing Then
                ' The Application of the program asking, where it derives one from this class.
                Dim appType As Type = Array.Find(Reflection.Assembly.GetCallingAssembly.GetTypes, Function(t As Type) t.IsSubclassOf(GetType(Application)))
                _appSingleton = If(appType Is Nothing, New Application, CType(Activator.CreateInstance(appType), Application))
                _appSingleton.Initialize()
            End If
            Instance = _appSingleton
        End Get
    End Property

    Public Shared ReadOnly Property ClassFactory() As ClassFactory
        Get
            ClassFactory = _classFactory
        End Get
    End Property

    Friend Shared ReadOnly Property FilterUtils() As FilterUtils
        Get
            FilterUtils = _filterUtils
        End Get
    End Property

    ''' <summary>
    ''' Read from settings on every access, so a changed setting takes effect without restarting.
    ''' </summary>
    Friend Shared ReadOnly Property UseMultiThreads() As Boolean
        Get
            UseMultiThreads = Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardRunRefreshInNewThread)
        End Get
    End Property

    Friend Shared ReadOnly Property UseSeparateAppObject() As Boolean
        Get
            UseSeparateAppObject = Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasDashboardUseNewAppObjectForEachThread)
        End Get
    End Property

    ''' <summary>
    ''' Each failure throws with a bilingual message. A missing working directory is checked first,
    ''' then framework init, then configuration load, and the class factory is created only after
    ''' all of them succeed.
    ''' </summary>
    Private Sub Initialize()
        Windows.Forms.Application.EnableVisualStyles()
        Foundation.Instances.Application.Edition = Core.Editions.editionDashboard
        Dim strWD As String = AppFolder
        If strWD = "" Then
            Throw New Exception("No working directory specified. This application cannot be launched on its own. Please use the appropriate shortcut." & vbCrLf & vbCrLf & _
                                "Aucun répertoire de travail n'a été spécifié. Cette application ne peut être démarrée séparément.  Veuillez utiliser le raccourci approprié.")
        Else
            If (Foundation.Instances.Application.InitFramework) Then
                If Not (Foundation.Instances.Application.LoadConfig(strWD)) Then
                    Dim strError As String = Foundation.Instances.Resources.GetText(Lang.NotLoadConfigurationFile, "Common")
                    ' A resource text beginning with "*" is replaced by a fixed bilingual message
                    ' instead of being shown as is.
                    If strError.Substring(0, 1) = "*" Then
                        strError = "Could not load the configuration file. The file is missing or corrupted." & vbCrLf & vbCrLf & _
                                   "Impossible de charger le fichier de configuration. Le fichier est absent ou corrompu."
                    End If
                    Throw New Exception(strError)
                End If
            Else
                Throw New Exception("Cannot initialize framework, unexpected error occurred during initialization process." & vbCrLf & vbCrLf & _
                                    "Impossible d'initialiser le framework, une erreur inattendue est survenue durant le processus d'initialisation.")
            End If
        End If

        Foundation.Instances.Application.Icon = My.Resources.Icon

        ' CreateClassFactory is overridable, so a subclass can supply its own factory; the filter
        ' utils come from that factory and must be created after it.
        _classFactory = CreateClassFactory()
        _filterUtils = _classFactory.CreateFilterUtils()
    End Sub

    ''' <summary>
    ''' Select Case True takes the first matching case, and any action not listed does nothing
    ''' except toggle the wait cursor.
    ''' </summary>
    Public Sub Run()
        Dim Utils As CUtils = Foundation.Instances.Application.Utils.UtilsObject
        Dim startupAction As DashboardActionEnum
        Dim autoStartAction As AutoStartActionEnum
        Dim startupDocument As MSXML2.IXMLDOMDocument2 = Utils.GetStartupDocument(autoStartAction)

        startupAction = RetrieveStartupAction(startupDocument)
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Select Case True
            ' RetrieveStartupAction returns AutoConnect for a missing document, so this case
            ' covers both having no document and an explicit AutoConnect request.
            Case startupDocument Is Nothing, startupAction = DashboardActionEnum.daeAutoConnect
                If CheckLicense() Then
                    Dim vForm As Main = _classFactory.CreateMainForm()
                    vForm.StartupDocument = startupDocument
                    Windows.Forms.Application.Run(vForm)
                End If

            Case startupAction = DashboardActionEnum.daeShowChart
                If CheckLicense() Then
                    Dim vForm As Main = _classFactory.CreateMainForm()
                    With vForm
                        .StartupDocument = startupDocument
                        ' For a ShowChart request, the root element must carry both LayoutID and
                        ' ChartID attributes, since their text is read without a check.
                        .StartupLayoutID = startupDocument.documentElement.attributes.getNamedItem("LayoutID").text
                        .StartupChartID = startupDocument.documentElement.attributes.getNamedItem("ChartID").text
                        Windows.Forms.Application.Run(vForm)
                    End With
                End If

            ' The unattended mode only loads licenses, without CheckLicense's prompts or dialogs,
            ' and never opens the main form.
            Case startupAction = DashboardActionEnum.daeAutoGenerateLayout
                If Foundation.Instances.Application.LicensingHelper.LoadLicenses(False, False) Then _
                    AutoGenerateLayout(startupDocument)
        End Select
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rejoins every argument after the executable with single spaces, so an unquoted path split by
    ''' the shell comes back whole. For example, {"app.exe", "C:\My", "Data"} becomes "C:\My Data".
    ''' With no arguments the For runs zero times and the result is "", which Initialize rejects.
    ''' </summary>
    Protected Overridable ReadOnly Property AppFolder() As String
        Get
            Dim arrArgs As String() = Environment.GetCommandLineArgs()
            Dim sb As New Text.StringBuilder
            Dim i As Integer

            For i = 1 To UBound(arrArgs)
                If i = 1 Then
                    sb.Append(arrArgs(i))
                Else
                    sb.Append(" " & arrArgs(i))
                End If
            Next
            AppFolder = sb.ToString
        End Get
    End Property

    Public Property ProcessingSystemManagerDrilldown() As Boolean
        Get
            Return _processingSystemManagerDrilldown
        End Get
        Set(ByVal Value As Boolean)
            _processingSystemManagerDrilldown = Value
        End Set
    End Property


    Protected Overridable Function CreateClassFactory() As ClassFactory
        CreateClassFactory = New ClassFactory()
    End Function

    ''' <summary>
    ''' Takes the first root attribute named exactly "Action" and converts its value implicitly to
    ''' the enum. If the document has no such attribute, the function returns the enum's zero value.
    ''' </summary>
    Private Function RetrieveStartupAction(ByVal startupDocument As MSXML2.IXMLDOMDocument2) As DashboardActionEnum
        If startupDocument Is Nothing Then
            RetrieveStartupAction = DashboardActionEnum.daeAutoConnect
        Else
            For Each Attribute As MSXML2.IXMLDOMAttribute In startupDocument.documentElement.attributes
                If Attribute.name = "Action" Then
                    RetrieveStartupAction = Attribute.value
                    Exit For
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' The first loop re-reads IsFullyLicensed on every pass, so a successful activation loops back
    ''' to check again; declining the prompt or a failed activation ends it. The second loop repeats
    ''' message 139 until dashboard licensing passes. If ShowLicenses returns False, Exit Function
    ''' leaves the result at its default False.
    ''' </summary>
    Private Function CheckLicense() As Boolean
        Dim blnLicensingError As Boolean
        Dim blnAppLicensed As Boolean = Foundation.Instances.Application.LicensingHelper.LoadLicenses(False, False)
        Do
            blnAppLicensed = Foundation.Instances.Application.Licensing.IsFullyLicensed(Foundation.Instances.Application.ProductGUID)
            If Not blnAppLicensed Then
                If MessageBox.Show(Foundation.Instances.Resources.GetText(138, "Common"), _
                                   Foundation.Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If Not Foundation.Instances.Application.LicensingHelper.ActivateProduct("") Then
                        blnLicensingError = True
                    End If
                Else
                    blnLicensingError = True
                End If
            End If
        Loop Until blnAppLicensed Or blnLicensingError
        If blnAppLicensed Then
            Const kCommonMACIsMissing As Integer = 139
            While Not Foundation.Instances.Application.LicensingHelper.IsDashboardLicensed
                Windows.Forms.MessageBox.Show(Foundation.Instances.Resources.GetText(kCommonMACIsMissing, "Common"), Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                If Not Foundation.Instances.Application.ShowLicenses Then _
                    Exit Function
            End While
        End If
        CheckLicense = blnAppLicensed
    End Function

    ''' <summary>
    ''' Uses a fresh watcher on _strPathToWatch for each call and sets no filter. It blocks for up
    ''' to 300000 ms for any change to a file directly in that folder, and TimedOut is set when
    ''' nothing changed.
    ''' </summary>
    Private Function waitForFileChange() As Global.System.IO.WaitForChangedResult
        Using fileWatcher As New FileSystemWatcher()
            fileWatcher.Path = _strPathToWatch
            fileWatcher.EnableRaisingEvents = False
            fileWatcher.IncludeSubdirectories = False
            Dim changeResult As Global.System.IO.WaitForChangedResult = fileWatcher.WaitForChanged(IO.WatcherChangeTypes.All, 300000) '300 secs
            Return changeResult
        End Using
    End Function

    ''' <summary>
    ''' Runs on its own thread for the whole unattended session. Created and Changed events start a
    ''' new command, while Deleted and Renamed only restart the wait.
    ''' </summary>
    Private Sub communicationFileWatcherThreadProc()
        Dim changeResult As Global.System.IO.WaitForChangedResult
        Try
            While Not _stop
                changeResult = waitForFileChange()
                ' Checked right after the wait so that the file touched by
                ' stopCommunicationFileWatcherThread ends the thread instead of being treated as a
                ' command.
                If _stop Then Exit While
                ' Five minutes without any change ends the session; the Set wakes the command loop
                ' so it can see _stop.
                If changeResult.TimedOut Then
                    _stop = True
                    _newCommandEvent.Set()
                Else
                    If changeResult.ChangeType = IO.WatcherChangeTypes.Created OrElse _
                       changeResult.ChangeType = IO.WatcherChangeTypes.Changed Then
                        ' Set before the event so that an export already running stops at its next
                        ' indicator and the loop rereads the new command.
                        _cancelCurrentCommand = True
                        If changeResult.ChangeType = IO.WatcherChangeTypes.Created Then
                            'when the file is deleted and created, we get two events back-to-back
                            'we want to wait till the second event occurs before reading the file.
                            Thread.Sleep(30)
                        End If
                        _newCommandEvent.Set()
                    End If
                End If
            End While
        Catch ex As Exception
            ' On any watcher failure the command loop is woken and stopped, and the exception is
            ' kept for message 744.
            _stop = True
            _newCommandEvent.Set()
            _exceptionForMessage744 = ex
        End Try
    End Sub

    ''' <summary>
    ''' Processes command documents until a Stop action, a watcher timeout or an error. The
    ''' database, watcher thread and error message are all handled in the Finally.
    ''' </summary>
    Private Sub AutoGenerateLayout(ByVal startupDocument As MSXML2.IXMLDOMDocument2)
        With Foundation.Instances.Application
            _strPathToWatch = .AppObject.StartupInfo
            ' The StartupInfo path must contain a backslash; everything before the last one is the
            ' folder that gets watched.
            _strPathToWatch = _strPathToWatch.Substring(0, _strPathToWatch.LastIndexOf("\"))
            _stop = False
            ' The thread starts before AutoConnect, so both the early exit and the Finally have to
            ' stop it.
            Dim communicationFileWatcherThread As New Threading.Thread(AddressOf communicationFileWatcherThreadProc)
            communicationFileWatcherThread.Name = "commFileWatcherThread"
            communicationFileWatcherThread.Start()

            'Don't open the database asynchronously when running a layout automatically
            Try
                ' The Exit Sub still runs the Finally, which stops the watcher again and closes
                ' the database.
                If Not .Database.DatabaseObject.AutoConnect(startupDocument) Then
                    .ShowMessage(Foundation.Instances.Resources.GetText(745, "Common"))
                    stopCommunicationFileWatcherThread(communicationFileWatcherThread)
                    Exit Sub
                End If

                ' One Layout object is reused for all commands. prevLayoutID remembers the last
                ' layout that loaded successfully so a repeated ID skips the reload.
                Dim layout As New Layout
                Dim prevLayoutID As String = ""
                While True
                    If _stop Then Exit While
                    _cancelCurrentCommand = False
                    Dim autoStartAction As AutoStartActionEnum = Nothing
                    _communicationDocument = .AppObject.Utils.GetStartupDocument(autoStartAction)
                    ' The document passed in is used only on a pass where GetStartupDocument
                    ' returns nothing, and it is then cleared so it is never processed twice.
                    If _communicationDocument Is Nothing AndAlso Not startupDocument Is Nothing Then
                        _communicationDocument = startupDocument
                        startupDocument = Nothing
                    End If
                    If Not _communicationDocument Is Nothing Then
                        Dim blnRefreshOK As Boolean
                        Dim blnLoadNewLayout As Boolean
                        Dim strTagValue, strTagName As String
                        strTagName = ""
                        strTagValue = ""
                        Dim intImageWidth As Integer = 640
                        Dim intImageHeight As Integer = 480
                        Dim strDestinationFolder As String = ""
                        Dim strFileName As String = ""
                        Dim xmlInfoDocument As New Xml.XmlDocument
                        ' ImageWidth and ImageHeight default to 640 and 480 when absent; a
                        ' non-numeric value throws, which ends the session with message 744.
                        For Each Attribute As MSXML2.IXMLDOMAttribute In _communicationDocument.documentElement.attributes
                            Select Case Attribute.name
                                Case "Action"
                                    Dim action As DashboardActionEnum = Attribute.value
                                    If action = DashboardActionEnum.daeStop Then
                                        _stop = True
                                        Exit For
                                    End If
                                Case "LayoutID"
                                    'layout path substring
                                    blnLoadNewLayout = (prevLayoutID <> Attribute.text)
                                    prevLayoutID = Attribute.text
                                Case "ImageWidth"
                                    intImageWidth = CType(Attribute.value, Integer)
                                Case "ImageHeight"
                                    intImageHeight = CType(Attribute.value, Integer)
                                Case "DestinationFolder"
                                    strDestinationFolder = Attribute.text
                                Case "TagName"
                                    strTagName = Attribute.text
                                Case "TagValue"
                                    strTagValue = Attribute.text
                            End Select
                        Next

                        If _stop Then
                            Exit While
                        End If

                        ' If a load or check fails, prevLayoutID is cleared, so the next command
                        ' with the same ID tries the load again rather than reusing the layout.
                        If prevLayoutID <> "" Then
                            If blnLoadNewLayout Then
                                If layout.Load(prevLayoutID, True, False) AndAlso LayoutPermissionsOk(layout) AndAlso LayoutOwnerOK(layout) Then
                                    blnRefreshOK = True
                                Else
                                    blnRefreshOK = False
                                    prevLayoutID = ""
                                End If
                            Else
                                blnRefreshOK = True
                            End If

                            If blnRefreshOK Then
                                Dim objUtils As New LormeVio.CUtils
                                ' strDestinationFolder is joined directly to file names, so it
                                ' must end with a path separator. For example, "C:\out\" and chart
                                ' 3 give "C:\out\3.png".
                                objUtils.CreateFolder(strDestinationFolder)
                                xmlInfoDocument.AppendChild(xmlInfoDocument.CreateElement("Layout"))
                                xmlInfoDocument.DocumentElement.SetAttribute("LayoutID", prevLayoutID)
                                xmlInfoDocument.DocumentElement.SetAttribute("TagValue", strTagValue)
                                ' Only charts that pass the tag filter and refresh successfully
                                ' are numbered, from 1, in panel and indicator order. If the first
                                ' chart fails to refresh and the second succeeds, the second is
                                ' saved as 1.png.
                                Dim intChartNbr As Integer = 0
                                For Each Panel As Panel In layout.Panels
                                    For Each vIndicator As IIndicator In Panel.Indicators
                                        ' Checked before each indicator; the check after the inner
                                        ' loop carries the exit out to the panel loop as well.
                                        If _cancelCurrentCommand Then
                                            Exit For
                                        ElseIf vIndicator.Type <> IndicatorType.Chart Then
                                            Continue For
                                        End If
                                        Dim vChart As Chart = CType(vIndicator, Chart)
                                        Dim blnTagOK As Boolean
                                        ' The tag filter applies only when both TagName and
                                        ' TagValue are given; the chart tag value is then compared
                                        ' case-insensitively using the invariant culture.
                                        If strTagName = "" Or strTagValue = "" Then
                                            blnTagOK = True
                                        Else
                                            blnTagOK = String.Compare(.Utils.ExtractTagValue(vChart.Tag, strTagName), strTagValue, True, System.Globalization.CultureInfo.InvariantCulture) = 0

                                        End If
                                        If blnTagOK Then
                                            If vChart.RefreshData Then
                                                Dim xmlChartElement As Xml.XmlElement
                                                intChartNbr += 1
                                                vChart.Control.Width = intImageWidth
                                                vChart.Control.Height = intImageHeight
                                                strFileName = strDestinationFolder & intChartNbr & ".png"
                                                vChart.Export(strFileName)
                                                xmlChartElement = xmlInfoDocument.CreateElement("Chart")
                                                xmlChartElement.SetAttribute("FileName", strFileName)
                                                ' The title's text for the current language is taken
                                                ' from its XML and then run through dynamic-string
                                                ' parsing before it is stored.
                                                xmlChartElement.SetAttribute("Title", .Utils.ParseDynamicString(.Languages.GetLangFromXML(vChart.Title, Nothing), StringFormatEnum.sfDefault))
                                                xmlChartElement.SetAttribute("ID", vChart.ID)
                                                xmlInfoDocument.DocumentElement.AppendChild(xmlChartElement)
                                            End If
                                        End If
                                    Next
                                    If _cancelCurrentCommand Then
                                        Exit For
                                    End If
                                Next

                                ' A cancelled export leaves the previous Info.xml in place.
                                ' Otherwise the index is saved to InfoTemp.xml, the old Info.xml
                                ' is deleted (File.Move fails if the target exists) and the temp
                                ' file is renamed, so Info.xml is never a partly written file.
                                If Not _cancelCurrentCommand Then
                                    xmlInfoDocument.Save(strDestinationFolder & "InfoTemp.xml")
                                    File.Delete(strDestinationFolder & "Info.xml")
                                    File.Move(strDestinationFolder & "InfoTemp.xml", strDestinationFolder & "Info.xml")
                                End If
                            End If
                        End If
                    End If
                    ' Blocks until the watcher signals a change, a timeout or an error; the loop
                    ' then checks _stop before reading the next command.
                    _newCommandEvent.WaitOne()
                End While
            Catch ex As Exception
                ' An exception raised after a stop was already requested is not recorded, so the
                ' first error is the one reported.
                If Not _stop Then
                    _stop = True
                    _newCommandEvent.Set()
                    _exceptionForMessage744 = ex
                End If
            Finally
                ' Each cleanup step has its own Try so a failure in one does not skip the rest.
                ' The watcher is stopped first, then the database is closed, then message 744 is
                ' shown with {1} replaced by the exception's message.
                Try
                    stopCommunicationFileWatcherThread(communicationFileWatcherThread)
                Catch
                End Try

                Try
                    'Close database before exiting.
                    .Database.DatabaseObject.CloseDatabase()
                Catch

                End Try

                Try
                    If Not _exceptionForMessage744 Is Nothing Then
                        .ShowMessage(Foundation.Instances.Resources.GetText(744, "Common").Replace("{1}", _exceptionForMessage744.Message))
                    End If
                Catch

                End Try
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Waits 100 ms for the watcher to end by itself. If it is still blocked, the method sets _stop
    ''' and creates and deletes the startup info file in the watched folder so WaitForChanged
    ''' returns. It then allows 5 seconds more before aborting the thread.
    ''' </summary>
    Private Sub stopCommunicationFileWatcherThread(ByVal communicationFileWatcherThread As Global.System.Threading.Thread)
        communicationFileWatcherThread.Join(100)
        If communicationFileWatcherThread.IsAlive Then
            _stop = True
            File.CreateText(Foundation.Instances.Application.AppObject.StartupInfo).Close()
            File.Delete(Foundation.Instances.Application.AppObject.StartupInfo)
            If Not communicationFileWatcherThread.Join(5000) Then
                communicationFileWatcherThread.Abort()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Asks the security layer whether the current user has the view permission on this layout's
    ''' ID, passing an empty string as the third argument.
    ''' </summary>
    Private Function LayoutPermissionsOk(ByVal layout As Layout) As Boolean
        LayoutPermissionsOk = _
            Foundation.Instances.Application.Security.CheckDashboardLayoutAccessByID(layout.ID, Foundation.Instances.Application.Utils.GetPermissionViewGUID, "")
    End Function

    ''' <summary>
    ''' A layout with an empty owner passes; otherwise the owner must match the current user name,
    ''' ignoring case under the invariant culture.
    ''' </summary>
    Private Function LayoutOwnerOK(ByVal layout As Layout) As Boolean
        LayoutOwnerOK = layout.Owner = "" OrElse String.Compare(layout.Owner, Foundation.Instances.Application.Security.CurrentUser.UserName, True, System.Globalization.CultureInfo.InvariantCulture) = 0
    End Function
End Class
