// Stand-in for Microsoft SQL Server used to run the program here (see Program.cs).
// This file: a session (one per client connection) that runs the statements of a batch on SQLite,
// the databases (one .db file each in the data folder), result typing, and SQL Server functions for SQLite.
using System.Collections.Concurrent;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn;

sealed class SqlError(int number, string message, int cls = 16) : Exception(message)
{
    public readonly int Number = number, Class = cls;
}

sealed class ReturnSignal : Exception { }

sealed class Schema
{
    public long Version = -1;
    public readonly Dictionary<string, Dictionary<string, string>> Tables = new(StringComparer.OrdinalIgnoreCase);
    public string Col(string col, List<string> tables)
    {
        foreach (var t in tables)
            if (Tables.TryGetValue(t, out var c) && c.TryGetValue(col, out var d)) return d;
        return null;
    }
}

sealed class Var { public string Name; public object Value; public TypeInfo Type; public bool Output; public int Ordinal; }

sealed class Result { public string[] Names, Decl; public readonly List<object[]> Rows = []; public int Changes; }

sealed class Session
{
    public static readonly object Gate = new();   // one request at a time over all sessions
    public static string DataDir;
    public static bool Log;
    public string LoginDb, Db;
    SqliteConnection conn;
    bool noCount;
    long? scopeId;
    readonly Schema schema = new();
    Dictionary<string, Var> vars = new(StringComparer.OrdinalIgnoreCase);
    TdsWriter w;
    bool rpc;

    public static string PathOf(string db) => Path.Combine(DataDir, db.ToLowerInvariant() + ".db");
    public static bool Exists(string db) => File.Exists(PathOf(db));
    static SqliteConnection Connect(string path) => new($"Data Source={path};Pooling=False");

    public static void Create(string db)
    {
        using var c = Connect(PathOf(db));
        c.Open();
        using var cmd = c.CreateCommand();
        cmd.CommandText = "PRAGMA user_version = 1";   // writes the file's header
        cmd.ExecuteNonQuery();
    }

    public void Open(string db)
    {
        conn?.Dispose();
        conn = Connect(PathOf(db));
        conn.Open();
        Db = db;
        schema.Version = -1;
        conn.CreateCollation("CI", (a, b) => string.Compare(a, b, StringComparison.OrdinalIgnoreCase));
        conn.CreateFunction("getdate", () => Conv.Date(DateTime.Now), false);
        conn.CreateFunction("scope_identity", () => (object)scopeId, false);
        conn.CreateFunction<object, object, object>("convert", (t, v) => Conv.Convert(t, v, null, false), true);
        conn.CreateFunction<object, object, object, object>("convert", (t, v, s) => Conv.Convert(t, v, s, false), true);
        conn.CreateFunction<object, object, object>("try_convert", (t, v) => Conv.Convert(t, v, null, true), true);
        conn.CreateFunction<object, object, object, object>("try_convert", (t, v, s) => Conv.Convert(t, v, s, true), true);
        conn.CreateFunction<object, object>("year", v => Conv.DatePart(v, 'y'), true);
        conn.CreateFunction<object, object>("month", v => Conv.DatePart(v, 'm'), true);
        conn.CreateFunction<object, object>("day", v => Conv.DatePart(v, 'd'), true);
        conn.CreateFunction<object, object>("len", v => Conv.N(v) == null ? null : (object)(long)Conv.Str(v).TrimEnd().Length, true);
        conn.CreateFunction<object, object, object>("like", Conv.Like, true);
        conn.CreateFunction<object, object>("tsql_bit", Conv.Bit, true);
        conn.CreateFunction<object, object>("tsql_dt", Conv.NormDate, true);
        conn.CreateFunction<object, object>("tsql_time", Conv.NormTime, true);
        Query("PRAGMA busy_timeout = 5000");
    }

    public void Reset(bool rollback)
    {
        if (rollback && raw.sqlite3_get_autocommit(conn.Handle) == 0) Query("ROLLBACK");
        noCount = false;
        scopeId = null;
        if (!string.Equals(Db, LoginDb, StringComparison.OrdinalIgnoreCase)) Open(LoginDb);
    }

