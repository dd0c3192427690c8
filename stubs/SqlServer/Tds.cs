// Stand-in for Microsoft SQL Server: speaks just enough TDS (MS-TDS, with the MC-SMP session
// layer for MARS) for this program's System.Data.SqlClient calls, and forwards each
// stored-procedure call to the MariaDB stored procedure of the same name.
// This file: the TDS wire format. PRELOGIN and LOGIN7 answers, the token writer for
// responses (TdsOut), and the reader for RPC parameters and SQL batch text.
using System;
using System.Collections.Generic;
using System.IO;
using System.Numerics;
using System.Text;

static class Tds
{
    public const byte DONE = 0xFD, DONEPROC = 0xFE, DONEINPROC = 0xFF;
    public const ushort DONE_MORE = 0x01, DONE_ERROR = 0x02, DONE_COUNT = 0x10, DONE_ATTN = 0x20;
    // SQL_Latin1_General_CP1_CI_AS
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

    public static void AnswerPrelogin(Session s, byte[] req)
    {
        bool mars = false;
        for (int p = 0; p < req.Length && req[p] != 0xFF; p += 5)
        {
            int off = (req[p + 1] << 8) | req[p + 2], len = (req[p + 3] << 8) | req[p + 4];
            if (req[p] == 4 && len >= 1 && off < req.Length) mars = req[off] != 0;
        }
        // options: VERSION, ENCRYPTION (NOT_SUP), INSTOPT, THREADID, MARS
        var opts = new (byte tok, byte[] val)[]
        {
            (0, new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }),
            (1, new byte[] { 0x02 }),
            (2, new byte[] { 0 }),
            (3, new byte[0]),
            (4, new byte[] { (byte)(mars ? 1 : 0) }),
        };
        var o = new TdsOut(s);
        int offset = opts.Length * 5 + 1;
        foreach (var (tok, val) in opts)
        {
            o.U8(tok); o.U16BE(offset); o.U16BE(val.Length); offset += val.Length;
        }
        o.U8(0xFF);
        foreach (var (_, val) in opts) o.Bytes(val);
        o.End();
    }

    public static void AnswerLogin(Session s, byte[] req)
    {
        // Of the LOGIN7 fields only the version, packet size and database are read; user name and
        // password are never checked, so every login succeeds, whereas SQL Server rejects bad
        // credentials with an error.
        uint version = BitConverter.ToUInt32(req, 4);
        int packetSize = BitConverter.ToInt32(req, 8);
        if (packetSize < 512 || packetSize > 32767) packetSize = 4096;
        string db = ReadLoginString(req, 68);
        if (db.Length == 0) db = s.Conn.Fwd.Database ?? "master";
        s.Conn.Database = db;
        if (version > 0x74000004 || version < 0x72090002) version = 0x74000004;

        var o = new TdsOut(s);
        o.EnvChange(1, db, "master");
        o.U8(0xE3); o.U16(3 + Collation.Length); o.U8(7); o.U8((byte)Collation.Length); o.Bytes(Collation); o.U8(0);
        o.EnvChange(2, "us_english", "");
        // LOGINACK
        string prog = "Microsoft SQL Server";
        o.U8(0xAD); o.U16(1 + 4 + 1 + prog.Length * 2 + 4);
        o.U8(1);
        o.U8((byte)(version >> 24)); o.U8((byte)(version >> 16)); o.U8((byte)(version >> 8)); o.U8((byte)version);
        o.BVarChar(prog);
        o.U8(15); o.U8(0); o.U8(0x07); o.U8(0xD0);
        o.EnvChange(4, packetSize.ToString(), "4096");
        o.Done(DONE, 0, 0);
        o.End();
        s.Conn.PacketSize = packetSize;
    }

    static string ReadLoginString(byte[] req, int at)
    {
        if (req.Length < at + 4) return "";
        int off = BitConverter.ToUInt16(req, at), len = BitConverter.ToUInt16(req, at + 2);
        if (len == 0 || off + len * 2 > req.Length) return "";
        return Encoding.Unicode.GetString(req, off, len * 2);
    }

    /// Skips ALL_HEADERS (TDS 7.2+) at the start of an RPC or SQL batch message.
    public static int SkipAllHeaders(byte[] b)
    {
        if (b.Length >= 4)
        {
            int total = BitConverter.ToInt32(b, 0);
            if (total >= 4 && total <= b.Length && total < 1024) return total;
        }
        return 0;
    }
}

/// Reads an RPC request: procedure name and parameters (name → value).
sealed class RpcReader
{
    readonly byte[] b;
    int p;
    public RpcReader(byte[] body) { b = body; p = Tds.SkipAllHeaders(body); }

    byte U8() => b[p++];
    ushort U16() { var v = BitConverter.ToUInt16(b, p); p += 2; return v; }
    int I32() { var v = BitConverter.ToInt32(b, p); p += 4; return v; }
    byte[] Take(int n) { var r = new byte[n]; Array.Copy(b, p, r, 0, n); p += n; return r; }
    string UniStr(int chars) { var s = Encoding.Unicode.GetString(b, p, chars * 2); p += chars * 2; return s; }

