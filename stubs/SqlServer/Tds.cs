// Stand-in for SQL Server: one client connection in SQL Server's own protocol (TDS 7.4, no encryption),
// with its statements handed to the engine and through it to PostgreSQL.
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Numerics;
using System.Text;
using Npgsql;

namespace SqlServerStandIn;

/// <summary>A TDS type as TYPE_INFO describes it.</summary>
sealed record TdsType(byte Id, int MaxLen = 0, byte Prec = 0, byte Scale = 0)
{
    public bool Plp => MaxLen == 0xFFFF && Id is 0xE7 or 0xA7 or 0xA5;
    public bool Chars => Id is 0xE7 or 0xEF or 0xA7 or 0xAF or 0x63 or 0x23;
    public static readonly TdsType Text = new(0xE7, 0xFFFF);
    /// <summary>
    /// Decimal columns are always described with precision 38. Any type not listed here, such as
    /// TimeSpan, goes out as nvarchar(max). SQL Server instead describes each column by its
    /// declared type.
    /// </summary>
    public static TdsType For(Col c) =>
        c.Type == typeof(int) ? new(0x26, 4) : c.Type == typeof(long) ? new(0x26, 8) : c.Type == typeof(short) ? new(0x26, 2) : c.Type == typeof(byte) ? new(0x26, 1)
        : c.Type == typeof(bool) ? new(0x68, 1) : c.Type == typeof(double) ? new(0x6D, 8) : c.Type == typeof(float) ? new(0x6D, 4)
        : c.Type == typeof(decimal) ? new(0x6A, 17, 38, (byte)Math.Min(c.Scale, 38)) : c.Type == typeof(DateTime) ? new(0x6F, 8)
        : c.Type == typeof(Guid) ? new(0x24, 16) : c.Type == typeof(byte[]) ? new(0xA5, 0xFFFF) : Text;
}

sealed class TdsSession : ISink
{
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // Latin1_General, case-insensitive
    const int PacketSize = 4096;
    readonly NetworkStream net;
    readonly Settings cfg;
    readonly MemoryStream o = new();
    readonly BinaryWriter w;
    Engine? engine;
    NpgsqlConnection? pg;
    bool inProc, failed, rows;
    long tranId;
    byte packetId = 1;

    public TdsSession(TcpClient c, Settings cfg) { net = c.GetStream(); this.cfg = cfg; w = new BinaryWriter(o, Encoding.Unicode); }

    public void Run()
    {
        try
        {
            var (type, _, data) = Read();
            if (type == 0x12) { PreLogin(); (type, _, data) = Read(); }
            if (type != 0x10 || !Login(data)) return;
            while (true)
            {
                (type, var status, data) = Read();
                // Both reset flags lead to the same Reset call. SQL Server keeps the open
                // transaction when only the skip-transaction flag is set.
                if ((status & 0x18) != 0) engine!.Reset();
                failed = false;
                try
                {
                    switch (type)
                    {
                        case 0x01: inProc = false; engine!.RunBatch(Encoding.Unicode.GetString(data, Headers(data), data.Length - Headers(data))); Done(0xFD, (ushort)(failed ? 2 : 0), null); break;
                        case 0x03: Rpc(data); break;
                        case 0x0E: Tm(data); break;
                        // Attention is acknowledged at once and cancels nothing. A request here
                        // always runs to its end before the next packet is read.
                        case 0x06: Done(0xFD, 0x20, null); break;
                        default: Message(102, 16, $"The SQL Server stand-in does not take TDS messages of type {type}."); Done(0xFD, 2, null); break;
                    }
                }
                catch (SqlError e) { Message(e.Number, e.Class, e.Message); Done(inProc ? (byte)0xFE : (byte)0xFD, 2, null); }
                catch (Exception e) when (e is not IOException and not EndOfStreamException) { Console.Error.WriteLine(e); Message(50000, 16, e.Message); Done(0xFD, 2, null); }
                Flush();
            }
        }
        catch (EndOfStreamException) { }
        catch (IOException) { }
        finally { pg?.Dispose(); net.Dispose(); }
    }

    // ---- packets ----

