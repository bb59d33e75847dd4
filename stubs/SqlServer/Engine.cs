// SQL Server stand-in (stubs/SqlServer): runs T-SQL batches and stored procedures on one SQLite
// database (Microsoft.Data.Sqlite). Procedures from CREATE PROCEDURE are kept in the table
// __procedures; SCOPE_IDENTITY() is the key of the batch's last INSERT. Foreign keys are
// enforced; a statement that breaks one fails with SQL Server's error 547.
using System.Globalization;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn
{
    public enum Kind { Int, BigInt, Bit, DateTime, Money, Float, Text, Binary }

    public sealed class Column { public string Name; public Kind Kind; public bool Max; }

    public sealed class Result
    {
        public List<Column> Columns;
        public List<object[]> Rows = new List<object[]>();
        public long Count;
        public bool HasCount;
        public ushort CurCmd;
    }

    public sealed class SqlError : Exception
    {
        public readonly int Number;
        public readonly byte Class;
        public SqlError(int number, string message, byte cls = 16) : base(message) { Number = number; Class = cls; }
    }

    public sealed class Engine
    {
        readonly SqliteConnection db;
        readonly Dictionary<string, Dictionary<string, Kind>> tables = new Dictionary<string, Dictionary<string, Kind>>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, Kind> columns = new Dictionary<string, Kind>(StringComparer.OrdinalIgnoreCase);

        Engine(string path)
        {
            db = new SqliteConnection("Data Source=" + path);
            db.Open();
            // A negative length gives an empty string here, while SQL Server's LEFT raises an
            // invalid length error; a length past the end gives the whole string in both.
            db.CreateFunction("tsql_left", (string s, long n) => s?.Substring(0, (int)Math.Min(Math.Max(n, 0), s.Length)));
            db.CreateFunction("getdate", () => Values.Iso(DateTime.Now), isDeterministic: false);
            Exec("PRAGMA journal_mode=WAL; PRAGMA synchronous=NORMAL; PRAGMA foreign_keys=ON;" +
                 "CREATE TABLE IF NOT EXISTS __procedures (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT)");
            LoadColumns();
        }

        /// <summary>Opens the database file; a missing or empty one is created from the schema
        /// script (its GO-separated batches, all or nothing).</summary>
        public static Engine Open(string path, string schemaPath)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(path)));
            var engine = new Engine(path);
            if (engine.tables.Count > 0) return engine;
            if (schemaPath == null) throw new ArgumentException("The database " + path + " has no tables: give --schema.");
            var batches = System.Text.RegularExpressions.Regex.Split(File.ReadAllText(schemaPath), @"^\s*GO\s*$",
                System.Text.RegularExpressions.RegexOptions.Multiline | System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            engine.Exec("BEGIN");
            try
            {
                foreach (var batch in batches) engine.ExecuteBatch(batch, new Dictionary<string, object>());
                engine.Exec("COMMIT");
            }
            catch (Exception)
            {
                engine.Exec("ROLLBACK");
                engine.LoadColumns();
                throw;
            }
            Console.WriteLine("Created {0} from {1}", path, schemaPath);
            return engine;
        }

        public static string Key(string name) => name.TrimStart('@').ToLowerInvariant();

        public List<Result> ExecuteBatch(string sql, Dictionary<string, object> prms)
        {
            lock (this) return Run(sql, prms);
        }

        public List<Result> ExecuteProcedure(string name, Dictionary<string, object> prms)
        {
            lock (this) return Call(name, prms);
        }

        List<Result> Run(string sql, Dictionary<string, object> prms)
        {
            var results = new List<Result>();
            var all = TSql.Lex(sql);
            var head = TSql.Sig(all);
            if (head.Count > 2 && head[0].Is("CREATE") && (head[1].Is("PROCEDURE") || head[1].Is("PROC")))
            {
                CreateProcedure(all);
                return results;
            }
            long? scopeIdentity = null;
            var statements = TSql.Split(all);
            for (int n = 0; n < statements.Count; n++)
            {
                var sig = TSql.Sig(statements[n]);
                var bare = new List<Tok>(sig);
                TSql.RemoveDbo(bare);
                if (sig.Count > 1 && sig[0].Is("CREATE") && sig[1].Is("TABLE"))
                {
                    Exec(TSql.CreateTable(statements[n]));
                    LoadColumns();
                }
                else if ((sig[0].Is("EXEC") || sig[0].Is("EXECUTE")) && bare.Count > 1)
                    results.AddRange(Call(bare[1].Name, new Dictionary<string, object>()));
                else if (n == 0 && bare.Count == 1 && bare[0].Type == T.Ident)
                    results.AddRange(Call(bare[0].Name, new Dictionary<string, object>()));
                else
                    results.Add(Statement(statements[n], prms, ref scopeIdentity));
            }
            return results;
        }

        Result Statement(List<Tok> statement, Dictionary<string, object> prms, ref long? scopeIdentity)
        {
            var kinds = new Dictionary<string, Kind>();
            var toks = TSql.Translate(statement, ColumnKind, kinds);
            string verb = toks[0].Text.ToUpperInvariant();
            using var cmd = db.CreateCommand();
            cmd.CommandText = TSql.Join(toks);
            foreach (var name in toks.Where(t => t.Type == T.Param).Select(t => t.Name).Distinct())
            {
                object v;
                if (name == "__scope_identity") v = scopeIdentity;
                else if (!prms.TryGetValue(name, out v)) throw new SqlError(137, "Must declare the scalar variable \"@" + name + "\".", 15);
                cmd.Parameters.AddWithValue("@" + name, Values.ToDb(v, kinds.TryGetValue(name, out var k) ? k : null) ?? DBNull.Value);
            }
            var res = new Result
            {
                HasCount = verb == "SELECT" || verb == "INSERT" || verb == "UPDATE" || verb == "DELETE",
                CurCmd = verb == "SELECT" ? (ushort)0xC1 : verb == "INSERT" ? (ushort)0xC3 : verb == "DELETE" ? (ushort)0xC4 : verb == "UPDATE" ? (ushort)0xC5 : (ushort)0,
            };
            try
            {
                using (var r = cmd.ExecuteReader())
                {
                    if (r.FieldCount > 0) ReadRows(r, res);
                    r.Close();
                    if (res.Columns == null) res.Count = Math.Max(r.RecordsAffected, 0);
                }
                // SCOPE_IDENTITY is taken from SQLite's last rowid after every INSERT, even into a
                // table with no identity column, where SQL Server would leave it unchanged.
                if (verb == "INSERT") scopeIdentity = (long)Scalar("SELECT last_insert_rowid()");
            }
            catch (SqliteException e) when (e.SqliteExtendedErrorCode == 787) { throw ForeignKeyError(cmd, verb, e); }
            catch (SqliteException e) { throw Map(e); }
            return res;
        }

        /// <summary>SQLite does not say which foreign key failed: the statement runs again with the
        /// keys deferred, foreign_key_check finds the broken one, and all is rolled back. The error
        /// names it as SQL Server does, by the constraint name in the table's CREATE TABLE.</summary>
        SqlError ForeignKeyError(SqliteCommand cmd, string verb, SqliteException e)
        {
            Exec("SAVEPOINT fk; PRAGMA defer_foreign_keys=ON");
            try
            {
                cmd.ExecuteNonQuery();
                using var check = db.CreateCommand();
                check.CommandText = "SELECT c.\"table\", k.\"from\", k.\"table\", k.\"to\", m.sql FROM pragma_foreign_key_check AS c " +
                    "JOIN pragma_foreign_key_list(c.\"table\") AS k ON k.id = c.fkid JOIN sqlite_master AS m ON m.name = c.\"table\" LIMIT 1";
                using var r = check.ExecuteReader();
                if (!r.Read()) return Map(e);
                var name = System.Text.RegularExpressions.Regex.Match(r.GetString(4), @"CONSTRAINT\s+(\w+)\s+FOREIGN\s+KEY\s*\(\s*" + r.GetString(1) + @"\s*\)",
                    System.Text.RegularExpressions.RegexOptions.IgnoreCase).Groups[1].Value;
                // The database named in the message is always PRIDALIN, whatever file the engine
                // has open, while SQL Server names the current database.
                return verb == "DELETE"
                    ? new SqlError(547, $"The DELETE statement conflicted with the REFERENCE constraint \"{name}\". The conflict occurred in database \"PRIDALIN\", table \"dbo.{r.GetString(0)}\", column '{r.GetString(1)}'.")
                    : new SqlError(547, $"The {verb} statement conflicted with the FOREIGN KEY constraint \"{name}\". The conflict occurred in database \"PRIDALIN\", table \"dbo.{r.GetString(2)}\", column '{r.GetString(3)}'.");
            }
            finally { Exec("ROLLBACK TO fk; RELEASE fk; PRAGMA defer_foreign_keys=OFF"); }
        }

        static void ReadRows(SqliteDataReader r, Result res)
        {
            int fc = r.FieldCount;
            var decl = new string[fc];
            for (int i = 0; i < fc; i++)
            {
                try { decl[i] = r.GetDataTypeName(i); } catch (Exception) { decl[i] = "BLOB"; }
            }
            var raw = new List<object[]>();
            while (r.Read())
            {
                var row = new object[fc];
                for (int i = 0; i < fc; i++) row[i] = r.IsDBNull(i) ? null : r.GetValue(i);
                raw.Add(row);
            }
            res.Columns = new List<Column>();
            for (int i = 0; i < fc; i++)
            {
                // Upper-case names are SQLite's storage classes of an expression's value, not declared types.
                var kind = new[] { "INTEGER", "REAL", "TEXT", "BLOB" }.Contains(decl[i]) ? Infer(raw, i) : Values.KindOf(decl[i]);
                if (kind == Kind.Int && raw.Any(x => x[i] is long l && (l > int.MaxValue || l < int.MinValue))) kind = Kind.BigInt;
                // An expression without an alias has no name, as in SQL Server.
                string name = System.Text.RegularExpressions.Regex.IsMatch(r.GetName(i), @"^[\p{L}_#@][\w#@$]*$") ? r.GetName(i) : "";
                res.Columns.Add(new Column { Name = name, Kind = kind, Max = raw.Any(x => x[i] is string s && s.Length > 4000) });
            }
            foreach (var row in raw)
            {
                for (int i = 0; i < fc; i++) row[i] = Values.FromDb(row[i], res.Columns[i].Kind);
                res.Rows.Add(row);
            }
            res.Count = raw.Count;
        }

        static Kind Infer(List<object[]> rows, int i)
        {
            Kind? kind = null;
            foreach (var row in rows)
            {
                if (row[i] is string) return Kind.Text;
                if (row[i] is byte[]) return Kind.Binary;
                if (row[i] is double) kind = Kind.Float;
                else if (row[i] is long) kind ??= Kind.Int;
            }
            return kind ?? Kind.Int;
        }

        static SqlError Map(SqliteException e)
        {
            string m = e.Message;
            // Only the error number follows SQL Server; the message stays SQLite's own text, and
            // any error not matched here gets 50000.
            int number = m.Contains("UNIQUE constraint") ? 2627 : m.Contains("NOT NULL constraint") ? 515 : m.Contains("FOREIGN KEY constraint") ? 547
                : m.Contains("no such table") ? 208 : m.Contains("no such column") ? 207
                : m.Contains("syntax error") ? 102 : 50000;
            return new SqlError(number, m);
        }

        void CreateProcedure(List<Tok> all)
        {
            var sig = TSql.Sig(all);
            TSql.RemoveDbo(sig);
            string name = sig[2].Name;
            int asAt = sig.FindIndex(3, t => t.Is("AS"));
            var prms = new List<string>();
            for (int i = 3; i < asAt; i++)
                if (sig[i].Type == T.Param) prms.Add(sig[i].Name + " " + sig[i + 1].Name);
            var body = all.SkipWhile(t => !ReferenceEquals(t, sig[asAt])).Skip(1).ToList();
            var bodySig = TSql.Sig(body);
            if (bodySig.Count > 1 && bodySig[0].Is("BEGIN") && bodySig[^1].Is("END"))
            {
                body.Remove(bodySig[0]);
                body.Remove(bodySig[^1]);
            }
            using var cmd = db.CreateCommand();
            // INSERT OR REPLACE lets a second CREATE PROCEDURE of the same name silently replace
            // the first, where SQL Server refuses because an object of that name already exists.
            cmd.CommandText = "INSERT OR REPLACE INTO __procedures (name, params, body) VALUES ($n, $p, $b)";
            cmd.Parameters.AddWithValue("$n", name);
            cmd.Parameters.AddWithValue("$p", string.Join(",", prms));
            cmd.Parameters.AddWithValue("$b", TSql.Join(body));
            cmd.ExecuteNonQuery();
        }

        List<Result> Call(string name, Dictionary<string, object> prms)
        {
            name = name.Split('.').Last().Trim('[', ']');
            using var cmd = db.CreateCommand();
            cmd.CommandText = "SELECT params, body FROM __procedures WHERE name = $n";
            cmd.Parameters.AddWithValue("$n", name);
            string declared, body;
            using (var r = cmd.ExecuteReader())
            {
                if (!r.Read()) throw new SqlError(2812, "Could not find stored procedure '" + name + "'.");
                declared = r.GetString(0);
                body = r.GetString(1);
            }
            var args = new Dictionary<string, object>();
            foreach (var p in declared.Split(',', StringSplitOptions.RemoveEmptyEntries))
            {
                var parts = p.Split(' ');
                prms.TryGetValue(parts[0], out var v);
                args[parts[0]] = Values.ToDb(v, Values.KindOf(parts[1]));
            }
            foreach (var key in prms.Keys.Where(k => !args.ContainsKey(k)))
                throw new SqlError(8145, "@" + key + " is not a parameter for procedure " + name + ".");
            return Run(body, args);
        }

        Kind? ColumnKind(string table, string column)
        {
            if (table != null && tables.TryGetValue(table, out var cols) && cols.TryGetValue(column, out var k)) return k;
            return columns.TryGetValue(column, out k) ? k : null;
        }

        void LoadColumns()
        {
            tables.Clear();
            columns.Clear();
            var names = new List<string>();
            using (var cmd = db.CreateCommand())
            {
                cmd.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE '\\_\\_%' ESCAPE '\\' AND name NOT LIKE 'sqlite%'";
                using var r = cmd.ExecuteReader();
                while (r.Read()) names.Add(r.GetString(0));
            }
            foreach (var table in names)
            {
                var cols = tables[table] = new Dictionary<string, Kind>(StringComparer.OrdinalIgnoreCase);
                using var cmd = db.CreateCommand();
                cmd.CommandText = "SELECT name, type FROM pragma_table_info($t)";
                cmd.Parameters.AddWithValue("$t", table);
                using var r = cmd.ExecuteReader();
                while (r.Read())
                {
                    var kind = Values.KindOf(r.GetString(1));
                    cols[r.GetString(0)] = kind;
                    columns.TryAdd(r.GetString(0), kind);
                }
            }
        }

        void Exec(string sql)
        {
            using var cmd = db.CreateCommand();
            cmd.CommandText = sql;
            try { cmd.ExecuteNonQuery(); } catch (SqliteException e) { throw Map(e); }
        }

        object Scalar(string sql)
        {
            using var cmd = db.CreateCommand();
            cmd.CommandText = sql;
            return cmd.ExecuteScalar();
        }
    }

    /// <summary>Conversions between the client's values, SQLite's storage and the result types.</summary>
    public static class Values
    {
        static readonly CultureInfo US = new CultureInfo("en-US");
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        /// <summary>A datetime rounded as SQL Server keeps it (to 1/300 s), as stored text.</summary>
        public static string Iso(DateTime d) => Round(d).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);

        public static DateTime Round(DateTime d) =>
            d.Date.AddMilliseconds(Math.Round(Math.Round(d.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond) * 10 / 3.0));

        public static Kind KindOf(string decl)
        {
            string t = decl.ToLowerInvariant().Split('(')[0].Trim();
            switch (t)
            {
                case "int": case "integer": case "smallint": case "tinyint": return Kind.Int;
                case "bigint": return Kind.BigInt;
                case "bit": return Kind.Bit;
                // date and datetime2 are handled like datetime: values keep their time of day and
                // are rounded to 1/300 s, unlike SQL Server, where date drops the time and
                // datetime2 keeps 100 ns steps.
                case "datetime": case "smalldatetime": case "date": case "datetime2": return Kind.DateTime;
                // decimal and numeric are treated as money whatever their declared precision and
                // scale: they are stored as a double and returned rounded to 4 decimal places,
                // where SQL Server keeps the column's exact scale.
                case "money": case "smallmoney": case "decimal": case "numeric": return Kind.Money;
                case "float": case "real": return Kind.Float;
                case "varbinary": case "binary": case "image": return Kind.Binary;
                default: return Kind.Text;
            }
        }

        static bool TryDate(string s, out DateTime d) =>
            DateTime.TryParseExact(s.Trim(), new[] { "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd" }, Inv, DateTimeStyles.None, out d)
            || DateTime.TryParse(s, US, DateTimeStyles.AllowWhiteSpaces, out d);

        /// <summary>A client value as SQLite stores it in a column of the given kind.</summary>
        public static object ToDb(object v, Kind? kind)
        {
            switch (v)
            {
                case null: return null;
                case bool b: return b ? 1L : 0L;
                case DateTime d: return Iso(d);
                case decimal m: return (double)m;
                case float f: return (double)f;
                case double: return v;
                case byte or short or int or long: return Convert.ToInt64(v);
                case Guid g: return g.ToString();
                case string s:
                    switch (kind)
                    {
                        case Kind.Bit:
                            if (bool.TryParse(s.Trim(), out var b)) return b ? 1L : 0L;
                            goto case Kind.Int;
                        case Kind.Int: case Kind.BigInt:
                            return long.TryParse(s.Trim(), NumberStyles.Integer, Inv, out var l) ? l : s;
                        case Kind.DateTime:
                            return TryDate(s, out var d) ? Iso(d) : s;
                        case Kind.Money: case Kind.Float:
                            return decimal.TryParse(s, NumberStyles.Currency, US, out var m) ? (double)m : s;
                        default: return s;
                    }
                default: return v;
            }
        }

        /// <summary>A stored value as the result column's kind; what can't convert is a SQL error.</summary>
        public static object FromDb(object v, Kind kind)
        {
            if (v == null) return null;
            try
            {
                switch (kind)
                {
                    case Kind.Int: case Kind.BigInt: return v is string s ? long.Parse(s.Trim(), Inv) : Convert.ToInt64(v, Inv);
                    case Kind.Bit:
                        if (v is string b) return bool.TryParse(b.Trim(), out var flag) ? flag : long.Parse(b.Trim(), Inv) != 0;
                        return Convert.ToDouble(v, Inv) != 0;
                    case Kind.DateTime:
                        if (v is string d && TryDate(d, out var date)) return date;
                        throw new FormatException();
                    case Kind.Money: return decimal.Round(v is string m ? decimal.Parse(m, NumberStyles.Currency, US) : Convert.ToDecimal(v, Inv), 4);
                    case Kind.Float: return Convert.ToDouble(v, Inv);
                    case Kind.Binary: return v as byte[] ?? System.Text.Encoding.UTF8.GetBytes(Convert.ToString(v, Inv));
                    default: return v is byte[] bytes ? System.Text.Encoding.UTF8.GetString(bytes) : Convert.ToString(v, Inv);
                }
            }
            catch (Exception e) when (e is FormatException || e is OverflowException || e is InvalidCastException)
            {
                throw new SqlError(245, "Conversion failed when converting the value '" + v + "' to data type " + kind.ToString().ToLowerInvariant() + ".");
            }
        }
    }
}