    public string ReadProcName()
    {
        int n = U16();
        string name;
        // A procedure sent by number, which SQL Server maps to a built-in such as sp_executesql,
        // only becomes the name #proc followed by that number here and is then looked up in
        // MariaDB like any other name.
        if (n == 0xFFFF) { int id = U16(); name = "#proc" + id; }
        else name = UniStr(n);
        U16(); // option flags
        return name;
    }

    /// Reads parameters until the end (or a batch separator); returns name (lower case, no @) → value.
    public Dictionary<string, object> ReadParams()
    {
        var d = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        while (p < b.Length && b[p] != 0x80 && b[p] != 0xFF && b[p] != 0xFE)
        {
            string name = UniStr(U8());
            U8(); // status flags
            object v = ReadTypedValue();
            d[name.TrimStart('@')] = v;
        }
        return d;
    }

    object ReadTypedValue()
    {
        byte t = U8();
        switch (t)
        {
            case 0x1F: return null;                                  // NULLTYPE
            case 0x30: return (long)U8();                           // INT1
            case 0x32: return U8() != 0;                            // BIT
            case 0x34: return (long)(short)U16();                   // INT2
            case 0x38: return (long)I32();                          // INT4
            case 0x7F: { var v = BitConverter.ToInt64(b, p); p += 8; return v; }
            case 0x3B: { var v = BitConverter.ToSingle(b, p); p += 4; return (double)v; }
            case 0x3E: { var v = BitConverter.ToDouble(b, p); p += 8; return v; }
            case 0x3D: return DateTimeValue(Take(8));
            case 0x3A: return DateTimeValue(Take(4));
            case 0x3C: return Money(Take(8));
            case 0x7A: return Money(Take(4));
            case 0x26: case 0x68: case 0x6D: case 0x6F: case 0x6E: case 0x24: // xxxN
                {
                    U8(); // max length
                    int len = U8();
                    if (len == 0) return null;
                    var v = Take(len);
                    switch (t)
                    {
                        case 0x26: return len == 1 ? v[0] : len == 2 ? BitConverter.ToInt16(v, 0) : len == 4 ? BitConverter.ToInt32(v, 0) : BitConverter.ToInt64(v, 0);
                        case 0x68: return v[0] != 0;
                        case 0x6D: return len == 4 ? BitConverter.ToSingle(v, 0) : BitConverter.ToDouble(v, 0);
                        case 0x6F: return DateTimeValue(v);
                        case 0x6E: return Money(v);
                        default: return new Guid(v).ToString();
                    }
                }
            case 0x6A: case 0x6C: // DECIMALN / NUMERICN
                {
                    U8(); U8(); int scale = U8();
                    int len = U8();
                    if (len == 0) return null;
                    var v = Take(len);
                    var mag = new BigInteger(v.AsSpan(1), isUnsigned: true);
                    if (v[0] == 0) mag = -mag;
                    return ToDecimal(mag, scale);
                }
            case 0x28: { int len = U8(); if (len == 0) return null; return DateFromDays(Take(3), 0); } // DATEN
            case 0x29: case 0x2A: case 0x2B: // TIMEN / DATETIME2N / DATETIMEOFFSETN
                {
                    int scale = U8();
                    int len = U8();
                    if (len == 0) return null;
                    var v = Take(len);
                    int tlen = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                    long units = 0;
                    for (int i = tlen - 1; i >= 0; i--) units = (units << 8) | v[i];
                    for (int i = scale; i < 7; i++) units *= 10;
                    if (t == 0x29) return new TimeSpan(units);
                    var dt = DateFromDays(v, tlen).AddTicks(units);
                    if (t == 0x2B) dt = dt.AddMinutes(BitConverter.ToInt16(v, tlen + 3)); // UTC → local of the value
                    return dt;
                }
            case 0xE7: case 0xEF: case 0xA7: case 0xAF: case 0xA5: case 0xAD: // (N)VARCHAR/(N)CHAR/VARBINARY/BINARY
                {
                    int max = U16();
                    bool text = t != 0xA5 && t != 0xAD;
                    // The collation bytes are skipped and VARCHAR or CHAR data is always decoded
                    // as Latin-1; SQL Server decodes it with the code page of the collation sent
                    // with it.
                    if (text) p += 5; // collation
                    byte[] raw = max == 0xFFFF ? ReadPlp() : ReadShortLen();
                    if (raw == null) return null;
                    if (!text) return raw;
                    return (t == 0xE7 || t == 0xEF) ? Encoding.Unicode.GetString(raw) : Encoding.Latin1.GetString(raw);
                }
            // Types without a case here, such as XML, UDT, SQL_VARIANT, the legacy TEXT, NTEXT and
            // IMAGE, and table-valued parameters, fail the whole call with message 50000, although
            // SQL Server accepts them as parameters.
            default:
                throw new NotSupportedException($"parameter type 0x{t:X2} is not supported by the stand-in");
        }
    }

    byte[] ReadShortLen()
    {
        int len = U16();
        return len == 0xFFFF ? null : Take(len);
    }