    (byte type, byte status, byte[] data) Read()
    {
        var msg = new MemoryStream(); byte type = 0, status;
        var h = new byte[8];
        do
        {
            net.ReadExactly(h);
            type = h[0]; status = h[1];
            int len = BinaryPrimitives.ReadUInt16BigEndian(h.AsSpan(2));
            var body = new byte[len - 8]; net.ReadExactly(body); msg.Write(body);
        } while ((status & 1) == 0);
        return (type, status, msg.ToArray());
    }

    /// <summary>Sends what is written as packets; only the final flush ends the message, the others send full packets.</summary>
    void Flush(bool final = true)
    {
        var all = o.ToArray();
        int pos = 0;
        while (final ? pos < all.Length || pos == 0 : all.Length - pos > PacketSize - 8)
        {
            int n = Math.Min(PacketSize - 8, all.Length - pos);
            var h = new byte[8]; h[0] = 0x04; h[1] = (byte)(final && pos + n >= all.Length ? 1 : 0);
            BinaryPrimitives.WriteUInt16BigEndian(h.AsSpan(2), (ushort)(n + 8)); h[6] = packetId++;
            net.Write(h); net.Write(all, pos, n); pos += n;
            if (n == 0) break;
        }
        o.SetLength(0); o.Write(all, pos, all.Length - pos);
        if (final) packetId = 1;
        net.Flush();
    }

    static int Headers(byte[] d) => d.Length >= 4 ? BitConverter.ToInt32(d, 0) : 0;

    // ---- login ----