    public void Close() => conn?.Dispose();

    // Runs one SQL batch or sp_executesql call and writes its tokens to w.
    public void Run(string sql, List<Var> ps, TdsWriter w, bool rpc)
    {
        this.w = w; this.rpc = rpc;
        vars = new(StringComparer.OrdinalIgnoreCase);
        foreach (var p in ps) vars[p.Name] = p;
        bool savedNoCount = noCount;
        scopeId = null;
        if (Log) Console.WriteLine($"[{Db}] {(rpc ? "rpc" : "batch")}: {sql.Trim()}");
        int status = 0;
        try { foreach (var s in Sql.Parse(Sql.Lex(sql))) Exec(s); }
        catch (ReturnSignal) { }
        catch (SqlError e) { w.Error(e.Number, e.Class, e.Message); status = 2; }
        catch (Exception e) { Console.Error.WriteLine(e); w.Error(50000, 16, e.Message); status = 2; }
        if (Log && status != 0) Console.WriteLine("  -> error");
        if (!rpc) { w.Done(0xFD, status, 0, 0); return; }
        noCount = savedNoCount;
        w.ReturnStatus(status == 0 ? 0 : -6);
        foreach (var p in ps.Where(p => p.Output)) w.ReturnValue(p.Ordinal, p.Name, p.Type, p.Value);
        w.Done(0xFE, status, 0xE0, 0);
    }

    public void Transaction(string sql, TdsWriter w)
    {
        try { Query(sql); }
        catch (SqlError e) { w.Error(e.Number, e.Class, e.Message); }
    }

    void Exec(Stmt s)
    {
        switch (s)
        {
            case Block b:
                foreach (var x in b.Body) Exec(x);
                break;
            case IfStmt f:
                if (Query("SELECT CASE WHEN " + Tr(f.Cond) + " THEN 1 ELSE 0 END").Rows[0][0] is 1L) Exec(f.Then);
                else if (f.Else != null) Exec(f.Else);
                break;
            case Simple x:
                Simple(x.T);
                break;
        }
    }

    void Simple(List<Tok> t)
    {
        Tok At(int i) => i < t.Count ? t[i] : Tok.Op("");
        switch (t[0].Up)
        {
            case "SELECT" when At(1).Kind == K.Param && At(2).IsOp("="): SelectAssign(t); break;
            case "SELECT" or "INSERT" or "UPDATE" or "DELETE": Dml(t); break;
            case "SET" when At(1).Is("NOCOUNT"): noCount = At(2).Is("ON"); break;
            case "SET" when At(1).Kind == K.Param && At(2).IsOp("="): Var(At(1)).Value = Scalar(t.GetRange(3, t.Count - 3)); break;
            case "SET": break;   // other session options (ANSI_NULLS, DATEFORMAT, ...) have no meaning here
            case "DECLARE":
                foreach (var d in Sql.Split(t, 1, t.Count))
                {
                    int eq = d.FindIndex(x => x.IsOp("="));
                    vars[d[0].Text] = new Var { Name = d[0].Text, Value = eq > 0 ? Scalar(d.GetRange(eq + 1, d.Count - eq - 1)) : null };
                }
                break;
            case "USE":
            {
                var db = Sql.BareName(At(1).Text);
                if (!Exists(db)) throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
                var old = Db; Open(db); w.Env(1, db, old);
                break;
            }
            case "CREATE" when At(1).Is("DATABASE"):
            {
                var db = Sql.BareName(At(2).Text);
                if (Exists(db)) throw new SqlError(1801, $"Database '{db}' already exists. Choose a different database name.");
                Create(db);
                break;
            }
            case "CREATE" when At(1).Is("TABLE"): Query(Sql.CreateTable(t, Schema())); break;
            case "CREATE" or "DROP": Query(Tr(t)); break;
            case "ALTER": Alter(t); break;
            case "BACKUP": Backup(t); break;
            case "BEGIN" or "COMMIT" or "ROLLBACK": Query(t[0].Up); break;
            case "TRUNCATE": Query("DELETE FROM " + Sql.BareName(At(2).Text)); break;
            case "PRINT": break;
            case "RETURN": throw new ReturnSignal();
            default: throw new SqlError(156, $"Incorrect syntax near the keyword '{t[0].Text}'.");
        }
    }

