// Stand-in for Microsoft SQL Server used to run the program here (see Program.cs).
// This file: the T-SQL lexer, the batch splitter (statements, IF/ELSE, BEGIN..END) and the
// translation of the T-SQL that the client uses into SQLite SQL.
using System.Text;

namespace SqlServerStandIn;

enum K { Ident, QIdent, Str, Num, Param, Op }

sealed class Tok(K kind, string text)
{
    public readonly K Kind = kind;
    public readonly string Text = text;
    public bool Is(string kw) => Kind == K.Ident && string.Equals(Text, kw, StringComparison.OrdinalIgnoreCase);
    public bool IsOp(string op) => Kind == K.Op && Text == op;
    public bool IsName => Kind is K.Ident or K.QIdent;
    public string Up => Text.ToUpperInvariant();
    public static Tok Id(string s) => new(K.Ident, s);
    public static Tok Op(string s) => new(K.Op, s);
    public override string ToString() => Kind switch
    {
        K.Str => "'" + Text.Replace("'", "''") + "'",
        K.QIdent => "\"" + Text.Replace("\"", "\"\"") + "\"",
        _ => Text
    };
}

abstract class Stmt { }
sealed class Simple(List<Tok> t) : Stmt { public readonly List<Tok> T = t; }
sealed class IfStmt : Stmt { public List<Tok> Cond; public Stmt Then, Else; }
sealed class Block : Stmt { public readonly List<Stmt> Body = []; }

static class Sql
{
    static readonly HashSet<string> StmtKw = new(StringComparer.OrdinalIgnoreCase)
    { "SELECT", "INSERT", "UPDATE", "DELETE", "SET", "IF", "CREATE", "ALTER", "DROP", "DECLARE", "BACKUP", "USE",
      "BEGIN", "COMMIT", "ROLLBACK", "ELSE", "END", "PRINT", "RETURN", "EXEC", "EXECUTE", "TRUNCATE", "WHILE" };

    static bool IdChar(char c) => char.IsLetterOrDigit(c) || c is '_' or '#' or '$' or '@';

