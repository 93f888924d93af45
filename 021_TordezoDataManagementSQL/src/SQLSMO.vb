Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' COM clients bind by this class ID and ProgId, so changing either breaks existing registrations.
''' </summary>
<ComClass("122E5754-897C-4B8F-80D5-CFDC0381E7AC"), _
ProgId("Tordezo.Data.Management.SQL.11")> _
Public Class SQLSMO

    Private _server As Server
    Private _username As String
    Private _password As String
    Private _instanceName As String
    Private _callBackObject As Object

    ''' <summary>
    ''' Instantiates a new instance of the SQLSMO class
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Instantiates a new instance of the SQLSMO class.
    ''' This constructor assumes that the wintegrated security will be used
    ''' </summary>
    ''' <param name="instanceName">The SQL Server instance name</param>
    Public Sub New(ByVal instanceName As String)
        ' No user name is set, so Connect uses Windows authentication.
        _instanceName = instanceName
    End Sub

    ''' <summary>
    ''' Instantiates a new instance of the SQLSMO class.
    ''' This constructor assumes that the SQL authentication will be used
    ''' </summary>
    ''' <param name="userName">The SQL login user name</param>
    ''' <param name="instanceName">The SQL Server instance name</param>
    ''' <param name="password">The SQL login password</param>
    Public Sub New(ByVal instanceName As String, ByVal userName As String, ByVal password As String)
        _instanceName = instanceName
        _username = userName
        _password = password
    End Sub

    ''' <summary>
    ''' Returns a list of available servers on the network
    ''' </summary>
    Public Function GetServersList() As Object
        Try
            Dim dt As DataTable = SmoApplication.EnumAvailableSqlServers
            Dim serversList As New SortedList
            ' SortedList rejects duplicate keys, so a repeated server name makes the catch below
            ' return Nothing for the whole list.
            For Each row As DataRow In dt.Rows()
                serversList.Add(CType(row("Name"), String), CType(row("Name"), String))
            Next
            Return serversList
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Connects to the SQL instance using the supplied credentials
    ''' </summary>
    ''' <returns>True if connection succeeds otherwise false</returns>
    Public Function Connect() As Boolean
        Dim ret As Boolean
        ' Calling Connect again drops any earlier connection before opening a new one.
        If Not _server Is Nothing Then
            Disconnect()
        End If
        Try
            _server = New Server
            _server.ConnectionContext.ServerInstance = _instanceName
            ' An empty or Nothing user name selects Windows authentication, and the password is
            ' then ignored.
            If String.IsNullOrEmpty(_username) Then
                _server.ConnectionContext.LoginSecure = True
            Else
                _server.ConnectionContext.LoginSecure = False
                _server.ConnectionContext.Login = _username
                _server.ConnectionContext.Password = _password
            End If
            ' The connection attempt gives up after 5 seconds.
            _server.ConnectionContext.ConnectTimeout = 5
            _server.ConnectionContext.Connect()
            ret = _server.ConnectionContext.IsOpen
        Catch ex As Exception
            ' After a failed connect _server is Nothing. The info properties, AddUser,
            ' BackupDatabase and RestoreDatabase then need a successful Connect first.
            _server = Nothing
            ret = False
        End Try
        Connect = ret
    End Function

    ''' <summary>
    ''' Disconnects from SQL Server instance
    ''' </summary>
    Public Sub Disconnect()
        If Not _server Is Nothing Then
            If _server.ConnectionContext.IsOpen Then
                _server.ConnectionContext.Disconnect()
            End If
            _server = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Adds a new login to the SQL database
    ''' </summary>
    ''' <param name="userName">The username to be added</param>
    ''' <param name="password">The user's password</param>
    ''' <param name="admin">True if the login is to have admin access</param>
    Public Sub AddUser(ByVal userName As String, ByVal password As String, ByVal admin As Boolean)
        ' Single quotes are doubled so a value stays inside its SQL literal, e.g. O'Brien is sent
        ' as 'O''Brien'.
        _server.ConnectionContext.ExecuteNonQuery("sp_addlogin @loginame='" & Replace(userName, "'", "''") & "', @passwd='" & Replace(password, "'", "''") & "', @deflanguage='us_english'")
        If admin Then
            ' The role can only be granted after sp_addlogin above has created the login.
            _server.ConnectionContext.ExecuteNonQuery("sp_addsrvrolemember '" & Replace(userName, "'", "''") & "', 'sysadmin'")
        End If
    End Sub

    ''' <summary>
    ''' Backups the selected database to the target files (.bak file)
    ''' </summary>
    ''' <param name="database">The database to be backed up</param>
    ''' <param name="targetFile">The target file</param>
    ''' <param name="callBackObject">The callback object</param>
    Public Function BackupDatabase(ByVal database As String, ByVal targetFile As String, Optional ByVal callBackObject As Object = Nothing) As Boolean
        Dim backupDB As Backup = New Backup
        Dim bdi As BackupDeviceItem = New BackupDeviceItem(targetFile, DeviceType.File)
        ' The progress handler reads this field, so it must be set before SqlBackup starts.
        _callBackObject = callBackObject
        With backupDB
            .Database = database
            ' Raises PercentComplete at every 1 percent step, so a full run can call the callback
            ' up to 100 times.
            .PercentCompleteNotification = 1
            .LogTruncation = BackupTruncateLogType.Truncate
            .Incremental = False
            .Action = BackupActionType.Database
            .Devices.Add(bdi)
        End With
        AddHandler backupDB.PercentComplete, AddressOf HandleBackupPercentComplete
        backupDB.SqlBackup(_server)
        backupDB.Devices.Remove(bdi)
        _callBackObject = Nothing
        ' Returns True whenever SqlBackup returns, and a failed backup surfaces as an exception.
        Return True
    End Function

    ''' <summary>
    ''' Restores the selected database from the source
    ''' </summary>
    ''' <param name="database">The database to be restored</param>
    ''' <param name="sourceFile">The source file</param>
    ''' <param name="callBackObject">The callback object</param>
    ''' <param name="msgError">This will return the error message if the restore can not contine</param>
    ''' <returns>True if the restore was successfull otherwise false</returns>
    Public Function RestoreDatabase(ByVal database As String, ByVal sourceFile As String, Optional ByVal callBackObject As Object = Nothing, Optional ByRef msgError As String = "") As Boolean
        Dim restoreDB As Restore = New Restore
        Dim bdi As BackupDeviceItem = New BackupDeviceItem(sourceFile, DeviceType.File)
        Dim dataName As String
        _callBackObject = callBackObject
        With restoreDB
            .Database = database
            .PercentCompleteNotification = 1
            .Action = RestoreActionType.Database
            .Partial = False
            .Devices.Add(bdi)
            ' If verification or reading the file list throws, nothing is restored and the
            ' exception message is returned in msgError.
            Try
                ' When verification fails, SqlVerify puts its message in msgError and nothing is
                ' restored.
                If restoreDB.SqlVerify(_server, msgError) Then
                    ' The logical names of the data and log files are read from the file list
                    ' by their file type.
                    Dim fileList As DataTable = restoreDB.ReadFileList(_server)
                    dataName = fileList.Rows(0).Item(0)
                    Dim logName As String = dataName & "_Log"
                    Dim dataFound As Boolean = False
                    For Each row As DataRow In fileList.Rows
                        If CStr(row("Type")) = "D" AndAlso Not dataFound Then
                            dataName = CStr(row("LogicalName"))
                            dataFound = True
                        ElseIf CStr(row("Type")) = "L" Then
                            logName = CStr(row("LogicalName"))
                        End If
                    Next
                    ' Both files go to the master database folder and are named after the target
                    ' database, e.g. database "Sales" gives Sales.mdf and Sales_log.ldf there.
                    .RelocateFiles.Add(New RelocateFile(dataName, _server.Information.MasterDBPath & "\" & database & ".mdf"))
                    .RelocateFiles.Add(New RelocateFile(logName, _server.Information.MasterDBPath & "\" & database & "_log.ldf"))
                    .ReplaceDatabase = True
                Else
                    Return False
                End If
            Catch ex As Exception
                msgError = ex.Message
                Return False
            End Try
        End With
        AddHandler restoreDB.PercentComplete, AddressOf HandleBackupPercentComplete
        restoreDB.SqlRestore(_server)
        restoreDB.Devices.Remove(bdi)
        _callBackObject = Nothing
        RestoreDatabase = True
    End Function

    Private Sub HandleBackupPercentComplete(sender As Object, e As PercentCompleteEventArgs)
        If Not _callBackObject Is Nothing Then
            ' Late-bound call, so any caller object works if it has a public SetSQLBackupProgress
            ' method taking one integer percent. Backup and restore both report through it.
            _callBackObject.GetType.InvokeMember("SetSQLBackupProgress", BindingFlags.InvokeMethod, Nothing, _callBackObject, New Object() {e.Percent})
        End If
    End Sub

    ''' <summary>
    ''' SQL Server Edition. Read Only property
    ''' </summary>
    Public ReadOnly Property Edition() As String
        Get
            Return _server.Information.Edition
        End Get
    End Property

    ''' <summary>
    ''' SQL Server RootDirectory. Read Only property
    ''' </summary>
    Public ReadOnly Property RootDirectory() As String
        Get
            Return _server.Information.RootDirectory
        End Get
    End Property

    ''' <summary>
    ''' SQL Server Version. Read Only property
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Return _server.Information.VersionString
        End Get
    End Property

    ''' <summary>
    ''' Server Name (Read Only property)
    ''' </summary>
    Public ReadOnly Property ServerName() As String
        Get
            Return _server.ConnectionContext.TrueName
        End Get
    End Property

    ''' <summary>
    ''' SQL Server master DB path. Available only for systems with SQL 2005 or above. Read Only property
    ''' </summary>
    Public ReadOnly Property MasterDBPath() As String
        Get
            Return _server.Information.MasterDBPath
        End Get
    End Property

    ''' <summary>
    ''' SQL Server master DB Log path. Available only for systems with SQL 2005 or above. Read Only property
    ''' </summary>
    Public ReadOnly Property MasterDBLogPath() As String
        Get
            Return _server.Information.MasterDBLogPath
        End Get
    End Property

    ''' <summary>
    ''' Property InstanceName
    ''' </summary>
    Public Property InstanceName As String
        Get
            Return _instanceName
        End Get
        Set(ByVal value As String)
            _instanceName = value
        End Set
    End Property

    ''' <summary>
    ''' Property UserName
    ''' </summary>
    Public Property UserName As String
        Get
            Return _username
        End Get
        Set(ByVal value As String)
            _username = value
        End Set
    End Property

    ''' <summary>
    ''' Property Password
    ''' </summary>
    Public Property Password As String
        Get
            Return _password
        End Get
        Set(ByVal value As String)
            _password = value
        End Set
    End Property

End Class