    Var Var(Tok p) => vars.TryGetValue(p.Text, out var v) ? v : throw new SqlError(137, $"Must declare the scalar variable \"{p.Text}\".", 15);

    object Scalar(List<Tok> expr) => Query("SELECT " + Tr(expr)).Rows.FirstOrDefault()?[0];

    string Tr(List<Tok> t) => Sql.Join(Translate(t));

    List<Tok> Translate(List<Tok> t)
    {
        var r = Sql.Translate(t, Schema(), out bool sysDb);
        if (sysDb)
        {
            Query("CREATE TEMP TABLE IF NOT EXISTS sysdatabases (name TEXT COLLATE CI, dbid INT, database_id INT, filename TEXT, crdate DATETIME)");
            Query("DELETE FROM temp.sysdatabases");
            int id = 1;
            foreach (var f in Directory.GetFiles(DataDir, "*.db").OrderBy(f => f))
            {
                vars["@__n"] = new Var { Value = Path.GetFileNameWithoutExtension(f) };
                vars["@__f"] = new Var { Value = f };
                vars["@__d"] = new Var { Value = Conv.Date(File.GetCreationTime(f)) };
                Query($"INSERT INTO temp.sysdatabases VALUES (@__n, {id}, {id++}, @__f, @__d)");
            }
        }
        return r;
    }

    Schema Schema()
    {
        var v = (long)Query("PRAGMA schema_version").Rows[0][0];
        if (v == schema.Version) return schema;
        schema.Tables.Clear();
        foreach (var r in Query("SELECT m.name, p.name, p.type FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table'").Rows)
        {
            if (!schema.Tables.TryGetValue((string)r[0], out var cols)) schema.Tables[(string)r[0]] = cols = new(StringComparer.OrdinalIgnoreCase);
            cols[(string)r[1]] = (string)r[2];
        }
        schema.Version = v;
        return schema;
    }

    void Dml(List<Tok> t)
    {
        var toks = Translate(t);
        var r = Query(Sql.Join(toks));
        int cmd = t[0].Up switch { "SELECT" => 0xC1, "INSERT" => 0xC3, "UPDATE" => 0xC5, _ => 0xC4 };
        long count;
        if (r.Names.Length > 0) { SendResult(r, toks); count = r.Rows.Count; }
        else
        {
            count = r.Changes;
            if (cmd == 0xC3 && count > 0) scopeId = raw.sqlite3_last_insert_rowid(conn.Handle);
        }
        w.Done(rpc ? 0xFF : 0xFD, 1 | (noCount ? 0 : 0x10), cmd, count);
    }

    // SELECT @a = expr, @b = expr [FROM ...]: the last row's values go into the variables.
    void SelectAssign(List<Tok> t)
    {
        int end = 1;
        for (int d = 0; end < t.Count && !(d == 0 && t[end].Is("FROM")); end++)
            if (t[end].IsOp("(")) d++; else if (t[end].IsOp(")")) d--;
        var items = Sql.Split(t, 1, end);
        var sel = new List<Tok> { t[0] };
        foreach (var it in items) { if (sel.Count > 1) sel.Add(Tok.Op(",")); sel.AddRange(it.Skip(2)); }
        sel.AddRange(t.Skip(end));
        var rows = Query(Tr(sel)).Rows;
        if (rows.Count > 0)
            for (int i = 0; i < items.Count; i++) Var(items[i][0]).Value = rows[^1][i];
    }

