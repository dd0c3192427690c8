// Stand-in for Microsoft SQL Server: speaks just enough TDS (MS-TDS, with the MC-SMP session
// layer for MARS) for this program's System.Data.SqlClient calls, and forwards each
// stored-procedure call to the MariaDB stored procedure of the same name.
// This file: the MariaDB side. Turns an RPC into CALL name(?, ...) in the procedure's declared
// parameter order, and streams every result set back as COLMETADATA / ROW / DONE tokens.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Numerics;
using System.Text;
using MySqlConnector;

sealed class Forwarder
{
    public readonly string ConnStr, Database;
    readonly ConcurrentDictionary<string, (string name, string mode)[]> procParams =
        new ConcurrentDictionary<string, (string, string)[]>(StringComparer.OrdinalIgnoreCase);

    public Forwarder(string connStr, string database) { ConnStr = connStr; Database = database; }

    public void Rpc(Session s, byte[] body)
    {
        var o = new TdsOut(s);
        var r = new RpcReader(body);
        string name = CleanName(r.ReadProcName());
        void Fail(int number, string msg)
        {
            o.Error(number, msg);
            o.Done(Tds.DONEPROC, Tds.DONE_ERROR, 0);
            o.End();
        }
        Dictionary<string, object> args;
        try { args = r.ReadParams(); }
        catch (Exception e)
        {
            Fail(50000, $"{name}: {e.Message}");
            return;
        }
        MySqlCommand cmd;
        try
        {
            var conn = s.Db.Open();
            var decl = GetParams(conn, name);
            // As SQL Server does (Msg 8145), a parameter the procedure does not declare is refused.
            string extra = decl == null ? null : args.Keys.FirstOrDefault(k => !decl.Any(d => string.Equals(d.name, k, StringComparison.OrdinalIgnoreCase)));
            if (extra != null)
            {
                Fail(8145, $"@{extra} is not a parameter for procedure {name}.");
                return;
            }
            // For a procedure MariaDB does not know, no parameter check is made and CALL goes out
            // with no arguments, so the caller gets MariaDB's error as message 50000 instead of
            // SQL Server's own error for a missing procedure.
            decl ??= Array.Empty<(string, string)>();
            cmd = new MySqlCommand { Connection = conn, CommandTimeout = 0 };
            var sql = new StringBuilder("CALL `").Append(name.Replace("`", "``")).Append("`(");
            for (int i = 0; i < decl.Length; i++)
            {
                if (i > 0) sql.Append(", ");
                if (decl[i].mode == "IN")
                {
                    sql.Append("@p").Append(i);
                    // An IN parameter the call leaves out is passed as NULL; SQL Server refuses a
                    // call that omits a parameter with no default value.
                    args.TryGetValue(decl[i].name.TrimStart('@'), out object v);
                    cmd.Parameters.AddWithValue("@p" + i, v ?? DBNull.Value);
                }
                else sql.Append("@_tds_out").Append(i); // OUT/INOUT: a user variable; values are not returned
            }
            cmd.CommandText = sql.Append(')').ToString();
        }
        catch (MySqlException e)
        {
            Fail(50000, e.Message);
            return;
        }
        Run(s, o, cmd, true);
    }

    public void Batch(Session s, byte[] body)
    {
        int start = Tds.SkipAllHeaders(body);
        string text = Encoding.Unicode.GetString(body, start, body.Length - start).Trim();
        var o = new TdsOut(s);
        // An empty batch, or any batch that begins with SET, gets a bare DONE and nothing in it is
        // run; SQL Server would execute those statements.
        if (text.Length == 0 || text.StartsWith("SET ", StringComparison.OrdinalIgnoreCase))
        {
            o.Done(Tds.DONE, 0, 0);
            o.End();
            return;
        }
        try { Run(s, o, new MySqlCommand(text, s.Db.Open()) { CommandTimeout = 0 }, false); }
        catch (MySqlException e)
        {
            o.Error(50000, e.Message);
            o.Done(Tds.DONE, Tds.DONE_ERROR, 0);
            o.End();
        }
    }

