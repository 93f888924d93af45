// SQL Server stand-in: one client connection speaking TDS 7.4 as System.Data.SqlClient does:
// pre-login (no encryption), login, SQL batches, RPC calls of sp_executesql with parameters,
// attention. Each statement runs on the SQLite file through Engine; results, row counts and
// errors go back as TDS tokens.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;

namespace Tordezo.Stubs.SqlServer
{
    /// <summary>
    /// Serves one TCP client: reads each TDS message, builds a reply for it in a TdsWriter, sends
    /// that reply, and disposes the engine when the stream ends.
    /// </summary>
    public class TdsSession
    {
        const byte PreLogin = 0x12, Login7 = 0x10, SqlBatch = 0x01, Rpc = 0x03, Attention = 0x06, Reply = 0x04;

        readonly TcpClient _client;
        readonly Stream _stream;
        readonly Engine _engine;
        int _packetSize = 4096;

        public TdsSession(TcpClient client, string dbFile)
        {
            _client = client;
            _stream = client.GetStream();
            _engine = new Engine(dbFile);
        }

        public void Run()
        {
            try
            {
                byte type;
                byte[] message;
                while ((message = ReadMessage(out type)) != null)
                {
                    var w = new TdsWriter();
                    try
                    {
                        switch (type)
                        {
                            case PreLogin: WritePreLogin(w); break;
                            case Login7: DoLogin(message, w); break;
                            case SqlBatch: _engine.Batch(Encoding.Unicode.GetString(message, SkipHeaders(message), message.Length - SkipHeaders(message)), w); break;
                            case Rpc: DoRpc(message, w); break;
                            case Attention: w.Done(TdsWriter.DoneToken, TdsWriter.DoneAttn, 0, 0); break;
                            default: throw new InvalidDataException("The SQL Server stand-in does not handle TDS message type " + type + ".");
                        }
                    }
                    catch (Exception e) when (!(e is IOException))
                    {
                        // Every failure is reported as error 50000 with the exception's message,
                        // not with SQL Server's own error numbers.
                        w = new TdsWriter();
                        w.Error(50000, e.Message);
                        w.Done(TdsWriter.DoneToken, TdsWriter.DoneError, 0, 0);
                    }
                    Send(w.ToArray());
                }
            }
            catch (IOException) { }
            catch (SocketException) { }
            finally
            {
                _engine.Dispose();
                _client.Close();
            }
        }

        byte[] ReadMessage(out byte type)
        {
            var data = new MemoryStream();
            var header = new byte[8];
            type = 0;
            while (true)
            {
                if (!ReadFully(header, 8)) return null;
                type = header[0];
                int length = (header[2] << 8) | header[3];
                var body = new byte[length - 8];
                if (!ReadFully(body, body.Length)) return null;
                data.Write(body, 0, body.Length);
                if ((header[1] & 0x01) != 0) return data.ToArray();
            }
        }

        bool ReadFully(byte[] buffer, int count)
        {
            int read = 0;
            while (read < count)
            {
                int n = _stream.Read(buffer, read, count - read);
                if (n <= 0) return false;
                read += n;
            }
            return true;
        }

        void Send(byte[] data)
        {
            int max = _packetSize - 8, offset = 0;
            byte packetId = 1;
            do
            {
                int n = Math.Min(max, data.Length - offset);
                bool last = offset + n >= data.Length;
                var packet = new byte[n + 8];
                packet[0] = Reply;
                packet[1] = (byte)(last ? 1 : 0);
                packet[2] = (byte)((n + 8) >> 8);
                packet[3] = (byte)(n + 8);
                packet[6] = packetId++;
                Buffer.BlockCopy(data, offset, packet, 8, n);
                _stream.Write(packet, 0, packet.Length);
                offset += n;
            } while (offset < data.Length);
            _stream.Flush();
        }

        // ALL_HEADERS before a batch or an RPC: its first DWORD is its whole length.
        static int SkipHeaders(byte[] m)
        {
            return m.Length >= 4 ? BitConverter.ToInt32(m, 0) : 0;
        }

        /// <summary>
        /// The ENCRYPTION value sent is 2 (not supported), so a client that requires encryption
        /// cannot connect, whereas SQL Server can offer TLS here.
        /// </summary>
        static void WritePreLogin(TdsWriter w)
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator
            byte[][] values =
            {
                new byte[] { 11, 0, 0, 0, 0, 0 },
                new byte[] { 2 },
                new byte[] { 0 },
                new byte[] { 0, 0, 0, 0 },
                new byte[] { 0 },
            };
            int offset = values.Length * 5 + 1;
            for (int i = 0; i < values.Length; i++)
            {
                w.Byte((byte)i);
                w.Byte((byte)(offset >> 8)); w.Byte((byte)offset);
                w.Byte((byte)(values[i].Length >> 8)); w.Byte((byte)values[i].Length);
                offset += values[i].Length;
            }
            w.Byte(0xFF);
            foreach (byte[] v in values) w.Bytes(v);
        }

        void DoLogin(byte[] m, TdsWriter w)
        {
            // The login's user name and password are never read or checked, unlike SQL Server;
            // only the requested packet size is taken.
            int size = BitConverter.ToInt32(m, 8);
            if (size >= 512 && size <= 32767) _packetSize = size;

            w.Byte(0xAD); // LOGINACK
            string name = "Microsoft SQL Server";
            w.UShort((ushort)(1 + 4 + 1 + name.Length * 2 + 4));
            w.Byte(1);
            w.Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 });
            w.BVarChar(name);
            w.Bytes(new byte[] { 11, 0, 0, 0 });
            w.EnvChange(1, "Tordezo", "master");
            w.EnvChange(2, "us_english", "");
            w.EnvChange(4, _packetSize.ToString(), "4096");
            // Collation: SQL_Latin1_General_CP1_CI_AS
            w.Byte(0xE3); w.UShort(1 + 1 + 5 + 1); w.Byte(7);
            w.Byte(5); w.Bytes(TdsWriter.Collation);
            w.Byte(0);
            w.Done(TdsWriter.DoneToken, 0, 0, 0);
        }

        void DoRpc(byte[] m, TdsWriter w)
        {
            var r = new TdsReader(m, SkipHeaders(m));
            int nameLength = r.UShort();
            string proc = nameLength == 0xFFFF ? (r.UShort() == 10 ? "sp_executesql" : "?") : r.Chars(nameLength);
            r.UShort(); // option flags
            var args = new List<KeyValuePair<string, object>>();
            while (!r.End)
            {
                string name = r.Chars(r.Byte());
                r.Byte(); // status
                args.Add(new KeyValuePair<string, object>(name, r.Value()));
            }
            if (!string.Equals(proc, "sp_executesql", StringComparison.OrdinalIgnoreCase) || args.Count < 1)
            {
                w.Error(2812, "Could not find stored procedure '" + proc + "'.");
                w.Done(TdsWriter.DoneProcToken, TdsWriter.DoneError, 0, 0);
                return;
            }
            var parameters = new Dictionary<string, object>();
            // The first two sp_executesql arguments are the statement and its parameter
            // declarations; the declarations are skipped, so declared types play no part.
            for (int i = 2; i < args.Count; i++) parameters[args[i].Key] = args[i].Value;
            _engine.Rpc(Convert.ToString(args[0].Value), parameters, w);
        }
    }
}
