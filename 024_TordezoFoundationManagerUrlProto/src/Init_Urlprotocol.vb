Imports Microsoft.Win32
Imports System.Web

Module UrlHandler

    ''' <summary>
    ''' Exactly one argument is dispatched: the register or unregister switches, or anything else as
    ''' a URL to open. Zero or several arguments show the help box instead.
    ''' </summary>
    Sub Main()
        Dim args As String() = Environment.GetCommandLineArgs

        If args.Length = 2 Then
            Dim cmd = args(1)

            If cmd = "/register" Then
                RegisterUrlProtocol()

            ElseIf cmd = "/unregister" Then
                UnregisterUrlProtocol()

            Else
                OpenUrl(args(1))
            End If
        Else
            ShowCommandLineHelp()
        End If
    End Sub


    Private Sub ShowCommandLineHelp()
        Dim message = "Tordezo.Foundation.Manager.UrlProtocol.exe [/register|/unregister] [URL to open]" & vbCrLf & _
                    "URL Format: tordezo://localhost/[Connection String]?appPath=[Path to Application]&action=view&formId=[Form ID]&dataObjectKey=[Data Object Key]&ID=[Record ID]"

        MessageBox.Show(message, "Tordezo Indexing Command Line Options")
    End Sub


    Private Sub RegisterUrlProtocol()
        ' Under HKEY_CLASSES_ROOT, the default value names the scheme, and the empty "URL
        ' Protocol" value is what makes Windows treat the key as a URL protocol handler.
        Dim rootKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("tordezo")
        rootKey.SetValue("", "URL:Tordezo", RegistryValueKind.String)
        rootKey.SetValue("URL Protocol", "", RegistryValueKind.String)

        Dim shellKey = rootKey.CreateSubKey("shell")
        shellKey.SetValue("", "open", RegistryValueKind.String)

        Dim openKey = shellKey.CreateSubKey("open")
        Dim commandKey = openKey.CreateSubKey("command")
        ' Both the executable path and %1 are quoted, so paths with spaces stay one argument. A
        ' launched link therefore reaches Main with exactly two arguments.
        commandKey.SetValue("", """" + Environment.GetCommandLineArgs(0) + """ ""%1""", RegistryValueKind.String)
    End Sub


    Private Sub UnregisterUrlProtocol()
        Try
            ' DeleteSubKeyTree throws ArgumentException when the key is absent, so catching it
            ' lets unregister run repeatedly.
            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("tordezo")
        Catch ex As ArgumentException
            'Key does not exist, ignore error.
        End Try
    End Sub


    Private Sub OpenUrl(ByVal uri As String)
        Dim parsedUri As New Uri(uri)
        Dim parameters = HttpUtility.ParseQueryString(parsedUri.Query)
        ' LocalPath drops the query and unescapes the path. For example, "/Server/Db" becomes
        ' "Server\Db" once the leading slash is removed and the slashes are swapped. Query keys
        ' that are missing come back as Nothing.
        Dim connectionString = parsedUri.LocalPath.Substring(1).Replace("/", "\")

        'If that framework is initialized and the config file loads with these params:
        If InitializeFramework(parameters("appPath"), connectionString) Then
            ' The record filter has the form "<ID field>=<ID>". For example, with an ID of 12 it
            ' becomes "RecID=12".
            Instances.Application.Utils.ShowObjectInSystemManager(parameters("formId"), EvmeVio.FormOpenModeEnum.fomRecordLocatorAndCriterias, GetIDFieldName(parameters("dataObjectKey")) + "=" + parameters("ID"))

            ' The connection is closed only on the success path. An exception thrown above skips
            ' this line.
            Instances.Application.Database.Connection.Close()
        End If
    End Sub


    Private Function InitializeFramework(ByVal applicationPath As String, ByVal connectionString As String) As Boolean
        ' The steps must run in this order: framework, config, licenses, database. A failure in
        ' any of the first three throws with its own message, so False can only come from
        ' OpenDatabase.
        If Instances.Application.InitFramework() Then
            If Instances.Application.LoadConfig(applicationPath) Then
                If Instances.Application.LicensingHelper.LoadLicenses(False, False) Then
                    Dim loginInfo As RalleRix.CLoginInfo = Nothing
                    Return Instances.Application.Database.DatabaseObject.OpenDatabase("", "", Nothing, Nothing, Nothing, 30, connectionString, loginInfo, RalleRix.SelectCompanyOptionEnum.scoSkip, SysaFen.DBMSEnum.deUndefined)
                Else
                    Throw New UrlHandlerException("Failed to load licenses. Make sure that the product is activated.")
                End If

            Else
                Throw New UrlHandlerException("Could not load the configuration file. The file is missing or corrupted.")
            End If
        Else
            Throw New UrlHandlerException("Failed to initialize Enterprise framework.")
        End If
    End Function


    Private Function GetIDFieldName(ByVal dataObjectKey As String) As String
        ' Resolves the data object from its key and returns the ID field name of its header
        ' section, which the record filter needs.
        Dim dataObject = Instances.Application.BusinessObjectsUtils.GetDataObject(dataObjectKey)
        Return Instances.Application.BusinessObjectsUtils.GetSectionIDName(dataObject.Sections.Header)
    End Function


End Module

<Serializable()> _
Public Class UrlHandlerException
    Inherits Exception

    Public Sub New()
    End Sub


    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub


    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub


    ''' <summary>
    ''' The protected constructor lets the Serializable exception be rebuilt from serialized data.
    ''' </summary>
    Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
