// Stand-in for Microsoft SQL Server: the TDS 7.4 wire protocol (packets, login, tokens, types)
// as System.Data.SqlClient speaks it. The T-SQL itself runs on PostgreSQL (see Session.cs).
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

/// <summary>A column of a result set as sent in COLMETADATA.</summary>
public sealed class TdsColumn
{
    public string Name = "";
    public TdsKind Kind;
    public byte Precision = 38, Scale;
    public bool Max;
}

public enum TdsKind { Int, BigInt, SmallInt, TinyInt, Bit, Decimal, Float, Real, NVarChar, DateTime, VarBinary, Guid }

/// <summary>A parameter received in an RPC request.</summary>
public sealed class RpcParam
{
    public string Name = "";
    public bool Output;
    public object Value;            // null = NULL
    public TdsKind Kind;
    public byte Precision, Scale;
    public bool Max;
}

/// <summary>Reads and writes TDS packets on one connection.</summary>
public sealed class TdsStream
{
    readonly NetworkStream net;
    public int PacketSize = 4096;
    readonly MemoryStream outBuf = new();
    byte outType = 4;
    byte packetId = 1;
    public bool ResetRequested;

    public TdsStream(NetworkStream s) { net = s; }

    void ReadExact(byte[] b, int off, int n)
    {
        while (n > 0)
        {
            int r = net.Read(b, off, n);
            if (r <= 0) throw new EndOfStreamException();
            off += r; n -= r;
        }
    }

    /// <summary>Reads one whole message (all packets up to EOM). Returns its type.</summary>
    public byte ReadMessage(out byte[] data)
    {
        var ms = new MemoryStream();
        byte type = 0;
        var h = new byte[8];
        ResetRequested = false;
        while (true)
        {
            ReadExact(h, 0, 8);
            type = h[0];
            if ((h[1] & 0x08) != 0 || (h[1] & 0x10) != 0) ResetRequested = true;
            int len = (h[2] << 8) | h[3];
            var body = new byte[len - 8];
            ReadExact(body, 0, body.Length);
            ms.Write(body);
            if ((h[1] & 0x01) != 0) break;
        }
        data = ms.ToArray();
        return type;
    }

    public bool DataAvailable => net.DataAvailable;

    public void Begin(byte type = 4) { outType = type; outBuf.SetLength(0); }

    public void Write(byte b) => outBuf.WriteByte(b);
    public void Write(ReadOnlySpan<byte> b) => outBuf.Write(b);
    public void WriteUShort(int v) { Span<byte> b = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(b, (ushort)v); outBuf.Write(b); }
    public void WriteInt(int v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(b, v); outBuf.Write(b); }
    public void WriteUInt(uint v) { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteUInt32LittleEndian(b, v); outBuf.Write(b); }
    public void WriteLong(long v) { Span<byte> b = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(b, v); outBuf.Write(b); }
    public void WriteBVarChar(string s) { s ??= ""; if (s.Length > 255) s = s[..255]; Write((byte)s.Length); Write(Encoding.Unicode.GetBytes(s)); }
    public void WriteUsVarChar(string s) { s ??= ""; WriteUShort(s.Length); Write(Encoding.Unicode.GetBytes(s)); }

