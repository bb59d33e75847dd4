// SQL Server stand-in (stubs/SqlServer): one client connection speaking TDS 7.4 without
// encryption: PRELOGIN, LOGIN7 (any SQL login is accepted), SQL batches, RPC calls
// (sp_executesql and stored procedures by name) and attention. Results are sent as
// COLMETADATA/ROW/DONE tokens, failures as ERROR tokens.
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// Handles requests strictly one after another on the connection's thread and reads the next
    /// message only after the whole reply is sent, so an attention is answered only once the work
    /// has finished and cannot cancel it as it does on SQL Server.
    /// </summary>
    public sealed class TdsSession
    {
        const byte PktBatch = 1, PktRpc = 3, PktReply = 4, PktAttention = 6, PktLogin7 = 16, PktPrelogin = 18;
        const byte TokColMeta = 0x81, TokRow = 0xD1, TokDone = 0xFD, TokDoneProc = 0xFE, TokDoneInProc = 0xFF;
        const byte TokError = 0xAA, TokLoginAck = 0xAD, TokEnvChange = 0xE3, TokReturnStatus = 0x79;
        const ushort DoneMore = 0x1, DoneError = 0x2, DoneCount = 0x10, DoneAttn = 0x20;
        // SQL_Latin1_General_CP1_CI_AS: LCID 0x0409, case-insensitive, sort id 52.
        static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
        static readonly Encoding Ucs2 = Encoding.Unicode;

        readonly TcpClient client;
        readonly NetworkStream stream;
        readonly Engine engine;
        int packetSize = 4096;
        byte packetId;

        public TdsSession(TcpClient client, Engine engine)
        {
            this.client = client;
            this.engine = engine;
            stream = client.GetStream();
        }

        public void Run()
        {
            try
            {
                while (true)
                {
                    var (type, data) = ReadMessage();
                    if (data == null) break;
                    switch (type)
                    {
                        case PktPrelogin: SendPrelogin(); break;
                        case PktLogin7: Login(data); break;
                        case PktBatch: Batch(data); break;
                        case PktRpc: Rpc(data); break;
                        case PktAttention: Send(Done(TokDone, DoneAttn, 0, 0)); break;
                        default: Send(Error(new SqlError(40000, "Unsupported TDS packet type " + type)), Done(TokDone, DoneError, 0, 0)); break;
                    }
                }
            }
            catch (IOException) { }
            catch (Exception ex) { Console.Error.WriteLine("session: " + ex); }
            finally { client.Close(); }
        }

        (byte, byte[]) ReadMessage()
        {
            var all = new MemoryStream();
            byte type = 0;
            var header = new byte[8];
            while (true)
            {
                if (!ReadExact(header, 8)) return (0, null);
                type = header[0];
                int length = (header[2] << 8) | header[3];
                var body = new byte[length - 8];
                if (!ReadExact(body, body.Length)) return (0, null);
                all.Write(body);
                if ((header[1] & 1) != 0) return (type, all.ToArray());
            }
        }

        bool ReadExact(byte[] buffer, int count)
        {
            for (int read = 0; read < count;)
            {
                int n = stream.Read(buffer, read, count - read);
                if (n <= 0) return false;
                read += n;
            }
            return true;
        }

        void Send(params byte[][] parts)
        {
            var payload = parts.SelectMany(p => p).ToArray();
            int chunk = packetSize - 8, offset = 0;
            do
            {
                int len = Math.Min(chunk, payload.Length - offset);
                bool last = offset + len >= payload.Length;
                var packet = new byte[len + 8];
                packet[0] = PktReply;
                packet[1] = (byte)(last ? 1 : 0);
                packet[2] = (byte)((len + 8) >> 8);
                packet[3] = (byte)(len + 8);
                packet[6] = ++packetId;
                Array.Copy(payload, offset, packet, 8, len);
                stream.Write(packet);
                offset += len;
            } while (offset < payload.Length);
        }

        void SendPrelogin()
        {
            // Options VERSION, ENCRYPTION (2 = not supported), INSTOPT, MARS, then their data.
            byte[][] values = { new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[] { 0 } };
            byte[] tokens = { 0, 1, 2, 4 };
            var w = new MemoryStream();
            int offset = tokens.Length * 5 + 1;
            for (int i = 0; i < tokens.Length; i++)
            {
                w.WriteByte(tokens[i]);
                w.WriteByte((byte)(offset >> 8)); w.WriteByte((byte)offset);
                w.WriteByte(0); w.WriteByte((byte)values[i].Length);
                offset += values[i].Length;
            }
            w.WriteByte(0xFF);
            foreach (var v in values) w.Write(v);
            Send(w.ToArray());
        }

        void Login(byte[] data)
        {
            int requested = BitConverter.ToInt32(data, 8);
            var w = new Writer();
            w.Byte(TokEnvChange); w.UShort(1 + 1 + 2 * 8 + 1 + 2 * 6);
            // The database is always reported as PRIDALIN, whatever database the LOGIN7 packet
            // names; SQL Server switches to the requested one.
            w.Byte(1); w.BVarChar("PRIDALIN"); w.BVarChar("master");
            w.Byte(TokEnvChange); w.UShort(1 + 1 + 5 + 1);
            w.Byte(7); w.Byte(5); w.Bytes(Collation); w.Byte(0);
            var progName = "Microsoft SQL Server";
            w.Byte(TokLoginAck); w.UShort(1 + 4 + 1 + 2 * progName.Length + 4);
            w.Byte(1); w.Bytes(new byte[] { 0x74, 0, 0, 4 }); w.BVarChar(progName); w.Bytes(new byte[] { 15, 0, 0x07, 0xD0 });
            int negotiated = requested >= 512 && requested <= 32767 ? requested : packetSize;
            string size = negotiated.ToString(), old = packetSize.ToString();
            w.Byte(TokEnvChange); w.UShort(1 + 1 + 2 * size.Length + 1 + 2 * old.Length);
            w.Byte(4); w.BVarChar(size); w.BVarChar(old);
            Send(w.ToArray(), Done(TokDone, 0, 0, 0));
            packetSize = negotiated;
        }

        static int SkipAllHeaders(byte[] data) => data.Length >= 4 ? BitConverter.ToInt32(data, 0) : 0;

        void Batch(byte[] data)
        {
            int start = SkipAllHeaders(data);
            string sql = Ucs2.GetString(data, start, data.Length - start);
            Respond(() => engine.ExecuteBatch(sql, new Dictionary<string, object>()), false);
        }

        void Rpc(byte[] data)
        {
            var r = new Reader(data, SkipAllHeaders(data));
            ushort nameLen = r.UShort();
            string proc;
            if (nameLen == 0xFFFF)
            {
                ushort id = r.UShort();
                // Only procedure id 10 is recognised; other well-known ids such as sp_prepare or
                // sp_execute, which SQL Server runs, become a name made of # and the id.
                proc = id == 10 ? "sp_executesql" : "#" + id;
            }
            else proc = r.Chars(nameLen);
            r.UShort(); // option flags
            var values = new List<(string Name, object Value)>();
            while (!r.End && r.Peek() != 0x80 && r.Peek() != 0xFF)
            {
                string name = r.Chars(r.Byte());
                // Status flags are dropped, so output parameters are never sent back, whereas SQL
                // Server returns their values after the call.
                r.Byte(); // status flags
                values.Add((name, r.TypedValue()));
            }

            if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                string sql = (string)values[0].Value;
                // The second sp_executesql argument, the parameter declaration list, is skipped;
                // parameter types come only from each value's TDS type.
                Respond(() => engine.ExecuteBatch(sql, Named(values.Skip(2))), true);
            }
            else Respond(() => engine.ExecuteProcedure(proc, Named(values)), true);
        }

        static Dictionary<string, object> Named(IEnumerable<(string Name, object Value)> values)
        {
            var named = new Dictionary<string, object>();
            foreach (var v in values) named[Engine.Key(v.Name)] = v.Value;
            return named;
        }

        void Respond(Func<List<Result>> run, bool rpc)
        {
            var parts = new List<byte[]>();
            try
            {
                var results = run();
                foreach (var res in results)
                {
                    if (res.Columns != null) parts.Add(ResultSet(res));
                    ushort status = (ushort)(DoneMore | (res.HasCount ? DoneCount : 0));
                    if (rpc || res != results[^1]) parts.Add(Done(rpc ? TokDoneInProc : TokDone, status, res.CurCmd, res.Count));
                    else parts.Add(Done(TokDone, (ushort)(status & ~DoneMore), res.CurCmd, res.Count));
                }
                if (rpc)
                {
                    // The return status is always 0, unlike SQL Server, which sends the value of
                    // the procedure's RETURN.
                    var w = new Writer(); w.Byte(TokReturnStatus); w.Int(0);
                    parts.Add(w.ToArray());
                    parts.Add(Done(TokDoneProc, 0, 0xE0, 0));
                }
                else if (results.Count == 0) parts.Add(Done(TokDone, 0, 0, 0));
            }
            catch (SqlError e)
            {
                // Nothing is sent until run() finishes, so an error drops the results of
                // statements that already ran in the batch; SQL Server still sends those before
                // the error.
                Console.Error.WriteLine("error {0}: {1}", e.Number, e.Message);
                parts.Add(Error(e));
                parts.Add(Done(rpc ? TokDoneProc : TokDone, DoneError, 0, 0));
            }
            Send(parts.ToArray());
        }

        static byte[] Done(byte token, ushort status, ushort curCmd, long count)
        {
            var w = new Writer();
            w.Byte(token); w.UShort(status); w.UShort(curCmd); w.Long(count);
            return w.ToArray();
        }

        static byte[] Error(SqlError e)
        {
            var body = new Writer();
            body.Int(e.Number); body.Byte(1); body.Byte(e.Class);
            body.UShort(e.Message.Length); body.Chars(e.Message);
            // The line number is always 1, the procedure name empty and the state byte above
            // always 1, where SQL Server reports the actual ones.
            body.BVarChar("PRIDALIN"); body.BVarChar(""); body.Int(1);
            var b = body.ToArray();
            var w = new Writer();
            w.Byte(TokError); w.UShort(b.Length); w.Bytes(b);
            return w.ToArray();
        }

        static byte[] ResultSet(Result res)
        {
            var w = new Writer();
            w.Byte(TokColMeta); w.UShort(res.Columns.Count);
            foreach (var c in res.Columns)
            {
                // Every column is flagged nullable whatever the schema says; SQL Server reports
                // each column's real nullability.
                w.Int(0); w.UShort(1); // user type, flags: nullable
                switch (c.Kind)
                {
                    case Kind.Int: w.Byte(0x26); w.Byte(4); break;
                    case Kind.BigInt: w.Byte(0x26); w.Byte(8); break;
                    case Kind.Bit: w.Byte(0x68); w.Byte(1); break;
                    case Kind.DateTime: w.Byte(0x6F); w.Byte(8); break;
                    case Kind.Money: w.Byte(0x6E); w.Byte(8); break;
                    case Kind.Float: w.Byte(0x6D); w.Byte(8); break;
                    // Binary and string columns are described only as varbinary or nvarchar of
                    // 8000 bytes or max, not with their declared type and length as SQL Server
                    // does.
                    case Kind.Binary: w.Byte(0xA5); w.UShort(c.Max ? 0xFFFF : 8000); break;
                    default: w.Byte(0xE7); w.UShort(c.Max ? 0xFFFF : 8000); w.Bytes(Collation); break;
                }
                w.BVarChar(c.Name);
            }
            foreach (var row in res.Rows)
            {
                w.Byte(TokRow);
                for (int i = 0; i < row.Length; i++) WriteValue(w, res.Columns[i], row[i]);
            }
            return w.ToArray();
        }

        static void WriteValue(Writer w, Column c, object v)
        {
            if (c.Kind == Kind.Text || c.Kind == Kind.Binary)
            {
                byte[] bytes = v == null ? null : v as byte[] ?? Ucs2.GetBytes((string)v);
                if (!c.Max) { w.UShort(bytes == null ? 0xFFFF : bytes.Length); if (bytes != null) w.Bytes(bytes); return; }
                if (bytes == null) { w.Long(-1); return; }
                w.Long(bytes.Length);
                if (bytes.Length > 0) { w.Int(bytes.Length); w.Bytes(bytes); }
                w.Int(0);
                return;
            }
            if (v == null) { w.Byte(0); return; }
            switch (c.Kind)
            {
                case Kind.Int: w.Byte(4); w.Int((int)(long)v); break;
                case Kind.BigInt: w.Byte(8); w.Long((long)v); break;
                case Kind.Bit: w.Byte(1); w.Byte((byte)((bool)v ? 1 : 0)); break;
                case Kind.Float: w.Byte(8); w.Bytes(BitConverter.GetBytes((double)v)); break;
                case Kind.Money:
                    long m = (long)decimal.Round((decimal)v * 10000m);
                    w.Byte(8); w.Int((int)(m >> 32)); w.Int((int)m);
                    break;
                case Kind.DateTime:
                    var d = (DateTime)v;
                    int ticks = (int)Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond);
                    if (ticks >= 300 * 86400) { ticks = 0; d = d.Date.AddDays(1); }
                    w.Byte(8); w.Int((d.Date - new DateTime(1900, 1, 1)).Days); w.Int(ticks);
                    break;
            }
        }

        sealed class Writer
        {
            readonly MemoryStream m = new MemoryStream();
            public void Byte(byte b) => m.WriteByte(b);
            public void Bytes(byte[] b) => m.Write(b);
            public void UShort(int v) => m.Write(BitConverter.GetBytes((ushort)v));
            public void Int(int v) => m.Write(BitConverter.GetBytes(v));
            public void Long(long v) => m.Write(BitConverter.GetBytes(v));
            public void Chars(string s) => m.Write(Ucs2.GetBytes(s));
            public void BVarChar(string s) { Byte((byte)s.Length); Chars(s); }
            public byte[] ToArray() => m.ToArray();
        }

        /// <summary>Reads an RPC request: parameter names, TYPE_INFO and values.</summary>
        sealed class Reader
        {
            readonly byte[] d;
            int p;
            public Reader(byte[] data, int start) { d = data; p = start; }
            public bool End => p >= d.Length;
            public byte Peek() => d[p];
            public byte Byte() => d[p++];
            public ushort UShort() { var v = BitConverter.ToUInt16(d, p); p += 2; return v; }
            public int Int() { var v = BitConverter.ToInt32(d, p); p += 4; return v; }
            public string Chars(int n) { var s = Ucs2.GetString(d, p, 2 * n); p += 2 * n; return s; }
            byte[] Take(int n) { var b = new byte[n]; Array.Copy(d, p, b, 0, n); p += n; return b; }

            public object TypedValue()
            {
                byte type = Byte();
                switch (type)
                {
                    case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24: // INTN BITN FLTN MONEYN DATETIMN GUID
                        {
                            Byte();
                            int len = Byte();
                            return len == 0 ? null : Fixed(type, Take(len));
                        }
                    case 0x6A: case 0x6C: // DECIMALN NUMERICN
                        {
                            Byte(); Byte(); int scale = Byte();
                            int len = Byte();
                            if (len == 0) return null;
                            bool positive = Byte() == 1;
                            var mag = new System.Numerics.BigInteger(Take(len - 1), isUnsigned: true);
                            var value = (decimal)mag / (decimal)Math.Pow(10, scale);
                            return positive ? value : -value;
                        }
                    case 0x28: // DATEN
                        {
                            int len = Byte();
                            return len == 0 ? null : new DateTime(1, 1, 1).AddDays(Days3(Take(3)));
                        }
                    case 0x29: case 0x2A: case 0x2B: // TIMEN DATETIME2N DATETIMEOFFSETN
                        {
                            int scale = Byte();
                            int len = Byte();
                            if (len == 0) return null;
                            var b = Take(len);
                            int tlen = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                            long t = 0;
                            for (int i = tlen - 1; i >= 0; i--) t = (t << 8) | b[i];
                            var time = new TimeSpan((long)(t * Math.Pow(10, 7 - scale)));
                            if (type == 0x29) return new DateTime(1900, 1, 1) + time;
                            return new DateTime(1, 1, 1).AddDays(Days3(b.Skip(tlen).Take(3).ToArray())) + time;
                        }
                    case 0xA7: case 0xAF: case 0xE7: case 0xEF: case 0xA5: case 0xAD: // (N)(VAR)CHAR, (VAR)BINARY
                        {
                            int max = UShort();
                            bool chars = type != 0xA5 && type != 0xAD;
                            byte[] coll = chars ? Take(5) : null;
                            byte[] bytes;
                            if (max == 0xFFFF) bytes = Plp();
                            else { int len = UShort(); bytes = len == 0xFFFF ? null : Take(len); }
                            if (bytes == null || !chars) return bytes;
                            return type == 0xE7 || type == 0xEF ? Ucs2.GetString(bytes) : CodePage(coll).GetString(bytes);
                        }
                    case 0x23: case 0x63: case 0x22: // TEXT NTEXT IMAGE
                        {
                            Int();
                            byte[] coll = type == 0x22 ? null : Take(5);
                            int len = Int();
                            if (len == -1) return null;
                            var bytes = Take(len);
                            return type == 0x22 ? bytes : type == 0x63 ? Ucs2.GetString(bytes) : CodePage(coll).GetString(bytes);
                        }
                    default:
                        // XML, sql_variant, user-defined and table-valued parameters, among
                        // others, end here with an error, though SQL Server accepts them.
                        throw new SqlError(8016, "Unsupported parameter type 0x" + type.ToString("X2"));
                }
            }

            static int Days3(byte[] b) => b[0] | (b[1] << 8) | (b[2] << 16);

            // VARCHAR values come in the code page of the collation sent at login (1252).
            static Encoding CodePage(byte[] collation)
            {
                // The collation argument is ignored, so a value sent with a collation of another
                // code page is still decoded as 1252.
                Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
                return Encoding.GetEncoding(1252);
            }

            byte[] Plp()
            {
                ulong total = BitConverter.ToUInt64(d, p); p += 8;
                if (total == ulong.MaxValue) return null;
                var m = new MemoryStream();
                for (int len = Int(); len > 0; len = Int()) m.Write(Take(len));
                return m.ToArray();
            }

            static object Fixed(byte type, byte[] b)
            {
                switch (type)
                {
                    case 0x26: return b.Length == 1 ? b[0] : b.Length == 2 ? BitConverter.ToInt16(b) : b.Length == 4 ? BitConverter.ToInt32(b) : (object)BitConverter.ToInt64(b);
                    case 0x68: return b[0] != 0;
                    case 0x6D: return b.Length == 4 ? BitConverter.ToSingle(b) : BitConverter.ToDouble(b);
                    case 0x6E:
                        long m = b.Length == 4 ? BitConverter.ToInt32(b) : ((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4);
                        return m / 10000m;
                    case 0x6F:
                        if (b.Length == 4) return new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b)).AddMinutes(BitConverter.ToUInt16(b, 2));
                        var day = new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b));
                        return day.AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0));
                    default: return new Guid(b);
                }
            }
        }
    }
}
