// Stand-in for SQL Server: runs T-SQL batches and stored procedures statement by statement on PostgreSQL,
// keeping the batch's variables, control flow and transactions here.
using System.Collections.Concurrent;
using Npgsql;
using NpgsqlTypes;

namespace SqlServerStandIn;

sealed class SqlError : Exception
{
    public int Number; public byte Class;
    public SqlError(int number, string message, byte cls = 16) : base(message) { Number = number; Class = cls; }
}

sealed class ReturnSignal : Exception { public int Status; public ReturnSignal(int s) { Status = s; } }

sealed class Var
{
    public string Type; public object? Value;
    public Var(string type, object? value) { Type = type.ToLowerInvariant(); Value = value; }
}

sealed record Col(string Name, Type Type, int Scale);

interface ISink
{
    void Result(List<Col> cols, List<object?[]> rows);
    void Done(long? count);
    void Message(int number, byte cls, string text);
}

abstract class Node { }
sealed class Simple : Node { public List<Tok> T = new(); }
sealed class If : Node { public List<Tok> Cond = new(); public Node? Then, Else; }
sealed class While : Node { public List<Tok> Cond = new(); public Node? Body; }
sealed class Block : Node { public List<Node> Items = new(); public Block? Catch; }

static class Parser
{
    static readonly HashSet<string> Starts = new(StringComparer.OrdinalIgnoreCase) { "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "WHILE", "RETURN", "EXEC", "EXECUTE", "PRINT", "RAISERROR", "THROW", "TRUNCATE", "DROP", "CREATE", "ALTER", "BEGIN", "END", "ELSE", "COMMIT", "ROLLBACK", "USE", "MERGE", "WITH", "SAVE", "GRANT" };

    public static Block Parse(List<Tok> t)
    {
        var b = new Block(); int i = 0;
        while (i < t.Count) { if (t[i].IsOp(";")) { i++; continue; } b.Items.Add(One(t, ref i)); }
        return b;
    }

    static Node One(List<Tok> t, ref int i)
    {
        var k = t[i];
        if (k.Is("BEGIN") && !(i + 1 < t.Count && (t[i + 1].Is("TRAN") || t[i + 1].Is("TRANSACTION") || t[i + 1].Is("DISTRIBUTED"))))
        {
            bool tryBlock = i + 1 < t.Count && t[i + 1].Is("TRY");
            i += tryBlock ? 2 : 1;
            var b = UntilEnd(t, ref i);
            if (tryBlock && i + 1 < t.Count && t[i].Is("BEGIN") && t[i + 1].Is("CATCH")) { i += 2; b.Catch = UntilEnd(t, ref i); }
            return b;
        }
        if (k.Is("IF") || k.Is("WHILE"))
        {
            i++; var cond = Read(t, ref i, true);
            while (i < t.Count && t[i].IsOp(";")) i++;
            var body = i < t.Count ? One(t, ref i) : new Block();
            if (k.Is("WHILE")) return new While { Cond = cond, Body = body };
            int j = i; while (j < t.Count && t[j].IsOp(";")) j++;
            var n = new If { Cond = cond, Then = body };
            if (j < t.Count && t[j].Is("ELSE")) { i = j + 1; n.Else = One(t, ref i); }
            return n;
        }
        return new Simple { T = Read(t, ref i, false) };
    }

    static Block UntilEnd(List<Tok> t, ref int i)
    {
        var b = new Block();
        while (i < t.Count && !t[i].Is("END")) { if (t[i].IsOp(";")) { i++; continue; } b.Items.Add(One(t, ref i)); }
        i++;
        if (i < t.Count && (t[i].Is("TRY") || t[i].Is("CATCH"))) i++;
        return b;
    }

    /// <summary>Reads one statement (or an IF's condition) up to where the next one starts; T-SQL needs no semicolons.</summary>
    static List<Tok> Read(List<Tok> t, ref int i, bool cond)
    {
        var cur = new List<Tok>(); int depth = 0, cases = 0; bool select0 = false, values0 = false;
        while (i < t.Count)
        {
            var k = t[i];
            if (depth == 0 && cases == 0 && (cur.Count > 0 || cond))
            {
                if (k.IsOp(";")) { i++; break; }
                if (k.K == K.Word && Starts.Contains(k.S) && StartsHere(t, i, cur, select0, values0, cond)) break;
            }
            if (k.IsOp("(")) depth++; else if (k.IsOp(")")) depth--;
            else if (k.Is("CASE")) cases++; else if (k.Is("END") && cases > 0) cases--;
            if (depth == 0 && k.Is("SELECT")) select0 = true;
            if (depth == 0 && k.Is("VALUES")) values0 = true;
            cur.Add(k); i++;
        }
        return cur;
    }

    static bool StartsHere(List<Tok> t, int i, List<Tok> cur, bool select0, bool values0, bool cond)
    {
        var k = t[i]; var prev = cur.Count > 0 ? cur[^1] : null; var first = cur.Count > 0 ? cur[0] : null;
        string w = k.S.ToUpperInvariant();
        if (cond) return w != "SELECT" || prev == null || !(prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT"));
        switch (w)
        {
            case "SELECT":
                if (prev != null && (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT"))) return false;
                if (first != null && (first.Is("INSERT") || first.Is("WITH") || first.Is("CREATE") || first.Is("ALTER")) && !select0 && !values0) return false;
                return true;
            case "INSERT" or "UPDATE" or "DELETE":
                return !(prev != null && (prev.Is("ON") || prev.Is("THEN"))) && !(first != null && first.Is("MERGE"));
            case "SET":
                return !(first != null && (first.Is("UPDATE") || first.Is("MERGE"))) && !(prev != null && (prev.Is("DELETE") || prev.Is("UPDATE")));
            case "DROP" or "ALTER" or "ADD":
                return !(first != null && first.Is("ALTER"));
            case "WITH":
                return i + 2 < t.Count && t[i + 1].IsName && !t[i + 1].Is("TIES") && !t[i + 1].Is("CHECK") && !t[i + 1].Is("NOCHECK") && (t[i + 2].Is("AS") || t[i + 2].IsOp("("));
            case "IF" or "EXISTS": return !(first != null && (first.Is("DROP") || first.Is("CREATE")));
            default: return true;
        }
    }
}

sealed class Engine
{
    static readonly ConcurrentDictionary<string, string> SchemaNames = new(StringComparer.OrdinalIgnoreCase);
    static readonly ConcurrentDictionary<string, bool> NamesLoaded = new();
    readonly NpgsqlConnection pg;
    public ISink Sink;
    public int TranCount;
    bool noCount;
    long rowCount;

    public Engine(NpgsqlConnection pg, ISink sink)
    {
        this.pg = pg; Sink = sink;
        if (NamesLoaded.TryAdd(pg.Database, true))
            try { foreach (var r in Query("SELECT name::text FROM tds_names", new())) SchemaNames[(string)r[0]!] = (string)r[0]!; }
            catch (SqlError) { } // a database without the stand-in's setup (master)
    }

    // ---- batches ----

    public void RunBatch(string sql, Dictionary<string, Var>? vars = null)
    {
        var t = Lexer.Lex(sql);
        if (t.Count == 0) return;
        vars ??= new(StringComparer.OrdinalIgnoreCase);
        try
        {
            if (IsCreate(t, "PROC") || IsCreate(t, "PROCEDURE")) { StoreProc(t); Sink.Done(null); return; }
            if (IsCreate(t, "FUNCTION")) { CreateFunction(t); Sink.Done(null); return; }
            Exec(Parser.Parse(t), vars);
        }
        catch (ReturnSignal) { }
        catch (SqlError e) { Sink.Message(e.Number, e.Class, e.Message); }
    }

    static bool IsCreate(List<Tok> t, string what)
    {
        int i = 0;
        if (t[0].Is("CREATE") || t[0].Is("ALTER")) i = 1; else return false;
        if (i + 1 < t.Count && t[i].Is("OR") && t[i + 1].Is("ALTER")) i += 2;
        return i < t.Count && t[i].Is(what);
    }

    /// <summary>A scalar function of one RETURN becomes a PostgreSQL SQL function.</summary>
    void CreateFunction(List<Tok> t)
    {
        int i = t.FindIndex(x => x.Is("FUNCTION")) + 1;
        var name = t[i++].S; while (i + 1 < t.Count && t[i].IsOp(".")) { name = t[i + 1].S; i += 2; }
        int close = Lexer.Close(t, i);
        var ps = Lexer.Split(t, i + 1, close).Where(p => p.Count > 1).ToList();
        int j = close + 2; var ret = Translator.Type(t, ref j, false);
        int ret0 = t.FindIndex(j, x => x.Is("RETURN"));
        int end = t.FindLastIndex(x => x.Is("END"));
        // Only a scalar function whose body is a single RETURN is created. Multi-statement and
        // table-valued functions, which SQL Server runs, raise error 102 here.
        if (ret0 < 0 || end < ret0) throw new SqlError(102, $"The SQL Server stand-in makes functions of one RETURN only ('{name}').", 15);
        var types = ps.Select(p => { int k = p[1].Is("AS") ? 2 : 1; return string.Join(" ", Translator.Type(p, ref k, false)); }).ToList();
        var tr = new Translator(v => { int k = ps.FindIndex(p => p[0].S.Equals(v, StringComparison.OrdinalIgnoreCase)); if (k < 0) throw Undeclared(v); return "$" + (k + 1); });
        var expr = tr.Translate(t.GetRange(ret0 + 1, end - ret0 - 1));
        string retType = string.Join(" ", ret);
        Pg($"CREATE OR REPLACE FUNCTION {name}({string.Join(", ", types)}) RETURNS {retType} LANGUAGE sql STABLE AS $tds$ SELECT CAST(({expr}) AS {retType}) $tds$");
    }

    void Exec(Node n, Dictionary<string, Var> vars)
    {
        switch (n)
        {
            case Simple s: if (s.T.Count > 0) ExecSimple(s.T, vars); break;
            case If f: if (True(f.Cond, vars)) { if (f.Then != null) Exec(f.Then, vars); } else if (f.Else != null) Exec(f.Else, vars); break;
            case While w: while (True(w.Cond, vars)) Exec(w.Body!, vars); break;
            case Block b:
                if (b.Catch == null) { foreach (var x in b.Items) Exec(x, vars); break; }
                try { foreach (var x in b.Items) Exec(x, vars); }
                catch (SqlError e) { vars["@@error_message"] = new Var("nvarchar", e.Message); Exec(b.Catch, vars); }
                break;
        }
    }

    bool True(List<Tok> cond, Dictionary<string, Var> vars)
    {
        var t = Lexer.Lex("SELECT CASE WHEN"); t.AddRange(cond); t.AddRange(Lexer.Lex("THEN 1 ELSE 0 END"));
        return Convert.ToInt32(Scalar(t, vars)) == 1;
    }

    object? Eval(List<Tok> expr, Dictionary<string, Var> vars)
    {
        var t = new List<Tok> { new Tok(K.Word, "SELECT") }; t.AddRange(expr);
        return Scalar(t, vars);
    }

    object? Scalar(List<Tok> t, Dictionary<string, Var> vars)
    {
        var rows = Run(t, vars, false);
        return rows.Count > 0 && rows[0].Length > 0 ? rows[0][0] : null;
    }

    void ExecSimple(List<Tok> t, Dictionary<string, Var> vars)
    {
        string w = t[0].K == K.Word ? t[0].S.ToUpperInvariant() : "";
        switch (w)
        {
            case "DECLARE":
                foreach (var item in Lexer.Split(t, 1, t.Count))
                {
                    if (item.Count < 2 || item[0].K != K.Var) throw new SqlError(102, "Incorrect syntax near 'DECLARE'.", 15);
                    int j = 1; if (item[j].Is("AS")) j++;
                    string type = item[j].S;
                    // Table variables and cursors raise error 102 in this stub, while SQL Server
                    // declares and runs both.
                    if (type.Equals("TABLE", StringComparison.OrdinalIgnoreCase) || type.Equals("CURSOR", StringComparison.OrdinalIgnoreCase)) throw new SqlError(102, "The SQL Server stand-in runs no table variables or cursors.", 15);
                    int eq = item.FindIndex(x => x.IsOp("="));
                    vars[item[0].S] = new Var(type, eq > 0 ? To(type, Eval(item.GetRange(eq + 1, item.Count - eq - 1), vars)) : null);
                }
                return;
            case "SET":
                if (t.Count > 2 && t[1].K == K.Var)
                {
                    if (!vars.TryGetValue(t[1].S, out var v)) throw Undeclared(t[1].S);
                    var rest = t.GetRange(3, t.Count - 3);
                    if (t[2].S.Length == 2 && t[2].S[1] == '=') { var e = new List<Tok> { t[1], new Tok(K.Op, t[2].S[..1]), new Tok(K.Op, "(") }; e.AddRange(rest); e.Add(new Tok(K.Op, ")")); rest = e; }
                    v.Value = To(v.Type, Eval(rest, vars));
                    return;
                }
                if (t.Count > 2 && t[1].Is("NOCOUNT")) noCount = t[2].Is("ON");
                // Only SET NOCOUNT and SET IDENTITY_INSERT ... OFF have any effect in this stub.
                // SET IDENTITY_INSERT ON and every other SET option, such as ANSI_NULLS or
                // XACT_ABORT, fall through to the return below and do nothing, where SQL Server
                // applies them to the session.
                if (t.Count > 3 && t[1].Is("IDENTITY_INSERT") && t[^1].Is("OFF")) Run(Lexer.Lex($"SELECT COUNT(*) FROM (SELECT tds_reseed('{t[2].S.Replace("'", "''")}') AS r) x"), vars, false);
                return;
            case "SELECT":
                {
                    int j = 1; while (j < t.Count && (t[j].Is("DISTINCT") || t[j].Is("ALL"))) j++;
                    if (j + 1 < t.Count && t[j].Is("TOP")) j = t[j + 1].IsOp("(") ? Lexer.Close(t, j + 1) + 1 : j + 2;
                    if (j + 1 < t.Count && t[j].K == K.Var && t[j + 1].IsOp("=")) { SelectInto(t, j, vars); return; }
                    break;
                }
            case "RETURN":
                throw new ReturnSignal(t.Count > 1 ? Convert.ToInt32(Eval(t.GetRange(1, t.Count - 1), vars) ?? 0) : 0);
            case "EXEC" or "EXECUTE": Execute(t, vars); return;
            case "BEGIN": Tran("BEGIN"); Sink.Done(null); return;
            case "COMMIT": Tran("COMMIT"); Sink.Done(null); return;
            case "ROLLBACK": Tran("ROLLBACK"); Sink.Done(null); return;
            // SAVE TRANSACTION, USE and GRANT do nothing in this stub. SQL Server would set a
            // savepoint, switch database or grant the permission.
            case "SAVE" or "USE" or "GRANT": return;
            case "PRINT": Sink.Message(0, 0, Convert.ToString(Eval(t.GetRange(1, t.Count - 1), vars)) ?? ""); return;
            case "RAISERROR" or "THROW":
                {
                    int from = w == "THROW" ? 1 : 2, to = w == "THROW" ? t.Count : Lexer.Close(t, 1);
                    var a = Lexer.Split(t, from, to).Select(x => Eval(x, vars)).ToList();
                    if (a.Count == 0) throw new SqlError(50000, Convert.ToString(vars.GetValueOrDefault("@@error_message")?.Value) ?? "");
                    // THROW takes only its number and message and ignores the state argument.
                    // Numbers below 50000 are passed through here, while SQL Server rejects them.
                    if (w == "THROW") throw new SqlError(Convert.ToInt32(a[0]), Convert.ToString(a[1]) ?? "");
                    // The first RAISERROR argument is always taken as message text. A message
                    // number such as 50001 is therefore shown as the text "50001", whereas SQL
                    // Server looks the number up in sys.messages.
                    string msg = Convert.ToString(a[0]) ?? ""; int arg = 3;
                    msg = System.Text.RegularExpressions.Regex.Replace(msg, "%[-+ 0#]*\\d*[sdiu]", m => arg < a.Count ? Convert.ToString(a[arg++]) ?? "" : m.Value);
                    byte sev = Convert.ToByte(a.Count > 1 ? a[1] : 16);
                    if (sev > 10) throw new SqlError(50000, msg, sev);
                    Sink.Message(50000, sev, msg); return;
                }
            // Dropping a procedure that does not exist deletes no row and reports no error here,
            // where SQL Server raises error 3701. When several procedures are named, only the last
            // one is removed.
            case "DROP" when t.Count > 2 && (t[1].Is("PROC") || t[1].Is("PROCEDURE")):
                Run(Lexer.Lex("DELETE FROM tds_procedures WHERE name = @name"), new(StringComparer.OrdinalIgnoreCase) { ["@name"] = new Var("nvarchar", ProcName(t[^1].S)) }, false);
                Sink.Done(null); return;
        }
        Run(t, vars, true);
    }

    static SqlError Undeclared(string name) => new(137, $"Must declare the scalar variable \"{name}\".", 15);

    void SelectInto(List<Tok> t, int j, Dictionary<string, Var> vars)
    {
        int depth = 0, from = t.Count;
        for (int i = j; i < t.Count; i++) { if (t[i].IsOp("(")) depth++; else if (t[i].IsOp(")")) depth--; else if (depth == 0 && t[i].Is("FROM")) { from = i; break; } }
        var targets = new List<string>(); var q = t.GetRange(0, j);
        foreach (var item in Lexer.Split(t, j, from))
        {
            if (item.Count < 3 || item[0].K != K.Var) throw new SqlError(141, "A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.", 15);
            if (!vars.ContainsKey(item[0].S)) throw Undeclared(item[0].S);
            if (targets.Count > 0) q.Add(new Tok(K.Op, ","));
            targets.Add(item[0].S); q.AddRange(item.Skip(2));
        }
        q.AddRange(t.Skip(from));
        var rows = Run(q, vars, false);
        if (rows.Count > 0) for (int c = 0; c < targets.Count; c++) vars[targets[c]].Value = To(vars[targets[c]].Type, rows[^1][c]);
        rowCount = rows.Count;
    }

    void Tran(string what)
    {
        if (what == "BEGIN") { if (TranCount++ == 0) Pg("BEGIN"); return; }
        if (TranCount == 0) throw new SqlError(what == "COMMIT" ? 3902 : 3903, $"The {what} TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (what == "COMMIT" && --TranCount > 0) return;
        TranCount = 0; Pg(what);
    }
    public void BeginTran() => Tran("BEGIN");
    public void EndTran(bool commit) => Tran(commit ? "COMMIT" : "ROLLBACK");
    public void Reset() { if (TranCount > 0) { TranCount = 0; Pg("ROLLBACK"); } noCount = false; }

    void Pg(string sql) { using var c = new NpgsqlCommand(sql, pg); c.ExecuteNonQuery(); }

    // ---- stored procedures ----

    static string ProcName(string n) { var p = n.Split('.'); return p[^1]; }

    void StoreProc(List<Tok> t)
    {
        int i = 1; while (!(t[i].Is("PROC") || t[i].Is("PROCEDURE"))) i++;
        i++;
        var name = new List<Tok> { t[i++] }; while (i + 1 < t.Count && t[i].IsOp(".")) { name.Add(t[i + 1]); i += 2; }
        int asAt = i, depth = 0;
        for (; asAt < t.Count; asAt++) { if (t[asAt].IsOp("(")) depth++; else if (t[asAt].IsOp(")")) depth--; else if (depth == 0 && t[asAt].Is("AS")) break; }
        var ps = t.GetRange(i, asAt - i);
        if (ps.Count > 0 && ps[0].IsOp("(") && Lexer.Close(ps, 0) == ps.Count - 1) ps = ps.GetRange(1, ps.Count - 2);
        // Procedure options after WITH, such as RECOMPILE or EXECUTE AS, are discarded here, while
        // SQL Server applies them.
        int w = ps.FindIndex(x => x.Is("WITH")); if (w >= 0) ps = ps.GetRange(0, w);
        // The procedure is stored under the last part of its name only, so dbo.p and sales.p
        // overwrite each other. SQL Server keeps one procedure per schema.
        var sql = "INSERT INTO tds_procedures (name, params, body) VALUES (@n, @p, @b) ON CONFLICT (name) DO UPDATE SET params = excluded.params, body = excluded.body";
        Run(Lexer.Lex(sql), new(StringComparer.OrdinalIgnoreCase)
        {
            ["@n"] = new Var("nvarchar", ProcName(name.Count > 0 ? name[^1].S : "")),
            ["@p"] = new Var("nvarchar", TSql(ps)),
            ["@b"] = new Var("nvarchar", TSql(t.GetRange(asAt + 1, t.Count - asAt - 1)))
        }, false);
    }

    static string TSql(IEnumerable<Tok> t) => string.Join(" ", t.Select(k => k.K switch
    {
        K.Str => "N'" + k.S.Replace("'", "''") + "'", K.Ident => "[" + k.S.Replace("]", "]]") + "]", K.Bin => "0x" + k.S, _ => k.S
    }));

    public sealed record Arg(string? Name, object? Value, string? Type, bool Output);

    /// <summary>Runs a stored procedure with its arguments; gives its return status and the values of its output parameters.</summary>
    public (int status, Dictionary<string, object?> outputs) CallProc(string name, List<Arg> args)
    {
        var rows = Run(Lexer.Lex("SELECT params, body FROM tds_procedures WHERE name = @n"), new(StringComparer.OrdinalIgnoreCase) { ["@n"] = new Var("nvarchar", ProcName(name)) }, false);
        if (rows.Count == 0) throw new SqlError(2812, $"Could not find stored procedure '{name}'.");
        var vars = new Dictionary<string, Var>(StringComparer.OrdinalIgnoreCase);
        var outs = new List<string>();
        var decl = Lexer.Lex((string)rows[0][0]!);
        int pos = 0;
        foreach (var p in Lexer.Split(decl, 0, decl.Count))
        {
            if (p.Count < 2 || p[0].K != K.Var) continue;
            int j = 1; if (p[j].Is("AS")) j++;
            string type = p[j].S;
            bool output = p.Any(x => x.Is("OUTPUT") || x.Is("OUT"));
            int eq = p.FindIndex(x => x.IsOp("="));
            // Arguments that match no parameter, by name or by position, are ignored here, where
            // SQL Server raises an error for too many or unknown parameters. An OUTPUT parameter
            // with no argument and no default gets null in this stub, while SQL Server raises
            // error 201 for it as well.
            var a = args.FirstOrDefault(x => x.Name != null && x.Name.Equals(p[0].S, StringComparison.OrdinalIgnoreCase)) ?? (pos < args.Count && args[pos].Name == null ? args[pos] : null);
            pos++;
            object? value;
            if (a != null) value = a.Value;
            else if (eq > 0) value = Eval(p.GetRange(eq + 1, p.Count - eq - 1).TakeWhile(x => !x.Is("OUTPUT") && !x.Is("OUT") && !x.Is("READONLY")).ToList(), vars);
            else if (output) value = null;
            else throw new SqlError(201, $"Procedure or function '{name}' expects parameter '{p[0].S}', which was not supplied.");
            vars[p[0].S] = new Var(type, To(type, value));
            if (output) outs.Add(p[0].S);
        }
        int status = 0;
        try { Exec(Parser.Parse(Lexer.Lex((string)rows[0][1]!)), vars); }
        catch (ReturnSignal r) { status = r.Status; }
        return (status, outs.ToDictionary(o => o, o => vars[o].Value, StringComparer.OrdinalIgnoreCase));
    }

    void Execute(List<Tok> t, Dictionary<string, Var> vars)
    {
        int i = 1; string? rc = null;
        if (i + 1 < t.Count && t[i].K == K.Var && t[i + 1].IsOp("=")) { rc = t[i].S; i += 2; }
        if (i < t.Count && (t[i].IsOp("(") || t[i].K == K.Str))
        {
            int c = t[i].IsOp("(") ? Lexer.Close(t, i) : t.Count;
            // The dynamic batch runs through RunBatch, which turns its errors into messages. A
            // failure inside EXEC('...') therefore never reaches the caller's CATCH block here,
            // unlike in SQL Server.
            RunBatch(Convert.ToString(Eval(t.GetRange(i, c - i + (t[i].IsOp("(") ? 1 : 0)), vars)) ?? "");
            return;
        }
        var name = new List<string>(); while (i < t.Count && (t[i].IsName || t[i].IsOp("."))) { if (t[i].IsName) name.Add(t[i].S); i++; }
        var args = new List<Arg>(); var outVars = new Dictionary<string, string>();
        if (i < t.Count)
            foreach (var a in Lexer.Split(t, i, t.Count))
            {
                var x = a; string? pname = null;
                if (x.Count > 2 && x[0].K == K.Var && x[1].IsOp("=")) { pname = x[0].S; x = x.GetRange(2, x.Count - 2); }
                bool output = x.Count > 1 && (x[^1].Is("OUTPUT") || x[^1].Is("OUT"));
                if (output) x = x.GetRange(0, x.Count - 1);
                object? v = x.Count == 1 && x[0].K == K.Var && !x[0].S.StartsWith("@@") ? (vars.TryGetValue(x[0].S, out var vv) ? vv.Value : throw Undeclared(x[0].S)) : x.Count == 1 && x[0].Is("DEFAULT") ? null : Eval(x, vars);
                args.Add(new Arg(pname, v, null, output));
                if (output && x.Count == 1 && x[0].K == K.Var) outVars[pname ?? "#" + (args.Count - 1)] = x[0].S;
            }
        var (status, outs) = CallProc(name.Count > 0 ? name[^1] : "", args);
        foreach (var (p, target) in outVars)
        {
            object? v = p.StartsWith('#') ? (int.Parse(p[1..]) < outs.Count ? outs.Values.ElementAt(int.Parse(p[1..])) : null) : outs.GetValueOrDefault(p);
            vars[target].Value = To(vars[target].Type, v);
        }
        if (rc != null) vars[rc].Value = status;
    }

    // ---- running one statement on PostgreSQL ----

    /// <summary>Translates one statement, binds its variables and runs it; rows go to the sink when send is set, and are returned.</summary>
    public List<object?[]> Run(List<Tok> t, Dictionary<string, Var> vars, bool send, bool textParams = false)
    {
        var ps = new List<NpgsqlParameter>(); var index = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        t = WithInsertColumns(t);
        var tr = new Translator(name =>
        {
            switch (name.ToUpperInvariant())
            {
                case "@@IDENTITY": return "scope_identity()";
                case "@@ROWCOUNT": return rowCount.ToString();
                case "@@TRANCOUNT": return TranCount.ToString();
                // @@ERROR is always 0 in this stub. SQL Server gives the number of the error
                // raised by the previous statement.
                case "@@ERROR": return "0";
                case "@@SPID": return "pg_backend_pid()";
                case "@@VERSION": return "'Microsoft SQL Server stand-in on PostgreSQL'";
            }
            if (index.TryGetValue(name, out var p)) return p;
            if (!vars.TryGetValue(name, out var v)) throw Undeclared(name);
            ps.Add(Param(v, textParams));
            return index[name] = "$" + ps.Count;
        });
        string sql = tr.Translate(t);
        var result = new List<object?[]>();
        if (sql.Length == 0) return result;
        bool savepoint = TranCount > 0;
        try
        {
            if (savepoint) Pg("SAVEPOINT tds_statement");
            using var cmd = new NpgsqlCommand(sql, pg);
            cmd.Parameters.AddRange(ps.ToArray());
            using (var r = cmd.ExecuteReader())
            {
                if (r.FieldCount > 0)
                {
                    var cols = new List<Col>();
                    for (int c = 0; c < r.FieldCount; c++) cols.Add(new Col(ColumnName(r.GetName(c), tr), r.GetFieldType(c) == typeof(DateOnly) ? typeof(DateTime) : r.GetFieldType(c), 0));
                    while (r.Read())
                    {
                        var row = new object?[r.FieldCount];
                        for (int c = 0; c < row.Length; c++)
                            row[c] = r.IsDBNull(c) ? null : r.GetValue(c) is DateOnly d ? d.ToDateTime(TimeOnly.MinValue) : cols[c].Type == typeof(DateTime) || cols[c].Type == typeof(decimal) || cols[c].Type == typeof(Guid) || cols[c].Type == typeof(byte[]) || cols[c].Type.IsPrimitive ? r.GetValue(c) : r.GetValue(c).ToString();
                        result.Add(row);
                    }
                    rowCount = result.Count;
                    if (send)
                    {
                        for (int c = 0; c < cols.Count; c++)
                            if (cols[c].Type == typeof(decimal)) cols[c] = cols[c] with { Scale = result.Select(x => x[c] is decimal d ? d.Scale : 0).DefaultIfEmpty(0).Max() };
                            else if (!cols[c].Type.IsPrimitive && cols[c].Type != typeof(DateTime) && cols[c].Type != typeof(Guid) && cols[c].Type != typeof(byte[])) cols[c] = cols[c] with { Type = typeof(string) };
                        Sink.Result(cols, result);
                        Sink.Done(noCount ? null : result.Count);
                    }
                }
                else
                {
                    rowCount = Math.Max(r.RecordsAffected, 0);
                    if (send) Sink.Done(noCount || r.RecordsAffected < 0 || !IsDml(t) ? null : r.RecordsAffected);
                }
            }
            if (savepoint) Pg("RELEASE SAVEPOINT tds_statement");
        }
        catch (PostgresException e)
        {
            if (savepoint) Pg("ROLLBACK TO SAVEPOINT tds_statement");
            if (!textParams && (e.SqlState == "42P18" || e.SqlState == "42804") && ps.Count > 0) return Run(t, vars, send, true);
            throw Map(e, tr);
        }
        if (t.Count > 2 && (t[0].Is("CREATE") || t[0].Is("ALTER")) && (t[1].Is("TABLE") || t[1].Is("VIEW")))
            foreach (var n in tr.Names.Values.Concat(tr.Aliases.Values).Where(n => !SchemaNames.ContainsKey(n)))
            {
                SchemaNames[n] = n;
                using var c = new NpgsqlCommand("INSERT INTO tds_names VALUES ($1) ON CONFLICT DO NOTHING", pg);
                c.Parameters.Add(new NpgsqlParameter { Value = n }); c.ExecuteNonQuery();
            }
        return result;
    }

    /// <summary>An INSERT that names no columns fills every column but the identity in SQL Server; PostgreSQL's fills them all in order.</summary>
    List<Tok> WithInsertColumns(List<Tok> t)
    {
        int n = t.Count > 1 && t[1].Is("INTO") ? 2 : 1, v = n;
        while (v < t.Count && (t[v].IsName && !t[v].Is("VALUES") && !t[v].Is("SELECT") || t[v].IsOp("."))) v++;
        if (!t[0].Is("INSERT") || v == n || v >= t.Count || !(t[v].Is("VALUES") || t[v].Is("SELECT")) || t[v - 1].S.StartsWith('#')) return t;
        using var c = new NpgsqlCommand("SELECT string_agg(column_name, ',' ORDER BY ordinal_position) FROM information_schema.columns WHERE table_schema = current_schema() AND table_name = lower($1) AND is_identity = 'NO'", pg);
        c.Parameters.Add(new NpgsqlParameter { Value = t[v - 1].S });
        if (c.ExecuteScalar() is not string cols) return t;
        var r = t.GetRange(0, v); r.AddRange(Lexer.Lex("(" + cols + ")")); r.AddRange(t.GetRange(v, t.Count - v));
        return r;
    }

    static bool IsDml(List<Tok> t) => t[0].Is("INSERT") || t[0].Is("UPDATE") || t[0].Is("DELETE") || t[0].Is("MERGE");

    static string ColumnName(string pg, Translator tr)
    {
        if (pg == "?column?") return "";
        if (tr.Aliases.TryGetValue(pg, out var a)) return a;
        if (tr.Calls.Contains(pg) || pg is "coalesce" or "tds_isnull") return "";
        if (SchemaNames.TryGetValue(pg, out var s)) return s;
        return tr.Names.TryGetValue(pg, out var n) ? n : pg;
    }

    static SqlError Map(PostgresException e, Translator tr)
    {
        int n = e.SqlState switch
        {
            "42P01" => 208, "42703" => 207, "23505" => 2627, "23503" => 547, "23502" => 515, "22012" => 8134, "22P02" => 245,
            "42601" => 102, "42883" => 195, "22001" => 8152, "22003" => 8115, "42P07" => 2714, "42701" => 2705, "40P01" => 1205, _ => 50000
        };
        string name = System.Text.RegularExpressions.Regex.Match(e.MessageText, "(?:column|relation) \"?([^\" ]+)").Groups[1].Value;
        name = name[(name.LastIndexOf('.') + 1)..];
        name = tr.Names.GetValueOrDefault(name) ?? SchemaNames.GetValueOrDefault(name) ?? name;
        string msg = n == 208 ? $"Invalid object name '{name}'." : n == 207 ? $"Invalid column name '{name}'." : e.MessageText;
        return new SqlError(n, msg);
    }

    static NpgsqlParameter Param(Var v, bool textParams)
    {
        object? x = v.Value;
        if (x is string || (x == null && IsText(v.Type)))
            return new NpgsqlParameter { Value = x ?? DBNull.Value, NpgsqlDbType = textParams ? NpgsqlDbType.Text : NpgsqlDbType.Unknown };
        NpgsqlDbType t = x switch
        {
            int => NpgsqlDbType.Integer, long => NpgsqlDbType.Bigint, short => NpgsqlDbType.Smallint, bool => NpgsqlDbType.Boolean,
            decimal => NpgsqlDbType.Numeric, double => NpgsqlDbType.Double, float => NpgsqlDbType.Real, DateTime => NpgsqlDbType.Timestamp,
            Guid => NpgsqlDbType.Uuid, byte[] => NpgsqlDbType.Bytea,
            _ => v.Type switch
            {
                "int" => NpgsqlDbType.Integer, "bigint" => NpgsqlDbType.Bigint, "smallint" or "tinyint" => NpgsqlDbType.Smallint, "bit" => NpgsqlDbType.Boolean,
                "decimal" or "numeric" or "money" or "smallmoney" => NpgsqlDbType.Numeric, "float" => NpgsqlDbType.Double, "real" => NpgsqlDbType.Real,
                "datetime" or "datetime2" or "smalldatetime" or "date" => NpgsqlDbType.Timestamp, "uniqueidentifier" => NpgsqlDbType.Uuid,
                "varbinary" or "binary" or "image" => NpgsqlDbType.Bytea, _ => NpgsqlDbType.Unknown
            }
        };
        if (x is byte b) x = (short)b;
        if (x != null && t == NpgsqlDbType.Unknown) x = Convert.ToString(x, System.Globalization.CultureInfo.InvariantCulture);
        return new NpgsqlParameter { Value = x ?? DBNull.Value, NpgsqlDbType = t };
    }

    static bool IsText(string type) => type.Contains("char") || type.Contains("text") || type == "sysname" || type == "xml";

    /// <summary>Converts a value to a declared T-SQL type, as an assignment to a variable does.</summary>
    public static object? To(string type, object? v)
    {
        if (v == null || v is DBNull) return null;
        var ci = System.Globalization.CultureInfo.InvariantCulture;
        try
        {
            switch (type.ToLowerInvariant())
            {
                // Converting a decimal or float to int, bigint or smallint goes through Convert
                // and rounds to nearest even: 2.5 becomes 2 and 2.7 becomes 3. SQL Server
                // truncates, so 2.7 becomes 2.
                case "int": return Convert.ToInt32(v is bool b1 ? (b1 ? 1 : 0) : v, ci);
                case "bigint": return Convert.ToInt64(v is bool b2 ? (b2 ? 1 : 0) : v, ci);
                case "smallint" or "tinyint": return Convert.ToInt16(v is bool b3 ? (b3 ? 1 : 0) : v, ci);
                case "bit": return v is string s ? s == "1" || s.Equals("true", StringComparison.OrdinalIgnoreCase) : Convert.ToBoolean(v, ci);
                case "decimal" or "numeric" or "money" or "smallmoney": return Convert.ToDecimal(v, ci);
                case "float": return Convert.ToDouble(v, ci);
                case "real": return Convert.ToSingle(v, ci);
                case "datetime" or "datetime2" or "smalldatetime" or "date": return v is DateTime ? v : DateTime.Parse(Convert.ToString(v, ci)!, ci);
                case "uniqueidentifier": return v is Guid ? v : Guid.Parse(Convert.ToString(v, ci)!);
                case "varbinary" or "binary" or "image": return v;
            }
            if (IsText(type)) return v is bool b ? (b ? "1" : "0") : v is DateTime d ? d.ToString("MMM d yyyy h:mmtt", ci) : Convert.ToString(v, ci);
        }
        catch (FormatException) { throw new SqlError(245, $"Conversion failed when converting the value '{v}' to data type {type}."); }
        return v;
    }

    List<object?[]> Query(string sql, Dictionary<string, Var> vars) => Run(Lexer.Lex(sql), vars, false);
}
