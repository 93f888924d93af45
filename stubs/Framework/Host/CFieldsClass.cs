// Framework stand-in: the fields of a recordset's current row (SysaFen.CFields), by name or
// position.
using System.Collections;
using System.Data;

namespace Tordezo.Stubs.Framework
{
    public class CFieldsClass : SysaFen.CFields
    {
        readonly DataRow _row;
        readonly DataColumnCollection _columns;

        internal CFieldsClass(DataRow row, DataColumnCollection columns)
        {
            _row = row;
            _columns = columns;
        }

        public int Count { get { return _columns.Count; } }

        public SysaFen.CField this[object Index]
        {
            get
            {
                DataColumn column = Index is string ? _columns[(string)Index] : _columns[System.Convert.ToInt32(Index)];
                if (column == null)
                    throw new System.IndexOutOfRangeException(Index.ToString());
                return new CFieldClass(_row, column);
            }
        }

        public IEnumerator GetEnumerator()
        {
            foreach (DataColumn column in _columns)
                yield return new CFieldClass(_row, column);
        }

        #region Declared by the interfaces, not called: they throw
        void global::SysaFen._CFields.Add(ref global::SysaFen.CField Field) { throw new global::System.NotImplementedException(); }
        void global::SysaFen._CFields.Remove(global::System.Object Index) { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
