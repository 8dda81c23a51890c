// Stand-in for Microsoft SQL Server used for running and testing this suite (TDS over SQLite).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// One client connection speaking TDS 7.x: pre-login without encryption, SQL login, SQL batches, RPC calls
    /// (sp_executesql) and attention.
    /// </summary>
    class TdsSession
    {
        readonly TcpClient client;
        readonly NetworkStream net;
        int packetSize = 4096;
        Engine engine;

        public TdsSession(TcpClient client) { this.client = client; net = client.GetStream(); }

        public void Run()
        {
            try
            {
                var m = Read();
                if (m?.Type != 0x12) return;
                Send(PreLoginReply());
                m = Read();
                if (m?.Type != 0x10 || !Login(m.Data)) return;
                while ((m = Read()) != null)
                {
                    var w = new Tokens();
                    if ((m.Status & 0x08) != 0) engine.Reset(w);
                    if (m.Type == 1)
                        engine.Batch(Encoding.Unicode.GetString(m.Data, Headers(m.Data), m.Data.Length - Headers(m.Data)), null, w, false);
                    else if (m.Type == 3) Rpc(m.Data, w);
                    else if (m.Type == 6) w.Done(0xFD, 0x20, 0, 0);
                    else
                    {
                        // Any other request type gets this error here, including the transaction
                        // manager request that SqlClient sends for BeginTransaction. SQL Server
                        // serves those requests.
                        w.Message(true, 40000, 16, "The stand-in does not serve TDS request type " + m.Type + ".");
                        w.Done(0xFD, 2, 0, 0);
                    }
                    Send(w.ToArray());
                }
            }
            catch (Exception e)
            {
                if (!(e is IOException || e is SocketException || e is ObjectDisposedException)) Console.Error.WriteLine(e);
            }
            finally { engine?.Dispose(); client.Dispose(); }
        }

        class Message { public byte Type, Status; public byte[] Data; }

        /// <summary>Reads packets up to the end of one message; null when the client has gone.</summary>
        Message Read()
        {
            var m = new Message();
            var body = new MemoryStream();
            var head = new byte[8];
            do
            {
                if (!Fill(head, head.Length, true)) return null;
                m.Type = head[0];
                m.Status |= head[1];
                var part = new byte[((head[2] << 8) | head[3]) - 8];
                Fill(part, part.Length, false);
                body.Write(part, 0, part.Length);
            } while ((head[1] & 1) == 0);
            m.Data = body.ToArray();
            return m;
        }

        bool Fill(byte[] buffer, int count, bool eofAllowed)
        {
            for (int done = 0; done < count;)
            {
                int n = net.Read(buffer, done, count - done);
                if (n == 0)
                {
                    if (eofAllowed && done == 0) return false;
                    throw new EndOfStreamException();
                }
                done += n;
            }
            return true;
        }

        /// <summary>Sends one reply message (type 4) split into packets of the agreed size.</summary>
        void Send(byte[] payload)
        {
            int room = packetSize - 8, id = 1, at = 0;
            do
            {
                int n = Math.Min(room, payload.Length - at);
                bool last = at + n >= payload.Length;
                net.Write(new byte[] { 4, (byte)(last ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), 0, 0, (byte)id++, 0 }, 0, 8);
                net.Write(payload, at, n);
                at += n;
            } while (at < payload.Length);
        }

        static int U16(byte[] d, int at) => d[at] | (d[at + 1] << 8);

        /// <summary>Offset past ALL_HEADERS, which TDS 7.2 and later put before a batch or RPC.</summary>
        static int Headers(byte[] d) => d.Length >= 4 && BitConverter.ToInt32(d, 0) <= d.Length && BitConverter.ToInt32(d, 0) >= 4 ? BitConverter.ToInt32(d, 0) : 0;

        /// <summary>
        /// SQL Server can negotiate TLS during pre-login. This stub always answers that encryption
        /// is not supported, so a client that requires encryption cannot connect.
        /// </summary>
        static byte[] PreLoginReply()
        {
            // VERSION 6 bytes, ENCRYPTION = NOT_SUP, INSTOPT = 0, THREADID empty, MARS = off.
            var options = new (byte Id, byte[] Value)[] {
                (0, new byte[] { 11, 0, 0x08, 0x34, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }), (3, new byte[0]), (4, new byte[] { 0 }) };
            var ms = new MemoryStream();
            int offset = options.Length * 5 + 1;
            foreach (var o in options)
            {
                ms.Write(new byte[] { o.Id, (byte)(offset >> 8), (byte)offset, 0, (byte)o.Value.Length }, 0, 5);
                offset += o.Value.Length;
            }
            ms.WriteByte(0xFF);
            foreach (var o in options) ms.Write(o.Value, 0, o.Value.Length);
            return ms.ToArray();
        }

        bool Login(byte[] d)
        {
            string Field(int at) => Encoding.Unicode.GetString(d, U16(d, at), U16(d, at + 2) * 2);
            uint tdsVersion = BitConverter.ToUInt32(d, 4);
            int requested = BitConverter.ToInt32(d, 8);
            string user = Field(40), database = Field(68);
            var pw = new byte[U16(d, 46) * 2];
            for (int i = 0; i < pw.Length; i++)
            {
                int b = d[U16(d, 44) + i] ^ 0xA5;
                pw[i] = (byte)((b << 4) | (b >> 4));
            }
            string password = Encoding.Unicode.GetString(pw);
            var w = new Tokens();
            engine = new Engine();
            // SQL Server accepts integrated (Windows) logins and rejects unknown logins or wrong
            // passwords for every SQL login. This stub refuses every integrated login and checks a
            // password only for the one configured login, so any other name gets in with any
            // password.
            if ((d[25] & 0x80) != 0)
                w.Message(true, 18452, 14, "Login failed. The login is from an untrusted domain and cannot be used with Integrated authentication.");
            else if (Program.Login != null && string.Equals(user, Program.Login, StringComparison.OrdinalIgnoreCase) && password != Program.Password)
                w.Message(true, 18456, 14, "Login failed for user '" + user + "'.");
            else if (!engine.Open(database.Length == 0 ? "master" : database))
            {
                w.Message(true, 4060, 11, "Cannot open database \"" + database + "\" requested by the login. The login failed.");
                w.Message(true, 18456, 14, "Login failed for user '" + user + "'.");
            }
            else
            {
                packetSize = Math.Clamp(requested, 512, 32767);
                w.EnvChange(1, engine.Db, "master");
                w.EnvChange(7, Tokens.Collation, new byte[0]);
                w.Message(false, 5701, 0, "Changed database context to '" + engine.Db + "'.");
                var ack = new Tokens();
                ack.W.Write((byte)1);
                // The LOGINACK echoes whatever TDS version the client asked for, whereas SQL
                // Server replies with the version it actually speaks.
                ack.W.Write(new[] { (byte)(tdsVersion >> 24), (byte)(tdsVersion >> 16), (byte)(tdsVersion >> 8), (byte)tdsVersion });
                ack.B("Microsoft SQL Server");
                ack.W.Write(new byte[] { 11, 0, 0x08, 0x34 });
                w.Token(0xAD, ack.ToArray());
                w.EnvChange(4, packetSize.ToString(CultureInfo.InvariantCulture), "4096");
                w.Done(0xFD, 0, 0, 0);
                Send(w.ToArray());
                return true;
            }
            w.Done(0xFD, 2, 0, 0);
            Send(w.ToArray());
            return false;
        }

        /// <summary>One or more RPC calls. sp_executesql runs its statement with the parameters that follow.</summary>
        void Rpc(byte[] d, Tokens w)
        {
            int p = Headers(d);
            while (p < d.Length)
            {
                int nameLength = U16(d, p);
                p += 2;
                string proc;
                if (nameLength == 0xFFFF)
                {
                    int id = U16(d, p);
                    p += 2;
                    proc = id == 10 ? "sp_executesql" : "procedure #" + id;
                }
                else
                {
                    proc = Encoding.Unicode.GetString(d, p, nameLength * 2);
                    p += nameLength * 2;
                }
                p += 2;
                var args = new List<KeyValuePair<string, object>>();
                try
                {
                    while (p < d.Length && d[p] != 0x80 && d[p] != 0xFF && d[p] != 0xFE)
                    {
                        int n = d[p++];
                        string name = Encoding.Unicode.GetString(d, p, n * 2);
                        // The skipped byte holds the parameter status flags, so output parameters
                        // are treated as plain input and no RETURNVALUE token is ever sent, unlike
                        // SQL Server.
                        p += n * 2 + 1;
                        args.Add(new KeyValuePair<string, object>(name, Values.Read(d, ref p)));
                    }
                }
                catch (SqlError e)
                {
                    w.Message(true, e.Errors[0].Number, 16, e.Message);
                    w.Done(0xFE, 2, 0, 0);
                    return;
                }
                bool last = p >= d.Length, ok;
                if (!last) p++;
                if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) && args.Count > 0)
                {
                    var parameters = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                    // The second argument, the parameter declaration list, is skipped without
                    // checks. Undeclared or mistyped parameters are therefore bound anyway, where
                    // SQL Server would report an error.
                    for (int k = 2; k < args.Count; k++) parameters[args[k].Key] = args[k].Value;
                    ok = engine.Batch(Convert.ToString(args[0].Value), parameters, w, true);
                    if (ok) w.Token(0x79, BitConverter.GetBytes(0), false);
                }
                else
                {
                    // Only sp_executesql runs here. Any other procedure, whether a user procedure
                    // or a system one such as sp_prepare or sp_execute, gets error 2812, while SQL
                    // Server would run it.
                    w.Message(true, 2812, 16, "Could not find stored procedure '" + proc + "'.");
                    ok = false;
                }
                w.Done(0xFE, (ok ? 0 : 2) | (last ? 0 : 1), 0, 0);
            }
        }
    }

    /// <summary>Builds a reply: tokens written little-endian into one buffer.</summary>
    class Tokens
    {
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS
        readonly MemoryStream ms = new MemoryStream();
        public readonly BinaryWriter W;

        public Tokens() { W = new BinaryWriter(ms); }
        public byte[] ToArray() => ms.ToArray();

        public void B(string s)
        {
            s ??= "";
            if (s.Length > 255) s = s.Substring(0, 255);
            W.Write((byte)s.Length);
            W.Write(Encoding.Unicode.GetBytes(s));
        }

        public void Token(byte token, byte[] body, bool withLength = true)
        {
            W.Write(token);
            if (withLength) W.Write((ushort)body.Length);
            W.Write(body);
        }

        public void Done(byte token, int status, int command, long count)
        {
            W.Write(token);
            W.Write((ushort)status);
            W.Write((ushort)command);
            W.Write(count);
        }

        /// <summary>An ERROR (0xAA) or INFO (0xAB) token.</summary>
        public void Message(bool error, int number, int severity, string text)
        {
            var t = new Tokens();
            t.W.Write(number);
            t.W.Write((byte)1);
            t.W.Write((byte)severity);
            t.W.Write((ushort)text.Length);
            t.W.Write(Encoding.Unicode.GetBytes(text));
            t.B(Environment.MachineName);
            t.B("");
            t.W.Write(1);
            Token(error ? (byte)0xAA : (byte)0xAB, t.ToArray());
        }

        public void EnvChange(byte type, string now, string before)
        {
            var t = new Tokens();
            t.W.Write(type);
            t.B(now);
            t.B(before);
            Token(0xE3, t.ToArray());
        }

        public void EnvChange(byte type, byte[] now, byte[] before)
        {
            var t = new Tokens();
            t.W.Write(type);
            t.W.Write((byte)now.Length);
            t.W.Write(now);
            t.W.Write((byte)before.Length);
            t.W.Write(before);
            Token(0xE3, t.ToArray());
        }

        /// <summary>COLMETADATA followed by one ROW token per row.</summary>
        public void Result(List<Column> columns, List<object[]> rows)
        {
            W.Write((byte)0x81);
            W.Write((ushort)columns.Count);
            foreach (var c in columns)
            {
                W.Write(0);
                W.Write((ushort)0x0009);
                switch (c.Kind)
                {
                    case 's': W.Write((byte)0xE7); W.Write((ushort)(c.Long ? 0xFFFF : Math.Min(8000, Math.Max(2, c.Length * 2)))); W.Write(Collation); break;
                    case 'x': W.Write((byte)0xA5); W.Write((ushort)(c.Long ? 0xFFFF : 8000)); break;
                    case 'i': W.Write(new byte[] { 0x26, 4 }); break;
                    case 'l': W.Write(new byte[] { 0x26, 8 }); break;
                    case 'b': W.Write(new byte[] { 0x68, 1 }); break;
                    case 'f': W.Write(new byte[] { 0x6D, 8 }); break;
                    case 't': W.Write(new byte[] { 0x6F, 8 }); break;
                    case 'd': W.Write(new byte[] { 0x6A, Values.DecimalLength(c.Precision), c.Precision, c.Scale }); break;
                }
                B(c.Name);
            }
            foreach (var row in rows)
            {
                W.Write((byte)0xD1);
                for (int i = 0; i < columns.Count; i++) Values.Write(W, columns[i], row[i]);
            }
        }
    }

    /// <summary>A result column: kind s(tring), x (binary), i(nt), l(ong), b(it), f(loat), d(ecimal), t (datetime).</summary>
    class Column
    {
        public string Name;
        public char Kind;
        public int Length;          // characters of a string column (char(n) values are padded to it)
        public bool Pad, Long;      // Long: sent as a PLP (max) value
        public byte Precision = 18, Scale;
    }

    /// <summary>Conversion of values between TDS and SQLite.</summary>
    static class Values
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static readonly DateTime Base1900 = new DateTime(1900, 1, 1);

        public static byte DecimalLength(byte precision) => (byte)(precision <= 9 ? 5 : precision <= 19 ? 9 : precision <= 28 ? 13 : 17);

        /// <summary>Text form of a date as stored in SQLite.</summary>
        public static string Text(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);

        /// <summary>A time of day rounded to SQL Server datetime's 1/300 second.</summary>
        public static DateTime Round(DateTime d) =>
            d.Date.AddMilliseconds(Math.Round(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3) / 0.3));

        public static void Write(BinaryWriter w, Column c, object v)
        {
            if (v == null || v is DBNull)
            {
                if (c.Long) w.Write(ulong.MaxValue);
                else if (c.Kind == 's' || c.Kind == 'x') w.Write((ushort)0xFFFF);
                else w.Write((byte)0);
                return;
            }
            switch (c.Kind)
            {
                case 's':
                case 'x':
                    byte[] bytes = c.Kind == 'x' ? (v as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(v, Inv)))
                        : Encoding.Unicode.GetBytes(c.Pad ? AsText(v).PadRight(c.Length) : AsText(v));
                    if (!c.Long) { w.Write((ushort)bytes.Length); w.Write(bytes); break; }
                    w.Write((ulong)bytes.Length);
                    if (bytes.Length > 0) { w.Write(bytes.Length); w.Write(bytes); }
                    w.Write(0);
                    break;
                case 'i': w.Write((byte)4); w.Write(checked((int)ToLong(v))); break;
                case 'l': w.Write((byte)8); w.Write(ToLong(v)); break;
                case 'b': w.Write((byte)1); w.Write((byte)(v is string s ? (s == "1" || s.Equals("true", StringComparison.OrdinalIgnoreCase) ? 1 : 0) : Convert.ToDouble(v, Inv) != 0 ? 1 : 0)); break;
                case 'f': w.Write((byte)8); w.Write(Convert.ToDouble(v, Inv)); break;
                case 't':
                    DateTime d = v is string text ? DateTime.Parse(text, Inv) : throw new FormatException();
                    int days = (int)(d.Date - Base1900).TotalDays;
                    long ticks = (long)Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3);
                    if (ticks >= 25920000) { days++; ticks = 0; }
                    w.Write((byte)8); w.Write(days); w.Write((uint)ticks);
                    break;
                case 'd':
                    decimal m = Math.Round(Convert.ToDecimal(v, Inv), c.Scale, MidpointRounding.AwayFromZero);
                    decimal whole = decimal.Truncate(m * Pow10(c.Scale));
                    int[] bits = decimal.GetBits(whole);
                    int length = DecimalLength(c.Precision);
                    w.Write((byte)length);
                    w.Write((byte)(whole < 0 ? 0 : 1));
                    var digits = new byte[16];
                    Buffer.BlockCopy(bits, 0, digits, 0, 12);
                    w.Write(digits, 0, length - 1);
                    break;
            }
        }

        static string AsText(object v) => v is double f ? f.ToString("R", Inv) : Convert.ToString(v, Inv);

        static long ToLong(object v) => v is long l ? l : (long)Math.Round(Convert.ToDecimal(v, Inv));

        static decimal Pow10(int n) { decimal r = 1; while (n-- > 0) r *= 10; return r; }

        /// <summary>Reads one RPC parameter value (TYPE_INFO then the value) as a value SQLite can bind.</summary>
        public static object Read(byte[] d, ref int p)
        {
            byte type = d[p++];
            // Parameter types missing from these lists, such as date, time, datetime2,
            // datetimeoffset or table-valued parameters, raise error 8016 here, though SQL Server
            // accepts them.
            int fixedLength = type switch { 0x1F => 0, 0x30 => 1, 0x32 => 1, 0x34 => 2, 0x38 => 4, 0x7F => 8, 0x3B => 4, 0x3E => 8, 0x3D => 8, 0x3A => 4, 0x3C => 8, 0x7A => 4, _ => -1 };
            int length, scale = 0;
            string encoding = null;
            if (fixedLength >= 0) length = fixedLength;
            else if (type == 0x26 || type == 0x68 || type == 0x6D || type == 0x6E || type == 0x6F || type == 0x24 || type == 0x6A || type == 0x6C)
            {
                if (type == 0x6A || type == 0x6C) { p += 2; scale = d[p++]; }
                else p++;
                length = d[p++];
            }
            else if (type == 0xA7 || type == 0xAF || type == 0xE7 || type == 0xEF || type == 0xA5 || type == 0xAD)
            {
                int max = d[p] | (d[p + 1] << 8);
                p += 2;
                if (type != 0xA5 && type != 0xAD) { encoding = type >= 0xE7 ? "u" : "a"; p += 5; }
                if (max == 0xFFFF) return Plp(d, ref p, encoding);
                length = d[p] | (d[p + 1] << 8);
                p += 2;
                if (length == 0xFFFF) return null;
            }
            else if (type == 0x23 || type == 0x63 || type == 0x22)
            {
                p += 4;
                if (type != 0x22) { encoding = type == 0x63 ? "u" : "a"; p += 5; }
                length = BitConverter.ToInt32(d, p);
                p += 4;
                if (length < 0) return null;
            }
            else throw new SqlError(8016, "The stand-in does not take parameters of TDS type 0x" + type.ToString("X2") + ".");
            int at = p;
            p += length;
            if (length == 0 && type != 0xA7 && type != 0xAF && type != 0xE7 && type != 0xEF && type != 0xA5 && type != 0xAD && type != 0x23 && type != 0x63 && type != 0x22)
                return null;
            switch (type)
            {
                case 0x30: return (long)d[at];
                case 0x32: case 0x68: return (long)(d[at] != 0 ? 1 : 0);
                case 0x34: case 0x38: case 0x7F: case 0x26:
                    return length == 1 ? d[at] : length == 2 ? BitConverter.ToInt16(d, at) : length == 4 ? BitConverter.ToInt32(d, at) : BitConverter.ToInt64(d, at);
                case 0x3B: case 0x3E: case 0x6D: return length == 4 ? BitConverter.ToSingle(d, at) : BitConverter.ToDouble(d, at);
                case 0x3C: case 0x7A: case 0x6E:
                    return (length == 4 ? BitConverter.ToInt32(d, at) : ((long)BitConverter.ToInt32(d, at) << 32) | BitConverter.ToUInt32(d, at + 4)) / 10000m;
                case 0x3D: case 0x3A: case 0x6F:
                    DateTime dt = length == 4
                        ? Base1900.AddDays(BitConverter.ToUInt16(d, at)).AddMinutes(BitConverter.ToUInt16(d, at + 2))
                        : Base1900.AddDays(BitConverter.ToInt32(d, at)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, at + 4) / 0.3));
                    return Text(dt);
                case 0x24: return new Guid(new ReadOnlySpan<byte>(d, at, 16)).ToString().ToUpperInvariant();
                case 0x6A: case 0x6C:
                    var b = new byte[12];
                    Array.Copy(d, at + 1, b, 0, Math.Min(12, length - 1));
                    return new decimal(BitConverter.ToInt32(b, 0), BitConverter.ToInt32(b, 4), BitConverter.ToInt32(b, 8), d[at] == 0, (byte)scale);
                case 0xA5: case 0xAD: case 0x22: return d.AsSpan(at, length).ToArray();
                default:
                    // Non-Unicode text is decoded as Latin-1 whatever collation the client sent,
                    // where SQL Server uses the collation's code page.
                    return encoding == "u" ? Encoding.Unicode.GetString(d, at, length) : Encoding.Latin1.GetString(d, at, length);
            }
        }

        static object Plp(byte[] d, ref int p, string encoding)
        {
            if (BitConverter.ToUInt64(d, p) == ulong.MaxValue) { p += 8; return null; }
            p += 8;
            var ms = new MemoryStream();
            for (int n; (n = BitConverter.ToInt32(d, p)) != 0; p += n) { p += 4; ms.Write(d, p, n); }
            p += 4;
            byte[] bytes = ms.ToArray();
            return encoding == null ? bytes : encoding == "u" ? Encoding.Unicode.GetString(bytes) : Encoding.Latin1.GetString(bytes);
        }
    }
}
