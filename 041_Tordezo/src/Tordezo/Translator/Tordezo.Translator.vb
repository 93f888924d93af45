Option Explicit On 
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Collections.ObjectModel

Imports Tordezo.Foundation
Imports Tordezo.Foundation.Instances
Imports Tordezo.Common.Components
Imports Tordezo.Core
Imports Tordezo.Translator.Utils
Imports Tordezo.Foundation.Security

Namespace Tordezo.Translator

Public NotInheritable Class Starter
    REM -------------------------------------------------------------------------
    REM
    REM Application Entry Point.
    REM
    REM -------------------------------------------------------------------------
    <STAThread()> _
    Public Shared Sub Main()
        REM -----------------------------------------------------------------------
        REM Helps Windows run visual styles.
        REM -----------------------------------------------------------------------
        If Win32Helper.AppUniqueInstance = False Then Exit Sub
        ' Visual styles and the text-rendering default are set before the progress window or any
        ' other form is created, because SetCompatibleTextRenderingDefault throws once a window
        ' exists.
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)

        Dim caption As String
        ' The value is whatever follows "-displayCulture:" on the command line, or empty when no
        ' such argument is given.
        Dim initialCulture As String = Program.GetInitialDisplayCulture()
        REM -----------------------------------------------------------------------
        REM Sets the default labels for the UI tasks that are called when
        REM initializing the program and framework.
        REM -----------------------------------------------------------------------
        If initialCulture.ToLower() = "000c" Then
            ' Only "000c", compared case-insensitively, selects French. Any other value, including
            ' empty, selects English.
            TaskRunner.SetDefaultTexts_French()
            caption = "Traducteur Tordezo"
            StatusAgent.DisplayTextInEnglish = False
        Else
            TaskRunner.SetDefaultTexts_English()
            caption = "Tordezo Translator"
            StatusAgent.DisplayTextInEnglish = True
        End If
        REM -----------------------------------------------------------------------
        REM Initializes the framework and the program.
        REM -----------------------------------------------------------------------
        TaskRunner.ExecuteWithProgressBar( _
            New LoadFrameworkTask(), _
            TaskRunMode.Default, _
            StatusUIDisplayMode.Progressbar, _
            True, _
            caption)

        REM -----------------------------------------------------------------------
        REM Sets the default labels for the UI tasks that execute after the 
        REM framework was successfully loaded.
        REM -----------------------------------------------------------------------
        TaskRunner.SetDefaultTexts(Lang.GetText(Lang.MessageProcess), _
                                   Lang.GetText(Lang.MessageDone), _
                                   Lang.GetText(Lang.MessagePleaseWait))

        REM -----------------------------------------------------------------------
        REM Sets additional options for the default progressbar form.
        REM -----------------------------------------------------------------------
        TaskRunnerProgressForm.SetDefaultTexts(Lang.GetText(2), _
                                               Lang.GetText(1271))

        REM -----------------------------------------------------------------------
        REM Runs the program.
        REM -----------------------------------------------------------------------
        Dim prg As Program = Program.Instance
        ' Instance was already built during the loading task, so this returns the cached object.
        ' When Initialize failed it has already shown its own message for exceptions, so the
        ' program just ends.
        If prg Is Nothing OrElse Not Program.IsInitialized Then Exit Sub
        prg.Run()
    End Sub

    REM -------------------------------------------------------------------------
    REM
    REM Loads the translator.
    REM
    REM -------------------------------------------------------------------------
    Private Shared Sub LoadFramework()
        ' Reading Instance is what loads the program. The first access creates the Program and
        ' runs Initialize, which ticks the progress bar. The value itself is not used.
        Dim prg As Program = Program.Instance
    End Sub

    ''' <summary>
    ''' Runs Starter.LoadFramework inside the progress-bar task runner. It yields no result, no
    ''' sub-tasks and an empty name.
    ''' </summary>
    Private Class LoadFrameworkTask
        Implements IProgressBarTickerTask, IProgressBarTicker
        REM -------------------------------------------------------------------------
        REM
        REM Give an estimated number of ticks. Not enough to achieve a smooth
        REM progress, but will give the user an idea of the progress.
        REM
        REM -------------------------------------------------------------------------
        Private Sub GetTickCount(ByVal SPBTC As Tordezo.Common.Components.SingleProgressBarTickContext) Implements Tordezo.Common.Components.IProgressBarTicker.GetTickCount
            ' Four ticks under TickerID match the four TickSingleProgressBar calls in Initialize.
            ' Adding or removing a tick there needs this count changed too.
            SPBTC.AddTicks(Program.TickerID, 4, 2500)
        End Sub

        REM -------------------------------------------------------------------------
        REM
        REM Launch the loading. The progress will be displayed to the end user
        REM in the progress bar window.
        REM
        REM -------------------------------------------------------------------------
        Private Sub Execute(ByVal subTask As Object) Implements Tordezo.Common.Components.ITask.Execute
            Starter.LoadFramework()
        End Sub

        Private Function GetResult() As Object Implements Tordezo.Common.Components.ITask.GetResult
            Return Nothing
        End Function

        Private Function GetSubTasks() As Object() Implements Tordezo.Common.Components.ITask.GetSubTasks
            Return Nothing
        End Function

        Private ReadOnly Property Name() As String Implements Tordezo.Common.Components.ITask.Name
            Get
                Return String.Empty
            End Get
        End Property
    End Class
