// Stands in for the Jet OLE DB engine of the host program CM+: takes the Jet connection string's
// Data Source and opens that file with Mono.Data.Sqlite. The config registers it under its own
// invariant name (CMPlus.Jet): a config entry cannot replace the framework's System.Data.OleDb.
// The Jet provider and password keys are ignored. SqliteConnection and SqliteCommand are sealed
// and a SqliteCommand takes only a SqliteConnection, so both are wrapped.
using System.Data;
using System.Data.Common;
using System.IO;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace CMPlus
{
    public sealed class JetProviderFactory : DbProviderFactory
    {
        public static readonly JetProviderFactory Instance = new JetProviderFactory();
        public override DbConnection CreateConnection() => new JetConnection();
        public override DbCommand CreateCommand() => new JetCommand();
        public override DbDataAdapter CreateDataAdapter() => SqliteFactory.Instance.CreateDataAdapter();
        public override DbParameter CreateParameter() => SqliteFactory.Instance.CreateParameter();
    }

    public sealed class JetConnection : DbConnection
    {
        internal readonly SqliteConnection Inner = new SqliteConnection();
        string jet;

        public override string ConnectionString
        {
            get => jet;
            set
            {
                jet = value;
                var path = Regex.Match(value ?? "", @"Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups[1].Value.Trim();
                Inner.ConnectionString = "Data Source=" + path.Replace('\\', Path.DirectorySeparatorChar) + ";FailIfMissing=True";
            }
        }
        public override string Database => Inner.Database;
        public override string DataSource => Inner.DataSource;
        public override string ServerVersion => Inner.ServerVersion;
        public override ConnectionState State => Inner.State;
        public override void ChangeDatabase(string name) => Inner.ChangeDatabase(name);
        public override void Open() => Inner.Open();
        public override void Close() => Inner.Close();
        /// <summary>
        /// The transaction comes from the wrapped SQLite connection, so its Connection is that
        /// SqliteConnection and not this JetConnection, unlike an OleDbConnection, whose
        /// transactions report the OleDbConnection that began them.
        /// </summary>
        protected override DbTransaction BeginDbTransaction(IsolationLevel level) => Inner.BeginTransaction(level);
        protected override DbCommand CreateDbCommand() => new JetCommand { Connection = this };
        protected override void Dispose(bool disposing) { if (disposing) Inner.Dispose(); base.Dispose(disposing); }
    }

    public sealed class JetCommand : DbCommand
    {
        readonly SqliteCommand inner = (SqliteCommand)SqliteFactory.Instance.CreateCommand();
        JetConnection con;

        public override string CommandText { get => inner.CommandText; set => inner.CommandText = value; }
        public override int CommandTimeout { get => inner.CommandTimeout; set => inner.CommandTimeout = value; }
        public override CommandType CommandType { get => inner.CommandType; set => inner.CommandType = value; }
        public override UpdateRowSource UpdatedRowSource { get => inner.UpdatedRowSource; set => inner.UpdatedRowSource = value; }
        public override bool DesignTimeVisible { get; set; }
        protected override DbConnection DbConnection
        {
            get => con;
            set { con = (JetConnection)value; inner.Connection = con?.Inner; }
        }
        protected override DbParameterCollection DbParameterCollection => inner.Parameters;
        protected override DbTransaction DbTransaction { get => inner.Transaction; set => inner.Transaction = (SqliteTransaction)value; }
        public override void Cancel() => inner.Cancel();
        public override void Prepare() => inner.Prepare();
        /// <summary>
        /// These are SqliteParameter objects, bound by name where the SQL names them, whereas OleDb
        /// binds parameters by their order in the collection and ignores their names.
        /// </summary>
        protected override DbParameter CreateDbParameter() => inner.CreateParameter();
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => inner.ExecuteReader(behavior);
        public override int ExecuteNonQuery() => inner.ExecuteNonQuery();
        public override object ExecuteScalar() => inner.ExecuteScalar();
        protected override void Dispose(bool disposing) { if (disposing) inner.Dispose(); base.Dispose(disposing); }
    }
}
