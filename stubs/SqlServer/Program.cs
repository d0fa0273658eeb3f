// Stand-in for Microsoft SQL Server (not the real product): a small TDS 7.4 server on 127.0.0.1 that runs each
// SQL batch and each parameterized RPC (sp_executesql) of System.Data.SqlClient on SQLite, one file per database
// name in a data folder. It speaks what Mono's SqlClient needs: pre-login without encryption, login (the
// database of the connection string picks the file; user and password are taken as given), batches, RPC,
// attention; results as column metadata and rows (text as NVARCHAR), row counts in DONE, errors as ERROR tokens.
// Seen on the wire from Mono 6.8: pre-login with encryption off, Login7 TDS 7.4 asking packet size 8000, batches
// for commands without parameters, else RPC proc id 10 (sp_executesql) with the statement as NVARCHAR (NTEXT past
// 4000 characters) and AddWithValue's values as INTN, NUMERICN, FLTN, BITN, DATETIMN and NVARCHAR (DBNull too).
// Usage: SqlServer PORT DATAFOLDER [--seed FILE]   (the seed runs only when the folder holds no database yet)
using System.Globalization;
using System.Net;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

static class Program
{
    static int Main(string[] args)
    {
        if (args.Length < 2 || !int.TryParse(args[0], out int port))
        {
            Console.Error.WriteLine("usage: SqlServer PORT DATAFOLDER [--seed FILE]");
            return 2;
        }
        var engine = new Engine(args[1]);
        int s = Array.IndexOf(args, "--seed");
        if (s > 0 && s + 1 < args.Length && engine.Empty) Seed(engine, File.ReadAllText(args[s + 1]));
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port + ", data in " + Path.GetFullPath(args[1]));
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new Session(client, engine).Run()) { IsBackground = true }.Start();
        }
    }

    /// <summary>Runs a script of batches separated by GO lines, as sqlcmd does.</summary>
    static void Seed(Engine engine, string script)
    {
        var st = new SessionState();
        foreach (var batch in System.Text.RegularExpressions.Regex.Split(script, @"^\s*GO\s*$", System.Text.RegularExpressions.RegexOptions.Multiline | System.Text.RegularExpressions.RegexOptions.IgnoreCase))
            if (batch.Trim().Length > 0) engine.Execute(batch, null, st, _ => { });
        Console.WriteLine("seeded");
    }
}

sealed class Session
{
    readonly TcpClient client;
    readonly NetworkStream net;
    readonly Engine engine;
    int packetSize = 4096;
    byte packetId;
    string loginDb = "master";
    readonly SessionState st = new();
    static readonly byte[] Collation = { 0x1F, 0x04, 0xD0, 0x00, 0x00 };   // Turkish_CI_AS: LCID 0x041F, IgnoreCase|IgnoreKana|IgnoreWidth

    public Session(TcpClient c, Engine e) { client = c; net = c.GetStream(); engine = e; }

    public void Run()
    {
        try
        {
            while (true)
            {
                var (type, reset, data) = ReadMessage();
                if (data == null) break;
                // Only the current database returns to the login database on a reset flag, whereas
                // SQL Server's connection reset also drops the session's temporary tables and
                // restores SET options and other session state.
                if (reset) st.Db = loginDb;
                switch (type)
                {
                    case 0x12: PreLogin(); break;
                    case 0x10: Login(data); break;
                    case 0x01: Batch(data); break;
                    case 0x03: Rpc(data); break;
                    // The attention is acknowledged at once with a DONE carrying the attention
                    // bit. Each request here runs to completion before the next message is read,
                    // so nothing is cancelled, whereas SQL Server stops the running request.
                    case 0x06: Send(Done(0xFD, 0x0020, 0)); break;
                    // Every transaction manager request gets error 50000, while SQL Server begins,
                    // commits and rolls back transactions through these requests.
                    case 0x0E: Send(Err(new SqlError(50000, "Transactions are not supported by the stand-in."), 0xFD)); break;
                    default: return;
                }
            }
        }
        catch (IOException) { }
        catch (ObjectDisposedException) { }
        finally { client.Close(); }
    }