End Class

REM -----------------------------------------------------------------------------
REM
REM Program. 
REM
REM -----------------------------------------------------------------------------
Friend NotInheritable Class Program
    Inherits Translatable

    ''' <summary>
    ''' Creation, Initialize and listener registration happen once, on first access. A failed
    ''' Initialize is not retried: later reads return the same instance with IsInitialized still
    ''' False.
    ''' </summary>
    Friend Shared ReadOnly Property Instance() As Program
        Get
            If _program Is Nothing Then
                _program = New Program()
                _isInitialized = _program.Initialize()
                TranslationEventWatcher.RegisterListener(_program)
            End If
            Return _program
        End Get
    End Property

    Friend Shared ReadOnly Property IsInitialized() As Boolean
        Get
            Return _isInitialized
        End Get
    End Property

    REM -------------------------------------------------------------------------
    REM
    REM Presents the welcome dialog, followed by the program's main window. This
    REM sequence can repeat, if the user change the user interface language.
    REM 
    REM -------------------------------------------------------------------------
    Friend Sub Run()
        ' Each queued form gets its own message loop. Forms enqueued through ShowMain while one is
        ' open are shown after it closes. With an empty queue the loop does not run.
        Try
            ShowWelcome()
            Dim frm As Form = NextAppForm()
            Do While Not frm Is Nothing
                System.Windows.Forms.Application.Run(frm)
                ' A form is disposed as soon as its loop ends, before the next form is taken from
                ' the queue.
                frm.Dispose()
                frm = NextAppForm()
            Loop
        Catch ex As Exception
            System.Console.WriteLine(ex.StackTrace)
            Tordezo.Foundation.Instances.Application.ShowMessage(ex.Message, _
                                                                 Tordezo.Foundation.Instances.Application.Title, _
                                                                 MessageBoxButtons.OK, _
                                                                 MessageBoxIcon.Warning, _
                                                                 MessageBoxDefaultButton.Button1)
        Finally
            ' Cleanup runs whether the forms closed normally or an exception was shown. The
            ' listener registered in Instance is removed, and the cultures fetched in ShowWelcome
            ' are cleared.
            TranslationEventWatcher.UnregisterListener(Me)
            Culture.ClearCopyableCultures()
            System.GC.Collect()
            Tordezo.Foundation.Instances.Application.Dispose()
        End Try
    End Sub

    REM -------------------------------------------------------------------------
    REM
    REM The _appForms collection contains all forms to be displayed after
    REM initializing the program. For every form type, for example the welcome
    REM form or the main form, there can be more than one session, because the
    REM user can change the User Interface language after viewing a dialog or
    REM window. In those cases, the program will re-show the form, and the
    REM forms are enqueued in this collection.
    REM
    REM NextAppForm helps walk through the form collection.
    REM
    REM -------------------------------------------------------------------------
    Private Function NextAppForm() As Form
        If _appForms.Count > 0 Then
            Dim form As Form = CType(_appForms.Dequeue, Form)
            ' Reading Handle creates the window handle here, before Application.Run starts the
            ' form's message loop.
            Tordezo.Foundation.Instances.Application.MainFormhWnd = form.Handle.ToInt32()
            Return form
        Else
            Return Nothing
        End If
    End Function
    Private _appForms As New Queue(Of Form)

    Private _isDevelopper As Boolean = False
    Private Shared _isInitialized As Boolean = False
    Private Shared _program As Program = Nothing

    REM -------------------------------------------------------------------------
    REM
    REM We allow the addition of a display culture parameter. These methods
    REM will strip it, if necessary.
    REM
    REM -------------------------------------------------------------------------
    REM -------------------------------------------------------------------------
    REM
    REM Returns a work folder.
    REM
    REM -------------------------------------------------------------------------
    Private ReadOnly Property AppFolder() As String
        Get
            ' Joins every argument after the executable name with single spaces and drops any that
            ' start with "-displayCulture:". This rebuilds a path that was split on spaces. For
            ' example, "My", "Folder", "-displayCulture:x" gives "My Folder". With no other
            ' arguments the result is empty.
            Dim cmdLine() As String = System.Environment.GetCommandLineArgs()
            Dim builder As New System.Text.StringBuilder()
            Dim i As Integer
            For i = 1 To cmdLine.GetLength(0) - 1
                ' StartsWith is case-sensitive, so "-DisplayCulture:" would be kept as part of the
                ' folder.
                If cmdLine(i).StartsWith(DisplayCultureToken) Then Continue For
                If builder.Length = 0 Then
                    builder.Append(cmdLine(i))
                Else
                    builder.Append(" " + cmdLine(i))
                End If
            Next
            Return builder.ToString()
        End Get
    End Property
    Private Const DisplayCultureToken As String = "-displayCulture:"

    Private Sub InitializeProgram()
        Dim autoAction As RalleRix.AutoStartActionEnum = RalleRix.AutoStartActionEnum.asaNone REM No auto start

        REM Load and execute the startup document
        Dim documentInfo As MSXML2.IXMLDOMDocument2 = Tordezo.Foundation.Instances.Application.AppObject.Utils.GetStartupDocument(autoAction)
        If Not documentInfo Is Nothing Then
            Try
                REM Run the actions specified in the startup document
                Tordezo.Foundation.Instances.Application.AppObject.Database.AutoConnect(documentInfo)
            Finally
                ' The COM reference is released in Finally so it is freed even when AutoConnect
                ' throws.
                Marshal.ReleaseComObject(documentInfo)
            End Try
        End If
    End Sub

    Public Const TickerID As String = "load-translator"
    
    REM -----------------------------------------------------------------------
    REM
    REM Initializes the program.
    REM
    REM -----------------------------------------------------------------------
    Private Function Initialize() As Boolean
        ' Steps run in a fixed order: framework, configuration from the working folder, licences,
        ' startup document. Each step is followed by one progress tick, four in all. Any exception
        ' is shown as a warning and yields False. InitFramework returning False yields False with
        ' no message here.
        Try
            Dim app As Tordezo.Core.Application = Tordezo.Foundation.Instances.Application
            REM -----------------------------------------------------------------
            REM Sets the application edition.
            REM -----------------------------------------------------------------
            app.Edition = Tordezo.Core.Editions.Translator
            REM -----------------------------------------------------------------
            REM Gets the application path.
            REM -----------------------------------------------------------------
            Dim path As String
            path = AppFolder
            ' The working folder is checked before the framework starts, so nothing is loaded
            ' without it. The message is fixed in both languages because no translated texts are
            ' loaded yet.
            If String.IsNullOrEmpty(path) Then
                Throw New System.Exception("No working directory specified. This application cannot be launched on its own. Please use the appropriate shortcut. " + System.Environment.NewLine + System.Environment.NewLine + "Aucun répertoire de travail n'a été spécifié. Cette application ne peut être démarrée séparément. Veuillez utiliser le raccourci approprié.")
            End If
            REM -----------------------------------------------------------------
            REM
            REM Initializes the framework.
            REM
            REM -----------------------------------------------------------------
            If Not app.InitFramework() Then Return False
            StatusAgent.TickSingleProgressBar(TickerID)

            REM -----------------------------------------------------------------
            REM
            REM Loads specific configuration.
            REM
            REM -----------------------------------------------------------------
            If Not app.LoadConfig(path) Then
                Throw New System.Exception("Could not load the configuration file. The file is missing or corrupted." + System.Environment.NewLine + System.Environment.NewLine + "Impossible de charger le fichier de configuration. Le fichier est absent ou corrompu.")
            End If
            StatusAgent.TickSingleProgressBar(TickerID)

            REM -----------------------------------------------------------------
            REM Initializes the licenses.
            REM -----------------------------------------------------------------
            InitializedLicenses()
            StatusAgent.TickSingleProgressBar(TickerID)

            REM -----------------------------------------------------------------
            REM Initializes the program
            REM -----------------------------------------------------------------
            InitializeProgram()

            StatusAgent.TickSingleProgressBar(TickerID)
            REM -----------------------------------------------------------------
            REM All initialized.
            REM -----------------------------------------------------------------
            Return True

        Catch ex As Exception
            Tordezo.Foundation.Instances.Application.ShowMessage(ex.Message, _
                                                                 Tordezo.Foundation.Instances.Application.Title, _
                                                                 MessageBoxButtons.OK, _
                                                                 MessageBoxIcon.Warning, _
                                                                 MessageBoxDefaultButton.Button1)
        End Try

        Return False
    End Function

    Private Sub InitializedLicenses()
        REM Scan devel licenses
        _isDevelopper = LicensingHelper.CheckLicenses(False)
    End Sub

    Friend ReadOnly Property IsDevelopper() As Boolean
        Get
            Return _isDevelopper
        End Get
    End Property

    Private Function JoinArguments(ByVal Arguments As ReadOnlyCollection(Of String)) As String
        Dim args() As String = Nothing
        ' With an empty collection, ReDim to -1 gives a zero-length array and the result is an
        ' empty string.
        ReDim args(Arguments.Count - 1)
        Arguments.CopyTo(args, 0)
        Return String.Join(" ", args)
    End Function

    REM -------------------------------------------------------------------------
    REM
    REM Show a form after initializing translation resources
    REM
    REM -------------------------------------------------------------------------
    Friend Sub ShowMain(ByVal resource As Tordezo.Extensibility.Languages.LanguageInterface)
        ' Enqueued only; the form is shown by Run once the current form's message loop ends.
        _appForms.Enqueue(New TranslatorMain(resource))
    End Sub

    Friend Sub ShowMain(ByVal addon As Tordezo.Extensibility.Languages.Addon, ByVal filename As String)
        _appForms.Enqueue(New TranslatorMain(addon, filename))
    End Sub

    Friend Sub ShowWelcome()
        ' Pairs with ClearCopyableCultures in Run's Finally block.
        Culture.GetCopyableCultures()
        Welcome.Display()
    End Sub

    Public Sub RefreshLanguage(ByVal onLanguageChange As Boolean)
    End Sub

    ''' <summary>
    ''' Scans every argument, including the executable path, and returns the rest of the first
    ''' match. "-displayCulture:" with nothing after it returns empty, the same as no argument.
    ''' </summary>
    Public Shared Function GetInitialDisplayCulture() As String
        Dim cmdLine() As String = System.Environment.GetCommandLineArgs()
        Dim i As Integer
        For i = 0 To cmdLine.Length - 1
            If cmdLine(i) Is Nothing OrElse Not cmdLine(i).StartsWith(DisplayCultureToken) Then Continue For
            Return cmdLine(i).Substring(DisplayCultureToken.Length)
        Next
        Return String.Empty
    End Function
End Class

End Namespace
