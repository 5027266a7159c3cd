// Stand-in for SQL Server: reads T-SQL into tokens and turns one statement into SQL that PostgreSQL runs.
using System.Globalization;
using System.Text;

namespace SqlServerStandIn;

enum K { Word, Ident, Str, Num, Var, Op, Bin }

sealed class Tok
{
    public K K; public string S;
    public Tok(K k, string s) { K = k; S = s; }
    public bool Is(string w) => K == K.Word && string.Equals(S, w, StringComparison.OrdinalIgnoreCase);
    public bool IsOp(string o) => K == K.Op && S == o;
    public bool IsName => K == K.Word || K == K.Ident;
    public override string ToString() => S;
}

static class Lexer
{
    public static List<Tok> Lex(string sql)
    {
        var r = new List<Tok>(); int i = 0, n = sql.Length;
        while (i < n)
        {
            char c = sql[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && sql[i + 1] == '-') { while (i < n && sql[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && sql[i + 1] == '*') { int e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal); i = e < 0 ? n : e + 2; continue; }
            if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < n && sql[i + 1] == '\''))
            {
                if (c != '\'') i++;
                i++; var sb = new StringBuilder();
                while (i < n) { if (sql[i] == '\'') { if (i + 1 < n && sql[i + 1] == '\'') { sb.Append('\''); i += 2; continue; } i++; break; } sb.Append(sql[i++]); }
                r.Add(new Tok(K.Str, sb.ToString())); continue;
            }
            if (c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : '"'; i++; var sb = new StringBuilder();
                while (i < n) { if (sql[i] == close) { if (i + 1 < n && sql[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; } sb.Append(sql[i++]); }
                r.Add(new Tok(K.Ident, sb.ToString())); continue;
            }
            if (c == '0' && i + 1 < n && (sql[i + 1] == 'x' || sql[i + 1] == 'X'))
            {
                int s = i += 2; while (i < n && Uri.IsHexDigit(sql[i])) i++;
                r.Add(new Tok(K.Bin, sql.Substring(s, i - s))); continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(sql[i + 1])))
            {
                int s = i; while (i < n && (char.IsDigit(sql[i]) || sql[i] == '.')) i++;
                if (i < n && (sql[i] == 'e' || sql[i] == 'E') && i + 1 < n && (char.IsDigit(sql[i + 1]) || sql[i + 1] == '-' || sql[i + 1] == '+')) { i += 2; while (i < n && char.IsDigit(sql[i])) i++; }
                r.Add(new Tok(K.Num, sql.Substring(s, i - s))); continue;
            }
            if (c == '@' || c == '#' || c == '_' || char.IsLetter(c))
            {
                int s = i++; while (i < n && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '@' || sql[i] == '#' || sql[i] == '$')) i++;
                var w = sql.Substring(s, i - s);
                r.Add(new Tok(c == '@' ? K.Var : K.Word, w)); continue;
            }
            if (i + 1 < n)
            {
                var two = sql.Substring(i, 2);
                if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "+=" or "-=" or "*=" or "/=" or "::" or "||")
                { r.Add(new Tok(K.Op, two)); i += 2; continue; }
            }
            r.Add(new Tok(K.Op, c.ToString())); i++;
        }
        return r;
    }

    /// <summary>Index of the ')' that closes the '(' at open.</summary>
    public static int Close(List<Tok> t, int open)
    {
        int d = 0;
        for (int i = open; i < t.Count; i++)
        {
            if (t[i].IsOp("(")) d++;
            else if (t[i].IsOp(")") && --d == 0) return i;
        }
        return t.Count - 1;
    }

    /// <summary>Splits t[from..to) on commas outside parentheses.</summary>
    public static List<List<Tok>> Split(List<Tok> t, int from, int to)
    {
        var r = new List<List<Tok>> { new() }; int d = 0;
        for (int i = from; i < to; i++)
        {
            if (t[i].IsOp("(")) d++; else if (t[i].IsOp(")")) d--;
            if (d == 0 && t[i].IsOp(",")) { r.Add(new()); continue; }
            r[^1].Add(t[i]);
        }
        return r;
    }
}

