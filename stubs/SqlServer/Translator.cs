// Part of the SQL Server stand-in (see Program.cs): translates one T-SQL statement into SQLite SQL.
// It works on tokens: TOP n becomes LIMIT n, ISNULL/LEN/CAST/CONVERT/DATEPART... become functions that
// Database.cs registers, '+' between text becomes '||', UPDATE ... FROM becomes a rowid subquery, and
// string literals and parameters compared with or stored into a datetime/bit/int column are converted
// as an Italian SQL Server login would (dd/MM/yyyy dates, 'True'/'False', '' as 0 or 1900-01-01).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    enum K { Word, Quoted, Str, Num, Var, Op, LP, RP, Comma, Dot, Semi }

    class Tok
    {
        public K K;
        public string T;
        public Tok(K k, string t) { K = k; T = t; }
        public bool Is(string word) => (K == K.Word) && T.Equals(word, StringComparison.OrdinalIgnoreCase);
        public bool IsName => K == K.Word || K == K.Quoted;
        public override string ToString() => T;
    }

    /// <summary>A translated statement and what Database needs to run it.</summary>
    class Plan
    {
        public string Sql;
        public ushort CurCmd;
        public bool NoOp;
        public Dictionary<string, (ColType, int)> ParamTypes = new Dictionary<string, (ColType, int)>(StringComparer.OrdinalIgnoreCase);
        public Dictionary<int, (ColType, int)> Hints = new Dictionary<int, (ColType, int)>();
        public Dictionary<int, (ColType, int)> NumHints = new Dictionary<int, (ColType, int)>();
        public Dictionary<int, (ColType, int)> Guess = new Dictionary<int, (ColType, int)>();
        public HashSet<int> Unnamed = new HashSet<int>();
    }

    class Translator
    {
        static readonly HashSet<string> NotAlias = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "WHERE", "INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "JOIN", "ON", "GROUP", "ORDER", "HAVING",
            "UNION", "SET", "VALUES", "SELECT", "AS", "WITH", "OPTION", "EXCEPT", "INTERSECT", "OUTPUT", "DEFAULT",
        };
        static readonly HashSet<string> CompareOps = new HashSet<string> { "=", "<>", "!=", "<", ">", "<=", ">=" };
        static readonly HashSet<string> TextFuncs = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "UPPER", "LOWER", "LTRIM", "RTRIM", "TRIM", "REPLACE", "SUBSTRING", "SUBSTR", "tsql_left", "tsql_right",
            "SPACE", "REPLICATE", "NEWID",
        };

        readonly Schema schema;
        readonly Dictionary<string, object> pars;
        List<Tok> t;
        Plan plan = new Plan();
        readonly Dictionary<string, string> alias = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        public Translator(Schema schema, Dictionary<string, object> pars) { this.schema = schema; this.pars = pars; }

        // ---------------------------------------------------------------- tokens
        public static List<Tok> Tokenize(string s)
        {
            var r = new List<Tok>();
            int i = 0, n = s.Length;
            while (i < n)
            {
                char c = s[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
                if (c == '/' && i + 1 < n && s[i + 1] == '*')
                {
                    int e = s.IndexOf("*/", i + 2, StringComparison.Ordinal);
                    i = e < 0 ? n : e + 2; continue;
                }
                if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
                // Double-quoted text always becomes an identifier, as under SQL Server's
                // QUOTED_IDENTIFIER ON. The session setting is never consulted, so the
                // string-literal reading SQL Server gives with QUOTED_IDENTIFIER OFF does not
                // happen here.
                if (c == '\'' || c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : c;
                    var sb = new StringBuilder();
                    i++;
                    while (i < n)
                    {
                        if (s[i] == close)
                        {
                            if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; }
                            i++; break;
                        }
                        sb.Append(s[i++]);
                    }
                    r.Add(new Tok(c == '\'' ? K.Str : K.Quoted, sb.ToString()));
                    continue;
                }
                if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
                {
                    int st = i;
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || s[i + 1] == '-' || s[i + 1] == '+'))
                    {
                        i += 2;
                        while (i < n && char.IsDigit(s[i])) i++;
                    }
                    r.Add(new Tok(K.Num, s.Substring(st, i - st)));
                    continue;
                }
                if (char.IsLetter(c) || c == '_' || c == '#' || c == '@')
                {
                    int st = i++;
                    while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '@' || s[i] == '$')) i++;
                    string w = s.Substring(st, i - st);
                    r.Add(new Tok(c == '@' ? K.Var : K.Word, w));
                    continue;
                }
                switch (c)
                {
                    case '(': r.Add(new Tok(K.LP, "(")); i++; continue;
                    case ')': r.Add(new Tok(K.RP, ")")); i++; continue;
                    case ',': r.Add(new Tok(K.Comma, ",")); i++; continue;
                    case '.': r.Add(new Tok(K.Dot, ".")); i++; continue;
                    case ';': r.Add(new Tok(K.Semi, ";")); i++; continue;
                }
                string two = i + 1 < n ? s.Substring(i, 2) : "";
                if (two == "<>" || two == "!=" || two == "<=" || two == ">=" || two == "||" || two == "!<" || two == "!>")
                {
                    r.Add(new Tok(K.Op, two == "!<" ? ">=" : two == "!>" ? "<=" : two)); i += 2; continue;
                }
                r.Add(new Tok(K.Op, c.ToString())); i++;
            }
            return r;
        }

        /// <summary>Splits a batch into statements at the semicolons that stand outside parentheses.</summary>
        public static List<List<Tok>> Split(string sql)
        {
            var all = Tokenize(sql);
            var r = new List<List<Tok>>();
            var cur = new List<Tok>();
            int depth = 0;
            foreach (var k in all)
            {
                if (k.K == K.LP) depth++;
                if (k.K == K.RP) depth--;
                if (k.K == K.Semi && depth <= 0) { if (cur.Count > 0) r.Add(cur); cur = new List<Tok>(); continue; }
                cur.Add(k);
            }
            if (cur.Count > 0) r.Add(cur);
            return r;
        }

        public static string Render(IEnumerable<Tok> toks)
        {
            var sb = new StringBuilder();
            Tok prev = null;
            foreach (var k in toks)
            {
                bool glue = prev != null && (prev.K == K.Dot || k.K == K.Dot || (k.K == K.LP && prev.K == K.Word));
                if (prev != null && !glue) sb.Append(' ');
                switch (k.K)
                {
                    case K.Str: sb.Append('\'').Append(k.T.Replace("'", "''")).Append('\''); break;
                    case K.Quoted: sb.Append('"').Append(k.T.Replace("\"", "\"\"")).Append('"'); break;
                    default: sb.Append(k.T); break;
                }
                prev = k;
            }
            return sb.ToString();
        }

        int Match(int lp)
        {
            int depth = 0;
            for (int i = lp; i < t.Count; i++)
            {
                if (t[i].K == K.LP) depth++;
                else if (t[i].K == K.RP && --depth == 0) return i;
            }
            throw new SqlError(102, "Incorrect syntax near '('.");
        }

        Tok At(int i) => i >= 0 && i < t.Count ? t[i] : null;

        // ---------------------------------------------------------------- entry
        public Plan Translate(List<Tok> toks)
        {
            t = new List<Tok>(toks);
            Tok first = t[0];
            if (first.Is("SET")) return SetStatement();
            if (first.Is("DBCC")) return Dbcc();
            if (first.Is("BEGIN") || first.Is("COMMIT") || first.Is("ROLLBACK"))
            {
                string w = first.T.ToUpperInvariant();
                plan.Sql = w == "BEGIN" ? "BEGIN" : w;
                // Only BEGIN TRAN and BEGIN TRANSACTION pass; a BEGIN ... END block, which SQL
                // Server accepts, is a syntax error here. COMMIT and ROLLBACK keep just their
                // first word, so a savepoint name after ROLLBACK TRANSACTION is dropped.
                if (w == "BEGIN" && !(At(1)?.Is("TRAN") == true || At(1)?.Is("TRANSACTION") == true))
                    throw new SqlError(102, "Incorrect syntax near 'BEGIN'.");
                return plan;
            }
            if (first.Is("CREATE") && At(1)?.Is("TABLE") == true) return CreateTable();
            if (first.Is("SELECT") || first.Is("INSERT") || first.Is("UPDATE") || first.Is("DELETE") || first.K == K.LP
                || first.Is("CREATE") || first.Is("DROP") || first.Is("ALTER") || first.Is("WITH"))
                return Dml();
            // DECLARE, IF, EXEC, PRINT, TRUNCATE TABLE and MERGE all end here with error 102,
            // while SQL Server runs them.
            throw new SqlError(102, "Incorrect syntax near '" + first.T + "'.");
        }

        Plan SetStatement()
        {
            string opt = At(1)?.T ?? "";
            var known = new[] { "IDENTITY_INSERT", "DATEFORMAT", "NOCOUNT", "LANGUAGE", "QUOTED_IDENTIFIER", "ARITHABORT",
                "CONCAT_NULL_YIELDS_NULL", "XACT_ABORT", "TRANSACTION", "LOCK_TIMEOUT", "TEXTSIZE", "DATEFIRST",
                "NUMERIC_ROUNDABORT", "IMPLICIT_TRANSACTIONS", "DEADLOCK_PRIORITY", "ROWCOUNT", "STATISTICS" };
            // SET @name = value is rejected with error 195 because the token after SET is a
            // variable rather than a listed option, whereas SQL Server assigns the variable. Any
            // word starting with ANSI_ is accepted, even one SQL Server would reject as unknown.
            if (!known.Any(k => k.Equals(opt, StringComparison.OrdinalIgnoreCase)) && !opt.StartsWith("ANSI_", StringComparison.OrdinalIgnoreCase))
                throw new SqlError(195, "'" + opt + "' is not a recognized SET option.");
            // Every accepted option is ignored, including DATEFORMAT, LANGUAGE, IDENTITY_INSERT,
            // XACT_ABORT and ROWCOUNT. SQL Server applies these to the session until they are
            // reset.
            plan.NoOp = true;
            return plan;
        }

        Plan Dbcc()
        {
            // DBCC CHECKIDENT ('table', RESEED, n): the next identity is n + 1, or n on a table never filled.
            if (!(At(1)?.Is("CHECKIDENT") == true)) { plan.NoOp = true; return plan; }
            var args = t.Skip(3).Where(k => k.K == K.Str || k.K == K.Num || k.K == K.Word || k.K == K.Quoted).ToList();
            if (args.Count < 3 || !args[1].Is("RESEED")) { plan.NoOp = true; return plan; }
            string table = args[0].T, n = args[2].T;
            string q = table.Replace("'", "''");
            plan.Sql = "INSERT OR REPLACE INTO sqlite_sequence(rowid, name, seq) SELECT "
                + "(SELECT rowid FROM sqlite_sequence WHERE name = '" + q + "' COLLATE NOCASE), "
                + "(SELECT name FROM sqlite_master WHERE type = 'table' AND name = '" + q + "' COLLATE NOCASE), "
                + "CASE WHEN EXISTS (SELECT 1 FROM sqlite_sequence WHERE name = '" + q + "' COLLATE NOCASE) THEN " + n + " ELSE " + n + " - 1 END";
            return plan;
        }

        Plan CreateTable()
        {
            // CREATE TABLE name ( col type [IDENTITY(s,i)] [NULL|NOT NULL] [PRIMARY KEY] ..., [CONSTRAINT ...] )
            int lp = t.FindIndex(k => k.K == K.LP);
            int rp = Match(lp);
            var head = t.Take(lp).Where(k => !(k.Is("dbo"))).ToList();
            head.RemoveAll(k => k.K == K.Dot);
            var defs = new List<List<Tok>>();
            var cur = new List<Tok>();
            int depth = 0;
            for (int i = lp + 1; i < rp; i++)
            {
                if (t[i].K == K.LP) depth++;
                if (t[i].K == K.RP) depth--;
                if (t[i].K == K.Comma && depth == 0) { defs.Add(cur); cur = new List<Tok>(); continue; }
                cur.Add(t[i]);
            }
            if (cur.Count > 0) defs.Add(cur);
            bool hasIdentity = defs.Any(d => d.Any(k => k.Is("IDENTITY")));
            var outDefs = new List<string>();
            foreach (var d in defs)
            {
                if (d[0].Is("CONSTRAINT") || d[0].Is("PRIMARY") || d[0].Is("UNIQUE") || d[0].Is("FOREIGN"))
                {
                    // When any column has IDENTITY, a table-level PRIMARY KEY is dropped and the
                    // identity column becomes the key. SQL Server keeps the declared key, even
                    // when it names other or several columns.
                    if (hasIdentity && d.Any(k => k.Is("PRIMARY"))) continue;
                    outDefs.Add(Render(d.Where(k => !k.Is("CLUSTERED") && !k.Is("NONCLUSTERED"))));
                    continue;
                }
                if (d.Any(k => k.Is("IDENTITY")))
                {
                    // The identity column's declared type and its IDENTITY(seed, increment)
                    // arguments are discarded. SQL Server starts at the seed and steps by the
                    // increment.
                    outDefs.Add(Render(new[] { d[0] }) + " INTEGER PRIMARY KEY AUTOINCREMENT");
                    continue;
                }
                // type: word [ ( args ) ]
                int j = 2;
                string type = d[1].T;
                if (At2(d, 2)?.K == K.LP)
                {
                    int e = d.FindIndex(2, k => k.K == K.RP);
                    string args = string.Join(",", d.Skip(3).Take(e - 3).Where(k => k.K != K.Comma).Select(k => k.T));
                    if (!args.Equals("max", StringComparison.OrdinalIgnoreCase)) type += "(" + args + ")";
                    j = e + 1;
                }
                var rest = d.Skip(j).Where(k => !k.Is("CLUSTERED") && !k.Is("NONCLUSTERED")).ToList();
                var ct = Schema.TypeOf(type);
                string coll = ct.HasValue && ct.Value.Item1 == ColType.NVarChar ? " COLLATE CI" : "";
                outDefs.Add(Render(new[] { d[0] }) + " " + type + coll + (rest.Count > 0 ? " " + Render(rest) : ""));
            }
            plan.Sql = Render(head) + " (" + string.Join(", ", outDefs) + ")";
            return plan;
        }

        static Tok At2(List<Tok> l, int i) => i < l.Count ? l[i] : null;

        // ---------------------------------------------------------------- DML
        Plan Dml()
        {
            // dbo. prefixes and table hints
            for (int i = t.Count - 2; i >= 0; i--)
                if (t[i].Is("dbo") && t[i + 1].K == K.Dot) t.RemoveRange(i, 2);
            for (int i = t.Count - 1; i >= 0; i--)
                if (t[i].Is("NOLOCK") && At(i - 1)?.K == K.LP && At(i + 1)?.K == K.RP)
                {
                    int st = At(i - 2)?.Is("WITH") == true ? i - 2 : i - 1;
                    t.RemoveRange(st, i + 2 - st);
                }
            if (t[0].Is("INSERT")) plan.CurCmd = 0xC3;
            else if (t[0].Is("UPDATE")) plan.CurCmd = 0xC5;
            else if (t[0].Is("DELETE")) plan.CurCmd = 0xC4;
            if (t[0].Is("INSERT") && !(At(1)?.Is("INTO") == true)) t.Insert(1, new Tok(K.Word, "INTO"));
            if (t[0].Is("DELETE") && At(1)?.IsName == true && !At(1).Is("FROM") && !(At(2)?.Is("FROM") == true)) t.Insert(1, new Tok(K.Word, "FROM"));
            CollectTables();
            ConvertLiterals();
            InsertValues();
            RewriteCalls();
            Concatenation();
            SelectHints();
            NestedJoins();
            OrderByOutputNames();
            Top();
            if (t[0].Is("UPDATE")) UpdateFrom();
            plan.Sql = Render(t);
            return plan;
        }

        void CollectTables()
        {
            var inFrom = new HashSet<int>();
            int depth = 0;
            for (int i = 0; i < t.Count; i++)
            {
                var k = t[i];
                if (k.K == K.LP) { depth++; continue; }
                if (k.K == K.RP) { inFrom.Remove(depth); depth--; continue; }
                bool start = k.Is("FROM") || k.Is("JOIN") || k.Is("INTO") || (k.Is("UPDATE") && i == 0) || (k.Is("DELETE") && i == 0 && At(1)?.IsName == true && !At(1).Is("FROM"));
                if (k.Is("FROM")) inFrom.Add(depth);
                if (k.Is("WHERE") || k.Is("GROUP") || k.Is("ORDER") || k.Is("HAVING") || k.Is("UNION") || k.Is("SET")) inFrom.Remove(depth);
                if (k.K == K.Comma && inFrom.Contains(depth)) start = true;
                if (!start || At(i + 1)?.IsName != true) continue;
                string table = t[i + 1].T;
                alias[table] = table;
                int a = i + 2;
                if (At(a)?.Is("AS") == true) a++;
                if (At(a)?.IsName == true && !NotAlias.Contains(t[a].T) && At(a + 1)?.K != K.LP && At(a + 1)?.K != K.Dot)
                    alias[t[a].T] = table;
            }
        }

        /// <summary>The declared type of a column reference ending at index i (name, or qualifier.name).</summary>
        (ColType, int)? ColumnAt(int i, bool forward)
        {
            var k = At(i);
            if (k != null && !forward && k.K == K.RP)
            {
                int depth = 0;
                for (int j = i; j > 0; j--)
                {
                    if (t[j].K == K.RP) depth++;
                    if (t[j].K == K.LP && --depth == 0) return CallType(j - 1);
                }
                return null;
            }
            if (k != null && forward && k.K == K.Word && At(i + 1)?.K == K.LP) return CallType(i);
            if (k == null || !k.IsName || NotAlias.Contains(k.T) && k.K == K.Word) return null;
            string qual = null, name;
            if (forward)
            {
                if (At(i + 1)?.K == K.LP) return null;
                if (At(i + 1)?.K == K.Dot && At(i + 2)?.IsName == true) { qual = k.T; name = t[i + 2].T; if (At(i + 3)?.K == K.LP || At(i + 3)?.K == K.Dot) return null; }
                else name = k.T;
            }
            else
            {
                name = k.T;
                if (At(i - 1)?.K == K.Dot && At(i - 2)?.IsName == true) qual = t[i - 2].T;
            }
            return Lookup(qual, name);
        }

        /// <summary>The type of a call to CAST, CONVERT, GETDATE or DATEADD at index i (else unknown).</summary>
        (ColType, int)? CallType(int i)
        {
            var fn = At(i);
            if (fn == null || fn.K != K.Word) return null;
            certain = false;
            if (fn.Is("GETDATE") || fn.Is("DATEADD")) return (ColType.DateTime, 0);
            int rp = Match(i + 1);
            if (fn.Is("CAST"))
            {
                int asAt = t.FindLastIndex(rp, rp - i, x => x.Is("AS"));
                return asAt < 0 ? null : Schema.TypeOf(string.Concat(Range(asAt + 1, rp - 1).Select(x => x.T)));
            }
            if (fn.Is("CONVERT"))
            {
                int comma = t.FindIndex(i + 2, rp - i - 1, x => x.K == K.Comma);
                return comma < 0 ? null : Schema.TypeOf(string.Concat(Range(i + 2, comma - 1).Select(x => x.T)));
            }
            return null;
        }

        bool certain;

        (ColType, int)? Lookup(string qual, string name)
        {
            certain = true;
            if (qual != null)
            {
                string table = alias.TryGetValue(qual, out var tb) ? tb : qual;
                return schema.Column(table, name);
            }
            foreach (var table in alias.Values.Distinct())
            {
                var c = schema.Column(table, name);
                if (c.HasValue) return c;
            }
            certain = false;
            return schema.AnyColumn(name);
        }

        bool IsValue(Tok k) => k != null && (k.K == K.Str || k.K == K.Var);

        void ConvertLiterals()
        {
            for (int i = 0; i < t.Count; i++)
            {
                if (!IsValue(t[i])) continue;
                (ColType, int)? type = null;
                bool found = false;
                var prev = At(i - 1);
                if (prev != null && prev.K == K.Op && CompareOps.Contains(prev.T)) { type = ColumnAt(i - 2, false); found = true; }
                else if (At(i + 1)?.K == K.Op && CompareOps.Contains(t[i + 1].T)) { type = ColumnAt(i + 2, true); found = true; }
                else if (prev != null && prev.Is("BETWEEN")) { type = ColumnAt(NotBefore(i - 2), false); found = true; }
                else if (prev != null && prev.Is("AND") && IsValue(At(i - 2)) && At(i - 3)?.Is("BETWEEN") == true) { type = ColumnAt(NotBefore(i - 4), false); found = true; }
                else
                {
                    // IN ( v, v, ... )
                    int j = i;
                    while (At(j - 1)?.K == K.Comma && IsValue(At(j - 2))) j -= 2;
                    if (At(j - 1)?.K == K.LP && At(j - 2)?.Is("IN") == true) { type = ColumnAt(NotBefore(j - 3), false); found = true; }
                }
                if (found) Apply(i, type);
            }
        }

        int NotBefore(int i) => At(i)?.Is("NOT") == true ? i - 1 : i;

        void Apply(int i, (ColType, int)? type)
        {
            var k = t[i];
            if (k.K == K.Var)
            {
                if (type.HasValue) plan.ParamTypes[k.T.TrimStart('@')] = type.Value;
                return;
            }
            if (!type.HasValue)
            {
                // an expression or unknown column: a dd/MM/yyyy text is taken as a date
                if (Values.LooksLikeDate(k.T)) t[i] = new Tok(K.Str, Values.ToCanonical(Values.ParseDate(k.T).Value));
                return;
            }
            object v = Values.ToStorage(k.T, type.Value.Item1, certain);
            t[i] = v is string s ? new Tok(K.Str, s) : new Tok(K.Num, Convert.ToString(v, CultureInfo.InvariantCulture));
        }

        void InsertValues()
        {
            if (!t[0].Is("INSERT")) return;
            string table = At(2)?.T;
            int i = 3;
            List<string> cols;
            if (At(i)?.K == K.LP)
            {
                int e = Match(i);
                cols = t.Skip(i + 1).Take(e - i - 1).Where(k => k.IsName).Select(k => k.T).ToList();
                i = e + 1;
            }
            else
            {
                // without a column list SQL Server leaves the identity out
                cols = schema.Columns(table).Where(c => !schema.IsIdentity(table, c)).ToList();
                if (At(i)?.Is("VALUES") == true && cols.Count > 0)
                {
                    var list = new List<Tok> { new Tok(K.LP, "(") };
                    foreach (var c in cols) { if (list.Count > 1) list.Add(new Tok(K.Comma, ",")); list.Add(new Tok(K.Quoted, c)); }
                    list.Add(new Tok(K.RP, ")"));
                    t.InsertRange(i, list);
                    i += list.Count;
                }
            }
            if (!(At(i)?.Is("VALUES") == true) || At(i + 1)?.K != K.LP) return;
            int end = Match(i + 1), col = 0, start = i + 2;
            for (int j = i + 2; j <= end; j++)
            {
                if (t[j].K == K.LP) { j = Match(j); continue; }
                if (t[j].K != K.Comma && j != end) continue;
                if (j - start == 1 && IsValue(t[start]) && col < cols.Count) { certain = true; Apply(start, schema.Column(table, cols[col])); }
                col++;
                start = j + 1;
            }
        }

        void Replace(int st, int end, IEnumerable<Tok> with)
        {
            t.RemoveRange(st, end - st + 1);
            t.InsertRange(st, with);
        }

        List<Tok> Range(int st, int end) => t.GetRange(st, Math.Max(0, end - st + 1));

        void RewriteCalls()
        {
            for (int i = t.Count - 1; i >= 0; i--)
            {
                var k = t[i];
                // @@IDENTITY and SCOPE_IDENTITY() (see the case below) both become the same
                // last_insert_rowid() call. SQL Server tells them apart when a trigger inserts
                // into another table with an identity.
                if (k.K == K.Var && (k.T.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase)))
                { Replace(i, i, Tokenize("last_insert_rowid()")); continue; }
                if (k.Is("CURRENT_TIMESTAMP")) { Replace(i, i, Tokenize("getdate()")); continue; }
                if (k.K != K.Word || At(i + 1)?.K != K.LP) continue;
                string w = k.T.ToUpperInvariant();
                int rp = Match(i + 1);
                switch (w)
                {
                    case "ISNULL": k.T = "IFNULL"; break;
                    case "LEFT": k.T = "tsql_left"; break;
                    case "RIGHT": k.T = "tsql_right"; break;
                    case "CHARINDEX": k.T = "tsql_charindex"; break;
                    case "SCOPE_IDENTITY": k.T = "last_insert_rowid"; break;
                    case "DATEPART": case "DATEADD": case "DATEDIFF": case "DATENAME":
                        if (At(i + 2)?.IsName == true) t[i + 2] = new Tok(K.Str, t[i + 2].T);
                        break;
                    case "CAST":
                        {
                            int asAt = -1, depth = 0;
                            for (int j = i + 2; j < rp; j++)
                            {
                                if (t[j].K == K.LP) depth++;
                                if (t[j].K == K.RP) depth--;
                                if (depth == 0 && t[j].Is("AS")) asAt = j;
                            }
                            if (asAt < 0) throw new SqlError(102, "Incorrect syntax near 'CAST'.");
                            string type = string.Concat(Range(asAt + 1, rp - 1).Select(x => x.T));
                            var with = new List<Tok> { new Tok(K.Word, "tsql_cast"), new Tok(K.LP, "(") };
                            with.AddRange(Range(i + 2, asAt - 1));
                            with.Add(new Tok(K.Comma, ","));
                            with.Add(new Tok(K.Str, type));
                            with.Add(new Tok(K.RP, ")"));
                            Replace(i, rp, with);
                            break;
                        }
                    case "CONVERT":
                        {
                            int comma = -1, depth = 0;
                            for (int j = i + 2; j < rp; j++)
                            {
                                if (t[j].K == K.LP) depth++;
                                if (t[j].K == K.RP) depth--;
                                if (depth == 0 && t[j].K == K.Comma) { comma = j; break; }
                            }
                            if (comma < 0) throw new SqlError(102, "Incorrect syntax near 'CONVERT'.");
                            string type = string.Concat(Range(i + 2, comma - 1).Select(x => x.T));
                            var with = new List<Tok> { new Tok(K.Word, "tsql_cast"), new Tok(K.LP, "(") };
                            int depth2 = 0, second = rp;
                            for (int j = comma + 1; j < rp; j++)
                            {
                                if (t[j].K == K.LP) depth2++;
                                if (t[j].K == K.RP) depth2--;
                                if (depth2 == 0 && t[j].K == K.Comma) { second = j; break; }
                            }
                            with.AddRange(Range(comma + 1, second - 1));
                            with.Add(new Tok(K.Comma, ","));
                            with.Add(new Tok(K.Str, type));
                            if (second < rp) { with.Add(new Tok(K.Comma, ",")); with.AddRange(Range(second + 1, rp - 1)); }
                            with.Add(new Tok(K.RP, ")"));
                            Replace(i, rp, with);
                            break;
                        }
                }
            }
        }

        /// <summary>What SQLite can't tell of the outer select list: the types that CAST/CONVERT give,
        /// decimal for arithmetic and aggregates over decimal columns, and no name for an expression.</summary>
        void SelectHints()
        {
            if (!t[0].Is("SELECT")) return;
            int depth = 0, item = 0, start = 1;
            if (At(1)?.Is("DISTINCT") == true || At(1)?.Is("ALL") == true) start = 2;
            if (At(start)?.Is("TOP") == true) start = At(start + 1)?.K == K.LP ? Match(start + 1) + 1 : start + 2;
            if (At(start)?.Is("PERCENT") == true) start++;
            if (At(start)?.Is("WITH") == true && At(start + 1)?.Is("TIES") == true) start += 2;
            for (int i = start; i <= t.Count; i++)
            {
                var k = At(i);
                if (k != null && k.K == K.LP) { depth++; continue; }
                if (k != null && k.K == K.RP) { depth--; continue; }
                if (depth != 0) continue;
                if (k != null && k.K != K.Comma && !k.Is("FROM")) continue;
                var part = Range(start, i - 1);
                if (part.Count == 0 || part[part.Count - 1].T == "*") return;
                int n = part.Count;
                bool plain = (n == 1 && part[0].IsName) || (n == 3 && part[0].IsName && part[1].K == K.Dot && part[2].IsName);
                bool named = n > 1 && part[n - 1].IsName && !part[n - 1].Is("END") && part[n - 2].K != K.Dot && part[n - 2].K != K.Op && !part[n - 2].Is("CASE") && !part[n - 2].Is("ELSE") && !part[n - 2].Is("THEN");
                if (!plain && !named) plan.Unnamed.Add(item);
                if (part[0].Is("tsql_cast"))
                {
                    int depth2 = 0, endCall = 0;
                    for (int j = 1; j < n; j++)
                    {
                        if (part[j].K == K.LP) depth2++;
                        if (part[j].K == K.RP && --depth2 == 0) { endCall = j; break; }
                    }
                    var typeTok = part.Take(endCall).LastOrDefault(x => x.K == K.Str);
                    var ct = typeTok == null ? null : Schema.TypeOf(typeTok.T);
                    if ((endCall == n - 1 || named) && ct.HasValue) plan.Hints[item] = ct.Value;
                }
                else if (!plain)
                {
                    int scale = -1;
                    bool fl = false;
                    for (int j = 0; j < n; j++)
                    {
                        if (part[j].Is("COUNT") && At2(part, j + 1)?.K == K.LP)
                        {
                            int d = 0;
                            for (j++; j < n; j++) { if (part[j].K == K.LP) d++; if (part[j].K == K.RP && --d == 0) break; }
                            continue;
                        }
                        if (!part[j].IsName || At2(part, j + 1)?.K == K.LP || At2(part, j + 1)?.K == K.Dot || (named && j == n - 1)) continue;
                        var c = Lookup(j >= 2 && part[j - 1].K == K.Dot ? part[j - 2].T : null, part[j].T);
                        if (c.HasValue && c.Value.Item1 == ColType.Decimal) scale = Math.Max(scale, c.Value.Item2);
                        if (c.HasValue && c.Value.Item1 == ColType.Float) fl = true;
                    }
                    foreach (var x in part)
                        if (x.K == K.Num && x.T.Contains('.') && !x.T.Contains('e') && !x.T.Contains('E'))
                            scale = Math.Max(scale, x.T.Length - x.T.IndexOf('.') - 1);
                    if (scale >= 0 && !fl) plan.NumHints[item] = (ColType.Decimal, scale);
                    if (part[0].K == K.Str || part.Any(x => x.T == "||")) plan.Guess[item] = (ColType.NVarChar, 0);
                }
                item++;
                start = i + 1;
                if (k == null || k.Is("FROM")) return;
            }
        }

        bool Texty(int i, bool left)
        {
            var k = At(i);
            if (k == null) return false;
            if (k.K == K.Str) return true;
            if (k.K == K.Var) return pars.TryGetValue(k.T.TrimStart('@'), out var v) && v is string;
            if (k.IsName)
            {
                var c = ColumnAt(i, !left);
                return c.HasValue && c.Value.Item1 == ColType.NVarChar;
            }
            int lp = -1;
            if (left && k.K == K.RP)
            {
                int depth = 0;
                for (int j = i; j >= 0; j--)
                {
                    if (t[j].K == K.RP) depth++;
                    if (t[j].K == K.LP && --depth == 0) { lp = j; break; }
                }
            }
            else if (!left && k.IsName && At(i + 1)?.K == K.LP) lp = i + 1;
            if (lp < 1) return false;
            var fn = At(lp - 1);
            if (fn == null || fn.K != K.Word) return lp > 0 && Texty(lp + 1, false);
            if (TextFuncs.Contains(fn.T)) return true;
            if (fn.Is("tsql_cast"))
            {
                var type = t[Match(lp) - 1];
                var ct = Schema.TypeOf(type.T);
                return type.K == K.Str && ct.HasValue && ct.Value.Item1 == ColType.NVarChar;
            }
            if (fn.Is("IFNULL") || fn.Is("COALESCE")) return Texty(lp + 1, false);
            return false;
        }

        void Concatenation()
        {
            for (int i = 1; i < t.Count - 1; i++)
                if (t[i].K == K.Op && t[i].T == "+" && (Texty(i - 1, true) || Texty(i + 1, false)))
                    t[i] = new Tok(K.Op, "||");
        }

        /// <summary>A JOIN B JOIN C ON c1 ON c2, where the second ON belongs to the first JOIN:
        /// SQLite needs the inner join in parentheses.</summary>
        void NestedJoins()
        {
            var stacks = new Dictionary<int, Stack<int[]>>();
            var wraps = new List<(int, string)>();
            int depth = 0;
            for (int i = 0; i < t.Count; i++)
            {
                if (t[i].K == K.LP) { depth++; continue; }
                if (t[i].K == K.RP) { stacks.Remove(depth); depth--; continue; }
                if (!stacks.TryGetValue(depth, out var st)) stacks[depth] = st = new Stack<int[]>();
                if (t[i].Is("FROM") || t[i].Is("WHERE")) st.Clear();
                if (t[i].Is("JOIN"))
                {
                    if (st.Count > 0) st.Peek()[1]++;
                    st.Push(new[] { i + 1, 0 });
                }
                if (t[i].Is("ON") && st.Count > 0)
                {
                    var f = st.Pop();
                    if (f[1] > 0) { wraps.Add((f[0], "(")); wraps.Add((i, ")")); }
                }
            }
            foreach (var (at, tok) in wraps.OrderByDescending(w => w.Item1))
                t.Insert(at, new Tok(tok == "(" ? K.LP : K.RP, tok));
        }

        /// <summary>ORDER BY name binds first to the select list's column of that name, as in SQL Server.</summary>
        void OrderByOutputNames()
        {
            if (!t[0].Is("SELECT")) return;
            var cols = new Dictionary<string, (string, string)>(StringComparer.OrdinalIgnoreCase);
            var aliases = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            int depth = 0, start = 1, order = -1;
            bool inList = true;
            for (int i = 1; i <= t.Count; i++)
            {
                var k = At(i);
                if (k != null && k.K == K.LP) { depth++; continue; }
                if (k != null && k.K == K.RP) { depth--; continue; }
                if (depth != 0) continue;
                if (k != null && k.Is("ORDER") && At(i + 1)?.Is("BY") == true) order = i + 2;
                if (!inList) continue;
                if (k != null && k.K != K.Comma && !k.Is("FROM")) continue;
                var part = Range(start, i - 1);
                if (part.Count == 3 && part[0].IsName && part[1].K == K.Dot && part[2].IsName) cols[part[2].T] = (part[0].T, part[2].T);
                else if (part.Count > 1 && part[part.Count - 1].IsName) aliases.Add(part[part.Count - 1].T);
                start = i + 1;
                if (k == null || k.Is("FROM")) inList = false;
            }
            if (order < 0) return;
            depth = 0;
            for (int i = order; i < t.Count; i++)
            {
                if (t[i].K == K.LP) depth++;
                if (t[i].K == K.RP && --depth < 0) break;
                if (depth != 0) continue;
                bool itemStart = i == order || t[i - 1].K == K.Comma;
                var next = At(i + 1);
                bool alone = next == null || next.K == K.Comma || next.K == K.RP || next.Is("ASC") || next.Is("DESC");
                if (itemStart && t[i].IsName && alone && !aliases.Contains(t[i].T) && cols.TryGetValue(t[i].T, out var qn))
                {
                    t[i] = new Tok(K.Quoted, qn.Item2);
                    t.Insert(i, new Tok(K.Dot, "."));
                    t.Insert(i, new Tok(K.Quoted, qn.Item1));
                    i += 2;
                }
            }
        }

        void Top()
        {
            for (int i = 0; i < t.Count; i++)
            {
                if (!t[i].Is("SELECT")) continue;
                int j = i + 1;
                if (At(j)?.Is("DISTINCT") == true || At(j)?.Is("ALL") == true) j++;
                // Only a TOP that follows SELECT is rewritten, so INSERT, UPDATE or DELETE TOP
                // (n), which SQL Server accepts, keep their TOP as written.
                if (!(At(j)?.Is("TOP") == true)) continue;
                int st = j;
                List<Tok> n;
                if (At(j + 1)?.K == K.LP) { int e = Match(j + 1); n = Range(j + 2, e - 1); j = e + 1; }
                else { n = new List<Tok> { t[j + 1] }; j += 2; }
                if (At(j)?.Is("PERCENT") == true) j++;
                // PERCENT and WITH TIES are removed without effect, so TOP 10 PERCENT limits the
                // result to 10 rows rather than a tenth of them. Rows tied with the last one are
                // cut off too, whereas SQL Server would include them under WITH TIES.
                if (At(j)?.Is("WITH") == true && At(j + 1)?.Is("TIES") == true) j += 2;
                t.RemoveRange(st, j - st);
                // the end of this SELECT: the parenthesis that closes its level, or the end
                int depth = 0, end = t.Count;
                for (int q = st; q < t.Count; q++)
                {
                    if (t[q].K == K.LP) depth++;
                    if (t[q].K == K.RP && --depth < 0) { end = q; break; }
                    if (depth == 0 && (t[q].Is("UNION") || t[q].Is("EXCEPT") || t[q].Is("INTERSECT"))) { end = q; break; }
                }
                var lim = new List<Tok> { new Tok(K.Word, "LIMIT") };
                lim.AddRange(n);
                t.InsertRange(end, lim);
            }
        }

        void UpdateFrom()
        {
            // SET col = v: the column that SET names can't be qualified in SQLite
            int set = t.FindIndex(k => k.Is("SET"));
            if (set < 0) return;
            int depth = 0, from = -1, where = -1;
            for (int i = set; i < t.Count; i++)
            {
                if (t[i].K == K.LP) depth++;
                if (t[i].K == K.RP) depth--;
                if (depth != 0) continue;
                if (t[i].Is("FROM") && from < 0) from = i;
                if (t[i].Is("WHERE") && where < 0) where = i;
                if ((t[i].K == K.Comma || i == set) && At(i + 2)?.K == K.Dot && At(i + 4)?.T == "=" && (from < 0 || i < from))
                    t.RemoveRange(i + 1, 2);
            }
            if (from < 0) return;
            string target = t[1].T;
            string table = alias.TryGetValue(target, out var tb) ? tb : target;
            var sub = new List<Tok>();
            sub.AddRange(Tokenize("\"" + table + "\" SET"));
            sub.AddRange(Range(set + 1, from - 1));
            sub.AddRange(Tokenize("WHERE rowid IN (SELECT \"" + target + "\".rowid"));
            sub.AddRange(Range(from, t.Count - 1));
            sub.Add(new Tok(K.RP, ")"));
            t.RemoveRange(1, t.Count - 1);
            t.AddRange(sub);
        }
    }
}
