// Stand-in for Microsoft SQL Server used to run the program here (see Program.cs).
// This file: the TDS 7.4 wire protocol - packets, PRELOGIN, LOGIN7, SQL batches, RPC (sp_executesql),
// transaction requests, attention, and the tokens of the answers.
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

// A TDS type: the type byte with its length / precision / scale (nullable variants only).
sealed class TypeInfo
{
    public byte Type, Prec, Scale;
    public int Len;
    public bool Fixed;   // read without a length prefix (INT4, DATETIME, ... in RPC parameters)

    public static TypeInfo Int => new() { Type = 0x26, Len = 4 };
    public static TypeInfo DateTime => new() { Type = 0x6F, Len = 8 };
    public static TypeInfo NVarChar => new() { Type = 0xE7, Len = 8000 };
    public static TypeInfo Dec(int p, int s) => new() { Type = 0x6A, Prec = (byte)p, Scale = (byte)s, Len = p <= 9 ? 5 : p <= 19 ? 9 : p <= 28 ? 13 : 17 };
    bool Plp => Len == 0xFFFF && Type is 0xE7 or 0xEF or 0xA7 or 0xAF or 0xA5 or 0xAD;

    // Declared SQLite column type (kept from CREATE TABLE) -> SQL Server type.
    public static TypeInfo FromDecl(string decl)
    {
        var d = decl.ToUpperInvariant();
        int p = d.IndexOf('(');
        var b = (p < 0 ? d : d[..p]).Trim();
        var args = p < 0 ? [] : d[(p + 1)..].TrimEnd(')').Split(',').Select(a => int.TryParse(a, out var x) ? x : 0).ToArray();
        return b switch
        {
            "INT" or "INTEGER" => Int,
            "SMALLINT" => new() { Type = 0x26, Len = 2 },
            "TINYINT" => new() { Type = 0x26, Len = 1 },
            "BIGINT" => new() { Type = 0x26, Len = 8 },
            "BIT" => new() { Type = 0x68, Len = 1 },
            "DECIMAL" or "NUMERIC" => Dec(args.Length > 0 ? args[0] : 18, args.Length > 1 ? args[1] : 0),
            "MONEY" => Dec(19, 4),
            "SMALLMONEY" => Dec(10, 4),
            "FLOAT" or "REAL" or "DOUBLE" => new() { Type = 0x6D, Len = 8 },
            "DATETIME" or "DATE" or "DATETIME2" or "SMALLDATETIME" => DateTime,
            _ when b.Contains("CHAR") || b.Contains("TEXT") => NVarChar,
            _ when b.Contains("BINARY") || b is "IMAGE" or "BLOB" => new() { Type = 0xA5, Len = 8000 },
            _ => null
        };
    }

    bool Fits(object v)
    {
        try
        {
            switch (Type)
            {
                case 0x26: if (v is double d) return d == Math.Floor(d); Conv.ToLong(v); return true;
                case 0x68: Conv.ToBool(v); return true;
                case 0x6A or 0x6D: Conv.ToDouble(v); return true;
                case 0x6F: return Conv.ToDate(v) != null;
                case 0xA5: return v is byte[];
                default: return v is not byte[];
            }
        }
        catch (Exception) { return false; }
    }

    // The type of a result column: the declared/hinted type if every value fits it, else one inferred from the values.
    public static TypeInfo Pick(string decl, List<object> vals, TypeInfo hint)
    {
        var ti = decl != null ? FromDecl(decl) ?? hint : hint;
        var nn = vals.Where(v => v != null).ToList();
        if (ti == null || !nn.All(ti.Fits))
            ti = nn.Count == 0 ? NVarChar
               : nn.All(v => v is long) ? Int
               : nn.All(v => v is long or double) ? new() { Type = 0x6D, Len = 8 }
               : nn.All(v => v is byte[]) ? new() { Type = 0xA5, Len = 8000 }
               : nn.All(v => v is string s && Conv.Stored.IsMatch(s)) ? DateTime
               : NVarChar;
        if (ti.Type == 0x26 && ti.Len == 4 && nn.Any(v => Conv.ToLong(v) is > int.MaxValue or < int.MinValue)) ti.Len = 8;
        if (ti.Type == 0xE7 && nn.Any(v => Conv.Str(v).Length > 4000)) ti.Len = 0xFFFF;
        if (ti.Type == 0xA5 && nn.Any(v => ((byte[])v).Length > 8000)) ti.Len = 0xFFFF;
        return ti;
    }