    static string CleanName(string n)
    {
        n = n.Trim();
        // Any database or schema prefix is dropped, so the procedure is always sought in the
        // MariaDB connection's own database; SQL Server resolves such a prefix.
        int dot = n.LastIndexOf('.');
        if (dot >= 0) n = n.Substring(dot + 1);
        return n.Trim('[', ']', ' ', '"', '`');
    }

    /// The procedure's parameters in order; null when there is no such procedure.
    (string name, string mode)[] GetParams(MySqlConnection conn, string proc)
    {
        if (procParams.TryGetValue(proc, out var cached)) return cached;
        var list = new List<(string, string)>();
        bool found = false;
        using (var cmd = new MySqlCommand(
            "SELECT p.PARAMETER_NAME, p.PARAMETER_MODE FROM information_schema.ROUTINES r " +
            "LEFT JOIN information_schema.PARAMETERS p ON p.SPECIFIC_SCHEMA = r.ROUTINE_SCHEMA " +
            "AND p.SPECIFIC_NAME = r.ROUTINE_NAME AND p.ROUTINE_TYPE = 'PROCEDURE' AND p.ORDINAL_POSITION > 0 " +
            "WHERE r.ROUTINE_SCHEMA = @db AND r.ROUTINE_NAME = @name AND r.ROUTINE_TYPE = 'PROCEDURE' " +
            "ORDER BY p.ORDINAL_POSITION", conn))
        {
            cmd.Parameters.AddWithValue("@db", conn.Database);
            cmd.Parameters.AddWithValue("@name", proc);
            using var rd = cmd.ExecuteReader();
            while (rd.Read())
            {
                found = true;
                if (!rd.IsDBNull(0)) list.Add((rd.GetString(0), rd.IsDBNull(1) ? "IN" : rd.GetString(1).ToUpperInvariant()));
            }
        }
        if (!found) return null; // an unknown procedure is looked up again
        return procParams[proc] = list.ToArray();
    }

    /// Runs the command and writes all its result sets, then the closing DONE(PROC).
    void Run(Session s, TdsOut o, MySqlCommand cmd, bool proc)
    {
        byte inner = proc ? Tds.DONEINPROC : Tds.DONE;
        bool error = false;
        long affected = -1;
        s.Db.Running = cmd;
        try
        {
            using var rd = cmd.ExecuteReader();
            do
            {
                if (rd.FieldCount == 0) continue;
                var cols = rd.GetColumnSchema().Select(Col.From).ToArray();
                WriteColMetadata(o, cols);
                long n = 0;
                while (!s.Attention && rd.Read())
                {
                    o.U8(0xD1);
                    for (int i = 0; i < cols.Length; i++) cols[i].Write(o, rd.GetValue(i));
                    n++;
                    o.FlushFull();
                }
                if (s.Attention) break;
                o.Done(inner, Tds.DONE_MORE | Tds.DONE_COUNT, n, 0xC1);
            } while (rd.NextResult());
            affected = rd.RecordsAffected;
        }
        catch (MySqlException e)
        {
            // Every MariaDB error reaches the client as message 50000, while SQL Server reports
            // each error under its own number.
            if (!s.Attention) { o.Error(50000, e.Message); error = true; }
        }
        finally { s.Db.Running = null; }
        if (s.Attention) { o.End(); return; } // the ATTENTION message itself is answered next
        if (!error && affected > 0) o.Done(inner, Tds.DONE_MORE | Tds.DONE_COUNT, affected, 0xC5);
        if (proc)
        {
            o.ReturnStatus(error ? -6 : 0);
            o.Done(Tds.DONEPROC, error ? Tds.DONE_ERROR : (ushort)0, 0);
        }
        else o.Done(Tds.DONE, error ? Tds.DONE_ERROR : (ushort)0, 0);
        o.End();
    }

    static void WriteColMetadata(TdsOut o, Col[] cols)
    {
        o.U8(0x81); o.U16(cols.Length);
        foreach (var c in cols)
        {
            // Every column is flagged nullable, whatever MariaDB reports; SQL Server sets this
            // flag from each column's own definition.
            o.I32(0); o.U16(0x0001); // user type; flags: nullable
            c.WriteTypeInfo(o);
            o.BVarChar(c.Name.Length > 128 ? c.Name.Substring(0, 128) : c.Name);
        }
    }
}