    (byte, bool, byte[]) ReadMessage()
    {
        var ms = new MemoryStream();
        byte type = 0; bool reset = false, first = true;
        var h = new byte[8];
        while (true)
        {
            if (!ReadFull(h, 8)) return (0, false, null);
            int len = (h[2] << 8) | h[3];
            var body = new byte[len - 8];
            if (!ReadFull(body, body.Length)) return (0, false, null);
            if (first) { type = h[0]; reset = (h[1] & 0x18) != 0; first = false; }
            ms.Write(body);
            if ((h[1] & 0x01) != 0) return (type, reset, ms.ToArray());
        }
    }

    bool ReadFull(byte[] b, int n)
    {
        int got = 0;
        while (got < n) { int r = net.Read(b, got, n - got); if (r <= 0) return false; got += r; }
        return true;
    }

    void Send(byte[] msg, byte type = 0x04)
    {
        int max = packetSize - 8, off = 0;
        do
        {
            int n = Math.Min(max, msg.Length - off);
            var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(off + n >= msg.Length ? 1 : 0);
            p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[5] = 0x33; p[6] = ++packetId;
            Buffer.BlockCopy(msg, off, p, 8, n);
            net.Write(p, 0, p.Length);
            off += n;
        } while (off < msg.Length);
        net.Flush();
    }

    // ---------- pre-login and login ----------
    void PreLogin()
    {
        var data = new List<byte[]> { new byte[] { 11, 0, 8, 0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, Array.Empty<byte>(), new byte[] { 0 } };
        var w = new MemoryStream();
        int off = data.Count * 5 + 1;
        for (int i = 0; i < data.Count; i++)
        {
            w.WriteByte((byte)i); w.WriteByte((byte)(off >> 8)); w.WriteByte((byte)off);
            w.WriteByte((byte)(data[i].Length >> 8)); w.WriteByte((byte)data[i].Length);
            off += data[i].Length;
        }
        w.WriteByte(0xFF);
        foreach (var d in data) w.Write(d);
        Send(w.ToArray());
    }

    void Login(byte[] d)
    {
        packetSize = Math.Clamp(BitConverter.ToInt32(d, 8), 512, 32767);
        int dbOff = BitConverter.ToUInt16(d, 68), dbLen = BitConverter.ToUInt16(d, 70);
        string want = dbLen > 0 ? Encoding.Unicode.GetString(d, dbOff, dbLen * 2) : "master";
        var w = new W();
        if (!engine.Exists(want))
        {
            w.Add(Err(new SqlError(4060, "Cannot open database \"" + want + "\" requested by the login. The login failed."), 0xFD));
            Send(w.Bytes());
            return;
        }
        loginDb = st.Db = want;
        w.Bytes(EnvString(1, want, "master"));
        w.Bytes(Env(7, Collation, Array.Empty<byte>()));
        w.Bytes(EnvString(4, packetSize.ToString(CultureInfo.InvariantCulture), "4096"));
        var ack = new W();
        ack.U8(1); ack.Bytes(new byte[] { 0x74, 0x00, 0x00, 0x04 }); ack.BVarChar("Microsoft SQL Server"); ack.Bytes(new byte[] { 11, 0, 8, 0 });
        w.U8(0xAD); w.U16(ack.Length); w.Bytes(ack.Bytes());
        w.Bytes(Done(0xFD, 0, 0));
        Send(w.Bytes());
    }

    static byte[] Env(byte type, byte[] nv, byte[] ov)
    {
        var w = new W();
        w.U8(0xE3); w.U16(3 + nv.Length + ov.Length); w.U8(type);
        w.U8((byte)nv.Length); w.Bytes(nv); w.U8((byte)ov.Length); w.Bytes(ov);
        return w.Bytes();
    }

    static byte[] EnvString(byte type, string nv, string ov)
    {
        var w = new W();
        var a = Encoding.Unicode.GetBytes(nv); var b = Encoding.Unicode.GetBytes(ov);
        w.U8(0xE3); w.U16(3 + a.Length + b.Length); w.U8(type);
        w.U8((byte)nv.Length); w.Bytes(a); w.U8((byte)ov.Length); w.Bytes(b);
        return w.Bytes();
    }

    // ---------- requests ----------
    static int SkipHeaders(byte[] d) => d.Length >= 4 && BitConverter.ToInt32(d, 0) is int n && n >= 4 && n <= d.Length ? n : 0;

    void Batch(byte[] d)
    {
        int off = SkipHeaders(d);
        Answer(Encoding.Unicode.GetString(d, off, d.Length - off), null, false);
    }

    void Rpc(byte[] d)
    {
        var r = new R(d, SkipHeaders(d));
        ushort nameLen = r.U16();
        string proc = nameLen == 0xFFFF ? r.U16().ToString(CultureInfo.InvariantCulture) : r.Chars(nameLen);
        r.U16();
        var values = new List<(string, object)>();
        while (r.Pos < d.Length && d[r.Pos] != 0x80 && d[r.Pos] != 0xFF)
        {
            string name = r.Chars(r.U8());
            r.U8();
            values.Add((name, r.TypedValue()));
        }
        // Only sp_executesql is run, by name or by proc id 10; any other procedure gets error
        // 2812, whereas SQL Server runs any stored procedure that exists.
        if (proc != "10" && !proc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase))
        {
            Send(Err(new SqlError(2812, "Could not find stored procedure '" + proc + "'."), 0xFE));
            return;
        }
        var pars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        for (int i = 2; i < values.Count; i++) pars[values[i].Item1] = values[i].Item2;
        Answer(values.Count > 0 ? values[0].Item2 as string ?? "" : "", pars, true);
    }