    // For output parameters: a type this server can write back.
    public TypeInfo Writable() => Type switch
    {
        0x26 or 0x68 or 0x6D or 0x6A or 0x6C or 0x6F or 0xE7 or 0xEF or 0xA7 or 0xAF or 0xA5 or 0xAD => this,
        0x6E => Dec(19, 4),
        0x28 or 0x2A or 0x2B => DateTime,
        0x22 => new() { Type = 0xA5, Len = 0xFFFF },
        0x63 or 0x23 => new() { Type = 0xE7, Len = 0xFFFF },
        _ => NVarChar
    };

    public void Write(TdsWriter w)
    {
        w.B(Type);
        switch (Type)
        {
            case 0x26 or 0x68 or 0x6D or 0x6F: w.B(Len); break;
            case 0x6A or 0x6C: w.B(Len); w.B(Prec); w.B(Scale); break;
            case 0xE7 or 0xEF or 0xA7 or 0xAF: w.U16(Len); w.Bytes(TdsWriter.Collation); break;
            case 0xA5 or 0xAD: w.U16(Len); break;
            default: throw new InvalidOperationException($"type 0x{Type:X2} cannot be written");
        }
    }

    public void WriteValue(TdsWriter w, object v)
    {
        v = Conv.N(v);
        bool text = Type is 0xE7 or 0xEF or 0xA7 or 0xAF, bin = Type is 0xA5 or 0xAD;
        if (text || bin)
        {
            byte[] data = v == null ? null : bin ? v as byte[] ?? Encoding.Unicode.GetBytes(Conv.Str(v))
                : Type is 0xE7 or 0xEF ? Encoding.Unicode.GetBytes(Conv.Str(v)) : Encoding.Latin1.GetBytes(Conv.Str(v));
            if (!Plp) { w.U16(data == null ? 0xFFFF : data.Length); if (data != null) w.Bytes(data); return; }
            if (data == null) { w.I64(-1); return; }
            w.I64(data.Length);
            if (data.Length > 0) { w.I32(data.Length); w.Bytes(data); }
            w.I32(0);
            return;
        }
        if (v == null) { w.B(0); return; }
        switch (Type)
        {
            case 0x26:
                long l = Conv.ToLong(v);
                w.B(Len);
                if (Len == 1) w.B((byte)l); else if (Len == 2) w.U16((ushort)(short)l); else if (Len == 4) w.I32((int)l); else w.I64(l);
                break;
            case 0x68: w.B(1); w.B(Conv.ToBool(v) ? 1 : 0); break;
            case 0x6D: w.B(8); w.I64(BitConverter.DoubleToInt64Bits(Conv.ToDouble(v))); break;
            case 0x6A or 0x6C:
            {
                var d = Math.Round(Conv.ToDecimal(v), Scale, MidpointRounding.AwayFromZero);
                var mag = new BigInteger(decimal.Truncate(Math.Abs(d) * (decimal)Math.Pow(10, Scale))).ToByteArray();
                w.B(Len); w.B(d >= 0 ? 1 : 0);
                for (int i = 0; i < Len - 1; i++) w.B(i < mag.Length ? mag[i] : 0);
                break;
            }
            case 0x6F:
            {
                var d = Conv.ToDate(v) ?? throw new FormatException($"'{v}' is not a date");
                int days = (int)(d.Date - new System.DateTime(1900, 1, 1)).TotalDays;
                long ticks = (long)Math.Round((d - d.Date).TotalMilliseconds * 0.3);
                if (ticks >= 300L * 86400) { days++; ticks = 0; }
                w.B(8); w.I32(days); w.I32((int)ticks);
                break;
            }
        }
    }
}

