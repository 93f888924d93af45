// Framework stand-in: the company database of the framework (RalleRix.CDatabase), a SQL Server
// database reached with System.Data.SqlClient (here the SQL Server stand-in on 127.0.0.1). Its
// connection string comes from the Database element of the working folder's configuration;
// opening it logs the configured user in and raises ConnectionOpened, closing it
// ConnectionClosed.
using System;
using System.Data.SqlClient;
using System.Xml;

namespace Tordezo.Stubs.Framework
{
    public class CDatabaseClass : RalleRix.CDatabase
    {
        readonly CApplicationClass _application;
        CConnectionClass _connection;
        string _databaseID = "";
        string _databaseName = "";

        public event RalleRix.__CDatabase_ConnectionOpenedEventHandler ConnectionOpened;
        public event RalleRix.__CDatabase_ConnectionClosedEventHandler ConnectionClosed;

        internal CDatabaseClass(CApplicationClass application)
        {
            _application = application;
        }

        /// <summary>The open connection; Nothing while no database is open.</summary>
        public SysaFen.CConnection Connection { get { return _connection; } }
        public SysaFen.DBMSEnum DBMS { get { return SysaFen.DBMSEnum.deSQLServer; } }
        public string DatabaseID { get { return _databaseID; } }
        public string DatabaseName { get { return _databaseName; } }
        public bool DotNetConnectionOpen { get; set; }

        /// <summary>
        /// Opens the database of the connection string and logs the user in: the ID is the
        /// database's name unless given. False, with nothing open, when the server refuses the
        /// connection or the login fails.
        /// </summary>
        internal bool Open(string connectionString, string databaseID, string userName, string password, bool passwordIsHashed)
        {
            CloseDatabase();
            var connection = new CConnectionClass();
            try
            {
                connection.OpenConnection(connectionString);
            }
            catch (SqlException ex)
            {
                _application.LogEvent(ex.Message, RalleRix.EventTypeEnum.etError);
                return false;
            }
            var builder = new SqlConnectionStringBuilder(connectionString);
            _connection = connection;
            _databaseName = builder.InitialCatalog;
            _databaseID = string.IsNullOrEmpty(databaseID) ? _databaseName : databaseID;
            var loginInfo = (RalleRix.CLoginInfo)new RalleRix.CLoginInfoClass();
            loginInfo.UserName = userName ?? "";
            loginInfo.Password = password ?? "";
            loginInfo.PasswordIsHashed = passwordIsHashed;
            bool result = ((CSecurityClass)_application.Security).Login(loginInfo);
            if (ConnectionOpened != null)
                ConnectionOpened(ref result, ref loginInfo);
            if (!result)
                CloseDatabase();
            return result;
        }

        /// <summary>
        /// Opens the database of the connection string, or else of the server and database named;
        /// the login information says who logs in. With none of them named, the company is
        /// selected as SelectDatabase selects it.
        /// </summary>
        public bool OpenDatabase(string Server, string Database, string DBUserName, string DBPassword, ref SydeTor.NetworkProtocolEnum NetworkProtocol, int TimeOut, string ConnectionString, ref RalleRix.CLoginInfo LoginInfo, RalleRix.SelectCompanyOptionEnum CompanyOption = (RalleRix.SelectCompanyOptionEnum)(-1), SysaFen.DBMSEnum DBMS = (SysaFen.DBMSEnum)(-1))
        {
            if (string.IsNullOrEmpty(Server) && string.IsNullOrEmpty(Database) && string.IsNullOrEmpty(ConnectionString))
                return SelectDatabase(TimeOut, false);
            if (string.IsNullOrEmpty(ConnectionString))
            {
                var builder = new SqlConnectionStringBuilder { DataSource = Server ?? "", InitialCatalog = Database ?? "", UserID = DBUserName ?? "", Password = DBPassword ?? "", ConnectTimeout = TimeOut };
                ConnectionString = builder.ConnectionString;
            }
            else
            {
                // An OLE DB string's Provider is dropped: the stand-in's databases are SQL Server ones.
                var oleDb = new System.Data.Common.DbConnectionStringBuilder { ConnectionString = ConnectionString };
                oleDb.Remove("Provider");
                ConnectionString = oleDb.ConnectionString;
            }
            if (LoginInfo == null)
                return Open(ConnectionString, null, "", "", false);
            return Open(ConnectionString, null, LoginInfo.UserName, LoginInfo.Password, LoginInfo.PasswordIsHashed);
        }

