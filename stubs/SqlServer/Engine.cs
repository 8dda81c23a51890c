// Stand-in for Microsoft SQL Server used for running and testing this suite (TDS over SQLite).
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn
{
    enum K { Ws, Word, Quoted, Str, Num, Sym }

    readonly record struct Tok(K Kind, string Text)
    {
        public string Up => Kind == K.Word ? Text.ToUpperInvariant() : Text;
        /// <summary>An identifier without its [ ] or " " quotes.</summary>
        public string Name => Kind == K.Quoted ? Text.Substring(1, Text.Length - 2).Replace(Text[0] == '[' ? "]]" : "\"\"", Text[0] == '[' ? "]" : "\"") : Text;
        /// <summary>The value of a string literal.</summary>
        public string Value => Text.Substring(Text.IndexOf('\'') + 1, Text.Length - Text.IndexOf('\'') - 2).Replace("''", "'");
    }

    /// <summary>
    /// A connection's database work: T-SQL is split into statements, mapped to SQLite and run on the current
    /// database's file; other databases named in three-part names are attached. Text columns compare like
    /// SQL Server's default collation (case-insensitive, trailing spaces ignored) and char(n) values come back padded.
    /// </summary>
    class Engine : IDisposable
    {
        static readonly HashSet<string> StatementWords = new HashSet<string> { "SELECT", "INSERT", "UPDATE", "DELETE", "ALTER", "CREATE", "DROP", "BACKUP", "EXEC", "EXECUTE", "USE", "TRUNCATE", "SET" };
        static readonly HashSet<string> Hints = new HashSet<string> { "NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "TABLOCK", "TABLOCKX", "PAGLOCK", "READPAST", "XLOCK", "NOWAIT" };
        static readonly HashSet<string> Clauses = new HashSet<string> { "SELECT", "FROM", "WHERE", "SET", "ON", "GROUP", "ORDER", "HAVING", "VALUES", "JOIN", "INTO", "UPDATE", "UNION" };
        /// <summary>
        /// LEN maps to SQLite length, which counts trailing spaces where SQL Server's LEN drops
        /// them: LEN('ab  ') gives 4 here and 2 there.
        /// </summary>
        static readonly Dictionary<string, string> Functions = new Dictionary<string, string> { ["ISNULL"] = "ifnull", ["LEN"] = "length", ["SUBSTRING"] = "substr" };
        /// <summary>
        /// sysobjects lists only user tables and views (xtype U or V, uid 1, SQLite's catalog rowid
        /// as id), where SQL Server's also lists procedures, constraints and system objects;
        /// syscolumns.type is the declared type name, not a tinyint code.
        /// </summary>
        const string SystemViews =
            "CREATE TEMP VIEW IF NOT EXISTS sysobjects AS SELECT name COLLATE SQLCI AS name, rowid AS id, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS xtype, " +
            "CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type, 1 AS uid FROM main.sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite!_%' ESCAPE '!';" +
            "CREATE TEMP VIEW IF NOT EXISTS syscolumns AS SELECT o.id AS id, c.name COLLATE SQLCI AS name, c.cid + 1 AS colid, c.type AS type FROM sysobjects o JOIN pragma_table_info(o.name, 'main') c;" +
            "CREATE TEMP TABLE IF NOT EXISTS sysdatabases(name TEXT COLLATE SQLCI, dbid INT, filename TEXT);";

        SqliteConnection conn;
        readonly HashSet<string> attached = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
        public string Db;
        string loginDb;

        /// <summary>Makes the named database current; false when there is none.</summary>
        public bool Open(string name)
        {
            string found = Catalog.Find(name);
            if (found == null) return false;
            conn?.Dispose();
            attached.Clear();
            conn = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = Catalog.FileOf(found), Pooling = false }.ToString());
            conn.Open();
            // Ordinal case folding, not the culture order of SQL Server's default collation: 'é'
            // sorts after 'z' here but between 'e' and 'f' there.
            conn.CreateCollation("SQLCI", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
            Run(SystemViews, null);
            Db = found;
            loginDb ??= found;
            return true;
        }

        public void Dispose() => conn?.Dispose();

        /// <summary>A pooled connection is reused: back to the login's database.</summary>
        public void Reset(Tokens w)
        {
            if (!string.Equals(Db, loginDb, StringComparison.OrdinalIgnoreCase))
            {
                string before = Db;
                Open(loginDb);
                w.EnvChange(1, Db, before);
            }
            w.EnvChange(18, new byte[0], new byte[0]);
        }

        /// <summary>Runs a batch; inside an RPC the DONE tokens are DONEINPROC and no closing DONE is written.</summary>
        public bool Batch(string text, Dictionary<string, object> parameters, Tokens w, bool inProc)
        {
            bool ok = true;
            foreach (var statement in Split(Tokenize(text)))
            {
                try { Execute(statement, parameters, w, inProc ? (byte)0xFF : (byte)0xFD); }
                catch (Exception e)
                {
                    foreach (var (number, message) in Describe(e)) w.Message(true, number, 16, message);
                    if (inProc) w.Done(0xFF, 2, 0, 0);
                    ok = false;
                    // Any error ends the batch and goes out at severity 16; SQL Server ends only
                    // the statement for errors such as 2627 (severity 14) and 515, and runs the
                    // rest.
                    break;
                }
            }
            if (!inProc) w.Done(0xFD, ok ? 0 : 2, 0, 0);
            return ok;
        }

        static IEnumerable<(int, string)> Describe(Exception e)
        {
            if (e is SqlError s) return s.Errors;
            if (e is FormatException || e is OverflowException) return new[] { (245, "Conversion failed: " + e.Message) };
            if (!(e is SqliteException)) return new[] { (50000, e.Message) };
            string m = ((SqliteException)e).Message;
            var inner = Regex.Match(m, "^SQLite Error \\d+: '(.*)'\\.$", RegexOptions.Singleline);
            if (inner.Success) m = inner.Groups[1].Value;
            // Every UNIQUE failure, primary keys included, reads as a UNIQUE KEY violation naming
            // SQLite's table.column; SQL Server names the constraint, says PRIMARY KEY for one and
            // shows the duplicate value.
            var patterns = new (string, int, string)[] {
                ("^no such table: (?:\\w+\\.)?(.*)$", 208, "Invalid object name '{0}'."),
                ("^no such column: (.*)$", 207, "Invalid column name '{0}'."),
                ("^table \"?(.*?)\"? already exists$", 2714, "There is already an object named '{0}' in the database."),
                ("^duplicate column name: (.*)$", 2705, "Column names in each table must be unique. Column name '{0}' is specified more than once."),
                ("^near \"(.*)\": syntax error$", 102, "Incorrect syntax near '{0}'."),
                ("^UNIQUE constraint failed: (.*)$", 2627, "Violation of UNIQUE KEY constraint. Cannot insert duplicate key in object '{0}'."),
                ("^NOT NULL constraint failed: (.*)$", 515, "Cannot insert the value NULL into column '{0}'; column does not allow nulls.") };
            foreach (var (pattern, number, text) in patterns)
            {
                var match = Regex.Match(m, pattern);
                if (match.Success) return new[] { (number, string.Format(text, match.Groups[1].Value)) };
            }
            return new[] { (50000, m) };
        }

        void Execute(List<Tok> st, Dictionary<string, object> parameters, Tokens w, byte done)
        {
            var sig = st.Where(t => t.Kind != K.Ws).ToList();
            string first = sig[0].Up, second = sig.Count > 1 ? sig[1].Up : "";
            // The option is not applied: after SET NOCOUNT ON the DONE tokens still carry row
            // counts, which SQL Server would leave out.
            if (first == "SET")
                w.Done(done, 1, 0, 0);
            else if (first == "USE")
            {
                string before = Db;
                if (sig.Count < 2 || !Open(sig[1].Name))
                    throw new SqlError(911, "Database '" + (sig.Count > 1 ? sig[1].Name : "") + "' does not exist. Make sure that the name is entered correctly.");
                w.EnvChange(1, Db, before);
                w.Message(false, 5701, 0, "Changed database context to '" + Db + "'.");
                w.Done(done, 1, 0, 0);
            }
            else if (first == "EXEC" || first == "EXECUTE")
                throw new SqlError(2812, "Could not find stored procedure '" + string.Concat(st.Skip(st.IndexOf(sig[1])).TakeWhile(t => t.Kind != K.Ws).Select(t => t.Name)) + "'.");
            else if (first == "BACKUP")
                Backup(sig, w, done);
            else if (first == "CREATE" && second == "DATABASE" && sig.Count > 2)
            {
                Catalog.Create(sig[2].Name);
                w.Done(done, 1, 0, 0);
            }
            else if (first == "CREATE" && second == "TABLE")
            {
                int open = st.FindIndex(t => t.Text == "("), close = Close(st, open);
                if (open < 0 || close >= st.Count) throw new SqlError(102, "Incorrect syntax near 'TABLE'.");
                var columns = SplitCommas(st.GetRange(open + 1, close - open - 1)).Select(ColumnDefinition);
                var table = st.Take(open + 1).ToList();
                table.AddRange(JoinCommas(columns));
                table.AddRange(st.Skip(close));
                Run(Translate(table, parameters), parameters, w, done, "CREATE");
            }
            else if (first == "ALTER" && second == "TABLE" && st.FindIndex(t => t.Up == "ADD") is int add && add > 0)
            {
                foreach (var column in SplitCommas(st.Skip(add + 1).ToList()))
                {
                    var one = st.Take(add).ToList();
                    one.AddRange(new[] { new Tok(K.Word, "ADD"), new Tok(K.Ws, " "), new Tok(K.Word, "COLUMN"), new Tok(K.Ws, " ") });
                    one.AddRange(ColumnDefinition(column.SkipWhile(t => t.Kind == K.Ws || t.Up == "COLUMN").ToList()));
                    Run(Translate(one, parameters), parameters, w, done, "ALTER");
                }
            }
            else
                Run(Translate(st, parameters), parameters, w, done, first);
        }

        /// <summary>Runs one SQLite statement and writes its rows (if any) and its DONE token.</summary>
        void Run(string sql, Dictionary<string, object> parameters, Tokens w, byte done, string verb)
        {
            // dbid is the position in the catalog's list from 1 and filename is the SQLite file;
            // SQL Server gives each database a fixed id, with 1 to 4 for master, tempdb, model and
            // msdb.
            if (sql.Contains("sysdatabases", StringComparison.OrdinalIgnoreCase))
            {
                Run("DELETE FROM temp.sysdatabases", null);
                var names = Catalog.Names();
                for (int i = 0; i < names.Count; i++)
                    Run("INSERT INTO temp.sysdatabases VALUES (@n, @i, @f)", new Dictionary<string, object> { ["@n"] = names[i], ["@i"] = i + 1, ["@f"] = Catalog.FileOf(names[i]) });
            }
            using var command = Command(sql, parameters);
            using var reader = command.ExecuteReader();
            if (reader.FieldCount == 0)
            {
                int code = verb == "INSERT" ? 0xC3 : verb == "DELETE" ? 0xC4 : verb == "UPDATE" ? 0xC5 : 0;
                w.Done(done, code == 0 ? 1 : 0x11, code, code == 0 ? 0 : reader.RecordsAffected);
                return;
            }
            var columns = new List<Column>();
            var declared = new List<string>();
            DataTable schema = null;
            try { schema = reader.GetSchemaTable(); } catch (Exception) { }
            for (int i = 0; i < reader.FieldCount; i++)
            {
                columns.Add(new Column { Name = reader.GetName(i) });
                declared.Add(schema == null || schema.Rows[i]["BaseTableName"] is DBNull ? null : DeclaredType(
                    schema.Rows[i]["BaseCatalogName"] as string ?? "main", (string)schema.Rows[i]["BaseTableName"], schema.Rows[i]["BaseColumnName"] as string));
            }
            var rows = new List<object[]>();
            while (reader.Read())
            {
                var row = new object[reader.FieldCount];
                reader.GetValues(row);
                rows.Add(row);
            }
            for (int i = 0; i < columns.Count; i++) Type(columns[i], declared[i], rows.Select(r => r[i]).Where(v => !(v is DBNull)).ToList());
            var result = new Tokens();
            result.Result(columns, rows);
            w.W.Write(result.ToArray());
            w.Done(done, 0x11, 0xC1, rows.Count);
        }

        void Run(string sql, Dictionary<string, object> parameters)
        {
            using var command = Command(sql, parameters);
            command.ExecuteNonQuery();
        }

        SqliteCommand Command(string sql, Dictionary<string, object> parameters)
        {
            var command = conn.CreateCommand();
            command.CommandText = sql;
            if (parameters != null)
                foreach (var p in parameters)
                    if (Regex.IsMatch(sql, Regex.Escape(p.Key) + "\\b"))
                        command.Parameters.AddWithValue(p.Key, p.Value ?? DBNull.Value);
            return command;
        }

        string DeclaredType(string schema, string table, string column)
        {
            if (column == null) return null;
            using var command = Command("SELECT type FROM pragma_table_info(@t, @s) WHERE name = @c",
                new Dictionary<string, object> { ["@t"] = table, ["@s"] = schema, ["@c"] = column });
            return command.ExecuteScalar() as string;
        }

        /// <summary>Picks the TDS type of a result column from its declared type, else from its values.</summary>
        static void Type(Column c, string declared, List<object> values)
        {
            var m = Regex.Match(declared ?? "", "^\\s*([a-z ]*?)\\s*(?:\\(\\s*(-?\\d+)\\s*(?:,\\s*(\\d+)\\s*)?\\))?\\s*$", RegexOptions.IgnoreCase);
            string name = m.Success ? m.Groups[1].Value.ToLowerInvariant() : "";
            int size = m.Groups[2].Success ? int.Parse(m.Groups[2].Value) : 0;
            switch (name)
            {
                case "char": case "nchar": c.Kind = 's'; c.Pad = true; c.Length = Math.Max(1, size); break;
                case "varchar": case "nvarchar": case "text": case "ntext": case "sysname": case "uniqueidentifier": case "xml": c.Kind = 's'; break;
                case "int": case "integer": case "smallint": case "tinyint": c.Kind = 'i'; break;
                case "bigint": c.Kind = 'l'; break;
                case "bit": c.Kind = 'b'; break;
                case "float": case "real": case "double": c.Kind = 'f'; break;
                case "datetime": case "smalldatetime": case "date": case "datetime2": c.Kind = 't'; break;
                case "binary": case "varbinary": case "image": case "blob": c.Kind = 'x'; break;
                case "money": case "smallmoney": c.Kind = 'd'; c.Precision = 19; c.Scale = 4; break;
                case "decimal": case "numeric":
                    c.Kind = 'd';
                    c.Precision = (byte)Math.Clamp(size == 0 ? 18 : size, 1, 38);
                    c.Scale = (byte)Math.Min(c.Precision, m.Groups[3].Success ? int.Parse(m.Groups[3].Value) : 0);
                    break;
                default:
                    // Columns with no declared type, such as expressions, are typed by their
                    // values (SELECT 1 reads 1L, within int range, so int); with no rows they come
                    // back as text, where SQL Server types the expression.
                    object v = values.FirstOrDefault();
                    c.Kind = v is long ? (values.All(x => x is long l && l >= int.MinValue && l <= int.MaxValue) ? 'i' : 'l') : v is double ? 'f' : v is byte[] ? 'x'
                        : v != null && values.All(x => x is string d && Regex.IsMatch(d, "^\\d{4}-\\d\\d-\\d\\d \\d\\d:\\d\\d:\\d\\d\\.\\d{3}$")) ? 't' : 's';
                    break;
            }
            // Length is the larger of declared size and longest value; a (max) column, stored as
            // size -1, is long only past 4000 characters, so nvarchar(max) holding 'abc' reports 3
            // where SQL Server reports max.
            if (c.Kind == 's' && !c.Pad)
                c.Length = Math.Max(1, Math.Max(size, values.Select(v => Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture).Length).DefaultIfEmpty(0).Max()));
            c.Long = c.Kind == 's' ? c.Length > 4000 : c.Kind == 'x' && values.Any(v => v is byte[] b && b.Length > 8000);
        }

        /// <summary>BACKUP DATABASE name TO DISK = 'file' [WITH ...]: writes a copy of that database to the file.</summary>
        void Backup(List<Tok> sig, Tokens w, byte done)
        {
            // Writes a SQLite copy via VACUUM INTO, not a backup set SQL Server can restore; WITH
            // options are ignored, and an existing file is replaced where SQL Server's default
            // NOINIT appends to it.
            if (sig.Count < 7 || sig[1].Up != "DATABASE" || sig[3].Up != "TO" || sig[4].Up != "DISK" || sig[5].Text != "=" || sig[6].Kind != K.Str)
                throw new SqlError(102, "Incorrect syntax near 'BACKUP'. The stand-in takes BACKUP DATABASE name TO DISK = 'file' [WITH ...].");
            string db = Catalog.Find(sig[2].Name) ?? throw new SqlError(911, "Database '" + sig[2].Name + "' does not exist. Make sure that the name is entered correctly.");
            string given = sig[6].Value, file = Path.GetFullPath(given.Replace('\\', '/'));
            if (!Directory.Exists(Path.GetDirectoryName(file)))
                throw new SqlError((3201, "Cannot open backup device '" + given + "'. Operating system error 3(The system cannot find the path specified.)."),
                    (3013, "BACKUP DATABASE is terminating abnormally."));
            File.Delete(file);
            Run("VACUUM " + Schema(db) + " INTO @file", new Dictionary<string, object> { ["@file"] = file });
            long pages = (new FileInfo(file).Length + 8191) / 8192;
            w.Message(false, 4035, 0, "Processed " + pages + " pages for database '" + db + "', file '" + db + "' on file 1.");
            w.Message(false, 3014, 0, "BACKUP DATABASE successfully processed " + pages + " pages.");
            w.Done(done, 1, 0, 0);
        }

        /// <summary>The SQLite schema that holds a database: main for the current one, else it is attached.</summary>
        string Schema(string db)
        {
            if (string.Equals(db, Db, StringComparison.OrdinalIgnoreCase)) return "main";
            if (attached.Add(db)) Run("ATTACH DATABASE @file AS [" + db + "]", new Dictionary<string, object> { ["@file"] = Catalog.FileOf(db) });
            return "[" + db + "]";
        }

        /// <summary>A column definition with text types given the server's collation and (max) made a number.</summary>
        static List<Tok> ColumnDefinition(List<Tok> column)
        {
            var result = new List<Tok>(column);
            var sig = Enumerable.Range(0, result.Count).Where(i => result[i].Kind != K.Ws).ToList();
            if (sig.Count < 2 || result[sig[1]].Kind != K.Word) return result;
            string type = result[sig[1]].Up;
            int end = sig[1];
            if (sig.Count > 2 && result[sig[2]].Text == "(")
            {
                end = Close(result, sig[2]);
                for (int i = sig[2]; i < end; i++)
                    if (result[i].Up == "MAX") result[i] = new Tok(K.Num, "-1");
            }
            if ((type.Contains("CHAR") || type.EndsWith("TEXT") || type == "SYSNAME") && !result.Any(t => t.Up == "COLLATE"))
                result.InsertRange(Math.Min(end + 1, result.Count), new[] { new Tok(K.Ws, " "), new Tok(K.Word, "COLLATE"), new Tok(K.Ws, " "), new Tok(K.Word, "SQLCI") });
            return result;
        }

        static List<List<Tok>> SplitCommas(List<Tok> tokens)
        {
            var parts = new List<List<Tok>> { new List<Tok>() };
            int depth = 0;
            foreach (var t in tokens)
            {
                if (t.Text == "(" && t.Kind == K.Sym) depth++;
                if (t.Text == ")" && t.Kind == K.Sym) depth--;
                if (depth == 0 && t.Text == "," && t.Kind == K.Sym) parts.Add(new List<Tok>());
                else parts[^1].Add(t);
            }
            return parts;
        }

        static IEnumerable<Tok> JoinCommas(IEnumerable<List<Tok>> parts) =>
            parts.SelectMany((p, i) => i == 0 ? p : p.Prepend(new Tok(K.Sym, ",")));

        static int Close(List<Tok> st, int open)
        {
            int depth = 0;
            for (int i = Math.Max(open, 0); i < st.Count; i++)
            {
                if (st[i].Kind != K.Sym) continue;
                if (st[i].Text == "(") depth++;
                else if (st[i].Text == ")" && --depth == 0) return i;
            }
            return st.Count;
        }

        static int Next(List<Tok> st, int i)
        {
            for (i++; i < st.Count; i++) if (st[i].Kind != K.Ws) return i;
            return -1;
        }

        public static List<Tok> Tokenize(string s)
        {
            var list = new List<Tok>();
            for (int i = 0, j; i < s.Length; i = j)
            {
                char c = s[i];
                j = i + 1;
                K kind = K.Sym;
                if (char.IsWhiteSpace(c)) { while (j < s.Length && char.IsWhiteSpace(s[j])) j++; kind = K.Ws; }
                else if (c == '-' && j < s.Length && s[j] == '-') { j = s.IndexOf('\n', i); if (j < 0) j = s.Length; kind = K.Ws; }
                else if (c == '/' && j < s.Length && s[j] == '*') { j = s.IndexOf("*/", i + 2, StringComparison.Ordinal); j = j < 0 ? s.Length : j + 2; kind = K.Ws; }
                else if (c == '\'' || ((c == 'N' || c == 'n') && j < s.Length && s[j] == '\'')) { j = EndQuote(s, c == '\'' ? j : j + 1, '\''); kind = K.Str; }
                else if (c == '[') { j = EndQuote(s, j, ']'); kind = K.Quoted; }
                else if (c == '"') { j = EndQuote(s, j, '"'); kind = K.Quoted; }
                else if (char.IsLetter(c) || c == '_' || c == '@' || c == '#')
                {
                    while (j < s.Length && (char.IsLetterOrDigit(s[j]) || s[j] == '_' || s[j] == '@' || s[j] == '#' || s[j] == '$')) j++;
                    kind = K.Word;
                }
                else if (char.IsDigit(c)) { while (j < s.Length && (char.IsLetterOrDigit(s[j]) || s[j] == '.')) j++; kind = K.Num; }
                list.Add(new Tok(kind, kind == K.Ws ? " " : s.Substring(i, j - i)));
            }
            return list;
        }

        static int EndQuote(string s, int j, char quote)
        {
            while (j < s.Length)
            {
                if (s[j] != quote) j++;
                else if (j + 1 < s.Length && s[j + 1] == quote) j += 2;
                else return j + 1;
            }
            return s.Length;
        }

        /// <summary>Splits a batch at ';' and where a new statement starts with nothing between (UPDATE .. UPDATE ..).</summary>
        public static List<List<Tok>> Split(List<Tok> tokens)
        {
            var result = new List<List<Tok>>();
            var current = new List<Tok>();
            int depth = 0;
            string prev = "", head = "";
            bool values = false, set = false;
            for (int i = 0; i < tokens.Count; i++)
            {
                var t = tokens[i];
                if (t.Kind == K.Ws) { if (current.Count > 0) current.Add(t); continue; }
                string u = t.Up;
                int n = Next(tokens, i);
                string next = n < 0 ? "" : tokens[n].Up;
                bool starts = t.Kind == K.Word && StatementWords.Contains(u) && depth == 0 && current.Count > 0 && !(
                    prev == "UNION" || prev == "ALL" || prev == "EXCEPT" || prev == "INTERSECT" || prev == "ON" || prev == "DELETE" || prev == "UPDATE" ||
                    (u == "SELECT" && (head == "INSERT" && !values || head == "CREATE" || head == "WITH" && prev == ")")) ||
                    (u == "SET" && head == "UPDATE" && !set) ||
                    ((u == "ALTER" || u == "DROP") && (next == "COLUMN" || next == "CONSTRAINT")) ||
                    (head == "WITH" && prev == ")"));
                if ((t.Kind == K.Sym && u == ";" && depth == 0) || starts)
                {
                    if (current.Count > 0) result.Add(current);
                    current = new List<Tok>();
                    if (!starts) continue;
                }
                if (current.Count == 0) { head = u; values = set = false; }
                if (u == "VALUES") values = true;
                if (u == "SET") set = true;
                if (t.Kind == K.Sym && u == "(") depth++;
                if (t.Kind == K.Sym && u == ")") depth--;
                current.Add(t);
                prev = u;
            }
            if (current.Count > 0) result.Add(current);
            return result;
        }

        /// <summary>T-SQL to SQLite: names, TOP, table hints, GETDATE() and a few functions.</summary>
        string Translate(List<Tok> st, Dictionary<string, object> parameters)
        {
            var sb = new StringBuilder();
            var limits = new Dictionary<int, string>();
            int depth = 0;
            string prev = "", clause = "";
            for (int i = 0; i < st.Count; i++)
            {
                var t = st[i];
                if (t.Kind == K.Ws) { sb.Append(' '); continue; }
                string u = t.Up;
                int n = Next(st, i);
                string next = n < 0 ? "" : st[n].Up;
                if (t.Kind == K.Str) sb.Append(t.Text[0] == '\'' ? t.Text : t.Text.Substring(1));
                else if (u == "(" && t.Kind == K.Sym && n >= 0 && Hints.Contains(next)) { i = Close(st, i); continue; }
                else if (u == "WITH" && next == "(" && Next(st, n) is int h && h >= 0 && Hints.Contains(st[h].Up)) { i = Close(st, n); continue; }
                else if (u == "TOP" && (prev == "SELECT" || prev == "DISTINCT") && n >= 0)
                {
                    // TOP n becomes a LIMIT at the close of its query level, so SELECT TOP 5 a
                    // FROM t ends as SELECT a FROM t LIMIT 5; a following PERCENT or WITH TIES
                    // stays in the text and SQLite rejects it.
                    if (next == "(") { limits[depth] = st[Next(st, n)].Text; i = Close(st, n); }
                    else { limits[depth] = st[n].Text; i = n; }
                    continue;
                }
                else if ((u == "GETDATE" && next == "(") || u == "CURRENT_TIMESTAMP")
                {
                    sb.Append('\'').Append(Values.Text(Values.Round(DateTime.Now))).Append('\'');
                    if (u == "GETDATE") i = Close(st, n);
                }
                else if (t.Kind == K.Word && next == "(" && Functions.TryGetValue(u, out string function)) sb.Append(function);
                else if (t.Kind == K.Word && t.Text.StartsWith("@"))
                    sb.Append(parameters?.Keys.FirstOrDefault(k => k.Equals(t.Text, StringComparison.OrdinalIgnoreCase)) ?? t.Text);
                else if (t.Kind == K.Word || t.Kind == K.Quoted)
                {
                    var parts = new List<Tok> { t };
                    while (i + 1 < st.Count && st[i + 1].Text == ".")
                    {
                        if (i + 2 < st.Count && (st[i + 2].Kind == K.Word || st[i + 2].Kind == K.Quoted)) { parts.Add(st[i + 2]); i += 2; }
                        else if (i + 2 < st.Count && st[i + 2].Text == ".") { parts.Add(new Tok(K.Word, "")); i++; }
                        else break;
                    }
                    bool tablePlace = prev == "FROM" || prev == "JOIN" || prev == "INTO" || prev == "UPDATE" || prev == "TABLE" || prev == "DELETE" || (prev == "," && clause == "FROM");
                    // sys.objects becomes sysobjects, with id, xtype and uid rather than object_id
                    // and schema_id, and other sys views such as sys.tables have no counterpart;
                    // in a table place any schema is dropped, so sales.t and dbo.t are one table.
                    if (parts.Count >= 3) sb.Append(ObjectName(parts[^3].Name, parts[^1]));
                    else if (parts.Count == 2 && parts[0].Name.Equals("sys", StringComparison.OrdinalIgnoreCase)) sb.Append("sys" + parts[1].Name);
                    else if (parts.Count == 2 && tablePlace) sb.Append(parts[1].Text);
                    else sb.Append(string.Join(".", parts.Select(p => p.Text)));
                    if (parts.Count > 1) u = "name";
                }
                else if (u == "(" && t.Kind == K.Sym) { depth++; sb.Append('('); }
                else if (u == ")" && t.Kind == K.Sym)
                {
                    if (limits.Remove(depth, out string limit)) sb.Append(" LIMIT ").Append(limit);
                    depth--;
                    sb.Append(')');
                }
                else sb.Append(t.Text);
                if (Clauses.Contains(u)) clause = u;
                prev = u;
            }
            if (limits.Remove(0, out string last)) sb.Append(" LIMIT ").Append(last);
            return sb.ToString();
        }

        /// <summary>database.schema.object: the object itself in the current database, else in the attached one.</summary>
        string ObjectName(string db, Tok obj)
        {
            string name = obj.Name.ToLowerInvariant();
            // These three views always describe the current database, so otherdb..sysobjects lists
            // this database's objects where SQL Server lists otherdb's.
            if (name == "sysdatabases" || name == "sysobjects" || name == "syscolumns") return obj.Text;
            string found = Catalog.Find(db) ?? throw new SqlError(208, "Invalid object name '" + db + ".dbo." + obj.Name + "'.");
            string schema = Schema(found);
            return schema == "main" ? obj.Text : schema + "." + obj.Text;
        }
    }
}