    void Alter(List<Tok> t)
    {
        int a = t.FindIndex(x => x.Is("ADD") || x.Is("ALTER") && x != t[0] || x.Is("DROP"));
        if (!t[1].Is("TABLE") || a < 0) throw new SqlError(102, "Incorrect syntax near 'ALTER'.");
        var table = Sql.BareName(string.Concat(t.GetRange(2, a - 2).Select(x => x.Text)));
        if (t[a].Is("ALTER") || t[a + 1].Is("CONSTRAINT")) return;   // column type changes and constraints: SQLite keeps any value
        if (t[a].Is("DROP")) { Query($"ALTER TABLE \"{table}\" DROP COLUMN {t[^1]}"); return; }
        if (t[a + 1].Is("COLUMN")) a++;
        foreach (var def in Sql.Split(t, a + 1, t.Count).Select(d => Sql.ColumnDef(d, true, Schema())))
        {
            try { Query($"ALTER TABLE \"{table}\" ADD COLUMN {def}"); }
            catch (SqlError e) when (e.Message.Contains("non-constant default")) { Rebuild(table, def); }
        }
    }

    // SQLite cannot ADD a column whose default is GETDATE(): copy the table into a new one that has it.
    void Rebuild(string table, string def)
    {
        vars["@__t"] = new Var { Value = table };
        var t = Sql.Lex((string)Query("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @__t COLLATE NOCASE").Rows[0][0]);
        var cols = string.Join(", ", Query("SELECT name FROM pragma_table_info(@__t)").Rows.Select(r => $"\"{r[0]}\""));
        int p = t.FindIndex(x => x.IsOp("("));
        var items = Sql.Split(t, p + 1, Sql.Match(t, p)).ToList();
        int k = items.FindIndex(i => i[0].Is("CONSTRAINT") || i[0].Is("PRIMARY") || i[0].Is("UNIQUE") || i[0].Is("FOREIGN") || i[0].Is("CHECK"));
        var defs = items.Select(Sql.Join).ToList();
        defs.Insert(k < 0 ? defs.Count : k, def);
        Query("SAVEPOINT rebuild");
        try
        {
            Query($"CREATE TABLE \"__rebuild\" ({string.Join(", ", defs)})");
            Query($"INSERT INTO \"__rebuild\" ({cols}) SELECT {cols} FROM \"{table}\"");
            Query($"DROP TABLE \"{table}\"");
            Query($"ALTER TABLE \"__rebuild\" RENAME TO \"{table}\"");
            Query("RELEASE rebuild");
        }
        catch { Query("ROLLBACK TO rebuild"); Query("RELEASE rebuild"); throw; }
    }

    // BACKUP DATABASE name TO DISK = 'path' | @param [WITH ...]: a real copy of the SQLite file at that path.
    void Backup(List<Tok> t)
    {
        int k = t.FindIndex(x => x.Is("DISK"));
        if (!t[1].Is("DATABASE") || k < 0 || k + 2 >= t.Count) throw new SqlError(102, "Incorrect syntax near 'BACKUP'.");
        var db = Sql.BareName(t[2].Text);
        if (!Exists(db)) throw new SqlError(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.");
        var v = t[k + 2];
        var path = Path.GetFullPath((v.Kind == K.Param ? Conv.Str(Var(v).Value) : v.Text).Replace('\\', '/'));   // the client's Windows path
        Directory.CreateDirectory(Path.GetDirectoryName(path)!);
        if (File.Exists(path)) File.Delete(path);
        using var src = Connect(PathOf(db));
        using var dst = Connect(path);
        src.Open(); dst.Open();
        src.BackupDatabase(dst);
        w.Info(3014, $"BACKUP DATABASE successfully processed for database '{db}' to '{path}'.");
    }

    Result Query(string sql)
    {
        if (Log && !sql.StartsWith("PRAGMA") && !sql.StartsWith("SELECT m.name")) Console.WriteLine("  sqlite: " + sql);
        var db = conn.Handle;
        Result res = null;
        while ((sql = sql.Trim()).Length > 0)
        {
            if (raw.sqlite3_prepare_v2(db, sql, out sqlite3_stmt st, out string tail) != raw.SQLITE_OK) throw Fail(db);
            sql = tail;
            using (st)
            {
                if (st.IsInvalid) continue;
                for (int i = 1, n = raw.sqlite3_bind_parameter_count(st); i <= n; i++)
                {
                    var name = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
                    if (!vars.TryGetValue(name, out var v)) throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15);
                    Bind(st, i, v.Value);
                }
                int nc = raw.sqlite3_column_count(st), rc;
                var r = new Result { Names = new string[nc], Decl = new string[nc] };
                for (int c = 0; c < nc; c++)
                {
                    r.Names[c] = raw.sqlite3_column_name(st, c).utf8_to_string();
                    r.Decl[c] = raw.sqlite3_column_decltype(st, c).utf8_to_string();
                }
                while ((rc = raw.sqlite3_step(st)) == raw.SQLITE_ROW)
                {
                    var row = new object[nc];
                    for (int c = 0; c < nc; c++)
                        row[c] = raw.sqlite3_column_type(st, c) switch
                        {
                            raw.SQLITE_INTEGER => raw.sqlite3_column_int64(st, c),
                            raw.SQLITE_FLOAT => raw.sqlite3_column_double(st, c),
                            raw.SQLITE_TEXT => raw.sqlite3_column_text(st, c).utf8_to_string(),
                            raw.SQLITE_BLOB => raw.sqlite3_column_blob(st, c).ToArray(),
                            _ => null
                        };
                    r.Rows.Add(row);
                }
                if (rc != raw.SQLITE_DONE) throw Fail(db);
                r.Changes = raw.sqlite3_changes(db);
                res = r;
            }
        }
        return res;
    }

