Imports LormeVio
Imports SysaFen
Imports RalleRix
Imports EvmeVio
Namespace Foundation
    Public Class Database
        Implements IDisposable
        Private _connection As System.Data.IDbConnection
        Private WithEvents _database As RalleRix.CDatabase
        Private disposedValue As Boolean = False        ' To detect redundant calls

        Public ReadOnly Property Connection() As System.Data.IDbConnection
            Get
                Return _connection
            End Get
        End Property

        <CLSCompliant(False)> _
        Public ReadOnly Property DatabaseObject() As RalleRix.CDatabase
            Get
                Return _database
            End Get
        End Property
 
        Public Function GetParam(paramName As String, Optional defaultValue As String = "", Optional ByVal tableName As String = "DynaParams") As String
            Return _database.GetParam(paramName, defaultValue, tableName, False, Nothing)
        End Function

        Public Function SetParam(ParamName As String, Value As String, Optional ByVal TableName As String = "DynaParams") As Boolean
            Return _database.SetParam(ParamName, Value, TableName, Nothing)
        End Function

        ''' <summary>
        ''' Returns the value of database id.
        ''' </summary>
        Public ReadOnly Property DatabaseID() As String
            Get
                Return _database.DatabaseID
            End Get
        End Property

        <CLSCompliant(False)> _
        Public ReadOnly Property DBMS() As DBMSEnum
            Get
                Return _database.Connection.DBMS
            End Get
        End Property

        ''' <summary>
        ''' Gets a new command object and fills the value of its' parameters. Parameter usage is
        ''' the same as the TSQL parameters. The function automatically maps parameter values to 
        ''' parameters based on the order of the parameter and the value.
        ''' </summary>
        Public Function GetNewCommandObject(commandText As String, transaction As IDbTransaction, ByVal ParamArray parameters() As Object) As System.Data.IDbCommand

            '========================
            'Get a command object
            '========================
            Dim dbParameterObject As IDataParameter
            Dim dbCommandObject As System.Data.IDbCommand
            Dim intCurrentParam As Integer
            Select Case _database.Connection.DBMS

                Case DBMSEnum.deAccess
                    dbCommandObject = New System.Data.OleDb.OleDbCommand(commandText, _connection, transaction)
                Case DBMSEnum.deSQLServer
                    dbCommandObject = New System.Data.SqlClient.SqlCommand(commandText, _connection, transaction)
                Case Else
                    Return Nothing
            End Select
            dbCommandObject.CommandTimeout = 60

            '========================
            'Add parameters
            '========================
            For Each parameter In parameters
                dbParameterObject = GetNewParameterObject("@" & intCurrentParam + 1, parameter)
                dbCommandObject.Parameters.Add(dbParameterObject)
                intCurrentParam += 1
            Next

            Return dbCommandObject
        End Function

        ''' <summary>
        ''' Return a new database parameter object
        ''' </summary>
        Public Function GetNewParameterObject(name As String, value As Object, valueType As DbType) As IDbDataParameter

            Dim dbParameterObject As IDbDataParameter
            Select Case _database.Connection.DBMS

                Case DBMSEnum.deAccess
                    dbParameterObject = New System.Data.OleDb.OleDbParameter(name, value)

                Case DBMSEnum.deSQLServer
                    dbParameterObject = New System.Data.SqlClient.SqlParameter(name, value)

                Case Else
                    Return Nothing

            End Select
            dbParameterObject.DbType = valueType
            Return dbParameterObject
        End Function

        ''' <summary>
        ''' Return a new database parameter object
        ''' </summary>
        Public Function GetNewParameterObject(name As String, value As Object) As IDbDataParameter
            Select Case _database.Connection.DBMS

                Case DBMSEnum.deAccess
                    Dim dbParameterObject As OleDb.OleDbParameter
                    dbParameterObject = New OleDb.OleDbParameter(name, value)

                    Select Case True
                        Case TypeOf value Is String
                            dbParameterObject.OleDbType = OleDb.OleDbType.VarChar
                        Case TypeOf value Is Decimal
                            dbParameterObject.OleDbType = OleDb.OleDbType.Numeric
                        Case TypeOf value Is Int16
                            dbParameterObject.OleDbType = OleDb.OleDbType.SmallInt
                        Case TypeOf value Is Int32
                            dbParameterObject.OleDbType = OleDb.OleDbType.Integer
                        Case TypeOf value Is Date
                            dbParameterObject.OleDbType = OleDb.OleDbType.Date
                        Case TypeOf value Is DateTime
                            dbParameterObject.OleDbType = OleDb.OleDbType.Date
                    End Select
                    Return dbParameterObject

                Case DBMSEnum.deSQLServer
                    Dim dbParameterObject As SqlClient.SqlParameter
                    dbParameterObject = New SqlClient.SqlParameter(name, value)
                    Select Case True
                        Case TypeOf value Is String
                            dbParameterObject.DbType = DbType.String
                        Case TypeOf value Is Decimal
                            dbParameterObject.DbType = DbType.Decimal
                        Case TypeOf value Is Int16
                            dbParameterObject.DbType = DbType.Int16
                        Case TypeOf value Is Int32
                            dbParameterObject.DbType = DbType.Int32
                        Case TypeOf value Is Date
                            dbParameterObject.DbType = DbType.DateTime
                        Case TypeOf value Is DateTime
                            dbParameterObject.DbType = DbType.Date
                        Case TypeOf value Is DBNull

                    End Select
                    Return dbParameterObject


                Case Else
                    Return Nothing
            End Select

        End Function
        ''' <summary>
        ''' Disposes a data adapter object along with its' commands
        ''' </summary>
        Public Sub DisposeDataAdapter(dataAdapter As IDataAdapter, Optional disposeCommands As Boolean = True)

            If disposeCommands Then
                Select Case True
                    Case TypeOf dataAdapter Is System.Data.OleDb.OleDbDataAdapter
                        Dim A As System.Data.OleDb.OleDbDataAdapter
                        A = dataAdapter
                        If A.SelectCommand IsNot Nothing Then
                            A.SelectCommand.Dispose()
                        End If
                        If A.UpdateCommand IsNot Nothing Then
                            A.UpdateCommand.Dispose()
                        End If
                        If A.DeleteCommand IsNot Nothing Then
                            A.DeleteCommand.Dispose()
                        End If
                        If A.InsertCommand IsNot Nothing Then
                            A.InsertCommand.Dispose()
                        End If
                        A = Nothing

                    Case TypeOf dataAdapter Is System.Data.SqlClient.SqlDataAdapter
                        Dim A As System.Data.SqlClient.SqlDataAdapter
                        A = dataAdapter
                        If A.SelectCommand IsNot Nothing Then
                            A.SelectCommand.Dispose()
                        End If
                        If A.UpdateCommand IsNot Nothing Then
                            A.UpdateCommand.Dispose()
                        End If
                        If A.DeleteCommand IsNot Nothing Then
                            A.DeleteCommand.Dispose()
                        End If
                        If A.InsertCommand IsNot Nothing Then
                            A.InsertCommand.Dispose()
                        End If
                        A = Nothing

                End Select
            End If
            CType(dataAdapter, IDisposable).Dispose()

        End Sub

        ''' <summary>
        ''' Returns a data table from a command text
        ''' </summary>
        Public Function GetDataTable(selectCommand As String) As DataTable
            Dim Result As DataTable
            Dim a As IDataAdapter = Nothing
            Result = GetDataTable(selectCommand, a, Nothing)
            If Not a Is Nothing Then
                DisposeDataAdapter(a)
            End If
            Return Result
        End Function

        ''' <summary>
        ''' Applies a SQL statement to the database and returns a data adapter object with the output of the query
        ''' </summary>
        ''' <param name="selectCommand">The command text to be executed</param>
        ''' <param name="transaction">The transaction in which to load the command</param>
        Public Function GetDataTable(selectCommand As String, ByRef dataAdapter As IDataAdapter, transaction As IDbTransaction, ByVal ParamArray parameters() As Object) As DataTable

            Dim resultTable As DataTable
            Dim dataAdapterOleDb As System.Data.OleDb.OleDbDataAdapter
            Dim dataAdapterSqlClient As SqlClient.SqlDataAdapter
            Dim command As IDbCommand

            SyncLock _database
                command = GetNewCommandObject(selectCommand, transaction, parameters)

                Select Case _database.Connection.DBMS

                    Case DBMSEnum.deAccess
                        dataAdapterOleDb = New System.Data.OleDb.OleDbDataAdapter(command)
                        dataAdapterOleDb.SelectCommand.Transaction = transaction
                        dataAdapter = dataAdapterOleDb
                        resultTable = New DataTable
                        dataAdapterOleDb.Fill(resultTable)
                        Return resultTable
                    Case DBMSEnum.deSQLServer
                        dataAdapterSqlClient = New System.Data.SqlClient.SqlDataAdapter(command)
                        dataAdapterSqlClient.SelectCommand.Transaction = transaction
                        dataAdapter = dataAdapterSqlClient
                        resultTable = New DataTable
                        dataAdapterSqlClient.Fill(resultTable)
                        Return resultTable

                    Case Else   'Does not support DBMS
                        Return Nothing
                End Select

            End SyncLock
        End Function

        Public Function UpdateDataTable(dataTable As DataTable, dataAdapter As IDataAdapter, allowUpdate As Boolean, allowInsert As Boolean, allowDelete As Boolean) As Boolean
            Dim dataAdapterOleDb As System.Data.OleDb.OleDbDataAdapter
            Dim dataAdapterSqlClient As SqlClient.SqlDataAdapter

            SyncLock _database
                Try
                    Select Case _database.Connection.DBMS
                        Case DBMSEnum.deAccess
                            dataAdapterOleDb = dataAdapter
                            Dim oCommand As New System.Data.OleDb.OleDbCommandBuilder(dataAdapterOleDb)
                            If allowUpdate = True Then
                                dataAdapterOleDb.UpdateCommand = oCommand.GetUpdateCommand
                            End If
                            If allowInsert = True Then
                                dataAdapterOleDb.InsertCommand = oCommand.GetInsertCommand
                            End If
                            If allowDelete Then
                                dataAdapterOleDb.DeleteCommand = oCommand.GetDeleteCommand
                            End If
                            dataAdapterOleDb.Update(dataTable.GetChanges())

                        Case DBMSEnum.deSQLServer
                            dataAdapterSqlClient = dataAdapter
                            Dim oCommand As New System.Data.SqlClient.SqlCommandBuilder(dataAdapterSqlClient)
                            If allowUpdate = True Then
                                dataAdapterSqlClient.UpdateCommand = oCommand.GetUpdateCommand
                            End If
                            If allowInsert = True Then
                                dataAdapterSqlClient.InsertCommand = oCommand.GetInsertCommand
                            End If
                            If allowDelete Then
                                dataAdapterSqlClient.DeleteCommand = oCommand.GetDeleteCommand
                            End If
                            dataAdapterSqlClient.Update(dataTable.GetChanges())
                    End Select
                    Return True

                Catch ex As System.Data.OleDb.OleDbException
                    MessageBox.Show(ex.ToString, Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Catch ex As System.Data.SqlClient.SqlException
                    MessageBox.Show(ex.ToString, Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Catch ex As Exception
                    Application.ThrowException(ex)
                End Try

            End SyncLock
        End Function

        Public Function ExecuteNonQuery(Byval commandText As String, Optional ByVal transaction As System.Data.IDbTransaction = Nothing) As Integer
            Dim command As IDbCommand

            SyncLock _database
                command = GetNewCommandObject(commandText, transaction)
                Try
                    Return command.ExecuteNonQuery
                Finally
                    If Not command Is Nothing Then
                        command.Dispose()
                    End If
                End Try

            End SyncLock
        End Function

        ''' <summary>
        ''' Executes a non query command
        ''' </summary>
        Public Function ExecuteNonQuery(Byval commandText As String, transaction As System.Data.IDbTransaction, ByVal ParamArray parameters() As Object) As Integer
            Dim command As IDbCommand

            SyncLock _database
                Try
                    command = GetNewCommandObject(commandText, transaction, parameters)
                    Try
                        Return command.ExecuteNonQuery
                    Finally
                        If Not command Is Nothing Then
                            command.Dispose()
                        End If
                    End Try
                Catch ex As Exception
                    Application.ThrowException(ex)
                End Try

            End SyncLock
        End Function

        ''' <summary>
        ''' Executes a command that the caller built on the connection (its parameters from
        ''' GetNewParameterObject). True when it ran, with the number of rows it changed.
        ''' </summary>
        Public Function ExecuteNonQuery(ByVal command As IDbCommand, Optional ByRef rowsAffected As Integer = 0) As Boolean
            SyncLock _database
                Try
                    rowsAffected = command.ExecuteNonQuery
                    Return True
                Catch ex As Exception
                    Application.ThrowException(ex)
                Finally
                    command.Dispose()
                End Try

            End SyncLock
        End Function


        ''' <summary>
        ''' Returns the string value of col from the defined datarow. If the field is null,
        ''' it will return a blank string defined as ""
        ''' </summary>
        Public Function GetSafeString(dataRow As DataRow, colKey As String) As String
            If dataRow.IsNull(colKey) Then
                Return ""
            Else
                Return CStr(dataRow.Item(colKey))
            End If

        End Function

        ''' <summary>
        ''' Returns a correctly coded replace null statement based on the database type engine
        ''' </summary>
        Public Function GetReplaceNullStatement(exprToEvaluate As String, isNotNullValue As String, isNullValue As String) As String
            If _database.DBMS = DBMSEnum.deAccess Then
                Return "IIF(ISNULL(" & exprToEvaluate & ")," & isNullValue & "," & isNotNullValue & ")"
            Else
                If exprToEvaluate = isNotNullValue Then
                    Return "ISNULL(" & exprToEvaluate & "," & isNullValue & ")"
                Else
                    Return "CASE WHEN " & exprToEvaluate & " IS NULL THEN " & isNullValue & " Else " & isNotNullValue & " END"
                End If
            End If
        End Function

        ''' <summary>
        ''' Returns a type based on a data type enum
        ''' </summary>
        <CLSCompliant(False)> _
        Public Function GetDataType(dataType As EvmeVio.DataTypeEnum) As System.Type
            Select Case dataType
                Case EvmeVio.DataTypeEnum.dtMoney, EvmeVio.DataTypeEnum.dtBigInt,
                         EvmeVio.DataTypeEnum.dtIdentity, EvmeVio.DataTypeEnum.dtSmallInt,
                         EvmeVio.DataTypeEnum.dtInteger, EvmeVio.DataTypeEnum.dtMoney

                    Return GetType(Integer)

                Case EvmeVio.DataTypeEnum.dtBoolean
                    Return GetType(Boolean)

                Case EvmeVio.DataTypeEnum.dtDateTime
                    Return GetType(Date)

                Case EvmeVio.DataTypeEnum.dtDate
                    Return GetType(Date)

                Case EvmeVio.DataTypeEnum.dtVarchar, EvmeVio.DataTypeEnum.dtMemo
                    Return GetType(String)

                Case EvmeVio.DataTypeEnum.dtFloat, EvmeVio.DataTypeEnum.dtFloat, EvmeVio.DataTypeEnum.dtReal
                    Return GetType(Double)

                Case EvmeVio.DataTypeEnum.dtNumeric
                    Return GetType(Decimal)

                Case Else
                    Return GetType(String)
            End Select
        End Function

        Private Sub OpenConnection()
            Dim sConnectionString As String

            Select Case _database.Connection.DBMS
                Case DBMSEnum.deAccess
                    _connection = New System.Data.OleDb.OleDbConnection()
                    sConnectionString = _database.Connection.ConnectionString
                Case DBMSEnum.deSQLServer
                    _connection = New System.Data.SqlClient.SqlConnection()
                    Dim oUtils As New LormeVio.CUtils
                    sConnectionString = _database.Connection.ConnectionString
                    sConnectionString = oUtils.SetTagParameter(sConnectionString, "Provider", "", ";", True)
                    sConnectionString = oUtils.SetTagParameter(sConnectionString, "OLE DB Services", "", ";", True)
                    sConnectionString = oUtils.SetTagParameter(sConnectionString, "Pooling", "false", ";", True)
                Case Else
                    Exit Sub
            End Select
            _connection.ConnectionString = sConnectionString
            _connection.Open()
            _database.DotNetConnectionOpen = True
        End Sub

        Private Sub CloseConnection()

            If Not _connection Is Nothing Then
                _connection.Close()
                _connection.Dispose()
                _connection = Nothing
                _database.DotNetConnectionOpen = False
            End If
        End Sub

        Public Sub New()
            _database = Application.AppObject.Database
            If _database.Connection IsNot Nothing Then
                OpenConnection()
            End If
        End Sub

        <CLSCompliant(False)> _
        Public Sub New(databaseObject As RalleRix.CDatabase)
            _database = databaseObject
            If _database.Connection IsNot Nothing Then
                OpenConnection()
            End If
        End Sub

        Private Sub _database_ConnectionClosed(ByVal DatabaseID As String) Handles _database.ConnectionClosed
            CloseConnection()
        End Sub

        Private Sub _database_ConnectionOpened(ByRef Result As Boolean, ByRef LoginInfo As RalleRix.CLoginInfo) Handles _database.ConnectionOpened
            If Result Then
                If _connection Is Nothing Then
                    OpenConnection()
                End If
            End If
        End Sub

        Public Function SelectDatabase(Optional ByVal Timeout As Integer = 30, Optional ByVal ShowAsWelcome As Boolean = True) As Boolean
            Return _database.SelectDatabase(Timeout, ShowAsWelcome)
        End Function

        Public Function OpenLastDatabase() As Boolean
            Return _database.OpenLastDatabase()
        End Function

        Public Sub CloseDatabase()
            If Not _database Is Nothing Then
                _database.CloseDatabase()
            End If
            CloseConnection()
        End Sub

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    CloseDatabase()
                    If System.Runtime.InteropServices.Marshal.IsComObject(_database) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(_database)
                    _database = Nothing

                End If
            End If
            Me.disposedValue = True
        End Sub


        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

    End Class
End Namespace
