' Gives the rest of the program one shared entry point to the framework application object held in
' _appObject. Almost every property and method forwards straight to _appObject.Application, so
' state such as the edition, main window handle and configuration lives there rather than in this
' class. The exceptions are the Database and Utils properties, which return their own shared
' instances, and the icon, which is stored here. InitFramework attaches the translation event
' handler and Dispose detaches it, so the two bracket the application's working life. Dispose also
' disposes the shared Resources and Database instances. Message boxes and error reports all go
' through one ShowMessage overload that supplies the application title as a default caption.
Imports System.Drawing
Imports System.Windows.Forms

Imports DynaRegistry
Imports RennoVel
Imports LormeVio
Imports RalleRix
Imports Tordezo.Foundation.Graphics
Imports System.Threading

Namespace Core

Public Class Application
    Implements IDisposable


#Region "Members"
    ''' <summary>
    ''' Single shared instance, created lazily by GetInstance; the constructor is Protected so
    ''' outside code cannot make others.
    ''' </summary>
    Private Shared _instance As Application
    Private _icon As Icon
    ''' <summary>
    ''' Created with the field, so every forwarding property below can use it without a null check.
    ''' </summary>
    Private _appObject As New CAppObject()
#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' To detect redundant calls
#End Region

    Protected Sub New()
    End Sub

    ''' <summary>
    ''' The first call builds the instance and assigns the default icon. Later calls return that
    ''' same object, so the icon is set only once unless Icon is assigned directly.
    ''' </summary>
    Public Shared Function GetInstance() As Application
        If _instance Is Nothing Then
            _instance = New Application()
            _instance.Icon = Icons.Tordezo
        End If
        Return _instance
    End Function

    <CLSCompliant(False)> _
    Public ReadOnly Property AppObject() As RalleRix.CApplication
        Get
            Return _appObject.Application
        End Get
    End Property

    Public Property MainFormhWnd() As Integer
        Get
            Return _appObject.Application.MainFormHwnd
        End Get
        Set(ByVal value As Integer)
            _appObject.Application.MainFormHwnd = value
        End Set
    End Property

    Public Property Edition() As Editions
        Get
            Return _appObject.Application.Edition
        End Get
        Set(ByVal value As Editions)
            _appObject.Application.Edition = value
        End Set
    End Property

    Public ReadOnly Property Title() As String
        Get
            Return _appObject.Application.Title
        End Get
    End Property

    Public ReadOnly Property SystemManagerTitle() As String
        Get
            Return _appObject.Application.SystemManagerTitle
        End Get
    End Property

    Public ReadOnly Property Path() As String
        Get
            Return _appObject.Application.Path
        End Get
    End Property

    ''' <summary>
    ''' Uses the all-users data path by default; only the three-argument overload can ask for the
    ''' per-user one.
    ''' </summary>
    Public Function GetDataPath(ByVal includeKeyPath As Boolean) As String
        Return GetDataPath(includeKeyPath, True)
    End Function

    ''' <summary>
    ''' Equivalent to GetDataPath(False, True): no key path, all users.
    ''' </summary>
    Public Function GetDataPath() As String
        Return GetDataPath(False, True)
    End Function

    Public Function GetDataPath(ByVal includeKeyPath As Boolean, ByVal allUsers As Boolean) As String
        Return _appObject.Application.DataPath(includeKeyPath, allUsers)
    End Function

    Public ReadOnly Property DebugLevel() As Integer
        Get
            Return _appObject.Application.DebugLevel
        End Get
    End Property

    Public Property Icon() As Icon
        Get
            Return _icon
        End Get
        Set(ByVal value As Icon)
            _icon = value
        End Set
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Registry() As CRegistry
        Get
            Return _appObject.Application.Registry
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Languages() As RalleRix.CLanguages
        Get
            Return _appObject.Application.Languages
        End Get
    End Property

    ''' <summary>
    ''' Not backed by _appObject; returns the Database class's own shared instance, which Dispose
    ''' later disposes.
    ''' </summary>
    Public ReadOnly Property Database() As Database
        Get
            Return Tordezo.Core.Database.GetInstance()
        End Get
    End Property

    Public ReadOnly Property Utils() As Utils
        Get
            Return Tordezo.Core.Utils.GetInstance()
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Events() As CAppEvents
        Get
            Return _appObject.Application.Events
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Settings() As CSettings
        Get
            Return _appObject.Application.Settings
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Modules() As CModules
        Get
            Return _appObject.Application.Modules
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property FormFactory() As IFormFactory
        Get
            Return _appObject.Application.FormFactory
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Config() As CProperties
        Get
            Return _appObject.Application.Config
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Licensing() As CLicensing
        Get
            Return _appObject.Application.Licensing
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property LicensingHelper() As CLicensingHelper
        Get
            Return _appObject.Application.LicensingHelper
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property BusinessObjectsUtils() As CBusinessObjectUtils
        Get
            Return _appObject.Application.BusinessObjectUtils
        End Get
    End Property

    <CLSCompliant(False)> _
    Public ReadOnly Property Security() As CSecurity
        Get
            Return _appObject.Application.Security
        End Get
    End Property

    Public ReadOnly Property ProductGUID() As String
        Get
            Return _appObject.Application.ProductGUID
        End Get
    End Property

    Public Function ShowLicenses() As Boolean
        Dim AllUsers As Boolean = False
        ' Licenses are always shown in the per-user scope here, since AllUsers is fixed to False.
        Return _appObject.Application.ShowLicenses(AllUsers)
    End Function

    ''' <summary>
    ''' Inits framework (all objects needed for business objects)
    ''' </summary>
    ''' <returns>Returns true in case of success</returns>
    Public Function InitFramework() As Boolean
        ' The translation handler is attached only when framework initialisation succeeds, so a
        ' False result leaves no handler to detach.
        If _appObject.Application.InitFramework() Then
            TranslationEventWatcher.AttachHandler()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Loads application registry config for a specific path
    ''' </summary>
    ''' <param name="AppPath">Application path</param>
    ''' <returns>Returns True in case of success</returns>
    Public Function LoadConfig(ByVal AppPath As String) As Boolean
        Return _appObject.Application.LoadConfig(AppPath)
    End Function

    ''' <summary>
    ''' Each shorter ShowMessage overload fills in defaults and ends in the five-argument version:
    ''' OK button, Information icon and first button as default. For example, ShowMessage("Saved")
    ''' shows an OK box titled with Title.
    ''' </summary>
    Public Overloads Function ShowMessage(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return ShowMessage(text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
    End Function

    Public Overloads Function ShowMessage(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
        Return ShowMessage(text, caption, buttons, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Function

    Public Overloads Function ShowMessage(ByVal text As String, ByVal caption As String) As DialogResult
        Return ShowMessage(text, caption, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Function

    Public Overloads Function ShowMessage(ByVal text As String) As DialogResult
        Return ShowMessage(text, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Function

    Public Overloads Function ShowMessage(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
        ' Only a Nothing caption is replaced; an empty string is passed through and gives a blank
        ' title bar.
        If caption Is Nothing Then caption = Title()
        Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
    End Function


    ''' <summary>
    ''' Shows the exception instead of rethrowing it. A ThreadAbortException is ignored so an
    ''' aborting thread does not pop up a dialog.
    ''' </summary>
    Public Sub ThrowException(ByVal ex As Exception)
        If TypeOf (ex) Is ThreadAbortException Then
            Return
        End If
        ShowMessage(ex.Message, Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub


#Region "IDisposable"
    ''' <summary>
    ''' Teardown runs only on the first call with disposing True. It detaches the translation
    ''' handler, then disposes the shared Resources and Database instances, so neither should be
    ''' used after the application is disposed.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                TranslationEventWatcher.DisposeHandler()
                Resources.GetInstance.Dispose()
                Tordezo.Core.Database.GetInstance.Dispose()
            End If
        End If
        ' The flag is set even when disposing is False, so a later call with True will not run the
        ' teardown.
        Me.disposedValue = True
    End Sub
    Public Function GetRootURL_dotCOM() As String
        ' Reads from the per-user Visual Basic settings store under Tordezo/URLs. The literal is
        ' returned when the value is absent; the other root URL getters work the same way.
        Return GetSetting("Tordezo", "URLs", "RootDotCOM", "http://www.vendor.example")
    End Function

    Public Function GetRootURL_dotCA() As String
        ' Same pattern as the other root URL getters: a per-user stored value under Tordezo/URLs
        ' wins, otherwise the built-in literal is returned.
        Return GetSetting("Tordezo", "URLs", "RootDotCA", "http://www.vendor-ca.example")
    End Function

    Public Function GetRootURLSecured_dotCA() As String
        Return GetSetting("Tordezo", "URLs", "RootDotCASecured", "https://www.vendor-ca.example")
    End Function
    Public Function GetRootURLSecured_dotCOM() As String
        Return GetSetting("Tordezo", "URLs", "RootDotCOMSecured", "https://www.vendor.example:1443")
    End Function


    ''' <summary>
    ''' Public entry point for disposal; it always passes True, so the managed teardown runs on the
    ''' first call.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
End Namespace
