// SQL Server stand-in (stubs/SqlServer): turns the T-SQL the project uses into SQLite SQL.
// Handled: [brackets] and dbo., TOP n, LEFT(), + between strings, SCOPE_IDENTITY(),
// OUTPUT inserted.X, case-insensitive @parameters, 'True'/'False' and date strings
// compared with bit and datetime columns, and the CREATE TABLE forms of the schema script
// (with their foreign keys).
using System.Globalization;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// Rewrites T-SQL into SQLite text token by token instead of parsing it, so any construct
    /// outside the forms listed above reaches SQLite mostly as written and runs under SQLite's
    /// rules, not SQL Server's.
    /// </summary>
    public enum T { Ws, Comment, Str, Ident, Param, Num, Op }

    public sealed class Tok
    {
        public T Type;
        public string Text;
        public Tok(T type, string text) { Type = type; Text = text; }
        /// <summary>Identifier without brackets or quotes; parameter name without @, lower case.</summary>
        public string Name => Type == T.Ident && (Text[0] == '[' || Text[0] == '"') ? Text.Substring(1, Text.Length - 2)
            : Type == T.Param ? Text.Substring(1).ToLowerInvariant() : Text;
        public bool Is(string word) => (Type == T.Ident || Type == T.Op) && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase);
        public override string ToString() => Text;
    }

    public static class TSql
    {
        public static List<Tok> Lex(string s)
        {
            var list = new List<Tok>();
            int i = 0, n = s.Length;
            while (i < n)
            {
                char c = s[i];
                int start = i;
                T type;
                if (char.IsWhiteSpace(c)) { while (i < n && char.IsWhiteSpace(s[i])) i++; type = T.Ws; }
                else if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; type = T.Comment; }
                else if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2, StringComparison.Ordinal); i = e < 0 ? n : e + 2; type = T.Comment; }
                else if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\''))
                {
                    if (c != '\'') { i++; start++; }
                    i++;
                    while (i < n && !(s[i] == '\'' && (i + 1 >= n || s[i + 1] != '\''))) i += s[i] == '\'' ? 2 : 1;
                    i++;
                    type = T.Str;
                }
                else if (c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : '"';
                    i++;
                    while (i < n && s[i] != close) i++;
                    i++;
                    type = T.Ident;
                }
                else if (c == '@' || char.IsLetter(c) || c == '_' || c == '#')
                {
                    i++;
                    while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$' || s[i] == '@')) i++;
                    type = c == '@' ? T.Param : T.Ident;
                }
                else if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
                {
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    type = T.Num;
                }
                else
                {
                    i += i + 1 < n && new[] { "<=", ">=", "<>", "!=", "||" }.Contains(s.Substring(i, 2)) ? 2 : 1;
                    type = T.Op;
                }
                list.Add(new Tok(type, s.Substring(start, Math.Min(i, n) - start)));
            }
            return list;
        }

        /// <summary>Statements of a batch, split at top-level semicolons; empty ones dropped.</summary>
        public static List<List<Tok>> Split(List<Tok> toks)
        {
            var result = new List<List<Tok>>();
            var cur = new List<Tok>();
            int depth = 0;
            foreach (var t in toks)
            {
                if (t.Is("(")) depth++;
                if (t.Is(")")) depth--;
                if (t.Is(";") && depth == 0) { Flush(); continue; }
                cur.Add(t);
            }
            Flush();
            return result;

            void Flush()
            {
                if (cur.Any(x => x.Type != T.Ws && x.Type != T.Comment)) result.Add(cur);
                cur = new List<Tok>();
            }
        }

        public static List<Tok> Sig(List<Tok> toks) => toks.Where(t => t.Type != T.Ws && t.Type != T.Comment).ToList();

        public static string Join(IEnumerable<Tok> toks) => string.Concat(toks.Select(t => t.Text));

        static int Match(List<Tok> s, int open)
        {
            for (int i = open, depth = 0; i < s.Count; i++)
            {
                if (s[i].Is("(")) depth++;
                else if (s[i].Is(")") && --depth == 0) return i;
            }
            return s.Count - 1;
        }

        static bool IsStringType(Tok t) => t.Type == T.Ident && new[] { "varchar", "nvarchar", "char", "nchar", "text", "ntext" }.Contains(t.Name.ToLowerInvariant());

        /// <summary>Rewrites a DML statement (significant tokens only) into SQLite.</summary>
        public static List<Tok> Translate(List<Tok> toks, Func<string, string, Kind?> columnKind, Dictionary<string, Kind> paramKinds)
        {
            var s = Sig(toks);
            RemoveDbo(s);

            // OUTPUT inserted.X, ... before VALUES/SELECT becomes RETURNING X, ... at the end.
            int output = s.FindIndex(t => t.Is("OUTPUT"));
            if (output >= 0 && s[0].Is("INSERT"))
            {
                int end = s.FindIndex(output, t => t.Is("VALUES") || t.Is("SELECT"));
                var cols = s.GetRange(output + 1, end - output - 1).Where(t => t.Type == T.Ident && !t.Is("inserted")).Select(t => t.Text);
                string returning = " RETURNING " + string.Join(", ", cols);
                s.RemoveRange(output, end - output);
                s.Add(new Tok(T.Ident, returning));
            }

            // SELECT [DISTINCT] TOP n ... becomes SELECT ... LIMIT n at the end of that SELECT.
            for (int i = 0; i < s.Count; i++)
            {
                if (!s[i].Is("TOP") || i == 0 || !(s[i - 1].Is("SELECT") || s[i - 1].Is("DISTINCT"))) continue;
                int len = s[i + 1].Is("(") ? 3 : 1;
                string count = s[i + (len == 3 ? 2 : 1)].Text;
                s.RemoveRange(i, len + 1);
                int depth = 0, j = i;
                for (; j < s.Count; j++)
                {
                    if (s[j].Is("(")) depth++;
                    else if (s[j].Is(")") && --depth < 0) break;
                }
                s.Insert(j, new Tok(T.Ident, " LIMIT " + count));
            }

            for (int i = 0; i < s.Count; i++)
            {
                bool call = i + 1 < s.Count && s[i + 1].Is("(") && s[i].Type == T.Ident;
                if (call && s[i].Is("LEFT")) s[i].Text = "tsql_left";
                else if (call && s[i].Is("SCOPE_IDENTITY")) { s.RemoveRange(i + 1, 2); s[i] = new Tok(T.Param, "@__scope_identity"); }
            }

            // + next to a string literal or a CAST to a string type concatenates.
            var stringCasts = new HashSet<int>();
            for (int i = 0; i + 1 < s.Count; i++)
            {
                if (!s[i].Is("CAST") || !s[i + 1].Is("(")) continue;
                int close = Match(s, i + 1);
                int asAt = s.FindLastIndex(close, close - i, t => t.Is("AS"));
                if (asAt > 0 && IsStringType(s[asAt + 1])) { stringCasts.Add(i); stringCasts.Add(close); }
            }
            for (int i = 1; i + 1 < s.Count; i++)
            {
                // Only a + beside a string literal or a string CAST becomes ||; a + between two
                // string columns or parameters stays +, which SQLite evaluates as numeric
                // addition, while SQL Server concatenates by the operands' types.
                if (s[i].Is("+") && (s[i - 1].Type == T.Str || s[i + 1].Type == T.Str || stringCasts.Contains(i - 1) || stringCasts.Contains(i + 1)))
                    s[i] = new Tok(T.Op, "||");
            }

            foreach (var t in s.Where(t => t.Type == T.Param)) t.Text = "@" + t.Name;
            Coerce(s, columnKind, paramKinds);

            // Keep tokens apart: the whitespace between them was dropped.
            var spaced = new List<Tok>();
            foreach (var t in s) { spaced.Add(t); spaced.Add(new Tok(T.Ws, " ")); }
            return spaced;
        }

        public static void RemoveDbo(List<Tok> s)
        {
            for (int i = s.Count - 3; i >= 0; i--)
                if (s[i].Type == T.Ident && s[i].Name.Equals("dbo", StringComparison.OrdinalIgnoreCase) && s[i + 1].Is(".") && s[i + 2].Type == T.Ident)
                    s.RemoveRange(i, 2);
        }

        /// <summary>Finds the column each parameter or literal is compared with or inserted into:
        /// parameters get that column's kind, 'True'/'False' and date literals are rewritten.</summary>
        static void Coerce(List<Tok> s, Func<string, string, Kind?> columnKind, Dictionary<string, Kind> paramKinds)
        {
            Kind? ColumnEndingAt(int j) => j >= 0 && s[j].Type == T.Ident
                ? columnKind(j >= 2 && s[j - 1].Is(".") ? s[j - 2].Name : null, s[j].Name) : null;
            Kind? ColumnStartingAt(int j) => j < s.Count && s[j].Type == T.Ident
                ? (j + 2 < s.Count && s[j + 1].Is(".") ? columnKind(s[j].Name, s[j + 2].Name) : columnKind(null, s[j].Name)) : null;

            string[] ops = { "=", "<>", "!=", "<", ">", "<=", ">=", "LIKE" };
            for (int i = 1; i + 1 < s.Count; i++)
            {
                if (ops.Any(o => s[i].Is(o)))
                {
                    Apply(i + 1, ColumnEndingAt(i - 1));
                    Apply(i - 1, ColumnStartingAt(i + 1));
                }
                else if (s[i].Is("BETWEEN") && i + 3 < s.Count)
                {
                    var k = ColumnEndingAt(i - 1);
                    Apply(i + 1, k); Apply(i + 3, k);
                }
            }

            if (s.Count > 3 && s[0].Is("INSERT"))
            {
                int open = s.FindIndex(t => t.Is("("));
                int values = s.FindIndex(t => t.Is("VALUES"));
                if (open > 0 && values > open)
                {
                    string table = s[open - 1].Name;
                    var cols = s.GetRange(open + 1, Match(s, open) - open - 1).Where(t => t.Type == T.Ident).ToList();
                    int vOpen = values + 1, vClose = Match(s, vOpen), col = 0;
                    for (int i = vOpen + 1; i < vClose && col < cols.Count; i++)
                    {
                        if (s[i].Is(",")) { col++; continue; }
                        Apply(i, columnKind(table, cols[col].Name));
                    }
                }
            }

            void Apply(int at, Kind? kind)
            {
                if (kind == null || at < 0 || at >= s.Count) return;
                var t = s[at];
                if (t.Type == T.Param) { if (!paramKinds.ContainsKey(t.Name)) paramKinds[t.Name] = kind.Value; }
                else if (t.Type == T.Str)
                {
                    string text = t.Text.Substring(1, t.Text.Length - 2).Replace("''", "'");
                    var v = Values.ToDb(text, kind);
                    if (v is long l) t.Text = l.ToString(CultureInfo.InvariantCulture);
                    else if (v is string str && str != text) t.Text = "'" + str.Replace("'", "''") + "'";
                }
            }
        }

        /// <summary>CREATE TABLE in the schema's T-SQL form: int IDENTITY(1,1) ... PRIMARY KEY becomes
        /// an AUTOINCREMENT rowid key; string columns compare case-insensitively; CONSTRAINT name
        /// FOREIGN KEY (column) REFERENCES table (key) keeps its names as written.</summary>
        public static string CreateTable(List<Tok> toks)
        {
            var s = Sig(toks);
            RemoveDbo(s);
            var sb = new StringBuilder();
            bool identity = false;
            int depth = 0;
            for (int i = 0; i < s.Count; i++)
            {
                var t = s[i];
                if (t.Is("(")) depth++;
                if (t.Is(")")) depth--;
                if (depth == 1 && t.Is(",")) identity = false;
                if (t.Is("CLUSTERED") || t.Is("NONCLUSTERED")) continue;
                if (t.Is("IDENTITY"))
                {
                    identity = true;
                    // The seed and increment inside IDENTITY(...) are skipped, so the declared
                    // start and step have no effect and numbering follows SQLite AUTOINCREMENT.
                    if (i + 1 < s.Count && s[i + 1].Is("(")) i = Match(s, i + 1);
                    continue;
                }
                if (depth == 1 && t.Type == T.Ident && i + 1 < s.Count && s[i + 1].Type == T.Ident && s[i + 1].Is("int")
                    && i + 2 < s.Count && s[i + 2].Is("IDENTITY"))
                {
                    sb.Append(t.Text).Append(" integer ");
                    i++;
                    continue;
                }
                bool named = i == 0 || new[] { ",", "(", "CONSTRAINT", "REFERENCES" }.Any(w => s[i - 1].Is(w));
                sb.Append(t.Type == T.Ident && depth == 1 && !named ? t.Text.ToLowerInvariant() : t.Text).Append(' ');
                if (identity && t.Is("KEY")) sb.Append("AUTOINCREMENT ");
                if (depth == 1 && IsStringType(t) && i > 0 && !s[i - 1].Is(",") && !s[i - 1].Is("("))
                {
                    if (i + 1 < s.Count && s[i + 1].Is("("))
                    {
                        int close = Match(s, i + 1);
                        sb.Append(Join(s.GetRange(i + 1, close - i))).Append(' ');
                        i = close;
                    }
                    // NOCASE folds only ASCII letters, so non-ASCII letters still compare by case,
                    // unlike the case-insensitive SQL Server collation.
                    sb.Append("COLLATE NOCASE ");
                }
            }
            return sb.ToString();
        }
    }
}
