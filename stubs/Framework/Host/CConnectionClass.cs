// Framework stand-in: a database connection of the framework (SysaFen.CConnection) over
// System.Data.SqlClient. Statements take their values as parameters: "?" marks in the text are
// filled in order from Parameters (one value or an array).
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Text;

namespace Tordezo.Stubs.Framework
{
    public class CConnectionClass : SysaFen.CConnection
    {
        SqlConnection _connection;
        SqlTransaction _transaction;

        public string ConnectionString { get; private set; }
        public SysaFen.DBMSEnum DBMS { get { return SysaFen.DBMSEnum.deSQLServer; } }
        public bool Connected { get { return _connection != null && _connection.State == ConnectionState.Open; } }

        public bool OpenConnection(string ConnectionString, string UserID = "", string Password = "", int ConnectionTimeOut = 15)
        {
            var builder = new SqlConnectionStringBuilder(ConnectionString);
            if (!string.IsNullOrEmpty(UserID)) builder.UserID = UserID;
            if (!string.IsNullOrEmpty(Password)) builder.Password = Password;
            builder.ConnectTimeout = ConnectionTimeOut;
            _connection = new SqlConnection(builder.ConnectionString);
            _connection.Open();
            this.ConnectionString = ConnectionString;
            return true;
        }

        public void CloseConnection()
        {
            if (_connection != null)
            {
                _connection.Dispose();
                _connection = null;
            }
        }

        public void BeginTrans(bool WaitTrans = true)
        {
            _transaction = _connection.BeginTransaction();
        }

        public void CommitTrans()
        {
            _transaction.Commit();
            _transaction = null;
        }

        public void RollbackTrans()
        {
            _transaction.Rollback();
            _transaction = null;
        }

        /// <summary>
        /// The command of the text, its "?" marks turned into @p1, @p2… (outside quoted literals)
        /// and filled from the values; a value that is an array gives one parameter per item.
        /// </summary>
        internal SqlCommand Command(string commandText, int timeOut, params object[] values)
        {
            var list = new ArrayList();
            foreach (object value in values)
            {
                if (value is Array && !(value is byte[]))
                    list.AddRange((Array)value);
                else if (value != null && !(value is System.Reflection.Missing))
                    list.Add(value);
            }
            var text = new StringBuilder();
            bool quoted = false;
            int marks = 0;
            foreach (char c in commandText)
            {
                if (c == '\'') quoted = !quoted;
                if (c == '?' && !quoted)
                    text.Append("@p" + (++marks));
                else
                    text.Append(c);
            }
            var command = new SqlCommand(marks > 0 ? text.ToString() : commandText, _connection, _transaction);
            if (timeOut >= 0) command.CommandTimeout = timeOut;
            for (int i = 0; i < list.Count; i++)
                command.Parameters.AddWithValue("@p" + (i + 1), list[i] ?? DBNull.Value);
            return command;
        }

        internal object Scalar(string commandText, params object[] values)
        {
            using (SqlCommand command = Command(commandText, -1, values))
                return command.ExecuteScalar();
        }

        internal int NonQuery(string commandText, params object[] values)
        {
            using (SqlCommand command = Command(commandText, -1, values))
                return command.ExecuteNonQuery();
        }

        internal DataTable Fill(string commandText, int timeOut, object parameters)
        {
            var table = new DataTable();
            using (SqlCommand command = Command(commandText, timeOut, parameters))
            using (var adapter = new SqlDataAdapter(command))
                adapter.Fill(table);
            return table;
        }

        /// <summary>The names of the database's tables, as its catalog lists them, in order.</summary>
        internal System.Collections.Generic.IEnumerable<string> TableNames()
        {
            foreach (DataRow table in Fill("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' ORDER BY TABLE_NAME", -1, null).Rows)
                yield return (string)table["TABLE_NAME"];
        }

        /// <summary>The first value of the first row, or FailValue when there is none.</summary>
        public object ExecuteScalar(string CommandText, object FailValue, int TimeOut = -1, object Parameters = null)
        {
            using (SqlCommand command = Command(CommandText, TimeOut, Parameters))
            {
                object value = command.ExecuteScalar();
                return value == null || value is DBNull ? FailValue : value;
            }
        }

        public int ExecuteCount(string CommandText, int TimeOut = -1, object Parameters = null)
        {
            return Convert.ToInt32(ExecuteScalar(CommandText, 0, TimeOut, Parameters));
        }

        public void Execute(string CommandText, ref int RecordsAffected, ref int Options, int TimeOut = -1, object Parameters = null, bool Silent = false)
        {
            using (SqlCommand command = Command(CommandText, TimeOut, Parameters))
                RecordsAffected = command.ExecuteNonQuery();
        }

        public SysaFen.CRecordset OpenRS(string CommandText, EvmeVio.OpenModeEnum OpenMode, EvmeVio.OpenOptionsEnum OpenOptions = default(EvmeVio.OpenOptionsEnum), object Parameters = null, int CommandTimeout = -1)
        {
            var recordset = new SysaFen.CRecordsetClass();
            recordset.Open(this, CommandText, CommandTimeout, Parameters);
            return recordset;
        }

        /// <summary>
        /// The errors the database reported for the last statement: the stand-in's statements
        /// report theirs by throwing, so the list stays empty.
        /// </summary>
        public SysaFen.CErrors Errors { get { return _errors; } }
        readonly CErrorsClass _errors = new CErrorsClass();

        /// <summary>A command of the text on this connection; OpenRecordset reads its rows.</summary>
        public SysaFen.CCommand BuildCommand(string CommandText, SysaFen.CommandTypeEnum CommandType)
        {
            return new CCommandClass(this, CommandText);
        }

        class CCommandClass : SysaFen.CCommand
        {
            readonly CConnectionClass _connection;
            readonly string _commandText;

            internal CCommandClass(CConnectionClass connection, string commandText)
            {
                _connection = connection;
                _commandText = commandText;
            }

            public SysaFen.CRecordset OpenRecordset()
            {
                var recordset = new SysaFen.CRecordsetClass();
                recordset.Open(_connection, _commandText, -1, null);
                return recordset;
            }
        }

        /// <summary>The date as an SQL literal: 'yyyy-MM-dd', with the time 'yyyy-MM-dd HH:mm:ss'.</summary>
        public string FormatSQLDate(object DateValue, bool UseTime = false)
        {
            DateTime date = Convert.ToDateTime(DateValue);
            return "'" + date.ToString(UseTime ? "yyyy-MM-dd HH:mm:ss" : "yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture) + "'";
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Boolean global::SysaFen._CConnection.RefreshCache() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CConnection.CloseConnectionEx(global::System.Boolean DisconnectOnly) { throw new global::System.NotImplementedException(); }
        global::SysaFen.CRecordset global::SysaFen._CConnection.OpenSchema(global::SysaFen.SchemaEnum Schema, ref global::System.Object[] Restrictions) { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CConnection.SyncViewMetaData() { throw new global::System.NotImplementedException(); }
        event global::SysaFen.__CConnection_ExecuteErrorEventHandler global::SysaFen.__CConnection_Event.ExecuteError { add { } remove { } }
        event global::SysaFen.__CConnection_RequestCurrentUserNameEventHandler global::SysaFen.__CConnection_Event.RequestCurrentUserName { add { } remove { } }
        #endregion
    }
}
