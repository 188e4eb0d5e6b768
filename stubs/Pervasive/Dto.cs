// Stands in for Pervasive's Distributed Tuning Objects (DTOLib2) as VAT Filer calls them: a session
// connects to this machine only, and registers a database name with its DDF and data folders.
// The names are kept in Pervasive/databases.txt under the user's application-data folder as it is
// at each call ($XDG_CONFIG_HOME, else ~/.config), one line a name: name, DDF folder, data folder,
// tab-separated; PsqlConnection and later sessions find them there again.
using System;
using System.IO;
using System.Linq;
using System.Net;

namespace DTOLib2
{
    public enum dtoResult { dtoResultOK = 0, dtoResultServerNotFound = 1 }

    public enum dtoDbFlags { dtoDbFlagDefault = 0 }

    public class DtoSession
    {
        static string file => Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Pervasive", "databases.txt");

        public DtoDatabases Databases { get; } = new DtoDatabases();

        public dtoResult Connect(string serverName, string userName, string password) =>
            string.IsNullOrEmpty(serverName) || serverName.Equals("localhost", StringComparison.OrdinalIgnoreCase)
            || serverName.Equals(Dns.GetHostName(), StringComparison.OrdinalIgnoreCase) ? dtoResult.dtoResultOK : dtoResult.dtoResultServerNotFound;

        internal static string[][] Registered() =>
            File.Exists(file) ? File.ReadAllLines(file).Select(l => l.Split('\t')).ToArray() : new string[0][];

        // The line of a registered name { name, DDF folder, data folder }, or null.
        internal static string[] Find(string name) =>
            Registered().FirstOrDefault(l => l[0].Equals(name, StringComparison.OrdinalIgnoreCase));

        internal static void Register(string name, string ddfPath, string dataPath)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(file));
            File.WriteAllLines(file, Registered().Where(l => !l[0].Equals(name, StringComparison.OrdinalIgnoreCase))
                .Select(l => string.Join("\t", l)).Concat(new[] { string.Join("\t", name, ddfPath, dataPath) }));
        }
    }

    public class DtoDatabases
    {
        // Registers the name anew (a name already there takes the new folders).
        public dtoResult Add(DtoDatabase database, string name)
        {
            DtoSession.Register(name, database.DdfPath, database.DataPath);
            return dtoResult.dtoResultOK;
        }
    }

    public class DtoDatabase
    {
        string ddfPath, dataPath;

        public string Name { get; set; }
        public dtoDbFlags Flags { get; set; }
        // With a session, the folders not set here are those registered under Name.
        public DtoSession Session { get; set; }
        public string DdfPath { get => ddfPath ?? RegisteredPath(1); set => ddfPath = value; }
        public string DataPath { get => dataPath ?? RegisteredPath(2); set => dataPath = value; }

        string RegisteredPath(int i) => Session == null ? null : DtoSession.Find(Name)?[i];
    }
}