sealed class TdsWriter
{
    /// <summary>
    /// Every column, parameter and collation change reports this one fixed collation. SQL Server
    /// reports the collation configured for the server, database or column.
    /// </summary>
    public static readonly byte[] Collation = [0x09, 0x04, 0xD0, 0x00, 0x34];   // SQL_Latin1_General_CP1_CI_AS
    public readonly MemoryStream M = new();
    public void B(int v) => M.WriteByte((byte)v);
    public void U16(int v) { B(v); B(v >> 8); }
    public void I32(int v) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(s, v); M.Write(s); }
    public void I64(long v) { Span<byte> s = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(s, v); M.Write(s); }
    public void Bytes(byte[] b) => M.Write(b);
    public void BVar(string s) { s ??= ""; if (s.Length > 128) s = s[..128]; B(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    void UsVar(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    void Token(int token, Action<TdsWriter> body)
    {
        var b = new TdsWriter();
        body(b);
        B(token); U16((int)b.M.Length); Bytes(b.M.ToArray());
    }

    public void Done(int token, int status, int cmd, long count) { B(token); U16(status); U16(cmd); I64(count); }
    public void Error(int number, int cls, string msg) => Message(0xAA, number, cls, msg);
    public void Info(int number, string msg) => Message(0xAB, number, 0, msg);
    void Message(int token, int number, int cls, string msg) =>
        Token(token, b => { b.I32(number); b.B(1); b.B(cls); b.UsVar(msg); b.BVar("SQLEXPRESS"); b.BVar(""); b.I32(1); });
    public void Env(int type, string nv, string ov) => Token(0xE3, b => { b.B(type); b.BVar(nv); b.BVar(ov); });
    public void EnvBytes(int type, byte[] nv, byte[] ov) => Token(0xE3, b => { b.B(type); b.B(nv.Length); b.Bytes(nv); b.B(ov.Length); b.Bytes(ov); });
    public void LoginAck() => Token(0xAD, b => { b.B(1); b.Bytes([0x74, 0, 0, 4]); b.BVar("Microsoft SQL Server"); b.Bytes([15, 0, 0x07, 0xD0]); });
    public void ReturnStatus(int v) { B(0x79); I32(v); }

    public void ColMeta(string[] names, TypeInfo[] types)
    {
        B(0x81); U16(names.Length);
        for (int i = 0; i < names.Length; i++) { I32(0); U16(0x0009); types[i].Write(this); BVar(names[i]); }
    }

    public void Row(object[] row, TypeInfo[] types)
    {
        B(0xD1);
        for (int i = 0; i < row.Length; i++) types[i].WriteValue(this, row[i]);
    }

    public void ReturnValue(int ordinal, string name, TypeInfo type, object v)
    {
        var ti = type.Writable();
        var body = new TdsWriter();
        try { ti.WriteValue(body, v); } catch (Exception) { body = new TdsWriter(); ti.WriteValue(body, null); }
        B(0xAC); U16(ordinal); BVar(name); B(1); I32(0); U16(0x0001); ti.Write(this); Bytes(body.M.ToArray());
    }
}

sealed class TdsReader(byte[] b, int p)
{
    public readonly byte[] Buf = b;
    public int P = p;
    public bool More => P < Buf.Length;
    public byte U8() => Buf[P++];
    public int U16() { int v = BinaryPrimitives.ReadUInt16LittleEndian(Buf.AsSpan(P)); P += 2; return v; }
    public int I32() { int v = BinaryPrimitives.ReadInt32LittleEndian(Buf.AsSpan(P)); P += 4; return v; }
    public long I64() { long v = BinaryPrimitives.ReadInt64LittleEndian(Buf.AsSpan(P)); P += 8; return v; }
    public byte[] Take(int n) { var r = Buf[P..(P + n)]; P += n; return r; }
    public string UStr(int chars) => Encoding.Unicode.GetString(Take(chars * 2));
    public string BVar() => UStr(U8());
    ulong ULen(int n) { ulong v = 0; for (int i = 0; i < n; i++) v |= (ulong)U8() << (8 * i); return v; }

    public TypeInfo ReadType()
    {
        byte t = U8();
        TypeInfo F(byte type, int len) => new() { Type = type, Len = len, Fixed = true };
        var ti = new TypeInfo { Type = t };
        switch (t)
        {
            case 0x30: return F(0x26, 1);
            case 0x34: return F(0x26, 2);
            case 0x38: return F(0x26, 4);
            case 0x7F: return F(0x26, 8);
            case 0x32: return F(0x68, 1);
            case 0x3B: return F(0x6D, 4);
            case 0x3E: return F(0x6D, 8);
            case 0x3A: return F(0x6F, 4);
            case 0x3D: return F(0x6F, 8);
            case 0x7A: return F(0x6E, 4);
            case 0x3C: return F(0x6E, 8);
            case 0x26 or 0x68 or 0x6D or 0x6E or 0x6F or 0x24: ti.Len = U8(); break;
            case 0x6A or 0x6C: ti.Len = U8(); ti.Prec = U8(); ti.Scale = U8(); break;
            case 0x28: break;
            case 0x29 or 0x2A or 0x2B: ti.Scale = U8(); break;
            case 0xE7 or 0xEF or 0xA7 or 0xAF: ti.Len = U16(); P += 5; break;
            case 0xA5 or 0xAD: ti.Len = U16(); break;
            case 0x63 or 0x23: ti.Len = I32(); P += 5; break;
            case 0x22: ti.Len = I32(); break;
            // Other parameter types, such as xml or table-valued parameters, fail here with error
            // 8009. SQL Server accepts them.
            default: throw new SqlError(8009, $"Unsupported parameter type 0x{t:X2}.");
        }
        return ti;
    }

    public object ReadValue(TypeInfo ti)
    {
        switch (ti.Type)
        {
            case 0xE7 or 0xEF or 0xA7 or 0xAF or 0xA5 or 0xAD or 0x63 or 0x23 or 0x22:
            {
                byte[] data;
                if (ti.Type is 0x63 or 0x23 or 0x22) { int n = I32(); data = n < 0 ? null : Take(n); }
                else if (ti.Len != 0xFFFF) { int n = U16(); data = n == 0xFFFF ? null : Take(n); }
                else
                {
                    if (I64() == -1) return null;
                    var ms = new MemoryStream();
                    for (int n; (n = I32()) != 0; ) ms.Write(Take(n));
                    data = ms.ToArray();
                }
                if (data == null) return null;
                return ti.Type is 0xA5 or 0xAD or 0x22 ? data
                    : ti.Type is 0xE7 or 0xEF or 0x63 ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data);
            }
        }
        int len = ti.Fixed ? ti.Len : U8();
        if (len == 0) return null;
        var baseDate = new DateTime(1900, 1, 1);
        switch (ti.Type)
        {
            case 0x26: return len == 1 ? U8() : len == 2 ? (long)(short)U16() : len == 4 ? I32() : I64();
            case 0x68: return U8() != 0;
            case 0x6D: return len == 4 ? BitConverter.Int32BitsToSingle(I32()) : BitConverter.Int64BitsToDouble(I64());
            case 0x6E: return len == 4 ? I32() / 10000m : (((long)I32() << 32) | (uint)I32()) / 10000m;
            case 0x6F: return len == 4 ? baseDate.AddDays(U16()).AddMinutes(U16()) : baseDate.AddDays(I32()).AddMilliseconds(Math.Round((uint)I32() / 0.3));
            case 0x24: return new Guid(Take(16));
            case 0x6A or 0x6C:
            {
                bool pos = U8() == 1;
                var mag = (decimal)new BigInteger(Take(len - 1), isUnsigned: true) / (decimal)Math.Pow(10, ti.Scale);
                return pos ? mag : -mag;
            }
            case 0x28: return new DateTime(1, 1, 1).AddDays(ULen(3));
            case 0x29: return TimeSpan.FromTicks((long)ULen(len) * (long)Math.Pow(10, 7 - ti.Scale));
            case 0x2A or 0x2B:
            {
                var time = (long)ULen(ti.Type == 0x2A ? len - 3 : len - 5) * (long)Math.Pow(10, 7 - ti.Scale);
                var d = new DateTime(1, 1, 1).AddDays(ULen(3)).AddTicks(time);
                return ti.Type == 0x2A ? d : d.AddMinutes((short)U16());
            }
        }
        throw new SqlError(8009, $"Unsupported parameter type 0x{ti.Type:X2}.");
    }
}

// One client connection: reads TDS messages, answers each.
sealed class TdsConn(TcpClient client, int spid)
{
    readonly NetworkStream s = client.GetStream();
    readonly Session sess = new();
    int packetSize = 4096;
    static long txn;

    public void Run()
    {
        try
        {
            while (Read(out byte type, out byte status, out byte[] data))
            {
                var w = new TdsWriter();
                // The stub always answers PRELOGIN with encryption not supported. SQL Server can
                // negotiate TLS here, so a client that requires encryption gets a failed
                // connection from this stub.
                if (type == 0x12) w.Bytes([0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, 0xFF,
                                           15, 0, 0x07, 0xD0, 0, 0, /* encryption: not supported */ 2, 0, 0]);
                else if (type == 0x10) { if (!Login(data, w)) { Send(w); return; } }
                else if (type == 0x06) w.Done(0xFD, 0x20, 0, 0);
                else if (type is 0x01 or 0x03 or 0x0E)
                    lock (Session.Gate)
                    {
                        // Requests from all connections run one at a time under the shared
                        // Session.Gate lock. SQL Server runs sessions concurrently, so a long
                        // batch on one connection here blocks every other connection.
                        if ((status & 0x18) != 0) { sess.Reset((status & 0x08) != 0); w.EnvBytes(18, [], []); }
                        var r = new TdsReader(data, BitConverter.ToInt32(data, 0));   // skip ALL_HEADERS
                        if (type == 0x01) sess.Run(Encoding.Unicode.GetString(data, r.P, data.Length - r.P), [], w, false);
                        else if (type == 0x03) Rpc(r, w);
                        else Transaction(r, w);
                    }
                else { w.Error(4002, 16, $"Unsupported TDS message type {type}."); w.Done(0xFD, 2, 0, 0); }
                Send(w);
            }
        }
        catch (Exception e) when (e is IOException or SocketException or ObjectDisposedException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally
        {
            lock (Session.Gate) sess.Close();
            client.Close();
        }
    }

    bool Login(byte[] d, TdsWriter w)
    {
        packetSize = Math.Clamp(BitConverter.ToInt32(d, 8), 512, 32767);
        string S(int pos) => Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, pos), BitConverter.ToUInt16(d, pos + 2) * 2);
        string db = S(68);
        if (db == "") db = "master";
        lock (Session.Gate)
        {
            // Login succeeds whenever the requested database file exists. The user name is used
            // only in the failure message, and the password is never read. SQL Server checks the
            // credentials and answers bad ones with error 18456.
            if (!Session.Exists(db))
            {
                w.Error(4060, 11, $"Cannot open database \"{db}\" requested by the login. The login failed.");
                w.Error(18456, 14, $"Login failed for user '{S(40)}'.");
                w.Done(0xFD, 2, 0, 0);
                return false;
            }
            sess.Open(db);
            sess.LoginDb = db;
        }
        w.Env(1, db, "master");
        w.EnvBytes(7, TdsWriter.Collation, []);
        w.Env(2, "us_english", "");
        w.LoginAck();
        w.Env(4, packetSize.ToString(), "4096");
        w.Done(0xFD, 0, 0, 0);
        return true;
    }

    void Rpc(TdsReader r, TdsWriter w)
    {
        int n = r.U16();
        // A procedure sent by ID is recognised only if the ID is 10. Together with the check
        // below, any procedure other than sp_executesql fails with error 2812, whereas SQL Server
        // runs any stored procedure that exists.
        string proc = n == 0xFFFF ? (r.U16() == 10 ? "sp_executesql" : "?") : r.UStr(n);
        r.U16();   // option flags
        var ps = new List<Var>();
        try
        {
            for (int ord = 0; r.More && r.Buf[r.P] is not (0x80 or 0xFF); ord++)
            {
                var name = r.BVar();
                byte status = r.U8();
                var ti = r.ReadType();
                ps.Add(new Var { Name = name, Output = (status & 1) != 0, Type = ti, Value = r.ReadValue(ti), Ordinal = ord });
                // A parameter sent with no value (SqlClient's default flag, for a null Value).
                if ((status & 2) != 0)
                    throw new SqlError(8178, $"The parameterized query '{Conv.Str(ps.Count > 1 ? ps[1].Value : null)}' expects the parameter '{name}', which was not supplied.");
            }
            if (!proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) || ps.Count == 0)
                throw new SqlError(2812, $"Could not find stored procedure '{proc}'.");
        }
        catch (SqlError e) { w.Error(e.Number, e.Class, e.Message); w.Done(0xFE, 2, 0, 0); return; }
        sess.Run(Conv.Str(ps[0].Value) ?? "", ps.Skip(ps.Count > 1 ? 2 : 1).ToList(), w, true);
    }

    void Transaction(TdsReader r, TdsWriter w)
    {
        var id = BitConverter.GetBytes(Interlocked.Increment(ref txn));
        // Only begin, commit and rollback requests act on the session. Any other
        // transaction-manager request type is answered with a plain DONE and no action, whereas
        // SQL Server handles those requests as well.
        switch (r.U16())
        {
            case 5: sess.Transaction("BEGIN", w); w.EnvBytes(8, id, []); break;
            case 7: sess.Transaction("COMMIT", w); w.EnvBytes(9, [], id); break;
            case 8: sess.Transaction("ROLLBACK", w); w.EnvBytes(10, [], id); break;
        }
        w.Done(0xFD, 0, 0, 0);
    }

    bool Read(out byte type, out byte status, out byte[] data)
    {
        var ms = new MemoryStream();
        type = status = 0; data = null;
        var h = new byte[8];
        for (bool first = true; ; first = false)
        {
            if (!Fill(h)) return false;
            var body = new byte[((h[2] << 8) | h[3]) - 8];
            if (!Fill(body)) return false;
            if (first) { type = h[0]; status = h[1]; }
            ms.Write(body);
            if ((h[1] & 1) != 0) break;
        }
        data = ms.ToArray();
        return true;
    }

    bool Fill(byte[] b)
    {
        for (int o = 0, n; o < b.Length; o += n)
            if ((n = s.Read(b, o, b.Length - o)) == 0) return false;
        return true;
    }

    void Send(TdsWriter w)
    {
        var data = w.M.ToArray();
        int max = packetSize - 8, off = 0;
        byte id = 1;
        do
        {
            int n = Math.Min(max, data.Length - off);
            var p = new byte[n + 8];
            p[0] = 4; p[1] = (byte)(off + n >= data.Length ? 1 : 0);
            p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8);
            p[4] = (byte)(spid >> 8); p[5] = (byte)spid; p[6] = id++;
            Array.Copy(data, off, p, 8, n);
            s.Write(p);
            off += n;
        } while (off < data.Length);
    }
}