    static void Bind(sqlite3_stmt st, int i, object v)
    {
        switch (v)
        {
            case null: raw.sqlite3_bind_null(st, i); break;
            case bool b: raw.sqlite3_bind_int64(st, i, b ? 1 : 0); break;
            case long or int or short or byte: raw.sqlite3_bind_int64(st, i, Convert.ToInt64(v)); break;
            case double or float or decimal: raw.sqlite3_bind_double(st, i, Convert.ToDouble(v)); break;
            case DateTime d: raw.sqlite3_bind_text(st, i, Conv.Date(d)); break;
            case byte[] b: raw.sqlite3_bind_blob(st, i, b); break;
            default: raw.sqlite3_bind_text(st, i, Conv.Str(v)); break;
        }
    }

    static SqlError Fail(sqlite3 db)
    {
        var msg = raw.sqlite3_errmsg(db).utf8_to_string();
        Match m;
        if ((m = Regex.Match(msg, @"^no such table: (?:\w+\.)?(.+)$")).Success) return new SqlError(208, $"Invalid object name '{m.Groups[1].Value}'.");
        if ((m = Regex.Match(msg, @"^no such column: (.+)$")).Success) return new SqlError(207, $"Invalid column name '{m.Groups[1].Value}'.");
        if ((m = Regex.Match(msg, "^near \"(.*)\": syntax error$", RegexOptions.Singleline)).Success) return new SqlError(102, $"Incorrect syntax near '{m.Groups[1].Value}'.");
        if ((m = Regex.Match(msg, @"^table ""?(\w+)""? already exists$")).Success) return new SqlError(2714, $"There is already an object named '{m.Groups[1].Value}' in the database.");
        if ((m = Regex.Match(msg, @"^NOT NULL constraint failed: (\w+)\.(\w+)$")).Success)
            return new SqlError(515, $"Cannot insert the value NULL into column '{m.Groups[2].Value}', table '{m.Groups[1].Value}'; column does not allow nulls. INSERT fails.");
        if (msg.StartsWith("UNIQUE constraint failed")) return new SqlError(2627, $"Violation of UNIQUE KEY constraint. Cannot insert duplicate key ({msg}).", 14);
        return new SqlError(50000, msg);
    }

    // ---- result sets: SQL Server types from the declared column types, else from the select list and the values ----
    void SendResult(Result r, List<Tok> toks)
    {
        int n = r.Names.Length;
        var hints = Hints(toks, r.Names);
        var types = new TypeInfo[n];
        for (int c = 0; c < n; c++) types[c] = TypeInfo.Pick(r.Decl[c], r.Rows.Select(x => x[c]).ToList(), hints[c]);
        w.ColMeta(r.Names, types);
        foreach (var row in r.Rows) w.Row(row, types);
    }

