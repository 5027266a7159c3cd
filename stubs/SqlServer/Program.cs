// Stand-in for SQL Server: a TDS server on 127.0.0.1 that hands the court system's T-SQL on to PostgreSQL.
// Usage: SqlServer [--port 1433] [--pg "Host=127.0.0.1;Port=54330;Username=postgres"] [--database Court]
//                  [--user sa] [--password CourtStandIn1] [--load script.sql ...]
using System.Net;
using System.Net.Sockets;
using System.Text.RegularExpressions;
using Npgsql;

namespace SqlServerStandIn;

sealed class Settings
{
    public int Port = 1433;
    public string Pg = "Host=127.0.0.1;Port=54330;Username=postgres";
    public string Database = "Court", User = "sa", Password = "CourtStandIn1";
    public List<string> Load = new();
    public string PgFor(string database) => new NpgsqlConnectionStringBuilder(Pg) { Database = database.Equals("master", StringComparison.OrdinalIgnoreCase) ? "postgres" : database.ToLowerInvariant(), Timezone = "UTC" }.ConnectionString;
}

static class Program
{
    static int Main(string[] args)
    {
        var cfg = new Settings();
        for (int i = 0; i + 1 < args.Length; i += 2)
            switch (args[i])
            {
                case "--port": cfg.Port = int.Parse(args[i + 1]); break;
                case "--pg": cfg.Pg = args[i + 1]; break;
                case "--database": cfg.Database = args[i + 1]; break;
                case "--user": cfg.User = args[i + 1]; break;
                case "--password": cfg.Password = args[i + 1]; break;
                case "--load": cfg.Load.Add(args[i + 1]); break;
            }
        if (cfg.Load.Count > 0) Drop(cfg);
        Setup(cfg);
        if (cfg.Load.Count > 0) return cfg.Load.Sum(f => Load(cfg, f)) == 0 ? 0 : 1;
        // Only the loopback address is listened on, so other machines cannot connect, unlike SQL
        // Server with TCP enabled, which can be reached over the network.
        var listener = new TcpListener(IPAddress.Loopback, cfg.Port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{cfg.Port}, handing on to PostgreSQL ({cfg.Pg})");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new TdsSession(client, cfg).Run()) { IsBackground = true }.Start();
        }
    }

    /// <summary>Puts the compatibility functions into template1 and the database, which is made when missing.</summary>
    static void Setup(Settings cfg)
    {
        var sql = File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "setup.sql"));
        using (var c = new NpgsqlConnection(cfg.PgFor("template1"))) { c.Open(); new NpgsqlCommand(sql, c).ExecuteNonQuery(); }
        NpgsqlConnection.ClearAllPools();
        using (var c = new NpgsqlConnection(cfg.PgFor("postgres")))
        {
            c.Open();
            var exists = new NpgsqlCommand("SELECT 1 FROM pg_database WHERE datname = $1", c) { Parameters = { new() { Value = cfg.Database.ToLowerInvariant() } } }.ExecuteScalar();
            if (exists == null) new NpgsqlCommand($"CREATE DATABASE \"{cfg.Database.ToLowerInvariant()}\" TEMPLATE template1", c).ExecuteNonQuery();
        }
        using (var c = new NpgsqlConnection(cfg.PgFor(cfg.Database))) { c.Open(); new NpgsqlCommand(sql, c).ExecuteNonQuery(); }
    }

    /// <summary>A script is loaded into a new database: the old one goes first.</summary>
    static void Drop(Settings cfg)
    {
        using var c = new NpgsqlConnection(cfg.PgFor("postgres")); c.Open();
        new NpgsqlCommand($"DROP DATABASE IF EXISTS \"{cfg.Database.ToLowerInvariant()}\" WITH (FORCE)", c).ExecuteNonQuery();
    }

    /// <summary>Runs a T-SQL script, batch by batch between GO lines, through the stand-in's own engine; gives the number of errors.</summary>
    static int Load(Settings cfg, string file)
    {
        var sink = new ConsoleSink();
        using var pg = new NpgsqlConnection(cfg.PgFor(cfg.Database)); pg.Open();
        var engine = new Engine(pg, sink);
        // A GO line with a count, such as GO 5, does not match this pattern and stays in the batch
        // text, whereas sqlcmd runs the batch that many times.
        var batches = Regex.Split(File.ReadAllText(file), @"^\s*GO\s*(?:--.*)?$", RegexOptions.Multiline | RegexOptions.IgnoreCase);
        for (int b = 0; b < batches.Length; b++)
        {
            sink.Batch = b + 1;
            engine.RunBatch(batches[b]);
        }
        Console.Error.WriteLine($"Loaded {file}: {batches.Length} batches, {sink.Errors} errors");
        return sink.Errors;
    }

    sealed class ConsoleSink : ISink
    {
        public int Batch, Errors;
        public void Result(List<Col> cols, List<object?[]> rows) { }
        public void Done(long? count) { }
        public void Message(int number, byte cls, string text)
        {
            if (cls > 10) Errors++;
            Console.Error.WriteLine($"batch {Batch}: {(cls > 10 ? "error " + number : "message")}: {text}");
        }
    }
}
