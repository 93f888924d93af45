' Holds the service's configuration in shared fields that Load fills from an XML file whose root
' element carries every setting as an attribute. Load must run before any property is read, since
' until then every field is Nothing. RaiseError turns each read failure into an exception with a
' localized message, so Load either returns True or throws. The connection helpers inspect the
' loaded connection string to report the provider kind and a display form of its location. The
' service password is stored encrypted and decrypted only when DecryptedServicePassword is read.
Imports System.IO
Imports System.ServiceProcess
Imports System.Xml
Imports Tordezo.Foundation
Imports NorriTo
Imports RalleRix
Imports EvmeVio

Public Class Config
    ''' <summary>
    ''' Key passed to CEncrypt when DecryptPassword turns the stored ServicePassword into plain
    ''' text.
    ''' </summary>
    Private Const PASSWORD_ENCRYPTION_KEY As String = "YOUR_PASSWORD_ENCRYPTION_KEY"

    Private Shared m_ConfigPath As String ' Οριζει τη θεση αποθηκευσης του Tordezo.SystemConfig.xml
    Private Shared m_Connection As String ' Οριζει το connection string που θα χρησιμοποιηθει για να βρουμε την Βαση.
    Private Shared m_LoginInfo As CLoginInfo ' Επιτρέπει την αυτόματη σύνδεση, για να τη χρησιμοποιήσει ο AutomationManager Service.
    Private Shared m_EmailAddress As String ' Καθορίζει τη διεύθυνση Email που θα αποστέλλονται τυχόν μηνύματα μέσω email.
    ''<summary>Φορέας εκπομπής των emails.</summary>
    Private Shared m_EmailFromAddress As String

    Private Shared m_ServiceAccount As ServiceAccount ' Καθορίζει το λογαριασμό ασφαλείας κάτω από το οποίο θα εκτελέσει ο AutomationManager Service την εργασία του.
    Private Shared m_ServiceUserName As String ' Καθορίζει το όνομα του χρήστη που χρησιμοποίειται από το ServiceAccount για να επικοινωνήσει με τα <connections> για να βρεί τη Βαση δεδομένων.
    Private Shared m_ServicePassword As String ' Καθορίζει το κωδικό του χρήστη που χρησιμοποίειται από το ServiceAccount για να επικοινωνήσει με τα <connections> για να βρεί τη Βαση δεδομένων.

    '+------------------------------------------------------------------------------------------+
    '|                                   Public Properties                                      |
    '+------------------------------------------------------------------------------------------+

    Public Shared ReadOnly Property ConfigPath() As String
        Get
            Return m_ConfigPath
        End Get
    End Property

    Public Shared ReadOnly Property Connection() As String
        Get
            Return m_Connection
        End Get
    End Property

    ''' <summary>
    ''' Returns only the location parts of a connection string, never the whole string: the Data
    ''' Source path for provider code 1, or "server - database" for code 0. For example,
    ''' "Provider=SQLOLEDB;Data Source=SRV1;Initial Catalog=Db1" gives "SRV1 - Db1". A missing part,
    ''' an unknown provider or any exception gives the placeholder text.
    ''' </summary>
    Friend Shared ReadOnly Property [ConnectionInfoSecured](Optional ByVal ConnectionString As String = Nothing) As String
        Get
            ' In VB an empty string also equals Nothing, so "" falls back to the loaded connection
            ' string as well.
            If ConnectionString = Nothing Then ConnectionString = m_Connection
            Try
                Dim lDBMS As Integer = GetDBMSFromConnectionString(ConnectionString)
                Select Case lDBMS
                    Case 1
                        Dim lPath As String = ExtractConnectionStringProperty("Data Source", ConnectionString)
                        If lPath = Nothing Then
                            Return "<No secured connection information found !>"
                        Else
                            Return lPath
                        End If

                    Case 0
                        Dim lDBName As String = ExtractConnectionStringProperty("Initial Catalog", ConnectionString)
                        Dim lServer As String = ExtractConnectionStringProperty("Data Source", ConnectionString)
                        ' Both parts are required, so either one missing yields the placeholder
                        ' rather than a partial value.
                        If lDBName = Nothing Or lServer = Nothing Then
                            Return "<No secured connection information found !>"
                        Else
                            Return lServer + " - " + lDBName
                        End If

                    Case Else
                        Return "<No secured connection information found !>"
                End Select
            Catch ex As Exception
                Return "Error Occured: " + "<No secured connection information found !>"
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns the text after the first "=" that follows the property name, up to the next ";" or
    ''' the end of the string. For example, with "Data Source" in "Provider=X;Data
    ''' Source=C:\db.mdb", the name gets "=" appended, the separator falls back to the string
    ''' length, and "C:\db.mdb" is returned. The search is case-sensitive, and Nothing means the
    ''' name was not found.
    ''' </summary>
    Private Shared Function ExtractConnectionStringProperty(ByVal PropertyName As String, Optional ByVal ConnectionString As String = Nothing) As String
        If ConnectionString = Nothing Then ConnectionString = m_Connection
        If Not PropertyName.EndsWith("=") Then PropertyName = PropertyName + "="
        Dim lPropertyIndex, lSeparatorIndex, lEqualSignIndex As Integer
        lPropertyIndex = ConnectionString.IndexOf(PropertyName)
        If lPropertyIndex >= 0 Then
            lSeparatorIndex = ConnectionString.IndexOf(";", lPropertyIndex)
            If lSeparatorIndex < 0 Then lSeparatorIndex = ConnectionString.Length
            If lSeparatorIndex >= 0 Then
                lEqualSignIndex = ConnectionString.IndexOf("=", lPropertyIndex)
                Return ConnectionString.Substring(lEqualSignIndex + 1, lSeparatorIndex - lEqualSignIndex - 1)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Classifies the provider by substring: 1 when Jet.OLEDB.4.0 appears, 0 for SQLOLEDB, and -1
    ''' otherwise. Jet is tested first, so a string containing both returns 1. Load must have set
    ''' the connection string before this is called without an argument.
    ''' </summary>
    Friend Shared Function GetDBMSFromConnectionString(Optional ByVal ConnectionString As String = Nothing) As Integer
        If ConnectionString = Nothing Then ConnectionString = m_Connection
        Select Case True
            Case ConnectionString.IndexOf("Jet.OLEDB.4.0") >= 0
                Return 1
            Case ConnectionString.IndexOf("SQLOLEDB") >= 0
                Return 0
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' Decrypts on every access, while ServicePassword returns the stored encrypted text.
    ''' </summary>
    Public Shared ReadOnly Property DecryptedServicePassword() As String
        Get
            Return DecryptPassword()
        End Get
    End Property

    Public Shared ReadOnly Property EmailAddress() As String
        Get
            Return m_EmailAddress
        End Get
    End Property

    Friend Shared ReadOnly Property EmailFromAddress() As String
        Get
            ' An empty or missing EmailFrom attribute falls back to a fixed default sender.
            If String.IsNullOrEmpty(m_EmailFromAddress) Then Return "automationmanager@mail.example"
            Return m_EmailFromAddress
        End Get
    End Property

    <CLSCompliant(False)> _
    Public Shared ReadOnly Property LoginInfo() As CLoginInfo
        Get
            Return m_LoginInfo
        End Get
    End Property

    Public Shared ReadOnly Property ServiceAccount() As ServiceAccount
        Get
            Return m_ServiceAccount
        End Get
    End Property
    Public Shared ReadOnly Property ServiceUserName() As String
        Get
            Return m_ServiceUserName
        End Get
    End Property
    Public Shared ReadOnly Property ServicePassword() As String
        Get
            Return m_ServicePassword
        End Get
    End Property

    '+------------------------------------------------------------------------------------------+
    '|                                    Public Methods                                        |
    '+------------------------------------------------------------------------------------------+
    Public Shared Function Load() As Boolean
        ' Passing Nothing as ServiceID leaves the choice of config file to
        ' ServiceManager.GetConfigFileName.
        Return Load(Nothing)
    End Function
    Public Shared Function Load(ByVal ServiceID As String) As Boolean
        Dim lConfigFilePath As String
        lConfigFilePath = ServiceManager.GetConfigFileName(ServiceID)
        ' RaiseError always throws, so a missing file stops Load before any parsing.
        If Not File.Exists(lConfigFilePath) Then RaiseError(Lang.ConfigFileNotFound)

        Dim lDocument As New XmlDocument
        Try
            lDocument.Load(lConfigFilePath)
        Catch ex As Exception
            RaiseError(ex, Lang.ErrorWhileLoadingConfigFile)
        End Try
        ' Only the document's root element is read; all settings are attributes on it.
        If lDocument.ChildNodes.Count = 0 Then RaiseError(Lang.InvalidConfigFileFormat)

        '// Our XML design only requires one node describing the entire configuration file. Each
        '// of the parameters is defined as an attribute, since each of them has a 1-1 relationship
        '// with the object itself, rather than any kind of 1-n relationship.
        Dim lNode As XmlElement = lDocument.DocumentElement

        '// Enumerate configuration parameters and store them locally.
        '// Check for Service's Logon Account.
        Try
            ' CType converts the attribute text through the enum's numeric value, so the file must
            ' store a number. An empty attribute or a member name fails the conversion and raises
            ' the account-type error.
            m_ServiceAccount = CType(lNode.GetAttribute("ServiceAccount"), ServiceAccount)
        Catch ex As Exception
            RaiseError(ex, Lang.CouldNotRetrieveUserAccountTypeFromConfigFile)
        End Try
        Try
            ' GetAttribute returns an empty string, not Nothing, for an absent attribute, so the
            ' plain string settings below become empty instead of failing when they are left out.
            m_ServiceUserName = lNode.GetAttribute("ServiceUserName")
        Catch ex As Exception
            RaiseError(ex, Lang.CouldNotRetrieveUserAccountFromConfigFile)
        End Try
        Try
            m_ServicePassword = lNode.GetAttribute("ServicePassword")
        Catch ex As Exception
            RaiseError(ex, Lang.CouldNotRetrieveUserAccountPasswordFromConfigFile)
        End Try
        Try
            m_Connection = lNode.GetAttribute("ConnectionString")
        Catch ex As Exception
            RaiseError(ex, Lang.CouldNotRetrieveConnectionStringFromConfigFile)
        End Try
        m_LoginInfo = New CLoginInfo
        Try
            ' Uses the same numeric conversion as ServiceAccount. The value utUndefined clears
            ' LoginInfo entirely, which disables automatic login and skips reading UserName and
            ' Password.
            m_LoginInfo.UserType = CType(lNode.GetAttribute("UserType"), RalleRix.UserTypeEnum)
            If m_LoginInfo.UserType = RalleRix.UserTypeEnum.utUndefined Then m_LoginInfo = Nothing
        Catch ex As Exception
            RaiseError(ex, Lang.CouldNotRetrieveUserTypeFromConfigFile)
        End Try
        If m_LoginInfo IsNot Nothing Then
            Try
                m_LoginInfo.UserName = lNode.GetAttribute("UserName")
            Catch ex As Exception
                RaiseError(ex, Lang.CouldNotRetrieveUserNameFromConfigFile)
            End Try
            Try
                m_LoginInfo.Password = lNode.GetAttribute("Password")
                ' A non-empty Password is marked as already hashed, and an empty one is marked
                ' unhashed.
                m_LoginInfo.PasswordIsHashed = m_LoginInfo.Password.Length > 0
            Catch ex As Exception
                RaiseError(ex, Lang.CouldNotRetrievePasswordFromConfigFile)
            End Try
        End If

        Try
            m_EmailAddress = lNode.GetAttribute("Email")
        Catch ex As Exception
            RaiseError(ex, Lang.CouldNotRetrieveManagersEmailFromConfigFile)
        End Try

        Try
            m_ConfigPath = lNode.GetAttribute("ConfigPath")
        Catch ex As Exception
            RaiseError(ex, Lang.CouldNotRetrieveSystemConfigFilePathFromConfigFile)
        End Try

        Try
            ' EmailFrom is optional: any failure leaves it empty, and EmailFromAddress then
            ' supplies the default sender.
            m_EmailFromAddress = lNode.GetAttribute("EmailFrom")
        Catch
            m_EmailFromAddress = String.Empty
        End Try

        ' Reached only when every step above succeeded, because failures throw instead of
        ' returning False.
        Return True
    End Function
    '+------------------------------------------------------------------------------------------+
    '|                                   Private Methods                                        |
    '+------------------------------------------------------------------------------------------+
    Private Shared Function DecryptPassword() As String
        Dim cCrypt As New CEncrypt
        Return cCrypt.DecryptData(m_ServicePassword, PASSWORD_ENCRYPTION_KEY, False, True)
    End Function

    ''' <summary>
    ''' Looks up the message text by ID in the Lang.Project string set and throws it as a plain
    ''' Exception.
    ''' </summary>
    Private Shared Sub RaiseError(ByVal MessageID As Integer)
        Throw New Exception(Instances.Resources.GetText(MessageID, Lang.Project))
    End Sub

    Private Shared Sub RaiseError(ByVal ex As Exception, ByVal MessageID As Integer)
        ' The message template receives a line break as {0} and the caught exception's full text
        ' as {1}. The original exception is carried only as text, not as InnerException.
        Throw New Exception(String.Format(Instances.Resources.GetText(MessageID, Lang.Project), Environment.NewLine, ex.ToString))
    End Sub
End Class
