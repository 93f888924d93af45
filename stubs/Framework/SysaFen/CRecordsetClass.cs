// Framework stand-in: a recordset of the framework (SysaFen.CRecordset), the rows of a query read
// at once into memory, walked with a current row.
using System.Data;

namespace SysaFen
{
    /// <summary>
    /// Open fills a DataTable through the connection and keeps the command, timeout and parameters,
    /// so that Resync can fill it again and go back to row 0. The current row is a bare index that
    /// the Move methods shift freely; EOF and BOF only report when it lies outside the rows. OpenRS
    /// ignores the open mode and options and passes a timeout of -1. get_Collect ignores Type, and
    /// Resync ignores both of its arguments.
    /// </summary>
    public class CRecordsetClass : CRecordset
    {
        DataTable _table;
        int _position;

        Tordezo.Stubs.Framework.CConnectionClass _connection;
        string _commandText;
        int _timeOut;
        object _parameters;

        internal void Open(Tordezo.Stubs.Framework.CConnectionClass connection, string commandText, int timeOut, object parameters)
        {
            _connection = connection;
            _commandText = commandText;
            _timeOut = timeOut;
            _parameters = parameters;
            _table = connection.Fill(commandText, timeOut, parameters);
            _position = 0;
        }

        public bool OpenRS(ref CConnection Connection, string CommandText, EvmeVio.OpenModeEnum OpenMode, EvmeVio.OpenOptionsEnum OpenOptions, object Parameters)
        {
            Open((Tordezo.Stubs.Framework.CConnectionClass)Connection, CommandText, -1, Parameters);
            return true;
        }

        public void CloseRecordset()
        {
            _table = null;
        }

        public EvmeVio.DatasetStateEnum State
        {
            get { return _table == null ? EvmeVio.DatasetStateEnum.dsStateClosed : EvmeVio.DatasetStateEnum.dsStateOpen; }
        }

        public bool EOF { get { return _position >= _table.Rows.Count; } }
        public bool BOF { get { return _position < 0 || _table.Rows.Count == 0; } }
        public bool HasRecords { get { return _table.Rows.Count > 0; } }
        public int RecordCount { get { return _table.Rows.Count; } }

        public void MoveNext() { _position++; }
        public void MovePrevious() { _position--; }
        public void Move(int Count) { _position += Count; }
        public bool MoveFirst() { _position = 0; return HasRecords; }
        public bool MoveLast() { _position = _table.Rows.Count - 1; return HasRecords; }

        /// <summary>The fields of the current row.</summary>
        public CFields Fields
        {
            get { return new Tordezo.Stubs.Framework.CFieldsClass(EOF || BOF ? null : _table.Rows[_position], _table.Columns); }
        }

        /// <summary>The value of the current row's column (by name or 0-based position); null for DBNull.</summary>
        public object get_Collect(object Index, ADODB.DataTypeEnum Type)
        {
            object value = Index is string ? _table.Rows[_position][(string)Index] : _table.Rows[_position][System.Convert.ToInt32(Index)];
            return value is System.DBNull ? null : value;
        }

        /// <summary>
        /// Goes to the first row whose column equals the value of a criterion "Column=value" or
        /// "Column='value'", else past the last row (EOF).
        /// </summary>
        public void Find(string Query)
        {
            // The column is everything before the first '='. Values are compared as text through
            // Convert.ToString, so "Name='O''Brien'" looks for O'Brien.
            int equals = Query.IndexOf('=');
            string column = Query.Substring(0, equals).Trim(), value = Query.Substring(equals + 1).Trim();
            if (value.Length > 1 && value[0] == '\'' && value[value.Length - 1] == '\'')
                value = value.Substring(1, value.Length - 2).Replace("''", "'");
            for (_position = 0; !EOF; _position++)
                if (System.Convert.ToString(_table.Rows[_position][column]) == value)
                    return;
        }

        /// <summary>Reads the rows of the query again.</summary>
        public void Resync(bool ResyncAll, EvmeVio.DataSetResyncEnum ResyncValues)
        {
            _table = _connection.Fill(_commandText, _timeOut, _parameters);
            _position = 0;
        }

        #region Declared by the interfaces, not called: they throw
        event global::SysaFen.__CRecordset_InitialFetchCompleteEventHandler global::SysaFen.__CRecordset_Event.InitialFetchComplete { add { } remove { } }
        event global::SysaFen.__CRecordset_FetchProgressEventHandler global::SysaFen.__CRecordset_Event.FetchProgress { add { } remove { } }
        event global::SysaFen.__CRecordset_FetchCompleteEventHandler global::SysaFen.__CRecordset_Event.FetchComplete { add { } remove { } }
        event global::SysaFen.__CRecordset_FieldsResettedEventHandler global::SysaFen.__CRecordset_Event.FieldsResetted { add { } remove { } }
        void global::SysaFen._CRecordset.Cancel() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.CancelUpdate() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.CancelBatch() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.AddNew() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::SysaFen._CRecordset.OpenRSFromStream(global::ADODB.Stream Stream) { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.Delete() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.DeleteBatch() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.Requery() { throw new global::System.NotImplementedException(); }
        global::System.Object global::SysaFen._CRecordset.get_Bookmark() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.set_Bookmark(ref global::System.Object p0) { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.Sort(ref global::System.String Field) { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.Update() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.UpdateBatch(global::System.Boolean Force) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::SysaFen._CRecordset.get_CacheSize() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.set_CacheSize(ref global::System.Int32 p0) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::SysaFen._CRecordset.get_PageSize() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.set_PageSize(ref global::System.Int32 p0) { throw new global::System.NotImplementedException(); }
        global::System.Int32 global::SysaFen._CRecordset.get_AbsolutePage() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.set_AbsolutePage(ref global::System.Int32 p0) { throw new global::System.NotImplementedException(); }
        global::System.Object global::SysaFen._CRecordset.get_GetRows(ref global::System.Int32 Rows, ref global::System.Object Start, ref global::System.Object Fields) { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.ReplaceNull() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::SysaFen._CRecordset.ResolveConflicts(ref global::EvmeVio.CConflicts Conflicts) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