    void PreLogin()
    {
        // VERSION, ENCRYPTION (not supported), INSTOPT, MARS, terminator; then the data
        byte[] opts = { 0, 1, 2, 4 }; byte[][] vals = { new byte[] { 11, 0, 0x08, 0x34, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[] { 0 } };
        int off = opts.Length * 5 + 1;
        for (int i = 0; i < opts.Length; i++) { w.Write(opts[i]); WriteBE((ushort)off); WriteBE((ushort)vals[i].Length); off += vals[i].Length; }
        w.Write((byte)0xFF);
        foreach (var v in vals) w.Write(v);
        Flush();
    }

    void WriteBE(ushort v) { w.Write((byte)(v >> 8)); w.Write((byte)v); }

    bool Login(byte[] d)
    {
        string Str(int at) { int off = BitConverter.ToUInt16(d, at), len = BitConverter.ToUInt16(d, at + 2); return Encoding.Unicode.GetString(d, off, len * 2); }
        string user = Str(40), database = Str(68);
        int poff = BitConverter.ToUInt16(d, 44), plen = BitConverter.ToUInt16(d, 46);
        var pw = new byte[plen * 2];
        for (int i = 0; i < pw.Length; i++) { byte b = (byte)(d[poff + i] ^ 0xA5); pw[i] = (byte)((b << 4) | (b >> 4)); }
        string password = Encoding.Unicode.GetString(pw);
        if (database == "") database = cfg.Database;
        if (!user.Equals(cfg.User, StringComparison.OrdinalIgnoreCase) || password != cfg.Password)
        { Message(18456, 14, $"Login failed for user '{user}'."); Done(0xFD, 2, null); Flush(); return false; }
        try
        {
            pg = new NpgsqlConnection(cfg.PgFor(database)); pg.Open();
            engine = new Engine(pg, this);
        }
        catch (Exception e)
        {
            Message(4060, 11, $"Cannot open database \"{database}\" requested by the login. The login failed. ({e.Message})"); Done(0xFD, 2, null); Flush(); return false;
        }
        EnvChange(1, database, "master");
        Token(0xE3, () => { w.Write((byte)7); w.Write((byte)5); w.Write(Collation); w.Write((byte)0); });
        Message(5701, 0, $"Changed database context to '{database}'.");
        // The packet size is fixed and reported as both the new and the old value. The size the
        // client asks for at login is ignored, where SQL Server would take it up.
        EnvChange(4, PacketSize.ToString(), PacketSize.ToString());
        Token(0xAD, () => { w.Write((byte)1); w.Write(new byte[] { 0x74, 0, 0, 4 }); BVarChar("Microsoft SQL Server"); w.Write(new byte[] { 11, 0, 0x08, 0x34 }); });
        Done(0xFD, 0, null); Flush();
        return true;
    }

    // ---- requests ----

    void Rpc(byte[] d)
    {
        int p = Headers(d);
        while (p < d.Length)
        {
            int nameLen = BitConverter.ToUInt16(d, p); p += 2;
            string name;
            // Of the procedures named by number, only sp_executesql is recognised. Others, such as
            // sp_prepare or sp_execute, reach the engine under a name like #11, whereas SQL Server
            // runs them.
            if (nameLen == 0xFFFF) { int id = BitConverter.ToUInt16(d, p); p += 2; name = id == 10 ? "sp_executesql" : "#" + id; }
            else { name = Encoding.Unicode.GetString(d, p, nameLen * 2); p += nameLen * 2; }
            p += 2; // option flags
            var ps = new List<(string name, byte status, TdsType type, object? value)>();
            while (p < d.Length && d[p] != 0xFF && d[p] != 0x80 && d[p] != 0xFE)
            {
                int nl = d[p++]; string pn = Encoding.Unicode.GetString(d, p, nl * 2); p += nl * 2;
                byte st = d[p++];
                var t = ReadType(d, ref p);
                ps.Add((pn, st, t, ReadValue(d, ref p, t)));
            }
            if (p < d.Length) p++;
            inProc = true; failed = false;
            int status = 0; var outs = new Dictionary<string, object?>(StringComparer.OrdinalIgnoreCase);
            try
            {
                if (name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
                {
                    var vars = new Dictionary<string, Var>(StringComparer.OrdinalIgnoreCase);
                    var decl = ps.Count > 1 ? Lexer.Lex(Convert.ToString(ps[1].value) ?? "") : new();
                    var types = Lexer.Split(decl, 0, decl.Count).Where(x => x.Count > 1 && x[0].K == K.Var).ToDictionary(x => x[0].S, x => x[x[1].Is("AS") ? 2 : 1].S, StringComparer.OrdinalIgnoreCase);
                    foreach (var x in ps.Skip(2)) vars[x.name] = new Var(types.GetValueOrDefault(x.name) ?? "sql_variant", x.value);
                    engine!.RunBatch(Convert.ToString(ps[0].value) ?? "", vars);
                    foreach (var x in ps.Skip(2).Where(x => (x.status & 1) != 0)) outs[x.name] = vars[x.name].Value;
                }
                else
                {
                    var args = ps.Select(x => new Engine.Arg(x.name == "" ? null : x.name, x.value, null, (x.status & 1) != 0)).ToList();
                    (status, outs) = engine!.CallProc(name, args);
                }
            }
            catch (SqlError e) { Message(e.Number, e.Class, e.Message); }
            catch (ReturnSignal r) { status = r.Status; }
            w.Write((byte)0x79); w.Write(status);
            for (int i = 0; i < ps.Count; i++)
            {
                var x = ps[i];
                if ((x.status & 1) == 0) continue;
                object? v = outs.TryGetValue(x.name, out var ov) ? ov : outs.Values.ElementAtOrDefault(i);
                w.Write((byte)0xAC); w.Write((ushort)i); BVarChar(x.name); w.Write((byte)1); w.Write(0); w.Write((ushort)1);
                WriteType(x.type); WriteValue(x.type, v);
            }
            Done(0xFE, (ushort)((failed ? 2 : 0) | (p < d.Length ? 1 : 0)), null);
        }
        inProc = false;
    }

    void Tm(byte[] d)
    {
        int p = Headers(d);
        int req = BitConverter.ToUInt16(d, p);
        switch (req)
        {
            // Only begin, commit and rollback act on the engine. Any other transaction manager
            // request, such as a save point, gets a bare DONE and has no effect here, unlike SQL
            // Server.
            case 5: engine!.BeginTran(); tranId++; Token(0xE3, () => { w.Write((byte)8); w.Write((byte)8); w.Write(tranId); w.Write((byte)0); }); break;
            case 7 or 8:
                if (engine!.TranCount > 0) engine.EndTran(req == 7);
                Token(0xE3, () => { w.Write((byte)(req == 7 ? 9 : 10)); w.Write((byte)0); w.Write((byte)8); w.Write(tranId); });
                break;
        }
        Done(0xFD, 0, null);
    }

    // ---- reading parameter values ----

    static TdsType ReadType(byte[] d, ref int p)
    {
        byte id = d[p++];
        switch (id)
        {
            case 0x26 or 0x68 or 0x6D or 0x6F or 0x6E or 0x24: return new(id, d[p++]);
            case 0x6A or 0x6C: { var t = new TdsType(id, d[p], d[p + 1], d[p + 2]); p += 3; return t; }
            case 0x28: return new(id);
            case 0x29 or 0x2A or 0x2B: return new(id, 0, 0, d[p++]);
            case 0xA7 or 0xAF or 0xE7 or 0xEF: { var t = new TdsType(id, BitConverter.ToUInt16(d, p)); p += 7; return t; }
            case 0xA5 or 0xAD: { var t = new TdsType(id, BitConverter.ToUInt16(d, p)); p += 2; return t; }
            case 0x23 or 0x63: p += 9; return new(id, -1);
            case 0x22: p += 4; return new(id, -1);
            case 0x30: return new(0x26, 1); case 0x34: return new(0x26, 2); case 0x38: return new(0x26, 4); case 0x7F: return new(0x26, 8);
            case 0x32: return new(0x68, 1); case 0x3B: return new(0x6D, 4); case 0x3E: return new(0x6D, 8); case 0x3D: return new(0x6F, 8);
            case 0x3A: return new(0x6F, 4); case 0x3C: return new(0x6E, 8); case 0x7A: return new(0x6E, 4);
            // Parameters such as xml, sql_variant or table-valued ones end here and fail the
            // request, though SQL Server accepts them.
            default: throw new SqlError(8016, $"The SQL Server stand-in takes no parameters of TDS type 0x{id:X2}.");
        }
    }

    static object? ReadValue(byte[] d, ref int p, TdsType t)
    {
        int len;
        byte[] bytes;
        if (t.Plp)
        {
            ulong total = BitConverter.ToUInt64(d, p); p += 8;
            if (total == ulong.MaxValue) return null;
            var ms = new MemoryStream();
            while (true) { int chunk = BitConverter.ToInt32(d, p); p += 4; if (chunk == 0) break; ms.Write(d, p, chunk); p += chunk; }
            bytes = ms.ToArray();
        }
        else
        {
            if (t.Id is 0xA7 or 0xAF or 0xE7 or 0xEF or 0xA5 or 0xAD) { len = BitConverter.ToUInt16(d, p); p += 2; if (len == 0xFFFF) return null; }
            else if (t.MaxLen == -1) { len = BitConverter.ToInt32(d, p); p += 4; if (len == -1) return null; }
            else { len = d[p++]; if (len == 0) return null; }
            bytes = d[p..(p + len)]; p += len;
        }
        switch (t.Id)
        {
            case 0x26: return bytes.Length switch { 1 => (short)bytes[0], 2 => BitConverter.ToInt16(bytes), 4 => BitConverter.ToInt32(bytes), _ => BitConverter.ToInt64(bytes) };
            case 0x68: return bytes[0] != 0;
            case 0x6D: return bytes.Length == 4 ? BitConverter.ToSingle(bytes) : BitConverter.ToDouble(bytes);
            case 0x6E: return bytes.Length == 4 ? BitConverter.ToInt32(bytes) / 10000m : (((long)BitConverter.ToInt32(bytes) << 32) | BitConverter.ToUInt32(bytes, 4)) / 10000m;
            case 0x6F:
                return bytes.Length == 4 ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(bytes)).AddMinutes(BitConverter.ToUInt16(bytes, 2))
                    : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(bytes)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(bytes, 4) * 10 / 3.0));
            case 0x6A or 0x6C:
                {
                    var mag = new BigInteger(bytes.AsSpan(1), isUnsigned: true);
                    decimal v = (decimal)mag / (decimal)BigInteger.Pow(10, t.Scale);
                    return bytes[0] == 1 ? v : -v;
                }
            case 0x24: return new Guid(bytes);
            case 0x28: return new DateTime(1, 1, 1).AddDays(bytes[0] | bytes[1] << 8 | bytes[2] << 16);
            case 0x29 or 0x2A or 0x2B:
                {
                    int tl = t.Scale <= 2 ? 3 : t.Scale <= 4 ? 4 : 5; long units = 0;
                    for (int i = tl - 1; i >= 0; i--) units = units << 8 | bytes[i];
                    var time = TimeSpan.FromTicks(units * (long)Math.Pow(10, 7 - t.Scale));
                    if (t.Id == 0x29) return time;
                    return new DateTime(1, 1, 1).AddDays(bytes[tl] | bytes[tl + 1] << 8 | bytes[tl + 2] << 16) + time;
                }
            case 0xE7 or 0xEF or 0x63: return Encoding.Unicode.GetString(bytes);
            case 0xA7 or 0xAF or 0x23: return Encoding.Latin1.GetString(bytes);
            default: return bytes;
        }
    }

    // ---- writing tokens ----

    void Token(byte token, Action body)
    {
        w.Write(token); long at = o.Position; w.Write((ushort)0);
        body();
        long end = o.Position; o.Position = at; w.Write((ushort)(end - at - 2)); o.Position = end;
    }

    void BVarChar(string s) { w.Write((byte)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }

    void EnvChange(byte type, string nv, string old) => Token(0xE3, () => { w.Write(type); BVarChar(nv); BVarChar(old); });

    /// <summary>
    /// Only two command codes are sent: one when a result set came before, one for everything else.
    /// SQL Server sends the code of the statement actually run.
    /// </summary>
    void Done(byte token, ushort status, long? count)
    {
        // the client counts rows affected only where the statement is no SELECT
        w.Write(token); w.Write((ushort)(status | (count != null ? 0x10 : 0))); w.Write((ushort)(rows ? 0xC1 : 0xC3)); w.Write(count ?? 0);
        rows = false;
    }

    public void Done(long? count) => Done(inProc ? (byte)0xFF : (byte)0xFD, 1, count);

    public void Message(int number, byte cls, string text)
    {
        if (cls > 10) failed = true;
        if (text.Length > 4000) text = text[..4000];
        Token(cls > 10 ? (byte)0xAA : (byte)0xAB, () =>
        {
            w.Write(number); w.Write((byte)1); w.Write(cls);
            w.Write((ushort)text.Length); w.Write(Encoding.Unicode.GetBytes(text));
            BVarChar("127.0.0.1"); BVarChar(""); w.Write(1);
        });
    }

    public void Result(List<Col> cols, List<object?[]> rows)
    {
        var types = cols.Select(TdsType.For).ToList(); this.rows = true;
        w.Write((byte)0x81); w.Write((ushort)cols.Count);
        // Each column is flagged nullable, with user type 0 and one fixed collation, whatever the
        // source column allows. SQL Server reports the declared nullability and collation.
        for (int c = 0; c < cols.Count; c++) { w.Write(0); w.Write((ushort)0x09); WriteType(types[c]); BVarChar(cols[c].Name); }
        foreach (var r in rows)
        {
            w.Write((byte)0xD1);
            for (int c = 0; c < cols.Count; c++) WriteValue(types[c], r[c]);
            if (o.Length > 1 << 20) Flush(false);
        }
    }

    void WriteType(TdsType t)
    {
        w.Write(t.Id);
        switch (t.Id)
        {
            case 0x26 or 0x68 or 0x6D or 0x6F or 0x6E or 0x24: w.Write((byte)t.MaxLen); break;
            case 0x6A or 0x6C: w.Write((byte)t.MaxLen); w.Write(t.Prec); w.Write(t.Scale); break;
            case 0x29 or 0x2A or 0x2B: w.Write(t.Scale); break;
            case 0xA7 or 0xAF or 0xE7 or 0xEF: w.Write((ushort)t.MaxLen); w.Write(Collation); break;
            case 0xA5 or 0xAD: w.Write((ushort)t.MaxLen); break;
            case 0x23 or 0x63: w.Write(int.MaxValue); w.Write(Collation); break;
            case 0x22: w.Write(int.MaxValue); break;
        }
    }

    void WriteValue(TdsType t, object? v)
    {
        var ci = System.Globalization.CultureInfo.InvariantCulture;
        if (t.Plp || t.MaxLen == -1 || t.Id is 0xA7 or 0xAF or 0xE7 or 0xEF or 0xA5 or 0xAD)
        {
            byte[]? b = v == null ? null : t.Id is 0xA5 or 0xAD or 0x22 ? v as byte[] ?? Encoding.Unicode.GetBytes(Convert.ToString(v, ci)!)
                : t.Id is 0xA7 or 0xAF or 0x23 ? Encoding.Latin1.GetBytes(Str(v)) : Encoding.Unicode.GetBytes(Str(v));
            if (t.Plp)
            {
                if (b == null) { w.Write(ulong.MaxValue); return; }
                w.Write((ulong)b.Length); if (b.Length > 0) { w.Write(b.Length); w.Write(b); }
                w.Write(0); return;
            }
            if (t.MaxLen == -1) { if (b == null) { w.Write(-1); return; } w.Write(b.Length); w.Write(b); return; }
            if (b == null) { w.Write((ushort)0xFFFF); return; }
            if (b.Length > t.MaxLen) b = b[..t.MaxLen];
            w.Write((ushort)b.Length); w.Write(b); return;
        }
        if (v == null) { w.Write((byte)0); return; }
        switch (t.Id)
        {
            case 0x26:
                w.Write((byte)t.MaxLen);
                long l = Convert.ToInt64(v is bool bb ? (bb ? 1 : 0) : v, ci);
                if (t.MaxLen == 1) w.Write((byte)l); else if (t.MaxLen == 2) w.Write((short)l); else if (t.MaxLen == 4) w.Write((int)l); else w.Write(l);
                break;
            case 0x68: w.Write((byte)1); w.Write((byte)(v is bool b1 ? (b1 ? 1 : 0) : Convert.ToInt32(v, ci) != 0 ? 1 : 0)); break;
            case 0x6D: w.Write((byte)t.MaxLen); if (t.MaxLen == 4) w.Write(Convert.ToSingle(v, ci)); else w.Write(Convert.ToDouble(v, ci)); break;
            case 0x6E:
                {
                    long m = (long)Math.Round(Convert.ToDecimal(v, ci) * 10000m); w.Write((byte)t.MaxLen);
                    if (t.MaxLen == 4) w.Write((int)m); else { w.Write((int)(m >> 32)); w.Write((uint)m); }
                    break;
                }
            case 0x6F:
                {
                    var dt = Convert.ToDateTime(v, ci); var day = dt.Date; w.Write((byte)t.MaxLen);
                    if (t.MaxLen == 4) { w.Write((ushort)(day - new DateTime(1900, 1, 1)).TotalDays); w.Write((ushort)(dt - day).TotalMinutes); }
                    else { w.Write((int)(day - new DateTime(1900, 1, 1)).TotalDays); w.Write((uint)Math.Round((dt - day).TotalMilliseconds * 0.3)); }
                    break;
                }
            case 0x6A or 0x6C:
                {
                    decimal dv = Math.Round(Convert.ToDecimal(v, ci), t.Scale);
                    var mag = BigInteger.Abs(new BigInteger(dv * (decimal)Math.Pow(10, t.Scale)));
                    w.Write((byte)t.MaxLen); w.Write((byte)(dv < 0 ? 0 : 1));
                    var mb = new byte[t.MaxLen - 1]; mag.TryWriteBytes(mb, out _, isUnsigned: true); w.Write(mb);
                    break;
                }
            case 0x24: w.Write((byte)16); w.Write((v is Guid g ? g : Guid.Parse(Convert.ToString(v, ci)!)).ToByteArray()); break;
            case 0x28: { var dt = Convert.ToDateTime(v, ci); int days = (int)(dt.Date - DateTime.MinValue).TotalDays; w.Write((byte)3); w.Write((byte)days); w.Write((byte)(days >> 8)); w.Write((byte)(days >> 16)); break; }
            default: throw new SqlError(8016, $"The SQL Server stand-in sends no values of TDS type 0x{t.Id:X2}.");
        }
    }

    static string Str(object v) => v switch
    {
        bool b => b ? "1" : "0",
        DateTime d => d.ToString("yyyy-MM-dd HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture),
        _ => Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture) ?? ""
    };
}
