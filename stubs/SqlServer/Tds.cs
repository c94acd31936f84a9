// Part of the SQL Server stand-in (see Program.cs): the TDS 7.4 protocol side of one client
// connection (PRELOGIN without encryption, LOGIN7, SQL batches, RPC sp_executesql, attention).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>A T-SQL error sent to the client as an ERROR token (SqlClient raises SqlException).</summary>
    class SqlError : Exception
    {
        public int Number;
        public SqlError(int number, string message) : base(message) { Number = number; }
    }

    enum ColType { Int, BigInt, Bit, Decimal, Float, DateTime, NVarChar, VarBinary }

    class ResultSet
    {
        public List<string> Names = new List<string>();
        public List<ColType> Types = new List<ColType>();
        public List<int> Scales = new List<int>();
        public List<object[]> Rows = new List<object[]>();
    }

    /// <summary>The outcome of one statement: a result set, or a count of rows affected.</summary>
    class StmtResult
    {
        public ResultSet Rows;
        public long Count;
        public bool HasCount;
        public ushort CurCmd;
    }

    class TdsWriter
    {
        public MemoryStream Ms = new MemoryStream();
        public void B(byte v) => Ms.WriteByte(v);
        public void Bytes(byte[] v) => Ms.Write(v, 0, v.Length);
        public void U16(int v) { B((byte)v); B((byte)(v >> 8)); }
        public void I32(int v) => Bytes(BitConverter.GetBytes(v));
        public void I64(long v) => Bytes(BitConverter.GetBytes(v));
        public void BVarChar(string s) { s = s ?? ""; B((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void UsVarChar(string s) { s = s ?? ""; U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        /// <summary>A token with a 2-byte length before its body.</summary>
        public void Token(byte token, Action<TdsWriter> body)
        {
            var t = new TdsWriter();
            body(t);
            B(token);
            U16((int)t.Ms.Length);
            t.Ms.WriteTo(Ms);
        }
    }

    class TdsSession
    {
        // SQL_Latin1_General_CP1_CI_AS
        static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
        const byte DoneMore = 0x01, DoneError = 0x02, DoneCount = 0x10, DoneAttn = 0x20;

        readonly TcpClient client;
        readonly Stream stream;
        int packetSize = 4096;
        byte packetId;
        Database db;

        public TdsSession(TcpClient client)
        {
            this.client = client;
            stream = client.GetStream();
        }

        public void Run()
        {
            try
            {
                while (true)
                {
                    byte type;
                    byte[] msg = ReadMessage(out type);
                    if (msg == null) break;
                    switch (type)
                    {
                        case 0x12: PreLogin(); break;
                        case 0x10: Login(msg); break;
                        case 0x01: Batch(msg); break;
                        case 0x03: Rpc(msg); break;
                        case 0x06: Attention(); break;
                        // Any other request type gets error 40000 here, including bulk load (0x07)
                        // and transaction manager requests (0x0E), which SQL Server carries out;
                        // SqlClient sends the latter to begin, commit and roll back transactions.
                        default:
                            var w = new TdsWriter();
                            Error(w, new SqlError(40000, "Request type " + type + " is not supported."));
                            Done(w, 0xFD, DoneError, 0, 0);
                            Send(w);
                            break;
                    }
                }
            }
            catch (IOException) { }
            catch (SocketException) { }
            catch (Exception ex) { Console.Error.WriteLine(ex); }
            finally
            {
                db?.Dispose();
                client.Close();
            }
        }

        byte[] ReadMessage(out byte type)
        {
            type = 0;
            var all = new MemoryStream();
            var header = new byte[8];
            while (true)
            {
                if (!ReadFully(header, 8)) return null;
                type = header[0];
                int len = (header[2] << 8) | header[3];
                var body = new byte[len - 8];
                if (!ReadFully(body, body.Length)) return null;
                all.Write(body, 0, body.Length);
                if ((header[1] & 0x01) != 0) return all.ToArray();
            }
        }

        bool ReadFully(byte[] buf, int count)
        {
            int off = 0;
            while (off < count)
            {
                int n = stream.Read(buf, off, count - off);
                if (n <= 0) return false;
                off += n;
            }
            return true;
        }

        void Send(TdsWriter w)
        {
            byte[] data = w.Ms.ToArray();
            int chunk = packetSize - 8, off = 0;
            do
            {
                int n = Math.Min(chunk, data.Length - off);
                var p = new byte[n + 8];
                p[0] = 0x04;
                p[1] = (byte)(off + n >= data.Length ? 1 : 0);
                p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8);
                // Every packet header carries session id 51 for every connection, whereas SQL
                // Server puts each connection's own session id there.
                p[4] = 0; p[5] = 51;
                p[6] = ++packetId;
                Buffer.BlockCopy(data, off, p, 8, n);
                stream.Write(p, 0, p.Length);
                off += n;
            } while (off < data.Length);
            stream.Flush();
        }

        void PreLogin()
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS (off)
            byte[][] values =
            {
                new byte[] { 16, 0, 0x10, 0x00, 0, 0 },
                new byte[] { 2 },
                new byte[] { 0 },
                new byte[] { 0, 0, 0, 0 },
                new byte[] { 0 },
            };
            var w = new TdsWriter();
            int offset = values.Length * 5 + 1;
            for (int i = 0; i < values.Length; i++)
            {
                w.B((byte)i);
                w.B((byte)(offset >> 8)); w.B((byte)offset);
                w.B((byte)(values[i].Length >> 8)); w.B((byte)values[i].Length);
                offset += values[i].Length;
            }
            w.B(0xFF);
            foreach (var v in values) w.Bytes(v);
            Send(w);
        }

        static string LoginString(byte[] m, int at)
        {
            int ib = BitConverter.ToUInt16(m, at), cch = BitConverter.ToUInt16(m, at + 2);
            return Encoding.Unicode.GetString(m, ib, cch * 2);
        }

        /// <summary>
        /// Any login succeeds: the user name, password and TDS version in LOGIN7 are never read.
        /// SQL Server checks the credentials and refuses bad ones with error 18456.
        /// </summary>
        void Login(byte[] m)
        {
            int requested = BitConverter.ToInt32(m, 8);
            string dbName = LoginString(m, 68);
            if (string.IsNullOrEmpty(dbName)) dbName = "master";
            var w = new TdsWriter();
            try
            {
                db = Database.Open(dbName);
            }
            catch (SqlError e)
            {
                Error(w, e);
                Done(w, 0xFD, DoneError, 0, 0);
                Send(w);
                return;
            }
            w.Token(0xE3, t => { t.B(1); t.BVarChar(dbName); t.BVarChar("master"); });
            w.Token(0xE3, t => { t.B(7); t.B(5); t.Bytes(Collation); t.B(0); });
            w.Token(0xE3, t => { t.B(2); t.BVarChar("Italiano"); t.BVarChar(""); });
            w.Token(0xAD, t =>
            {
                t.B(1);
                t.Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 });
                t.BVarChar("Microsoft SQL Server");
                t.Bytes(new byte[] { 16, 0, 0x10, 0x00 });
            });
            if (requested >= 512 && requested <= 32767) packetSize = requested;
            else if (requested > 32767) packetSize = 32767;
            w.Token(0xE3, t => { t.B(4); t.BVarChar(packetSize.ToString()); t.BVarChar("4096"); });
            Done(w, 0xFD, 0, 0, 0);
            Send(w);
        }

        /// <summary>Skips the ALL_HEADERS block that TDS 7.2+ puts before a batch or RPC.</summary>
        static int SkipHeaders(byte[] m) => m.Length >= 4 ? BitConverter.ToInt32(m, 0) : 0;

        void Batch(byte[] m)
        {
            int at = SkipHeaders(m);
            string sql = Encoding.Unicode.GetString(m, at, m.Length - at);
            var w = new TdsWriter();
            Execute(w, sql, new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), false);
            Send(w);
        }

        void Rpc(byte[] m)
        {
            var r = new RpcReader(m, SkipHeaders(m));
            var w = new TdsWriter();
            string proc;
            int nameLen = r.U16();
            // Only the well-known procedure id 10 (sp_executesql) is recognised, so calls such as
            // sp_prepexec fall through to error 2812 below, whereas SQL Server runs them.
            if (nameLen == 0xFFFF) proc = r.U16() == 10 ? "sp_executesql" : "?";
            else proc = r.Str(nameLen);
            r.U16(); // option flags
            var values = new List<KeyValuePair<string, object>>();
            try
            {
                while (r.Pos < r.M.Length && r.M[r.Pos] != 0x80 && r.M[r.Pos] != 0xFF)
                    values.Add(r.Param());
            }
            catch (SqlError e)
            {
                Error(w, e);
                Done(w, 0xFE, DoneError, 0, 0);
                Send(w);
                return;
            }
            if (!proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) || values.Count == 0)
            {
                Error(w, new SqlError(2812, "Could not find stored procedure '" + proc + "'."));
                Done(w, 0xFE, DoneError, 0, 0);
                Send(w);
                return;
            }
            var pars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            // The second sp_executesql argument, the parameter declaration text, is ignored:
            // values pass through with the types the client sent. SQL Server parses the
            // declarations and converts each value to its declared type.
            for (int i = 2; i < values.Count; i++) pars[values[i].Key.TrimStart('@')] = values[i].Value;
            bool ok = Execute(w, Convert.ToString(values[0].Value), pars, true);
            // The return status is 0 on success and 1 on failure, and no RETURNVALUE tokens
            // follow, so output parameters never come back to the client, unlike SQL Server.
            w.B(0x79); w.I32(ok ? 0 : 1);
            Done(w, 0xFE, ok ? (byte)0 : DoneError, 0, 0);
            Send(w);
        }

        void Attention()
        {
            var w = new TdsWriter();
            // This only acknowledges the attention. Batches run to completion on this same thread
            // before the next message is read, so nothing is cancelled, whereas SQL Server stops
            // the running batch.
            Done(w, 0xFD, DoneAttn, 0, 0);
            Send(w);
        }

        /// <summary>Runs a batch and writes its results; in an RPC the DONEs are DONEINPROC.</summary>
        bool Execute(TdsWriter w, string sql, Dictionary<string, object> pars, bool inProc)
        {
            byte done = inProc ? (byte)0xFF : (byte)0xFD;
            var pending = new List<StmtResult>();
            try
            {
                db.Execute(sql, pars, pending.Add);
            }
            catch (SqlError e)
            {
                WriteResults(w, pending, done, true);
                Error(w, e);
                Done(w, done, DoneError, 0, 0);
                return false;
            }
            catch (Exception e)
            {
                WriteResults(w, pending, done, true);
                Error(w, new SqlError(50000, e.Message));
                Done(w, done, DoneError, 0, 0);
                return false;
            }
            if (pending.Count == 0 && !inProc) Done(w, done, 0, 0, 0);
            WriteResults(w, pending, done, inProc);
            return true;
        }

        void WriteResults(TdsWriter w, List<StmtResult> results, byte done, bool moreAfter)
        {
            for (int i = 0; i < results.Count; i++)
            {
                var r = results[i];
                bool more = moreAfter || i < results.Count - 1;
                if (r.Rows != null)
                {
                    WriteResultSet(w, r.Rows);
                    Done(w, done, (byte)(DoneCount | (more ? DoneMore : 0)), 0xC1, r.Rows.Rows.Count);
                }
                else
                    Done(w, done, (byte)((r.HasCount ? DoneCount : 0) | (more ? DoneMore : 0)), r.CurCmd, r.Count);
            }
        }

        static void Done(TdsWriter w, byte token, byte status, ushort curCmd, long count)
        {
            w.B(token); w.U16(status); w.U16(curCmd); w.I64(count);
        }

        static void Error(TdsWriter w, SqlError e)
        {
            w.Token(0xAA, t =>
            {
                t.I32(e.Number); t.B(1); t.B(16);
                t.UsVarChar(e.Message);
                t.BVarChar("RALNOREX"); t.BVarChar(""); t.I32(1);
            });
        }

        static bool IsMax(ResultSet rs, int c, int limit)
        {
            foreach (var row in rs.Rows)
                if (row[c] is string s && s.Length > limit) return true;
            return false;
        }

        static void WriteResultSet(TdsWriter w, ResultSet rs)
        {
            int n = rs.Names.Count;
            var max = new bool[n];
            w.B(0x81); w.U16(n);
            for (int c = 0; c < n; c++)
            {
                w.I32(0); w.U16(0x0001 | 0x0008);
                switch (rs.Types[c])
                {
                    case ColType.Int: w.B(0x26); w.B(4); break;
                    case ColType.BigInt: w.B(0x26); w.B(8); break;
                    case ColType.Bit: w.B(0x68); w.B(1); break;
                    // Precision is always sent as 38 with the scale from the result set, whereas
                    // SQL Server reports each column's declared precision.
                    case ColType.Decimal: w.B(0x6A); w.B(17); w.B(38); w.B((byte)rs.Scales[c]); break;
                    case ColType.Float: w.B(0x6D); w.B(8); break;
                    case ColType.DateTime: w.B(0x6F); w.B(8); break;
                    case ColType.NVarChar:
                        // The declared length depends on the rows sent: nvarchar(4000) unless some
                        // value is longer than 4000 characters, then nvarchar(max). SQL Server
                        // reports the column's declared length instead.
                        max[c] = IsMax(rs, c, 4000);
                        w.B(0xE7); w.U16(max[c] ? 0xFFFF : 8000); w.Bytes(Collation);
                        break;
                    case ColType.VarBinary: w.B(0xA5); w.U16(0xFFFF); max[c] = true; break;
                }
                w.BVarChar(rs.Names[c]);
            }
            foreach (var row in rs.Rows)
            {
                w.B(0xD1);
                for (int c = 0; c < n; c++) WriteValue(w, rs.Types[c], rs.Scales[c], max[c], row[c]);
            }
        }

        static void WriteValue(TdsWriter w, ColType type, int scale, bool max, object v)
        {
            if (v == null)
            {
                if (max) { w.I64(-1); return; }
                if (type == ColType.NVarChar) { w.U16(0xFFFF); return; }
                w.B(0); return;
            }
            switch (type)
            {
                case ColType.Int: w.B(4); w.I32((int)(long)v); break;
                case ColType.BigInt: w.B(8); w.I64((long)v); break;
                case ColType.Bit: w.B(1); w.B((byte)((long)v != 0 ? 1 : 0)); break;
                case ColType.Float: w.B(8); w.Bytes(BitConverter.GetBytes((double)v)); break;
                case ColType.Decimal:
                    {
                        decimal d = Math.Round((decimal)v, scale, MidpointRounding.AwayFromZero);
                        var big = new System.Numerics.BigInteger(Math.Abs(d) * Pow10(scale));
                        byte[] mag = big.ToByteArray();
                        w.B(17); w.B((byte)(d < 0 ? 0 : 1));
                        var buf = new byte[16];
                        Buffer.BlockCopy(mag, 0, buf, 0, Math.Min(16, mag.Length));
                        w.Bytes(buf);
                        break;
                    }
                case ColType.DateTime:
                    {
                        var dt = (DateTime)v;
                        int days = (dt.Date - new DateTime(1900, 1, 1)).Days;
                        long ticks = (long)Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3);
                        if (ticks >= 25920000) { days++; ticks = 0; }
                        w.B(8); w.I32(days); w.I32((int)ticks);
                        break;
                    }
                case ColType.NVarChar:
                    {
                        byte[] b = Encoding.Unicode.GetBytes((string)v);
                        if (max) Plp(w, b); else { w.U16(b.Length); w.Bytes(b); }
                        break;
                    }
                case ColType.VarBinary: Plp(w, (byte[])v); break;
            }
        }

        static decimal Pow10(int n) { decimal r = 1; while (n-- > 0) r *= 10; return r; }

        static void Plp(TdsWriter w, byte[] b)
        {
            w.I64(b.Length);
            if (b.Length > 0) { w.I32(b.Length); w.Bytes(b); }
            w.I32(0);
        }
    }

    /// <summary>Reads the parameters of an RPC request.</summary>
    class RpcReader
    {
        public byte[] M;
        public int Pos;
        public RpcReader(byte[] m, int pos) { M = m; Pos = pos; }
        public int U8() => M[Pos++];
        public int U16() { int v = BitConverter.ToUInt16(M, Pos); Pos += 2; return v; }
        public int I32() { int v = BitConverter.ToInt32(M, Pos); Pos += 4; return v; }
        public long I64() { long v = BitConverter.ToInt64(M, Pos); Pos += 8; return v; }
        public string Str(int chars) { string s = Encoding.Unicode.GetString(M, Pos, chars * 2); Pos += chars * 2; return s; }
        public byte[] Take(int n) { var b = new byte[n]; Buffer.BlockCopy(M, Pos, b, 0, n); Pos += n; return b; }

        byte[] ReadPlp()
        {
            long total = I64();
            if (total == -1) return null;
            var ms = new MemoryStream();
            while (true)
            {
                int n = I32();
                if (n == 0) break;
                ms.Write(M, Pos, n); Pos += n;
            }
            return ms.ToArray();
        }

        public KeyValuePair<string, object> Param()
        {
            string name = Str(U8());
            U8(); // status flags
            int type = U8();
            object value = null;
            switch (type)
            {
                case 0x1F: break;
                case 0x30: value = (long)U8(); break;
                case 0x32: value = U8() != 0; break;
                case 0x34: value = (long)BitConverter.ToInt16(Take(2), 0); break;
                case 0x38: value = (long)I32(); break;
                case 0x7F: value = I64(); break;
                case 0x3B: value = (double)BitConverter.ToSingle(Take(4), 0); break;
                case 0x3E: value = BitConverter.ToDouble(Take(8), 0); break;
                case 0x3D: value = FixedValue(0x6F, 8); break;
                case 0x3A: value = FixedValue(0x6F, 4); break;
                case 0x3C: value = FixedValue(0x6E, 8); break;
                case 0x7A: value = FixedValue(0x6E, 4); break;
                case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                    {
                        U8();
                        int len = U8();
                        value = len == 0 ? null : FixedValue(type, len);
                        break;
                    }
                case 0x37: case 0x3F: case 0x6A: case 0x6C:
                    {
                        U8(); U8(); int scale = U8();
                        int len = U8();
                        if (len > 0)
                        {
                            bool positive = U8() == 1;
                            var mag = new System.Numerics.BigInteger(Take(len - 1), true);
                            decimal d = (decimal)mag;
                            for (int i = 0; i < scale; i++) d /= 10;
                            value = positive ? d : -d;
                        }
                        break;
                    }
                case 0x28:
                    {
                        int len = U8();
                        if (len > 0) value = new DateTime(1, 1, 1).AddDays(Int24());
                        break;
                    }
                case 0x29: case 0x2A: case 0x2B:
                    {
                        int scale = U8();
                        int len = U8();
                        if (len > 0)
                        {
                            int tlen = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                            var tb = new byte[8];
                            Buffer.BlockCopy(M, Pos, tb, 0, tlen); Pos += tlen;
                            long units = BitConverter.ToInt64(tb, 0);
                            for (int i = scale; i < 7; i++) units *= 10;
                            var time = new TimeSpan(units);
                            if (type == 0x29) value = new DateTime(1900, 1, 1) + time;
                            else
                            {
                                var date = new DateTime(1, 1, 1).AddDays(Int24());
                                if (type == 0x2B) Pos += 2;
                                value = date + time;
                            }
                        }
                        break;
                    }
                case 0xA5: case 0xA7: case 0xAD: case 0xAF: case 0xE7: case 0xEF:
                    {
                        int maxLen = U16();
                        bool chars = type == 0xA7 || type == 0xAF || type == 0xE7 || type == 0xEF;
                        bool unicode = type == 0xE7 || type == 0xEF;
                        if (chars) Pos += 5;
                        byte[] b;
                        if (maxLen == 0xFFFF) b = ReadPlp();
                        else { int len = U16(); b = len == 0xFFFF ? null : Take(len); }
                        if (b != null) value = !chars ? b : unicode ? Encoding.Unicode.GetString(b) : (object)Encoding.Latin1.GetString(b);
                        break;
                    }
                case 0x22: case 0x23: case 0x63:
                    {
                        I32();
                        if (type != 0x22) Pos += 5;
                        int len = I32();
                        if (len >= 0)
                        {
                            byte[] b = Take(len);
                            value = type == 0x22 ? b : type == 0x63 ? Encoding.Unicode.GetString(b) : (object)Encoding.Latin1.GetString(b);
                        }
                        break;
                    }
                // Types with no case above are rejected, for example xml, sql_variant,
                // user-defined and table-valued parameters, all of which SQL Server accepts.
                default:
                    throw new SqlError(8009, "Parameter type 0x" + type.ToString("X2") + " is not supported.");
            }
            return new KeyValuePair<string, object>(name, value);
        }

        int Int24() { int v = M[Pos] | (M[Pos + 1] << 8) | (M[Pos + 2] << 16); Pos += 3; return v; }

        object FixedValue(int type, int len)
        {
            byte[] b = Take(len);
            switch (type)
            {
                case 0x26: return len == 1 ? b[0] : len == 2 ? BitConverter.ToInt16(b, 0) : len == 4 ? BitConverter.ToInt32(b, 0) : BitConverter.ToInt64(b, 0);
                case 0x68: return b[0] != 0;
                case 0x6D: return len == 4 ? BitConverter.ToSingle(b, 0) : BitConverter.ToDouble(b, 0);
                case 0x24: return new Guid(b);
                case 0x6E:
                    {
                        long v = len == 4 ? BitConverter.ToInt32(b, 0) : ((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4);
                        return v / 10000m;
                    }
                case 0x6F:
                    if (len == 4) return new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2));
                    return new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3));
            }
            return null;
        }
    }
}
