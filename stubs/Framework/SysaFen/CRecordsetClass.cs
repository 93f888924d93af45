// Framework stand-in: a recordset of the framework (SysaFen.CRecordset), the rows of a query read
// at once into memory, walked with a current row.
using System.Data;

namespace SysaFen
{
    public class CRecordsetClass : CRecordset
    {
        DataTable _table;
        int _position;

        internal void Open(Tordezo.Stubs.Framework.CConnectionClass connection, string commandText, int timeOut, object parameters)
        {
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
        void global::SysaFen._CRecordset.Find(global::System.String Query) { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.Delete() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.DeleteBatch() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.Requery() { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CRecordset.Resync(global::System.Boolean ResyncAll, global::EvmeVio.DataSetResyncEnum ResyncValues) { throw new global::System.NotImplementedException(); }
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
