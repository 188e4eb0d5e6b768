// Stands in for SQL Server Management Objects (Microsoft.SqlServer.Management.Smo), with only the members
// that frmEvolutionCompanyMaster calls. The server is the SQL Server stand-in of SqlServerFactory.cs:
// a server is a folder, and its databases are the .db3 files in it.
using System;
using System.Collections.ObjectModel;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using SqlServer;

namespace Microsoft.SqlServer.Management.Smo
{
    public class Server
    {
        public ServerConnection ConnectionContext { get; } = new ServerConnection();

        public ReadOnlyCollection<Database> Databases =>
            Directory.GetFiles(SqlServerFactory.ServerFolder(ConnectionContext.ServerInstance), "*.db3")
                .Select(f => new Database(Path.GetFileNameWithoutExtension(f))).ToList().AsReadOnly();
    }

    public class ServerConnection
    {
        public string ServerInstance { get; set; }
        public int ConnectTimeout { get; set; } = 15;
        public bool LoginSecure { get; set; } = true;
        public string Login { get; set; }
        public string Password { get; set; }
        public string DatabaseName { get; set; }

        public string ConnectionString
        {
            get
            {
                var b = new SqlConnectionStringBuilder { DataSource = ServerInstance, ConnectTimeout = ConnectTimeout, IntegratedSecurity = LoginSecure };
                if (!string.IsNullOrEmpty(DatabaseName)) b.InitialCatalog = DatabaseName;
                if (!LoginSecure) (b.UserID, b.Password) = (Login, Password);
                return b.ConnectionString;
            }
        }

        public void Connect()
        {
            if (!Directory.Exists(SqlServerFactory.ServerFolder(ServerInstance)))
                throw new InvalidOperationException($"Failed to connect to server {ServerInstance}.");
        }

        public void Disconnect() { }
    }

    public class Database
    {
        public Database(string name) => Name = name;
        public string Name { get; }
    }
}