    void Answer(string sql, Dictionary<string, object> pars, bool rpc)
    {
        var w = new W();
        var outcomes = new List<Outcome>();
        SqlError error = null;
        string dbBefore = st.Db;
        try { engine.Execute(sql, pars, st, outcomes.Add); }
        catch (SqlError e) { error = e; }
        catch (Exception e) { error = new SqlError(50000, e.Message); }
        byte done = rpc ? (byte)0xFF : (byte)0xFD;
        for (int i = 0; i < outcomes.Count; i++)
        {
            var o = outcomes[i];
            if (o.NewDatabase != null) { w.Bytes(EnvString(1, o.NewDatabase, dbBefore)); dbBefore = o.NewDatabase; continue; }
            if (o.Names != null) Results(w, o);
            bool last = !rpc && error == null && i == outcomes.Count - 1;
            w.Bytes(Done(done, (ushort)((o.Count >= 0 ? 0x10 : 0) | (last ? 0 : 1)), o.Count < 0 ? 0 : o.Count, o.Names != null ? 0xC1 : o.Count >= 0 ? 0xC3 : 0));
        }
        if (error != null) w.Bytes(Err(error, rpc ? (byte)0xFE : (byte)0xFD));
        else if (rpc) { w.U8(0x79); w.I32(0); w.Bytes(Done(0xFE, 0, 0)); }
        else if (outcomes.Count == 0 || outcomes[^1].NewDatabase != null) w.Bytes(Done(0xFD, 0, 0));
        Send(w.Bytes());
    }

    static byte[] Done(byte token, ushort status, long count, int curCmd = 0)
    {
        var w = new W();
        w.U8(token); w.U16(status); w.U16(curCmd); w.I64(count);
        return w.Bytes();
    }

    static byte[] Err(SqlError e, byte doneToken)
    {
        var w = new W();
        var body = new W();
        body.I32(e.Number); body.U8(1); body.U8(16); body.USVarChar(e.Message); body.BVarChar("STANDIN"); body.BVarChar(""); body.I32(1);
        w.U8(0xAA); w.U16(body.Length); w.Bytes(body.Bytes());
        w.Bytes(Done(doneToken, 0x02, 0));
        return w.Bytes();
    }

    // ---------- results ----------
    enum T { Int, BigInt, Bit, Float, Decimal, DateTime, Guid, NVarChar, NVarCharMax, VarBinary }

