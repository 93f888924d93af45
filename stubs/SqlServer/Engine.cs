// SQL Server stand-in: runs a client's statements on the SQLite database file (Mono.Data.Sqlite)
// and writes their results as TDS tokens: result sets typed from the columns' declared types,
// row counts, SqlException errors. SET FMTONLY and SET NO_BROWSETABLE, which SqlClient sends for
// schema and key information (SqlCommandBuilder), are kept per connection.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace Tordezo.Stubs.SqlServer
{
    public class Engine : IDisposable
    {
        readonly SqliteConnection _connection;
        bool _formatOnly, _browse;

        public Engine(string dbFile)
        {
            _connection = new SqliteConnection("Data Source=" + dbFile + ";Version=3;");
            _connection.Open();
            using (var command = _connection.CreateCommand())
            {
                command.CommandText = "PRAGMA busy_timeout = 10000";
                command.ExecuteNonQuery();
            }
        }

        public void Dispose() { _connection.Dispose(); }

        public void Batch(string sql, TdsWriter w)
        {
            Run(sql, null, w, TdsWriter.DoneToken);
        }

        public void Rpc(string sql, Dictionary<string, object> parameters, TdsWriter w)
        {
            if (Run(sql, parameters, w, TdsWriter.DoneInProcToken))
            {
                w.ReturnStatus(0);
                w.Done(TdsWriter.DoneProcToken, 0, 0, 0);
            }
            else
                w.Done(TdsWriter.DoneProcToken, TdsWriter.DoneError, 0, 0);
        }

        bool Run(string sql, Dictionary<string, object> parameters, TdsWriter w, byte doneToken)
        {
            List<string> statements = SqlTranslator.Split(sql);
            if (statements.Count == 0) statements.Add("");
            for (int i = 0; i < statements.Count; i++)
            {
                bool last = i == statements.Count - 1;
                ushort more = last && doneToken == TdsWriter.DoneToken ? (ushort)0 : TdsWriter.DoneMore;
                try
                {
                    // Written whole or not at all: a failure halfway leaves only the error.
                    var part = new TdsWriter();
                    Statement(statements[i], parameters, part, doneToken, more);
                    w.Bytes(part.ToArray());
                }
                catch (Exception e)
                {
                    // The batch stops here, but the options SqlClient resets at its end still apply.
                    for (int j = i + 1; j < statements.Count; j++) SetOption(statements[j]);
                    // Every failure is reported as error 50000 with the exception's message,
                    // whereas SQL Server gives each error its own number, severity and state.
                    w.Error(50000, e.Message);
                    if (doneToken == TdsWriter.DoneToken)
                        w.Done(TdsWriter.DoneToken, TdsWriter.DoneError, 0, 0);
                    return false;
                }
            }
            return true;
        }

        void Statement(string sql, Dictionary<string, object> parameters, TdsWriter w, byte doneToken, ushort more)
        {
            if (SetOption(sql) || sql.Length == 0)
            {
                w.Done(doneToken, more, 0, 0);
                return;
            }

            string verb = Regex.Match(sql, @"^\(*\s*(\w+)").Groups[1].Value.ToUpperInvariant();
            bool query = verb == "SELECT" || verb == "WITH";
            if (_formatOnly && !query)
            {
                w.Done(doneToken, more, 0, 0);
                return;
            }

            using (var command = _connection.CreateCommand())
            {
                command.CommandText = SqlTranslator.Translate(sql);
                if (parameters != null)
                    foreach (KeyValuePair<string, object> p in parameters)
                        if (Regex.IsMatch(command.CommandText, Regex.Escape(p.Key) + @"(?![\w@#$])", RegexOptions.IgnoreCase))
                            command.Parameters.Add(new SqliteParameter(p.Key, Bindable(p.Value)));

                if (query)
                    Query(command, w, doneToken, more);
                else
                {
                    int count = command.ExecuteNonQuery();
                    ushort cmd = verb == "INSERT" ? (ushort)0xC3 : verb == "UPDATE" ? (ushort)0xC5 : verb == "DELETE" ? (ushort)0xC4 : (ushort)0;
                    w.Done(doneToken, (ushort)(more | (cmd != 0 ? TdsWriter.DoneCount : 0)), cmd, cmd != 0 ? count : 0);
                }
            }
        }

        bool SetOption(string sql)
        {
            Match set = Regex.Match(sql, @"^SET\s+(\w+)\s+(ON|OFF)$", RegexOptions.IgnoreCase);
            if (!set.Success) return false;
            bool on = set.Groups[2].Value.ToUpperInvariant() == "ON";
            string option = set.Groups[1].Value.ToUpperInvariant();
            // Only FMTONLY and NO_BROWSETABLE take effect. Any other SET option given as ON or
            // OFF, NOCOUNT among them, is accepted and ignored, so row counts are still sent where
            // SQL Server would leave them out.
            if (option == "FMTONLY") _formatOnly = on;
            if (option == "NO_BROWSETABLE") _browse = on;
            return true;
        }

        static object Bindable(object value)
        {
            return value ?? DBNull.Value;
        }

        void Query(SqliteCommand command, TdsWriter w, byte doneToken, ushort more)
        {
            // Key information asks SQLite for the key columns (text primary keys too); the columns it adds are hidden.
            using (var reader = command.ExecuteReader(_browse ? CommandBehavior.KeyInfo : CommandBehavior.Default))
            {
                int n = reader.VisibleFieldCount;
                var rows = new List<object[]>();
                if (!_formatOnly)
                    while (reader.Read())
                    {
                        var row = new object[n];
                        for (int i = 0; i < n; i++) row[i] = Value(reader, i);
                        rows.Add(row);
                    }

                var columns = new List<Column>();
                var tables = new List<string>();
                DataTable schema = _browse ? reader.GetSchemaTable() : null;
                for (int i = 0; i < n; i++)
                {
                    // An expression without an alias has no name in SQL Server.
                    string name = reader.GetName(i);
                    // Any name holding a space, bracket, quote or operator sign is blanked,
                    // including an alias such as [Total due], which SQL Server would keep.
                    var c = new Column { Name = Regex.IsMatch(name, @"[\s()'|*+,]") ? "" : name };
                    SetType(c, reader.GetDataTypeName(i), rows, i);
                    if (schema != null)
                    {
                        DataRow s = schema.Rows[i];
                        string table = s["BaseTableName"] as string;
                        string baseColumn = s["BaseColumnName"] as string;
                        if (string.IsNullOrEmpty(table) || string.IsNullOrEmpty(baseColumn))
                        {
                            c.Expression = true;
                            c.ReadOnly = true;
                        }
                        else
                        {
                            if (!tables.Contains(table)) tables.Add(table);
                            c.Table = tables.IndexOf(table) + 1;
                            c.Key = s["IsKey"] is bool && (bool)s["IsKey"];
                            c.Identity = s["IsAutoIncrement"] is bool && (bool)s["IsAutoIncrement"];
                            c.NotNull = s["AllowDBNull"] is bool && !(bool)s["AllowDBNull"];
                            if (!string.Equals(baseColumn, c.Name, StringComparison.OrdinalIgnoreCase)) c.BaseColumn = baseColumn;
                        }
                    }
                    columns.Add(c);
                }

                w.ColMetaData(columns);
                if (schema != null) w.BrowseInfo(tables, columns);
                foreach (object[] row in rows) w.Row(columns, row);
                w.Done(doneToken, (ushort)(more | TdsWriter.DoneCount), 0xC1, rows.Count);
            }
            // SqlClient sends no reset after a schema query made with parameters: the options last for one query.
            if (_formatOnly) _formatOnly = _browse = false;
        }

        // The stored value; a declared type's conversion that fails gives the raw text.
        static object Value(SqliteDataReader reader, int i)
        {
            try
            {
                return reader.GetValue(i);
            }
            catch (Exception e) when (e is FormatException || e is InvalidCastException || e is OverflowException)
            {
                return reader.GetString(i);
            }
        }

        // The column's type as SQL Server would give it: from the declared type, else from its values.
        static void SetType(Column c, string declared, List<object[]> rows, int i)
        {
            string d = (declared ?? "").ToUpperInvariant();
            // MONEY is described as decimal(19,4), every declared date or time type as datetime,
            // and CHAR or VARCHAR as nvarchar. SQL Server keeps money, date, time, datetime2 and
            // the non-Unicode types apart.
            if (d == "UNIQUEIDENTIFIER") c.Type = ColumnType.Guid;
            else if (d.Contains("BIGINT")) c.Type = ColumnType.BigInt;
            else if (d.Contains("INT")) c.Type = ColumnType.Int;
            else if (d.Contains("BIT") || d == "BOOLEAN") c.Type = ColumnType.Bit;
            else if (d.Contains("FLOAT") || d.Contains("REAL") || d.Contains("DOUBLE")) c.Type = ColumnType.Float;
            else if (d.Contains("MONEY")) { c.Type = ColumnType.Decimal; c.Precision = 19; c.Scale = 4; }
            else if (d.StartsWith("DECIMAL") || d.StartsWith("NUMERIC"))
            {
                c.Type = ColumnType.Decimal;
                Match m = Regex.Match(d, @"\((\d+)\s*(,\s*(\d+))?\)");
                if (m.Success)
                {
                    c.Precision = byte.Parse(m.Groups[1].Value);
                    c.Scale = m.Groups[3].Success ? byte.Parse(m.Groups[3].Value) : (byte)0;
                }
            }
            else if (d.Contains("DATE") || d.Contains("TIME")) c.Type = ColumnType.DateTime;
            else if (d.Contains("IMAGE") || d.Contains("BINARY") || d.Contains("BLOB")) c.Type = ColumnType.VarBinary;
            else if (d.Contains("CHAR") || d.Contains("TEXT") || d.Contains("CLOB"))
            {
                // A declared length is kept (SqlCommandBuilder takes no nvarchar(max) column as a key).
                c.Type = ColumnType.NVarChar;
                Match m = Regex.Match(d, @"CHAR\s*\((\d+)\)");
                if (m.Success && int.Parse(m.Groups[1].Value) <= 4000) c.Length = int.Parse(m.Groups[1].Value);
            }
            else
            {
                // An expression: typed by what it holds.
                c.Type = ColumnType.NVarChar;
                bool any = false, allInt = true, fitsInt = true, allNumber = true, allBytes = true, allDates = true;
                foreach (object[] row in rows)
                {
                    object v = row[i];
                    if (v == null || v is DBNull) continue;
                    any = true;
                    bool isInt = v is long || v is int || v is short || v is byte;
                    allInt &= isInt;
                    if (isInt) fitsInt &= Convert.ToInt64(v) >= int.MinValue && Convert.ToInt64(v) <= int.MaxValue;
                    allNumber &= isInt || v is double || v is float || v is decimal;
                    allBytes &= v is byte[];
                    allDates &= v is string && Regex.IsMatch((string)v, @"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$");
                }
                if (!any)
                {
                    if (d == "INTEGER") c.Type = ColumnType.Int;
                }
                else if (allInt) c.Type = fitsInt ? ColumnType.Int : ColumnType.BigInt;
                else if (allNumber) c.Type = ColumnType.Float;
                else if (allBytes) c.Type = ColumnType.VarBinary;
                else if (allDates) c.Type = ColumnType.DateTime;
            }
        }
    }
}
