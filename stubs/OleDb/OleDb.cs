// Stand-in for System.Data.OleDb: the OLE DB provider that the code uses with Jet
// ("Microsoft.Jet.OLEDB.4.0") on the .mdb label databases (LabelP.mdb, lblSAVE.mdb).
// Here those files are SQLite databases, and every call is handed on to SQLite through
// Mono.Data.Sqlite. Only the members the project's code calls are present.
//
// No public type here derives from, or exposes, a System.Data type: the projects that use this
// stand-in do not reference System.Data.dll (its own System.Data.OleDb would make the names
// ambiguous).
//
// What Jet takes and SQLite does not is translated here:
//  - Data Source is a Windows path: "\" becomes "/", and each part of the path is matched
//    without regard to case, as on Windows. A missing file fails Open, as with Jet.
//  - Positional ? parameters are bound in order, whatever their names.
//  - ALTER TABLE t ADD COLUMN a TEXT(1) , COLUMN b Integer ... becomes one ALTER per column,
//    run together (all or none); a column that already exists fails the whole statement.
//  - Every SQLite error surfaces as OleDbException.
// A reader holds all its rows at once (label tables are small): it keeps no SQLite statement
// open, so readers the code leaves open lock nothing.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    /// <summary>A connection to one label database (a SQLite file).</summary>
    public sealed class OleDbConnection : IDisposable
    {
        private string connectionString = "";
        internal SqliteConnection Inner;
        internal OleDbTransaction Pending;

        public OleDbConnection() { }

        /// <summary>Jet form: Provider=Microsoft.Jet.OLEDB.4.0;Data Source=&lt;path&gt; (values may be quoted).</summary>
        public string ConnectionString
        {
            get { return connectionString; }
            set
            {
                if (Inner != null) throw new InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.");
                connectionString = value ?? "";
            }
        }

        public void Open()
        {
            if (Inner != null) throw new InvalidOperationException("The connection was not closed. The connection's current state is open.");
            if (connectionString.Length == 0) throw new InvalidOperationException("The ConnectionString property has not been initialized.");

            string source;
            if (!ParseConnectionString(connectionString).TryGetValue("Data Source", out source) || source.Length == 0)
                throw new OleDbException("Data Source is missing from the connection string.", null);
            string path = LocalPath(source);
            if (!File.Exists(path)) throw new OleDbException("Could not find file '" + source + "'.", null);

            var builder = new SqliteConnectionStringBuilder();
            builder.DataSource = path;
            builder["FailIfMissing"] = "True";
            var conn = new SqliteConnection(builder.ConnectionString);
            try
            {
                conn.Open();
                // SQLite reads the file only on first use: read it now, so that a file that is
                // not a database fails here, as it would with Jet.
                using (var check = conn.CreateCommand())
                {
                    check.CommandText = "SELECT count(*) FROM sqlite_master";
                    check.ExecuteScalar();
                }
            }
            catch (SqliteException ex)
            {
                conn.Dispose();
                throw OleDbException.From(ex);
            }
            Inner = conn;
        }

        /// <summary>Closes the file; a pending transaction is rolled back. Closing a closed connection does nothing.</summary>
        public void Close()
        {
            if (Inner == null) return;
            if (Pending != null)
            {
                try { Pending.Inner.Rollback(); } catch (Exception) { }
                Pending.Done = true;
                Pending = null;
            }
            Inner.Dispose();
            Inner = null;
        }

        public OleDbCommand CreateCommand()
        {
            return new OleDbCommand("", this);
        }

        public OleDbTransaction BeginTransaction()
        {
            if (Inner == null) throw new InvalidOperationException("BeginTransaction requires an open and available Connection. The connection's current state is closed.");
            if (Pending != null) throw new InvalidOperationException("OleDbConnection does not support parallel transactions.");
            try
            {
                Pending = new OleDbTransaction(this, Inner.BeginTransaction());
            }
            catch (SqliteException ex)
            {
                throw OleDbException.From(ex);
            }
            return Pending;
        }

        public void Dispose()
        {
            Close();
        }

        // key=value;key="value";... Keys are case-insensitive; a quoted value may hold ; and
        // doubles its quote character.
        private static Dictionary<string, string> ParseConnectionString(string text)
        {
            var result = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            int i = 0;
            while (i < text.Length)
            {
                int eq = text.IndexOf('=', i);
                if (eq < 0) break;
                string key = text.Substring(i, eq - i).Trim().TrimStart(';').Trim();
                i = eq + 1;
                while (i < text.Length && char.IsWhiteSpace(text[i])) i++;
                var value = new StringBuilder();
                if (i < text.Length && (text[i] == '"' || text[i] == '\''))
                {
                    char quote = text[i++];
                    while (i < text.Length)
                    {
                        if (text[i] == quote)
                        {
                            if (i + 1 < text.Length && text[i + 1] == quote) { value.Append(quote); i += 2; continue; }
                            i++;
                            break;
                        }
                        value.Append(text[i++]);
                    }
                    int semi = text.IndexOf(';', i);
                    i = semi < 0 ? text.Length : semi + 1;
                }
                else
                {
                    int semi = text.IndexOf(';', i);
                    int end = semi < 0 ? text.Length : semi;
                    value.Append(text, i, end - i);
                    i = end + 1;
                }
                if (key.Length > 0) result[key] = value.ToString().Trim();
            }
            return result;
        }

        // A Windows path as the code builds it, made usable by native SQLite: "\" becomes "/",
        // and each part takes the name found on disk where it differs only in case.
        private static string LocalPath(string source)
        {
            string path = source.Replace('\\', '/');
            string current = path.StartsWith("/") ? "/" : "";
            string[] parts = path.Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries);
            foreach (string part in parts)
            {
                string name = part;
                if (part != "." && part != "..")
                {
                    try
                    {
                        string dir = current.Length == 0 ? "." : current;
                        string exact = null, other = null;
                        foreach (string entry in Directory.GetFileSystemEntries(dir))
                        {
                            string entryName = Path.GetFileName(entry);
                            if (string.Equals(entryName, part, StringComparison.Ordinal)) { exact = entryName; break; }
                            if (other == null && string.Equals(entryName, part, StringComparison.OrdinalIgnoreCase)) other = entryName;
                        }
                        name = exact ?? other ?? part;
                    }
                    catch (Exception) { }
                }
                current = current.Length == 0 ? name : (current.EndsWith("/") ? current + name : current + "/" + name);
            }
            return current.Length == 0 ? path : current;
        }
    }

    /// <summary>A transaction on an OleDbConnection. Commands on that connection run inside it.</summary>
    public sealed class OleDbTransaction : IDisposable
    {
        private readonly OleDbConnection connection;
        internal readonly SqliteTransaction Inner;
        internal bool Done;

        internal OleDbTransaction(OleDbConnection connection, SqliteTransaction inner)
        {
            this.connection = connection;
            Inner = inner;
        }

        public void Commit()
        {
            Finish();
            try
            {
                Inner.Commit();
            }
            catch (SqliteException ex)
            {
                try { Inner.Rollback(); } catch (Exception) { }
                throw OleDbException.From(ex);
            }
        }

        public void Rollback()
        {
            Finish();
            try
            {
                Inner.Rollback();
            }
            catch (SqliteException ex)
            {
                throw OleDbException.From(ex);
            }
        }

        public void Dispose()
        {
            if (!Done) Rollback();
        }

        private void Finish()
        {
            if (Done) throw new InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.");
            Done = true;
            if (connection.Pending == this) connection.Pending = null;
        }
    }

    /// <summary>One SQL statement in Jet's dialect.</summary>
    public sealed class OleDbCommand : IDisposable
    {
        private string commandText = "";
        private readonly OleDbParameterCollection parameters = new OleDbParameterCollection();

        public OleDbCommand() { }

        public OleDbCommand(string cmdText, OleDbConnection connection)
        {
            CommandText = cmdText;
            Connection = connection;
        }

        public string CommandText
        {
            get { return commandText; }
            set { commandText = value ?? ""; }
        }

        public OleDbConnection Connection { get; set; }

        /// <summary>Kept for the callers; a command always runs in its connection's open transaction, if any.</summary>
        public OleDbTransaction Transaction { get; set; }

        /// <summary>Bound in order to the ? marks of CommandText; their names are not used.</summary>
        public OleDbParameterCollection Parameters
        {
            get { return parameters; }
        }

        public int ExecuteNonQuery()
        {
            List<string> alters = SplitJetAlter(commandText);
            if (alters == null)
            {
                using (SqliteCommand cmd = Prepare("ExecuteNonQuery", commandText))
                {
                    try { return cmd.ExecuteNonQuery(); }
                    catch (SqliteException ex) { throw OleDbException.From(ex); }
                }
            }

            // One ALTER per column, all or none, inside any transaction already open.
            Run("SAVEPOINT oledb_alter");
            try
            {
                int result = 0;
                foreach (string alter in alters) result = Run(alter);
                Run("RELEASE oledb_alter");
                return result;
            }
            catch (OleDbException)
            {
                try
                {
                    Run("ROLLBACK TO oledb_alter");
                    Run("RELEASE oledb_alter");
                }
                catch (Exception) { }
                throw;
            }
        }

        public OleDbDataReader ExecuteReader()
        {
            using (SqliteCommand cmd = Prepare("ExecuteReader", commandText))
            {
                try
                {
                    using (SqliteDataReader reader = cmd.ExecuteReader())
                    {
                        var names = new string[reader.FieldCount];
                        for (int i = 0; i < names.Length; i++) names[i] = reader.GetName(i);
                        var rows = new List<object[]>();
                        while (reader.Read())
                        {
                            var row = new object[names.Length];
                            for (int i = 0; i < row.Length; i++) row[i] = JetValue(reader.GetValue(i));
                            rows.Add(row);
                        }
                        return new OleDbDataReader(names, rows);
                    }
                }
                catch (SqliteException ex)
                {
                    throw OleDbException.From(ex);
                }
                catch (Exception ex) when (ex is FormatException || ex is InvalidCastException || ex is OverflowException)
                {
                    // A stored value Mono.Data.Sqlite cannot turn into its column's declared type.
                    throw new OleDbException(ex.Message, ex);
                }
            }
        }

        public void Dispose() { }

        private int Run(string sql)
        {
            using (SqliteCommand cmd = Prepare("ExecuteNonQuery", sql))
            {
                try { return cmd.ExecuteNonQuery(); }
                catch (SqliteException ex) { throw OleDbException.From(ex); }
            }
        }

        private SqliteCommand Prepare(string method, string sql)
        {
            if (Connection == null) throw new InvalidOperationException(method + ": Connection property has not been initialized.");
            if (Connection.Inner == null) throw new InvalidOperationException(method + " requires an open and available Connection. The connection's current state is closed.");

            int marks;
            string text = NameMarks(sql, out marks);
            if (marks > parameters.Count) throw new OleDbException("No value given for one or more required parameters.", null);

            SqliteCommand cmd = Connection.Inner.CreateCommand();
            cmd.CommandText = text;
            if (Connection.Pending != null) cmd.Transaction = Connection.Pending.Inner;
            for (int i = 0; i < marks; i++)
                cmd.Parameters.Add(new SqliteParameter("@oledb_p" + i, parameters[i].Value ?? DBNull.Value));
            return cmd;
        }

        // Each ? outside quotes and brackets becomes @oledb_p0, @oledb_p1, ... in order.
        private static string NameMarks(string sql, out int count)
        {
            count = 0;
            if (sql.IndexOf('?') < 0) return sql;
            var text = new StringBuilder(sql.Length + 16);
            char close = '\0';
            foreach (char c in sql)
            {
                if (close != '\0')
                {
                    if (c == close) close = '\0';
                    text.Append(c);
                    continue;
                }
                switch (c)
                {
                    case '\'': close = '\''; break;
                    case '"': close = '"'; break;
                    case '`': close = '`'; break;
                    case '[': close = ']'; break;
                    case '?': text.Append("@oledb_p").Append(count++); continue;
                }
                text.Append(c);
            }
            return text.ToString();
        }

        private static readonly Regex JetAlter = new Regex(
            @"^\s*ALTER\s+TABLE\s+(?<table>\[[^\]]*\]|""[^""]*""|\S+)\s+ADD\s+(?<columns>.+?)[\s;]*$",
            RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex ColumnWord = new Regex(@"^COLUMN\s+", RegexOptions.IgnoreCase);
        private static readonly Regex ConstraintWord = new Regex(@"^(CONSTRAINT|PRIMARY|UNIQUE|FOREIGN)\b", RegexOptions.IgnoreCase);

        // "ALTER TABLE t ADD [COLUMN] a TEXT(1) , [COLUMN] b Integer" -> one ALTER per column.
        // Anything else: null.
        private static List<string> SplitJetAlter(string sql)
        {
            Match m = JetAlter.Match(sql);
            if (!m.Success) return null;
            string columns = m.Groups["columns"].Value;

            var parts = new List<string>();
            int depth = 0, start = 0;
            char close = '\0';
            for (int i = 0; i < columns.Length; i++)
            {
                char c = columns[i];
                if (close != '\0') { if (c == close) close = '\0'; continue; }
                if (c == '\'' || c == '"') close = c;
                else if (c == '[') close = ']';
                else if (c == '(') depth++;
                else if (c == ')') depth--;
                else if (c == ',' && depth == 0) { parts.Add(columns.Substring(start, i - start)); start = i + 1; }
            }
            parts.Add(columns.Substring(start));

            var result = new List<string>();
            foreach (string part in parts)
            {
                string column = ColumnWord.Replace(part.Trim(), "");
                if (column.Length == 0 || ConstraintWord.IsMatch(column)) return null;
                result.Add("ALTER TABLE " + m.Groups["table"].Value + " ADD COLUMN " + column);
            }
            return result;
        }

        // As Jet hands values to VB: NULL as DBNull, whole numbers as Int32 where they fit.
        private static object JetValue(object value)
        {
            if (value == null || value is DBNull) return DBNull.Value;
            if (value is long)
            {
                long l = (long)value;
                return l >= int.MinValue && l <= int.MaxValue ? (object)(int)l : l;
            }
            if (value is short || value is byte || value is sbyte || value is ushort) return Convert.ToInt32(value);
            if (value is uint) { uint u = (uint)value; return u <= int.MaxValue ? (object)(int)u : (long)u; }
            if (value is float) return (double)(float)value;
            return value;
        }
    }

    /// <summary>The values for a command's ? marks, in order.</summary>
    public sealed class OleDbParameterCollection
    {
        private readonly List<OleDbParameter> items = new List<OleDbParameter>();

        public OleDbParameter AddWithValue(string parameterName, object value)
        {
            var parameter = new OleDbParameter(parameterName, value);
            items.Add(parameter);
            return parameter;
        }

        internal int Count
        {
            get { return items.Count; }
        }

        internal OleDbParameter this[int index]
        {
            get { return items[index]; }
        }
    }

    public sealed class OleDbParameter
    {
        internal OleDbParameter(string parameterName, object value)
        {
            ParameterName = parameterName;
            Value = value;
        }

        public string ParameterName { get; set; }
        public object Value { get; set; }
    }

    /// <summary>The rows of one SELECT, read forward. Item(name) ignores case, as Jet does.</summary>
    public sealed class OleDbDataReader : IDisposable
    {
        private readonly string[] names;
        private readonly List<object[]> rows;
        private int position = -1;
        private bool closed;

        internal OleDbDataReader(string[] names, List<object[]> rows)
        {
            this.names = names;
            this.rows = rows;
        }

        public bool Read()
        {
            if (closed) throw new InvalidOperationException("Invalid attempt to call Read when reader is closed.");
            if (position < rows.Count) position++;
            return position < rows.Count;
        }

        /// <summary>True when the result has at least one row, before or after Read.</summary>
        public bool HasRows
        {
            get
            {
                if (closed) throw new InvalidOperationException("Invalid attempt to call HasRows when reader is closed.");
                return rows.Count > 0;
            }
        }

        public bool IsClosed
        {
            get { return closed; }
        }

        public void Close()
        {
            closed = true;
        }

        /// <summary>The current row's value in the named column; DBNull.Value for NULL.</summary>
        public object this[string name]
        {
            get
            {
                object[] row = CurrentRow();
                int found = -1;
                for (int i = 0; i < names.Length; i++)
                {
                    if (string.Equals(names[i], name, StringComparison.Ordinal)) { found = i; break; }
                    if (found < 0 && string.Equals(names[i], name, StringComparison.OrdinalIgnoreCase)) found = i;
                }
                if (found < 0) throw new IndexOutOfRangeException(name);
                return row[found];
            }
        }

        /// <summary>The current row's value in the column at this 0-based position; DBNull.Value for NULL.</summary>
        public object this[int index]
        {
            get
            {
                object[] row = CurrentRow();
                if (index < 0 || index >= row.Length) throw new IndexOutOfRangeException("Index was outside the bounds of the array.");
                return row[index];
            }
        }

        public void Dispose()
        {
            Close();
        }

        private object[] CurrentRow()
        {
            if (closed) throw new InvalidOperationException("Invalid attempt to read when reader is closed.");
            if (position < 0 || position >= rows.Count) throw new InvalidOperationException("No data exists for the row/column.");
            return rows[position];
        }
    }

    /// <summary>A database error; Message is SQLite's message.</summary>
    public sealed class OleDbException : System.Runtime.InteropServices.ExternalException
    {
        internal OleDbException(string message, Exception inner) : base(message, inner)
        {
            HResult = unchecked((int)0x80004005);   // E_FAIL, as Jet reports most errors
        }

        internal static OleDbException From(SqliteException ex)
        {
            // Mono.Data.Sqlite puts its general text for the result code before SQLite's own
            // message, on a line of its own; keep SQLite's message.
            string message = ex.Message ?? "";
            int newline = message.IndexOf('\n');
            if (newline >= 0 && newline + 1 < message.Length) message = message.Substring(newline + 1);
            return new OleDbException(message.Trim(), ex);
        }
    }
}
