// Part of the SQL Server stand-in (see Program.cs): one SQLite file per database name, and the execution of
// each T-SQL statement on it, with SQL Server's errors where SQLite's words differ.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

sealed class Outcome
{
    public List<string> Names;          // null: no result set
    public List<string> DeclTypes;
    public List<object[]> Rows;
    public long Count = -1;             // -1: no row count (DDL)
    public string NewDatabase;          // set by USE
}

/// <summary>What a connection keeps between batches: its database.</summary>
sealed class SessionState { public string Db = "master"; }

sealed class Engine
{
    readonly string dir;
    readonly Dictionary<string, SqliteConnection> open = new(StringComparer.OrdinalIgnoreCase);
    public readonly object Lock = new();

    public Engine(string dataDir) { dir = dataDir; Directory.CreateDirectory(dir); }

    string PathOf(string db) => Path.Combine(dir, db.ToUpperInvariant() + ".sqlite");
    public bool Exists(string db) => string.Equals(db, "master", StringComparison.OrdinalIgnoreCase) || File.Exists(PathOf(db));
    public bool Empty => !Directory.EnumerateFiles(dir, "*.sqlite").Any();

    public SqliteConnection Db(string name)
    {
        if (open.TryGetValue(name, out var c)) return c;
        if (!Exists(name)) throw new SqlError(911, "Database '" + name + "' does not exist. Make sure that the name is entered correctly.");
        c = new SqliteConnection("Data Source=" + PathOf(name));
        c.Open();
        Setup(c, name);
        open[name] = c;
        return c;
    }

    // ---------- SQL Server's text rules on SQLite ----------
    /// <summary>SQL Server's case-insensitive, accent-sensitive comparison, trailing blanks ignored. The four Turkish i
    /// letters (i, ı, I, İ) compare equal, so 'şirket' finds 'ŞİRKET' and 'musteri' finds the table MUSTERI.</summary>
    public static string Fold(string s)
    {
        var sb = new StringBuilder(s.Length);
        // SQL Server's Turkish collations keep dotted i and İ apart from dotless ı and I, so 'i' =
        // 'I' is false there; here all four fold to I, and other letters follow invariant
        // upper-casing rather than a collation's rules.
        foreach (char ch in s.TrimEnd(' '))
            sb.Append(ch is 'i' or 'ı' or 'İ' ? 'I' : char.ToUpperInvariant(ch));
        return sb.ToString();
    }

    static readonly Dictionary<string, Regex> likeCache = new();
    public static bool Like(string pattern, string value, string escape)
    {
        string key = pattern + "\u0001" + escape;
        Regex re;
        lock (likeCache)
        {
            if (!likeCache.TryGetValue(key, out re))
            {
                var sb = new StringBuilder("^");
                string p = Fold(pattern);
                char? esc = string.IsNullOrEmpty(escape) ? null : Fold(escape)[0];
                for (int i = 0; i < p.Length; i++)
                {
                    char ch = p[i];
                    if (esc == ch && i + 1 < p.Length) { sb.Append(Regex.Escape(p[++i].ToString())); continue; }
                    if (ch == '%') sb.Append(".*");
                    else if (ch == '_') sb.Append('.');
                    else if (ch == '[' && p.IndexOf(']', i + 1) > i + 1)
                    {
                        int e = p.IndexOf(']', i + 1);
                        string set = p.Substring(i + 1, e - i - 1);
                        bool neg = set.StartsWith('^');
                        if (neg) set = set.Substring(1);
                        sb.Append('[').Append(neg ? "^" : "").Append(set.Replace("\\", "\\\\").Replace("[", "\\[")).Append(']');
                        i = e;
                    }
                    else sb.Append(Regex.Escape(ch.ToString()));
                }
                re = new Regex(sb.Append('$').ToString(), RegexOptions.Singleline | RegexOptions.CultureInvariant);
                likeCache[key] = re;
            }
        }
        return re.IsMatch(Fold(value));
    }

