// Stand-in for Microsoft SQL Server: turns the T-SQL the program sends into SQLite SQL.
// Only the forms the program uses are handled; see Engine.cs for execution and Tds.cs for the wire protocol.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// Lexer.Lex cuts the command text into tokens, Split groups them into statements, and
    /// Translator.Translate turns each statement into a Plan. Translate first removes dbo
    /// qualifiers and maps catalog views and @@ variables. It then rewrites TOP, CAST and several
    /// functions, finds the referenced tables so that string literals compared with or inserted
    /// into typed columns are converted first, and renders the tokens as SQLite text. CREATE,
    /// ALTER, TRUNCATE, sp_rename and EXEC take their own paths, reading column definitions from
    /// the Engine and writing them back in a tds_ type notation that ColDef reads again. Translate
    /// changes the token list it is given in place.
    /// </summary>
    enum K { Word, QIdent, Str, Num, Param, Op, Raw }

    class Tok
    {
        public K K; public string T;
        public Tok(K k, string t) { K = k; T = t; }
        public bool Is(string w) { return (K == K.Word) && string.Equals(T, w, StringComparison.OrdinalIgnoreCase); }
        public bool IsOp(string o) { return K == K.Op && T == o; }
        public bool IsName { get { return K == K.Word || K == K.QIdent; } }
        public string Render()
        {
            switch (K)
            {
                case K.QIdent: return "\"" + T.Replace("\"", "\"\"") + "\"";
                case K.Str: return "'" + T.Replace("'", "''") + "'";
                default: return T;
            }
        }
        public override string ToString() { return Render(); }
    }

    class SqlError : Exception
    {
        public int Number;
        public SqlError(int number, string msg) : base(msg) { Number = number; }
    }

    static class Lexer
    {
        public static List<Tok> Lex(string s)
        {
            var l = new List<Tok>(); int i = 0, n = s.Length;
            while (i < n)
            {
                char c = s[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
                if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2); i = e < 0 ? n : e + 2; continue; }
                if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\''))
                {
                    if (c != '\'') i++;
                    var sb = new StringBuilder(); i++;
                    while (true)
                    {
                        if (i >= n) throw new SqlError(105, "Unclosed quotation mark after the character string '" + sb + "'.");
                        if (s[i] == '\'') { if (i + 1 < n && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; } i++; break; }
                        sb.Append(s[i++]);
                    }
                    l.Add(new Tok(K.Str, sb.ToString())); continue;
                }
                if (c == '[')
                {
                    var sb = new StringBuilder(); i++;
                    while (i < n) { if (s[i] == ']') { if (i + 1 < n && s[i + 1] == ']') { sb.Append(']'); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                    l.Add(new Tok(K.QIdent, sb.ToString())); continue;
                }
                if (c == '"')
                {
                    // A double-quoted identifier with no closing quote takes the rest of the text
                    // here, where SQL Server rejects it as an unclosed quotation mark.
                    int e = s.IndexOf('"', i + 1); if (e < 0) e = n;
                    l.Add(new Tok(K.QIdent, s.Substring(i + 1, e - i - 1))); i = e + 1; continue;
                }
                if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
                {
                    int b = i;
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '-' || s[i + 1] == '+') && i + 2 < n && char.IsDigit(s[i + 2])))) { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                    if (i < n && (char.IsLetter(s[i]) || s[i] == '_'))
                    {   // a name that starts with a digit, e.g. 2ndPass
                        while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_')) i++;
                        l.Add(new Tok(K.QIdent, s.Substring(b, i - b))); continue;
                    }
                    l.Add(new Tok(K.Num, s.Substring(b, i - b))); continue;
                }
                if (char.IsLetter(c) || c == '_' || c == '#')
                {
                    int b = i; while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$')) i++;
                    l.Add(new Tok(K.Word, s.Substring(b, i - b))); continue;
                }
                if (c == '@')
                {
                    int b = i; i++; if (i < n && s[i] == '@') i++;
                    while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_')) i++;
                    l.Add(new Tok(K.Param, s.Substring(b, i - b))); continue;
                }
                string two = i + 1 < n ? s.Substring(i, 2) : "";
                if (two == "<>" || two == "!=" || two == "<=" || two == ">=" || two == "||") { l.Add(new Tok(K.Op, two)); i += 2; continue; }
                l.Add(new Tok(K.Op, c.ToString())); i++;
            }
            return l;
        }

        static readonly HashSet<string> StartWords = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        { "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "TRUNCATE", "EXEC", "EXECUTE", "SET" };

        /// <summary>Splits a batch into statements at ';' and at statement keywords (T-SQL needs no separator).</summary>
        public static List<List<Tok>> Split(List<Tok> toks)
        {
            var res = new List<List<Tok>>(); var cur = new List<Tok>(); int depth = 0;
            bool insertWaiting = false, updateWaitingSet = false;
            for (int ti = 0; ti < toks.Count; ti++)
            {
                var t = toks[ti];
                if (t.IsOp("(")) depth++;
                else if (t.IsOp(")")) depth--;
                if (depth == 0 && t.IsOp(";")) { if (cur.Count > 0) res.Add(cur); cur = new List<Tok>(); continue; }
                if (depth == 0 && cur.Count > 0 && t.K == K.Word && StartWords.Contains(t.T))
                {
                    var prev = cur[cur.Count - 1];
                    bool split = true;
                    if (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT") || prev.IsOp(".")) split = false;
                    else if (t.Is("SELECT") && insertWaiting) { split = false; insertWaiting = false; }
                    else if (t.Is("SET") && updateWaitingSet) { split = false; updateWaitingSet = false; }
                    else if (cur[0].Is("SET") && cur.Count == 1) split = false;
                    else if (cur[0].Is("ALTER") && (t.Is("ALTER") || t.Is("DROP")) && !(ti + 1 < toks.Count && toks[ti + 1].Is("TABLE"))) split = false;
                    if (split) { res.Add(cur); cur = new List<Tok>(); }
                }
                if (depth == 0 && t.Is("VALUES")) insertWaiting = false;
                if (cur.Count == 0)
                {
                    insertWaiting = t.Is("INSERT");
                    updateWaitingSet = t.Is("UPDATE");
                }
                cur.Add(t);
            }
            if (cur.Count > 0) res.Add(cur);
            return res;
        }

        public static string Render(IEnumerable<Tok> toks)
        {
            var sb = new StringBuilder(); Tok prev = null;
            foreach (var t in toks)
            {
                if (prev != null && !(t.IsOp(".") || prev.IsOp(".") || t.IsOp(",") || t.IsOp(")") || prev.IsOp("("))) sb.Append(' ');
                sb.Append(t.Render()); prev = t;
            }
            return sb.ToString();
        }
    }

    /// <summary>Declared T-SQL type of a column, as kept in the SQLite schema ("tds_nvarchar(50)", "INTEGER" = int identity).</summary>
    class ColDef
    {
        public string Name, Type; public int Len; public bool Identity, Pk, NotNull; public string Default;
        public bool IsText { get { return Type == "nvarchar" || Type == "varchar" || Type == "nchar" || Type == "char" || Type == "ntext" || Type == "text" || Type == "sysname"; } }

        public static ColDef FromDecl(string name, string decl)
        {
            var c = new ColDef { Name = name, Len = 0 };
            decl = (decl ?? "").Trim();
            if (decl == "INTEGER") { c.Type = "int"; c.Identity = true; return c; }
            string d = decl.StartsWith("tds_", StringComparison.OrdinalIgnoreCase) ? decl.Substring(4) : decl;
            int p = d.IndexOf('(');
            if (p >= 0) { int.TryParse(d.Substring(p + 1).TrimEnd(')').Split(',')[0].Trim(), out c.Len); d = d.Substring(0, p); }
            c.Type = d.Trim().ToLowerInvariant();
            if (c.Type == "") c.Type = "sql_variant";
            return c;
        }

        /// <summary>T-SQL type (words after the column name) to the SQLite column declaration.</summary>
        public static string SqliteDecl(string ttype, int len, bool identity)
        {
            if (identity) return "INTEGER";
            switch (ttype)
            {
                case "nvarchar": case "varchar": case "nchar": case "char": case "varbinary": case "binary": case "sysname":
                    return "tds_" + ttype + "(" + (ttype == "sysname" ? 128 : len) + ")";
                // decimal and numeric are stored as tds_float, which SQLite gives REAL affinity
                // because the name contains FLOA. Values are therefore binary floating point
                // rather than SQL Server's exact fixed scale, so 0.1 + 0.2 comes back as
                // 0.30000000000000004, not 0.3.
                case "decimal": case "numeric": return "tds_float";
                // text, ntext and xml all become unbounded nvarchar text, so xml columns get none
                // of SQL Server's well-formedness checks or XML methods.
                case "ntext": case "text": return "tds_nvarchar(-1)";
                case "xml": return "tds_nvarchar(-1)";
                default: return "tds_" + ttype;
            }
        }

        public bool Collated { get { return IsText || Type == "uniqueidentifier"; } }
    }

    class TableRef { public string Table, Alias; }

    /// <summary>T-SQL statement to SQLite statements. Needs the catalog for column types.</summary>
    class Translator
    {
        readonly Engine eng; readonly Session ses;
        public Translator(Engine e, Session s) { eng = e; ses = s; }

        static readonly HashSet<string> NotAlias = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        { "WHERE", "INNER", "LEFT", "RIGHT", "OUTER", "FULL", "CROSS", "JOIN", "ON", "ORDER", "GROUP", "HAVING", "SET", "VALUES",
          "UNION", "SELECT", "FROM", "WITH", "AND", "OR", "AS", "DEFAULT", "OUTPUT", "EXCEPT", "INTERSECT", "LIMIT" };

        // ---------------- helpers over token lists ----------------
        public static int Match(List<Tok> t, int open)
        {
            int d = 0;
            for (int i = open; i < t.Count; i++)
            {
                if (t[i].IsOp("(")) d++;
                else if (t[i].IsOp(")")) { d--; if (d == 0) return i; }
            }
            throw new SqlError(102, "Incorrect syntax near '" + (t.Count > 0 ? t[t.Count - 1].T : "") + "'.");
        }

        static string TypeWords(List<Tok> t, ref int i, out int len)
        {
            len = 0;
            if (i >= t.Count) throw new SqlError(102, "Incorrect syntax near ')'.");
            string ty = t[i].T.ToLowerInvariant(); i++;
            if (i < t.Count && t[i].IsOp("("))
            {
                int e = Match(t, i);
                var a = t[i + 1];
                if (a.Is("MAX")) len = -1; else int.TryParse(a.T, out len);
                i = e + 1;
            }
            else if (ty == "nvarchar" || ty == "varchar" || ty == "nchar" || ty == "char" || ty == "varbinary" || ty == "binary") len = 1;
            if (ty == "double" && i < t.Count && t[i].Is("precision")) { ty = "float"; i++; }
            return ty;
        }

        /// <summary>Drops the dbo schema name ([dbo].[X] and dbo.X) and maps the catalog views the code reads.</summary>
        void Normalize(List<Tok> t)
        {
            for (int i = 0; i + 1 < t.Count; i++)
            {
                if (t[i].IsName && t[i].T.Equals("dbo", StringComparison.OrdinalIgnoreCase) && t[i + 1].IsOp(".") && (i == 0 || !t[i - 1].IsOp(".")))
                { t.RemoveRange(i, 2); i--; continue; }
                if (t[i].IsName && (t[i].T.Equals("sys", StringComparison.OrdinalIgnoreCase) || t[i].T.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase))
                    && t[i + 1].IsOp(".") && i + 2 < t.Count && t[i + 2].IsName)
                {
                    string v = (t[i].T + "_" + t[i + 2].T).ToLowerInvariant();
                    if (Engine.CatalogViews.Contains(v)) { t[i] = new Tok(K.QIdent, "_" + v); t.RemoveRange(i + 1, 2); ses.NeedCatalog = true; }
                }
            }
            for (int i = 0; i < t.Count; i++)
            {
                // Only four @@ names are known here. @@TRANCOUNT becomes a fixed 0 even inside a
                // transaction, unlike SQL Server, which counts open transactions. Any other @@
                // name, such as @@VERSION, fails with error 137, where SQL Server would return a
                // value.
                if (t[i].K == K.Param && t[i].T.StartsWith("@@"))
                {
                    string v = t[i].T.Substring(2).ToUpperInvariant();
                    if (v == "IDENTITY") t[i] = new Tok(K.Raw, ses.LastIdentity.HasValue ? ses.LastIdentity.Value.ToString(CultureInfo.InvariantCulture) : "NULL");
                    else if (v == "TRANCOUNT") t[i] = new Tok(K.Raw, "0");
                    else if (v == "ROWCOUNT") t[i] = new Tok(K.Raw, ses.LastRowCount.ToString(CultureInfo.InvariantCulture));
                    else if (v == "SPID") t[i] = new Tok(K.Raw, ses.Spid.ToString(CultureInfo.InvariantCulture));
                    else throw new SqlError(137, "Must declare the scalar variable \"" + t[i].T + "\".");
                }
            }
        }

        /// <summary>TOP n / TOP (n) become LIMIT n at the end of their SELECT; CAST and the few T-SQL functions map to SQLite.</summary>
        void Functions(List<Tok> t)
        {
            // TOP
            for (int i = 0; i < t.Count; i++)
            {
                if (!t[i].Is("TOP")) continue;
                int j = i + 1; string n;
                if (j < t.Count && t[j].IsOp("(")) { int e = Match(t, j); n = Lexer.Render(t.GetRange(j + 1, e - j - 1)); t.RemoveRange(i, e - i + 1); }
                else { n = t[j].T; t.RemoveRange(i, 2); }
                // find the end of this SELECT: the ')' closing the enclosing depth, or the end
                int d = 0, k = i;
                for (; k < t.Count; k++)
                {
                    if (t[k].IsOp("(")) d++;
                    else if (t[k].IsOp(")")) { if (d == 0) break; d--; }
                }
                t.Insert(k, new Tok(K.Raw, "LIMIT " + n));
            }
            for (int i = 0; i < t.Count; i++)
            {
                if (t[i].Is("CAST") && i + 1 < t.Count && t[i + 1].IsOp("("))
                {
                    int e = Match(t, i + 1), asAt = -1, d = 0;
                    for (int k = i + 2; k < e; k++) { if (t[k].IsOp("(")) d++; else if (t[k].IsOp(")")) d--; else if (d == 0 && t[k].Is("AS")) asAt = k; }
                    if (asAt < 0) continue;
                    int p = asAt + 1, len;
                    string ty = TypeWords(t, ref p, out len);
                    var inner = t.GetRange(i + 2, asAt - i - 2);
                    var rep = new List<Tok>();
                    if (ty == "datetime" || ty == "date" || ty == "smalldatetime" || ty == "datetime2")
                    { rep.Add(new Tok(K.Raw, "tds_date")); rep.Add(new Tok(K.Op, "(")); rep.AddRange(inner); rep.Add(new Tok(K.Op, ")")); }
                    else
                    {
                        // Cast targets lose their length and scale here. CAST('1.005' AS
                        // decimal(10,2)) stays 1.005 as REAL instead of SQL Server's 1.01, and
                        // CAST('abcdef' AS varchar(3)) stays 'abcdef' as TEXT, where SQL Server
                        // truncates it to 'abc'.
                        string st = (ty == "int" || ty == "bigint" || ty == "smallint" || ty == "tinyint" || ty == "bit") ? "INTEGER"
                            : (ty == "real" || ty == "float" || ty == "decimal" || ty == "numeric" || ty == "money") ? "REAL"
                            : (ty == "varbinary" || ty == "image") ? "BLOB" : "TEXT";
                        rep.Add(new Tok(K.Word, "CAST")); rep.Add(new Tok(K.Op, "(")); rep.AddRange(inner);
                        rep.Add(new Tok(K.Word, "AS")); rep.Add(new Tok(K.Raw, st)); rep.Add(new Tok(K.Op, ")"));
                    }
                    t.RemoveRange(i, e - i + 1); t.InsertRange(i, rep);
                }
                else if (t[i].K == K.Word && i + 1 < t.Count && t[i + 1].IsOp("("))
                {
                    string f = t[i].T.ToUpperInvariant();
                    if (f == "ISNULL") t[i] = new Tok(K.Raw, "ifnull");
                    else if (f == "LEN") t[i] = new Tok(K.Raw, "tds_len");
                    else if (f == "GETDATE") t[i] = new Tok(K.Raw, "tds_now");
                    else if (f == "NEWID") t[i] = new Tok(K.Raw, "tds_newid");
                    else if (f == "CHARINDEX") t[i] = new Tok(K.Raw, "tds_charindex");
                    else if (f == "LEFT") t[i] = new Tok(K.Raw, "tds_left");
                    else if (f == "RIGHT") t[i] = new Tok(K.Raw, "tds_right");
                }
            }
            // string concatenation: '+' next to a string literal
            for (int i = 1; i + 1 < t.Count; i++)
                if (t[i].IsOp("+") && (t[i - 1].K == K.Str || t[i + 1].K == K.Str)) t[i] = new Tok(K.Op, "||");
        }

        // ---------------- table references and column types ----------------
        List<TableRef> Tables(List<Tok> t)
        {
            var refs = new List<TableRef>();
            bool inFrom = false; int fromDepth = 0, d = 0;
            for (int i = 0; i < t.Count; i++)
            {
                if (t[i].IsOp("(")) { d++; continue; }
                if (t[i].IsOp(")")) { d--; if (d < fromDepth) inFrom = false; continue; }
                bool start = t[i].Is("FROM") || t[i].Is("JOIN") || t[i].Is("UPDATE") || t[i].Is("INTO") || (t[i].Is("TABLE") && i > 0 && (t[i - 1].Is("ALTER") || t[i - 1].Is("TRUNCATE")))
                    || (inFrom && d == fromDepth && t[i].IsOp(","));
                if (t[i].Is("FROM")) { inFrom = true; fromDepth = d; }
                else if (d == fromDepth && (t[i].Is("WHERE") || t[i].Is("ORDER") || t[i].Is("GROUP") || t[i].Is("SET"))) inFrom = false;
                if (!start || i + 1 >= t.Count || !t[i + 1].IsName) continue;
                var r = new TableRef { Table = t[i + 1].T }; int j = i + 2;
                if (j < t.Count && t[j].Is("AS")) j++;
                if (j < t.Count && t[j].IsName && !(t[j].K == K.Word && NotAlias.Contains(t[j].T))) r.Alias = t[j].T;
                refs.Add(r);
            }
            return refs;
        }

        ColDef Column(List<TableRef> refs, string qual, string col)
        {
            foreach (var r in refs)
            {
                if (qual != null && !qual.Equals(r.Table, StringComparison.OrdinalIgnoreCase) && !qual.Equals(r.Alias ?? "", StringComparison.OrdinalIgnoreCase)) continue;
                var cols = eng.Columns(r.Table); if (cols == null) continue;
                var c = cols.FirstOrDefault(x => x.Name.Equals(col, StringComparison.OrdinalIgnoreCase));
                if (c != null) return c;
            }
            return null;
        }

        static bool IsCmp(Tok t) { return t.K == K.Op && (t.T == "=" || t.T == "<>" || t.T == "!=" || t.T == "<" || t.T == ">" || t.T == "<=" || t.T == ">="); }

        /// <summary>Literal written to or compared with a column of a declared type, converted as SQL Server would.</summary>
        public static Tok ConvLiteral(ColDef c, Tok lit)
        {
            if (c == null || lit.K != K.Str) return lit;
            string s = lit.T.Trim();
            switch (c.Type)
            {
                case "bit":
                    if (s.Equals("true", StringComparison.OrdinalIgnoreCase) || s == "1") return new Tok(K.Num, "1");
                    if (s.Equals("false", StringComparison.OrdinalIgnoreCase) || s == "0") return new Tok(K.Num, "0");
                    if (s == "") return new Tok(K.Num, "0");
                    // Only 'true', 'false', '1', '0' and empty text convert here. SQL Server also
                    // turns any other numeric string, such as '5', into 1, which this stub rejects
                    // with error 245.
                    throw new SqlError(245, "Conversion failed when converting the varchar value '" + lit.T + "' to data type bit.");
                case "datetime": case "date": case "smalldatetime": case "datetime2":
                    {
                        if (s == "") return new Tok(K.Str, "1900-01-01 00:00:00.000");
                        DateTime dt;
                        if (!Values.TryDate(s, out dt)) throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
                        return new Tok(K.Str, Values.DateText(dt));
                    }
                case "int": case "smallint": case "bigint": case "tinyint":
                    {
                        if (s == "") return new Tok(K.Num, "0");
                        long v;
                        if (long.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, out v)) return new Tok(K.Num, v.ToString(CultureInfo.InvariantCulture));
                        throw new SqlError(245, "Conversion failed when converting the varchar value '" + lit.T + "' to data type int.");
                    }
                case "real": case "float":
                    {
                        double dv;
                        if (double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out dv)) return new Tok(K.Num, dv.ToString("R", CultureInfo.InvariantCulture));
                        throw new SqlError(8114, "Error converting data type varchar to " + c.Type + ".");
                    }
                case "uniqueidentifier":
                    {
                        Guid g;
                        if (Guid.TryParse(s, out g)) return new Tok(K.Str, g.ToString().ToUpperInvariant());
                        throw new SqlError(8169, "Conversion failed when converting from a character string to uniqueidentifier.");
                    }
                case "time":
                    {
                        TimeSpan ts;
                        if (TimeSpan.TryParse(s, CultureInfo.InvariantCulture, out ts)) return new Tok(K.Str, ts.ToString("hh\\:mm\\:ss\\.fffffff"));
                        DateTime dt; if (Values.TryDate(s, out dt)) return new Tok(K.Str, dt.TimeOfDay.ToString("hh\\:mm\\:ss\\.fffffff"));
                        throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
                    }
            }
            return lit;
        }

        /// <summary>Column before position i (name or qual.name); returns its start index or -1.</summary>
        static int ColBefore(List<Tok> t, int i, out string qual, out string col)
        {
            qual = col = null;
            if (i < 0 || !t[i].IsName || (t[i].K == K.Word && (t[i].Is("NULL") || NotAlias.Contains(t[i].T)))) return -1;
            col = t[i].T;
            if (i >= 2 && t[i - 1].IsOp(".") && t[i - 2].IsName) { qual = t[i - 2].T; return i - 2; }
            return i;
        }

        static int ColAfter(List<Tok> t, int i, out string qual, out string col)
        {
            qual = col = null;
            if (i >= t.Count || !t[i].IsName || (t[i].K == K.Word && (t[i].Is("NULL") || NotAlias.Contains(t[i].T)))) return -1;
            if (i + 2 < t.Count && t[i + 1].IsOp(".") && t[i + 2].IsName) { qual = t[i].T; col = t[i + 2].T; return i + 2; }
            if (i + 1 < t.Count && t[i + 1].IsOp("(")) return -1;
            col = t[i].T; return i;
        }

        static ColDef DateFn = new ColDef { Name = "", Type = "datetime" };

        void Literals(List<Tok> t, List<TableRef> refs)
        {
            // the SET list of an UPDATE assigns rather than compares
            int setAt = t.Count > 0 && t[0].Is("UPDATE") ? t.FindIndex(x => x.Is("SET")) : -1, setEnd = -1;
            if (setAt >= 0)
            {
                int d = 0; setEnd = t.Count;
                for (int k = setAt + 1; k < t.Count; k++)
                {
                    if (t[k].IsOp("(")) d++; else if (t[k].IsOp(")")) d--;
                    else if (d == 0 && (t[k].Is("WHERE") || t[k].Is("FROM"))) { setEnd = k; break; }
                }
            }
            for (int i = 1; i + 1 < t.Count; i++)
            {
                if (!IsCmp(t[i])) continue;
                bool assign = setAt >= 0 && i > setAt && i < setEnd;
                string q, c;
                // column op literal/param
                int b = ColBefore(t, i - 1, out q, out c);
                ColDef cd = b >= 0 ? Column(refs, q, c) : null;
                if (cd == null && t[i - 1].IsOp(")")) { int o = OpenOf(t, i - 1); if (o > 0 && t[o - 1].K == K.Raw && t[o - 1].T == "tds_date") cd = DateFn; }
                int r = i + 1; bool neg = t[r].IsOp("-") && r + 1 < t.Count && t[r + 1].K == K.Num;
                if (cd != null)
                {
                    if (t[r].K == K.Str) t[r] = ConvLiteral(cd, t[r]);
                    else if (t[r].K == K.Param && cd.Type == "real" && b >= 0 && !assign)
                    { t.Insert(i, new Tok(K.Op, ")")); t.Insert(b, new Tok(K.Op, "(")); t.Insert(b, new Tok(K.Raw, "tds_real")); i += 3; setEnd += setEnd > b ? 3 : 0; }
                    continue;
                }
                // literal op column
                if (t[i - 1].K == K.Str)
                {
                    int e = ColAfter(t, i + 1, out q, out c);
                    if (e >= 0) t[i - 1] = ConvLiteral(Column(refs, q, c), t[i - 1]);
                }
            }
            // INSERT [INTO] t (cols) VALUES (...), (...)
            int ins = 0;
            if (t.Count > 3 && t[0].Is("INSERT"))
            {
                ins = t[1].Is("INTO") ? 2 : 1;
                if (ins + 1 < t.Count && t[ins + 1].IsOp("("))
                {
                    string table = t[ins].T; int ce = Match(t, ins + 1);
                    var cols = new List<ColDef>();
                    var all = eng.Columns(table);
                    for (int k = ins + 2; k < ce; k++)
                        if (t[k].IsName) cols.Add(all == null ? null : all.FirstOrDefault(x => x.Name.Equals(t[k].T, StringComparison.OrdinalIgnoreCase)));
                    int v = ce + 1;
                    if (v < t.Count && t[v].Is("VALUES"))
                    {
                        v++;
                        while (v < t.Count && t[v].IsOp("("))
                        {
                            int ve = Match(t, v), idx = 0, d = 0, startTok = v + 1;
                            for (int k = v + 1; k <= ve; k++)
                            {
                                if (t[k].IsOp("(")) d++;
                                else if (t[k].IsOp(")") && k < ve) d--;
                                if (d == 0 && (t[k].IsOp(",") || k == ve))
                                {
                                    if (k - startTok == 1 && t[startTok].K == K.Str && idx < cols.Count) t[startTok] = ConvLiteral(cols[idx], t[startTok]);
                                    idx++; startTok = k + 1;
                                }
                            }
                            v = ve + 1; if (v < t.Count && t[v].IsOp(",")) v++;
                        }
                    }
                }
            }
        }

        static int OpenOf(List<Tok> t, int close)
        {
            int d = 0;
            for (int k = close; k >= 0; k--) { if (t[k].IsOp(")")) d++; else if (t[k].IsOp("(")) { d--; if (d == 0) return k; } }
            return -1;
        }

        // ---------------- statements ----------------
        public class Plan
        {
            public string Kind;               // SELECT, INSERT, UPDATE, DELETE, DDL, NOOP, EXEC, BULK
            public List<string> Sql = new List<string>();
            public string Table;              // main table (INSERT target, single-table SELECT)
            public bool SingleTable;
            public List<Tok> Toks;
            public Action<Engine> After;      // post step (schema change, identity reset)
            public string ProcName; public List<string> ProcArgs;
        }

        public Plan Translate(List<Tok> t)
        {
            var p = new Plan { Toks = t };
            string first = t[0].T.ToUpperInvariant();
            if (t[0].K != K.Word) throw new SqlError(102, "Incorrect syntax near '" + t[0].T + "'.");
            if (first == "SET") { p.Kind = "SET"; return p; }
            if (first == "EXEC" || first == "EXECUTE") return Exec(t, p);
            if (first.StartsWith("SP_")) { t.Insert(0, new Tok(K.Word, "EXEC")); return Exec(t, p); }
            if (first == "INSERT" && t.Count > 1 && t[1].Is("BULK")) { p.Kind = "BULK"; return p; }
            Normalize(t);
            if (first == "CREATE") return Create(t, p);
            if (first == "ALTER") return Alter(t, p);
            if (first == "TRUNCATE")
            {
                string tb = t[t.Count - 1].T; Require(tb);
                p.Kind = "DDL"; p.Sql.Add("DELETE FROM \"" + tb + "\""); p.Sql.Add("DELETE FROM sqlite_sequence WHERE name = '" + tb.Replace("'", "''") + "' COLLATE NOCASE");
                return p;
            }
            // DROP is passed to SQLite unchanged, so only forms SQLite also parses work. SQL
            // Server's DROP INDEX IX ON T, for example, has an ON clause that SQLite's DROP INDEX
            // does not accept.
            if (first == "DROP") { p.Kind = "DDL"; p.Sql.Add(Lexer.Render(t)); return p; }
            if (first != "SELECT" && first != "INSERT" && first != "UPDATE" && first != "DELETE" && first != "WITH")
                throw new SqlError(102, "Incorrect syntax near '" + t[0].T + "'.");
            Functions(t);
            var refs = Tables(t);
            Literals(t, refs);
            p.Kind = first == "WITH" ? "SELECT" : first;
            if (first == "INSERT")
            {
                if (!t[1].Is("INTO")) t.Insert(1, new Tok(K.Word, "INTO"));
                p.Table = t[2].T;
            }
            else if (first == "UPDATE") UpdateFrom(t);
            else if (first == "DELETE")
            {
                if (!t[1].Is("FROM")) t.Insert(1, new Tok(K.Word, "FROM"));
            }
            else if (first == "SELECT")
            {
                // one base table at the top level (subqueries in WHERE do not count)
                int d = 0, froms = 0, from = -1; bool multi = false;
                for (int k = 0; k < t.Count; k++)
                {
                    if (t[k].IsOp("(")) d++; else if (t[k].IsOp(")")) d--;
                    else if (d == 0 && t[k].Is("FROM")) { froms++; from = k; }
                    else if (d == 0 && (t[k].Is("JOIN") || t[k].Is("UNION") || (from >= 0 && t[k].IsOp(",") && !t.Skip(from).Take(k - from).Any(x => x.Is("WHERE") || x.Is("ORDER") || x.Is("GROUP"))))) multi = true;
                }
                if (froms == 1 && !multi && from + 1 < t.Count && t[from + 1].IsName && eng.Columns(t[from + 1].T) != null) { p.SingleTable = true; p.Table = t[from + 1].T; }
            }
            p.Sql.Add(Lexer.Render(t));
            return p;
        }

        void Require(string table)
        {
            if (eng.Columns(table) == null) throw new SqlError(208, "Invalid object name '" + table + "'.");
        }

        /// <summary>UPDATE T SET T.c = U.x FROM T [AS a] INNER JOIN U ON cond WHERE w  →  UPDATE T AS a SET c = U.x FROM U WHERE (cond) AND (w).</summary>
        void UpdateFrom(List<Tok> t)
        {
            int set = t.FindIndex(x => x.Is("SET"));
            // strip qualifiers on SET targets
            int depth = 0; int from = -1, where = -1;
            for (int i = set + 1; i < t.Count; i++)
            {
                if (t[i].IsOp("(")) depth++; else if (t[i].IsOp(")")) depth--;
                else if (depth == 0 && t[i].Is("FROM") && from < 0) from = i;
                else if (depth == 0 && t[i].Is("WHERE") && where < 0) where = i;
            }
            int setEnd = from >= 0 ? from : (where >= 0 ? where : t.Count);
            depth = 0;
            for (int i = set + 1; i < setEnd; i++)
            {
                if (t[i].IsOp("(")) depth++; else if (t[i].IsOp(")")) depth--;
                bool atTarget = depth == 0 && (i == set + 1 || t[i - 1].IsOp(","));
                if (atTarget && i + 2 < setEnd && t[i].IsName && t[i + 1].IsOp(".") && t[i + 2].IsName) { t.RemoveRange(i, 2); setEnd -= 2; if (from >= 0) from -= 2; if (where >= 0) where -= 2; }
            }
            if (from < 0) return;
            string target = t[1].T;
            int fe = where >= 0 ? where : t.Count;
            var fromToks = t.GetRange(from + 1, fe - from - 1);
            // first table of the FROM list
            string ft = fromToks[0].T, alias = null; int k = 1;
            if (k < fromToks.Count && fromToks[k].Is("AS")) k++;
            if (k < fromToks.Count && fromToks[k].IsName && !(fromToks[k].K == K.Word && NotAlias.Contains(fromToks[k].T))) { alias = fromToks[k].T; k++; }
            bool firstIsTarget = ft.Equals(target, StringComparison.OrdinalIgnoreCase) || (alias != null && alias.Equals(target, StringComparison.OrdinalIgnoreCase));
            if (!firstIsTarget) return;
            var rest = fromToks.GetRange(k, fromToks.Count - k);
            List<Tok> cond = null;
            // rest: [INNER] JOIN U [AS b] ON cond [more joins]
            int j = 0;
            if (j < rest.Count && (rest[j].Is("INNER") || rest[j].Is("LEFT"))) { j++; if (j < rest.Count && rest[j].Is("OUTER")) j++; }
            if (j < rest.Count && rest[j].Is("JOIN"))
            {
                j++;
                int on = -1, d = 0, end = rest.Count;
                for (int i = j; i < rest.Count; i++)
                {
                    if (rest[i].IsOp("(")) d++; else if (rest[i].IsOp(")")) d--;
                    else if (d == 0 && rest[i].Is("ON") && on < 0) on = i;
                    else if (d == 0 && on >= 0 && (rest[i].Is("JOIN") || rest[i].Is("INNER") || rest[i].Is("LEFT"))) { end = i; break; }
                }
                var newFrom = rest.GetRange(j, on - j);
                cond = rest.GetRange(on + 1, end - on - 1);
                newFrom.AddRange(rest.GetRange(end, rest.Count - end));
                rest = newFrom;
            }
            else if (j < rest.Count && rest[j].IsOp(",")) rest = rest.GetRange(j + 1, rest.Count - j - 1);
            var outT = new List<Tok> { t[0], new Tok(K.QIdent, ft) };
            if (alias != null) { outT.Add(new Tok(K.Word, "AS")); outT.Add(new Tok(K.QIdent, alias)); }
            outT.AddRange(t.GetRange(set, from - set));
            if (rest.Count > 0) { outT.Add(new Tok(K.Word, "FROM")); outT.AddRange(rest); }
            var w = where >= 0 ? t.GetRange(where + 1, t.Count - where - 1) : new List<Tok>();
            if (cond != null || w.Count > 0)
            {
                outT.Add(new Tok(K.Word, "WHERE"));
                if (cond != null) { outT.Add(new Tok(K.Op, "(")); outT.AddRange(cond); outT.Add(new Tok(K.Op, ")")); }
                if (cond != null && w.Count > 0) outT.Add(new Tok(K.Word, "AND"));
                if (w.Count > 0) { outT.Add(new Tok(K.Op, "(")); outT.AddRange(w); outT.Add(new Tok(K.Op, ")")); }
            }
            t.Clear(); t.AddRange(outT);
        }

        Plan Exec(List<Tok> t, Plan p)
        {
            int i = 1; while (i < t.Count && (t[i].IsOp(".") || (t[i].IsName && i + 1 < t.Count && t[i + 1].IsOp(".")))) i++;
            if (i >= t.Count) throw new SqlError(102, "Incorrect syntax near 'EXEC'.");
            p.Kind = "EXEC"; p.ProcName = t[i].T.ToLowerInvariant(); p.ProcArgs = new List<string>();
            for (int k = i + 1; k < t.Count; k++) if (t[k].K == K.Str || t[k].K == K.Num || t[k].IsName) p.ProcArgs.Add(t[k].T);
            if (p.ProcName == "sp_rename")
            {
                if (p.ProcArgs.Count < 2) throw new SqlError(201, "Procedure or function 'sp_rename' expects parameter '@newname', which was not supplied.");
                var parts = p.ProcArgs[0].Split('.');
                string kind = p.ProcArgs.Count > 2 ? p.ProcArgs[2].ToUpperInvariant() : "";
                p.Kind = "DDL";
                if (kind == "COLUMN" && parts.Length >= 2)
                {
                    string tb = parts[parts.Length - 2].Trim('[', ']'), col = parts[parts.Length - 1].Trim('[', ']');
                    var cols = eng.Columns(tb);
                    if (cols == null || !cols.Any(c => c.Name.Equals(col, StringComparison.OrdinalIgnoreCase)))
                        throw new SqlError(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (COLUMN) is wrong.");
                    p.Sql.Add("ALTER TABLE \"" + tb + "\" RENAME COLUMN \"" + col + "\" TO \"" + p.ProcArgs[1] + "\"");
                }
                else
                {
                    // Any @objtype other than COLUMN, including 'INDEX', is treated as a table
                    // rename here. SQL Server's sp_rename with 'INDEX' would rename the index
                    // named by the last part instead.
                    string tb = parts[parts.Length - 1].Trim('[', ']'); Require(tb);
                    p.Sql.Add("ALTER TABLE \"" + tb + "\" RENAME TO \"" + p.ProcArgs[1] + "\"");
                }
                p.ProcName = null;
            }
            return p;
        }

        /// <summary>Column definitions of CREATE TABLE / ALTER TABLE ADD, from tokens [s, e).</summary>
        List<string> ColumnDefs(List<Tok> t, int s, int e, List<string> pkCols, List<ColDef> outDefs)
        {
            var defs = new List<string>();
            int i = s;
            while (i < e)
            {
                int d = 0, end = i;
                for (; end < e; end++) { if (t[end].IsOp("(")) d++; else if (t[end].IsOp(")")) d--; else if (d == 0 && t[end].IsOp(",")) break; }
                var part = t.GetRange(i, end - i);
                i = end + 1;
                if (part.Count == 0) continue;
                int k = 0;
                if (part[0].Is("CONSTRAINT")) k = 2;
                if (k < part.Count && part[k].K == K.Word && (part[k].Is("PRIMARY") || part[k].Is("UNIQUE")))
                {
                    bool pk = part[k].Is("PRIMARY");
                    int o = part.FindIndex(x => x.IsOp("("));
                    if (o >= 0)
                    {
                        var cols = new List<string>();
                        int ce = Match(part, o);
                        for (int q = o + 1; q < ce; q++) if (part[q].IsName && !part[q].Is("ASC") && !part[q].Is("DESC")) cols.Add(part[q].T);
                        if (pk) pkCols.AddRange(cols);
                        else defs.Add("UNIQUE (" + string.Join(", ", cols.Select(c => "\"" + c + "\"")) + ")");
                    }
                    continue;
                }
                // column: name type constraints
                string name = part[0].T; k = 1; int len;
                var cd = new ColDef { Name = name };
                cd.Type = TypeWords(part, ref k, out len); cd.Len = len;
                string dflt = null;
                for (; k < part.Count; k++)
                {
                    var w = part[k];
                    if (w.Is("IDENTITY")) { cd.Identity = true; if (k + 1 < part.Count && part[k + 1].IsOp("(")) k = Match(part, k + 1); }
                    else if (w.Is("PRIMARY")) { cd.Pk = true; k++; }
                    else if (w.Is("NOT")) { cd.NotNull = true; k++; }
                    else if (w.Is("CONSTRAINT")) k++;
                    else if (w.Is("DEFAULT"))
                    {
                        k++;
                        if (part[k].IsOp("(")) { int de = Match(part, k); dflt = DefaultExpr(cd, part.GetRange(k, de - k + 1)); k = de; }
                        else if (part[k].IsOp("-")) { dflt = "-" + part[k + 1].T; k++; }
                        else dflt = "(" + ConvLiteral(cd, part[k]).Render() + ")";
                    }
                    else if (w.Is("COLLATE")) k++;
                    else if (w.Is("ROWGUIDCOL") || w.Is("NULL") || w.Is("CLUSTERED") || w.Is("NONCLUSTERED") || w.Is("ASC") || w.Is("KEY")) { }
                }
                cd.Default = dflt;
                outDefs.Add(cd);
                defs.Add(ColSql(cd));
            }
            return defs;
        }

        string DefaultExpr(ColDef cd, List<Tok> paren)
        {
            // strip nested parentheses around a single literal: ((0)) → 0
            var inner = paren.Where(x => !x.IsOp("(") && !x.IsOp(")")).ToList();
            if (inner.Count == 1 && (inner[0].K == K.Str || inner[0].K == K.Num)) return "(" + ConvLiteral(cd, inner[0]).Render() + ")";
            if (inner.Count == 2 && inner[0].IsOp("-") && inner[1].K == K.Num) return "(-" + inner[1].T + ")";
            var l = new List<Tok>(paren); Functions(l);
            return "(" + Lexer.Render(l) + ")";
        }

        public static string ColSql(ColDef cd)
        {
            var sb = new StringBuilder("\"" + cd.Name + "\" " + SqliteDeclFor(cd));
            if (cd.Identity) sb.Append(" PRIMARY KEY AUTOINCREMENT");
            else
            {
                if (cd.NotNull) sb.Append(" NOT NULL");
                if (cd.Default != null) sb.Append(" DEFAULT " + cd.Default);
                // SQLite's NOCASE folds only ASCII letters, so 'É' and 'é' compare unequal here.
                // SQL Server case-insensitive collations such as SQL_Latin1_General_CP1_CI_AS
                // treat them as equal.
                if (cd.Collated) sb.Append(" COLLATE NOCASE");
            }
            return sb.ToString();
        }

        static string SqliteDeclFor(ColDef cd) { return ColDef.SqliteDecl(cd.Type, cd.Len, cd.Identity); }

        Plan Create(List<Tok> t, Plan p)
        {
            p.Kind = "DDL";
            int i = 1;
            bool unique = false;
            while (i < t.Count && (t[i].Is("UNIQUE") || t[i].Is("CLUSTERED") || t[i].Is("NONCLUSTERED"))) { if (t[i].Is("UNIQUE")) unique = true; i++; }
            if (t[i].Is("TABLE"))
            {
                string name = t[i + 1].T;
                if (eng.Columns(name) != null) throw new SqlError(2714, "There is already an object named '" + name + "' in the database.");
                int o = i + 2, e = Match(t, o);
                var pk = new List<string>(); var cds = new List<ColDef>();
                var defs = ColumnDefs(t, o + 1, e, pk, cds);
                foreach (var c in cds) if (!c.Identity && (c.Pk || pk.Any(x => x.Equals(c.Name, StringComparison.OrdinalIgnoreCase)))) c.NotNull = true;
                // an int primary key declared apart from IDENTITY (or pk constraint on the identity) stays one column
                var idCol = cds.FirstOrDefault(c => c.Identity);
                if (idCol != null) pk.RemoveAll(x => x.Equals(idCol.Name, StringComparison.OrdinalIgnoreCase));
                var lines = cds.Select(c => ColSql(c)).ToList();
                lines.AddRange(defs.Where(x => x.StartsWith("UNIQUE")));
                var pkNames = pk.Count > 0 ? pk : cds.Where(c => c.Pk && !c.Identity).Select(c => c.Name).ToList();
                // When an identity column exists, no PRIMARY KEY clause is written for other key
                // columns. CREATE TABLE T (Id int IDENTITY, Code nvarchar(10) PRIMARY KEY) gives a
                // table keyed only on Id, with Code merely NOT NULL and not unique. SQL Server
                // would make Code the primary key and leave Id a plain identity column.
                if (pkNames.Count > 0 && idCol == null) lines.Add("PRIMARY KEY (" + string.Join(", ", pkNames.Select(c => "\"" + c + "\"")) + ")");
                p.Sql.Add("CREATE TABLE \"" + name + "\" (" + string.Join(", ", lines) + ")");
                return p;
            }
            if (t[i].Is("INDEX"))
            {
                string name = t[i + 1].T; int on = i + 2;
                string table = t[on + 1].T; Require(table);
                int o = on + 2, e = Match(t, o);
                var cols = new List<string>();
                for (int k = o + 1; k < e; k++)
                {
                    if (!t[k].IsName || t[k].Is("ASC") || t[k].Is("DESC")) continue;
                    if (!eng.Columns(table).Any(c => c.Name.Equals(t[k].T, StringComparison.OrdinalIgnoreCase))) throw new SqlError(1911, "Column name '" + t[k].T + "' does not exist in the target table or view.");
                    cols.Add("\"" + t[k].T + "\"" + (k + 1 < e && t[k + 1].Is("DESC") ? " DESC" : ""));
                }
                if (eng.IndexExists(name, table)) throw new SqlError(1913, "The operation failed because an index or statistics with name '" + name + "' already exists on table '" + table + "'.");
                p.Sql.Add("CREATE " + (unique ? "UNIQUE " : "") + "INDEX \"" + name + "\" ON \"" + table + "\" (" + string.Join(", ", cols) + ")");
                return p;
            }
            throw new SqlError(102, "Incorrect syntax near '" + t[i].T + "'.");
        }

        Plan Alter(List<Tok> t, Plan p)
        {
            p.Kind = "DDL";
            if (!t[1].Is("TABLE")) throw new SqlError(102, "Incorrect syntax near '" + t[1].T + "'.");
            string table = t[2].T; Require(table);
            var existing = eng.Columns(table);
            int i = 3;
            if (t[i].Is("ADD"))
            {
                var pk = new List<string>(); var cds = new List<ColDef>();
                ColumnDefs(t, i + 1, t.Count, pk, cds);
                foreach (var c in cds)
                {
                    if (existing.Any(x => x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase)) || cds.Count(x => x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase)) > 1)
                        throw new SqlError(2705, "Column names in each table must be unique. Column name '" + c.Name + "' in table '" + table + "' is specified more than once.");
                    // SQL Server accepts ALTER TABLE ADD of an identity column when the table has
                    // none and numbers the existing rows. This stub rejects every such column with
                    // error 2744.
                    if (c.Identity) throw new SqlError(2744, "Multiple identity columns specified for table '" + table + "'. Only one identity column per table is allowed.");
                    p.Sql.Add("ALTER TABLE \"" + table + "\" ADD COLUMN " + ColSql(c));
                    // SQL Server leaves existing rows NULL in a nullable column added with a default
                    if (c.Default != null && !c.NotNull) p.Sql.Add("UPDATE \"" + table + "\" SET \"" + c.Name + "\" = NULL");
                }
                return p;
            }
            if (t[i].Is("ALTER") && t[i + 1].Is("COLUMN"))
            {
                string col = t[i + 2].T; int k = i + 3, len;
                var cur = existing.FirstOrDefault(x => x.Name.Equals(col, StringComparison.OrdinalIgnoreCase));
                if (cur == null) throw new SqlError(4924, "ALTER TABLE ALTER COLUMN failed because column '" + col + "' does not exist in table '" + table + "'.");
                string ty = TypeWords(t, ref k, out len);
                bool notNull = k < t.Count && t[k].Is("NOT");
                string decl = ColDef.SqliteDecl(ty, len, false);
                p.After = e => e.ChangeColumnType(table, cur.Name, decl, notNull);
                return p;
            }
            if (t[i].Is("DROP"))
            {
                int k = i + 1; if (t[k].Is("COLUMN")) k++;
                for (; k < t.Count; k++) if (t[k].IsName) p.Sql.Add("ALTER TABLE \"" + table + "\" DROP COLUMN \"" + t[k].T + "\"");
                return p;
            }
            throw new SqlError(102, "Incorrect syntax near '" + t[i].T + "'.");
        }
    }
}