        /// <summary>Opens the database that the working folder's configuration names.</summary>
        public bool OpenLastDatabase()
        {
            XmlElement database = _application.DatabaseElement;
            if (database == null)
                return false;
            return Open(database.GetAttribute("ConnectionString"), database.GetAttribute("ID"), database.GetAttribute("UserName"), database.GetAttribute("Password"), false);
        }

        /// <summary>The stand-in's selectors need nothing from the management object they are given.</summary>
        public void SetDBManagementInfo(SydeTor.CDBManagement DBMnagement)
        {
        }

        /// <summary>The stand-in has one database to offer: the configured one, opened without a dialog.</summary>
        public bool SelectDatabase(int TimeOut = 30, bool ShowAsWelcome = true)
        {
            return OpenLastDatabase();
        }

        /// <summary>
        /// Opens the database a startup document names in its Database element's
        /// ConnectionString, else the configured one.
        /// </summary>
        public bool AutoConnect(MSXML2.IXMLDOMDocument2 xmlDocument)
        {
            var document = new XmlDocument();
            document.LoadXml(xmlDocument.xml);
            var database = (XmlElement)document.SelectSingleNode("//Database[@ConnectionString]");
            if (database == null)
                return OpenLastDatabase();
            return Open(database.GetAttribute("ConnectionString"), database.GetAttribute("ID"), database.GetAttribute("UserName"), database.GetAttribute("Password"), false);
        }

        public bool CloseDatabase()
        {
            if (_connection == null)
                return true;
            string id = _databaseID;
            _connection.CloseConnection();
            _connection = null;
            _databaseID = "";
            _databaseName = "";
            ((CSecurityClass)_application.Security).Logout();
            if (ConnectionClosed != null)
                ConnectionClosed(id);
            return true;
        }

        public string GetConnectionInfo()
        {
            return _connection == null ? "" : _connection.ConnectionString;
        }

        /// <summary>
        /// The value of the parameter in the table (DynaParams: ParamName, ParamValue), else the
        /// default, with UsedDefaultValue telling which.
        /// </summary>
        public string GetParam(string ParamName, string DefaultValue, string TableName, ref bool UsedDefaultValue, SysaFen.CConnection Connection, bool ReturnRawValue = false)
        {
            var connection = (CConnectionClass)(Connection ?? _connection);
            object value = connection.Scalar("SELECT ParamValue FROM " + (string.IsNullOrEmpty(TableName) ? "DynaParams" : TableName) + " WHERE ParamName = @p1", ParamName);
            UsedDefaultValue = value == null || value is DBNull;
            return UsedDefaultValue ? DefaultValue : value.ToString();
        }

