// Part of the SQL Server stand-in (see Program.cs): turns the T-SQL the program sends into SQLite SQL.
// Only what SQLite would refuse or read differently is rewritten: [names], N'..', dbo., TOP n, ISNULL,
// + between strings (tsql_add decides at run time, as SQL Server's type precedence does), the
// INFORMATION_SCHEMA views and sysobjects (temp views), and calls of functions made with CREATE FUNCTION.
using System.Text;

namespace SqlServerStandIn;

/// <summary>
/// Turns T-SQL text into tokens whose parentheses become nested Group tokens, then Split cuts the
/// tokens into statements. Rewrite changes them for SQLite, and Emit writes them back as text,
/// while Column rebuilds one CREATE TABLE column definition. The error numbers it throws follow SQL
/// Server's.
/// </summary>
enum K { Str, Ident, QIdent, Num, Param, Op, Comma, Dot, Semi, Group }

sealed class Tok
{
    public K Kind;
    public string Text;            // Str: the literal with quotes; QIdent: the bare name; Group: unused
    public List<Tok> Items;        // Group: the tokens between the parentheses
    public Tok(K kind, string text) { Kind = kind; Text = text; }
    public string Up => Kind == K.Ident ? Text.ToUpperInvariant() : null;
    public bool Is(string kw) => Kind == K.Ident && string.Equals(Text, kw, StringComparison.OrdinalIgnoreCase);
    public bool IsName => Kind == K.Ident || Kind == K.QIdent;
    public string Name => Text;
    public static Tok Group(List<Tok> items) => new Tok(K.Group, "") { Items = items };
}

sealed class Routine { public string Name; public List<string> Params = new(); public string Body; }

sealed class SqlError : Exception
{
    public int Number;
    public SqlError(int number, string message) : base(message) { Number = number; }
}