    // For expression columns: SUM(preco) is decimal, MAX(data) is datetime, SCOPE_IDENTITY() is numeric(38,0);
    // and, as in SQL Server, an expression without an alias has no column name.
    TypeInfo[] Hints(List<Tok> t, string[] names)
    {
        int n = names.Length;
        var res = new TypeInfo[n];
        if (t.Count == 0 || !t[0].Is("SELECT")) return res;
        int i = t.Count > 1 && (t[1].Is("DISTINCT") || t[1].Is("ALL")) ? 2 : 1, end = i;
        for (int d = 0; end < t.Count; end++)
        {
            if (t[end].IsOp("(")) d++; else if (t[end].IsOp(")")) d--;
            else if (d == 0 && (t[end].Is("FROM") || t[end].Is("WHERE") || t[end].Is("GROUP") || t[end].Is("ORDER") || t[end].Is("UNION") || t[end].Is("LIMIT"))) break;
        }
        var items = Sql.Split(t, i, end);
        var tables = t.Where(x => x.IsName && schema.Tables.ContainsKey(x.Text)).Select(x => x.Text).Distinct().ToList();
        TypeInfo Hint(List<Tok> it)
        {
            if (it.Count > 2 && (it[0].Is("convert") || it[0].Is("try_convert")) && it[2].Kind == K.Str) return TypeInfo.FromDecl(it[2].Text);
            if (it.Any(x => x.Is("scope_identity") || x.Is("last_insert_rowid"))) return TypeInfo.Dec(38, 0);
            if (it.Any(x => x.Is("count") || x.Is("convert") || x.Is("try_convert"))) return null;
            int scale = -1; bool date = false;
            foreach (var x in it.Where(x => x.IsName))
            {
                var d = schema.Col(x.Text, tables)?.ToUpperInvariant();
                if (d == null) continue;
                if (d.StartsWith("DECIMAL") || d.StartsWith("NUMERIC") || d.StartsWith("MONEY")) scale = Math.Max(scale, TypeInfo.FromDecl(d).Scale);
                if (Sql.DeclKind(d) == 'D') date = true;
            }
            return scale >= 0 ? TypeInfo.Dec(38, scale) : date ? TypeInfo.DateTime : null;
        }
        int star = items.FindIndex(it => it.Count > 0 && it[^1].IsOp("*"));
        for (int k = 0; k < items.Count; k++)
        {
            int c = star < 0 || k < star ? k : k == star ? -1 : n - (items.Count - k);
            if (c < 0 || c >= n || (star < 0 && items.Count != n)) continue;
            var it = items[k];
            res[c] = Hint(it);
            bool named = it.Count == 1 ? it[0].IsName : it.Count == 3 && it[1].IsOp(".") || it[^2].Is("AS")
                || (it[^1].IsName && !it[^1].Is("END") && (it[^2].IsOp(")") || it[^2].IsName || it[^2].Kind is K.Str or K.Num));
            if (!named) names[c] = "";
        }
        return res;
    }
}