    /// <summary>T-SQL +: strings concatenate; a string meeting a number is converted to that number or fails.</summary>
    public static object Add(object a, object b)
    {
        if (a == null || a is DBNull || b == null || b is DBNull) return null;
        if (a is string sa && b is string sb) return sa + sb;
        if (a is byte[] ba && b is byte[] bb) return ba.Concat(bb).ToArray();
        a = Numeric(a, b); b = Numeric(b, a);
        // Integers are added as 64-bit longs, so 2147483647 + 1 gives 2147483648 here, where SQL
        // Server's int addition raises error 8115; here the error comes only past the long range.
        // Numeric likewise parses a string meeting a number as a long, not an int.
        if (a is long la && b is long lb)
        {
            try { return checked(la + lb); }
            catch (OverflowException) { throw new InvalidOperationException("#8115#Arithmetic overflow error converting expression to data type int."); }
        }
        return Convert.ToDouble(a, CultureInfo.InvariantCulture) + Convert.ToDouble(b, CultureInfo.InvariantCulture);
    }

    static object Numeric(object v, object other)
    {
        if (v is not string s) return v;
        if (other is long)
        {
            if (long.TryParse(s.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out long l)) return l;
            throw new InvalidOperationException("#245#Conversion failed when converting the nvarchar value '" + s + "' to data type int.");
        }
        if (double.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out double d)) return d;
        throw new InvalidOperationException("#8114#Error converting data type nvarchar to float.");
    }

    void Setup(SqliteConnection c, string db)
    {
        SQLitePCL.raw.sqlite3_db_config(c.Handle, 1013, 0, out int _);   // "x" is a name, never a string (SQLITE_DBCONFIG_DQS_DML)
        SQLitePCL.raw.sqlite3_db_config(c.Handle, 1014, 0, out int _);   // SQLITE_DBCONFIG_DQS_DDL
        c.CreateCollation("TR_CI", (x, y) => string.CompareOrdinal(Fold(x), Fold(y)));
        c.CreateFunction("like", (string p, string v) => p == null || v == null ? (bool?)null : Like(p, v, null));
        c.CreateFunction("like", (string p, string v, string e) => p == null || v == null ? (bool?)null : Like(p, v, e));
        c.CreateFunction("tsql_add", (object x, object y) => Add(x, y));
        // GETDATE yields local time as text in the form yyyy-MM-dd HH:mm:ss.fff rather than a
        // datetime value as in SQL Server, so comparisons with it are comparisons of text.
        c.CreateFunction("getdate", () => DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture), false);
        string d = db.Replace("'", "''");
        const string hide = " substr({0}name,1,7) <> 'sqlite_' AND substr({0}name,1,2) <> '__'";
        Run(c, "CREATE TABLE IF NOT EXISTS __constraints (TABLE_NAME TEXT, CONSTRAINT_NAME TEXT, CONSTRAINT_TYPE TEXT, COLUMN_NAME TEXT, ORDINAL INTEGER)");
        Run(c, "CREATE TABLE IF NOT EXISTS __routines (NAME TEXT, PARAMS TEXT, BODY TEXT)");
        // Every object is reported in schema dbo, with the session's database name as catalog,
        // whereas SQL Server reports each object's own schema.
        Run(c, $@"CREATE TEMP VIEW INFORMATION_SCHEMA_TABLES AS SELECT '{d}' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA,
            name COLLATE TR_CI AS TABLE_NAME, CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE
            FROM main.sqlite_master WHERE type IN ('table','view') AND" + string.Format(hide, ""));
        Run(c, $@"CREATE TEMP VIEW INFORMATION_SCHEMA_COLUMNS AS SELECT '{d}' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA,
            m.name COLLATE TR_CI AS TABLE_NAME, p.name COLLATE TR_CI AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION,
            p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.""notnull"" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE,
            lower(CASE WHEN instr(p.type,'(') > 0 THEN substr(p.type,1,instr(p.type,'(')-1) ELSE p.type END) AS DATA_TYPE,
            CASE WHEN instr(p.type,'(') > 0 AND instr(upper(p.type),'CHAR') > 0
                 THEN CASE WHEN instr(upper(p.type),'MAX') > 0 THEN -1 ELSE CAST(substr(p.type, instr(p.type,'(')+1) AS INTEGER) END END AS CHARACTER_MAXIMUM_LENGTH
            FROM main.sqlite_master m JOIN pragma_table_info(m.name, 'main') p WHERE m.type IN ('table','view') AND" + string.Format(hide, "m."));
        // ROUTINE_TYPE is always FUNCTION, since __routines holds only scalar functions, while SQL
        // Server lists procedures here too.
        Run(c, $@"CREATE TEMP VIEW INFORMATION_SCHEMA_ROUTINES AS SELECT '{d}' AS SPECIFIC_CATALOG, 'dbo' AS SPECIFIC_SCHEMA,
            NAME COLLATE TR_CI AS SPECIFIC_NAME, '{d}' AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, NAME COLLATE TR_CI AS ROUTINE_NAME,
            'FUNCTION' AS ROUTINE_TYPE FROM main.__routines");
        Run(c, $@"CREATE TEMP VIEW INFORMATION_SCHEMA_TABLE_CONSTRAINTS AS SELECT DISTINCT '{d}' AS CONSTRAINT_CATALOG, 'dbo' AS CONSTRAINT_SCHEMA,
            CONSTRAINT_NAME COLLATE TR_CI AS CONSTRAINT_NAME, '{d}' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, TABLE_NAME COLLATE TR_CI AS TABLE_NAME,
            CONSTRAINT_TYPE, 'NO' AS IS_DEFERRABLE, 'NO' AS INITIALLY_DEFERRED FROM main.__constraints");
        Run(c, $@"CREATE TEMP VIEW INFORMATION_SCHEMA_CONSTRAINT_COLUMN_USAGE AS SELECT '{d}' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA,
            TABLE_NAME COLLATE TR_CI AS TABLE_NAME, COLUMN_NAME COLLATE TR_CI AS COLUMN_NAME, '{d}' AS CONSTRAINT_CATALOG, 'dbo' AS CONSTRAINT_SCHEMA,
            CONSTRAINT_NAME COLLATE TR_CI AS CONSTRAINT_NAME FROM main.__constraints");
        // Tables and triggers take their sqlite_master rowid as id, and every routine and primary
        // key gets id 0, unlike SQL Server, where each object has its own object id.
        Run(c, @"CREATE TEMP VIEW sysobjects AS SELECT name COLLATE TR_CI AS name, rowid AS id,
            CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' ELSE 'TR' END AS xtype, CASE type WHEN 'table' THEN 'U' WHEN 'view' THEN 'V' ELSE 'TR' END AS type
            FROM main.sqlite_master WHERE type IN ('table','view','trigger') AND" + string.Format(hide, "") + @"
            UNION ALL SELECT NAME, 0, 'FN', 'FN' FROM main.__routines
            UNION ALL SELECT DISTINCT CONSTRAINT_NAME, 0, 'PK', 'PK' FROM main.__constraints WHERE CONSTRAINT_TYPE = 'PRIMARY KEY'");
    }

    static void Run(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand();
        cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        cmd.ExecuteNonQuery();
    }

    static object Scalar(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand();
        cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        return cmd.ExecuteScalar();
    }

    // ---------- batches ----------
    /// <summary>Runs a batch for a session whose database is <paramref name="db"/>; stops at the first error.</summary>
    public void Execute(string sql, Dictionary<string, object> pars, SessionState st, Action<Outcome> emit)
    {
        // One lock serves every session, so batches from different connections run one after
        // another here, while SQL Server runs them concurrently.
        lock (Lock)
        {
            foreach (var stmt in Translator.Split(Translator.Tokenize(sql)))
            {
                var o = Statement(stmt, pars ?? new(), st);
                if (o != null) emit(o);
            }
        }
    }

    Outcome Statement(List<Tok> s, Dictionary<string, object> pars, SessionState st)
    {
        string first = s[0].Up, second = s.Count > 1 ? s[1].Up : null;
        switch (first)
        {
            case "USE":
                if (s.Count < 2 || !s[1].IsName) throw new SqlError(102, "Incorrect syntax near 'USE'.");
                Db(s[1].Text);
                st.Db = s[1].Text;
                return new Outcome { NewDatabase = st.Db };
            case "SET":
                return null;   // session options (NOCOUNT, DATEFORMAT...) have no SQLite counterpart
            case "CREATE" when second == "DATABASE":
                if (Exists(s[2].Text)) throw new SqlError(1801, "Database '" + s[2].Text + "' already exists. Choose a different database name.");
                File.WriteAllBytes(PathOf(s[2].Text), Array.Empty<byte>());
                return null;
        }
        var c = Db(st.Db);
        try
        {
            switch (first)
            {
                case "CREATE" when second == "TABLE": CreateTable(c, s); return null;
                case "CREATE" when second == "FUNCTION": CreateFunction(c, s); return null;
                case "ALTER" when second == "TABLE": AlterTable(c, s); return null;
                case "DROP" when second == "FUNCTION":
                    int k = 2; string fn = Translator.TableName(s, ref k);
                    Run(c, "DELETE FROM __routines WHERE NAME = @n COLLATE TR_CI", ("@n", fn));
                    return null;
            }
            Reject(s);
            var t = Translator.Rewrite(s.Where(x => !(x.Is("CLUSTERED") || x.Is("NONCLUSTERED"))).ToList(), n => FindRoutine(c, n));
            var o = Query(c, Translator.Emit(t), t, pars, first);
            if (first == "DROP" && second == "TABLE")
            {
                int k = 2; if (s[k].Is("IF")) k += 2;
                Run(c, "DELETE FROM __constraints WHERE TABLE_NAME = @t COLLATE TR_CI", ("@t", Translator.TableName(s, ref k)));
            }
            return o;
        }
        catch (SqliteException e) { throw Map(e.Message); }
        catch (InvalidOperationException e) when (e.Message.StartsWith('#')) { throw Map(e.Message); }
    }

    /// <summary>SQLite words that T-SQL does not have are refused as SQL Server refuses them.</summary>
    static void Reject(List<Tok> toks)
    {
        foreach (var t in toks)
        {
            if (t.Kind == K.Group) Reject(t.Items);
            else if (t.Is("LIMIT") || t.Is("GLOB") || t.Is("REGEXP") || (t.Kind == K.Op && t.Text == "||"))
                throw new SqlError(102, "Incorrect syntax near '" + t.Text + "'.");
            else if (t.Is("IFNULL") || t.Is("TSQL_ADD") || t.Is("SUBSTR") || t.Is("INSTR"))
                throw new SqlError(195, "'" + t.Text + "' is not a recognized built-in function name.");
        }
    }

    static SqlError Map(string msg)
    {
        Match m;
        if ((m = Regex.Match(msg, @"#(\d+)#(.*?)(?:'\.)?$", RegexOptions.Singleline)).Success) return new SqlError(int.Parse(m.Groups[1].Value), m.Groups[2].Value);
        if ((m = Regex.Match(msg, @"no such table: (?:main\.)?([^\s']+)")).Success) return new SqlError(208, "Invalid object name '" + m.Groups[1].Value + "'.");
        if ((m = Regex.Match(msg, @"no such column: ([^\s']+)")).Success) return new SqlError(207, "Invalid column name '" + m.Groups[1].Value.Split('.').Last().Trim('"') + "'.");
        if ((m = Regex.Match(msg, @"table ""?(\S+?)""? already exists")).Success) return new SqlError(2714, "There is already an object named '" + m.Groups[1].Value + "' in the database.");
        if ((m = Regex.Match(msg, @"duplicate column name: ([^\s']+)")).Success) return new SqlError(2705, "Column names in each table must be unique. Column name '" + m.Groups[1].Value + "' is specified more than once.");
        if (msg.Contains("CHECK constraint failed") && msg.Contains("typeof")) return new SqlError(245, "Conversion failed when converting a character string to a number column.");
        if (msg.Contains("CHECK constraint failed")) return new SqlError(8152, "String or binary data would be truncated.");
        if ((m = Regex.Match(msg, @"UNIQUE constraint failed: ([^\s']+)")).Success) return new SqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" + m.Groups[1].Value + ").");
        if ((m = Regex.Match(msg, @"NOT NULL constraint failed: (\w+)\.(\w+)")).Success) return new SqlError(515, "Cannot insert the value NULL into column '" + m.Groups[2].Value + "', table '" + m.Groups[1].Value + "'; column does not allow nulls. INSERT fails.");
        if ((m = Regex.Match(msg, @"near ""([^""]*)"": syntax error")).Success) return new SqlError(102, "Incorrect syntax near '" + m.Groups[1].Value + "'.");
        if ((m = Regex.Match(msg, @"no such function: ([^\s']+)")).Success) return new SqlError(195, "'" + m.Groups[1].Value + "' is not a recognized built-in function name.");
        return new SqlError(50000, Regex.Replace(msg, @"^SQLite Error \d+: ", ""));
    }

    static void Params(List<Tok> toks, HashSet<string> found)
    {
        foreach (var t in toks)
            if (t.Kind == K.Group) Params(t.Items, found);
            else if (t.Kind == K.Param) found.Add(t.Text.ToLowerInvariant());
    }

    Outcome Query(SqliteConnection c, string sql, List<Tok> toks, Dictionary<string, object> pars, string first)
    {
        using var cmd = c.CreateCommand();
        cmd.CommandText = sql;
        var used = new HashSet<string>();
        Params(toks, used);
        foreach (var p in used)
        {
            var hit = pars.Keys.FirstOrDefault(k => string.Equals(k, p, StringComparison.OrdinalIgnoreCase));
            if (hit == null) throw new SqlError(137, "Must declare the scalar variable \"" + p + "\".");
            cmd.Parameters.AddWithValue(p, ToSqlite(pars[hit]));
        }
        using var r = cmd.ExecuteReader();
        var o = new Outcome();
        if (r.FieldCount > 0)
        {
            o.Names = new(); o.DeclTypes = new(); o.Rows = new();
            for (int i = 0; i < r.FieldCount; i++)
            {
                o.Names.Add(r.GetName(i));
                string decl; try { decl = r.GetDataTypeName(i); } catch { decl = null; }
                o.DeclTypes.Add(decl);
            }
            while (r.Read())
            {
                var row = new object[r.FieldCount];
                for (int i = 0; i < row.Length; i++) row[i] = r.IsDBNull(i) ? null : r.GetValue(i);
                o.Rows.Add(row);
            }
            o.Count = o.Rows.Count;
        }
        else if (first is "INSERT" or "UPDATE" or "DELETE") o.Count = r.RecordsAffected;
        return o;
    }

    static object ToSqlite(object v) => v switch
    {
        null => DBNull.Value,
        bool b => b ? 1L : 0L,
        decimal m => (double)m,
        float f => (double)f,
        DateTime d => d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture),
        Guid g => g.ToString().ToUpperInvariant(),
        _ => v,
    };

    // ---------- DDL ----------
    Routine FindRoutine(SqliteConnection c, string name)
    {
        using var cmd = c.CreateCommand();
        cmd.CommandText = "SELECT NAME, PARAMS, BODY FROM __routines WHERE NAME = @n COLLATE TR_CI";
        cmd.Parameters.AddWithValue("@n", name);
        using var r = cmd.ExecuteReader();
        if (!r.Read()) return null;
        var rt = new Routine { Name = r.GetString(0), Body = r.GetString(2) };
        rt.Params.AddRange(r.GetString(1).Split(',', StringSplitOptions.RemoveEmptyEntries));
        return rt;
    }

    void CreateFunction(SqliteConnection c, List<Tok> s)
    {
        int i = 2;
        string name = Translator.TableName(s, ref i);
        if (FindRoutine(c, name) != null) throw new SqlError(2714, "There is already an object named '" + name + "' in the database.");
        var ps = i < s.Count && s[i].Kind == K.Group ? Translator.CommaSplit(s[i].Items).Select(p => p[0].Text.ToLowerInvariant()).ToList() : new List<string>();
        int ret = s.FindIndex(t => t.Is("RETURN"));
        if (ret < 0) throw new SqlError(50000, "The stand-in takes scalar functions of the form ... AS BEGIN RETURN expression END.");
        var body = s.Skip(ret + 1).ToList();
        if (body.Count > 0 && body[^1].Is("END")) body.RemoveAt(body.Count - 1);
        Run(c, "INSERT INTO __routines (NAME, PARAMS, BODY) VALUES (@n, @p, @b)", ("@n", name), ("@p", string.Join(",", ps)), ("@b", Translator.Emit(body)));
    }

    void CreateTable(SqliteConnection c, List<Tok> s)
    {
        int i = 2;
        string table = Translator.TableName(s, ref i);
        if (i >= s.Count || s[i].Kind != K.Group) throw new SqlError(102, "Incorrect syntax near '" + table + "'.");
        var defs = new List<string>();
        var cons = new List<(string name, string type, List<string> cols)>();
        var identity = new List<string>();
        foreach (var def in Translator.CommaSplit(s[i].Items))
        {
            string cname = null; var rest = def;
            if (def[0].Is("CONSTRAINT")) { cname = def[1].Text; rest = def.Skip(2).ToList(); }
            if (rest[0].Is("PRIMARY") || rest[0].Is("UNIQUE"))
            {
                string type = rest[0].Is("PRIMARY") ? "PRIMARY KEY" : "UNIQUE";
                var g = rest.First(t => t.Kind == K.Group);
                // SQL Server names an unnamed key PK__ or UQ__ plus a shortened table name and a
                // generated hex suffix; here the name is only the prefix and the full table name.
                cons.Add((cname ?? (type == "UNIQUE" ? "UQ__" : "PK__") + table, type, Translator.KeyColumns(g)));
                continue;
            }
            if (rest[0].Is("FOREIGN") || rest[0].Is("CHECK"))
            {
                defs.Add((cname != null ? "CONSTRAINT " + Translator.Quote(cname) + " " : "") + Translator.Emit(Translator.Rewrite(rest, n => FindRoutine(c, n))));
                continue;
            }
            var col = Translator.Column(def, n => FindRoutine(c, n));
            defs.Add(col.Sql);
            if (col.Identity) identity.Add(col.Name);
            if (col.Pk) cons.Add(("PK__" + table, "PRIMARY KEY", new List<string> { col.Name }));
        }
        foreach (var (name, type, cols) in cons)
            defs.Add("CONSTRAINT " + Translator.Quote(name) + " " + type + " (" + string.Join(", ", cols.Select(Translator.Quote)) + ")");
        Run(c, "BEGIN");
        try
        {
            Run(c, "CREATE TABLE " + Translator.Quote(table) + " (" + string.Join(", ", defs) + ")");
            foreach (var (name, type, cols) in cons)
                for (int k = 0; k < cols.Count; k++)
                    Run(c, "INSERT INTO __constraints VALUES (@t, @n, @y, @c, @o)", ("@t", table), ("@n", name), ("@y", type), ("@c", cols[k]), ("@o", k + 1));
            foreach (var col in identity) IdentityTrigger(c, table, col);
            Run(c, "COMMIT");
        }
        catch { Run(c, "ROLLBACK"); throw; }
    }

    static void IdentityTrigger(SqliteConnection c, string table, string col)
    {
        string t = Translator.Quote(table), q = Translator.Quote(col);
        // Identity values come from MAX + 1 after each insert, starting at 1 and stepping by 1
        // whatever the seed and increment, so deleting the highest rows lets their numbers be
        // reused, unlike SQL Server's identity counter. An explicit value is kept without SET
        // IDENTITY_INSERT, which SQL Server requires.
        Run(c, $"CREATE TRIGGER {Translator.Quote("__identity_" + table + "_" + col)} AFTER INSERT ON {t} WHEN NEW.{q} IS NULL " +
               $"BEGIN UPDATE {t} SET {q} = (SELECT IFNULL(MAX({q}), 0) + 1 FROM {t}) WHERE rowid = NEW.rowid; END");
    }

    string RealName(SqliteConnection c, string table)
    {
        var n = Scalar(c, "SELECT name FROM sqlite_master WHERE type = 'table' AND name = @t COLLATE TR_CI", ("@t", table)) as string;
        if (n == null || n.StartsWith("__")) throw new SqlError(4902, "Cannot find the object \"" + table + "\" because it does not exist or you do not have permissions.");
        return n;
    }

    void AlterTable(SqliteConnection c, List<Tok> s)
    {
        int i = 2;
        string table = RealName(c, Translator.TableName(s, ref i));
        if (i >= s.Count) throw new SqlError(102, "Incorrect syntax near '" + table + "'.");
        var rest = s.Skip(i + 1).ToList();
        if (s[i].Is("ADD"))
        {
            if (rest.Count > 0 && rest[0].Is("COLUMN")) throw new SqlError(102, "Incorrect syntax near 'COLUMN'.");
            Run(c, "BEGIN");
            try
            {
                foreach (var def in Translator.CommaSplit(rest))
                {
                    var col = Translator.Column(def, n => FindRoutine(c, n));
                    if (col.Pk || col.Identity) throw new SqlError(50000, "The stand-in adds no IDENTITY or PRIMARY KEY columns with ALTER TABLE.");
                    Run(c, "ALTER TABLE " + Translator.Quote(table) + " ADD COLUMN " + col.Sql);
                }
                Run(c, "COMMIT");
            }
            catch { Run(c, "ROLLBACK"); throw; }
            return;
        }
        if (s[i].Is("DROP") && rest.Count >= 2 && rest[0].Is("CONSTRAINT"))
        {
            string cname = rest[1].Text;
            var n = Scalar(c, "SELECT CONSTRAINT_NAME FROM __constraints WHERE TABLE_NAME = @t COLLATE TR_CI AND CONSTRAINT_NAME = @n COLLATE TR_CI", ("@t", table), ("@n", cname)) as string;
            if (n == null) throw new SqlError(3728, "'" + cname + "' is not a constraint.");
            Rebuild(c, table, defs => defs.RemoveAll(d => d.Count > 1 && d[0].Is("CONSTRAINT") && d[1].Text == n),
                () => Run(c, "DELETE FROM __constraints WHERE TABLE_NAME = @t COLLATE TR_CI AND CONSTRAINT_NAME = @n", ("@t", table), ("@n", n)));
            return;
        }
        throw new SqlError(50000, "The stand-in takes ALTER TABLE ... ADD column and ALTER TABLE ... DROP CONSTRAINT only.");
    }

    /// <summary>SQLite drops no constraint in place: the table is copied into a new one without it.</summary>
    void Rebuild(SqliteConnection c, string table, Action<List<List<Tok>>> change, Action meta)
    {
        string sql = (string)Scalar(c, "SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @t", ("@t", table));
        var toks = Translator.Tokenize(sql);
        var defs = Translator.CommaSplit(toks.First(t => t.Kind == K.Group).Items);
        change(defs);
        var others = new List<string>();
        using (var cmd = c.CreateCommand())
        {
            cmd.CommandText = "SELECT sql FROM sqlite_master WHERE type IN ('trigger','index') AND tbl_name = @t AND sql IS NOT NULL";
            cmd.Parameters.AddWithValue("@t", table);
            using var r = cmd.ExecuteReader();
            while (r.Read()) others.Add(r.GetString(0));
        }
        var cols = new List<string>();
        using (var cmd = c.CreateCommand())
        {
            cmd.CommandText = "SELECT name FROM pragma_table_info(@t)";
            cmd.Parameters.AddWithValue("@t", table);
            using var r = cmd.ExecuteReader();
            while (r.Read()) cols.Add(Translator.Quote(r.GetString(0)));
        }
        var keep = cols.Where(q => defs.Any(d => d[0].Kind == K.QIdent && Translator.Quote(d[0].Text) == q)).ToList();
        string tmp = Translator.Quote("__rebuild_" + table), t = Translator.Quote(table);
        Run(c, "BEGIN");
        try
        {
            Run(c, "CREATE TABLE " + tmp + " (" + string.Join(", ", defs.Select(Translator.Emit)) + ")");
            Run(c, $"INSERT INTO {tmp} ({string.Join(", ", keep)}) SELECT {string.Join(", ", keep)} FROM {t}");
            Run(c, "DROP TABLE " + t);
            Run(c, $"ALTER TABLE {tmp} RENAME TO {t}");
            foreach (var o in others) Run(c, o);
            meta();
            Run(c, "COMMIT");
        }
        catch { Run(c, "ROLLBACK"); throw; }
    }
}