    /// <summary>Sends what was written, split into packets.</summary>
    public void Flush()
    {
        var all = outBuf.GetBuffer();
        int total = (int)outBuf.Length, pos = 0, max = PacketSize - 8;
        do
        {
            int n = Math.Min(max, total - pos);
            var p = new byte[n + 8];
            p[0] = outType;
            p[1] = (byte)(pos + n >= total ? 1 : 0);
            p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8);
            p[4] = 0; p[5] = 0x33;
            p[6] = packetId++; p[7] = 0;
            Buffer.BlockCopy(all, pos, p, 8, n);
            net.Write(p, 0, p.Length);
            pos += n;
        } while (pos < total);
        net.Flush();
        outBuf.SetLength(0);
    }

    // ---- tokens ----
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

    public void EnvChange(byte type, string newV, string oldV)
    {
        var nb = Encoding.Unicode.GetBytes(newV); var ob = Encoding.Unicode.GetBytes(oldV);
        Write(0xE3); WriteUShort(3 + nb.Length + ob.Length); Write(type);
        Write((byte)newV.Length); Write(nb); Write((byte)oldV.Length); Write(ob);
    }

    public void EnvChangeBytes(byte type, byte[] newV, byte[] oldV)
    {
        Write(0xE3); WriteUShort(3 + newV.Length + oldV.Length); Write(type);
        Write((byte)newV.Length); Write(newV); Write((byte)oldV.Length); Write(oldV);
    }

    public void Message(bool error, int number, byte state, byte cls, string text, string proc = "", int line = 1)
    {
        text ??= "";
        if (text.Length > 4000) text = text[..4000];
        int len = 4 + 1 + 1 + 2 + text.Length * 2 + 1 + "SQLSTANDIN".Length * 2 + 1 + proc.Length * 2 + 4;
        Write(error ? (byte)0xAA : (byte)0xAB); WriteUShort(len);
        WriteInt(number); Write(state); Write(cls);
        // Every INFO or ERROR token names the server with the fixed text SQLSTANDIN. SQL Server
        // sends its own instance name there.
        WriteUsVarChar(text); WriteBVarChar("SQLSTANDIN"); WriteBVarChar(proc); WriteInt(line);
    }

    public const ushort DoneMore = 1, DoneError = 2, DoneCount = 0x10, DoneAttn = 0x20;

    public void Done(byte token, ushort status, ushort curCmd, long rows)
    {
        Write(token); WriteUShort(status); WriteUShort(curCmd); WriteLong(rows);
    }

    public void LoginAck()
    {
        string prog = "Microsoft SQL Server";
        Write(0xAD); WriteUShort(1 + 4 + 1 + prog.Length * 2 + 4);
        Write(1); Write(new byte[] { 0x74, 0x00, 0x00, 0x04 });
        WriteBVarChar(prog); Write(new byte[] { 16, 0, 0x10, 0x00 });
    }

    public void ReturnStatus(int v) { Write(0x79); WriteInt(v); }

    // ---- column metadata and values ----
    void WriteTypeInfo(TdsColumn c)
    {
        switch (c.Kind)
        {
            case TdsKind.Int: Write(0x26); Write(4); break;
            case TdsKind.BigInt: Write(0x26); Write(8); break;
            case TdsKind.SmallInt: Write(0x26); Write(2); break;
            case TdsKind.TinyInt: Write(0x26); Write(1); break;
            case TdsKind.Bit: Write(0x68); Write(1); break;
            case TdsKind.Decimal: Write(0x6C); Write(17); Write(c.Precision); Write(c.Scale); break;
            case TdsKind.Float: Write(0x6D); Write(8); break;
            case TdsKind.Real: Write(0x6D); Write(4); break;
            case TdsKind.DateTime: Write(0x6F); Write(8); break;
            case TdsKind.Guid: Write(0x24); Write(16); break;
            case TdsKind.NVarChar: Write(0xE7); WriteUShort(c.Max ? 0xFFFF : 8000); Write(Collation); break;
            case TdsKind.VarBinary: Write(0xA5); WriteUShort(c.Max ? 0xFFFF : 8000); break;
        }
    }

    public void ColMetadata(IList<TdsColumn> cols)
    {
        Write(0x81); WriteUShort(cols.Count);
        foreach (var c in cols)
        {
            WriteUInt(0); WriteUShort(0x0001 | 0x0008);
            WriteTypeInfo(c); WriteBVarChar(c.Name);
        }
    }

    static readonly DateTime Base1900 = new(1900, 1, 1);

    public void WriteValue(TdsColumn c, object v)
    {
        if (v == null || v is DBNull)
        {
            if (c.Kind == TdsKind.NVarChar || c.Kind == TdsKind.VarBinary)
            {
                if (c.Max) WriteLong(-1); else WriteUShort(0xFFFF);
            }
            else Write(0);
            return;
        }
        switch (c.Kind)
        {
            case TdsKind.Int: Write(4); WriteInt(Convert.ToInt32(v)); break;
            case TdsKind.BigInt: Write(8); WriteLong(Convert.ToInt64(v)); break;
            case TdsKind.SmallInt: Write(2); WriteUShort((ushort)Convert.ToInt16(v)); break;
            case TdsKind.TinyInt: Write(1); Write(Convert.ToByte(v)); break;
            case TdsKind.Bit: Write(1); Write((byte)(Convert.ToBoolean(v) ? 1 : 0)); break;
            case TdsKind.Float: Write(8); { Span<byte> b = stackalloc byte[8]; BinaryPrimitives.WriteDoubleLittleEndian(b, Convert.ToDouble(v)); Write(b); } break;
            case TdsKind.Real: Write(4); { Span<byte> b = stackalloc byte[4]; BinaryPrimitives.WriteSingleLittleEndian(b, Convert.ToSingle(v)); Write(b); } break;
            case TdsKind.Decimal:
                {
                    decimal d = Math.Round(Convert.ToDecimal(v), Math.Min((int)c.Scale, 28));
                    int[] bits = decimal.GetBits(d);
                    int sc = (bits[3] >> 16) & 0xFF;
                    var bi = new BigInteger((uint)bits[0]) | (new BigInteger((uint)bits[1]) << 32) | (new BigInteger((uint)bits[2]) << 64);
                    if (c.Scale > sc) bi *= BigInteger.Pow(10, c.Scale - sc);
                    else if (c.Scale < sc) bi /= BigInteger.Pow(10, sc - c.Scale);
                    Write(17); Write((byte)(bits[3] < 0 ? 0 : 1));
                    var mag = new byte[16]; var bb = bi.ToByteArray(true, false);
                    Buffer.BlockCopy(bb, 0, mag, 0, Math.Min(16, bb.Length)); Write(mag);
                    break;
                }
            case TdsKind.DateTime:
                {
                    var dt = ToDateTime(v);
                    // A date before 1753-01-01 is quietly raised to that day. SQL Server's
                    // datetime type cannot hold such a value and reports an out-of-range error
                    // instead.
                    if (dt < new DateTime(1753, 1, 1)) dt = new DateTime(1753, 1, 1);
                    int days = (dt.Date - Base1900).Days;
                    uint ticks = (uint)Math.Round((dt - dt.Date).TotalMilliseconds * 0.3);
                    Write(8); WriteInt(days); WriteUInt(ticks); break;
                }
            case TdsKind.Guid: Write(16); Write(((Guid)v).ToByteArray()); break;
            case TdsKind.NVarChar:
                {
                    var b = Encoding.Unicode.GetBytes(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture) ?? "");
                    if (c.Max) WritePlp(b); else { WriteUShort(b.Length); Write(b); }
                    break;
                }
            case TdsKind.VarBinary:
                {
                    var b = (byte[])v;
                    if (c.Max) WritePlp(b); else { WriteUShort(b.Length); Write(b); }
                    break;
                }
        }
    }

    static DateTime ToDateTime(object v) => v switch
    {
        DateTime d => d,
        DateOnly d => d.ToDateTime(TimeOnly.MinValue),
        DateTimeOffset o => o.LocalDateTime,
        _ => Convert.ToDateTime(v)
    };

    void WritePlp(byte[] b)
    {
        WriteLong(b.Length);
        if (b.Length > 0) { WriteUInt((uint)b.Length); Write(b); }
        WriteUInt(0);
    }

    public void Row(IList<TdsColumn> cols, object[] vals)
    {
        Write(0xD1);
        for (int i = 0; i < cols.Count; i++) WriteValue(cols[i], vals[i]);
    }

    public void ReturnValue(int ordinal, RpcParam p)
    {
        var c = new TdsColumn { Kind = p.Kind, Precision = p.Precision == 0 ? (byte)38 : p.Precision, Scale = p.Scale, Max = p.Max };
        Write(0xAC); WriteUShort(ordinal); WriteBVarChar(p.Name); Write(1);
        WriteUInt(0); WriteUShort(0x0001);
        WriteTypeInfo(c);
        WriteValue(c, p.Value);
    }
}