    byte[] ReadPlp()
    {
        ulong total = BitConverter.ToUInt64(b, p); p += 8;
        if (total == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        while (true)
        {
            int chunk = I32();
            if (chunk == 0) break;
            ms.Write(b, p, chunk); p += chunk;
        }
        return ms.ToArray();
    }

    static readonly DateTime Base1900 = new DateTime(1900, 1, 1);

    static DateTime DateTimeValue(byte[] v)
    {
        if (v.Length == 4) return Base1900.AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2));
        int days = BitConverter.ToInt32(v, 0);
        uint ticks300 = BitConverter.ToUInt32(v, 4);
        return Base1900.AddDays(days).AddMilliseconds(Math.Round(ticks300 * 10.0 / 3.0));
    }

    static DateTime DateFromDays(byte[] v, int at) =>
        DateTime.MinValue.AddDays(v[at] | (v[at + 1] << 8) | (v[at + 2] << 16));

    static decimal Money(byte[] v)
    {
        long units = v.Length == 4 ? BitConverter.ToInt32(v, 0)
            : ((long)BitConverter.ToInt32(v, 0) << 32) | BitConverter.ToUInt32(v, 4);
        return units / 10000m;
    }

    static object ToDecimal(BigInteger mag, int scale)
    {
        try
        {
            decimal d = (decimal)mag;
            for (int i = 0; i < scale; i++) d /= 10m;
            return d;
        }
        catch (OverflowException)
        {
            return double.Parse(mag.ToString() + "E-" + scale, System.Globalization.CultureInfo.InvariantCulture);
        }
    }
}

/// Builds a TDS response (token stream) and sends it in packets of the negotiated size.
sealed class TdsOut
{
    readonly Session s;
    readonly MemoryStream buf = new MemoryStream();
    public TdsOut(Session session) { s = session; }

    public void U8(byte v) => buf.WriteByte(v);
    public void U8(int v) => buf.WriteByte((byte)v);
    public void U16(int v) { buf.WriteByte((byte)v); buf.WriteByte((byte)(v >> 8)); }
    public void U16BE(int v) { buf.WriteByte((byte)(v >> 8)); buf.WriteByte((byte)v); }
    public void I32(int v) => Bytes(BitConverter.GetBytes(v));
    public void I64(long v) => Bytes(BitConverter.GetBytes(v));
    public void Bytes(byte[] b) => buf.Write(b, 0, b.Length);
    public void BVarChar(string v) { U8((byte)v.Length); Bytes(Encoding.Unicode.GetBytes(v)); }
    public void UsVarChar(string v) { U16(v.Length); Bytes(Encoding.Unicode.GetBytes(v)); }

    public void EnvChange(byte type, string newV, string oldV)
    {
        U8(0xE3); U16(1 + 1 + newV.Length * 2 + 1 + oldV.Length * 2);
        U8(type); BVarChar(newV); BVarChar(oldV);
    }

    /// curCmd 0xC1 marks a SELECT's count, which the client does not add to RecordsAffected.
    public void Done(byte token, ushort status, long rows, int curCmd = 0)
    {
        U8(token); U16(status); U16(curCmd); I64(rows);
    }

    public void Error(int number, string msg)
    {
        if (msg.Length > 4000) msg = msg.Substring(0, 4000);
        string server = "SqlServerStandIn";
        U8(0xAA);
        U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + server.Length * 2 + 1 + 4);
        I32(number); U8(1); U8(16);
        UsVarChar(msg); BVarChar(server); BVarChar(""); I32(1);
    }

    public void ReturnStatus(int v) { U8(0x79); I32(v); }

    /// Sends all whole packets that are full so far (keeps memory flat for big results).
    public void FlushFull()
    {
        int payload = s.Conn.PacketSize - 8;
        if (buf.Length < payload * 2) return;
        var data = buf.GetBuffer();
        int len = (int)buf.Length, pos = 0;
        while (len - pos > payload) { SendOne(data, pos, payload, false); pos += payload; }
        var rest = len - pos;
        Array.Copy(data, pos, data, 0, rest);
        buf.SetLength(rest);
    }

    /// Sends what is left, the last packet marked end-of-message.
    public void End()
    {
        int payload = s.Conn.PacketSize - 8;
        var data = buf.GetBuffer();
        int len = (int)buf.Length, pos = 0;
        while (len - pos > payload) { SendOne(data, pos, payload, false); pos += payload; }
        SendOne(data, pos, len - pos, true);
        buf.SetLength(0);
    }

    void SendOne(byte[] data, int off, int n, bool eom)
    {
        var pkt = new byte[n + 8];
        pkt[0] = 4; pkt[1] = (byte)(eom ? 1 : 0);
        pkt[2] = (byte)((n + 8) >> 8); pkt[3] = (byte)(n + 8);
        pkt[4] = 0; pkt[5] = (byte)(50 + s.Conn.Id % 200);
        pkt[6] = ++s.PacketId; pkt[7] = 0;
        Array.Copy(data, off, pkt, 8, n);
        s.SendPacket(pkt, pkt.Length);
    }
}
