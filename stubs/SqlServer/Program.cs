// SQL Server stand-in: entry point. Listens on 127.0.0.1 at the port from its setting (App.config
// "Port" or the first argument) and serves each client with a TDS session over the SQLite file
// from its setting ("Database" or the second argument), created from database/Tordezo.sql when new.
using System;
using System.Configuration;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Mono.Data.Sqlite;

namespace Tordezo.Stubs.SqlServer
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            int port = int.Parse(args.Length > 0 ? args[0] : ConfigurationManager.AppSettings["Port"] ?? "14330");
            string dbFile = Path.GetFullPath(args.Length > 1 ? args[1] : ConfigurationManager.AppSettings["Database"] ?? "Tordezo.db");

            SqlFunctions.Register();
            if (!File.Exists(dbFile))
                CreateDatabase(dbFile);

            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" + port + ", database " + dbFile);
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                var thread = new Thread(() => new TdsSession(client, dbFile).Run());
                thread.IsBackground = true;
                thread.Start();
            }
        }

        // A new database file gets the suite's schema.
        static void CreateDatabase(string dbFile)
        {
            string schema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tordezo.sql");
            using (var connection = new SqliteConnection("Data Source=" + dbFile + ";Version=3;"))
            {
                connection.Open();
                using (var command = connection.CreateCommand())
                {
                    command.CommandText = File.ReadAllText(schema);
                    command.ExecuteNonQuery();
                }
            }
        }
    }
}
