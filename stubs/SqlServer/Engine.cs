// Stand-in for Microsoft SQL Server: runs the translated statements in SQLite (Mono.Data.Sqlite) and
// describes the results with the declared T-SQL column types kept in the SQLite schema.
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;

namespace SqlServerStandIn
{
    enum TT { Int, SmallInt, TinyInt, BigInt, Bit, Real, Float, NVarChar, DateTime, Time, Guid, VarBinary }

    class ResCol
    {
        public string Name; public TT Type; public int Len; // chars/bytes, -1 = MAX
        public bool Nullable = true, Identity, Key; public string BaseTable, BaseColumn;
    }

    class ResultSet { public List<ResCol> Cols = new List<ResCol>(); public List<object[]> Rows = new List<object[]>(); public bool Browse; }

    class StmtResult { public ResultSet Rs; public long Count = -1; public ushort CurCmd; }

    class Session
    {
        public int Spid; public long? LastIdentity; public long LastRowCount;
        public bool FmtOnly, Browse, NeedCatalog;
        public BulkTarget Bulk;
    }

    class BulkTarget { public string Table; public List<string> Cols = new List<string>(); public bool KeepIdentity, KeepNulls; }

    static class Values
    {
        static readonly CultureInfo Us = new CultureInfo("en-US");
        public static bool TryDate(string s, out DateTime d)
        {
            s = s.Trim();
            if (DateTime.TryParseExact(s, new[] { "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyyMMdd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff" },
                CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return true;
            return DateTime.TryParse(s, Us, DateTimeStyles.AllowWhiteSpaces, out d);
        }
        /// <summary>Dates are kept as sortable text at SQL Server's datetime precision (1/300 s).</summary>
        public static string DateText(DateTime d)
        {
            long ticks = (long)Math.Round((d.TimeOfDay.Ticks) / (TimeSpan.TicksPerSecond / 300.0));
            var r = d.Date.AddTicks((long)Math.Round(ticks * (TimeSpan.TicksPerSecond / 300.0)));
            return r.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
        }
    }

    // SQLite functions for the T-SQL built-ins the code uses
    [SqliteFunction(Name = "tds_date", Arguments = 1, FuncType = FunctionType.Scalar)]
    class FnDate : SqliteFunction
    {
        public override object Invoke(object[] a)
        {
            if (a[0] == null || a[0] is DBNull) return DBNull.Value;
            // A string that no format here can read gives NULL in this stub, unlike SQL Server,
            // which raises a conversion error for a string it cannot convert to a date.
            DateTime d; if (Values.TryDate(Convert.ToString(a[0], CultureInfo.InvariantCulture), out d)) return Values.DateText(d);
            return DBNull.Value; // no exception may leave a SQLite callback
        }
    }
    [SqliteFunction(Name = "tds_real", Arguments = 1, FuncType = FunctionType.Scalar)]
    class FnReal : SqliteFunction
    {
        public override object Invoke(object[] a)
        {
            if (a[0] is double || a[0] is long) return (double)(float)Convert.ToDouble(a[0]);
            return a[0];
        }
    }
    [SqliteFunction(Name = "tds_len", Arguments = 1, FuncType = FunctionType.Scalar)]
    class FnLen : SqliteFunction
    {
        public override object Invoke(object[] a) { if (a[0] == null || a[0] is DBNull) return DBNull.Value; return (long)Convert.ToString(a[0], CultureInfo.InvariantCulture).TrimEnd(' ').Length; }
    }
    [SqliteFunction(Name = "tds_now", Arguments = 0, FuncType = FunctionType.Scalar)]
    class FnNow : SqliteFunction { public override object Invoke(object[] a) { return Values.DateText(DateTime.Now); } }
    [SqliteFunction(Name = "tds_newid", Arguments = 0, FuncType = FunctionType.Scalar)]
    class FnNewId : SqliteFunction { public override object Invoke(object[] a) { return Guid.NewGuid().ToString().ToUpperInvariant(); } }
    [SqliteFunction(Name = "tds_left", Arguments = 2, FuncType = FunctionType.Scalar)]
    class FnLeft : SqliteFunction
    {
        public override object Invoke(object[] a)
        {
            if (a[0] == null || a[0] is DBNull) return DBNull.Value;
            // A negative length gives an empty string in this stub, unlike SQL Server, whose LEFT
            // raises an invalid length error.
            string s = Convert.ToString(a[0], CultureInfo.InvariantCulture); int n = Math.Max(0, Convert.ToInt32(a[1]));
            return s.Length <= n ? s : s.Substring(0, n);
        }
    }
    [SqliteFunction(Name = "tds_right", Arguments = 2, FuncType = FunctionType.Scalar)]
    class FnRight : SqliteFunction
    {
        public override object Invoke(object[] a)
        {
            if (a[0] == null || a[0] is DBNull) return DBNull.Value;
            // A negative length gives an empty string in this stub, unlike SQL Server, whose RIGHT
            // raises an invalid length error.
            string s = Convert.ToString(a[0], CultureInfo.InvariantCulture); int n = Math.Max(0, Convert.ToInt32(a[1]));
            return s.Length <= n ? s : s.Substring(s.Length - n);
        }
    }
    [SqliteFunction(Name = "tds_charindex", Arguments = 2, FuncType = FunctionType.Scalar)]
    class FnCharIndex : SqliteFunction
    {
        public override object Invoke(object[] a)
        {
            if (a[0] == null || a[0] is DBNull || a[1] == null || a[1] is DBNull) return DBNull.Value;
            return (long)(Convert.ToString(a[1], CultureInfo.InvariantCulture).IndexOf(Convert.ToString(a[0], CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase) + 1);
        }
    }

    class Engine
    {
        public static readonly HashSet<string> CatalogViews = new HashSet<string> { "sys_tables", "sys_objects", "sys_indexes", "sys_columns", "information_schema_columns", "information_schema_tables" };

        readonly SqliteConnection db;
        public readonly object Lock = new object();
        readonly Dictionary<string, List<ColDef>> cache = new Dictionary<string, List<ColDef>>(StringComparer.OrdinalIgnoreCase);
        Dictionary<string, string> tableNames; // lower → declared spelling

        public Engine(string file, string schemaScript)
        {
            bool fresh = !File.Exists(file);
            foreach (var ty in new[] { typeof(FnDate), typeof(FnReal), typeof(FnLen), typeof(FnNow), typeof(FnNewId), typeof(FnLeft), typeof(FnRight), typeof(FnCharIndex) })
                SqliteFunction.RegisterFunction(ty);
            db = new SqliteConnection("Data Source=" + file + ";Version=3");
            db.Open();
            Exec("PRAGMA journal_mode=WAL"); Exec("PRAGMA synchronous=NORMAL");
            if (fresh && schemaScript != null)
            {
                var s = new Session { Spid = 0 };
                foreach (var r in RunBatch(s, File.ReadAllText(schemaScript), null)) { }
                Console.WriteLine("created database from " + schemaScript);
            }
        }

        void Exec(string sql) { using (var c = db.CreateCommand()) { c.CommandText = sql; c.ExecuteNonQuery(); } }

        // ---------------- catalog ----------------
        void LoadNames()
        {
            if (tableNames != null) return;
            tableNames = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            using (var c = db.CreateCommand())
            {
                c.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'";
                using (var r = c.ExecuteReader()) while (r.Read()) tableNames[r.GetString(0)] = r.GetString(0);
            }
        }

        public List<string> TableList() { LoadNames(); return tableNames.Values.OrderBy(x => x, StringComparer.OrdinalIgnoreCase).ToList(); }

        public void Invalidate() { cache.Clear(); tableNames = null; }

        /// <summary>Declared columns of a table, or null when there is no such table.</summary>
        public List<ColDef> Columns(string table)
        {
            if (table == null) return null;
            List<ColDef> l;
            if (cache.TryGetValue(table, out l)) return l;
            LoadNames();
            string real;
            if (!tableNames.TryGetValue(table, out real)) return null;
            l = new List<ColDef>();
            using (var c = db.CreateCommand())
            {
                c.CommandText = "PRAGMA table_info(\"" + real + "\")";
                using (var r = c.ExecuteReader())
                    while (r.Read())
                    {
                        var cd = ColDef.FromDecl(r.GetString(1), r.IsDBNull(2) ? "" : r.GetString(2));
                        cd.NotNull = Convert.ToInt64(r.GetValue(3)) != 0; cd.Pk = Convert.ToInt64(r.GetValue(5)) != 0;
                        cd.Default = r.IsDBNull(4) ? null : r.GetValue(4).ToString();
                        if (cd.Identity) cd.NotNull = true;
                        l.Add(cd);
                    }
            }
            cache[table] = l;
            return l;
        }

        public string RealName(string table) { LoadNames(); string r; return tableNames.TryGetValue(table, out r) ? r : table; }

        public bool IndexExists(string name, string table)
        {
            using (var c = db.CreateCommand())
            {
                c.CommandText = "SELECT count(*) FROM sqlite_master WHERE type = 'index' AND name = @n COLLATE NOCASE";
                c.Parameters.Add(new SqliteParameter("@n", name));
                return Convert.ToInt64(c.ExecuteScalar()) > 0;
            }
        }

        /// <summary>ALTER COLUMN: only the declared type changes (SQLite keeps values as they are).</summary>
        public void ChangeColumnType(string table, string col, string decl, bool notNull)
        {
            string sql;
            using (var c = db.CreateCommand())
            {
                c.CommandText = "SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE";
                c.Parameters.Add(new SqliteParameter("@n", table));
                sql = (string)c.ExecuteScalar();
            }
            // column definitions are written by this server as "Name" type ...
            string pat = "\"" + col + "\" ";
            int p = sql.IndexOf(pat, StringComparison.OrdinalIgnoreCase);
            if (p < 0) throw new SqlError(4924, "ALTER TABLE ALTER COLUMN failed because column '" + col + "' does not exist in table '" + table + "'.");
            int ts = p + pat.Length, te = ts;
            while (te < sql.Length && sql[te] != ' ' && sql[te] != ',' && sql[te] != ')') te++;
            if (te < sql.Length && sql[te] == ')' && sql.Substring(ts, te - ts).Contains("(")) te++;
            string nsql = sql.Substring(0, ts) + decl + sql.Substring(te);
            int ver;
            using (var c = db.CreateCommand()) { c.CommandText = "PRAGMA schema_version"; ver = Convert.ToInt32(c.ExecuteScalar()); }
            Exec("PRAGMA writable_schema=ON");
            try
            {
                using (var c = db.CreateCommand())
                {
                    c.CommandText = "UPDATE sqlite_master SET sql = @s WHERE type = 'table' AND name = @n COLLATE NOCASE";
                    c.Parameters.Add(new SqliteParameter("@s", nsql)); c.Parameters.Add(new SqliteParameter("@n", table));
                    c.ExecuteNonQuery();
                }
                Exec("PRAGMA schema_version=" + (ver + 1));
            }
            finally { Exec("PRAGMA writable_schema=OFF"); }
            Invalidate();
        }

        /// <summary>Fills the temporary tables that stand for sys.tables, sys.objects, sys.indexes and INFORMATION_SCHEMA.</summary>
        void RefreshCatalog()
        {
            var sb = new StringBuilder();
            sb.Append("DROP TABLE IF EXISTS temp._sys_tables; DROP TABLE IF EXISTS temp._sys_objects; DROP TABLE IF EXISTS temp._sys_indexes; DROP TABLE IF EXISTS temp._sys_columns;");
            sb.Append("DROP TABLE IF EXISTS temp._information_schema_columns; DROP TABLE IF EXISTS temp._information_schema_tables;");
            string nm = "tds_nvarchar(128) COLLATE NOCASE";
            sb.Append("CREATE TEMP TABLE _sys_tables (name " + nm + ", object_id tds_int, schema_id tds_int, type " + nm + ", type_desc " + nm + ");");
            sb.Append("CREATE TEMP TABLE _sys_objects (name " + nm + ", object_id tds_int, schema_id tds_int, type " + nm + ", type_desc " + nm + ");");
            sb.Append("CREATE TEMP TABLE _sys_indexes (object_id tds_int, name " + nm + ", index_id tds_int, type tds_tinyint, type_desc " + nm + ", is_unique tds_bit, is_primary_key tds_bit);");
            sb.Append("CREATE TEMP TABLE _sys_columns (object_id tds_int, name " + nm + ", column_id tds_int, is_nullable tds_bit, is_identity tds_bit);");
            sb.Append("CREATE TEMP TABLE _information_schema_columns (TABLE_CATALOG " + nm + ", TABLE_SCHEMA " + nm + ", TABLE_NAME " + nm + ", COLUMN_NAME " + nm + ", ORDINAL_POSITION tds_int, COLUMN_DEFAULT tds_nvarchar(4000), IS_NULLABLE tds_varchar(3), DATA_TYPE " + nm + ", CHARACTER_MAXIMUM_LENGTH tds_int);");
            sb.Append("CREATE TEMP TABLE _information_schema_tables (TABLE_CATALOG " + nm + ", TABLE_SCHEMA " + nm + ", TABLE_NAME " + nm + ", TABLE_TYPE tds_varchar(10));");
            Exec(sb.ToString());
            var ids = new Dictionary<string, long>(StringComparer.OrdinalIgnoreCase);
            var idx = new List<object[]>();
            using (var c = db.CreateCommand())
            {
                c.CommandText = "SELECT type, name, tbl_name, rowid, sql FROM main.sqlite_master WHERE name NOT LIKE 'sqlite%' ORDER BY rowid";
                using (var r = c.ExecuteReader())
                    while (r.Read())
                    {
                        if (r.GetString(0) == "table") ids[r.GetString(1)] = 1000 + Convert.ToInt64(r.GetValue(3)) * 16;
                        else if (r.GetString(0) == "index" && !r.IsDBNull(4)) idx.Add(new object[] { r.GetString(1), r.GetString(2), (r.GetString(4)).StartsWith("CREATE UNIQUE", StringComparison.OrdinalIgnoreCase) });
                    }
            }
            using (var tr = db.BeginTransaction())
            {
                foreach (var kv in ids)
                {
                    Ins("_sys_tables", kv.Key, kv.Value, 1, "U", "USER_TABLE");
                    Ins("_sys_objects", kv.Key, kv.Value, 1, "U", "USER_TABLE");
                    // The catalog and schema columns are fixed text in this stub, with the schema
                    // always dbo, unlike SQL Server, which reports the current database and each
                    // table's own schema.
                    Ins("_information_schema_tables", "TelneDex", "dbo", kv.Key, "BASE TABLE");
                    var cols = Columns(kv.Key); int n = 0;
                    foreach (var cd in cols)
                    {
                        n++;
                        Ins("_sys_columns", kv.Value, cd.Name, n, cd.NotNull ? 0 : 1, cd.Identity ? 1 : 0);
                        object maxLen = DBNull.Value;
                        if (cd.IsText || cd.Type == "varbinary" || cd.Type == "binary") maxLen = cd.Len <= 0 ? -1 : cd.Len;
                        Ins("_information_schema_columns", "TelneDex", "dbo", kv.Key, cd.Name, n, (object)cd.Default ?? DBNull.Value, cd.NotNull ? "NO" : "YES", cd.Len < 0 && cd.Type == "nvarchar" ? "nvarchar" : cd.Type, maxLen);
                    }
                    var pkCol = cols.FirstOrDefault(x => x.Pk);
                    if (pkCol != null)
                    {
                        // A primary key is always listed as a clustered index named PK_ plus the
                        // table name in this stub, whereas SQL Server lists the constraint under
                        // its own name and its actual clustering.
                        Ins("_sys_indexes", kv.Value, "PK_" + kv.Key, 1, 1, "CLUSTERED", 1, 1);
                        Ins("_sys_objects", "PK_" + kv.Key, kv.Value + 1, 1, "PK", "PRIMARY_KEY_CONSTRAINT");
                    }
                    else Ins("_sys_indexes", kv.Value, DBNull.Value, 0, 0, "HEAP", 0, 0);
                    int ii = 2;
                    foreach (var ix in idx.Where(x => ((string)x[1]).Equals(kv.Key, StringComparison.OrdinalIgnoreCase)))
                        Ins("_sys_indexes", kv.Value, ix[0], ii++, 2, "NONCLUSTERED", (bool)ix[2] ? 1 : 0, 0);
                }
                tr.Commit();
            }
        }

        void Ins(string table, params object[] v)
        {
            using (var c = db.CreateCommand())
            {
                c.CommandText = "INSERT INTO temp." + table + " VALUES (" + string.Join(",", v.Select((x, i) => "@v" + i)) + ")";
                for (int i = 0; i < v.Length; i++) c.Parameters.Add(new SqliteParameter("@v" + i, v[i]));
                c.ExecuteNonQuery();
            }
        }

        // ---------------- batches ----------------
        /// <summary>Runs a T-SQL batch; yields one result per statement. Throws SqlError on the first error.</summary>
        public IEnumerable<StmtResult> RunBatch(Session s, string sql, Dictionary<string, object> prms)
        {
            var stmts = Lexer.Split(Lexer.Lex(sql));
            foreach (var st in stmts)
            {
                StmtResult r;
                lock (Lock) r = RunStatement(s, st, prms);
                if (r != null) yield return r;
            }
        }

        StmtResult RunStatement(Session s, List<Tok> st, Dictionary<string, object> prms)
        {
            var tr = new Translator(this, s);
            Translator.Plan p;
            s.NeedCatalog = false;
            p = tr.Translate(st);
            switch (p.Kind)
            {
                case "SET":
                    {
                        bool on = st.Count > 2 && st[st.Count - 1].Is("ON");
                        // Only FMTONLY and NO_BROWSETABLE change session state in this stub; any
                        // other SET statement is accepted and ignored, whereas SQL Server applies
                        // the option.
                        if (st.Count > 1 && st[1].Is("FMTONLY")) s.FmtOnly = on;
                        else if (st.Count > 1 && st[1].Is("NO_BROWSETABLE")) s.Browse = on;
                        return new StmtResult { CurCmd = 0xB9 };
                    }
                case "BULK":
                    s.Bulk = ParseBulk(st);
                    return new StmtResult { CurCmd = 0xF0 };
                case "EXEC":
                    return Proc(s, p);
            }
            if (s.FmtOnly && p.Kind != "SELECT") return new StmtResult { CurCmd = 0 };
            foreach (var tk in p.Toks)
                if (tk.K == K.Param && !tk.T.StartsWith("@@") && (prms == null || !prms.ContainsKey(tk.T)))
                    throw new SqlError(137, "Must declare the scalar variable \"" + tk.T + "\".");
            if (s.NeedCatalog) RefreshCatalog();
            try
            {
                if (p.Kind == "SELECT") return Select(s, p, prms);
                long total = 0;
                foreach (var q in p.Sql)
                {
                    if (q.StartsWith("DELETE FROM sqlite_sequence") && !SequenceExists()) continue;
                    using (var c = db.CreateCommand())
                    {
                        c.CommandText = q; Bind(c, q, prms);
                        total += c.ExecuteNonQuery();
                    }
                }
                if (p.After != null) p.After(this);
                if (p.Kind == "DDL") { Invalidate(); return new StmtResult { CurCmd = 0xC6 }; }
                if (p.Kind == "INSERT" && total > 0)
                {
                    var cols = Columns(p.Table);
                    if (cols != null && cols.Any(x => x.Identity))
                        using (var c = db.CreateCommand()) { c.CommandText = "SELECT last_insert_rowid()"; s.LastIdentity = Convert.ToInt64(c.ExecuteScalar()); }
                }
                s.LastRowCount = total;
                return new StmtResult { Count = total, CurCmd = (ushort)(p.Kind == "INSERT" ? 0xC3 : p.Kind == "DELETE" ? 0xC4 : 0xC5) };
            }
            catch (SqliteException ex) { throw MapError(ex, p); }
        }

        bool SequenceExists()
        {
            using (var c = db.CreateCommand()) { c.CommandText = "SELECT count(*) FROM sqlite_master WHERE name = 'sqlite_sequence'"; return Convert.ToInt64(c.ExecuteScalar()) > 0; }
        }

        static void Bind(SqliteCommand c, string sql, Dictionary<string, object> prms)
        {
            if (prms == null) return;
            foreach (var kv in prms)
                if (sql.IndexOf(kv.Key, StringComparison.OrdinalIgnoreCase) >= 0)
                    c.Parameters.Add(new SqliteParameter(kv.Key, kv.Value ?? DBNull.Value));
        }

        static SqlError MapError(SqliteException ex, Translator.Plan p)
        {
            string m = ex.Message;
            int nl = m.LastIndexOf('\n'); if (nl >= 0) m = m.Substring(nl + 1);
            m = m.Trim();
            Func<string, string> after = pre => { var x = m.Substring(m.IndexOf(pre, StringComparison.Ordinal) + pre.Length).Trim(); int d = x.LastIndexOf('.'); return d >= 0 && !x.Contains(" ") ? x.Substring(d + 1) : x; };
            if (m.Contains("no such column:")) return new SqlError(207, "Invalid column name '" + after("no such column:") + "'.");
            if (m.Contains("no such table:")) return new SqlError(208, "Invalid object name '" + after("no such table:") + "'.");
            if (m.Contains("has no column named")) return new SqlError(207, "Invalid column name '" + after("has no column named") + "'.");
            if (m.Contains("ambiguous column name:")) return new SqlError(209, "Ambiguous column name '" + after("ambiguous column name:") + "'.");
            if (m.Contains("duplicate column name:")) return new SqlError(2705, "Column names in each table must be unique. Column name '" + after("duplicate column name:") + "' in table '" + p.Table + "' is specified more than once.");
            if (m.Contains("already exists")) return new SqlError(2714, "There is already an object named '" + m.Split(' ').Skip(1).FirstOrDefault() + "' in the database.");
            if (m.Contains("NOT NULL constraint failed:")) { var cn = after("NOT NULL constraint failed:"); return new SqlError(515, "Cannot insert the value NULL into column '" + cn + "', table 'TelneDex.dbo." + (p.Table ?? "") + "'; column does not allow nulls. INSERT fails."); }
            // Any UNIQUE violation is reported as a primary key violation (2627) in this stub,
            // while SQL Server reports a duplicate in a plain unique index as error 2601.
            if (m.Contains("UNIQUE constraint failed") || m.Contains("PRIMARY KEY")) return new SqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." + (p.Table ?? "") + "'.");
            if (m.Contains("incomplete input")) return new SqlError(102, "Incorrect syntax near ')'.");
            if (m.Contains("syntax error")) { var near = m.Contains("near \"") ? m.Split('"')[1] : ""; return new SqlError(102, "Incorrect syntax near '" + near + "'."); }
            if (m.Contains("Cannot add a NOT NULL column")) return new SqlError(4901, "ALTER TABLE only allows columns to be added that can contain nulls, or have a DEFAULT definition specified.");
            // Other SQLite failures come out as error 50000 with SQLite's text, not as SQL
            // Server's own error number and message.
            return new SqlError(50000, m);
        }

        // ---------------- SELECT ----------------
        StmtResult Select(Session s, Translator.Plan p, Dictionary<string, object> prms)
        {
            var rs = new ResultSet();
            List<ColDef> tableCols = p.SingleTable ? Columns(p.Table) : null;
            using (var c = db.CreateCommand())
            {
                c.CommandText = p.Sql[0]; Bind(c, p.Sql[0], prms);
                using (var r = c.ExecuteReader())
                {
                    int n = r.FieldCount;
                    var decl = new string[n];
                    for (int i = 0; i < n; i++)
                    {
                        decl[i] = r.GetDataTypeName(i);
                        rs.Cols.Add(new ResCol { Name = r.GetName(i) });
                    }
                    if (!s.FmtOnly)
                        while (r.Read())
                        {
                            var row = new object[n];
                            for (int i = 0; i < n; i++) { var v = r.GetValue(i); row[i] = v is DBNull ? null : v; }
                            rs.Rows.Add(row);
                        }
                    for (int i = 0; i < n; i++) Describe(rs, i, decl[i], tableCols, p.Table);
                }
            }
            rs.Browse = s.Browse && p.SingleTable;
            s.LastRowCount = rs.Rows.Count;
            return new StmtResult { Rs = rs, Count = rs.Rows.Count, CurCmd = 0xC1 };
        }

        static bool PlainName(string n) { return n.Length > 0 && n.All(ch => char.IsLetterOrDigit(ch) || ch == '_' || ch == ' ' || ch == '-' || ch == '#' || ch == '$') && !char.IsDigit(n[0]) || (n.Length > 0 && char.IsDigit(n[0]) && n.Any(char.IsLetter) && n.All(char.IsLetterOrDigit)); }

        void Describe(ResultSet rs, int i, string decl, List<ColDef> tableCols, string table)
        {
            var col = rs.Cols[i];
            if (!string.IsNullOrEmpty(decl))
            {
                var cd = ColDef.FromDecl(col.Name, decl);
                SetType(col, cd);
                if (tableCols != null)
                {
                    var tc = tableCols.FirstOrDefault(x => x.Name.Equals(col.Name, StringComparison.OrdinalIgnoreCase));
                    if (tc != null)
                    {
                        col.BaseTable = RealName(table); col.BaseColumn = tc.Name; col.Key = tc.Pk; col.Nullable = !tc.NotNull; col.Identity = tc.Identity;
                    }
                }
                return;
            }
            // an expression: type from its values, no name unless aliased
            if (!PlainName(col.Name) || col.Name.Contains(" ")) col.Name = "";
            bool anyD = false, anyS = false, anyB = false, big = false; int maxS = 1;
            foreach (var row in rs.Rows)
            {
                var v = row[i];
                if (v == null) continue;
                if (v is long) { long l = (long)v; if (l > int.MaxValue || l < int.MinValue) big = true; }
                else if (v is double) anyD = true;
                else if (v is byte[]) anyB = true;
                else { anyS = true; maxS = Math.Max(maxS, v.ToString().Length); }
            }
            // Expression types are inferred from the fetched rows in this stub. Under FMTONLY, or
            // when there are no rows, an expression column is therefore described as int, unlike
            // SQL Server, which types it from the expression itself.
            if (anyS) { col.Type = TT.NVarChar; col.Len = maxS > 4000 ? -1 : 4000; }
            else if (anyB) { col.Type = TT.VarBinary; col.Len = -1; }
            else if (anyD) col.Type = TT.Float;
            else col.Type = big ? TT.BigInt : TT.Int;
        }

        public static void SetType(ResCol col, ColDef cd)
        {
            switch (cd.Type)
            {
                case "int": col.Type = TT.Int; break;
                case "smallint": col.Type = TT.SmallInt; break;
                case "tinyint": col.Type = TT.TinyInt; break;
                case "bigint": col.Type = TT.BigInt; break;
                case "bit": col.Type = TT.Bit; break;
                case "real": col.Type = TT.Real; break;
                // decimal, numeric and money are described as float, and date, smalldatetime and
                // datetime2 as datetime, in this stub, while SQL Server reports each as its own
                // type.
                case "float": case "decimal": case "numeric": case "money": col.Type = TT.Float; break;
                case "datetime": case "date": case "smalldatetime": case "datetime2": col.Type = TT.DateTime; break;
                case "time": col.Type = TT.Time; break;
                case "uniqueidentifier": col.Type = TT.Guid; break;
                case "image": case "varbinary": case "binary": col.Type = TT.VarBinary; col.Len = cd.Type == "image" ? -1 : cd.Len; break;
                // char and varchar columns are described as nvarchar in this stub, whereas SQL
                // Server keeps non-Unicode and fixed-length types distinct.
                case "nvarchar": case "varchar": case "nchar": case "char": case "sysname": col.Type = TT.NVarChar; col.Len = cd.Len <= 0 || cd.Len > 4000 ? -1 : cd.Len; break;
                case "ntext": case "text": case "xml": col.Type = TT.NVarChar; col.Len = -1; break;
                default: col.Type = TT.NVarChar; col.Len = -1; break;
            }
        }

        // ---------------- procedures ----------------
        StmtResult Proc(Session s, Translator.Plan p)
        {
            if (p.ProcName == null)
            {   // sp_rename, translated to DDL
                try { foreach (var q in p.Sql) Exec(q); }
                catch (SqliteException ex) { throw MapError(ex, p); }
                Invalidate();
                return new StmtResult { CurCmd = 0xE0 };
            }
            if (p.ProcName == "sp_tablecollations_100" || p.ProcName == "sp_tablecollations_90" || p.ProcName == "sp_tablecollations")
            {
                string name = p.ProcArgs.Count > 0 ? p.ProcArgs[0] : "";
                var parts = Lexer.Lex(name).Where(x => x.IsName).ToList();
                string tb = parts.Count > 0 ? parts[parts.Count - 1].T : name;
                var cols = Columns(tb);
                if (cols == null) throw new SqlError(208, "Invalid object name '" + tb + "'.");
                var rs = new ResultSet();
                rs.Cols.Add(new ResCol { Name = "colid", Type = TT.Int, Nullable = false });
                rs.Cols.Add(new ResCol { Name = "name", Type = TT.NVarChar, Len = 128, Nullable = false });
                rs.Cols.Add(new ResCol { Name = "tds_collation_100", Type = TT.VarBinary, Len = 5 });
                rs.Cols.Add(new ResCol { Name = "collation_name", Type = TT.NVarChar, Len = 128 });
                int n = 0;
                foreach (var cd in cols)
                {
                    n++;
                    bool txt = cd.IsText;
                    // Every text column is given the same collation in this stub, unlike SQL
                    // Server, which reports each column's own collation.
                    rs.Rows.Add(new object[] { (long)n, cd.Name, txt ? Tds.Collation : null, txt ? "SQL_Latin1_General_CP1_CI_AS" : null });
                }
                return new StmtResult { Rs = rs, Count = n, CurCmd = 0xC1 };
            }
            // Only sp_rename and the sp_tablecollations procedures are known in this stub. Any
            // other procedure, including system procedures that SQL Server provides, fails with
            // error 2812.
            throw new SqlError(2812, "Could not find stored procedure '" + p.ProcName + "'.");
        }

        // ---------------- bulk copy ----------------
        BulkTarget ParseBulk(List<Tok> st)
        {
            var b = new BulkTarget();
            int i = 2;
            var name = new List<Tok>();
            while (i < st.Count && !st[i].IsOp("(")) { name.Add(st[i]); i++; }
            b.Table = name.Where(x => x.IsName).Last().T;
            if (Columns(b.Table) == null) throw new SqlError(208, "Invalid object name '" + b.Table + "'.");
            if (i < st.Count)
            {
                int e = Translator.Match(st, i), d = 0; bool expect = true;
                for (int k = i + 1; k < e; k++)
                {
                    if (st[k].IsOp("(")) d++; else if (st[k].IsOp(")")) d--;
                    else if (d == 0 && st[k].IsOp(",")) expect = true;
                    else if (expect && d == 0 && st[k].IsName) { b.Cols.Add(st[k].T); expect = false; }
                }
                for (int k = e + 1; k < st.Count; k++)
                {
                    if (st[k].Is("KEEP_IDENTITY")) b.KeepIdentity = true;
                    if (st[k].Is("KEEP_NULLS")) b.KeepNulls = true;
                }
            }
            return b;
        }

        /// <summary>Rows of a BULK LOAD: values by the column names the client declared, in the table's declared types.</summary>
        public long BulkInsert(Session s, BulkTarget b, List<string> names, List<object[]> rows)
        {
            lock (Lock)
            {
                var cols = Columns(b.Table);
                long n = 0;
                using (var tr = db.BeginTransaction())
                {
                    try
                    {
                        foreach (var row in rows)
                        {
                            var use = new List<int>();
                            for (int i = 0; i < names.Count; i++)
                            {
                                var cd = cols.FirstOrDefault(x => x.Name.Equals(names[i], StringComparison.OrdinalIgnoreCase));
                                if (cd == null) throw new SqlError(207, "Invalid column name '" + names[i] + "'.");
                                if (cd.Identity && !b.KeepIdentity) continue;
                                if (row[i] == null && !b.KeepNulls && cd.Default != null) continue;
                                use.Add(i);
                            }
                            using (var c = db.CreateCommand())
                            {
                                c.CommandText = use.Count == 0 ? "INSERT INTO \"" + b.Table + "\" DEFAULT VALUES"
                                    : "INSERT INTO \"" + b.Table + "\" (" + string.Join(",", use.Select(i => "\"" + names[i] + "\"")) + ") VALUES (" + string.Join(",", use.Select(i => "@b" + i)) + ")";
                                foreach (var i in use) c.Parameters.Add(new SqliteParameter("@b" + i, row[i] ?? DBNull.Value));
                                c.ExecuteNonQuery();
                            }
                            n++;
                        }
                        tr.Commit();
                        if (n > 0 && cols.Any(x => x.Identity))
                            using (var c = db.CreateCommand()) { c.CommandText = "SELECT last_insert_rowid()"; s.LastIdentity = Convert.ToInt64(c.ExecuteScalar()); }
                    }
                    catch (SqliteException ex) { tr.Rollback(); throw MapError(ex, new Translator.Plan { Table = b.Table }); }
                    catch { tr.Rollback(); throw; }
                }
                return n;
            }
        }
    }
}
