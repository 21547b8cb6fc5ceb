// Part of the SQL Server stand-in (see Program.cs): rewrites T-SQL to PostgreSQL, only as far as the SQL
// this project sends needs it: what LINQ to SQL generates, the raw SQL in PMLite, what SqlClient sends
// by itself, and the schema script (CREATE DATABASE / USE / CREATE TABLE).
using System.Text;

// A rewritten statement. Kind: select, insert, update, delete, use, begin, commit, rollback, noop, other;
// if (Sql is the condition as a query, Then/Else the statements); exec (sp_executesql: Sql, Args name = value).
record Stmt(string Sql, string Kind, string Arg = null)
{
    public Stmt Then, Else;
    public List<(string Name, string Value)> Args;
}

static class TSql
{
    // Token kinds: w word, q [quoted] name, s string, n number, p @param, v @@variable, o other.
    record Tok(char K, string T)
    {
        public bool Is(string w) => K == 'w' && T.Equals(w, StringComparison.OrdinalIgnoreCase);
        public bool Name => K == 'w' || K == 'q';
    }

    static List<Tok> Lex(string s)
    {
        var r = new List<Tok>();
        for (int i = 0; i < s.Length;)
        {
            char c = s[i];
            int j = i + 1;
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && j < s.Length && s[j] == '-') { while (j < s.Length && s[j] != '\n') j++; i = j; continue; }
            if (c == '/' && j < s.Length && s[j] == '*') { j = s.IndexOf("*/", j + 1); i = j < 0 ? s.Length : j + 2; continue; }
            if ((c == 'N' || c == 'n') && j < s.Length && s[j] == '\'') { i++; continue; }
            if (c == '\'' || c == '[' || c == '"')
            {
                char end = c == '[' ? ']' : c;
                while (j < s.Length && (s[j] != end || (j + 1 < s.Length && s[j + 1] == end && ++j > 0))) j++;
                string body = s.Substring(i + 1, Math.Min(j, s.Length) - i - 1);
                r.Add(c == '\'' ? new Tok('s', "'" + body + "'") : new Tok('q', body.Replace("]]", "]").Replace("\"\"", "\"")));
                i = j + 1; continue;
            }
            if (c == '@' || char.IsLetter(c) || c == '_' || c == '#')
            {
                while (j < s.Length && (char.IsLetterOrDigit(s[j]) || s[j] is '_' or '#' or '$' or '@')) j++;
                string w = s.Substring(i, j - i);
                r.Add(w.StartsWith("@@") ? new Tok('v', w.ToLowerInvariant()) : w[0] == '@' ? new Tok('p', w.ToLowerInvariant()) : new Tok('w', w));
                i = j; continue;
            }
            if (char.IsDigit(c) || (c == '.' && j < s.Length && char.IsDigit(s[j])))
            {
                while (j < s.Length && (char.IsDigit(s[j]) || s[j] == '.' || ((s[j] is 'e' or 'E') && j + 1 < s.Length && (char.IsDigit(s[j + 1]) || s[j + 1] is '-' or '+') && ++j > 0))) j++;
                r.Add(new Tok('n', s.Substring(i, j - i))); i = j; continue;
            }
            string two = j < s.Length ? s.Substring(i, 2) : "";
            if (two is "<=" or ">=" or "<>" or "!=" or "||") { r.Add(new Tok('o', two)); i += 2; continue; }
            r.Add(new Tok('o', c.ToString())); i++;
        }
        return r;
    }

    static readonly string[] Starts = { "select", "insert", "update", "delete", "use", "set", "declare", "begin", "commit", "rollback", "create", "alter", "drop", "exec", "execute", "truncate", "if", "else", "print" };

    // Splits a batch into statements at ';' and where a new statement starts without one (LINQ to SQL's
    // "INSERT ... VALUES (...)  SELECT CONVERT(Int,SCOPE_IDENTITY())"), and rewrites each.
    public static List<Stmt> Batch(string sql, bool script = false)
    {
        var toks = Lex(sql);
        var stmts = new List<List<Tok>> { new() };
        int depth = 0;
        foreach (var t in toks)
        {
            var cur = stmts[^1];
            if (t.T == "(") depth++;
            if (t.T == ")") depth--;
            if (depth == 0 && t.K == 'o' && t.T == ";") { if (cur.Count > 0) stmts.Add(new()); continue; }
            if (depth == 0 && cur.Count > 0 && t.K == 'w' && Starts.Contains(t.T.ToLowerInvariant()) && !Continues(cur, t)) stmts.Add(cur = new());
            cur.Add(t);
        }
        stmts.RemoveAll(s => s.Count == 0);
        var r = new List<Stmt>();
        for (int i = 0; i < stmts.Count; i++) r.Add(Build(stmts, ref i, script));
        return r;
    }

    // IF cond stmt [ELSE stmt], as SqlClient's GetSchema sends it.
    static Stmt Build(List<List<Tok>> l, ref int i, bool script)
    {
        if (!l[i][0].Is("if")) return Statement(l[i], script);
        var st = new Stmt($"SELECT CASE WHEN {Emit(l[i], 1, l[i].Count, false)} THEN 1 ELSE 0 END", "if");
        if (++i < l.Count) st.Then = Build(l, ref i, script);
        if (i + 1 < l.Count && l[i + 1][0].Is("else"))
        {
            l[++i].RemoveAt(0);
            if (l[i].Count == 0) i++;
            if (i < l.Count) st.Else = Build(l, ref i, script);
        }
        return st;
    }

    static bool Continues(List<Tok> cur, Tok t)
    {
        var first = cur[0]; var prev = cur[^1];
        if (prev.Is("union") || prev.Is("all") || prev.Is("except") || prev.Is("intersect") || prev.Is("as") && first.Is("create")) return true;
        if (t.Is("select")) return first.Is("insert") && !cur.Any(x => x.Is("values") || x.Is("select"));
        if (t.Is("set")) return first.Is("update") && !cur.Any(x => x.Is("set"));
        if (t.Is("if")) return first.Is("drop") || first.Is("create") || first.Is("alter"); // DROP TABLE IF EXISTS
        if (t.Is("else")) return cur.Count(x => x.Is("case")) > cur.Count(x => x.Is("end"));
        return (t.Is("update") || t.Is("delete")) && (prev.Is("on") || prev.Is("for"));
    }

    static Stmt Statement(List<Tok> s, bool script)
    {
        string w0 = s[0].K == 'w' ? s[0].T.ToLowerInvariant() : "", w1 = s.Count > 1 && s[1].K == 'w' ? s[1].T.ToLowerInvariant() : "";
        switch (w0)
        {
            case "use": return new Stmt(null, "use", s[1].T);
            // SQL Server applies SET options such as NOCOUNT or TEXTSIZE to the session. Here
            // every SET statement becomes a noop, and nothing is sent to PostgreSQL for it.
            case "set": return new Stmt(null, "noop"); // session options (NOCOUNT, ANSI_..., TEXTSIZE, ...)
            case "begin" when w1 is "tran" or "transaction" or "": return new Stmt("BEGIN", "begin");
            case "commit": return new Stmt("COMMIT", "commit");
            case "rollback": return new Stmt("ROLLBACK", "rollback");
            case "exec" or "execute" when w1 == "sp_executesql":
                {
                    var cs = Commas(s, 1, s.Count); cs.Add(s.Count);
                    var args = new List<(string, string)>();
                    for (int k = 2; k < cs.Count; k++)
                        if (s[cs[k - 1] + 1].K == 'p' && s[cs[k - 1] + 2].T == "=") args.Add((s[cs[k - 1] + 1].T.TrimStart('@'), s[cs[k - 1] + 3].T));
                    return new Stmt(s[2].T[1..^1].Replace("''", "'"), "exec") { Args = args };
                }
            case "exec" or "execute":
                {
                    // EXEC [@ret =] proc [@arg =] value, ...
                    int at = s[1].K == 'p' && s[2].T == "=" ? 3 : 1, n = NameLen(s, at);
                    var list = new List<string>();
                    var cs = Commas(s, at + n - 1, s.Count); cs.Insert(0, at + n - 1); cs.Add(s.Count);
                    for (int k = 1; k < cs.Count && cs[k] > cs[k - 1] + 1; k++)
                    {
                        int v = cs[k - 1] + 1;
                        bool named = s[v].K == 'p' && s[v + 1].T == "=";
                        list.Add((named ? s[v].T[1..] + " => " : "") + Emit(s, named ? v + 2 : v, cs[k], false));
                    }
                    // EXEC becomes SELECT * FROM proc(...), a PostgreSQL function call rather than
                    // a stored procedure call. Named arguments take PostgreSQL's name => value
                    // form.
                    return new Stmt($"SELECT * FROM {Emit(s, at, at + n, false).Replace(" ", "")}({string.Join(", ", list)})", "call", at == 3 ? s[1].T[1..] : null);
                }
            case "create" when w1 == "database":
                // CREATE DATABASE makes a schema inside the current PostgreSQL database, not a
                // separate database as SQL Server does.
                return new Stmt($"CREATE SCHEMA IF NOT EXISTS {Ident(s[2])}; COMMENT ON SCHEMA {Ident(s[2])} IS '{s[2].T.Trim('\'')}'", "other");
        }
        if (w0 == "delete" && s.Count > 1 && !s[1].Is("from")) s.Insert(1, new Tok('w', "FROM"));
        if (w0 == "update") DropSelfFrom(s);
        bool ddl = w0 is "create" or "alter";
        string sql = Emit(s, 0, s.Count, ddl);
        // In script mode an existing table is left as it is, where SQL Server's CREATE TABLE
        // raises an error. Substring(13) cuts off the emitted "CREATE TABLE " prefix, which is 13
        // characters long.
        if (script && w0 == "create" && w1 == "table") sql = "CREATE TABLE IF NOT EXISTS " + sql.Substring(13);
        return new Stmt(sql, w0 is "select" or "insert" or "update" or "delete" ? w0 : "other");
    }

    // "UPDATE t SET ... FROM t WHERE ...": in PostgreSQL the FROM would join the table to itself.
    static void DropSelfFrom(List<Tok> s)
    {
        int n = NameLen(s, 1), depth = 0;
        for (int i = 1 + n; i < s.Count; i++)
        {
            depth += s[i].T == "(" ? 1 : s[i].T == ")" ? -1 : 0;
            if (depth != 0 || !s[i].Is("from")) continue;
            int m = NameLen(s, i + 1);
            bool same = m == n && Enumerable.Range(0, n).All(k => s[1 + k].T.Equals(s[i + 1 + k].T, StringComparison.OrdinalIgnoreCase));
            bool alone = i + 1 + m >= s.Count || s[i + 1 + m].Is("where");
            if (same && alone) s.RemoveRange(i, m + 1);
            return;
        }
    }

    static int NameLen(List<Tok> s, int i)
    {
        int j = i;
        while (j < s.Count && (s[j].Name || s[j].T == ".")) { if (s[j].Name && j + 1 < s.Count && s[j + 1].Name) { j++; break; } j++; }
        return j - i;
    }

    /// <summary>
    /// Bracketed or double-quoted names are lowercased before quoting, so they match the lowercase
    /// form that PostgreSQL folds unquoted names to.
    /// </summary>
    static string Ident(Tok t) => t.K == 'q' ? "\"" + t.T.ToLowerInvariant().Replace("\"", "\"\"") + "\"" : t.T;

    static int Close(List<Tok> s, int open)
    {
        for (int d = 0, i = open; i < s.Count; i++)
            if (s[i].T == "(" && s[i].K == 'o') d++;
            else if (s[i].T == ")" && s[i].K == 'o' && --d == 0) return i;
        return s.Count - 1;
    }

    // Top-level commas of the parenthesised list s[open..close].
    static List<int> Commas(List<Tok> s, int open, int close)
    {
        var r = new List<int>();
        for (int i = open + 1; i < close; i++)
            if (s[i].T == "(") i = Close(s, i);
            else if (s[i].T == ",") r.Add(i);
        return r;
    }

    static readonly Dictionary<string, string> Types = new(StringComparer.OrdinalIgnoreCase)
    {
        ["datetime"] = "timestamp", ["datetime2"] = "timestamp", ["smalldatetime"] = "timestamp", ["bit"] = "boolean",
        ["nvarchar"] = "varchar", ["nchar"] = "char", ["ntext"] = "text", ["image"] = "bytea", ["binary"] = "bytea",
        ["varbinary"] = "bytea", ["uniqueidentifier"] = "uuid", ["money"] = "numeric(19,4)", ["smallmoney"] = "numeric(10,4)", ["float"] = "float8",
    };

    static string Type(List<Tok> s, int a, int b)
    {
        var sb = new StringBuilder();
        for (int i = a; i < b; i++)
        {
            if (s[i].K == 'w' && Types.TryGetValue(s[i].T, out var pg))
            {
                sb.Append(pg).Append(' ');
                if (pg is "bytea" or "timestamp" or "numeric(19,4)" && i + 1 < b && s[i + 1].T == "(") i = Close(s, i + 1);
            }
            else if (s[i].T == "(" && i + 2 < b && s[i + 1].Is("max")) i += 2;
            else sb.Append(Ident(s[i])).Append(' ');
        }
        return sb.ToString().Trim().Replace(" (", "(").Replace("( ", "(").Replace(" )", ")").Replace(" ,", ",");
    }

    // Emits s[a..b) as PostgreSQL. ddl: column types of CREATE TABLE are mapped too.
    static string Emit(List<Tok> s, int a, int b, bool ddl)
    {
        var o = new StringBuilder();
        string limit = null;
        for (int i = a; i < b; i++)
        {
            var t = s[i];
            bool call = i + 1 < b && s[i + 1].T == "(" && s[i + 1].K == 'o';
            string w = t.K == 'w' ? t.T.ToLowerInvariant() : null;
            if (o.Length > 0) o.Append(' ');
            if (w == "top" && i > a && (s[i - 1].Is("select") || s[i - 1].Is("distinct")) && limit == null)
            {
                int end = call ? Close(s, i + 1) : i + 1;
                limit = Emit(s, i + 1, end + 1, false);
                i = end; continue;
            }
            if (w == "convert" && call)
            {
                int c = Close(s, i + 1); var cs = Commas(s, i + 1, c);
                o.Append("CAST(").Append(Emit(s, cs[0] + 1, cs.Count > 1 ? cs[1] : c, ddl)).Append(" AS ").Append(Type(s, i + 2, cs[0])).Append(')');
                i = c; continue;
            }
            if (w == "cast" && call)
            {
                int c = Close(s, i + 1), asPos = c;
                for (int k = i + 2; k < c; k++) if (s[k].T == "(") k = Close(s, k); else if (s[k].Is("as")) asPos = k;
                o.Append("CAST(").Append(Emit(s, i + 2, asPos, ddl)).Append(" AS ").Append(Type(s, asPos + 1, c)).Append(')');
                i = c; continue;
            }
            // lastval() returns the last sequence value taken in the session from any scope.
            // Unlike SCOPE_IDENTITY, it can also return a value made by an insert in a trigger.
            if (w == "scope_identity" && call) { o.Append("lastval()"); i = Close(s, i + 1); continue; }
            if (w == "isnull" && call) { o.Append("coalesce"); continue; }
            if (w == "identity" && ddl) { o.Append("GENERATED BY DEFAULT AS IDENTITY"); if (call) i = Close(s, i + 1); continue; }
            // CLUSTERED and NONCLUSTERED are dropped, so no key or index is clustered, unlike in
            // SQL Server.
            if (w is "clustered" or "nonclustered") continue;
            if (ddl && w != null && Types.ContainsKey(w) && i > a && s[i - 1].Name)
            {
                int end = call ? Close(s, i + 1) + 1 : i + 1;
                o.Append(Type(s, i, end)); i = end - 1; continue;
            }
            if (t.T == "(" && t.K == 'o')
            {
                int c = Close(s, i);
                o.Append('(').Append(Emit(s, i + 1, c, ddl)).Append(')');
                i = c; continue;
            }
            if (t.Name && i + 1 < b && s[i + 1].T == ".")
            {
                // A dotted name: db.dbo.t and db..t become schema db, table t; dbo.t resolves through search_path.
                var parts = new List<Tok> { t };
                while (i + 1 < b && s[i + 1].T == ".")
                {
                    i++;
                    if (i + 1 < b && (s[i + 1].Name || s[i + 1].T == "*")) parts.Add(s[++i]);
                    else if (i + 1 < b && s[i + 1].T == ".") parts.Add(new Tok('w', ""));
                }
                if (parts.Count >= 3) parts = new() { parts[^3], parts[^1] };
                else if (parts.Count == 2 && parts[0].T.Equals("dbo", StringComparison.OrdinalIgnoreCase)) parts.RemoveAt(0);
                o.Append(string.Join(".", parts.Select(Ident)));
                continue;
            }
            if (t.K == 'v')
            {
                o.Append(t.T switch { "@@identity" => "lastval()", "@@version" => "version()", "@@spid" => "pg_backend_pid()", _ => t.T });
                continue;
            }
            o.Append(t.K == 'q' ? Ident(t) : t.T);
        }
        if (limit != null) o.Append(" LIMIT ").Append(limit);
        return o.ToString();
    }
}
