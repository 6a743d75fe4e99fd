// Stand-in for Microsoft SQL Server: a small server speaking SQL Server's wire protocol (TDS 7.x) on 127.0.0.1
// to System.Data.SqlClient, doing the work in SQLite (see Engine.cs, Translate.cs).
// Usage: mono SqlServerStandIn.exe DATABASE_FILE [PORT (default 14330)] [SCHEMA_SCRIPT used when the file does not exist]
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace SqlServerStandIn
{
    /// <summary>
    /// Accepts TCP connections on the loopback address and serves each one on its own background
    /// thread through a Tds instance. Tds reads request messages and answers pre-login, login, SQL
    /// batches, RPC calls, bulk loads, attention and transaction-manager requests with token
    /// streams built by W, and parses incoming data with R. Every connection shares the one Engine
    /// created from the command-line arguments. Each connection gets a session id counted up from
    /// 51. If the schema script fails, the database file is deleted and the program exits with 1.
    /// </summary>
    static class Program
    {
        static int Main(string[] args)
        {
            if (args.Length < 1) { Console.Error.WriteLine("usage: SqlServerStandIn.exe DBFILE [PORT] [SCHEMA.sql]"); return 2; }
            int port = args.Length > 1 ? int.Parse(args[1]) : 14330;
            string schema = args.Length > 2 ? args[2] : null;
            Engine eng;
            try { eng = new Engine(args[0], schema); }
            catch (SqlError e) { Console.Error.WriteLine("schema script failed: " + e.Message); try { File.Delete(args[0]); } catch { } return 1; }
            var l = new TcpListener(IPAddress.Loopback, port);
            l.Start();
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," + port + " database " + args[0]);
            int spid = 50;
            while (true)
            {
                var c = l.AcceptTcpClient();
                c.NoDelay = true;
                var conn = new Tds(c, eng, Interlocked.Increment(ref spid));
                new Thread(conn.Run) { IsBackground = true }.Start();
            }
        }
    }

    class Tds
    {
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS
        static readonly bool Trace = Environment.GetEnvironmentVariable("TDS_TRACE") == "1";

        readonly TcpClient client; readonly NetworkStream ns; readonly Engine eng; readonly Session ses;
        int packetSize = 4096; uint tdsVersion = 0x74000004;

        public Tds(TcpClient c, Engine e, int spid) { client = c; ns = c.GetStream(); eng = e; ses = new Session { Spid = spid }; }

        // ---------------- packets ----------------
        byte[] ReadMessage(out byte type)
        {
            var ms = new MemoryStream(); type = 0; var h = new byte[8];
            while (true)
            {
                if (!ReadFull(h, 8)) return null;
                type = h[0]; int len = (h[2] << 8) | h[3];
                var body = new byte[len - 8];
                if (!ReadFull(body, body.Length)) return null;
                ms.Write(body, 0, body.Length);
                if ((h[1] & 0x01) != 0) break;
            }
            return ms.ToArray();
        }

        bool ReadFull(byte[] b, int n)
        {
            int o = 0;
            while (o < n) { int r = ns.Read(b, o, n - o); if (r <= 0) return false; o += r; }
            return true;
        }

        void Send(byte type, byte[] data)
        {
            int max = packetSize - 8, o = 0; byte id = 1;
            do
            {
                int n = Math.Min(max, data.Length - o);
                var p = new byte[n + 8];
                p[0] = type; p[1] = (byte)(o + n >= data.Length ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)((n + 8) & 0xFF);
                p[4] = (byte)(ses.Spid >> 8); p[5] = (byte)ses.Spid; p[6] = id++; p[7] = 0;
                Buffer.BlockCopy(data, o, p, 8, n);
                ns.Write(p, 0, p.Length);
                o += n;
            } while (o < data.Length);
        }

        public void Run()
        {
            try
            {
                while (true)
                {
                    byte type; var m = ReadMessage(out type);
                    if (m == null) break;
                    var w = new W();
                    switch (type)
                    {
                        case 0x12: PreLogin(w); break;
                        case 0x10: Login(m, w); break;
                        case 0x01: Batch(m, w); break;
                        case 0x03: Rpc(m, w); break;
                        case 0x07: BulkLoad(m, w); break;
                        case 0x06: w.Done(0xFD, 0x0020, 0, 0); break;
                        // Begin, commit and rollback requests all get a bare DONE and no
                        // transaction ENVCHANGE, unlike SQL Server, which returns a transaction
                        // descriptor for a begin request.
                        case 0x0E: w.Done(0xFD, 0, 0, 0); break; // transaction manager requests: autocommit only
                        default: Error(w, 102, "Unsupported request type " + type + "."); w.Done(0xFD, 0x0002, 0, 0); break;
                    }
                    if (Trace) Console.WriteLine("[" + ses.Spid + "] reply " + BitConverter.ToString(w.ToArray()).Replace("-", "").ToLowerInvariant());
                    Send(0x04, w.ToArray());
                }
            }
            catch (IOException) { }
            catch (Exception e) { Console.Error.WriteLine("connection " + ses.Spid + ": " + e); }
            finally { client.Close(); }
        }

        // ---------------- login ----------------
        void PreLogin(W w)
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
            var opts = new List<Tuple<byte, byte[]>> {
                Tuple.Create((byte)0, new byte[] { 12, 0, 0x0F, 0xA0, 0, 0 }),
                Tuple.Create((byte)1, new byte[] { 2 }),
                Tuple.Create((byte)2, new byte[] { 0 }),
                Tuple.Create((byte)3, new byte[0]),
                Tuple.Create((byte)4, new byte[] { 0 }) };
            int off = opts.Count * 5 + 1;
            foreach (var o in opts) { w.B(o.Item1); w.U16BE(off); w.U16BE(o.Item2.Length); off += o.Item2.Length; }
            w.B(0xFF);
            foreach (var o in opts) w.Bytes(o.Item2);
        }

        /// <summary>
        /// Login accepts any user name and password without checking them and always ends in
        /// LOGINACK, unlike SQL Server, which validates the credentials and answers a failed login
        /// with an error token instead.
        /// </summary>
        void Login(byte[] m, W w)
        {
            tdsVersion = BitConverter.ToUInt32(m, 4);
            int ps = BitConverter.ToInt32(m, 8);
            if (ps >= 512 && ps <= 32767) packetSize = ps;
            string db = LoginString(m, 68);
            if (Trace) Console.WriteLine("[" + ses.Spid + "] login tds=" + tdsVersion.ToString("X8") + " packet=" + ps + " user=" + LoginString(m, 40) + " db=" + db);
            // The requested database name is echoed back without checking that it exists, whereas
            // SQL Server fails the login when the requested database cannot be opened.
            EnvChange(w, 1, string.IsNullOrEmpty(db) ? "TelneDex" : db, "master");
            // collation
            w.B(0xE3); w.U16(1 + 1 + 5 + 1); w.B(7); w.B(5); w.Bytes(Collation); w.B(0);
            EnvChange(w, 2, "us_english", "");
            // LOGINACK
            var la = new W();
            la.B(1); la.U32BE(Math.Min(tdsVersion, 0x74000004u)); la.BVarChar("Microsoft SQL Server"); la.Bytes(new byte[] { 12, 0, 0x0F, 0xA0 });
            w.B(0xAD); w.U16(la.Length); w.Bytes(la.ToArray());
            EnvChange(w, 4, packetSize.ToString(CultureInfo.InvariantCulture), "4096");
            w.Done(0xFD, 0, 0, 0);
        }

        static string LoginString(byte[] m, int at)
        {
            int off = BitConverter.ToUInt16(m, at), len = BitConverter.ToUInt16(m, at + 2);
            if (len == 0 || off + len * 2 > m.Length) return "";
            return Encoding.Unicode.GetString(m, off, len * 2);
        }

        void EnvChange(W w, byte type, string nv, string ov)
        {
            w.B(0xE3); w.U16(1 + 1 + nv.Length * 2 + 1 + ov.Length * 2); w.B(type); w.BVarChar(nv); w.BVarChar(ov);
        }

        // ---------------- requests ----------------
        static int SkipHeaders(byte[] m)
        {
            if (m.Length >= 4) { int total = BitConverter.ToInt32(m, 0); if (total >= 4 && total <= m.Length && total < 1000) return total; }
            return 0;
        }

        void Batch(byte[] m, W w)
        {
            int o = SkipHeaders(m);
            string sql = Encoding.Unicode.GetString(m, o, m.Length - o);
            if (Trace) Console.WriteLine("[" + ses.Spid + "] batch: " + sql);
            RunAndWrite(w, sql, null, false);
        }

        void RunAndWrite(W w, string sql, Dictionary<string, object> prms, bool inProc)
        {
            byte doneTok = inProc ? (byte)0xFF : (byte)0xFD;
            var results = new List<StmtResult>();
            try
            {
                foreach (var r in eng.RunBatch(ses, sql, prms)) results.Add(r);
            }
            catch (SqlError e)
            {
                foreach (var r in results) WriteResult(w, r, doneTok, true);
                if (Trace) Console.WriteLine("[" + ses.Spid + "] error " + e.Number + ": " + e.Message);
                Error(w, e.Number, e.Message);
                if (!inProc) w.Done(0xFD, 0x0002, 0, 0);
                else w.Done(0xFF, 0x0002 | 0x0001, 0, 0);
                ses.Browse = false; ses.FmtOnly = false;
                return;
            }
            catch (Exception e)
            {
                foreach (var r in results) WriteResult(w, r, doneTok, true);
                Console.Error.WriteLine(e);
                Error(w, 50000, e.Message);
                w.Done(doneTok, 0x0002, 0, 0);
                return;
            }
            for (int i = 0; i < results.Count; i++) WriteResult(w, results[i], doneTok, inProc || i < results.Count - 1);
            if (results.Count == 0) w.Done(doneTok, inProc ? (ushort)1 : (ushort)0, 0, 0);
        }

        void Error(W w, int number, string msg)
        {
            var e = new W();
            // Every error is sent with state 1, severity 16 and line number 1, whereas SQL Server
            // reports each error's own state and severity and the batch line where it arose.
            e.I32(number); e.B(1); e.B(16); e.USVarChar(msg); e.BVarChar("TELNEDEX-SQL"); e.BVarChar(""); e.I32(1);
            w.B(0xAA); w.U16(e.Length); w.Bytes(e.ToArray());
        }

        void WriteResult(W w, StmtResult r, byte doneTok, bool more)
        {
            ushort st = (ushort)(more ? 1 : 0);
            if (r.Rs != null)
            {
                WriteColMeta(w, r.Rs);
                foreach (var row in r.Rs.Rows) WriteRow(w, r.Rs.Cols, row);
                w.Done(doneTok, (ushort)(st | 0x10), r.CurCmd, r.Rs.Rows.Count);
            }
            else if (r.Count >= 0) w.Done(doneTok, (ushort)(st | 0x10), r.CurCmd, r.Count);
            else w.Done(doneTok, st, r.CurCmd, 0);
        }

        // ---------------- result tokens ----------------
        void WriteColMeta(W w, ResultSet rs)
        {
            w.B(0x81); w.U16(rs.Cols.Count);
            foreach (var c in rs.Cols)
            {
                w.U32(0);
                int flags = (c.Nullable ? 0x01 : 0) | (c.Identity ? 0x10 : 0x08);
                w.U16(flags);
                TypeInfo(w, c);
                w.BVarChar(c.Name);
            }
            if (rs.Browse)
            {
                // TABNAME and COLINFO: the base table and its key, as in browse mode
                string table = rs.Cols.Select(c => c.BaseTable).FirstOrDefault(x => x != null) ?? "";
                var tn = new W(); tn.B(2); tn.USVarChar("dbo"); tn.USVarChar(table);
                w.B(0xA4); w.U16(tn.Length); w.Bytes(tn.ToArray());
                var ci = new W(); int i = 0;
                foreach (var c in rs.Cols)
                {
                    i++;
                    ci.B((byte)i);
                    if (c.BaseTable == null) { ci.B(0); ci.B(0x04); continue; }
                    ci.B(1); ci.B((byte)(c.Key ? 0x08 : 0));
                }
                w.B(0xA5); w.U16(ci.Length); w.Bytes(ci.ToArray());
            }
        }

        /// <summary>NOT NULL columns go as SQL Server sends them: the fixed-length types, values without a length byte.</summary>
        static byte Fixed(ResCol c)
        {
            if (c.Nullable) return 0;
            switch (c.Type)
            {
                case TT.Int: return 0x38;
                case TT.SmallInt: return 0x34;
                case TT.TinyInt: return 0x30;
                case TT.BigInt: return 0x7F;
                case TT.Bit: return 0x32;
                case TT.Real: return 0x3B;
                case TT.Float: return 0x3E;
                case TT.DateTime: return 0x3D;
            }
            return 0;
        }

        static void TypeInfo(W w, ResCol c)
        {
            byte f = Fixed(c);
            if (f != 0) { w.B(f); return; }
            switch (c.Type)
            {
                case TT.Int: w.B(0x26); w.B(4); break;
                case TT.SmallInt: w.B(0x26); w.B(2); break;
                case TT.TinyInt: w.B(0x26); w.B(1); break;
                case TT.BigInt: w.B(0x26); w.B(8); break;
                case TT.Bit: w.B(0x68); w.B(1); break;
                case TT.Real: w.B(0x6D); w.B(4); break;
                case TT.Float: w.B(0x6D); w.B(8); break;
                case TT.DateTime: w.B(0x6F); w.B(8); break;
                case TT.Time: w.B(0x29); w.B(7); break;
                case TT.Guid: w.B(0x24); w.B(16); break;
                case TT.NVarChar: w.B(0xE7); w.U16(c.Len < 0 ? 0xFFFF : c.Len * 2); w.Bytes(Collation); break;
                case TT.VarBinary: w.B(0xA5); w.U16(c.Len < 0 ? 0xFFFF : c.Len); break;
            }
        }

        static void WriteRow(W w, List<ResCol> cols, object[] row)
        {
            w.B(0xD1);
            for (int i = 0; i < cols.Count; i++) WriteValue(w, cols[i], row[i]);
        }

        static void WriteValue(W w, ResCol c, object v)
        {
            if (Fixed(c) != 0)
            {   // no length byte: write as the nullable form and drop it (a NULL here becomes 0)
                var t = new W(); WriteValue(t, new ResCol { Type = c.Type, Len = c.Len }, v ?? (c.Type == TT.DateTime ? (object)"1900-01-01" : 0L));
                var b = t.ToArray(); w.Bytes(b.Skip(1).ToArray()); return;
            }
            var inv = CultureInfo.InvariantCulture;
            switch (c.Type)
            {
                case TT.Int: case TT.SmallInt: case TT.TinyInt: case TT.BigInt:
                    {
                        long? l = ToLong(v);
                        int size = c.Type == TT.Int ? 4 : c.Type == TT.SmallInt ? 2 : c.Type == TT.TinyInt ? 1 : 8;
                        if (l == null) { w.B(0); return; }
                        w.B((byte)size);
                        var b = BitConverter.GetBytes(l.Value); w.Bytes(b.Take(size).ToArray());
                        return;
                    }
                case TT.Bit:
                    {
                        long? l = ToLong(v);
                        if (l == null) { w.B(0); return; }
                        w.B(1); w.B((byte)(l.Value != 0 ? 1 : 0)); return;
                    }
                case TT.Real: case TT.Float:
                    {
                        double? d = ToDouble(v);
                        if (d == null) { w.B(0); return; }
                        if (c.Type == TT.Real) { w.B(4); w.Bytes(BitConverter.GetBytes((float)d.Value)); }
                        else { w.B(8); w.Bytes(BitConverter.GetBytes(d.Value)); }
                        return;
                    }
                case TT.DateTime:
                    {
                        DateTime dt;
                        if (v == null || !Values.TryDate(Convert.ToString(v, inv), out dt)) { w.B(0); return; }
                        var baseDate = new DateTime(1900, 1, 1);
                        int days = (int)(dt.Date - baseDate).TotalDays;
                        uint ticks = (uint)Math.Round(dt.TimeOfDay.Ticks / (TimeSpan.TicksPerSecond / 300.0));
                        w.B(8); w.I32(days); w.U32(ticks); return;
                    }
                case TT.Time:
                    {
                        TimeSpan ts; DateTime dt;
                        string s = v == null ? null : Convert.ToString(v, inv);
                        if (s == null) { w.B(0); return; }
                        if (!TimeSpan.TryParse(s, inv, out ts)) { if (Values.TryDate(s, out dt)) ts = dt.TimeOfDay; else { w.B(0); return; } }
                        w.B(5); var b = BitConverter.GetBytes(ts.Ticks % TimeSpan.TicksPerDay); w.Bytes(b.Take(5).ToArray()); return;
                    }
                case TT.Guid:
                    {
                        Guid g;
                        if (v is byte[] && ((byte[])v).Length == 16) g = new Guid((byte[])v);
                        else if (v == null || !Guid.TryParse(Convert.ToString(v, inv), out g)) { w.B(0); return; }
                        w.B(16); w.Bytes(g.ToByteArray()); return;
                    }
                case TT.NVarChar:
                    {
                        string s = v == null ? null : v is byte[] ? Encoding.UTF8.GetString((byte[])v) : v is double ? ((double)v).ToString("R", inv) : Convert.ToString(v, inv);
                        if (c.Len < 0) { w.Plp(s == null ? null : Encoding.Unicode.GetBytes(s)); return; }
                        if (s == null) { w.U16(0xFFFF); return; }
                        var b = Encoding.Unicode.GetBytes(s); w.U16(b.Length); w.Bytes(b); return;
                    }
                case TT.VarBinary:
                    {
                        byte[] b = v == null ? null : v as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(v, inv));
                        if (c.Len < 0) { w.Plp(b); return; }
                        if (b == null) { w.U16(0xFFFF); return; }
                        w.U16(b.Length); w.Bytes(b); return;
                    }
            }
        }

        static long? ToLong(object v)
        {
            if (v == null) return null;
            if (v is long) return (long)v;
            if (v is double) return (long)Math.Truncate((double)v);
            if (v is bool) return (bool)v ? 1 : 0;
            string s = Convert.ToString(v, CultureInfo.InvariantCulture).Trim();
            long l; double d; bool b;
            if (long.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, out l)) return l;
            if (double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d)) return (long)Math.Truncate(d);
            if (bool.TryParse(s, out b)) return b ? 1 : 0;
            return null;
        }

        static double? ToDouble(object v)
        {
            if (v == null) return null;
            if (v is double) return (double)v;
            if (v is long) return (long)v;
            double d;
            if (double.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, out d)) return d;
            return null;
        }

        // ---------------- RPC (sp_executesql) ----------------
        void Rpc(byte[] m, W w)
        {
            var r = new R(m, SkipHeaders(m));
            while (r.More)
            {
                int nameLen = r.U16(); string proc;
                if (nameLen == 0xFFFF) { int id = r.U16(); proc = id == 10 ? "sp_executesql" : id == 11 ? "sp_prepare" : id == 13 ? "sp_execute" : "proc" + id; }
                else proc = r.Str(nameLen);
                r.U16(); // option flags
                var prms = new List<KeyValuePair<string, object>>();
                while (r.More)
                {
                    byte b = r.Peek();
                    if (b == 0xFF || b == 0x80) { r.B(); break; } // next RPC in the batch
                    string pname = r.Str(r.B()); r.B(); // status
                    object val = ReadTyped(r, ReadTypeInfo(r));
                    prms.Add(new KeyValuePair<string, object>(pname, val));
                }
                if (Trace) Console.WriteLine("[" + ses.Spid + "] rpc " + proc + ": " + string.Join(" | ", prms.Select(p => p.Key + "=" + (p.Value ?? "NULL"))));
                if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) || proc.EndsWith(".sp_executesql", StringComparison.OrdinalIgnoreCase))
                {
                    string sql = prms.Count > 0 ? Convert.ToString(prms[0].Value) : "";
                    var d = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                    // The parameter declaration string in the second slot is never parsed, so
                    // values keep the types they arrived with; SQL Server checks each passed
                    // parameter against that declaration and converts it to the declared type.
                    foreach (var p in prms.Skip(2)) d[p.Key] = p.Value;
                    RunAndWrite(w, sql, d, true);
                }
                else
                {
                    // Procedures other than sp_executesql run as EXEC text, with every argument
                    // quoted as a string, parameter names dropped and a NULL turned into an empty
                    // string; SQL Server instead binds the typed parameters directly.
                    string call = "EXEC " + proc + " " + string.Join(", ", prms.Select(p => "'" + Convert.ToString(p.Value, CultureInfo.InvariantCulture).Replace("'", "''") + "'"));
                    RunAndWrite(w, call, null, true);
                }
                // The return status is always 0 and no output parameter values are sent back,
                // unlike SQL Server, which returns the procedure's real status and a RETURNVALUE
                // token for each output parameter.
                w.B(0x79); w.I32(0);
                w.Done(0xFE, (ushort)(r.More ? 1 : 0), 0, 0);
            }
        }

        class TI { public byte Type; public int MaxLen; public byte Scale; public bool Plp; }

        static TI ReadTypeInfo(R r)
        {
            var t = new TI { Type = r.B() };
            switch (t.Type)
            {
                case 0x1F: case 0x30: case 0x32: case 0x34: case 0x38: case 0x3A: case 0x3B: case 0x3C: case 0x3D: case 0x3E: case 0x7A: case 0x7F:
                    t.MaxLen = t.Type == 0x30 || t.Type == 0x32 ? 1 : t.Type == 0x34 ? 2 : t.Type == 0x1F ? 0 : (t.Type == 0x3C || t.Type == 0x3D || t.Type == 0x3E || t.Type == 0x7F) ? 8 : 4; break;
                case 0x24: case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: t.MaxLen = r.B(); break;
                case 0x6A: case 0x6C: t.MaxLen = r.B(); r.B(); t.Scale = r.B(); break;
                case 0x28: break;
                case 0x29: case 0x2A: case 0x2B: t.Scale = r.B(); break;
                case 0xA5: case 0xA7: case 0xAD: case 0xAF: case 0xE7: case 0xEF:
                    t.MaxLen = r.U16(); if (t.MaxLen == 0xFFFF) t.Plp = true;
                    if (t.Type == 0xA7 || t.Type == 0xAF || t.Type == 0xE7 || t.Type == 0xEF) r.Skip(5);
                    break;
                case 0x22: case 0x23: case 0x63:
                    t.MaxLen = r.I32(); if (t.Type != 0x22) r.Skip(5); break;
                case 0xF1: { byte sp = r.B(); if (sp != 0) { r.Str(r.B()); r.Str(r.B()); r.Str(r.U16()); } t.Plp = true; break; }
                default: throw new SqlError(8016, "The incoming tabular data stream (TDS) protocol stream is incorrect. Type " + t.Type + " is not supported.");
            }
            return t;
        }

        /// <summary>A value as SQLite keeps it: long, double, string (dates as sortable text), byte[] or null.</summary>
        static object ReadTyped(R r, TI t)
        {
            byte[] raw; int len;
            switch (t.Type)
            {
                case 0x1F: return null;
                case 0x30: case 0x32: case 0x34: case 0x38: case 0x7F: case 0x3B: case 0x3E: case 0x3C: case 0x3D: case 0x7A: case 0x3A:
                    len = t.MaxLen; break;
                case 0x24: case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x6A: case 0x6C: case 0x28: case 0x29: case 0x2A: case 0x2B:
                    len = r.B(); if (len == 0) return null; break;
                case 0x22: case 0x23: case 0x63:
                    len = r.I32(); if (len < 0) return null; break;
                default:
                    if (t.Plp) { raw = r.Plp(); if (raw == null) return null; return Decode(t, raw); }
                    len = r.U16(); if (len == 0xFFFF) return null; break;
            }
            raw = r.Bytes(len);
            return Decode(t, raw);
        }

        static object Decode(TI t, byte[] b)
        {
            switch (t.Type)
            {
                case 0x30: case 0x32: case 0x68: case 0x34: case 0x38: case 0x7F: case 0x26:
                    if (b.Length == 1) return (long)b[0];
                    if (b.Length == 2) return (long)BitConverter.ToInt16(b, 0);
                    if (b.Length == 4) return (long)BitConverter.ToInt32(b, 0);
                    return BitConverter.ToInt64(b, 0);
                case 0x3B: case 0x3E: case 0x6D:
                    return b.Length == 4 ? (double)BitConverter.ToSingle(b, 0) : BitConverter.ToDouble(b, 0);
                case 0x3C: case 0x7A: case 0x6E:
                    if (b.Length == 4) return BitConverter.ToInt32(b, 0) / 10000.0;
                    return ((long)BitConverter.ToInt32(b, 0) << 32 | BitConverter.ToUInt32(b, 4)) / 10000.0;
                case 0x3D: case 0x3A: case 0x6F:
                    {
                        DateTime d;
                        if (b.Length == 4) d = new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2));
                        else d = new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddTicks((long)Math.Round(BitConverter.ToUInt32(b, 4) * (TimeSpan.TicksPerSecond / 300.0)));
                        return Values.DateText(d);
                    }
                case 0x6A: case 0x6C:
                    {
                        var mag = new byte[16]; Buffer.BlockCopy(b, 1, mag, 0, Math.Min(16, b.Length - 1));
                        var dec = new decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), b[0] == 0, t.Scale);
                        return (double)dec;
                    }
                case 0x24: return new Guid(b).ToString().ToUpperInvariant();
                case 0x28: return Values.DateText(new DateTime(1, 1, 1).AddDays(b[0] | b[1] << 8 | b[2] << 16));
                case 0x29: case 0x2A: case 0x2B:
                    {
                        int tl = b.Length - (t.Type == 0x2A ? 3 : t.Type == 0x2B ? 5 : 0);
                        long units = 0; for (int i = tl - 1; i >= 0; i--) units = units << 8 | b[i];
                        long ticks = units * (long)Math.Pow(10, 7 - t.Scale);
                        if (t.Type == 0x29) return new TimeSpan(ticks).ToString("hh\\:mm\\:ss\\.fffffff");
                        int days = b[tl] | b[tl + 1] << 8 | b[tl + 2] << 16;
                        return Values.DateText(new DateTime(1, 1, 1).AddDays(days).AddTicks(ticks));
                    }
                case 0xE7: case 0xEF: case 0x63: return Encoding.Unicode.GetString(b);
                case 0xA7: case 0xAF: case 0x23: return new string(b.Select(x => (char)x).ToArray());
                case 0xF1: return Encoding.Unicode.GetString(b);
                default: return b;
            }
        }

        // ---------------- bulk load ----------------
        void BulkLoad(byte[] m, W w)
        {
            if (Trace) Console.WriteLine("[" + ses.Spid + "] bulk bytes " + BitConverter.ToString(m, 0, Math.Min(m.Length, 400)).Replace("-", "").ToLowerInvariant());
            var r = new R(m, 0);
            var names = new List<string>(); var types = new List<TI>(); var rows = new List<object[]>();
            try
            {
                while (r.More)
                {
                    byte tok = r.B();
                    if (tok == 0x81)
                    {
                        int n = r.U16();
                        for (int i = 0; i < n; i++)
                        {
                            r.U32(); r.U16();
                            var t = ReadTypeInfo(r);
                            if (t.Type == 0x22 || t.Type == 0x23 || t.Type == 0x63) { int parts = r.B(); for (int p = 0; p < parts; p++) r.Str(r.U16()); }
                            types.Add(t); names.Add(r.Str(r.B()));
                        }
                    }
                    else if (tok == 0xD1)
                    {
                        var row = new object[types.Count];
                        for (int i = 0; i < types.Count; i++)
                        {
                            var t = types[i];
                            if (t.Type == 0x22 || t.Type == 0x23 || t.Type == 0x63)
                            {   // textptr + timestamp precede the value in a row
                                int tp = r.B(); if (tp == 0) { row[i] = null; continue; }
                                r.Skip(tp + 8); int l = r.I32(); row[i] = Decode(t, r.Bytes(l)); continue;
                            }
                            row[i] = ReadTyped(r, t);
                        }
                        rows.Add(row);
                    }
                    else if (tok == 0xFD) break;
                    else break;
                }
                if (ses.Bulk == null) throw new SqlError(4860, "Cannot bulk load. No INSERT BULK statement was sent first.");
                if (Trace) Console.WriteLine("[" + ses.Spid + "] bulk load " + ses.Bulk.Table + ": " + rows.Count + " rows, columns " + string.Join(",", names));
                long count = eng.BulkInsert(ses, ses.Bulk, names, rows);
                ses.Bulk = null;
                w.Done(0xFD, 0x10, 0xF0, count);
            }
            catch (SqlError e)
            {
                if (Trace) Console.WriteLine(e);
                ses.Bulk = null;
                Error(w, e.Number, e.Message); w.Done(0xFD, 0x0002, 0, 0);
            }
        }
    }

    /// <summary>Little-endian token writer.</summary>
    class W
    {
        readonly MemoryStream ms = new MemoryStream();
        public int Length { get { return (int)ms.Length; } }
        public byte[] ToArray() { return ms.ToArray(); }
        public void B(byte b) { ms.WriteByte(b); }
        public void Bytes(byte[] b) { ms.Write(b, 0, b.Length); }
        public void U16(int v) { B((byte)v); B((byte)(v >> 8)); }
        public void U16BE(int v) { B((byte)(v >> 8)); B((byte)v); }
        public void I32(int v) { Bytes(BitConverter.GetBytes(v)); }
        public void U32(uint v) { Bytes(BitConverter.GetBytes(v)); }
        public void U32BE(uint v) { B((byte)(v >> 24)); B((byte)(v >> 16)); B((byte)(v >> 8)); B((byte)v); }
        public void BVarChar(string s) { B((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void USVarChar(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
        public void Done(byte tok, ushort status, ushort curCmd, long count)
        {
            B(tok); U16(status); U16(curCmd); Bytes(BitConverter.GetBytes(count));
        }
        public void Plp(byte[] b)
        {
            if (b == null) { Bytes(BitConverter.GetBytes(ulong.MaxValue)); return; }
            Bytes(BitConverter.GetBytes((ulong)b.Length));
            if (b.Length > 0) { I32(b.Length); Bytes(b); }
            I32(0);
        }
    }

    /// <summary>Little-endian reader over a request message.</summary>
    class R
    {
        readonly byte[] m; int p;
        public R(byte[] m, int p) { this.m = m; this.p = p; }
        public bool More { get { return p < m.Length; } }
        void Need(int n) { if (p + n > m.Length) throw new SqlError(8016, "The incoming tabular data stream (TDS) protocol stream is incorrect."); }
        public byte Peek() { Need(1); return m[p]; }
        public byte B() { Need(1); return m[p++]; }
        public int U16() { Need(2); int v = m[p] | m[p + 1] << 8; p += 2; return v; }
        public int I32() { Need(4); int v = BitConverter.ToInt32(m, p); p += 4; return v; }
        public uint U32() { Need(4); uint v = BitConverter.ToUInt32(m, p); p += 4; return v; }
        public void Skip(int n) { Need(n); p += n; }
        public byte[] Bytes(int n) { Need(n); var b = new byte[n]; Buffer.BlockCopy(m, p, b, 0, n); p += n; return b; }
        public string Str(int chars) { return Encoding.Unicode.GetString(Bytes(chars * 2)); }
        public byte[] Plp()
        {
            Need(8); ulong total = BitConverter.ToUInt64(m, p); p += 8;
            if (total == ulong.MaxValue) return null;
            var ms = new MemoryStream();
            while (true) { int n = I32(); if (n == 0) break; ms.Write(Bytes(n), 0, n); }
            return ms.ToArray();
        }
    }
}
