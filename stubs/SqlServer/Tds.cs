// Stand-in for Microsoft SQL Server: the TDS 7.4 wire protocol, as much of it as SqlClient needs
// (PRELOGIN without encryption, LOGIN7, SQL batches, RPC, result sets, return values, errors).
using System.Numerics;
using System.Text;

/// <summary>Reads the values of a client's request (RPC parameters).</summary>
class TdsReader(byte[] b, int p)
{
    public int Pos = p;
    public bool More => Pos < b.Length;
    public byte Byte() => b[Pos++];
    public ushort U16() { Pos += 2; return BitConverter.ToUInt16(b, Pos - 2); }
    public int I32() { Pos += 4; return BitConverter.ToInt32(b, Pos - 4); }
    public ulong U64() { Pos += 8; return BitConverter.ToUInt64(b, Pos - 8); }
    public byte[] Bytes(int n) { Pos += n; return b[(Pos - n)..Pos]; }
    public string Unicode(int chars) => Encoding.Unicode.GetString(Bytes(chars * 2));
    public string BVarChar() => Unicode(Byte());

    byte[] Plp()
    {
        if (U64() == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        for (int n; (n = I32()) != 0;) ms.Write(Bytes(n));
        return ms.ToArray();
    }

    static object Text(byte[] v, bool unicode) => v == null ? null : unicode ? Encoding.Unicode.GetString(v) : Encoding.Latin1.GetString(v);

    /// <summary>TYPE_INFO followed by the value; returns a CLR value (null for NULL).</summary>
    public object Value()
    {
        byte t = Byte();
        switch (t)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24: // INTN BITN FLTN MONEYN DATETIMN GUID
            {
                Byte(); int len = Byte();
                if (len == 0) return null;
                var v = Bytes(len);
                return t switch
                {
                    0x26 => len switch { 1 => v[0], 2 => BitConverter.ToInt16(v), 4 => BitConverter.ToInt32(v), _ => BitConverter.ToInt64(v) },
                    0x68 => v[0] != 0,
                    0x6D => len == 4 ? BitConverter.ToSingle(v) : BitConverter.ToDouble(v),
                    0x6E => (len == 4 ? BitConverter.ToInt32(v) : ((long)BitConverter.ToInt32(v) << 32) | BitConverter.ToUInt32(v, 4)) / 10000m,
                    0x6F => len == 4 ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(v)).AddMinutes(BitConverter.ToUInt16(v, 2))
                                     : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(v, 4) * 10 / 3.0)),
                    _ => new Guid(v),
                };
            }
            case 0x6A: case 0x6C: // DECIMALN NUMERICN
            {
                Byte(); Byte(); int scale = Byte(); int len = Byte();
                if (len == 0) return null;
                int sign = Byte();
                var d = (decimal)new BigInteger(Bytes(len - 1), isUnsigned: true) / (decimal)Math.Pow(10, scale);
                return sign == 1 ? d : -d;
            }
            case 0xE7: case 0xA7: case 0xAF: case 0xEF: case 0xA5: case 0xAD: // (N)VARCHAR (N)CHAR VARBINARY BINARY
            {
                int max = U16();
                bool bin = t == 0xA5 || t == 0xAD;
                if (!bin) Bytes(5); // collation
                byte[] v;
                if (max == 0xFFFF) v = Plp();
                else { int len = U16(); v = len == 0xFFFF ? null : Bytes(len); }
                return bin ? v : Text(v, t == 0xE7 || t == 0xEF);
            }
            case 0x63: case 0x23: case 0x22: // NTEXT TEXT IMAGE
            {
                I32();
                if (t != 0x22) Bytes(5);
                int len = I32();
                var v = len == -1 ? null : Bytes(len);
                return t == 0x22 ? v : Text(v, t == 0x63);
            }
            case 0x28: case 0x29: case 0x2A: case 0x2B: // DATE TIME DATETIME2 DATETIMEOFFSET
            {
                int scale = t == 0x28 ? 0 : Byte();
                int len = Byte();
                if (len == 0) return null;
                var v = Bytes(len);
                int tlen = t == 0x28 ? 0 : t == 0x2B ? len - 5 : t == 0x29 ? len : len - 3;
                long ticks = 0;
                for (int i = tlen - 1; i >= 0; i--) ticks = ticks * 256 + v[i];
                var time = TimeSpan.FromTicks(ticks * (long)Math.Pow(10, 7 - scale));
                if (t == 0x29) return time.ToString();
                int days = v[tlen] | v[tlen + 1] << 8 | v[tlen + 2] << 16;
                // The two offset bytes of a DATETIMEOFFSET are skipped, so its value comes back as
                // the UTC date and time without its offset, while SQL Server keeps the offset.
                return DateTime.MinValue.AddDays(days).Add(time);
            }
            case 0xF1: // XML
                if (Byte() != 0) throw new TdsError(8000, "XML schema collections are not supported by this stand-in.");
                return Text(Plp(), true);
            default:
                throw new TdsError(8000, $"Parameter data type 0x{t:X2} is not supported by this stand-in.");
        }
    }
}

