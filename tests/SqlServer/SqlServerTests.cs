// Tests of the SQL Server stand-in (stubs/SqlServer): started as its own process on a free port
// with a new database file, and used through System.Data.SqlClient as the suite uses it.
using System;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Xunit;

namespace Tordezo.Stubs.SqlServer.Tests
{
    public sealed class ServerFixture : IDisposable
    {
        readonly Process _server;
        readonly string _dbFile = Path.Combine(Path.GetTempPath(), "Tordezo-" + Guid.NewGuid().ToString("N") + ".db");
        public readonly string ConnectionString;

        public ServerFixture()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();

            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServer.exe");
            _server = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" " + port + " \"" + _dbFile + "\"") { UseShellExecute = false });
            ConnectionString = "Data Source=127.0.0.1," + port + ";Initial Catalog=Tordezo;User ID=sa;Password=Tordezo;Pooling=false";
            for (int i = 0; i < 100; i++)
            {
                try { using (new TcpClient("127.0.0.1", port)) return; }
                catch (SocketException) { Thread.Sleep(100); }
            }
        }

        public SqlConnection Open()
        {
            var connection = new SqlConnection(ConnectionString);
            connection.Open();
            return connection;
        }

        public void Dispose()
        {
            _server.Kill();
            _server.WaitForExit();
            File.Delete(_dbFile);
        }
    }

    public class SqlServerTests : IClassFixture<ServerFixture>
    {
        readonly ServerFixture _server;
        public SqlServerTests(ServerFixture server) { _server = server; }

        static object Scalar(SqlConnection c, string sql, params object[] values)
        {
            using (var command = new SqlCommand(sql, c))
            {
                for (int i = 0; i < values.Length; i++) command.Parameters.AddWithValue("@" + (i + 1), values[i]);
                return command.ExecuteScalar();
            }
        }

        static int NonQuery(SqlConnection c, string sql, params object[] values)
        {
            using (var command = new SqlCommand(sql, c))
            {
                for (int i = 0; i < values.Length; i++) command.Parameters.AddWithValue("@" + (i + 1), values[i]);
                return command.ExecuteNonQuery();
            }
        }

        [Fact]
        public void CreateReadUpdateDeleteWithoutParameters()
        {
            using (SqlConnection c = _server.Open())
            {
                Assert.Equal(1, NonQuery(c, "INSERT INTO DynaRoles (RoleGUID, RoleName, RoleType) VALUES ('{R1}', 'Clerks', 2)"));
                Assert.Equal("Clerks", Scalar(c, "SELECT RoleName FROM DynaRoles WHERE RoleType = 2"));
                Assert.Equal(1, NonQuery(c, "UPDATE DynaRoles SET RoleName = 'Sales' WHERE RoleGUID = '{R1}'"));
                Assert.Equal("Sales|2", Scalar(c, "SELECT CAST(ISNULL(RoleName, '') as varchar(100)) + '|' + CAST(ISNULL(RoleType, '') as varchar(100)) FROM DynaRoles"));
                Assert.Equal(1, NonQuery(c, "DELETE FROM DynaRoles WHERE RoleGUID = '{R1}'"));
                Assert.Equal(0, Scalar(c, "SELECT COUNT(*) FROM DynaRoles"));
            }
        }

        [Fact]
        public void CreateReadUpdateDeleteWithParameters()
        {
            using (SqlConnection c = _server.Open())
            {
                var sent = new DateTime(2024, 3, 5, 10, 20, 30);
                for (int i = 0; i < 25; i++)
                    NonQuery(c, "INSERT INTO DynaUserMessages(FromUserName, ToUserName, SentDate, Message, SessionID, IsSystem) VALUES(@1, @2, @3, @4, @5, @6)",
                        "ann", "bob", sent.AddDays(i), "Hello " + i, "S1", false);

                var table = new DataTable();
                using (var command = new SqlCommand("SELECT * FROM DynaUserMessages WHERE ID IN (SELECT TOP 20 ID FROM DynaUserMessages WHERE FromUserName=@1 ORDER BY ID DESC) ORDER BY ID", c))
                {
                    command.Parameters.AddWithValue("@1", "ann");
                    new SqlDataAdapter(command).Fill(table);
                }
                Assert.Equal(20, table.Rows.Count);
                Assert.Equal("Hello 5", table.Rows[0]["Message"]);
                Assert.Equal(sent.AddDays(5), table.Rows[0]["SentDate"]);
                Assert.Equal(false, table.Rows[0]["IsSystem"]);

                Assert.Equal(2024, Scalar(c, "SELECT YEAR(SentDate) As TrxYear FROM DynaUserMessages WHERE SentDate BETWEEN @1 AND @2 GROUP BY YEAR(SentDate)", sent, sent.AddDays(1)));
                Assert.Equal(25, NonQuery(c, "UPDATE DynaUserMessages SET ReadDate = @1 WHERE SessionID = @2", sent, "S1"));
                Assert.Equal(5, NonQuery(c, "DELETE FROM DynaUserMessages WHERE SentDate <= @1 AND ReadDate IS NOT NULL", sent.AddDays(4)));
                Assert.Equal(20, Scalar(c, "SELECT COUNT(*) FROM DynaUserMessages"));
            }
        }

        [Fact]
        public void DataAdapterChangesAreSavedThroughCommandBuilder()
        {
            using (SqlConnection c = _server.Open())
            {
                NonQuery(c, "INSERT INTO DynaUsersPermissions (UserGUID, SecurableObjectType, PermissionGUID, PermissionValue) VALUES (@1, 2, @2, 1)", "{U1}", "{P1}");
                var select = new SqlCommand("SELECT (CAST(ISNULL(UserGUID, '') as varchar(100)) + '|' + CAST(ISNULL(PermissionGUID, '') as varchar(100))) As RowKey, * FROM DynaUsersPermissions WHERE UserGUID = @1", c);
                select.Parameters.AddWithValue("@1", "{U1}");
                var adapter = new SqlDataAdapter(select);
                var table = new DataTable();
                adapter.Fill(table);
                Assert.Equal("{U1}|{P1}", table.Rows[0]["RowKey"]);

                var builder = new SqlCommandBuilder(adapter);
                adapter.UpdateCommand = builder.GetUpdateCommand();
                adapter.InsertCommand = builder.GetInsertCommand();
                adapter.DeleteCommand = builder.GetDeleteCommand();
                table.Rows[0]["PermissionValue"] = false;
                DataRow added = table.NewRow();
                added["UserGUID"] = "{U1}";
                added["PermissionGUID"] = "{P2}";
                table.Rows.Add(added);
                Assert.Equal(2, adapter.Update(table.GetChanges()));

                Assert.Equal(false, Scalar(c, "SELECT PermissionValue FROM DynaUsersPermissions WHERE PermissionGUID = @1", "{P1}"));
                Assert.Equal(2, Scalar(c, "SELECT COUNT(ID) FROM DynaUsersPermissions WHERE UserGUID = @1", "{U1}"));

                // A text primary key is a key too.
                NonQuery(c, "INSERT INTO DynaParams (ParamName, ParamValue) VALUES ('P', '1')");
                var parameters = new SqlDataAdapter("SELECT * FROM DynaParams", c);
                new SqlCommandBuilder(parameters);
                table = new DataTable();
                parameters.Fill(table);
                table.Rows[0]["ParamValue"] = "2";
                Assert.Equal(1, parameters.Update(table));

                // So is a uniqueidentifier.
                NonQuery(c, "INSERT INTO DynaDashboardLayouts (ID, Name) VALUES (@1, 'L')", "{8454C03A-0000-4000-8000-000000000001}");
                var layouts = new SqlDataAdapter("SELECT * FROM DynaDashboardLayouts", c);
                new SqlCommandBuilder(layouts);
                table = new DataTable();
                layouts.Fill(table);
                Assert.Equal(new Guid("{8454C03A-0000-4000-8000-000000000001}"), table.Rows[0]["ID"]);
                table.Rows[0]["Name"] = "M";
                Assert.Equal(1, layouts.Update(table));
            }
        }

        [Fact]
        public void FailingStatementIsSqlException()
        {
            using (SqlConnection c = _server.Open())
            {
                Assert.Throws<SqlException>(() => NonQuery(c, "UPDATE NoSuchTable SET A = 1"));
                Assert.Throws<SqlException>(() => Scalar(c, "SELECT NoSuchColumn FROM DynaParams WHERE ParamName = @1", "Country"));
                Assert.Equal(0, Scalar(c, "SELECT COUNT(*) FROM DynaParams"));
            }
        }
    }
}