/// <summary>Turns one T-SQL statement into PostgreSQL; variables go through the binder.</summary>
sealed class Translator
{
    static readonly HashSet<string> Hints = new(StringComparer.OrdinalIgnoreCase) { "NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK", "TABLOCKX", "PAGLOCK", "XLOCK", "NOWAIT", "READCOMMITTED", "SERIALIZABLE", "REPEATABLEREAD" };
    // Words that PostgreSQL reserves and T-SQL leaves free for column names.
    static readonly HashSet<string> PgReserved = new(StringComparer.OrdinalIgnoreCase) { "analyse", "analyze", "array", "asymmetric", "both", "leading", "limit", "localtime", "localtimestamp", "placing", "returning", "symmetric", "trailing", "variadic", "verbose", "window", "lateral", "ilike", "similar", "binary", "collation", "concurrently", "freeze", "notnull", "overlaps", "tablesample", "initially", "deferrable", "user_name" };

    readonly Func<string, string> bind;
    public readonly Dictionary<string, string> Names = new(StringComparer.OrdinalIgnoreCase);
    public readonly Dictionary<string, string> Aliases = new(StringComparer.OrdinalIgnoreCase);
    public readonly HashSet<string> Calls = new(StringComparer.OrdinalIgnoreCase);
    public Translator(Func<string, string> bind) { this.bind = bind; }

    public string Translate(List<Tok> stmt)
    {
        var t = Rewrite(stmt);
        bool ddl = t.Count > 1 && (t[0].Is("CREATE") || t[0].Is("ALTER")) && (t[1].Is("TABLE") || t[1].Is("VIEW") || t[1].Is("INDEX") || t[1].Is("UNIQUE") || t[1].Is("CLUSTERED") || t[1].Is("NONCLUSTERED"));
        if (ddl) t = Ddl(t);
        return Render(Nulls(t));
    }

    static List<Tok> W(string s) => Lexer.Lex(s);

