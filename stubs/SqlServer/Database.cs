// Part of the SQL Server stand-in (see Program.cs): one SQLite file per database name, the T-SQL
// functions and the case-insensitive collation that the translated statements use, and the typing
// of results (declared column types, else CAST/CONVERT hints, else the values themselves).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn
{
    class Database : IDisposable
    {
        public static string Folder = ".";
        public static List<string> Schemas = new List<string>();
        static readonly object CreateLock = new object();

        readonly SqliteConnection conn;
        Schema schema;
        long schemaVersion = -1;

        Database(string path)
        {
            conn = new SqliteConnection("Data Source=" + path + ";Pooling=False");
            conn.Open();
            Register(conn);
            Raw("PRAGMA busy_timeout = 15000");
            Raw("PRAGMA journal_mode = WAL");
        }

        public static Database Open(string name)
        {
            if (name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 || name.Contains(".."))
                throw new SqlError(4060, "Cannot open database \"" + name + "\" requested by the login. The login failed.");
            lock (CreateLock)
            {
                string path = Directory.GetFiles(Folder, "*.db")
                    .FirstOrDefault(f => Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase));
                // A name matching one of the .db files, in any letter case, opens that file. An
                // unknown name is created here by running every script in Schemas, split at lines
                // holding only GO. SQL Server instead refuses the login with error 4060 for a
                // database it does not have.
                if (path != null) return new Database(path);
                path = Path.Combine(Folder, name + ".db");
                var db = new Database(path);
                try
                {
                    foreach (var script in Schemas)
                        foreach (var part in Regex.Split(script, @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
                            db.Execute(part, new Dictionary<string, object>(), r => { });
                }
                catch
                {
                    db.Dispose();
                    SqliteConnection.ClearAllPools();
                    foreach (var f in new[] { path, path + "-wal", path + "-shm" }) File.Delete(f);
                    throw;
                }
                return db;
            }
        }

        public void Dispose() => conn.Dispose();

        void Raw(string sql)
        {
            using (var c = conn.CreateCommand()) { c.CommandText = sql; c.ExecuteNonQuery(); }
        }

        Schema CurrentSchema()
        {
            long v;
            using (var c = conn.CreateCommand()) { c.CommandText = "PRAGMA schema_version"; v = (long)c.ExecuteScalar(); }
            if (v != schemaVersion) { schema = Schema.Load(conn); schemaVersion = v; }
            return schema;
        }

        /// <summary>Runs each statement of a T-SQL batch; each outcome goes to onResult.</summary>
        public void Execute(string sql, Dictionary<string, object> pars, Action<StmtResult> onResult)
        {
            foreach (var stmt in Translator.Split(sql))
            {
                var plan = new Translator(CurrentSchema(), pars).Translate(stmt);
                if (plan.NoOp) { onResult(new StmtResult()); continue; }
                onResult(Run(plan, pars));
            }
        }

        SqlError Fail()
        {
            string msg = raw.sqlite3_errmsg(conn.Handle).utf8_to_string();
            var m = Regex.Match(msg, @"no such table: (?:main\.)?(.+)");
            if (m.Success) return new SqlError(208, "Invalid object name '" + m.Groups[1].Value + "'.");
            m = Regex.Match(msg, @"no such column: (.+)");
            if (m.Success) return new SqlError(207, "Invalid column name '" + m.Groups[1].Value + "'.");
            m = Regex.Match(msg, @"near ""(.*)"": syntax error");
            if (m.Success) return new SqlError(102, "Incorrect syntax near '" + m.Groups[1].Value + "'.");
            if (msg.Contains("UNIQUE constraint")) return new SqlError(2627, "Violation of PRIMARY KEY or UNIQUE constraint: " + msg);
            if (msg.Contains("NOT NULL constraint")) return new SqlError(515, "Cannot insert the value NULL into column: " + msg);
            return new SqlError(50000, msg);
        }

        StmtResult Run(Plan plan, Dictionary<string, object> pars)
        {
            var db = conn.Handle;
            if (raw.sqlite3_prepare_v2(db, plan.Sql, out sqlite3_stmt st) != raw.SQLITE_OK) throw Fail();
            using (st)
            {
                int np = raw.sqlite3_bind_parameter_count(st);
                for (int i = 1; i <= np; i++)
                {
                    string name = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
                    string key = name.TrimStart('@', ':', '$');
                    if (!pars.TryGetValue(key, out object v))
                        throw new SqlError(137, "Must declare the scalar variable \"" + name + "\".");
                    plan.ParamTypes.TryGetValue(key, out var target);
                    Bind(st, i, Values.ToParameter(v, plan.ParamTypes.ContainsKey(key) ? target.Item1 : (ColType?)null));
                }
                int cols = raw.sqlite3_column_count(st);
                if (cols == 0)
                {
                    int rc = raw.sqlite3_step(st);
                    if (rc != raw.SQLITE_DONE && rc != raw.SQLITE_ROW) throw Fail();
                    bool counted = plan.CurCmd != 0;
                    return new StmtResult { HasCount = counted, Count = counted ? raw.sqlite3_changes(db) : 0, CurCmd = plan.CurCmd };
                }
                var rs = new ResultSet();
                var decl = new string[cols];
                for (int c = 0; c < cols; c++)
                {
                    rs.Names.Add(raw.sqlite3_column_name(st, c).utf8_to_string() ?? "");
                    decl[c] = raw.sqlite3_column_decltype(st, c).utf8_to_string();
                }
                while (true)
                {
                    int rc = raw.sqlite3_step(st);
                    if (rc == raw.SQLITE_DONE) break;
                    if (rc != raw.SQLITE_ROW) throw Fail();
                    var row = new object[cols];
                    for (int c = 0; c < cols; c++)
                    {
                        switch (raw.sqlite3_column_type(st, c))
                        {
                            case raw.SQLITE_INTEGER: row[c] = raw.sqlite3_column_int64(st, c); break;
                            case raw.SQLITE_FLOAT: row[c] = raw.sqlite3_column_double(st, c); break;
                            case raw.SQLITE_TEXT: row[c] = raw.sqlite3_column_text(st, c).utf8_to_string(); break;
                            case raw.SQLITE_BLOB: row[c] = raw.sqlite3_column_blob(st, c).ToArray(); break;
                        }
                    }
                    rs.Rows.Add(row);
                }
                for (int c = 0; c < cols; c++)
                {
                    var type = Schema.TypeOf(decl[c]);
                    if (!type.HasValue && plan.Hints.TryGetValue(c, out var hint)) type = hint;
                    if (!type.HasValue && rs.Rows.All(r => r[c] == null) && plan.Guess.TryGetValue(c, out var guess)) type = guess;
                    var ct = type ?? Values.Infer(rs.Rows.Select(r => r[c]));
                    if (!type.HasValue && (ct.Item1 == ColType.Int || ct.Item1 == ColType.Float) && plan.NumHints.TryGetValue(c, out var num)) ct = num;
                    if (plan.Unnamed.Contains(c)) rs.Names[c] = "";
                    // Integer values beyond the int range turn the column into bigint here. SQL
                    // Server raises an arithmetic overflow error when an int expression leaves
                    // that range.
                    if (ct.Item1 == ColType.Int && rs.Rows.Any(r => r[c] is long l && (l > int.MaxValue || l < int.MinValue)))
                        ct = (ColType.BigInt, 0);
                    rs.Types.Add(ct.Item1);
                    rs.Scales.Add(ct.Item2);
                    foreach (var r in rs.Rows) r[c] = Values.FromStorage(r[c], ct.Item1, ct.Item2);
                }
                return new StmtResult { Rows = rs };
            }
        }

        static void Bind(sqlite3_stmt st, int i, object v)
        {
            switch (v)
            {
                case null: raw.sqlite3_bind_null(st, i); break;
                case long l: raw.sqlite3_bind_int64(st, i, l); break;
                case double d: raw.sqlite3_bind_double(st, i, d); break;
                case byte[] b: raw.sqlite3_bind_blob(st, i, b); break;
                default: raw.sqlite3_bind_text(st, i, Convert.ToString(v, CultureInfo.InvariantCulture)); break;
            }
        }

        // ---------------------------------------------------------------- T-SQL functions
        static readonly CompareInfo Italian = new CultureInfo("it-IT").CompareInfo;
        static readonly Dictionary<string, Regex> LikeCache = new Dictionary<string, Regex>();

        static object Null(object v) => v is DBNull ? null : v;

        static void Register(SqliteConnection c)
        {
            c.CreateCollation("CI", (a, b) => Italian.Compare(a.TrimEnd(' '), b.TrimEnd(' '), CompareOptions.IgnoreCase));
            c.CreateFunction("like", (object p, object v) => Like(p, v, null), true);
            c.CreateFunction("like", (object p, object v, object e) => Like(p, v, Null(e) as string), true);
            c.CreateFunction("len", (object v) => Null(v) == null ? null : (object)(long)Values.Text(v).TrimEnd(' ').Length, true);
            c.CreateFunction("getdate", () => Values.ToCanonical(DateTime.Now), false);
            c.CreateFunction("year", (object v) => Part("year", v), true);
            c.CreateFunction("month", (object v) => Part("month", v), true);
            c.CreateFunction("day", (object v) => Part("day", v), true);
            c.CreateFunction("datepart", (string p, object v) => Part(p, v), true);
            c.CreateFunction("dateadd", (string p, object n, object v) => DateAdd(p, n, v), true);
            c.CreateFunction("datediff", (string p, object a, object b) => DateDiff(p, a, b), true);
            c.CreateFunction("tsql_cast", (object v, string type) => Values.Cast(Null(v), type, null), true);
            c.CreateFunction("tsql_cast", (object v, string type, object style) => Values.Cast(Null(v), type, Null(style)), true);
            // A negative length gives an empty string here for LEFT and, below, for RIGHT. SQL
            // Server raises an invalid length error for both.
            c.CreateFunction("tsql_left", (object v, object n) => Null(v) == null ? null : Sub(Values.Text(v), 0, Convert.ToInt32(n)), true);
            c.CreateFunction("tsql_right", (object v, object n) =>
            {
                if (Null(v) == null) return null;
                string s = Values.Text(v);
                int k = Math.Min(s.Length, Math.Max(0, Convert.ToInt32(n)));
                return s.Substring(s.Length - k);
            }, true);
            c.CreateFunction("tsql_charindex", (object f, object v) => CharIndex(f, v, 1), true);
            c.CreateFunction("tsql_charindex", (object f, object v, object s) => CharIndex(f, v, Convert.ToInt32(s)), true);
            c.CreateFunction("isnumeric", (object v) => Null(v) is string s ? (decimal.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, out _) ? 1L : 0L) : Null(v) == null ? 0L : 1L, true);
            // CEILING and FLOOR always return a float here. SQL Server returns the type of the
            // argument, so an int or decimal stays an int or decimal.
            c.CreateFunction("ceiling", (object v) => Null(v) == null ? null : (object)Math.Ceiling(Convert.ToDouble(v, CultureInfo.InvariantCulture)), true);
            c.CreateFunction("floor", (object v) => Null(v) == null ? null : (object)Math.Floor(Convert.ToDouble(v, CultureInfo.InvariantCulture)), true);
            c.CreateFunction("newid", () => Guid.NewGuid().ToString().ToUpperInvariant(), false);
            // A negative count makes SPACE and REPLICATE throw here, while SQL Server returns NULL
            // for both.
            c.CreateFunction("space", (object n) => new string(' ', Convert.ToInt32(n)), true);
            c.CreateFunction("replicate", (object v, object n) => Null(v) == null ? null : string.Concat(Enumerable.Repeat(Values.Text(v), Convert.ToInt32(n))), true);
        }

        static string Sub(string s, int st, int n) => st >= s.Length ? "" : s.Substring(st, Math.Min(Math.Max(0, n), s.Length - st));

        static object CharIndex(object f, object v, int start)
        {
            if (Null(f) == null || Null(v) == null) return null;
            string s = Values.Text(v);
            int from = Math.Max(0, start - 1);
            if (from > s.Length) return 0L;
            return (long)Italian.IndexOf(s, Values.Text(f), from, CompareOptions.IgnoreCase) + 1;
        }

        static object Like(object p, object v, string escape)
        {
            if (Null(p) == null || Null(v) == null) return null;
            string pattern = Values.Text(p);
            string key = pattern + "\u0001" + escape;
            Regex re;
            lock (LikeCache)
            {
                if (!LikeCache.TryGetValue(key, out re))
                {
                    var sb = new StringBuilder("^");
                    for (int i = 0; i < pattern.Length; i++)
                    {
                        char ch = pattern[i];
                        if (escape != null && escape.Length > 0 && ch == escape[0] && i + 1 < pattern.Length) { sb.Append(Regex.Escape(pattern[++i].ToString())); continue; }
                        if (ch == '%') sb.Append(".*");
                        else if (ch == '_') sb.Append('.');
                        else if (ch == '[')
                        {
                            int e = pattern.IndexOf(']', i + 1);
                            if (e < 0) { sb.Append("\\["); continue; }
                            string set = pattern.Substring(i + 1, e - i - 1);
                            bool neg = set.StartsWith("^");
                            if (neg) set = set.Substring(1);
                            sb.Append(neg ? "[^" : "[").Append(set.Replace("\\", "\\\\")).Append(']');
                            i = e;
                        }
                        else sb.Append(Regex.Escape(ch.ToString()));
                    }
                    sb.Append(" *$");
                    re = new Regex(sb.ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
                    LikeCache[key] = re;
                }
            }
            return re.IsMatch(Values.Text(v)) ? 1L : 0L;
        }

        static object Part(string p, object v)
        {
            var d = Values.AsDate(Null(v));
            if (!d.HasValue) return null;
            var x = d.Value;
            switch (p.ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": return (long)x.Year;
                case "quarter": case "qq": case "q": return (long)((x.Month - 1) / 3 + 1);
                case "month": case "mm": case "m": return (long)x.Month;
                case "dayofyear": case "dy": case "y": return (long)x.DayOfYear;
                case "day": case "dd": case "d": return (long)x.Day;
                // Week and weekday always take Sunday as the first day. That matches SQL Server
                // only under SET DATEFIRST 7, the us_english default, since SQL Server follows the
                // session setting.
                case "week": case "wk": case "ww": return (long)((x.DayOfYear + (int)new DateTime(x.Year, 1, 1).DayOfWeek - 1) / 7 + 1);
                case "weekday": case "dw": case "w": return (long)((int)x.DayOfWeek + 1);
                case "hour": case "hh": return (long)x.Hour;
                case "minute": case "mi": case "n": return (long)x.Minute;
                case "second": case "ss": case "s": return (long)x.Second;
                case "millisecond": case "ms": return (long)x.Millisecond;
            }
            // iso_week, microsecond, nanosecond and tzoffset, which SQL Server accepts, end in
            // this error here.
            throw new SqlError(155, "'" + p + "' is not a recognized datepart option.");
        }

        static object DateAdd(string p, object n, object v)
        {
            var d = Values.AsDate(Null(v));
            if (!d.HasValue || Null(n) == null) return null;
            int k = Convert.ToInt32(n, CultureInfo.InvariantCulture);
            var x = d.Value;
            switch (p.ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": x = x.AddYears(k); break;
                case "quarter": case "qq": case "q": x = x.AddMonths(3 * k); break;
                case "month": case "mm": case "m": x = x.AddMonths(k); break;
                case "week": case "wk": case "ww": x = x.AddDays(7 * k); break;
                case "hour": case "hh": x = x.AddHours(k); break;
                case "minute": case "mi": case "n": x = x.AddMinutes(k); break;
                case "second": case "ss": case "s": x = x.AddSeconds(k); break;
                case "millisecond": case "ms": x = x.AddMilliseconds(k); break;
                // Any other datepart adds days. That is right for day, dayofyear and weekday, but
                // an unknown name, which SQL Server rejects with error 155, also adds days here.
                default: x = x.AddDays(k); break;
            }
            return Values.ToCanonical(x);
        }

        static object DateDiff(string p, object a, object b)
        {
            var x = Values.AsDate(Null(a));
            var y = Values.AsDate(Null(b));
            if (!x.HasValue || !y.HasValue) return null;
            DateTime f = x.Value, g = y.Value;
            switch (p.ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": return (long)(g.Year - f.Year);
                case "quarter": case "qq": case "q": return (long)((g.Year - f.Year) * 4 + (g.Month - 1) / 3 - (f.Month - 1) / 3);
                case "month": case "mm": case "m": return (long)((g.Year - f.Year) * 12 + g.Month - f.Month);
                case "week": case "wk": case "ww": return (long)Math.Floor(((g.Date - f.Date).Days + (int)f.DayOfWeek) / 7.0);
                case "hour": case "hh": return (long)Math.Floor((Trunc(g, TimeSpan.TicksPerHour) - Trunc(f, TimeSpan.TicksPerHour)).TotalHours);
                case "minute": case "mi": case "n": return (long)Math.Floor((Trunc(g, TimeSpan.TicksPerMinute) - Trunc(f, TimeSpan.TicksPerMinute)).TotalMinutes);
                case "second": case "ss": case "s": return (long)Math.Floor((Trunc(g, TimeSpan.TicksPerSecond) - Trunc(f, TimeSpan.TicksPerSecond)).TotalSeconds);
                case "millisecond": case "ms": return (long)(g - f).TotalMilliseconds;
                // As in DATEADD, an unknown datepart counts days here instead of failing as it
                // does in SQL Server.
                default: return (long)(g.Date - f.Date).Days;
            }
        }

        static DateTime Trunc(DateTime d, long unit) => new DateTime(d.Ticks - d.Ticks % unit);
    }

    /// <summary>The tables and declared column types of one database, read from SQLite.</summary>
    class Schema
    {
        readonly Dictionary<string, List<(string Name, string Decl, bool Identity)>> tables =
            new Dictionary<string, List<(string, string, bool)>>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, string> any = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        public static Schema Load(SqliteConnection c)
        {
            var s = new Schema();
            var names = new List<(string, string)>();
            using (var cmd = c.CreateCommand())
            {
                cmd.CommandText = "SELECT name, sql FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'";
                using (var r = cmd.ExecuteReader()) while (r.Read()) names.Add((r.GetString(0), r.IsDBNull(1) ? "" : r.GetString(1)));
            }
            foreach (var (name, sql) in names)
            {
                bool auto = sql.IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) >= 0;
                var cols = new List<(string, string, bool)>();
                using (var cmd = c.CreateCommand())
                {
                    cmd.CommandText = "PRAGMA table_info(\"" + name.Replace("\"", "\"\"") + "\")";
                    using (var r = cmd.ExecuteReader())
                        while (r.Read())
                        {
                            string col = r.GetString(1), decl = r.GetString(2);
                            cols.Add((col, decl, auto && r.GetInt64(5) == 1));
                            if (!s.any.ContainsKey(col)) s.any[col] = decl;
                        }
                }
                s.tables[name] = cols;
            }
            return s;
        }

        public (ColType, int)? Column(string table, string col)
        {
            if (table == null || !tables.TryGetValue(table, out var cols)) return null;
            foreach (var c in cols) if (c.Name.Equals(col, StringComparison.OrdinalIgnoreCase)) return TypeOf(c.Decl);
            return null;
        }

        public (ColType, int)? AnyColumn(string col) => any.TryGetValue(col, out var d) ? TypeOf(d) : null;

        public IEnumerable<string> Columns(string table) =>
            table != null && tables.TryGetValue(table, out var cols) ? cols.Select(c => c.Name) : Enumerable.Empty<string>();

        public bool IsIdentity(string table, string col) =>
            tables.TryGetValue(table, out var cols) && cols.Any(c => c.Identity && c.Name.Equals(col, StringComparison.OrdinalIgnoreCase));

        /// <summary>The TDS type for a declared SQL Server type name (with its scale for decimals).</summary>
        public static (ColType, int)? TypeOf(string decl)
        {
            if (string.IsNullOrEmpty(decl)) return null;
            string d = decl.ToUpperInvariant().Trim();
            int scale = 0;
            var m = Regex.Match(d, @"\(\s*\d+\s*,\s*(\d+)\s*\)");
            if (m.Success) scale = int.Parse(m.Groups[1].Value);
            string baseName = Regex.Replace(d, @"\(.*$", "").Trim();
            // Several SQL Server types come back under another type here. SMALLINT and TINYINT
            // become int; DATE, TIME, SMALLDATETIME and DATETIME2 become datetime; MONEY and
            // SMALLMONEY become a decimal of scale 4; UNIQUEIDENTIFIER and XML become nvarchar.
            // SQL Server reports each of these under its own type.
            switch (baseName)
            {
                case "BIGINT": return (ColType.BigInt, 0);
                case "INT": case "INTEGER": case "SMALLINT": case "TINYINT": return (ColType.Int, 0);
                case "BIT": case "BOOLEAN": return (ColType.Bit, 0);
                case "DECIMAL": case "NUMERIC": return (ColType.Decimal, scale);
                case "MONEY": case "SMALLMONEY": return (ColType.Decimal, 4);
                case "FLOAT": case "REAL": case "DOUBLE": return (ColType.Float, 0);
                case "DATETIME": case "DATE": case "SMALLDATETIME": case "DATETIME2": case "TIME": return (ColType.DateTime, 0);
                case "VARBINARY": case "BINARY": case "IMAGE": case "BLOB": return (ColType.VarBinary, 0);
                case "NVARCHAR": case "VARCHAR": case "NCHAR": case "CHAR": case "NTEXT": case "TEXT": case "XML":
                case "UNIQUEIDENTIFIER": case "SYSNAME":
                    return (ColType.NVarChar, 0);
            }
            return null;
        }
    }
}