/// <summary>Writes response tokens; Packets() cuts them into TDS packets.</summary>
class TdsWriter
{
    /// <summary>
    /// Every text column and return value is described with this one collation, where SQL Server
    /// reports each column's own collation.
    /// </summary>
    static readonly byte[] Collation = [0x09, 0x04, 0xD0, 0x00, 0x34]; // SQL_Latin1_General_CP1_CI_AS
    readonly MemoryStream ms = new();
    readonly BinaryWriter w;
    public TdsWriter() { w = new BinaryWriter(ms); }

    public void Raw(params byte[] b) => w.Write(b);
    public void Byte(int v) => w.Write((byte)v);
    public void U16(int v) => w.Write((ushort)v);
    public void I32(int v) => w.Write(v);
    public void I64(long v) => w.Write(v);
    public void BVarChar(string s) { Byte(s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }
    public void UsVarChar(string s) { U16(s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }

    /// <summary>A token with a USHORT length before its body.</summary>
    public void Sized(int token, Action<TdsWriter> body)
    {
        var inner = new TdsWriter(); body(inner);
        var bytes = inner.ms.ToArray();
        Byte(token); U16(bytes.Length); w.Write(bytes);
    }

    public void EnvChange(int type, string nv, string old) => Sized(0xE3, t => { t.Byte(type); t.BVarChar(nv); t.BVarChar(old); });

    public void LoginAck() => Sized(0xAD, t =>
    {
        t.Byte(1); t.Raw(0x74, 0x00, 0x00, 0x04); t.BVarChar("Microsoft SQL Server"); t.Raw(15, 0, 0x07, 0xD0);
    });

    public void Collations() => Sized(0xE3, t => { t.Byte(7); t.Byte(5); t.Raw(Collation); t.Byte(0); });

    public void Error(TdsError e, string proc) => Sized(0xAA, t =>
    {
        t.I32(e.Number); t.Byte(e.State); t.Byte(e.Class); t.UsVarChar(e.Message);
        t.BVarChar("SQLSTANDIN"); t.BVarChar(proc ?? ""); t.I32(1);
    });

    public void Done(int token, int status, int curCmd, long count) { Byte(token); U16(status); U16(curCmd); I64(count); }

    public void ColMetaData(Column[] cols)
    {
        Byte(0x81); U16(cols.Length);
        // Every column gets the same flags, so each is reported nullable whatever its schema says,
        // unlike SQL Server, which reports each column's own nullability.
        foreach (var c in cols) { I32(0); U16(0x0009); TypeInfo(c); BVarChar(c.Name); }
    }

    void TypeInfo(Column c)
    {
        switch (c.Kind)
        {
            case Kind.Int: Raw(0x26, 4); break;
            case Kind.BigInt: Raw(0x26, 8); break;
            case Kind.Bit: Raw(0x68, 1); break;
            case Kind.Float: Raw(0x6D, 8); break;
            case Kind.Money: Raw(0x6E, 8); break;
            case Kind.DateTime: Raw(0x6F, 8); break;
            // Decimals are always sent with precision 38, and text and binary columns with an
            // 8000-byte limit or as max, rather than the declared precision or length that SQL
            // Server reports.
            case Kind.Decimal: Raw(0x6A, 17, 38, (byte)c.Scale); break;
            case Kind.NVarChar: Byte(0xE7); U16(c.Max ? 0xFFFF : 8000); Raw(Collation); break;
            case Kind.VarBinary: Byte(0xA5); U16(c.Max ? 0xFFFF : 8000); break;
        }
    }

    public void Row(Column[] cols, object[] row)
    {
        Byte(0xD1);
        for (int i = 0; i < cols.Length; i++) Value(cols[i], row[i]);
    }

    public void ReturnValue(int ordinal, string name, Column c, object v)
    {
        Byte(0xAC); U16(ordinal); BVarChar(name); Byte(1); I32(0); U16(0x0009); TypeInfo(c); Value(c, v);
    }

    void Value(Column c, object v)
    {
        if (v == null || v is DBNull)
        {
            if (c.Kind == Kind.NVarChar || c.Kind == Kind.VarBinary) { if (c.Max) I64(-1); else U16(0xFFFF); }
            else Byte(0);
            return;
        }
        switch (c.Kind)
        {
            case Kind.Int: Byte(4); I32(Convert.ToInt32(v)); break;
            case Kind.BigInt: Byte(8); I64(Convert.ToInt64(v)); break;
            case Kind.Bit: Byte(1); Byte(Convert.ToInt64(v) != 0 ? 1 : 0); break;
            case Kind.Float: Byte(8); w.Write(Convert.ToDouble(v)); break;
            case Kind.Money:
            {
                long m = (long)Math.Round(Convert.ToDecimal(v) * 10000);
                Byte(8); I32((int)(m >> 32)); I32((int)m); break;
            }
            case Kind.DateTime:
            {
                var d = Column.ToDate(v);
                Byte(8); I32((d.Date - new DateTime(1900, 1, 1)).Days); I32((int)Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)); break;
            }
            case Kind.Decimal:
            {
                decimal d = Math.Round(Convert.ToDecimal(v), c.Scale);
                var mag = new BigInteger(decimal.Truncate(Math.Abs(d) * (decimal)Math.Pow(10, c.Scale))).ToByteArray(isUnsigned: true);
                Byte(17); Byte(d < 0 ? 0 : 1); Raw(mag); Raw(new byte[16 - mag.Length]); break;
            }
            default:
            {
                var bytes = c.Kind == Kind.VarBinary ? (byte[])v : Encoding.Unicode.GetBytes(Column.ToText(v));
                if (!c.Max) { U16(bytes.Length); Raw(bytes); break; }
                I64(bytes.Length);
                if (bytes.Length > 0) { I32(bytes.Length); Raw(bytes); }
                I32(0); break;
            }
        }
    }

    /// <summary>The tokens written so far as TDS packets of type 4 (tabular result).</summary>
    public IEnumerable<byte[]> Packets(int size)
    {
        var all = ms.ToArray();
        int id = 1;
        for (int off = 0; off < all.Length || off == 0; off += size - 8)
        {
            int n = Math.Min(size - 8, all.Length - off);
            bool last = off + n >= all.Length;
            var pk = new byte[n + 8];
            // The header's session id bytes stay zero here, while SQL Server fills in the id of
            // the session.
            pk[0] = 4; pk[1] = (byte)(last ? 1 : 0); pk[2] = (byte)((n + 8) >> 8); pk[3] = (byte)(n + 8); pk[6] = (byte)id++;
            Array.Copy(all, off, pk, 8, n);
            yield return pk;
            if (last) break;
        }
    }
}

/// <summary>An error that reaches the client as an ERROR token (a SqlException there).</summary>
class TdsError(int number, string message, byte cls = 16, byte state = 1) : Exception(message)
{
    public int Number = number;
    public byte Class = cls, State = state;
}