    /// <summary>Table hints, dbo., and the T-SQL functions that PostgreSQL writes differently.</summary>
    List<Tok> Rewrite(List<Tok> t)
    {
        var o = new List<Tok>();
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            bool call = i + 1 < t.Count && t[i + 1].IsOp("(");
            // Any word WITH followed by "(" is dropped together with the parenthesised part, so
            // table hints in WITH (...) have no effect; SQL Server takes the locks they ask for.
            if (k.Is("WITH") && call) { i = Lexer.Close(t, i + 1); continue; }
            if (k.IsOp("(") && i + 2 < t.Count && t[i + 1].K == K.Word && Hints.Contains(t[i + 1].S) && t[i + 2].IsOp(")")) { i += 2; continue; }
            if (k.IsName && k.S.Equals("dbo", StringComparison.OrdinalIgnoreCase) && i + 1 < t.Count && t[i + 1].IsOp(".")) { i++; continue; }
            // COLLATE and the collation name after it are dropped, so comparisons don't follow the
            // named collation as SQL Server's do.
            if (k.Is("COLLATE") && i + 1 < t.Count) { i++; continue; }
            // LIKE always becomes ILIKE and matches without case; in SQL Server, case sensitivity
            // follows the collation.
            if (k.Is("LIKE")) { o.Add(new Tok(K.Word, "ILIKE")); continue; }
            if (k.Is("INTO") && i + 1 < t.Count && t[i + 1].S.StartsWith('#') && o.Count > 0 && !o[0].Is("INSERT")) { o.Add(k); o.Add(new Tok(K.Word, "TEMP")); continue; }
            if (k.Is("master") && i + 1 < t.Count && t[i + 1].IsOp(".")) { i++; continue; }
            if ((k.Is("sysdatabases") || (k.Is("sys") && i + 2 < t.Count && t[i + 2].Is("databases"))) && !call)
            {
                if (k.Is("sys")) i += 2;
                o.AddRange(W("(SELECT datname::text AS name FROM pg_database WHERE NOT datistemplate AND datname <> 'postgres') sysdatabases")); continue;
            }
            if (k.Is("CASE")) Calls.Add("case");
            if (k.K != K.Word || !call) { o.Add(k); continue; }
            Calls.Add(k.S);
            int close = Lexer.Close(t, i + 1);
            var args = Lexer.Split(t, i + 2, close).Select(Rewrite).ToList();
            string f = k.S.ToUpperInvariant();
            List<Tok>? r = null;
            switch (f)
            {
                // ISNULL(x, '') = '': T-SQL turns '' into the type of x, so an empty date is 1900-01-01.
                case "ISNULL" when args.Count == 2 && args[1].Count == 1 && args[1][0].K == K.Str && args[1][0].S == "" && close + 2 < t.Count && t[close + 1].IsOp("=") && t[close + 2].K == K.Str && t[close + 2].S == "":
                    r = W("COALESCE(CAST("); r.AddRange(args[0]); r.AddRange(W("AS text), '') IN ('', '1900-01-01 00:00:00')")); close += 2; break;
                case "ISNULL" when args.Count == 2 && args[1].Count == 1 && args[1][0].K is K.Str or K.Num:
                    r = Call("tds_isnull", new() { args[0], new() { new Tok(K.Str, args[1][0].S) } }); break;
                case "ISNULL": r = Call("COALESCE", args); break;
                case "DATEADD" when args.Count == 3: r = Call("dateadd", new() { Part(args[0]), args[1], Date(args[2]) }); break;
                case "DATEDIFF" when args.Count == 3: r = Call("datediff", new() { Part(args[0]), Date(args[1]), Date(args[2]) }); break;
                case "DATEPART" when args.Count == 2: r = Call("datepart", new() { Part(args[0]), Date(args[1]) }); break;
                case "YEAR" or "MONTH" or "DAY" when args.Count == 1: r = Call(f.ToLowerInvariant(), new() { Date(args[0]) }); break;
                case "IIF" when args.Count == 3:
                    r = W("(CASE WHEN"); r.AddRange(args[0]); r.Add(new Tok(K.Word, "THEN")); r.AddRange(args[1]);
                    r.Add(new Tok(K.Word, "ELSE")); r.AddRange(args[2]); r.AddRange(W("END)")); break;
                case "CAST" when args.Count == 1:
                    int asAt = args[0].FindLastIndex(x => x.Is("AS"));
                    if (asAt > 0) { r = W("CAST("); r.AddRange(args[0].Take(asAt)); r.Add(args[0][asAt]); int j = asAt + 1; r.AddRange(Type(args[0], ref j, false)); r.AddRange(args[0].Skip(j)); r.Add(new Tok(K.Op, ")")); }
                    break;
                case "CONVERT" when args.Count >= 2:
                    {
                        int j = 0; var ty = Type(args[0], ref j, false);
                        // Only the styles listed in Style give a format; any other style number
                        // falls through to a plain CAST that ignores the style, while SQL Server
                        // formats by it.
                        string? fmt = args.Count > 2 ? Style(args[2]) : null;
                        if (fmt != null && ty.Count > 0 && (ty[0].Is("varchar") || ty[0].Is("char") || ty[0].Is("text")))
                        { r = W("to_char(tds_date("); r.AddRange(args[1]); r.AddRange(W($"), '{fmt}')")); }
                        else { r = W("CAST("); r.AddRange(args[1]); r.Add(new Tok(K.Word, "AS")); r.AddRange(ty); r.Add(new Tok(K.Op, ")")); }
                        break;
                    }
                case "COUNT_BIG": r = Call("COUNT", args); break;
                case "NEWSEQUENTIALID": r = Call("newid", args); break;
            }
            if (r == null) { r = new List<Tok> { k }; r.AddRange(Call("", args)); }
            o.AddRange(r);
            i = close;
        }
        return o;
    }

    /// <summary>SQL Server sorts NULL below every value: ORDER BY items get NULLS FIRST, or NULLS LAST when DESC.</summary>
    static List<Tok> Nulls(List<Tok> t)
    {
        var o = new List<Tok>(); var open = new Stack<int>(); int depth = 0;
        void End() { if (o[^1].Is("NULLS") || o[^2].Is("NULLS")) return; o.AddRange(W(o[^1].Is("DESC") ? "NULLS LAST" : "NULLS FIRST")); }
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            if (open.Count > 0 && open.Peek() == depth && (k.IsOp(",") || k.IsOp(")") || k.IsOp(";") || k.Is("OFFSET") || k.Is("FOR") || k.Is("UNION") || k.Is("EXCEPT") || k.Is("INTERSECT")))
            {
                End();
                if (!k.IsOp(",")) open.Pop();
            }
            if (k.IsOp("(")) depth++; else if (k.IsOp(")")) depth--;
            o.Add(k);
            if (k.Is("BY") && i > 0 && t[i - 1].Is("ORDER")) open.Push(depth);
        }
        if (open.Count > 0 && open.Peek() == depth) End();
        return o;
    }

    static List<Tok> Call(string name, List<List<Tok>> args)
    {
        var r = new List<Tok>();
        if (name != "") r.Add(new Tok(K.Word, name));
        r.Add(new Tok(K.Op, "("));
        for (int a = 0; a < args.Count; a++) { if (a > 0) r.Add(new Tok(K.Op, ",")); r.AddRange(args[a]); }
        r.Add(new Tok(K.Op, ")"));
        return r;
    }
    static List<Tok> Part(List<Tok> a) => a.Count == 1 && a[0].K != K.Str ? new() { new Tok(K.Str, a[0].S) } : a;
    static List<Tok> Date(List<Tok> a) { var r = W("tds_date("); r.AddRange(a); r.Add(new Tok(K.Op, ")")); return r; }
    static string? Style(List<Tok> a) => a.Count == 1 ? a[0].S switch
    {
        "101" => "MM/DD/YYYY", "1" => "MM/DD/YY", "103" => "DD/MM/YYYY", "110" => "MM-DD-YYYY", "112" => "YYYYMMDD", "108" => "HH24:MI:SS",
        "120" => "YYYY-MM-DD HH24:MI:SS", "121" => "YYYY-MM-DD HH24:MI:SS.MS", "126" => "YYYY-MM-DD\"T\"HH24:MI:SS.MS", "23" => "YYYY-MM-DD", _ => null
    } : null;

    /// <summary>Reads a T-SQL type at t[j] and gives the PostgreSQL type; column types hold text as citext, compared without case as SQL Server does.</summary>
    public static List<Tok> Type(List<Tok> t, ref int j, bool column)
    {
        if (j >= t.Count) return new();
        string name = t[j].S.ToLowerInvariant(); j++;
        string? size = null;
        if (j < t.Count && t[j].IsOp("(")) { int c = Lexer.Close(t, j); size = string.Join("", t.Skip(j + 1).Take(c - j - 1).Select(x => x.S)).ToLowerInvariant(); j = c + 1; }
        string pg = name switch
        {
            "int" or "integer" => "integer", "bigint" => "bigint", "smallint" or "tinyint" => "smallint", "bit" => "boolean",
            "decimal" or "numeric" or "dec" => size == null ? "numeric(18,0)" : $"numeric({size})",
            "money" => "numeric(19,4)", "smallmoney" => "numeric(10,4)", "float" => "double precision", "real" => "real",
            "datetime" => "timestamp(3)", "datetime2" => "timestamp", "smalldatetime" => "timestamp(0)", "date" => "date", "time" => "time",
            "datetimeoffset" => "timestamptz",
            "varchar" or "nvarchar" or "char" or "nchar" or "sysname" => column ? "citext" : size == null ? "varchar(30)" : size == "max" ? "text" : $"varchar({size})",
            "text" or "ntext" or "xml" or "sql_variant" => column ? "citext" : "text",
            "varbinary" or "binary" or "image" or "rowversion" or "timestamp" => "bytea",
            "uniqueidentifier" => "uuid",
            _ => name
        };
        return W(pg);
    }

    /// <summary>CREATE/ALTER TABLE, VIEW and INDEX: column types, IDENTITY, and SQL Server's storage clauses.</summary>
    List<Tok> Ddl(List<Tok> t)
    {
        var o = new List<Tok>();
        bool table = t[1].Is("TABLE");
        bool index = !table && !t[1].Is("VIEW");
        // ALTER TABLE ... CHECK or NOCHECK CONSTRAINT gives an empty token list and renders as an
        // empty string, so constraints are neither turned on nor off as they are in SQL Server.
        if (table && t.Count > 3 && t[3].Is("CHECK") || table && t.Count > 4 && t[3].Is("NOCHECK")) return new();
        int depth = 0;
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            if (k.Is("CLUSTERED") || k.Is("NONCLUSTERED") || (table && (k.Is("ASC") || k.Is("DESC")))) continue;
            if ((k.Is("ON") || k.Is("TEXTIMAGE_ON")) && i + 1 < t.Count && t[i + 1].S.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase) && (t[i + 1].K == K.Ident || k.Is("TEXTIMAGE_ON") || i + 2 == t.Count)) { i++; continue; }
            if (k.Is("NOT") && i + 2 < t.Count && t[i + 1].Is("FOR") && t[i + 2].Is("REPLICATION")) { i += 2; continue; }
            if (k.Is("WITH") && i + 1 < t.Count && (t[i + 1].Is("CHECK") || t[i + 1].Is("NOCHECK"))) { i++; continue; }
            if (k.Is("CREATE") && i == 0 && t.Count > 2 && t[1].Is("TABLE") && t[2].S.StartsWith('#')) { o.Add(k); o.Add(new Tok(K.Word, "TEMP")); continue; }
            if (k.Is("IDENTITY"))
            {
                // BY DEFAULT lets an INSERT give its own value for the identity column, which SQL
                // Server refuses unless IDENTITY_INSERT is ON.
                o.AddRange(W("GENERATED BY DEFAULT AS IDENTITY"));
                if (i + 1 < t.Count && t[i + 1].IsOp("("))
                {
                    int c = Lexer.Close(t, i + 1); var a = Lexer.Split(t, i + 2, c);
                    if (a.Count == 2) o.AddRange(W($"(START WITH {string.Concat(a[0].Select(x => x.S))} INCREMENT BY {string.Concat(a[1].Select(x => x.S))})"));
                    i = c;
                }
                continue;
            }
            if (k.IsOp("(")) depth++; else if (k.IsOp(")")) depth--;
            o.Add(k);
            // a column definition: name then type, after "(" or "," in CREATE TABLE, or after ADD / ALTER COLUMN in ALTER TABLE
            bool colStart = table && ((depth == 1 && t[0].Is("CREATE") && (k.IsOp("(") && o.Count(x => x.IsOp("(")) == 1 || k.IsOp(","))) || (t[0].Is("ALTER") && depth == 0 && (k.Is("ADD") || k.Is("COLUMN") || (k.IsOp(",") && o.Any(x => x.Is("ADD"))))));
            if (colStart && i + 2 < t.Count && t[i + 1].IsName && !(t[i + 1].K == K.Word && IsConstraintWord(t[i + 1].S)))
            {
                o.Add(t[i + 1]); Names[t[i + 1].S] = t[i + 1].S;
                int j = i + 2;
                if (t[0].Is("ALTER") && k.Is("COLUMN")) o.Add(new Tok(K.Word, "TYPE"));
                if (j < t.Count && t[j].IsName && !t[j].Is("AS")) o.AddRange(Type(t, ref j, true));
                else if (j + 2 < t.Count && t[j].Is("AS") && t[j + 1].Is("CAST"))
                {
                    // a computed column, AS CAST(expression AS type): a generated column of that type
                    int c = Lexer.Close(t, j + 2), a = t.FindLastIndex(c, c - j, x => x.Is("AS"));
                    o.AddRange(t.GetRange(a + 1, c - a - 1)); o.AddRange(W("GENERATED ALWAYS AS (")); o.AddRange(t.GetRange(j + 1, c - j)); o.AddRange(W(") STORED"));
                    j = c + 1;
                }
                i = j - 1;
            }
        }
        if (index) o.RemoveAll(x => x.Is("CLUSTERED") || x.Is("NONCLUSTERED"));
        return o;
    }
    static bool IsConstraintWord(string w) => w.ToUpperInvariant() is "CONSTRAINT" or "PRIMARY" or "UNIQUE" or "FOREIGN" or "CHECK" or "INDEX" or "DEFAULT";

    /// <summary>Writes the tokens out; TOP becomes LIMIT at the end of its SELECT.</summary>
    string Render(List<Tok> t)
    {
        var sb = new StringBuilder();
        var limits = new Dictionary<int, string>();
        int depth = 0;
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            if (k.IsOp("(")) depth++;
            if (k.IsOp(")")) { if (limits.Remove(depth, out var l)) sb.Append(" LIMIT ").Append(l); depth--; }
            if (k.Is("TOP") && i > 0 && (t[i - 1].Is("SELECT") || t[i - 1].Is("DISTINCT") || t[i - 1].Is("ALL")))
            {
                int j = i + 1; string expr;
                if (j < t.Count && t[j].IsOp("(")) { int c = Lexer.Close(t, j); var inner = new Translator(bind); expr = "(" + inner.Render(t.GetRange(j + 1, c - j - 1)) + ")"; j = c + 1; }
                else { expr = RenderToken(t[j]); j++; }
                // PERCENT is skipped, so TOP 10 PERCENT keeps 10 rows rather than a tenth of them
                // as in SQL Server.
                if (j < t.Count && t[j].Is("PERCENT")) j++;
                // WITH TIES is skipped, so rows that tie with the last row are cut off; SQL Server
                // returns them.
                if (j + 1 < t.Count && t[j].Is("WITH") && t[j + 1].Is("TIES")) j += 2;
                limits[depth] = expr; i = j - 1; continue;
            }
            if (k.Is("AS") && i + 1 < t.Count && t[i + 1].IsName) Aliases[t[i + 1].S] = t[i + 1].S;
            if (k.IsName && !Names.ContainsKey(k.S)) Names[k.S] = k.S;
            if (k.K == K.Word && PgReserved.Contains(k.S) && !(i + 1 < t.Count && t[i + 1].IsOp("(")) && !k.Is("ILIKE")) { sb.Append(" \"").Append(k.S.ToLowerInvariant()).Append('"'); continue; }
            sb.Append(' ').Append(RenderToken(k));
        }
        if (limits.Remove(0, out var last)) sb.Append(" LIMIT ").Append(last);
        return sb.ToString().Trim();
    }

    string RenderToken(Tok k) => k.K switch
    {
        K.Ident => System.Text.RegularExpressions.Regex.IsMatch(k.S, "^[A-Za-z_][A-Za-z0-9_]*$") ? "\"" + k.S.ToLowerInvariant() + "\"" : "\"" + k.S.Replace("\"", "\"\"") + "\"",
        K.Word when k.S.Contains('#') => "\"" + k.S.ToLowerInvariant() + "\"",
        K.Str => "'" + k.S.Replace("'", "''") + "'",
        K.Bin => "'\\x" + k.S + "'::bytea",
        K.Var => bind(k.S),
        _ => k.S
    };

    public static string Literal(object? v) => v switch
    {
        null or DBNull => "NULL",
        bool b => b ? "true" : "false",
        string s => "'" + s.Replace("'", "''") + "'",
        DateTime d => "'" + d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture) + "'",
        IFormattable f => f.ToString(null, CultureInfo.InvariantCulture),
        _ => "'" + v.ToString()!.Replace("'", "''") + "'"
    };
}
