// Stand-in for the Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0), which this OS lacks.
// It hands every call on to SQLite (Mono.Data.Sqlite) and translates the Jet-only SQL the program uses.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace OleDb
{
    public class OleDbException : Exception
    {
        public OleDbException(string message, Exception inner) : base(message, inner) { }

        internal static T Run<T>(Func<T> action)
        {
            try { return action(); }
            catch (SqliteException e) { throw new OleDbException(e.Message, e); }
        }
    }

    public class OleDbConnection
    {
        internal readonly SqliteConnection Sqlite;

        public OleDbConnection(string connectionString)
        {
            Sqlite = Connect(connectionString);
        }

        // The file named by "Data Source=" in a Jet connection string; the password is ignored.
        internal static SqliteConnection Connect(string jetConnectionString)
        {
            var builder = new SqliteConnectionStringBuilder { DataSource = FileOf(jetConnectionString), FailIfMissing = true };
            return new SqliteConnection(builder.ToString());
        }

        internal static string FileOf(string jetConnectionString)
        {
            var file = Regex.Match(jetConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups[1].Value;
            return file.Trim().Replace('\\', Path.DirectorySeparatorChar);
        }

        public ConnectionState State => Sqlite.State;

        public void Open() => OleDbException.Run(() => { Sqlite.Open(); return 0; });

        public void Close() => Sqlite.Close();
    }

    public class OleDbParameterCollection
    {
        internal readonly List<object> Values = new List<object>();

        // The markers are positional "?", so the name is not used.
        public void AddWithValue(string parameterName, object value) => Values.Add(value);
    }

    public class OleDbCommand
    {
        public string CommandText { get; set; }
        public OleDbConnection Connection { get; set; }
        public OleDbParameterCollection Parameters { get; } = new OleDbParameterCollection();

        internal SqliteCommand ToSqlite()
        {
            // Jet date literal #MM/dd/yyyy HH:mm:ss# -> the text form the DATETIME values are stored in.
            var sql = Regex.Replace(CommandText, @"#(\d\d)/(\d\d)/(\d{4}) (\d\d:\d\d:\d\d)#", "'$3-$1-$2 $4'");
            // Jet "..." string literal -> SQL '...' (in SQLite double quotes name identifiers).
            sql = Regex.Replace(sql, "\"([^\"]*)\"", m => "'" + m.Groups[1].Value.Replace("'", "''") + "'");
            var command = new SqliteCommand(sql, Connection.Sqlite);
            foreach (var value in Parameters.Values)
                command.Parameters.Add(new SqliteParameter { Value = value });
            return command;
        }
    }

    public class OleDbDataAdapter
    {
        internal readonly SqliteDataAdapter Sqlite = new SqliteDataAdapter();

        public OleDbDataAdapter() { }

        public OleDbDataAdapter(OleDbCommand selectCommand)
        {
            SelectCommand = selectCommand;
        }

        public OleDbCommand SelectCommand { get; set; }

        internal SqliteDataAdapter Prepared(bool fresh)
        {
            if (fresh || Sqlite.SelectCommand == null) Sqlite.SelectCommand = SelectCommand.ToSqlite();
            return Sqlite;
        }

        // Jet gives Long Integer columns as Int32; SQLite's INTEGER comes as Int64.
        static Type JetType(Type type) => type == typeof(long) ? typeof(int) : type;

        // Opens and closes the connection itself when it is closed (as DbDataAdapter does).
        public int Fill(DataTable dataTable)
        {
            var read = new DataTable();
            var count = OleDbException.Run(() =>
            {
                var n = Prepared(true).Fill(read);
                WholeTexts(read);
                return n;
            });
            foreach (DataColumn column in read.Columns)
                if (!dataTable.Columns.Contains(column.ColumnName))
                    dataTable.Columns.Add(column.ColumnName, JetType(column.DataType));
            foreach (DataRow source in read.Rows)
            {
                var row = dataTable.NewRow();
                foreach (DataColumn column in read.Columns) row[column.ColumnName] = source[column];
                dataTable.Rows.Add(row);
                row.AcceptChanges();
            }
            return count;
        }

        // SQLite hands a TEXT value back only up to its first NUL, where Jet gives the whole text (a device
        // report kept as text holds many): the text columns are read again as their bytes.
        void WholeTexts(DataTable read)
        {
            var texts = read.Columns.Cast<DataColumn>().Where(c => c.DataType == typeof(string)).ToArray();
            if (texts.Length == 0 || read.Rows.Count == 0) return;
            var select = SelectCommand.ToSqlite();
            select.CommandText = "SELECT " + string.Join(", ", texts.Select(c => "CAST([" + c.ColumnName + "] AS BLOB)")) + " FROM (" + select.CommandText + ")";
            var close = select.Connection.State != ConnectionState.Open;
            if (close) select.Connection.Open();
            try
            {
                using (var reader = select.ExecuteReader())
                    foreach (DataRow row in read.Rows)
                    {
                        reader.Read();
                        for (var i = 0; i < texts.Length; i++)
                            if (reader.GetValue(i) is byte[] bytes) row[texts[i]] = Encoding.UTF8.GetString(bytes);
                    }
            }
            finally
            {
                if (close) select.Connection.Close();
            }
        }

        public DataTable[] FillSchema(DataTable dataTable, SchemaType schemaType)
        {
            var result = OleDbException.Run(() => new[] { Prepared(true).FillSchema(dataTable, schemaType) });
            foreach (DataColumn column in dataTable.Columns) column.DataType = JetType(column.DataType);
            return result;
        }

        // INSERT, UPDATE and DELETE for added, modified and deleted rows, from the command builder.
        public int Update(DataTable dataTable) => OleDbException.Run(() => Prepared(false).Update(dataTable));
    }

    public class OleDbCommandBuilder
    {
        readonly OleDbDataAdapter adapter;
        readonly SqliteCommandBuilder sqlite;

        public OleDbCommandBuilder(OleDbDataAdapter adapter)
        {
            this.adapter = adapter;
            sqlite = new SqliteCommandBuilder(adapter.Sqlite);
        }

        public string QuotePrefix { get => sqlite.QuotePrefix; set => sqlite.QuotePrefix = value; }
        public string QuoteSuffix { get => sqlite.QuoteSuffix; set => sqlite.QuoteSuffix = value; }

        // Throws InvalidOperationException when the select returns no key column.
        public OleDbCommand GetUpdateCommand()
        {
            adapter.Prepared(false);
            var update = OleDbException.Run(() => sqlite.GetUpdateCommand());
            return new OleDbCommand { CommandText = update.CommandText, Connection = adapter.SelectCommand.Connection };
        }
    }
}
