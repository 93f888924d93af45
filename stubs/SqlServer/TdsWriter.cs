// SQL Server stand-in: writes the TDS tokens of a reply: LOGINACK parts, ENVCHANGE, COLMETADATA,
// TABNAME/COLINFO (browse mode, for SqlCommandBuilder), ROW, ERROR, RETURNSTATUS and DONE.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace Tordezo.Stubs.SqlServer
{
    /// <summary>
    /// Builds the bytes of one TDS reply in memory (column, row, error and done tokens) for a
    /// session to send as packets.
    /// </summary>
    public enum ColumnType { Int, BigInt, Bit, Float, Decimal, DateTime, NVarChar, VarBinary, Guid }

    public class Column
    {
        public string Name;
        public ColumnType Type;
        public byte Precision = 18, Scale;
        public int Length;          // an nvarchar's declared length in characters, 0 for nvarchar(max)
        public bool Identity, Key, Expression, ReadOnly, NotNull;
        public int Table;           // 1-based index in the TABNAME list, 0 for an expression
        public string BaseColumn;   // the table's name for the column when it differs from Name
    }

    public class TdsWriter
    {
        public const byte DoneToken = 0xFD, DoneProcToken = 0xFE, DoneInProcToken = 0xFF;
        public const ushort DoneMore = 0x01, DoneError = 0x02, DoneCount = 0x10, DoneAttn = 0x20;
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

        readonly MemoryStream _s = new MemoryStream();

        public byte[] ToArray() { return _s.ToArray(); }
        public void Byte(byte b) { _s.WriteByte(b); }
        public void Bytes(byte[] b) { _s.Write(b, 0, b.Length); }
        public void UShort(ushort v) { Bytes(BitConverter.GetBytes(v)); }
        public void Int(int v) { Bytes(BitConverter.GetBytes(v)); }
        public void Long(long v) { Bytes(BitConverter.GetBytes(v)); }
        public void BVarChar(string s) { Byte((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void USVarChar(string s) { UShort((ushort)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

        public void EnvChange(byte type, string newValue, string oldValue)
        {
            Byte(0xE3);
            UShort((ushort)(1 + 1 + newValue.Length * 2 + 1 + oldValue.Length * 2));
            Byte(type);
            BVarChar(newValue);
            BVarChar(oldValue);
        }

        public void Done(byte token, ushort status, ushort command, long count)
        {
            Byte(token);
            UShort(status);
            UShort(command);
            Long(count);
        }

        public void Error(int number, string message)
        {
            if (message.Length > 4000) message = message.Substring(0, 4000);
            Byte(0xAA);
            UShort((ushort)(4 + 1 + 1 + 2 + message.Length * 2 + 1 + 0 + 1 + 0 + 4));
            Int(number);
            Byte(1);   // state
            Byte(16);  // class: a user error, raised by SqlClient as SqlException
            USVarChar(message);
            // The server and procedure names are always empty, and the line number is always 1.
            BVarChar("");
            BVarChar("");
            Int(1);
        }

        public void ReturnStatus(int value)
        {
            Byte(0x79);
            Int(value);
        }

        public void ColMetaData(IList<Column> columns)
        {
            Byte(0x81);
            UShort((ushort)columns.Count);
            foreach (Column c in columns)
            {
                Int(0); // user type
                ushort flags = (ushort)(c.NotNull ? 0 : 0x0001); // nullable
                if (!c.ReadOnly && !c.Expression && !c.Identity) flags |= 0x0008; // updatable
                if (c.Identity) flags |= 0x0010;
                if (c.Expression) flags |= 0x0020;
                if (c.Key) flags |= 0x4000;
                UShort(flags);
                switch (c.Type)
                {
                    case ColumnType.Int: Byte(0x26); Byte(4); break;
                    case ColumnType.BigInt: Byte(0x26); Byte(8); break;
                    case ColumnType.Bit: Byte(0x68); Byte(1); break;
                    case ColumnType.Float: Byte(0x6D); Byte(8); break;
                    case ColumnType.Decimal: Byte(0x6A); Byte(17); Byte(c.Precision); Byte(c.Scale); break;
                    case ColumnType.DateTime: Byte(0x6F); Byte(8); break;
                    case ColumnType.NVarChar: Byte(0xE7); UShort(c.Length > 0 ? (ushort)(c.Length * 2) : (ushort)0xFFFF); Bytes(Collation); break;
                    case ColumnType.VarBinary: Byte(0xA5); UShort(0xFFFF); break;
                    case ColumnType.Guid: Byte(0x24); Byte(16); break;
                }
                BVarChar(c.Name);
            }
        }

        public void BrowseInfo(IList<string> tables, IList<Column> columns)
        {
            var t = new TdsWriter();
            foreach (string table in tables)
            {
                t.Byte(1);
                t.USVarChar(table);
            }
            Byte(0xA4);
            UShort((ushort)t._s.Length);
            Bytes(t.ToArray());

            var c = new TdsWriter();
            for (int i = 0; i < columns.Count; i++)
            {
                Column col = columns[i];
                c.Byte((byte)(i + 1));
                c.Byte((byte)col.Table);
                byte status = 0;
                if (col.Expression) status |= 0x04;
                if (col.Key) status |= 0x08;
                if (col.BaseColumn != null) status |= 0x20;
                c.Byte(status);
                if (col.BaseColumn != null) c.BVarChar(col.BaseColumn);
            }
            Byte(0xA5);
            UShort((ushort)c._s.Length);
            Bytes(c.ToArray());
        }

        public void Row(IList<Column> columns, object[] values)
        {
            Byte(0xD1);
            for (int i = 0; i < columns.Count; i++)
            {
                object v = values[i];
                bool isNull = v == null || v is DBNull;
                switch (columns[i].Type)
                {
                    case ColumnType.Int:
                        if (isNull) Byte(0); else { Byte(4); Int(Convert.ToInt32(v, CultureInfo.InvariantCulture)); }
                        break;
                    case ColumnType.BigInt:
                        if (isNull) Byte(0); else { Byte(8); Long(Convert.ToInt64(v, CultureInfo.InvariantCulture)); }
                        break;
                    case ColumnType.Bit:
                        if (isNull) Byte(0); else { Byte(1); Byte((byte)(ToBool(v) ? 1 : 0)); }
                        break;
                    case ColumnType.Float:
                        if (isNull) Byte(0); else { Byte(8); Bytes(BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture))); }
                        break;
                    case ColumnType.Decimal:
                        if (isNull) Byte(0); else DecimalValue(Convert.ToDecimal(v, CultureInfo.InvariantCulture), columns[i].Scale);
                        break;
                    case ColumnType.DateTime:
                        if (isNull) Byte(0); else DateTimeValue(SqlFunctions.ToDate(v));
                        break;
                    case ColumnType.NVarChar:
                        // A byte[] value is read as UTF-8, and text longer than the column's
                        // declared length is cut to it; SQL Server never sends a value longer than
                        // its column.
                        string text = isNull ? null : v is byte[] ? Encoding.UTF8.GetString((byte[])v) : ToText(v);
                        if (columns[i].Length == 0) Plp(text == null ? null : Encoding.Unicode.GetBytes(text));
                        else if (text == null) UShort(0xFFFF);
                        else
                        {
                            byte[] chars = Encoding.Unicode.GetBytes(text.Length > columns[i].Length ? text.Substring(0, columns[i].Length) : text);
                            UShort((ushort)chars.Length);
                            Bytes(chars);
                        }
                        break;
                    case ColumnType.VarBinary:
                        Plp(isNull ? null : v as byte[] ?? Encoding.UTF8.GetBytes(ToText(v)));
                        break;
                    case ColumnType.Guid:
                        Guid guid;
                        // A value that does not parse as a GUID is sent as null rather than
                        // raising an error.
                        if (isNull || !Guid.TryParse(ToText(v), out guid)) Byte(0); else { Byte(16); Bytes(guid.ToByteArray()); }
                        break;
                }
            }
        }

        static bool ToBool(object v)
        {
            if (v is string) return (string)v != "0" && !string.Equals((string)v, "false", StringComparison.OrdinalIgnoreCase);
            return Convert.ToDouble(v, CultureInfo.InvariantCulture) != 0;
        }

        static string ToText(object v)
        {
            if (v is DateTime) return ((DateTime)v).ToString(SqlFunctions.DateFormat, CultureInfo.InvariantCulture);
            return Convert.ToString(v, CultureInfo.InvariantCulture);
        }

        void DecimalValue(decimal d, byte scale)
        {
            // Math.Round on a decimal rounds halves to even, so 2.5 at scale 0 is sent as 2.
            decimal scaled = decimal.Truncate(Math.Round(Math.Abs(d) * (decimal)Math.Pow(10, scale)));
            int[] bits = decimal.GetBits(scaled);
            Byte(17);
            Byte((byte)(d < 0 ? 0 : 1));
            Int(bits[0]); Int(bits[1]); Int(bits[2]); Int(0);
        }

        void DateTimeValue(DateTime d)
        {
            DateTime origin = new DateTime(1900, 1, 1);
            int days = (int)Math.Floor((d - origin).TotalDays);
            double ms = (d - origin.AddDays(days)).TotalMilliseconds;
            Byte(8);
            Int(days);
            // Times go as 1/300-second ticks, as in SQL Server's datetime: 10 ms after midnight
            // gives 10 * 3 / 10 = 3.
            Bytes(BitConverter.GetBytes((uint)Math.Round(ms * 3 / 10)));
        }

        void Plp(byte[] data)
        {
            if (data == null) { Long(-1); return; }
            Long(data.Length);
            if (data.Length > 0) { Int(data.Length); Bytes(data); }
            Int(0);
        }
    }
}