/// One result column: its TDS type and how to write a value of it.
sealed class Col
{
    enum K { Int, Bit, Dec, Flt, DateTime, Time, NVar, NVarMax, Bin, BinMax }
    K kind;
    int size;            // INTN byte size
    byte prec, scale;    // DECIMALN
    public string Name;

    public static Col From(System.Data.Common.DbColumn dc)
    {
        var c = new Col { Name = dc.ColumnName ?? "" };
        var t = dc is MySqlDbColumn m ? m.ProviderType : MySqlDbType.VarChar;
        long colSize = dc.ColumnSize ?? 0;
        switch (t)
        {
            case MySqlDbType.UByte: c.kind = K.Int; c.size = 1; break;
            case MySqlDbType.Int16: c.kind = K.Int; c.size = 2; break;
            case MySqlDbType.Bool: case MySqlDbType.Byte: case MySqlDbType.UInt16: case MySqlDbType.Int24:
            case MySqlDbType.UInt24: case MySqlDbType.Int32: case MySqlDbType.Year:
                c.kind = K.Int; c.size = 4; break;
            case MySqlDbType.UInt32: case MySqlDbType.Int64: case MySqlDbType.UInt64:
                c.kind = K.Int; c.size = 8; break;
            case MySqlDbType.Bit:
                if (colSize == 1) c.kind = K.Bit; else { c.kind = K.Int; c.size = 8; }
                break;
            case MySqlDbType.Decimal: case MySqlDbType.NewDecimal:
                c.kind = K.Dec;
                c.prec = (byte)Math.Clamp(dc.NumericPrecision ?? 18, 1, 38);
                c.scale = (byte)Math.Clamp(dc.NumericScale ?? 0, 0, c.prec);
                break;
            case MySqlDbType.Float: case MySqlDbType.Double: c.kind = K.Flt; break;
            case MySqlDbType.Date: case MySqlDbType.Newdate: case MySqlDbType.DateTime: case MySqlDbType.Timestamp:
                c.kind = K.DateTime; break;
            case MySqlDbType.Time: c.kind = K.Time; break;
            case MySqlDbType.TinyBlob: case MySqlDbType.Blob: case MySqlDbType.MediumBlob: case MySqlDbType.LongBlob:
            case MySqlDbType.Binary: case MySqlDbType.VarBinary: case MySqlDbType.Geometry:
                c.kind = colSize > 0 && colSize <= 8000 ? K.Bin : K.BinMax; break;
            default:
                c.kind = colSize <= 4000 ? K.NVar : K.NVarMax; break;
        }
        return c;
    }

    public void WriteTypeInfo(TdsOut o)
    {
        switch (kind)
        {
            case K.Int: o.U8(0x26); o.U8(size); break;
            case K.Bit: o.U8(0x68); o.U8(1); break;
            case K.Dec: o.U8(0x6A); o.U8(17); o.U8(prec); o.U8(scale); break;
            case K.Flt: o.U8(0x6D); o.U8(8); break;
            case K.DateTime: o.U8(0x6F); o.U8(8); break;
            case K.Time: o.U8(0x29); o.U8(7); break;
            case K.NVar: o.U8(0xE7); o.U16(8000); o.Bytes(Tds.Collation); break;
            case K.NVarMax: o.U8(0xE7); o.U16(0xFFFF); o.Bytes(Tds.Collation); break;
            case K.Bin: o.U8(0xA5); o.U16(8000); break;
            case K.BinMax: o.U8(0xA5); o.U16(0xFFFF); break;
        }
    }

    static readonly DateTime Base1900 = new DateTime(1900, 1, 1);
    static readonly DateTime MinSqlDateTime = new DateTime(1753, 1, 1);

