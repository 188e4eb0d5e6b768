// Stands in for Microsoft SQL Server as reached through the System.Data.SqlClient provider (the
// Pastel Evolution company database). The config registers SqlServerFactory under its own invariant name
// (SqlServer.StandIn, which _sqlProviderName holds): a config entry cannot replace the framework's
// System.Data.SqlClient. A connection string's server and catalog name an SQLite file:
// <folder>/<server>/<catalog>.db3, where <folder> is the appSettings key SqlServerStandInFolder
// (relative to the exe's folder; default "SqlServer"). The T-SQL that the program's SQL uses and SQLite
// lacks is handled here: ISNULL is registered as a function, and ToSqlite rewrites the two constructs
// SQLite cannot parse ("alias = case ... end" in a select list, parenthesised members of UNION ALL).
using System;
using System.Configuration;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace SqlServer
{
    public sealed class SqlServerFactory : DbProviderFactory
    {
        public static readonly SqlServerFactory Instance = new SqlServerFactory();

        static SqlServerFactory() => SqliteFunction.RegisterFunction(typeof(IsNullFunction));

        public override DbConnection CreateConnection() => new Connection();
        public override DbCommand CreateCommand() => new Command();
        public override DbParameter CreateParameter() => new SqliteParameter();
        public override DbDataAdapter CreateDataAdapter() => new DataAdapter();

        internal static string ServerFolder(string server) => Path.Combine(AppDomain.CurrentDomain.BaseDirectory,
            ConfigurationManager.AppSettings["SqlServerStandInFolder"] ?? "SqlServer", server.Replace('\\', '/'));

        static readonly RegexOptions I = RegexOptions.IgnoreCase;
        static readonly Regex IsNull = new Regex(@"\bisnull\s*\(", I);
        static readonly Regex ParenSelect = new Regex(@"(\(|\bunion\s+all)\s*\(\s*(?=select\b)", I);
        static readonly Regex AliasIs = new Regex(@"(?<=(,|\bselect)\s*)(\w+)\s*=\s*(?=case\b)", I);
        static readonly Regex CaseEnd = new Regex(@"'[^']*'|\b(case|end)\b", I);

        // ISNULL is an SQLite keyword, so the call is quoted to reach the registered function;
        // "(select ...) union all (select ...)" becomes "select * from (select ...) union all select * from (select ...)";
        // "name = case ... end" becomes "case ... end AS name".
        internal static string ToSqlite(string sql)
        {
            sql = IsNull.Replace(sql, "\"ISNULL\"(");
            sql = ParenSelect.Replace(sql, "$1 SELECT * FROM (");
            for (Match m; (m = AliasIs.Match(sql)).Success;)
            {
                sql = sql.Remove(m.Index, m.Length);
                int depth = 0;
                for (Match t = CaseEnd.Match(sql, m.Index); t.Success; t = t.NextMatch())
                {
                    if (!t.Groups[1].Success) continue;
                    depth += t.Value.Equals("case", StringComparison.OrdinalIgnoreCase) ? 1 : -1;
                    if (depth == 0) { sql = sql.Insert(t.Index + t.Length, " AS " + m.Groups[2].Value); break; }
                }
            }
            return sql;
        }
    }

    [SqliteFunction(Name = "ISNULL", Arguments = 2, FuncType = FunctionType.Scalar)]
    public sealed class IsNullFunction : SqliteFunction
    {
        public override object Invoke(object[] args) => args[0] is DBNull ? args[1] : args[0];
    }

    sealed class Connection : DbConnection
    {
        string server, catalog, connectionString;
        internal SqliteConnection Inner;

        public override string ConnectionString
        {
            get => connectionString;
            set
            {
                var b = new SqlConnectionStringBuilder(value);
                (connectionString, server, catalog) = (value, b.DataSource, b.InitialCatalog);
            }
        }
        public override string Database => catalog;
        public override string DataSource => server;
        public override string ServerVersion => Inner?.ServerVersion;
        public override ConnectionState State => Inner?.State ?? ConnectionState.Closed;

        public override void Open()
        {
            string file = Path.Combine(SqlServerFactory.ServerFolder(server), catalog + ".db3");
            if (!File.Exists(file)) throw new InvalidOperationException($"Cannot open database \"{catalog}\" on server \"{server}\".");
            Inner = new SqliteConnection("Data Source=" + file);
            Inner.Open();
        }
        public override void Close() { Inner?.Dispose(); Inner = null; }
        protected override void Dispose(bool disposing) { if (disposing) Close(); base.Dispose(disposing); }
        public override void ChangeDatabase(string databaseName) => throw new NotSupportedException();
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) => throw new NotSupportedException();
        protected override DbCommand CreateDbCommand() => new Command { Connection = this };
    }

    sealed class Command : DbCommand
    {
        readonly SqliteCommand inner = new SqliteCommand();

        public override string CommandText { get; set; }
        public override int CommandTimeout { get; set; }
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; }
        protected override DbConnection DbConnection { get; set; }
        protected override DbTransaction DbTransaction { get; set; }
        protected override DbParameterCollection DbParameterCollection => inner.Parameters;

        SqliteCommand Ready()
        {
            inner.Connection = ((Connection)Connection).Inner;
            inner.CommandText = SqlServerFactory.ToSqlite(CommandText);
            return inner;
        }
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => Ready().ExecuteReader(behavior);
        public override int ExecuteNonQuery() => Ready().ExecuteNonQuery();
        public override object ExecuteScalar() => Ready().ExecuteScalar();
        protected override DbParameter CreateDbParameter() => new SqliteParameter();
        public override void Prepare() { }
        public override void Cancel() => inner.Cancel();
    }

    sealed class DataAdapter : DbDataAdapter { }
}