/// <summary>Reads the fields of a request body.</summary>
public sealed class TdsReader
{
    readonly byte[] d; public int Pos;
    public TdsReader(byte[] data, int pos = 0) { d = data; Pos = pos; }
    public bool Eof => Pos >= d.Length;
    public byte Byte() => d[Pos++];
    public ushort UShort() { var v = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(Pos)); Pos += 2; return v; }
    public int Int() { var v = BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(Pos)); Pos += 4; return v; }
    public uint UInt() { var v = BinaryPrimitives.ReadUInt32LittleEndian(d.AsSpan(Pos)); Pos += 4; return v; }
    public long Long() { var v = BinaryPrimitives.ReadInt64LittleEndian(d.AsSpan(Pos)); Pos += 8; return v; }
    public byte[] Bytes(int n) { var b = d.AsSpan(Pos, n).ToArray(); Pos += n; return b; }
    public string Unicode(int chars) { var s = Encoding.Unicode.GetString(d, Pos, chars * 2); Pos += chars * 2; return s; }
    public string BVarChar() => Unicode(Byte());
    public void SkipAllHeaders() { int len = Int(); Pos += len - 4; }

    byte[] Plp()
    {
        ulong total = (ulong)Long();
        if (total == 0xFFFFFFFFFFFFFFFF) return null;
        var ms = new MemoryStream();
        while (true) { uint n = UInt(); if (n == 0) break; ms.Write(d, Pos, (int)n); Pos += (int)n; }
        return ms.ToArray();
    }

    static readonly DateTime Base1900 = new(1900, 1, 1);

    /// <summary>Reads TYPE_INFO and the value of one RPC parameter.</summary>
    public void TypeAndValue(RpcParam p)
    {
        byte t = Byte();
        switch (t)
        {
            case 0x30: p.Kind = TdsKind.TinyInt; p.Value = Byte(); return;
            case 0x32: p.Kind = TdsKind.Bit; p.Value = Byte() != 0; return;
            case 0x34: p.Kind = TdsKind.SmallInt; p.Value = (short)UShort(); return;
            case 0x38: p.Kind = TdsKind.Int; p.Value = Int(); return;
            case 0x7F: p.Kind = TdsKind.BigInt; p.Value = Long(); return;
            case 0x3E: p.Kind = TdsKind.Float; p.Value = BitConverter.Int64BitsToDouble(Long()); return;
            case 0x3B: p.Kind = TdsKind.Real; p.Value = BitConverter.Int32BitsToSingle(Int()); return;
            case 0x3D: p.Kind = TdsKind.DateTime; p.Value = DateTimeValue(8); return;
            case 0x3A: p.Kind = TdsKind.DateTime; p.Value = DateTimeValue(4); return;
            // Money and smallmoney parameters become Decimal with scale 4. An output parameter of
            // those types therefore comes back through ReturnValue typed as decimal, where SQL
            // Server returns it as money.
            case 0x3C: p.Kind = TdsKind.Decimal; p.Precision = 19; p.Scale = 4; p.Value = MoneyValue(8); return;
            case 0x7A: p.Kind = TdsKind.Decimal; p.Precision = 10; p.Scale = 4; p.Value = MoneyValue(4); return;
            case 0x26:
                {
                    byte max = Byte(); byte n = Byte();
                    p.Kind = max switch { 1 => TdsKind.TinyInt, 2 => TdsKind.SmallInt, 8 => TdsKind.BigInt, _ => TdsKind.Int };
                    p.Value = n switch { 0 => null, 1 => Byte(), 2 => (short)UShort(), 4 => Int(), _ => (object)Long() };
                    return;
                }
            case 0x68: { Byte(); byte n = Byte(); p.Kind = TdsKind.Bit; p.Value = n == 0 ? null : Byte() != 0; return; }
            case 0x6D:
                {
                    byte max = Byte(); byte n = Byte(); p.Kind = max == 4 ? TdsKind.Real : TdsKind.Float;
                    p.Value = n switch { 0 => null, 4 => BitConverter.Int32BitsToSingle(Int()), _ => (object)BitConverter.Int64BitsToDouble(Long()) };
                    return;
                }
            case 0x6E:
                {
                    Byte(); byte n = Byte(); p.Kind = TdsKind.Decimal; p.Precision = 19; p.Scale = 4;
                    p.Value = n == 0 ? null : MoneyValue(n); return;
                }
            case 0x6F:
                { Byte(); byte n = Byte(); p.Kind = TdsKind.DateTime; p.Value = n == 0 ? null : DateTimeValue(n); return; }
            case 0x24:
                { Byte(); byte n = Byte(); p.Kind = TdsKind.Guid; p.Value = n == 0 ? null : new Guid(Bytes(16)); return; }
            case 0x6A:
            case 0x6C:
                {
                    Byte(); p.Precision = Byte(); p.Scale = Byte(); p.Kind = TdsKind.Decimal;
                    byte n = Byte();
                    if (n == 0) { p.Value = null; return; }
                    byte sign = Byte();
                    var mag = new BigInteger(Bytes(n - 1), true, false);
                    decimal v = (decimal)mag;
                    for (int i = 0; i < p.Scale; i++) v /= 10;
                    p.Value = sign == 0 ? -v : v;
                    return;
                }
            case 0x28:
                { byte n = Byte(); p.Kind = TdsKind.DateTime; p.Value = n == 0 ? null : new DateTime(1, 1, 1).AddDays(Int3()); return; }
            case 0x29:
                {
                    byte scale = Byte(); byte n = Byte(); p.Kind = TdsKind.DateTime;
                    // A time parameter becomes a DateTime on 1900-01-01 and is handled as datetime
                    // from then on. SQL Server keeps it as a time value.
                    p.Value = n == 0 ? null : new DateTime(1900, 1, 1).Add(TimeValue(scale, n)); return;
                }
            case 0x2A:
            case 0x2B:
                {
                    byte scale = Byte(); byte n = Byte(); p.Kind = TdsKind.DateTime;
                    if (n == 0) { p.Value = null; return; }
                    int tlen = n - 3 - (t == 0x2B ? 2 : 0);
                    var time = TimeValue(scale, tlen);
                    var date = new DateTime(1, 1, 1).AddDays(Int3());
                    // The datetimeoffset's offset is read and dropped, so only the clock time
                    // stored with it survives. SQL Server keeps the offset.
                    if (t == 0x2B) UShort();
                    p.Value = date.Add(time); return;
                }
            case 0xE7:
            case 0xEF:
            case 0xA7:
            case 0xAF:
                {
                    ushort max = UShort(); Bytes(5); p.Kind = TdsKind.NVarChar;
                    bool uni = t == 0xE7 || t == 0xEF;
                    byte[] b;
                    if (max == 0xFFFF) { p.Max = true; b = Plp(); }
                    else { ushort n = UShort(); b = n == 0xFFFF ? null : Bytes(n); }
                    // Non-Unicode strings are decoded as Latin-1 whatever collation the five
                    // skipped bytes name. SQL Server decodes them with the code page of that
                    // collation.
                    p.Value = b == null ? null : (uni ? Encoding.Unicode.GetString(b) : Encoding.Latin1.GetString(b));
                    return;
                }
            case 0xA5:
            case 0xAD:
                {
                    ushort max = UShort(); p.Kind = TdsKind.VarBinary;
                    if (max == 0xFFFF) { p.Max = true; p.Value = Plp(); }
                    else { ushort n = UShort(); p.Value = n == 0xFFFF ? null : Bytes(n); }
                    return;
                }
            case 0x23:
            case 0x63:
            case 0x22:
                {
                    Int(); if (t != 0x22) Bytes(5);
                    // table name parts may follow in some clients; SqlClient sends none for parameters
                    int n = Int();
                    p.Kind = t == 0x22 ? TdsKind.VarBinary : TdsKind.NVarChar; p.Max = true;
                    if (n == -1) { p.Value = null; return; }
                    var b = Bytes(n);
                    p.Value = t == 0x22 ? b : (t == 0x63 ? Encoding.Unicode.GetString(b) : (object)Encoding.Latin1.GetString(b));
                    return;
                }
            default:
                // Parameter types not listed above, such as sql_variant or table-valued
                // parameters, are refused here, although SQL Server accepts them.
                throw new NotSupportedException($"Tipo TDS de parámetro no soportado: 0x{t:X2}");
        }
    }

    int Int3() { int v = d[Pos] | (d[Pos + 1] << 8) | (d[Pos + 2] << 16); Pos += 3; return v; }

    TimeSpan TimeValue(byte scale, int len)
    {
        ulong v = 0;
        for (int i = 0; i < len; i++) v |= (ulong)d[Pos + i] << (8 * i);
        Pos += len;
        for (int i = scale; i < 7; i++) v *= 10;
        return TimeSpan.FromTicks((long)v);
    }

    object DateTimeValue(int n)
    {
        if (n == 4) { int days = UShort(); int mins = UShort(); return Base1900.AddDays(days).AddMinutes(mins); }
        int dd = Int(); uint ticks = UInt();
        return Base1900.AddDays(dd).AddMilliseconds(Math.Round(ticks / 0.3));
    }

    object MoneyValue(int n)
    {
        long v = n == 4 ? Int() : ((long)Int() << 32) | UInt();
        return v / 10000m;
    }
}