    static T Decide(string decl, List<object[]> rows, int col, out int scale)
    {
        scale = 0;
        string d = (decl ?? "").ToUpperInvariant();
        var vals = rows.Select(r => r[col]).Where(v => v != null).ToList();
        T t;
        // When the declared type is empty or one of SQLite's affinity names, the column type is
        // chosen from the values in the result. The same query can therefore give different column
        // types for different rows, whereas SQL Server derives result types from the schema alone.
        if (d is "" or "INTEGER" or "REAL" or "TEXT" or "BLOB" or "NUMERIC")
        {
            if (vals.Count == 0 && d != "INTEGER" && d != "REAL") t = T.NVarChar;
            else if (vals.Any(v => v is string)) t = T.NVarChar;
            else if (vals.Any(v => v is byte[])) t = T.VarBinary;
            else if (vals.Any(v => v is double)) t = T.Float;
            else t = T.Int;
        }
        else if (d.Contains("CHAR") || d.Contains("TEXT") || d == "XML" || d == "SYSNAME") t = T.NVarChar;
        else if (d is "BIGINT") t = T.BigInt;
        else if (d is "INT" or "SMALLINT" or "TINYINT") t = T.Int;
        else if (d is "BIT") t = T.Bit;
        else if (d is "FLOAT" or "DOUBLE") t = T.Float;
        else if (d is "DECIMAL" or "MONEY" or "SMALLMONEY") t = T.Decimal;
        else if (d.Contains("DATE") || d.Contains("TIME")) t = T.DateTime;
        else if (d is "UNIQUEIDENTIFIER") t = T.Guid;
        else if (d.Contains("BINARY") || d is "IMAGE") t = T.VarBinary;
        else t = T.NVarChar;
        // a value SQL Server could not have stored in that type: send the column as text
        foreach (var v in vals)
        {
            bool ok = t switch
            {
                T.Int => v is long l && l >= int.MinValue && l <= int.MaxValue,
                T.BigInt or T.Bit => v is long,
                T.Float or T.Decimal => v is long or double,
                T.DateTime => v is string s && ParseDate(s, out _),
                T.Guid => v is string g && Guid.TryParse(g, out _),
                T.VarBinary => v is byte[],
                _ => true,
            };
            if (!ok && t == T.Int && v is long) { t = T.BigInt; continue; }
            if (!ok) { t = T.NVarChar; break; }
        }
        if (t == T.Decimal)
            foreach (var v in vals) scale = Math.Max(scale, Math.Min(10, (decimal.GetBits(Convert.ToDecimal(v, CultureInfo.InvariantCulture))[3] >> 16) & 0xFF));
        if (t == T.NVarChar && vals.Any(v => Text(v).Length > 4000)) t = T.NVarCharMax;
        // Binary values over 8000 bytes are refused here, whereas SQL Server sends them as
        // VARBINARY(MAX).
        if (t == T.VarBinary && vals.Any(v => ((byte[])v).Length > 8000)) throw new SqlError(50000, "The stand-in sends no binary values over 8000 bytes.");
        return t;
    }