static class Translator
{
    // ---------- tokens ----------
    public static List<Tok> Tokenize(string sql)
    {
        var list = new List<Tok>();
        int i = 0, n = sql.Length;
        while (i < n)
        {
            char c = sql[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && sql[i + 1] == '-') { while (i < n && sql[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && sql[i + 1] == '*')
            {
                int e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal);
                i = e < 0 ? n : e + 2; continue;
            }
            if ((c == 'N' || c == 'n') && i + 1 < n && sql[i + 1] == '\'') { i++; c = '\''; }
            if (c == '\'')
            {
                var sb = new StringBuilder("'"); i++;
                while (true)
                {
                    if (i >= n) throw new SqlError(105, "Unclosed quotation mark after the character string '" + sb.ToString(1, sb.Length - 1) + "'.");
                    if (sql[i] == '\'') { if (i + 1 < n && sql[i + 1] == '\'') { sb.Append("''"); i += 2; continue; } i++; break; }
                    sb.Append(sql[i++]);
                }
                list.Add(new Tok(K.Str, sb.Append('\'').ToString()));
                continue;
            }
            if (c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : '"';
                var sb = new StringBuilder(); i++;
                while (true)
                {
                    if (i >= n) throw new SqlError(105, "Unclosed quotation mark after the character string '" + sb + "'.");
                    if (sql[i] == close) { if (i + 1 < n && sql[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; }
                    sb.Append(sql[i++]);
                }
                list.Add(new Tok(K.QIdent, sb.ToString()));
                continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(sql[i + 1])))
            {
                int s = i;
                while (i < n && (char.IsDigit(sql[i]) || sql[i] == '.')) i++;
                if (i < n && (sql[i] == 'e' || sql[i] == 'E') && i + 1 < n && (char.IsDigit(sql[i + 1]) || sql[i + 1] == '-' || sql[i + 1] == '+'))
                { i += 2; while (i < n && char.IsDigit(sql[i])) i++; }
                list.Add(new Tok(K.Num, sql.Substring(s, i - s)));
                continue;
            }
            if (c == '@' || c == '#' || c == '_' || char.IsLetter(c))
            {
                int s = i; i++;
                while (i < n && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '@' || sql[i] == '#' || sql[i] == '$')) i++;
                string w = sql.Substring(s, i - s);
                list.Add(new Tok(c == '@' ? K.Param : K.Ident, w));
                continue;
            }
            if (c == ',') { list.Add(new Tok(K.Comma, ",")); i++; continue; }
            if (c == '.') { list.Add(new Tok(K.Dot, ".")); i++; continue; }
            if (c == ';') { list.Add(new Tok(K.Semi, ";")); i++; continue; }
            string two = i + 1 < n ? sql.Substring(i, 2) : "";
            if (two == "<>" || two == "!=" || two == "<=" || two == ">=" || two == "||" || two == "!<" || two == "!>")
            { list.Add(new Tok(K.Op, two)); i += 2; continue; }
            list.Add(new Tok(K.Op, c.ToString())); i++;
        }
        return Nest(list);
    }

    static List<Tok> Nest(List<Tok> flat)
    {
        var stack = new Stack<List<Tok>>();
        var cur = new List<Tok>();
        foreach (var t in flat)
        {
            if (t.Kind == K.Op && t.Text == "(") { stack.Push(cur); cur = new List<Tok>(); continue; }
            if (t.Kind == K.Op && t.Text == ")")
            {
                if (stack.Count == 0) throw new SqlError(102, "Incorrect syntax near ')'.");
                var g = Tok.Group(cur); cur = stack.Pop(); cur.Add(g); continue;
            }
            cur.Add(t);
        }
        if (stack.Count > 0) throw new SqlError(102, "Incorrect syntax near '('.");
        return cur;
    }

    public static string Emit(IEnumerable<Tok> toks)
    {
        var sb = new StringBuilder();
        foreach (var t in toks)
        {
            if (sb.Length > 0) sb.Append(' ');
            switch (t.Kind)
            {
                case K.QIdent: sb.Append('"').Append(t.Text.Replace("\"", "\"\"")).Append('"'); break;
                case K.Group: sb.Append('(').Append(Emit(t.Items)).Append(')'); break;
                case K.Param: sb.Append(t.Text.ToLowerInvariant()); break;
                default: sb.Append(t.Text); break;
            }
        }
        return sb.ToString();
    }

    public static string Quote(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";

    // ---------- statements ----------
    static readonly HashSet<string> Starters = new(StringComparer.OrdinalIgnoreCase)
    { "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "USE", "SET", "DECLARE" };

    public static List<List<Tok>> Split(List<Tok> toks)
    {
        var res = new List<List<Tok>>();
        var cur = new List<Tok>();
        foreach (var t in toks)
        {
            if (t.Kind == K.Semi) { if (cur.Count > 0) res.Add(cur); cur = new List<Tok>(); continue; }
            if (cur.Count > 0 && StartsNew(t, cur)) { res.Add(cur); cur = new List<Tok>(); }
            cur.Add(t);
        }
        if (cur.Count > 0) res.Add(cur);
        return res;
    }

    static bool StartsNew(Tok t, List<Tok> cur)
    {
        string first = cur[0].Up;
        if (first == "USE") return cur.Count >= 2;
        if (t.Kind != K.Ident || !Starters.Contains(t.Text)) return false;
        string prev = cur[^1].Up;
        switch (t.Up)
        {
            case "SELECT":
                if (prev is "UNION" or "ALL" or "EXCEPT" or "INTERSECT" or "AS") return false;
                if (first == "INSERT" && !cur.Any(x => x.Is("VALUES") || x.Is("SELECT"))) return false;
                return true;
            case "SET": return first != "UPDATE";
            case "DROP": return first != "ALTER";
            case "UPDATE": case "DELETE": return prev != "ON";
            default: return true;
        }
    }

    // ---------- expressions ----------
    static readonly HashSet<string> Boundary = new(StringComparer.OrdinalIgnoreCase)
    {
        "SELECT","DISTINCT","FROM","WHERE","AND","OR","NOT","LIKE","ESCAPE","IN","IS","BETWEEN","AS","ON","JOIN",
        "LEFT","RIGHT","INNER","OUTER","CROSS","FULL","GROUP","ORDER","BY","HAVING","UNION","ALL","EXCEPT","INTERSECT",
        "SET","VALUES","INTO","UPDATE","INSERT","DELETE","CASE","WHEN","THEN","ELSE","END","LIMIT","ASC","DESC","EXISTS",
        "RETURN","DEFAULT","COLLATE","TOP","WITH","PRIMARY","KEY","CONSTRAINT","CHECK","REFERENCES"
    };
    static readonly HashSet<string> Compare = new() { "=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>" };

    /// <summary>Rewrites one list of tokens (a statement or the inside of parentheses), depth first.</summary>
    public static List<Tok> Rewrite(List<Tok> toks, Func<string, Routine> routines)
    {
        var outp = new List<Tok>();
        string limit = null;
        for (int i = 0; i < toks.Count; i++)
        {
            var t = toks[i];
            Tok Next(int k) => i + k < toks.Count ? toks[i + k] : null;
            if (t.Kind == K.Group) { outp.Add(Tok.Group(Rewrite(t.Items, routines))); continue; }
            // dbo.X, [dbo].[X]: one schema only
            if (t.IsName && string.Equals(t.Text, "dbo", StringComparison.OrdinalIgnoreCase) && Next(1)?.Kind == K.Dot && Next(2) != null && Next(2).IsName)
            {
                var name = Next(2);
                var r = routines(name.Text);
                if (r != null && Next(3)?.Kind == K.Group)
                {
                    outp.Add(Tok.Group(Rewrite(Inline(r, Next(3).Items), routines)));
                    i += 3; continue;
                }
                i += 1; continue;   // drop "dbo" and ".", keep the name
            }
            if (t.IsName && string.Equals(t.Text, "INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) && Next(1)?.Kind == K.Dot && Next(2) != null && Next(2).IsName)
            {
                outp.Add(new Tok(K.QIdent, "INFORMATION_SCHEMA_" + Next(2).Text.ToUpperInvariant()));
                i += 2; continue;
            }
            // SQL Server's ISNULL returns the type of its first argument, so a longer replacement
            // value is cut to fit. SQLite's IFNULL keeps the replacement value as it is.
            if (t.Is("ISNULL") && Next(1)?.Kind == K.Group) { outp.Add(new Tok(K.Ident, "IFNULL")); continue; }
            if (t.Is("TOP") && outp.Count > 0 && (outp[^1].Is("SELECT") || outp[^1].Is("DISTINCT") || outp[^1].Is("ALL")))
            {
                var nt = Next(1);
                if (nt?.Kind == K.Num) limit = nt.Text;
                else if (nt?.Kind == K.Group && nt.Items.Count == 1 && (nt.Items[0].Kind is K.Num or K.Param)) limit = Emit(nt.Items);
                else throw new SqlError(102, "Incorrect syntax near 'TOP'.");
                // SQL Server accepts TOP n PERCENT; here it is refused with error 50000.
                if (Next(2)?.Is("PERCENT") == true) throw new SqlError(50000, "TOP ... PERCENT is not supported by the stand-in.");
                i++; continue;
            }
            outp.Add(t);
        }
        outp = Additions(outp);
        if (limit != null) { outp.Add(new Tok(K.Ident, "LIMIT")); outp.Add(new Tok(K.Num, limit)); }
        return outp;
    }

    static List<Tok> Inline(Routine r, List<Tok> argToks)
    {
        var args = new List<List<Tok>> { new() };
        foreach (var a in argToks) { if (a.Kind == K.Comma) args.Add(new()); else args[^1].Add(a); }
        if (argToks.Count == 0) args.Clear();
        // Too many arguments also gives error 313 here. SQL Server reports too many arguments with
        // a different error, 8144.
        if (args.Count != r.Params.Count)
            throw new SqlError(313, "An insufficient number of arguments were supplied for the procedure or function dbo." + r.Name + ".");
        var body = Tokenize(r.Body);
        return Subst(body, r, args);
    }

    static List<Tok> Subst(List<Tok> body, Routine r, List<List<Tok>> args)
    {
        var res = new List<Tok>();
        foreach (var t in body)
        {
            if (t.Kind == K.Group) { res.Add(Tok.Group(Subst(t.Items, r, args))); continue; }
            int k = t.Kind == K.Param ? r.Params.FindIndex(p => string.Equals(p, t.Text, StringComparison.OrdinalIgnoreCase)) : -1;
            res.Add(k >= 0 ? Tok.Group(args[k]) : t);
        }
        return res;
    }

    /// <summary>a + b becomes tsql_add(a, b) in every chain of + and - between boundaries.</summary>
    static List<Tok> Additions(List<Tok> toks)
    {
        var res = new List<Tok>();
        var seg = new List<Tok>();
        foreach (var t in toks)
        {
            bool boundary = t.Kind is K.Comma or K.Semi || (t.Kind == K.Op && Compare.Contains(t.Text)) || (t.Kind == K.Ident && Boundary.Contains(t.Text));
            if (boundary) { res.AddRange(Chain(seg)); seg.Clear(); res.Add(t); }
            else seg.Add(t);
        }
        res.AddRange(Chain(seg));
        return res;
    }

    static List<Tok> Chain(List<Tok> seg)
    {
        if (!seg.Any(t => t.Kind == K.Op && t.Text == "+")) return new List<Tok>(seg);
        var operands = new List<List<Tok>> { new() };
        var ops = new List<string>();
        bool expectOperand = true;
        int end = seg.Count;
        for (int i = 0; i < seg.Count; i++)
        {
            var t = seg[i];
            if (t.Kind == K.Op)
            {
                if (!expectOperand && (t.Text == "+" || t.Text == "-")) { ops.Add(t.Text); operands.Add(new()); expectOperand = true; continue; }
                if (!expectOperand) expectOperand = true;
                operands[^1].Add(t); continue;
            }
            if (t.Kind == K.Dot) { operands[^1].Add(t); expectOperand = true; continue; }
            if (t.Kind == K.Group && !expectOperand && i > 0 && seg[i - 1].IsName) { operands[^1].Add(t); continue; }
            if (!expectOperand) { end = i; break; }   // an alias without AS
            operands[^1].Add(t); expectOperand = false;
        }
        if (!ops.Contains("+")) return new List<Tok>(seg);
        var acc = operands[0];
        for (int k = 0; k < ops.Count; k++)
        {
            if (ops[k] == "+")
            {
                var inner = new List<Tok>(acc) { new Tok(K.Comma, ",") };
                inner.AddRange(operands[k + 1]);
                acc = new List<Tok> { new Tok(K.Ident, "tsql_add"), Tok.Group(inner) };
            }
            else
            {
                acc = new List<Tok>(acc) { new Tok(K.Op, "-") };
                acc.AddRange(operands[k + 1]);
            }
        }
        acc.AddRange(seg.Skip(end));
        return acc;
    }

    // ---------- CREATE TABLE / ALTER TABLE ----------
    public sealed class ColumnDef { public string Name; public string Sql; public bool Identity; public bool Pk; }

    /// <summary>One column definition as SQLite SQL; text columns compare as SQL Server's case-insensitive collation and
    /// refuse values longer than their declared length.</summary>
    public static ColumnDef Column(List<Tok> def, Func<string, Routine> routines)
    {
        if (def.Count < 2 || !def[0].IsName) throw new SqlError(102, "Incorrect syntax near '" + (def.Count > 0 ? Emit(def.Take(1)) : "") + "'.");
        var c = new ColumnDef { Name = def[0].Text };
        int i = 1;
        string type = def[i].Text.ToUpperInvariant(); i++;
        string size = null;
        if (i < def.Count && def[i].Kind == K.Group) { size = Emit(def[i].Items); i++; }
        bool text = type.Contains("CHAR") || type.Contains("TEXT");
        var sb = new StringBuilder(Quote(c.Name)).Append(' ').Append(type);
        if (size != null) sb.Append('(').Append(size.Replace(" ", "")).Append(')');
        bool notNull = false; string dflt = null;
        while (i < def.Count)
        {
            var t = def[i];
            // SQL Server starts and steps the identity by the seed and increment in the
            // parentheses; here they are skipped.
            if (t.Is("IDENTITY")) { c.Identity = true; i++; if (i < def.Count && def[i].Kind == K.Group) i++; continue; }
            if (t.Is("NOT") && i + 1 < def.Count && def[i + 1].Is("NULL")) { notNull = true; i += 2; continue; }
            if (t.Is("NULL")) { i++; continue; }
            if (t.Is("PRIMARY") && i + 1 < def.Count && def[i + 1].Is("KEY")) { c.Pk = true; i += 2; continue; }
            if (t.Is("CLUSTERED") || t.Is("NONCLUSTERED") || t.Is("ROWGUIDCOL") || t.Is("SPARSE")) { i++; continue; }
            if (t.Is("CONSTRAINT")) { i += 2; continue; }
            // The declared collation is skipped, and every text column gets TR_CI below whatever
            // it declared. SQL Server uses the declared collation.
            if (t.Is("COLLATE")) { i += 2; continue; }
            if (t.Is("DEFAULT"))
            {
                i++;
                var e = new List<Tok>();
                if (i < def.Count && def[i].Kind == K.Op && (def[i].Text == "-" || def[i].Text == "+")) e.Add(def[i++]);
                if (i < def.Count) e.Add(def[i++]);
                if (i < def.Count && def[i].Kind == K.Group && e[^1].IsName) e.Add(def[i++]);
                dflt = Emit(Rewrite(e, routines));
                continue;
            }
            throw new SqlError(102, "Incorrect syntax near '" + Emit(new[] { t }) + "'.");
        }
        if (notNull && !c.Identity) sb.Append(" NOT NULL");
        if (dflt != null) sb.Append(" DEFAULT (").Append(dflt).Append(')');
        if (text) sb.Append(" COLLATE TR_CI");
        if (!text && (type.Contains("INT") || type is "BIT" or "DECIMAL" or "NUMERIC" or "FLOAT" or "REAL" or "MONEY" or "SMALLMONEY"))
            sb.Append(" CHECK (typeof(").Append(Quote(c.Name)).Append(") IN ('integer', 'real', 'null'))");
        // A value longer than the declared length fails this CHECK here. SQL Server raises its own
        // truncation error instead.
        if (text && size != null && int.TryParse(size, out int len))
            sb.Append(" CHECK (length(").Append(Quote(c.Name)).Append(") <= ").Append(len).Append(')');
        c.Sql = sb.ToString();
        return c;
    }

    public static List<List<Tok>> CommaSplit(List<Tok> toks)
    {
        var res = new List<List<Tok>> { new() };
        foreach (var t in toks) { if (t.Kind == K.Comma) res.Add(new()); else res[^1].Add(t); }
        res.RemoveAll(l => l.Count == 0);
        return res;
    }

    /// <summary>Reads a table name at toks[i] (dbo.X, [dbo].[X], X) and moves i past it.</summary>
    public static string TableName(List<Tok> toks, ref int i)
    {
        if (i >= toks.Count || !toks[i].IsName) throw new SqlError(102, "Incorrect syntax near '" + (i < toks.Count ? Emit(toks.Skip(i).Take(1)) : "") + "'.");
        string name = toks[i++].Text;
        while (i + 1 < toks.Count && toks[i].Kind == K.Dot && toks[i + 1].IsName) { name = toks[i + 1].Text; i += 2; }
        return name;
    }

    public static List<string> KeyColumns(Tok group)
    {
        var cols = new List<string>();
        foreach (var part in CommaSplit(group.Items)) cols.Add(part[0].Text);
        return cols;
    }
}
