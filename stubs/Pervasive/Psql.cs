// Stands in for the Pervasive PSQL data provider (Pervasive.Data.SqlClient) as VAT Filer calls it.
// A connection string's Database Name is a name registered through DTOLib2; the company's tables
// are in the SQLite file company.db3 in that name's data folder, opened with Mono.Data.Sqlite.
// The SQL goes to SQLite as given, but for Pervasive's ascii(), registered here as an SQLite
// function, and ISNULL(a, b), which SQLite reads as a keyword, so no function can take that name:
// it is handed on as IFNULL(a, b).
using System;
using System.Data;
using System.Data.Common;
using System.IO;
using System.Text.RegularExpressions;
using DTOLib2;
using Mono.Data.Sqlite;

namespace Pervasive.Data.SqlClient
{
    public sealed class PsqlConnection
    {
        internal const string FileName = "company.db3";
        readonly string connectionString;
        readonly SqliteConnection sqlite = new SqliteConnection();

        static PsqlConnection() => SqliteFunction.RegisterFunction(typeof(Ascii));

        public PsqlConnection(string connectionString) => this.connectionString = connectionString;

        public ConnectionState State => sqlite.State;

        public void Open() => Sqlite().Open();

        public void Close() => sqlite.Close();

        internal SqliteConnection Sqlite()
        {
            if (string.IsNullOrEmpty(sqlite.ConnectionString))
            {
                var name = ((string)new DbConnectionStringBuilder { ConnectionString = connectionString }["Database Name"]).Trim();
                var db = DtoSession.Find(name) ?? throw new InvalidOperationException("Database Name '" + name + "' is not registered.");
                sqlite.ConnectionString = new SqliteConnectionStringBuilder { DataSource = Path.Combine(db[2], FileName), FailIfMissing = true }.ToString();
            }
            return sqlite;
        }

        internal static string Sql(string text) => Regex.Replace(text, @"\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase);
    }

    public sealed class PsqlCommand
    {
        public PsqlCommand() { }

        public PsqlCommand(string commandText, PsqlConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public string CommandText { get; set; }
        public PsqlConnection Connection { get; set; }
        public CommandType CommandType { get; set; } = CommandType.Text;
        public int CommandTimeout { get; set; }

        public object ExecuteScalar()
        {
            using (var cmd = new SqliteCommand(PsqlConnection.Sql(CommandText), Connection.Sqlite()))
                return cmd.ExecuteScalar();
        }
    }

    public sealed class PsqlDataAdapter
    {
        readonly string selectCommandText;
        readonly PsqlConnection connection;

        public PsqlDataAdapter(string selectCommandText, PsqlConnection selectConnection)
        {
            this.selectCommandText = selectCommandText;
            connection = selectConnection;
        }

        // Opens and closes the connection itself when it is closed.
        public int Fill(DataTable dataTable)
        {
            using (var adapter = new SqliteDataAdapter(PsqlConnection.Sql(selectCommandText), connection.Sqlite()))
                return adapter.Fill(dataTable);
        }
    }

    // ascii(text): the code of its first character; 0 for an empty text (a blank CHAR field).
    [SqliteFunction(Name = "ascii", Arguments = 1, FuncType = FunctionType.Scalar)]
    sealed class Ascii : SqliteFunction
    {
        public override object Invoke(object[] args) =>
            args[0] is DBNull ? (object)DBNull.Value : (long)(Convert.ToString(args[0]) + "\0")[0];
    }
}
