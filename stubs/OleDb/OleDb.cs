// Stand-in for the Microsoft Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0),
// which exists only on Windows: the OleDb members that SelleLio calls, handing on to SQLite through
// Mono.Data.Sqlite. A connection string's Data Source is an SQLite file (Provider and password are
// not read); the Jet SQL that the code sends is translated, and IIf, Left, Right, Val and Date()
// give Jet's results.
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    public class OleDbConnection : IDisposable
    {
        internal SqliteConnection Sqlite;

        static OleDbConnection()
        {
            SqliteFunction.RegisterFunction(typeof(JetLeft));
            SqliteFunction.RegisterFunction(typeof(JetRight));
            SqliteFunction.RegisterFunction(typeof(JetVal));
        }

        public OleDbConnection() { }

        public OleDbConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public string ConnectionString { get; set; }

        internal bool IsOpen
        {
            get { return Sqlite != null; }
        }

        /// <summary>Opens the Data Source file, with backslashes read as path separators; a missing file throws, as in Jet.</summary>
        public void Open()
        {
            string file = "";
            foreach (string part in ConnectionString.Split(';'))
            {
                string[] pair = part.Split(new[] { '=' }, 2);
                if (pair[0].Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase))
                    file = pair[1].Trim().Trim('\'', '"').Replace('\\', Path.DirectorySeparatorChar);
            }
            Sqlite = new SqliteConnection("Data Source=" + file + ";FailIfMissing=True");
            Sqlite.Open();
        }

        public void Close()
        {
            Sqlite?.Dispose();
            Sqlite = null;
        }

        public void Dispose()
        {
            Close();
        }

        /// <summary>"Tables": a TABLE_NAME row for each table, or for the one that restrictionValues[2] names.</summary>
        public DataTable GetSchema(string collectionName, string[] restrictionValues)
        {
            DataTable tables = new DataTable(collectionName);
            using (SqliteCommand command = new SqliteCommand("SELECT name AS TABLE_NAME FROM sqlite_master WHERE type = 'table' AND name = coalesce(@name, name)", Sqlite))
            {
                command.Parameters.AddWithValue("@name", restrictionValues[2]);
                new SqliteDataAdapter(command).Fill(tables);
            }
            return tables;
        }
    }

    public class OleDbParameterCollection
    {
        internal readonly List<object> Values = new List<object>();

        /// <summary>Jet binds parameters by position, whatever their names.</summary>
        public void AddWithValue(string parameterName, object value)
        {
            Values.Add(value);
        }
    }

    public class OleDbCommand
    {
        public OleDbCommand(string commandText, OleDbConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public string CommandText { get; set; }
        public OleDbConnection Connection { get; set; }
        public CommandType CommandType { get; set; }
        public OleDbParameterCollection Parameters { get; } = new OleDbParameterCollection();

        public object ExecuteScalar()
        {
            using (SqliteCommand command = ToSqlite())
                return command.ExecuteScalar();
        }

        public int ExecuteNonQuery()
        {
            using (SqliteCommand command = ToSqlite())
                return command.ExecuteNonQuery();
        }

        internal SqliteCommand ToSqlite()
        {
            SqliteCommand command = new SqliteCommand(JetSql.Translate(CommandText), Connection.Sqlite);
            foreach (object value in Parameters.Values)
                command.Parameters.Add(new SqliteParameter { Value = value });
            return command;
        }
    }

    public class OleDbDataAdapter
    {
        public OleDbDataAdapter() { }

        public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection)
        {
            SelectCommand = new OleDbCommand(selectCommandText, selectConnection);
        }

        public OleDbCommand SelectCommand { get; set; }

        public int Fill(DataSet dataSet, string srcTable)
        {
            return Fill(adapter => adapter.Fill(dataSet, srcTable));
        }

        public int Fill(DataTable dataTable)
        {
            return Fill(adapter => adapter.Fill(dataTable));
        }

        /// <summary>Opens a closed connection for the fill and closes it again, as ADO.NET does.</summary>
        int Fill(Func<SqliteDataAdapter, int> fill)
        {
            OleDbConnection connection = SelectCommand.Connection;
            bool closed = !connection.IsOpen;
            if (closed)
                connection.Open();
            try
            {
                using (SqliteCommand command = SelectCommand.ToSqlite())
                using (SqliteDataAdapter adapter = new SqliteDataAdapter(command))
                    return fill(adapter);
            }
            finally
            {
                if (closed)
                    connection.Close();
            }
        }
    }

    /// <summary>Turns the Jet SQL that SelleLio sends into SQLite's.</summary>
    static class JetSql
    {
        const RegexOptions Options = RegexOptions.IgnoreCase;

        public static string Translate(string sql)
        {
            // Bare numeric table names: FROM 1115, JOIN((12, UPDATE 1115.
            sql = Regex.Replace(sql, @"\b(FROM|JOIN|UPDATE)([\s(]*)(\d+)\b", "$1$2[$3]", Options);
            sql = sql.Replace("]![", "].[");
            // Left and Right are join keywords in SQLite; Jet compares their text with a number as numbers.
            sql = Regex.Replace(sql, @"\b(Left|Right)\s*\(", "[$1](", Options);
            sql = Regex.Replace(sql, @"(\[(?:Left|Right)\]\([^()]*\))\s*=\s*(\d+)", "($1 + 0) = $2", Options);
            sql = Regex.Replace(sql, @"\bDate\(\)", "date('now', 'localtime')", Options);
            Match top = Regex.Match(sql, @"\bTOP\s+(\d+)\s", Options);
            if (top.Success)
                sql = sql.Remove(top.Index, top.Length) + " LIMIT " + top.Groups[1].Value;
            // SQLite takes no table name before a column that an UPDATE sets.
            Match update = Regex.Match(sql, @"^\s*UPDATE\s+(\[\w+\])", Options);
            if (update.Success)
                sql = sql.Replace(update.Groups[1].Value + ".", " ");
            return sql;
        }
    }

    /// <summary>Left and Right: Null for Null, else a part of the value's text.</summary>
    abstract class JetTextFunction : SqliteFunction
    {
        public override object Invoke(object[] args)
        {
            if (args[0] is DBNull)
                return DBNull.Value;
            return Cut(Convert.ToString(args[0], CultureInfo.InvariantCulture), Convert.ToInt32(args[1]));
        }

        protected abstract string Cut(string text, int length);
    }

    [SqliteFunction(Name = "left", Arguments = 2, FuncType = FunctionType.Scalar)]
    class JetLeft : JetTextFunction
    {
        protected override string Cut(string text, int length)
        {
            return text.Substring(0, Math.Min(text.Length, length));
        }
    }

    [SqliteFunction(Name = "right", Arguments = 2, FuncType = FunctionType.Scalar)]
    class JetRight : JetTextFunction
    {
        protected override string Cut(string text, int length)
        {
            return text.Substring(Math.Max(0, text.Length - length));
        }
    }

    /// <summary>The number that the text starts with, blanks left out; 0 when it starts with none.</summary>
    [SqliteFunction(Name = "val", Arguments = 1, FuncType = FunctionType.Scalar)]
    class JetVal : SqliteFunction
    {
        public override object Invoke(object[] args)
        {
            if (args[0] is DBNull)
                return DBNull.Value;
            string text = Regex.Replace(Convert.ToString(args[0], CultureInfo.InvariantCulture), @"\s", "");
            double value;
            double.TryParse(Regex.Match(text, @"^[-+]?\d*\.?\d*").Value, NumberStyles.Float, CultureInfo.InvariantCulture, out value);
            return value;
        }
    }
}
