// Framework stand-in: a field of a recordset's current row (SysaFen.CField).
using System.Data;

namespace Tordezo.Stubs.Framework
{
    public class CFieldClass : SysaFen.CField
    {
        readonly DataRow _row;
        readonly DataColumn _column;

        internal CFieldClass(DataRow row, DataColumn column)
        {
            _row = row;
            _column = column;
        }

        public string Name { get { return _column.ColumnName; } }

        /// <summary>The value of the current row; DBNull at the end of the rows.</summary>
        public object Value
        {
            get { return _row == null ? System.DBNull.Value : _row[_column]; }
            set { _row[_column] = value; }
        }

        #region Declared by the interfaces, not called: they throw
        global::System.Object global::SysaFen._CField.get_OriginalValue(global::System.Boolean ReplaceNull) { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::SysaFen._CField.IsDateDataType() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::SysaFen._CField.IsCharDataType() { throw new global::System.NotImplementedException(); }
        global::System.Boolean global::SysaFen._CField.IsNumDataType() { throw new global::System.NotImplementedException(); }
        #endregion
    }
}