    static bool ParseDate(string s, out DateTime d) =>
        DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out d);

    static string Text(object v) => v switch
    {
        string s => s,
        double f => f.ToString("R", CultureInfo.InvariantCulture),
        byte[] b => Convert.ToHexString(b),
        _ => Convert.ToString(v, CultureInfo.InvariantCulture),
    };

    void Results(W w, Outcome o)
    {
        int n = o.Names.Count;
        var types = new T[n]; var scales = new int[n];
        for (int i = 0; i < n; i++) types[i] = Decide(o.DeclTypes[i], o.Rows, i, out scales[i]);
        w.U8(0x81); w.U16(n);
        for (int i = 0; i < n; i++)
        {
            // Every column is reported as nullable whatever its declaration, whereas SQL Server
            // marks NOT NULL columns as such.
            w.I32(0); w.U16(0x0001 | 0x0008);
            switch (types[i])
            {
                case T.Int: w.U8(0x26); w.U8(4); break;
                case T.BigInt: w.U8(0x26); w.U8(8); break;
                case T.Bit: w.U8(0x68); w.U8(1); break;
                case T.Float: w.U8(0x6D); w.U8(8); break;
                // Precision is always 38 here, whereas SQL Server sends the column's declared
                // precision.
                case T.Decimal: w.U8(0x6A); w.U8(17); w.U8(38); w.U8((byte)scales[i]); break;
                // DATE, TIME, DATETIME2 and DATETIMEOFFSET columns all go out as DATETIME, rounded
                // to its 1/300-second ticks, whereas SQL Server sends each in its own type and
                // precision.
                case T.DateTime: w.U8(0x6F); w.U8(8); break;
                case T.Guid: w.U8(0x24); w.U8(16); break;
                case T.NVarChar: w.U8(0xE7); w.U16(8000); w.Bytes(Collation); break;
                case T.NVarCharMax: w.U8(0xE7); w.U16(0xFFFF); w.Bytes(Collation); break;
                case T.VarBinary: w.U8(0xA5); w.U16(8000); break;
            }
            w.BVarChar(o.Names[i]);
        }
        foreach (var row in o.Rows)
        {
            w.U8(0xD1);
            for (int i = 0; i < n; i++) Value(w, types[i], scales[i], row[i]);
        }
    }

    static void Value(W w, T t, int scale, object v)
    {
        if (v == null)
        {
            if (t == T.NVarChar || t == T.VarBinary) w.U16(0xFFFF);
            else if (t == T.NVarCharMax) w.I64(-1);
            else w.U8(0);
            return;
        }
        switch (t)
        {
            case T.Int: w.U8(4); w.I32((int)(long)v); break;
            case T.BigInt: w.U8(8); w.I64((long)v); break;
            case T.Bit: w.U8(1); w.U8((long)v != 0 ? (byte)1 : (byte)0); break;
            case T.Float: w.U8(8); w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture))); break;
            case T.Decimal:
            {
                decimal m = Math.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture), scale);
                var bits = decimal.GetBits(m);
                int sc = (bits[3] >> 16) & 0xFF;
                var mag = new BigInteger((uint)bits[0]) | (new BigInteger((uint)bits[1]) << 32) | (new BigInteger((uint)bits[2]) << 64);
                mag *= BigInteger.Pow(10, scale - sc);
                var b = new byte[16];
                mag.ToByteArray(isUnsigned: true).CopyTo(b, 0);
                w.U8(17); w.U8(m < 0 ? (byte)0 : (byte)1); w.Bytes(b);
                break;
            }
            case T.DateTime:
            {
                ParseDate((string)v, out var d);
                var day = (d.Date - new DateTime(1900, 1, 1)).Days;
                var ticks = (uint)Math.Round((d - d.Date).TotalMilliseconds * 0.3);
                w.U8(8); w.I32(day); w.I32((int)ticks);
                break;
            }
            case T.Guid: w.U8(16); w.Bytes(Guid.Parse((string)v).ToByteArray()); break;
            case T.NVarChar:
            {
                var b = Encoding.Unicode.GetBytes(Text(v));
                w.U16(b.Length); w.Bytes(b);
                break;
            }
            case T.NVarCharMax:
            {
                var b = Encoding.Unicode.GetBytes(Text(v));
                w.I64(b.Length);
                if (b.Length > 0) { w.I32(b.Length); w.Bytes(b); }
                w.I32(0);
                break;
            }
            case T.VarBinary: { var b = (byte[])v; w.U16(b.Length); w.Bytes(b); break; }
        }
    }
}

/// <summary>Little-endian writer for TDS tokens.</summary>
sealed class W
{
    readonly MemoryStream m = new();
    public int Length => (int)m.Length;
    public byte[] Bytes() => m.ToArray();
    public void Add(byte[] b) => m.Write(b);
    public void Bytes(byte[] b) => m.Write(b);
    public void U8(byte b) => m.WriteByte(b);
    public void U8(int b) => m.WriteByte((byte)b);
    public void U16(int v) { m.WriteByte((byte)v); m.WriteByte((byte)(v >> 8)); }
    public void I32(int v) => m.Write(BitConverter.GetBytes(v));
    public void I64(long v) => m.Write(BitConverter.GetBytes(v));
    public void BVarChar(string s) { U8((byte)s.Length); m.Write(Encoding.Unicode.GetBytes(s)); }
    public void USVarChar(string s) { U16(s.Length); m.Write(Encoding.Unicode.GetBytes(s)); }
}

/// <summary>Reader for RPC parameters: TYPE_INFO and value of each type SqlClient sends.</summary>
sealed class R
{
    readonly byte[] d;
    public int Pos;
    public R(byte[] data, int pos) { d = data; Pos = pos; }
    public byte U8() => d[Pos++];
    public ushort U16() { var v = BitConverter.ToUInt16(d, Pos); Pos += 2; return v; }
    public int I32() { var v = BitConverter.ToInt32(d, Pos); Pos += 4; return v; }
    public string Chars(int n) { var s = Encoding.Unicode.GetString(d, Pos, n * 2); Pos += n * 2; return s; }
    byte[] Take(int n) { var b = new byte[n]; Buffer.BlockCopy(d, Pos, b, 0, n); Pos += n; return b; }

