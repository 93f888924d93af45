// Framework stand-in: the core's database management (SydeTor.CDBManagement), whose selector
// lets the user choose a company database of a DBMS. The stand-in has one database to offer: the
// SQL Server company the framework has open; it has no Access databases.
namespace Tordezo.Stubs.Framework
{
    /// <summary>
    /// GetConnectionString answers only for SQL Server with NewDatabase false and an open
    /// connection. It splits the application's connection string into the ref arguments, sets the
    /// protocol to TCP/IP and returns the rebuilt string. Any other case returns "" and leaves the
    /// arguments unchanged.
    /// </summary>
    public class CDBManagementClass : SydeTor.CDBManagement
    {
        public string GetConnectionString(SysaFen.DBMSEnum DBMS, ref string Server, ref string Database, ref string UserID, ref string Password, ref SydeTor.NetworkProtocolEnum NetworkProtocol, bool NewDatabase = false)
        {
            SysaFen.CConnection connection = new RalleRix.CAppObjectClass().Application.Database.Connection;
            if (DBMS != SysaFen.DBMSEnum.deSQLServer || NewDatabase || connection == null)
                return "";
            var builder = new System.Data.SqlClient.SqlConnectionStringBuilder(connection.ConnectionString);
            Server = builder.DataSource;
            Database = builder.InitialCatalog;
            UserID = builder.UserID;
            Password = builder.Password;
            NetworkProtocol = SydeTor.NetworkProtocolEnum.npeTCPIP;
            return builder.ConnectionString;
        }

        #region Declared by the interfaces, not called: they throw
        void global::SydeTor._CDBManagement.ExtractConnectionStringInfo(global::SysaFen.DBMSEnum DBMS, global::System.String ConnectionString, ref global::System.String UserName, ref global::System.String Password, ref global::System.String Database, ref global::System.String Server, ref global::SydeTor.NetworkProtocolEnum NetworkProtocol) { throw new global::System.NotImplementedException(); }
        global::System.String global::SydeTor._CDBManagement.BuildConnectionString(global::SysaFen.DBMSEnum DBMS, global::System.String Server, global::System.String Database, global::System.String UserID, global::System.String Password, global::SydeTor.NetworkProtocolEnum NetworkProtocol) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CConnection global::SydeTor._CDBManagement.OpenDatabaseEx(global::System.String ConnectionString, global::System.Int32 TimeOut, global::System.Boolean Silent) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CConnection global::SydeTor._CDBManagement.OpenDatabase(ref global::SysaFen.DBMSEnum DBMS, ref global::System.String Server, ref global::System.String Database, ref global::System.String UserID, ref global::System.String Password, ref global::SydeTor.NetworkProtocolEnum NetworkProtocol, global::System.Int32 TimeOut, global::System.Boolean Silent) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CConnection global::SydeTor._CDBManagement.OpenDatabaseFromConnectionString(global::System.String ConnectionString, ref global::System.String Server, ref global::System.String Database, global::System.Int32 TimeOut, global::System.Boolean Silent) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CConnection global::SydeTor._CDBManagement.CreateDatabase(global::SysaFen.DBMSEnum DBMS, ref global::System.String Server, ref global::System.String Database, ref global::System.String UserID, ref global::System.String Password, ref global::SydeTor.NetworkProtocolEnum NetworkProtocol) { throw new global::System.NotImplementedException(); }
        global::SysaFen.DBMSEnum global::SydeTor._CDBManagement.GetDBMSFromConnectionString(global::System.String ConnectionString) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