// Conversions between SQL Server's and SQLite's ways of holding values, and the functions added to SQLite.
static class Conv
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static readonly Regex Iso = new(@"^\s*(\d{4})-(\d{1,2})-(\d{1,2})(?:[ T](\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?)?\s*$");
    static readonly Regex Compact = new(@"^\s*(\d{4})(\d{2})(\d{2})(?: (\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?)?\s*$");
    static readonly Regex Slash = new(@"^\s*(\d{1,2})[/.-](\d{1,2})(?:[/.-](\d{2,4}))?(?:\s+(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?)?\s*$");
    static readonly Regex Time = new(@"^\s*(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:\.(\d{1,7}))?)?\s*$");
    public static readonly Regex Stored = new(@"^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}\.\d{3}$");
    static readonly ConcurrentDictionary<string, Regex> likes = new();

    public static object N(object v) => v is DBNull ? null : v;
    public static string Date(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);

    public static string Str(object v) => N(v) switch
    {
        null => null,
        string s => s,
        double d => d.ToString("R", Inv),
        bool b => b ? "1" : "0",
        DateTime d => Date(d),
        byte[] b => "0x" + System.Convert.ToHexString(b),
        IFormattable f => f.ToString(null, Inv),
        var o => o.ToString()
    };

    static int G(Match m, int g) => m.Groups[g].Success ? int.Parse(m.Groups[g].Value, Inv) : 0;

    static DateTime? Make(int y, int mo, int d, Match m, int g)
    {
        if (y < 1 || y > 9999 || mo < 1 || mo > 12 || d < 1 || d > DateTime.DaysInMonth(y, mo)) return null;
        int h = G(m, g), mi = G(m, g + 1), s = G(m, g + 2);
        if (h > 23 || mi > 59 || s > 59) return null;
        int ms = m.Groups[g + 3].Success ? int.Parse(m.Groups[g + 3].Value.PadRight(3, '0')[..3], Inv) : 0;
        return new DateTime(y, mo, d, h, mi, s, ms);
    }

    // Style 0 (no style) reads d/M/yyyy first, as a Portuguese-language login would; 101 reads M/d/yyyy.
    public static DateTime? ParseDate(string s, int style = 0)
    {
        var m = Iso.Match(s);
        if (!m.Success) m = Compact.Match(s);
        if (m.Success) return Make(G(m, 1), G(m, 2), G(m, 3), m, 4);
        m = Slash.Match(s);
        if (!m.Success) return null;
        int a = G(m, 1), b = G(m, 2), y = m.Groups[3].Success ? G(m, 3) : DateTime.Today.Year;
        if (y < 100) y += 2000;
        var r = style == 101 ? Make(y, a, b, m, 4) : Make(y, b, a, m, 4);
        return r ?? (style == 0 ? Make(y, a, b, m, 4) : null);
    }

    public static DateTime? ToDate(object v, int style = 0) => N(v) switch
    {
        DateTime d => d,
        string s => ParseDate(s, style),
        _ => null
    };

    public static long ToLong(object v) => N(v) switch
    {
        long l => l,
        double d => (long)Math.Truncate(d),
        bool b => b ? 1 : 0,
        string s => long.Parse(s.Trim(), Inv),
        var o => System.Convert.ToInt64(o, Inv)
    };

    public static double ToDouble(object v) => N(v) switch
    {
        string s => double.Parse(s.Trim(), NumberStyles.Float, Inv),
        bool b => b ? 1 : 0,
        var o => System.Convert.ToDouble(o, Inv)
    };

    public static decimal ToDecimal(object v) => N(v) switch
    {
        string s => decimal.Parse(s.Trim(), NumberStyles.Float, Inv),
        double d => (decimal)d,
        var o => System.Convert.ToDecimal(o, Inv)
    };

    public static bool ToBool(object v) => N(v) switch
    {
        bool b => b,
        string s when s.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || s.Trim() == "1" => true,
        string s when s.Trim().Equals("false", StringComparison.OrdinalIgnoreCase) || s.Trim() == "0" => false,
        string s => throw new FormatException($"Conversion failed when converting the varchar value '{s}' to data type bit."),
        var o => ToDouble(o) != 0
    };

    static string Styled(DateTime d, int style) => style switch
    {
        1 => d.ToString("MM/dd/yy", Inv), 3 => d.ToString("dd/MM/yy", Inv), 23 => d.ToString("yyyy-MM-dd", Inv),
        101 => d.ToString("MM/dd/yyyy", Inv), 103 => d.ToString("dd/MM/yyyy", Inv), 104 => d.ToString("dd.MM.yyyy", Inv),
        105 => d.ToString("dd-MM-yyyy", Inv), 108 => d.ToString("HH:mm:ss", Inv), 112 => d.ToString("yyyyMMdd", Inv),
        114 => d.ToString("HH:mm:ss:fff", Inv), 120 => d.ToString("yyyy-MM-dd HH:mm:ss", Inv), _ => Date(d)
    };

    // CONVERT(type, value[, style]) / TRY_CONVERT / CAST; dates are text 'yyyy-MM-dd HH:mm:ss.fff'.
    public static object Convert(object type, object v, object st, bool tryMode)
    {
        v = N(v);
        if (v == null) return null;
        var t = Str(type).ToUpperInvariant();
        int p = t.IndexOf('('), style = N(st) == null ? 0 : (int)ToLong(st);
        string b = p < 0 ? t : t[..p], arg = p < 0 ? null : t[(p + 1)..^1];
        try
        {
            switch (b)
            {
                case "INT" or "INTEGER" or "BIGINT" or "SMALLINT" or "TINYINT": return ToLong(v);
                case "DECIMAL" or "NUMERIC" or "MONEY" or "SMALLMONEY" or "FLOAT" or "REAL":
                {
                    double d = ToDouble(v);
                    var parts = arg?.Split(',');
                    return parts?.Length == 2 ? Math.Round(d, int.Parse(parts[1], Inv), MidpointRounding.AwayFromZero) : d;
                }
                case "BIT": return ToBool(v) ? 1L : 0L;
                case "DATETIME" or "DATETIME2" or "SMALLDATETIME" or "DATE":
                {
                    var d = ToDate(v, style) ?? throw new FormatException();
                    return Date(b == "DATE" ? d.Date : d);
                }
                case "TIME":
                {
                    var m = v is string s ? Time.Match(s) : Match.Empty;
                    var d = m.Success ? Make(2000, 1, 1, m, 1) : ToDate(v, style);
                    return (d ?? throw new FormatException()).ToString("HH:mm:ss", Inv);
                }
                case "VARCHAR" or "NVARCHAR" or "CHAR" or "NCHAR" or "TEXT" or "NTEXT" or "SYSNAME":
                {
                    var s = style != 0 && v is string str && ParseDate(str) is DateTime dt ? Styled(dt, style) : Str(v);
                    int n = arg == null ? 30 : arg == "MAX" ? int.MaxValue : int.Parse(arg, Inv);
                    return s.Length > n ? s[..n] : s;
                }
                default: return v;
            }
        }
        catch (Exception e) when (e is FormatException or OverflowException or InvalidCastException)
        {
            if (tryMode) return null;
            throw new FormatException($"Conversion failed when converting the value '{Str(v)}' to data type {b.ToLowerInvariant()}.");
        }
    }

    public static object DatePart(object v, char part)
    {
        if (N(v) == null) return null;
        var d = ToDate(v) ?? throw new FormatException($"Conversion failed when converting date and/or time from character string '{Str(v)}'.");
        return (long)(part == 'y' ? d.Year : part == 'm' ? d.Month : d.Day);
    }

    public static object Bit(object v) => N(v) switch
    {
        null => null,
        string s when s.Trim() is "1" or "0" || s.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || s.Trim().Equals("false", StringComparison.OrdinalIgnoreCase) => ToBool(s) ? 1L : 0L,
        string s => s,
        var o => ToDouble(o) != 0 ? 1L : 0L
    };

    public static object NormDate(object v) => N(v) is string s && ParseDate(s) is DateTime d ? Date(d) : v;

    public static object NormTime(object v)
    {
        if (N(v) is not string s) return v;
        var m = Time.Match(s);
        return m.Success && Make(2000, 1, 1, m, 1) is DateTime d ? d.ToString("HH:mm:ss", Inv) : v;
    }

    // SQL Server LIKE: case-insensitive (also for accented letters), with % _ [set] [^set].
    public static object Like(object pattern, object value)
    {
        if (N(pattern) == null || N(value) == null) return null;
        var re = likes.GetOrAdd(Str(pattern), pat =>
        {
            var sb = new StringBuilder("^");
            for (int i = 0; i < pat.Length; i++)
            {
                char c = pat[i];
                int e = c == '[' ? pat.IndexOf(']', i + 1) : -1;
                if (c == '%') sb.Append(".*");
                else if (c == '_') sb.Append('.');
                else if (e > i + 1)
                {
                    var set = pat[(i + 1)..e];
                    sb.Append('[').Append(set[0] == '^' ? "^" + Regex.Escape(set[1..]) : Regex.Escape(set)).Append(']');
                    i = e;
                }
                else sb.Append(Regex.Escape(c.ToString()));
            }
            return new Regex(sb.Append('$').ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
        });
        return re.IsMatch(Str(value)) ? 1L : 0L;
    }
}