    public object TypedValue()
    {
        byte type = U8();
        switch (type)
        {
            case 0x1F: return null;
            case 0x30: return (long)U8();
            case 0x32: return U8() != 0;
            case 0x34: return (long)BitConverter.ToInt16(Take(2));
            case 0x38: return (long)I32();
            case 0x7F: return BitConverter.ToInt64(Take(8));
            case 0x3B: return (double)BitConverter.ToSingle(Take(4));
            case 0x3E: return BitConverter.ToDouble(Take(8));
            case 0x3D: return DateTimeValue(Take(8));
            case 0x3C: return Money(Take(8));
            case 0x26: case 0x68: case 0x6D: case 0x6F: case 0x6E: case 0x24:
            {
                U8();
                int len = U8();
                if (len == 0) return null;
                var b = Take(len);
                return type switch
                {
                    0x26 => len switch { 1 => (long)b[0], 2 => (long)BitConverter.ToInt16(b), 4 => (long)BitConverter.ToInt32(b), _ => BitConverter.ToInt64(b) },
                    0x68 => b[0] != 0,
                    0x6D => len == 4 ? BitConverter.ToSingle(b) : BitConverter.ToDouble(b),
                    0x6F => len == 4 ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)) : DateTimeValue(b),
                    0x6E => len == 4 ? BitConverter.ToInt32(b) / 10000m : Money(b),
                    _ => new Guid(b),
                };
            }
            case 0x6A: case 0x6C:
            {
                U8(); U8(); int scale = U8();
                int len = U8();
                if (len == 0) return null;
                int sign = U8();
                var mag = new BigInteger(Take(len - 1), isUnsigned: true);
                var v = (decimal)mag / (decimal)BigInteger.Pow(10, scale);
                return sign == 0 ? -v : v;
            }
            case 0x28:
            {
                int len = U8();
                if (len == 0) return null;
                var b = Take(3);
                return new DateTime(1, 1, 1).AddDays(b[0] | (b[1] << 8) | (b[2] << 16));
            }
            case 0x29: case 0x2A: case 0x2B:
            {
                int scale = U8();
                int len = U8();
                if (len == 0) return null;
                var b = Take(len);
                int tlen = type == 0x2B ? len - 5 : type == 0x2A ? len - 3 : len;
                long t = 0;
                for (int i = tlen - 1; i >= 0; i--) t = (t << 8) | b[i];
                var time = TimeSpan.FromTicks(t * (long)Math.Pow(10, 7 - scale));
                if (type == 0x29) return time.ToString();
                int days = b[tlen] | (b[tlen + 1] << 8) | (b[tlen + 2] << 16);
                return new DateTime(1, 1, 1).AddDays(days).Add(time);
            }
            case 0xA5: case 0xA7: case 0xAD: case 0xAF: case 0xE7: case 0xEF:
            {
                int max = U16();
                bool text = type is 0xA7 or 0xAF or 0xE7 or 0xEF;
                if (text) Take(5);
                byte[] b;
                if (max == 0xFFFF)
                {
                    long total = BitConverter.ToInt64(Take(8));
                    if (total == -1) return null;
                    var ms = new MemoryStream();
                    int chunk;
                    while ((chunk = I32()) != 0) ms.Write(Take(chunk));
                    b = ms.ToArray();
                }
                else
                {
                    int len = U16();
                    if (len == 0xFFFF) return null;
                    b = Take(len);
                }
                if (!text) return b;
                return type is 0xE7 or 0xEF ? Encoding.Unicode.GetString(b) : Encoding.Latin1.GetString(b);
            }
            case 0x23: case 0x63: case 0x22:
            {
                I32();
                if (type != 0x22) Take(5);
                int len = I32();
                if (len == -1) return null;
                var b = Take(len);
                return type == 0x63 ? Encoding.Unicode.GetString(b) : type == 0x23 ? Encoding.Latin1.GetString(b) : b;
            }
            default:
                throw new SqlError(50000, "The stand-in reads no parameter of TDS type 0x" + type.ToString("X2") + ".");
        }
    }

    static DateTime DateTimeValue(byte[] b) =>
        new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3));

    static decimal Money(byte[] b) => ((long)BitConverter.ToInt32(b, 0) << 32 | BitConverter.ToUInt32(b, 4)) / 10000m;
}
