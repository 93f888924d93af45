// SQL Server stand-in: reads RPC parameter values (TYPE_INFO and data) that SqlClient sends,
// as .NET values ready to bind to SQLite: numbers, strings, byte[], and dates as text.
using System;
using System.Globalization;
using System.IO;
using System.Text;

namespace Tordezo.Stubs.SqlServer
{
    /// <summary>
    /// Reads RPC parameters one at a time from a message buffer at a moving position, turning each
    /// TDS value into an int, long, double, string, byte[] or null.
    /// </summary>
    public class TdsReader
    {
        readonly byte[] _m;
        int _p;

        public TdsReader(byte[] message, int position) { _m = message; _p = position; }

        public bool End { get { return _p >= _m.Length; } }
        public byte Byte() { return _m[_p++]; }
        public int UShort() { int v = BitConverter.ToUInt16(_m, _p); _p += 2; return v; }
        public int Int() { int v = BitConverter.ToInt32(_m, _p); _p += 4; return v; }
        public byte[] Take(int n) { var b = new byte[n]; Buffer.BlockCopy(_m, _p, b, 0, n); _p += n; return b; }
        public string Chars(int count) { string s = Encoding.Unicode.GetString(_m, _p, count * 2); _p += count * 2; return s; }

        public object Value()
        {
            byte type = Byte();
            switch (type)
            {
                case 0x1F: return null;                                   // NULL
                case 0x30: return (int)Byte();                            // INT1
                case 0x32: return Byte() != 0 ? 1 : 0;                    // BIT
                case 0x34: return (int)BitConverter.ToInt16(Take(2), 0);  // INT2
                case 0x38: return Int();                                  // INT4
                case 0x7F: return BitConverter.ToInt64(Take(8), 0);       // INT8
                case 0x3E: return BitConverter.ToDouble(Take(8), 0);      // FLT8
                case 0x3B: return (double)BitConverter.ToSingle(Take(4), 0);
                case 0x3D: return DateTimeValue(Take(8));                 // DATETIME
                case 0x3C: return MoneyValue(Take(8));                    // MONEY
                case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                {
                    Byte(); // max length
                    int n = Byte();
                    if (n == 0) return null;
                    byte[] b = Take(n);
                    switch (type)
                    {
                        case 0x26: return n == 1 ? b[0] : n == 2 ? BitConverter.ToInt16(b, 0) : n == 4 ? (object)BitConverter.ToInt32(b, 0) : BitConverter.ToInt64(b, 0);
                        case 0x68: return b[0] != 0 ? 1 : 0;
                        case 0x6D: return n == 4 ? BitConverter.ToSingle(b, 0) : BitConverter.ToDouble(b, 0);
                        case 0x6E: return n == 4 ? (double)(BitConverter.ToInt32(b, 0) / 10000m) : MoneyValue(b);
                        case 0x6F: return DateTimeValue(b);
                        default: return new Guid(b).ToString("B").ToUpperInvariant();
                    }
                }
                case 0x6A: case 0x6C:                                     // DECIMALN, NUMERICN
                {
                    Byte(); Byte(); int scale = Byte();
                    int n = Byte();
                    if (n == 0) return null;
                    bool positive = Byte() == 1;
                    byte[] b = Take(n - 1);
                    var bits = new byte[16];
                    Buffer.BlockCopy(b, 0, bits, 0, Math.Min(12, b.Length));
                    // Decimal and numeric values come back as double, and only the first 12 bytes
                    // of the magnitude are kept, so digits beyond double's precision are lost.
                    decimal d = new decimal(BitConverter.ToInt32(bits, 0), BitConverter.ToInt32(bits, 4), BitConverter.ToInt32(bits, 8), !positive, (byte)scale);
                    return (double)d;
                }
                case 0xA5: case 0xAD: case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                {
                    int max = UShort();
                    bool text = type != 0xA5 && type != 0xAD;
                    if (text) Take(5); // collation
                    byte[] b;
                    if (max == 0xFFFF)
                        b = Plp();
                    else
                    {
                        int n = UShort();
                        b = n == 0xFFFF ? null : Take(n);
                    }
                    if (b == null || !text) return b;
                    // Non-Unicode text is always decoded as code page 1252; the collation bytes
                    // read before it are not used.
                    return type >= 0xE7 ? Encoding.Unicode.GetString(b) : Encoding.GetEncoding(1252).GetString(b);
                }
                case 0x22: case 0x23: case 0x63:                          // IMAGE, TEXT, NTEXT
                {
                    Int();
                    if (type != 0x22) Take(5);
                    int n = Int();
                    if (n == -1) return null;
                    byte[] b = Take(n);
                    return type == 0x22 ? (object)b : type == 0x63 ? Encoding.Unicode.GetString(b) : Encoding.GetEncoding(1252).GetString(b);
                }
                default:
                    throw new InvalidDataException("The SQL Server stand-in does not read parameters of TDS type 0x" + type.ToString("X2") + ".");
            }
        }

        byte[] Plp()
        {
            long total = BitConverter.ToInt64(Take(8), 0);
            if (total == -1) return null;
            var data = new MemoryStream();
            int chunk;
            while ((chunk = Int()) != 0) data.Write(Take(chunk), 0, chunk);
            return data.ToArray();
        }

        static string DateTimeValue(byte[] b)
        {
            int days = BitConverter.ToInt32(b, 0);
            uint ticks = BitConverter.ToUInt32(b, 4);
            DateTime d = new DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks * 10 / 3.0));
            return d.ToString(SqlFunctions.DateFormat, CultureInfo.InvariantCulture);
        }

        static double MoneyValue(byte[] b)
        {
            long v = ((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4);
            return (double)(v / 10000m);
        }
    }
}