    public void Write(TdsOut o, object v)
    {
        if (v is DBNull || v == null) { WriteNull(o); return; }
        switch (kind)
        {
            case K.Int:
                {
                    long x = v is ulong u ? unchecked((long)u) : Convert.ToInt64(v, CultureInfo.InvariantCulture);
                    o.U8(size);
                    for (int i = 0; i < size; i++) o.U8((byte)(x >> (8 * i)));
                    break;
                }
            case K.Bit: o.U8(1); o.U8(Convert.ToUInt64(v, CultureInfo.InvariantCulture) != 0 ? 1 : 0); break;
            case K.Dec: WriteDecimal(o, Convert.ToDecimal(v, CultureInfo.InvariantCulture)); break;
            case K.Flt:
                {
                    double d = v is float f ? double.Parse(f.ToString("R", CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
                        : Convert.ToDouble(v, CultureInfo.InvariantCulture);
                    o.U8(8); o.Bytes(BitConverter.GetBytes(d));
                    break;
                }
            case K.DateTime:
                {
                    var dt = v is DateTime d0 ? d0 : v is DateTimeOffset dto ? dto.DateTime : Convert.ToDateTime(v, CultureInfo.InvariantCulture);
                    if (dt < MinSqlDateTime) { WriteNull(o); return; }
                    int days = (dt.Date - Base1900).Days;
                    long t300 = (long)Math.Round(dt.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond);
                    if (t300 >= 300L * 86400) { days++; t300 = 0; }
                    o.U8(8); o.I32(days); o.I32((int)t300);
                    break;
                }
            case K.Time:
                {
                    var ts = (TimeSpan)v;
                    if (ts < TimeSpan.Zero || ts.Ticks >= TimeSpan.TicksPerDay) { WriteNull(o); return; }
                    o.U8(5);
                    for (int i = 0; i < 5; i++) o.U8((byte)(ts.Ticks >> (8 * i)));
                    break;
                }
            case K.NVar: case K.NVarMax:
                {
                    string s = v as string ?? (v is byte[] bs ? Encoding.UTF8.GetString(bs) : Convert.ToString(v, CultureInfo.InvariantCulture));
                    var b = Encoding.Unicode.GetBytes(kind == K.NVar && s.Length > 4000 ? s.Substring(0, 4000) : s);
                    if (kind == K.NVar) { o.U16(b.Length); o.Bytes(b); } else WritePlp(o, b);
                    break;
                }
            case K.Bin: case K.BinMax:
                {
                    var b = v as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture));
                    if (kind == K.Bin) { if (b.Length > 8000) Array.Resize(ref b, 8000); o.U16(b.Length); o.Bytes(b); }
                    else WritePlp(o, b);
                    break;
                }
        }
    }

    void WriteNull(TdsOut o)
    {
        if (kind == K.NVar || kind == K.Bin) o.U16(0xFFFF);
        else if (kind == K.NVarMax || kind == K.BinMax) o.I64(-1);
        else o.U8(0);
    }

    static void WritePlp(TdsOut o, byte[] b)
    {
        o.I64(b.Length);
        if (b.Length > 0) { o.I32(b.Length); o.Bytes(b); }
        o.I32(0);
    }

    void WriteDecimal(TdsOut o, decimal d)
    {
        int[] bits = decimal.GetBits(d);
        var mag = new BigInteger((uint)bits[0]) | (new BigInteger((uint)bits[1]) << 32) | (new BigInteger((uint)bits[2]) << 64);
        int sc = (bits[3] >> 16) & 0xFF;
        bool neg = bits[3] < 0;
        if (sc < scale) mag *= BigInteger.Pow(10, scale - sc);
        else if (sc > scale)
        {
            var div = BigInteger.Pow(10, sc - scale);
            mag = BigInteger.Divide(mag + div / 2, div);
        }
        var bytes = mag.ToByteArray(isUnsigned: true);
        o.U8(17); o.U8(neg && !mag.IsZero ? 0 : 1);
        for (int i = 0; i < 16; i++) o.U8(i < bytes.Length ? bytes[i] : (byte)0);
    }
}

/// The MariaDB connection of one TDS session (opened on first use).
sealed class SessionDb : IDisposable
{
    readonly Forwarder f;
    MySqlConnection conn;
    public volatile MySqlCommand Running;
    public SessionDb(Forwarder fwd) { f = fwd; }

    public MySqlConnection Open()
    {
        if (conn != null && conn.State != System.Data.ConnectionState.Open) { conn.Dispose(); conn = null; }
        if (conn == null) { conn = new MySqlConnection(f.ConnStr); conn.Open(); }
        return conn;
    }

    public void Cancel() { try { Running?.Cancel(); } catch { } }
    public void Dispose() { try { conn?.Dispose(); } catch { } }
}
