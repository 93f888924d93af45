Imports System.Threading
Imports System.Windows.Forms
Imports RalleRix

Namespace Foundation
''' <summary>
''' Shared gateway to the host framework. Every host-backed member reads _appObject.Application on
''' each access, so nothing from the host is cached in this class.
''' </summary>
Public Class Application
    ''' <summary>
    ''' Built by the type initializer the first time any shared member is touched. If this
    ''' construction throws, the runtime raises TypeInitializationException, and every later use of
    ''' this class fails the same way.
    ''' </summary>
    Private Shared _appObject As CAppObject = New CAppObjectClass
    ''' <summary>
    ''' Database and Utils are local instances owned by this class, not objects taken from the host.
    ''' </summary>
    Private Shared _database As New Database
    Private Shared _utils As New Utils

    ''
    ' Provides access to the singleton CApplication object.
    ''
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property AppObject() As RalleRix.CApplication
        Get
            Return _appObject.Application
        End Get
    End Property


    ''
    ' Defines the main form in order to be able to bring it to the foreground
    ' whenever needed.
    ''
    Public Shared Property MainFormhWnd() As Integer
        Get
            Return _appObject.Application.MainFormHwnd
        End Get
        Set(ByVal Value As Integer)
            _appObject.Application.MainFormHwnd = Value
        End Set
    End Property

    ''' <summary>
    ''' The handler of the framework's errors and messages, for a program without a window.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Shared Property EventHandler() As IEventHandler
        Get
            Return _appObject.Application.get_EventHandler()
        End Get
        Set(ByVal Value As IEventHandler)
            _appObject.Application.set_EventHandler(Value)
        End Set
    End Property

    Public Shared Property Edition() As Editions
        Get
            ' The host value is cast to the local Editions enum, so both must use the same
            ' numbers. CType does not range-check enums, so an unknown value passes through
            ' unchanged.
            Return CType(_appObject.Application.Edition, Tordezo.Foundation.Editions)
        End Get
        Set(ByVal Value As Editions)
            _appObject.Application.Edition = Value
        End Set
    End Property

    '___________________________________________________________________________
    ' PROPERTY: Title As String
    '___________________________________________________________________________
    Public Shared ReadOnly Property Title() As String
        Get
            Return _appObject.Application.Title
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: SystemManagerTitle As String
    '___________________________________________________________________________
    Public Shared ReadOnly Property SystemManagerTitle() As String
        Get
            Return _appObject.Application.SystemManagerTitle
        End Get
    End Property

    Public Shared ReadOnly Property ApplicationName() As String
        Get
            Return _appObject.Application.ApplicationName
        End Get
    End Property
    '___________________________________________________________________________
    ' PROPERTY: Path As String
    '___________________________________________________________________________
    Public Shared ReadOnly Property Path() As String
        Get
            Return _appObject.Application.Path
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: DataPath As String
    '
    ' <description>
    ' The DataPath is the location in Common Application Data where all common
    ' application data should be stored.
    ' </description>
    '___________________________________________________________________________
    Public Shared ReadOnly Property DataPath(Optional ByVal includeKeyPath As Boolean = False, Optional ByVal allUsers As Boolean = True) As String
        Get
            ' By default the key path is left out and the all-users location is returned.
            Return _appObject.Application.DataPath(includeKeyPath, allUsers)
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: DebugLevel As Integer
    '
    ' <description>
    ' Tells if the Foundation has been set to the debug mode level. The value
    ' is read from the RalleRix.DebugLevel value in the local machine
    ' registry hive.
    ' </description>
    '___________________________________________________________________________
    Public Shared ReadOnly Property DebugLevel() As Integer
        Get
            ' CInt converts whatever type the host returns, and a value outside the Integer range
            ' throws OverflowException.
            Return CInt(_appObject.Application.DebugLevel)
        End Get
    End Property


    ''' <summary>
    ''' Held only in this class and never handed to the host. It stays Nothing until some caller
    ''' assigns it.
    ''' </summary>
    Public Shared Property Icon() As System.Drawing.Icon
        Get
            Return _icon
        End Get
        Set(ByVal Value As System.Drawing.Icon)
            _icon = Value
        End Set
    End Property
    Private Shared _icon As System.Drawing.Icon
    '___________________________________________________________________________
    ' PROPERTY: Registry As CRegistry
    '
    ' <description>
    ' Provides access to the CRegistry object used to maintain communications
    ' with the registry. Only one instance should be used for the entire
    ' plugin. The instance is accessible in the Application object.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Registry() As DynaRegistry.CRegistry
        Get
            Return _appObject.Application.Registry
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: Languages As CLanguages
    '
    ' <description>
    ' Provides access to the CLanguages object for localization. Only one
    ' instance should be used for the entire plugin. The instance is
    ' accessible in the Application object. Everytime the application starts,
    ' the language selected by the user is parsed from the registry to display
    ' the appropriate text in strings.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Languages() As CLanguages
        Get
            Return _appObject.Application.Languages
        End Get
    End Property

    Public Shared ReadOnly Property Database() As Database
        Get
            Return _database
        End Get
    End Property

    Public Shared ReadOnly Property Utils() As Utils
        Get
            Return _utils
        End Get
    End Property


    '___________________________________________________________________________
    ' PROPERTY: Events As CAppEvents
    '
    ' <description>
    ' Provides access to the CAppEvents object. The CAppEvents object holds
    ' the raising events delegated by the IAppEvents interface.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Events() As CAppEvents
        Get
            Return _appObject.Application.Events
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: Settings As CSettings
    '
    ' <description>
    ' Provides access to the RalleRix settings in the registry. The
    ' CSettings class provides property accessors to get/set Foundation
    ' specific property to be read or written in the RalleRix registry
    ' hive.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Settings() As CSettings
        Get
            Return _appObject.Application.Settings
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: Modules As CModules
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Modules() As CModules
        Get
            Return _appObject.Application.Modules
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: FormFactory As IFormFactory
    '
    ' <description>
    ' Provides access to the RalleRix.IFormFactory object.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property FormFactory() As IFormFactory
        Get
            Return _appObject.Application.FormFactory
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: Config As LormeVio.CProperties
    '
    ' <description>
    ' Gives access to the application configuration.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Config() As LormeVio.CProperties
        Get
            Return _appObject.Application.Config
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: Licensing As RennoVel.CLicensing
    '
    ' <description>
    ' Provides access to the application licensing scheme component.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Licensing() As RennoVel.CLicensing
        Get
            Return _appObject.Application.Licensing
        End Get
    End Property

    '___________________________________________________________________________
    ' PROPERTY: LicensingHelper As CLicensingHelper
    '
    ' <description>
    ' Provides access to the licensing resolution methods. All features and
    ' products for applications should be verified through that property now.
    ' </description>
    '___________________________________________________________________________
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property LicensingHelper() As CLicensingHelper
        Get
            Return _appObject.Application.LicensingHelper
        End Get
    End Property

    <CLSCompliant(False)> _
    Public Shared ReadOnly Property BusinessObjectsUtils() As CBusinessObjectUtils
        Get
            Return _appObject.Application.BusinessObjectUtils
        End Get
    End Property

    ''
    ' Gives access to the application security module that resolves the CRUD
    ' rights on tables based on the current user role.
    ''
    <CLSCompliant(False)> _
    Public Shared ReadOnly Property Security() As LormeVio.CSecurity
        Get
            Return _appObject.Application.Security
        End Get
    End Property

    ''
    ' Provides the GUID that uniquely identify what product of the
    ' framework is running.
    ''
    Public Shared ReadOnly Property ProductGUID() As String
        Get
            ' Passed through as a string, with no parsing or format check here.
            Return _appObject.Application.ProductGUID
        End Get
    End Property

    '___________________________________________________________________________
    ' FUNCTION: ShowLicenses() As Boolean
    '
    ' <description>
    ' Displays licensing information either as trial version expiration
    ' information or license agreement acceptance.
    ' </description>
    '___________________________________________________________________________
    Public Shared Function ShowLicenses() As Boolean
        Return _appObject.Application.ShowLicenses
    End Function

    '___________________________________________________________________________
    ' FUNCTION: InitFramework() As Boolean
    '
    ' <description>
    ' Initializes the framework. The framework should be initialized before any
    ' objects could use any component of it. If not, the framework internal
    ' variable would be null.
    ' Initialization consists of loading configuration, initializing registry,
    ' and setting international system. As the framework could require a
    ' security module, the security is validated at this point.
    ' </description>
    '___________________________________________________________________________
    Public Shared Function InitFramework() As Boolean
        ' The host's result is returned unchanged, so callers must check it before using other
        ' members.
        Return _appObject.Application.InitFramework
    End Function

    '___________________________________________________________________________
    ' FUNCTION: LoadConfig() As Boolean
    '
    ' <description>
    ' Loads the configuration from xml file. The configuration is stored in a
    ' CProperties object and then parsed using the property names provided.
    ' </description>
    '___________________________________________________________________________
    Public Shared Function LoadConfig(ByVal AppPath As String) As Boolean
        ' The path is passed to the host as given, with no check here.
        Return _appObject.Application.LoadConfig(AppPath)
    End Function

    '___________________________________________________________________________
    ' FUNCTION: ShowMessage
    '
    ' <description>
    ' Provides a way to show a message to the user in the same way under the
    ' whole application schemes.
    ' </description>
    '___________________________________________________________________________
    Public Shared Function ShowMessage(ByVal text As String, _
        Optional ByVal caption As String = Nothing, _
        Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK, _
        Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.Information, _
        Optional ByVal defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As System.Windows.Forms.DialogResult
        ' Only Nothing falls back to the application title. Any other caption is used as passed.
        If caption Is Nothing Then
            caption = Title
        End If
        ' Returns the button the user chose. Callers that pass YesNo or OKCancel must test the
        ' result.
        Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
    End Function

    ''' <summary>
    ''' Shows the exception message with an exclamation icon and returns. The exception is never
    ''' rethrown, so the caller carries on after the box closes.
    ''' </summary>
    Public Shared Sub ThrowException(ByVal ex As Exception)
        ' USED ONLY TO BREAK INSIDE FOR DEBUGGING PURPOSES WHEN USING AN EXTERNAL DEBUGGER
        If (TypeOf ex Is System.Threading.ThreadAbortException) Then
            ' An aborted thread gets no message box. The runtime raises ThreadAbortException again
            ' at the end of the catch block anyway.
            Exit Sub
        End If
        ShowMessage(ex.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    Public Sub New()
        MsgBox("test")

    End Sub
End Class
End Namespace