        public bool SetParam(string ParamName, string Value, string TableName, SysaFen.CConnection Connection)
        {
            var connection = (CConnectionClass)(Connection ?? _connection);
            string table = string.IsNullOrEmpty(TableName) ? "DynaParams" : TableName;
            if (connection.NonQuery("UPDATE " + table + " SET ParamValue = @p1 WHERE ParamName = @p2", Value, ParamName) == 0)
                connection.NonQuery("INSERT INTO " + table + " (ParamName, ParamValue) VALUES (@p1, @p2)", ParamName, Value);
            return true;
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Int32 global::RalleRix._CDatabase.GetConnectionWatchInterval(global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        void global::RalleRix._CDatabase.ResetTableExistCache() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.TableExists(global::System.String TableName, global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.FieldExists(global::System.String TableName, global::System.String FieldName, global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CDatabase.GetCounter(global::System.String CounterName, global::System.String TableName, global::System.Boolean AutoIncrement, global::RalleRix.CounterModeEnum CounterMode, ref global::System.Boolean Success, global::System.Int32 RetryCount, ref global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.SetCounter(ref global::System.String CounterName, global::System.String Value, ref global::System.String TableName, ref global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.ParamExists(global::System.String ParamName, global::System.String TableName, global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::RalleRix.DataObjectOpenMode global::RalleRix._CDatabase.GetDataObjectSearchMode(global::System.String DataObjectKey) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.SetDataObjectSearchMode(global::System.String DataObjectKey, global::RalleRix.DataObjectOpenMode OpenMode) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.RemoveParam(global::System.String ParamName, global::System.String TableName, global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.LogAuditEvent(global::RalleRix.DynaAuditEventEnum AuditEvent, global::System.String Data) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.ShowParams(global::System.String TableName, global::System.String ParamName, global::System.String ParamValue) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.CreateDatabase(global::System.Int32 TimeOut) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CDatabase.GetCurrentLogicalPath() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.CompactDatabase(global::SysaFen.CConnection Connection, global::LormeVio.IProgress Progress) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.BackupDatabase(global::System.String Filename) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.BackupDatabaseEx(global::System.String Filename, global::System.Boolean blnIncludeDb, global::System.Boolean blnIncludeAttach, global::System.Boolean blnIncludeOthers, global::System.Boolean blnForceDisconnection, global::System.Boolean blnIsAutoTask) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.RestoreDatabase(global::System.String Filename) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.RestoreDatabaseEx(global::System.String Filename, ref global::System.String NewConnectionString, global::System.String Caption) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.RepairDB(global::System.String ConnectionString) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.CopyDatabase(global::System.String SourceConnectionString, global::System.String TargetConnectionString, ref global::System.String[] ExclusionList) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.IsDatabaseWritable(global::System.Boolean CheckFullAccess, global::System.Boolean ShowMessage) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::RalleRix._CDatabase.GetSessionCount(global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.IsDatabaseUpToDate(global::System.Int32 SystemDBVersion, global::System.Int32 SystemObjectsVersion) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.UserIsDatabaseAdmin() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.IsFrameworkTable(global::System.String TableName, ref global::VBA.Collection FrameworkTables) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CDatabase.BuildReplaceNullClause(global::System.String FieldName, global::System.Object ReturnValue) { throw new global::System.NotImplementedException(); }
        global::System.String global::RalleRix._CDatabase.BuildReplaceValueClause(global::System.String FieldName, global::System.Object Value, global::System.Object ReturnValue) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::RalleRix._CDatabase.IsSQLServerExpressEdition(global::SysaFen.CConnection Connection) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::LormeVio._ISyncAction.Execute(ref global::LormeVio.IProgress Progress) { throw new global::System.NotImplementedException(); }
        void global::LormeVio._ISyncAction.OnSynchronize(global::System.Boolean showQuestion) { throw new global::System.NotImplementedException(); }
        event global::RalleRix.__CDatabase_BeforeConnectionClosedEventHandler global::RalleRix.__CDatabase_Event.BeforeConnectionClosed { add { } remove { } }
        event global::RalleRix.__CDatabase_AfterConnectionClosedEventHandler global::RalleRix.__CDatabase_Event.AfterConnectionClosed { add { } remove { } }
        event global::RalleRix.__CDatabase_ConnectingEventHandler global::RalleRix.__CDatabase_Event.Connecting { add { } remove { } }
        event global::RalleRix.__CDatabase_ConnectionFailedEventHandler global::RalleRix.__CDatabase_Event.ConnectionFailed { add { } remove { } }
        event global::RalleRix.__CDatabase_DatabaseCreatedEventHandler global::RalleRix.__CDatabase_Event.DatabaseCreated { add { } remove { } }
        event global::RalleRix.__CDatabase_BeforeCreateDatabaseEventHandler global::RalleRix.__CDatabase_Event.BeforeCreateDatabase { add { } remove { } }
        event global::RalleRix.__CDatabase_BeforeOpenDatabaseEventHandler global::RalleRix.__CDatabase_Event.BeforeOpenDatabase { add { } remove { } }
        event global::RalleRix.__CDatabase_BeforeUpdateDatabaseEventHandler global::RalleRix.__CDatabase_Event.BeforeUpdateDatabase { add { } remove { } }
        #endregion
    }
}