    public static List<Tok> Lex(string s)
    {
        var r = new List<Tok>();
        int i = 0, n = s.Length;
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2, StringComparison.Ordinal); i = e < 0 ? n : e + 2; continue; }
            // A string with no closing quote takes the rest of the batch here, where SQL Server
            // stops with an unclosed quotation mark error.
            if (c == '\'' || (c is 'N' or 'n' && i + 1 < n && s[i + 1] == '\''))
            {
                if (c != '\'') i++;
                var sb = new StringBuilder();
                for (i++; i < n; i++)
                {
                    if (s[i] != '\'') { sb.Append(s[i]); continue; }
                    if (i + 1 < n && s[i + 1] == '\'') { sb.Append('\''); i++; continue; }
                    break;
                }
                i++; r.Add(new Tok(K.Str, sb.ToString())); continue;
            }
            if (c is '[' or '"')
            {
                // The identifier ends at the first ] or double quote here, whereas SQL Server
                // reads ]] inside brackets and "" inside quotes as an escaped closing character.
                int e = s.IndexOf(c == '[' ? ']' : '"', i + 1);
                if (e < 0) e = n;
                r.Add(new Tok(K.QIdent, s[(i + 1)..e])); i = e + 1; continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                int st = i;
                while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                if (i + 1 < n && s[i] is 'e' or 'E' && (char.IsDigit(s[i + 1]) || (s[i + 1] is '+' or '-' && i + 2 < n && char.IsDigit(s[i + 2]))))
                    for (i += 2; i < n && char.IsDigit(s[i]); i++) { }
                r.Add(new Tok(K.Num, s[st..i])); continue;   // "=0WHERE" lexes as 0, WHERE
            }
            if (c == '@' || char.IsLetter(c) || c is '_' or '#')
            {
                int st = i++;
                while (i < n && IdChar(s[i])) i++;
                r.Add(new Tok(c == '@' ? K.Param : K.Ident, s[st..i])); continue;
            }
            string two = i + 1 < n ? s.Substring(i, 2) : "";
            if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "||") { r.Add(Tok.Op(two)); i += 2; continue; }
            r.Add(Tok.Op(c.ToString())); i++;
        }
        return r;
    }

    public static List<Stmt> Parse(List<Tok> t)
    {
        var r = new List<Stmt>();
        int i = 0;
        while (true)
        {
            while (i < t.Count && t[i].IsOp(";")) i++;
            if (i >= t.Count) return r;
            r.Add(ParseOne(t, ref i));
        }
    }

    static Stmt ParseOne(List<Tok> t, ref int i)
    {
        while (i < t.Count && t[i].IsOp(";")) i++;
        if (i >= t.Count) throw new SqlError(102, "Incorrect syntax near the end of the batch.");
        var f = t[i];
        if (f.Is("IF"))
        {
            i++;
            var st = new IfStmt { Cond = Scan(t, ref i, "IF") };
            st.Then = ParseOne(t, ref i);
            int j = i;
            while (j < t.Count && t[j].IsOp(";")) j++;
            if (j < t.Count && t[j].Is("ELSE")) { i = j + 1; st.Else = ParseOne(t, ref i); }
            return st;
        }
        if (f.Is("BEGIN") && !(i + 1 < t.Count && (t[i + 1].Is("TRAN") || t[i + 1].Is("TRANSACTION"))))
        {
            var b = new Block();
            for (i++; ; )
            {
                while (i < t.Count && t[i].IsOp(";")) i++;
                if (i >= t.Count) throw new SqlError(102, "Incorrect syntax: BEGIN without END.");
                if (t[i].Is("END")) { i++; return b; }
                b.Body.Add(ParseOne(t, ref i));
            }
        }
        if (f.Is("ELSE") || f.Is("END")) throw new SqlError(156, $"Incorrect syntax near the keyword '{f.Text}'.");
        i++;
        var body = Scan(t, ref i, f.Up);
        body.Insert(0, f);
        return new Simple(body);
    }

    // Reads tokens of one statement (or an IF condition) until ';' or a keyword that starts a new statement.
    static List<Tok> Scan(List<Tok> t, ref int i, string kind)
    {
        int depth = 0, cases = 0;
        bool seenSet = false, seenValues = false;
        var r = new List<Tok>();
        for (; i < t.Count; i++)
        {
            var x = t[i];
            if (x.IsOp("(")) depth++;
            else if (x.IsOp(")")) depth--;
            else if (x.Is("CASE")) cases++;
            else if (x.Is("END") && cases > 0) cases--;
            else if (depth == 0 && cases == 0)
            {
                if (x.IsOp(";")) break;
                if (x.Is("VALUES")) seenValues = true;
                if (x.Kind == K.Ident && StmtKw.Contains(x.Text) && !(r.Count > 0 && r[^1].IsOp(".")))
                {
                    var prev = r.Count > 0 ? r[^1] : null;
                    bool partOf = x.Is("SELECT") && ((kind == "INSERT" && !seenValues) ||
                                   (prev != null && (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT"))))
                               || (x.Is("SET") && kind == "UPDATE" && !seenSet);
                    if (!partOf) break;
                    if (x.Is("SET")) seenSet = true;
                }
            }
            r.Add(x);
        }
        return r;
    }

    public static int Match(List<Tok> t, int open)
    {
        for (int d = 0, i = open; i < t.Count; i++)
            if (t[i].IsOp("(")) d++;
            else if (t[i].IsOp(")") && --d == 0) return i;
        throw new SqlError(102, "Incorrect syntax near '('.");
    }

    static int MatchBack(List<Tok> t, int close)
    {
        for (int d = 0, i = close; i >= 0; i--)
            if (t[i].IsOp(")")) d++;
            else if (t[i].IsOp("(") && --d == 0) return i;
        return -1;
    }

    // Splits t[from..to) at commas of depth 0.
    public static List<List<Tok>> Split(List<Tok> t, int from, int to)
    {
        var r = new List<List<Tok>> { new() };
        for (int d = 0, i = from; i < to; i++)
        {
            if (t[i].IsOp("(")) d++; else if (t[i].IsOp(")")) d--;
            if (d == 0 && t[i].IsOp(",")) r.Add([]); else r[^1].Add(t[i]);
        }
        return r;
    }

    public static string Join(IEnumerable<Tok> t) => string.Join(" ", t);
    static string Esc(string s) => s.Replace("'", "''");
    public static string BareName(string s) => s.Split('.')[^1].Trim('[', ']', '"');

    // Kinds of values that need converting before they meet a column: B = bit, D = datetime, T = time of day.
    public static char DeclKind(string decl)
    {
        var d = decl?.ToUpperInvariant() ?? "";
        return d.StartsWith("BIT") ? 'B' : d.StartsWith("DATE") || d.StartsWith("SMALLDATETIME") ? 'D' : '\0';
    }

    // ---- Translation of a statement or expression (token list) into SQLite tokens ----
    public static List<Tok> Translate(IEnumerable<Tok> src, Schema sc, out bool sysDb)
    {
        var t = new List<Tok>(src);
        sysDb = false;
        for (int i = 0; i < t.Count; i++)
        {
            var x = t[i];
            Tok At(int k) => i + k < t.Count ? t[i + k] : Tok.Op("");
            if (x.IsName && At(1).IsOp(".") && At(2).IsName && At(2).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) && At(3).IsOp("."))
            { t.RemoveRange(i, 4); i--; continue; }                       // db.dbo.name
            if (x.IsName && At(1).IsOp(".") && At(2).IsOp(".")) { t.RemoveRange(i, 3); i--; continue; }   // db..name
            if (x.IsName && x.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) && At(1).IsOp(".")) { t.RemoveRange(i, 2); i--; continue; }
            if (x.Is("sys") && At(1).IsOp(".") && At(2).Is("databases")) { t.RemoveRange(i, 3); t.Insert(i, Tok.Id("sysdatabases")); x = t[i]; }
            if (x.Is("sysdatabases")) sysDb = true;
            if (x.Kind == K.Param && x.Text.StartsWith("@@"))
            {
                // @@ROWCOUNT becomes SQLite changes(), which counts only rows changed by INSERT,
                // UPDATE or DELETE, while SQL Server's @@ROWCOUNT also counts the rows a SELECT
                // returned; any other @@ name is left as it is.
                var fn = x.Up switch { "@@IDENTITY" => "last_insert_rowid", "@@ROWCOUNT" => "changes", _ => null };
                if (fn != null) { t[i] = Tok.Id(fn); t.Insert(i + 1, Tok.Op("(")); t.Insert(i + 2, Tok.Op(")")); }
                continue;
            }
            if (x.Is("CLUSTERED") || x.Is("NONCLUSTERED")) { t.RemoveAt(i--); continue; }
            if (x.Is("WITH") && At(1).IsOp("(") && At(2).Is("NOLOCK") && At(3).IsOp(")")) { t.RemoveRange(i--, 4); continue; }
            if (x.Kind != K.Ident || !At(1).IsOp("(")) continue;
            switch (x.Up)
            {
                case "ISNULL": t[i] = Tok.Id("ifnull"); break;
                case "OBJECT_ID" or "COL_LENGTH":
                {
                    int m = Match(t, i + 1);
                    var args = Split(t, i + 2, m);
                    // Only string literals are accepted here, whereas SQL Server takes any
                    // expression for these arguments.
                    if (args.Any(a => a.Count != 1 || a[0].Kind != K.Str)) throw new SqlError(102, $"{x.Text} needs literal arguments here.");
                    // The subquery gives 1 or NULL, not the object id or the column length in
                    // bytes that SQL Server's OBJECT_ID and COL_LENGTH return, so only tests
                    // against NULL behave alike.
                    string sql = x.Is("OBJECT_ID")
                        ? $"(SELECT 1 FROM sqlite_master WHERE type IN ('table','view') AND name = '{Esc(BareName(args[0][0].Text))}' COLLATE NOCASE)"
                        : $"(SELECT 1 FROM pragma_table_info('{Esc(BareName(args[0][0].Text))}') WHERE name = '{Esc(BareName(args[1][0].Text))}' COLLATE NOCASE)";
                    var rep = Lex(sql);
                    t.RemoveRange(i, m - i + 1); t.InsertRange(i, rep); i += rep.Count - 1;
                    break;
                }
                case "CAST":
                {
                    int m = Match(t, i + 1), a = -1;
                    for (int d = 0, j = i + 2; j < m && a < 0; j++)
                    {
                        if (t[j].IsOp("(")) d++; else if (t[j].IsOp(")")) d--;
                        else if (d == 0 && t[j].Is("AS")) a = j;
                    }
                    if (a < 0) throw new SqlError(102, "Incorrect syntax near 'CAST'.");
                    var type = new Tok(K.Str, string.Concat(t.GetRange(a + 1, m - a - 1).Select(z => z.Text)));
                    var expr = t.GetRange(i + 2, a - i - 2);
                    t.RemoveRange(i, m - i + 1);
                    t.InsertRange(i, [Tok.Id("convert"), Tok.Op("("), type, Tok.Op(","), .. expr, Tok.Op(")")]);
                    break;
                }
                case "CONVERT" or "TRY_CONVERT" when t[i + 2].Kind != K.Str:
                {
                    int j = i + 2;
                    for (int d = 0; j < t.Count && !(d == 0 && t[j].IsOp(",")); j++)
                        if (t[j].IsOp("(")) d++; else if (t[j].IsOp(")")) d--;
                    var type = new Tok(K.Str, string.Concat(t.GetRange(i + 2, j - i - 2).Select(z => z.Text)));
                    t.RemoveRange(i + 2, j - i - 2); t.Insert(i + 2, type);
                    break;
                }
            }
        }
        Top(t);
        // '+' is string concatenation ('||') unless a number or a numeric column is beside it
        // (estoque + @qtd adds).
        var tabelas = t.Where(x => x.IsName && sc.Tables.ContainsKey(x.Text)).Select(x => x.Text).Distinct().ToList();
        bool ColunaNumerica(int k) => k >= 0 && k < t.Count && t[k].IsName && sc.Col(t[k].Text, tabelas)?.ToUpperInvariant() is { } d
            && new[] { "INT", "BIGINT", "SMALLINT", "TINYINT", "DECIMAL", "NUMERIC", "MONEY", "FLOAT", "REAL" }.Any(n => d.StartsWith(n));
        // SQL Server picks addition or concatenation from the operands' data types; here the
        // tokens beside '+' decide: a string literal next to it gives ||, and so does a pair with
        // no number literal or numeric column of the named tables, such as two parameters or a
        // function result.
        for (int i = 0; i < t.Count; i++)
        {
            if (!t[i].IsOp("+")) continue;
            bool unary = i == 0 || (t[i - 1].Kind == K.Op && t[i - 1].Text != ")");
            bool str = t[i - (i > 0 ? 1 : 0)].Kind == K.Str || (i + 1 < t.Count && t[i + 1].Kind == K.Str);
            bool num = (i > 0 && t[i - 1].Kind == K.Num) || (i + 1 < t.Count && t[i + 1].Kind == K.Num) || ColunaNumerica(i - 1) || ColunaNumerica(i + 1);
            if (!unary && (str || !num)) t[i] = Tok.Op("||");
        }
        return Wrap(t, sc);
    }

    // SELECT [DISTINCT] TOP n|(n) ... -> SELECT ... LIMIT n, at the end of the enclosing parenthesis or statement.
    static void Top(List<Tok> t)
    {
        for (int i = t.Count - 1; i >= 0; i--)
        {
            if (!t[i].Is("SELECT")) continue;
            int j = i + 1;
            if (j < t.Count && (t[j].Is("DISTINCT") || t[j].Is("ALL"))) j++;
            if (j + 1 >= t.Count || !t[j].Is("TOP")) continue;
            List<Tok> n; int k;
            if (t[j + 1].IsOp("(")) { int m = Match(t, j + 1); n = t.GetRange(j + 2, m - j - 2); k = m + 1; }
            else { n = [t[j + 1]]; k = j + 2; }
            t.RemoveRange(j, k - j);
            int e = i + 1;
            for (int d = 0; e < t.Count; e++)
            {
                if (t[e].IsOp("(")) d++;
                else if (t[e].IsOp(")")) { if (d == 0) break; d--; }
                else if (d == 0 && t[e].IsOp(";")) break;
            }
            t.InsertRange(e, [Tok.Id("LIMIT"), .. n]);
        }
    }

    // Converts literals/parameters that meet BIT, DATETIME or CONVERT(time..) values the way SQL Server would:
    // 'True' -> 1, '2024-3-5 19:30' -> '2024-03-05 19:30:00.000', '18:30' -> '18:30:00'.
    static List<Tok> Wrap(List<Tok> t, Schema sc)
    {
        var tables = t.Where(x => x.IsName && sc.Tables.ContainsKey(x.Text)).Select(x => x.Text).Distinct().ToList();
        char Col(string name) => DeclKind(sc.Col(name, tables));
        char Func(int f)
        {
            if (t[f].Is("getdate")) return 'D';
            if (!(t[f].Is("convert") || t[f].Is("try_convert")) || t[f + 2].Kind != K.Str) return '\0';
            var ty = t[f + 2].Up;
            int m = Match(t, f + 1);
            int len = int.TryParse(new string(ty.Where(char.IsDigit).ToArray()), out var n) ? n : 30;   // VARCHAR(5) of 108 is 'HH:mm'
            return ty.StartsWith("TIME") || (ty.Contains("CHAR") && t[m - 1].Text == "108" && len >= 8) ? 'T' : DeclKind(ty);
        }
        char Left(int e)
        {
            if (e < 0) return '\0';
            if (t[e].IsName) return Col(t[e].Text);
            if (!t[e].IsOp(")")) return '\0';
            int p = MatchBack(t, e);
            return p > 0 && t[p - 1].Kind == K.Ident ? Func(p - 1) : '\0';
        }
        char Right(int b)
        {
            if (b >= t.Count || !t[b].IsName) return '\0';
            if (b + 1 < t.Count && t[b + 1].IsOp("(")) return Func(b);
            if (b + 2 < t.Count && t[b + 1].IsOp(".")) b += 2;
            return Col(t[b].Text);
        }
        bool Val(int j) => j >= 0 && j < t.Count && t[j].Kind is K.Str or K.Param && !t[j].Text.StartsWith("@@");
        var wraps = new List<(int s, int e, char k)>();
        for (int i = 0; i < t.Count; i++)
        {
            var x = t[i];
            if (x.Kind == K.Op && x.Text is "=" or "<>" or "!=" or "<" or ">" or "<=" or ">=")
            {
                char l = Left(i - 1), rk = Right(i + 1);
                if (l != 0 && Val(i + 1)) wraps.Add((i + 1, i + 1, l));
                else if (rk != 0 && Val(i - 1)) wraps.Add((i - 1, i - 1, rk));
            }
            else if (x.Is("BETWEEN") || (x.Is("IN") && i + 1 < t.Count && t[i + 1].IsOp("(")))
            {
                char l = Left(i > 0 && t[i - 1].Is("NOT") ? i - 2 : i - 1);
                if (l == 0) continue;
                if (x.Is("BETWEEN")) { if (Val(i + 1)) wraps.Add((i + 1, i + 1, l)); if (Val(i + 3) && t[i + 2].Is("AND")) wraps.Add((i + 3, i + 3, l)); }
                else if (!t[i + 2].Is("SELECT"))
                    for (int j = i + 2, m = Match(t, i + 1); j < m; j++)
                        if (Val(j) && (t[j - 1].IsOp("(") || t[j - 1].IsOp(",")) && (t[j + 1].IsOp(",") || t[j + 1].IsOp(")"))) wraps.Add((j, j, l));
            }
        }
        if (t.Count > 3 && t[0].Is("INSERT"))   // INSERT [INTO] t (cols) VALUES (..), (..)
        {
            int j = t[1].Is("INTO") ? 2 : 1;
            if (sc.Tables.TryGetValue(t[j].Text, out var cols) && t[j + 1].IsOp("("))
            {
                int m = Match(t, j + 1);
                var names = Split(t, j + 2, m).Select(c => c.Count == 1 && cols.TryGetValue(c[0].Text, out var d) ? DeclKind(d) : '\0').ToList();
                if (m + 1 < t.Count && t[m + 1].Is("VALUES"))
                    for (int g = m + 2; g < t.Count && t[g].IsOp("("); )
                    {
                        int ge = Match(t, g), start = g + 1, col = 0;
                        for (int d = 0, k = g + 1; k <= ge; k++)
                        {
                            if (k == ge || (d == 0 && t[k].IsOp(",")))
                            {
                                if (col < names.Count && names[col] != 0 && k > start) wraps.Add((start, k - 1, names[col]));
                                col++; start = k + 1;
                            }
                            else if (t[k].IsOp("(")) d++; else if (t[k].IsOp(")")) d--;
                        }
                        g = ge + 1;
                        if (g < t.Count && t[g].IsOp(",")) g++;
                    }
            }
        }
        if (wraps.Count == 0) return t;
        var r = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            foreach (var w in wraps.Where(w => w.s == i))
                r.AddRange([Tok.Id(w.k == 'B' ? "tsql_bit" : w.k == 'D' ? "tsql_dt" : "tsql_time"), Tok.Op("(")]);
            r.Add(t[i]);
            foreach (var _ in wraps.Where(w => w.e == i)) r.Add(Tok.Op(")"));
        }
        return r;
    }

    // ---- DDL ----
    public static string CreateTable(List<Tok> t, Schema sc)
    {
        int p = t.FindIndex(x => x.IsOp("("));
        int m = Match(t, p);
        string name = BareName(string.Concat(t.GetRange(2, p - 2).Select(x => x.Text)));
        var defs = Split(t, p + 1, m);
        bool identity = defs.Any(d => d.Any(x => x.Is("IDENTITY")));
        var outDefs = new List<string>();
        foreach (var d in defs)
        {
            if (d.Count == 0) continue;
            if (d[0].Is("CONSTRAINT") || d[0].Is("PRIMARY") || d[0].Is("UNIQUE") || d[0].Is("FOREIGN") || d[0].Is("CHECK"))
            {
                // A table with an IDENTITY column loses any table-level constraint that mentions
                // PRIMARY here, because the IDENTITY column itself becomes the primary key; SQL
                // Server keeps the declared key.
                if (!(identity && d.Any(x => x.Is("PRIMARY"))))
                    outDefs.Add(Join(d.Where(x => !x.Is("CLUSTERED") && !x.Is("NONCLUSTERED"))));
            }
            else outDefs.Add(ColumnDef(d, false, sc));
        }
        return $"CREATE TABLE \"{name}\" ({string.Join(", ", outDefs)})";
    }

    // One column definition: keeps the declared type (SQLite keeps it for us), text gets a case-insensitive collation.
    public static string ColumnDef(List<Tok> d, bool alterAdd, Schema sc)
    {
        var name = d[0].ToString();
        int i = 2;
        string type = d.Count > 1 ? d[1].Text.ToUpperInvariant() : "NVARCHAR";
        if (i < d.Count && d[i].IsOp("("))
        {
            int m = Match(d, i);
            var args = string.Concat(d.GetRange(i, m - i + 1).Select(x => x.Text));
            // Declared lengths such as NVARCHAR(50) stay only as text of the type name: SQLite
            // does not enforce them, whereas SQL Server rejects longer values.
            if (!args.Contains("MAX", StringComparison.OrdinalIgnoreCase)) type += args;
            i = m + 1;
        }
        bool text = type.Contains("CHAR") || type.Contains("TEXT"), bit = type.StartsWith("BIT");
        var rest = new List<string>();
        for (; i < d.Count; i++)
        {
            var x = d[i];
            if (x.Is("IDENTITY"))
            {
                if (i + 1 < d.Count && d[i + 1].IsOp("(")) i = Match(d, i + 1);
                // The seed and increment of IDENTITY(seed, increment) and every token after
                // IDENTITY are dropped, so values start at 1 and rise by 1, whereas SQL Server
                // honours both and does not make the column a primary key.
                return $"{name} INTEGER PRIMARY KEY AUTOINCREMENT";
            }
            if (x.Is("CLUSTERED") || x.Is("NONCLUSTERED")) continue;
            if (x.Is("CONSTRAINT")) { i++; continue; }
            // NOT NULL is dropped from a column added by ALTER TABLE here; SQL Server keeps that
            // constraint.
            if (x.Is("NOT") && alterAdd && i + 1 < d.Count && d[i + 1].Is("NULL")) { i++; continue; }
            if (x.Is("DEFAULT") && i + 1 < d.Count)
            {
                int s = ++i;
                if (d[i].IsOp("(")) i = Match(d, i);
                else if (d[i].IsOp("-")) i++;
                else if (i + 1 < d.Count && d[i + 1].IsOp("(")) i = Match(d, i + 1);
                var expr = d.GetRange(s, i - s + 1).Select(z => bit && z.Kind == K.Str && z.Text is "True" or "true" or "False" or "false"
                    ? new Tok(K.Num, z.Text.Equals("true", StringComparison.OrdinalIgnoreCase) ? "1" : "0") : z).ToList();
                rest.Add("DEFAULT (" + Join(Translate(expr, sc, out _)) + ")");
                continue;
            }
            rest.Add(x.ToString());
        }
        return $"{name} {type} {string.Join(" ", rest)}{(text ? " COLLATE CI" : "")}";
    }
}
