// Stands in for the host program CM+ (setup step): writes its settings
// (HKCU\Software\VB and VBA Program Settings\CM+\Controls: DataPath, exePath) and creates its
// database ClientDB09A.mdb in the data folder, as an SQLite file with the tables and columns
// that VAT Filer reads. RegDetails gets no rows: the licence store always refuses.
using System;
using System.IO;
using Microsoft.Win32;
using Mono.Data.Sqlite;

namespace CMPlus
{
    public static class Setup
    {
        public static int Main(string[] args)
        {
            if (args.Length != 1) { Console.Error.WriteLine("usage: mono CMPlus.exe DATAFOLDER"); return 1; }
            var dataPath = Path.GetFullPath(args[0]);
            Directory.CreateDirectory(dataPath);
            using (var key = Registry.CurrentUser.CreateSubKey(@"Software\VB and VBA Program Settings\CM+\Controls"))
            {
                key.SetValue("DataPath", dataPath);
                // The host's programs folder: this exe's own, which holds no LicenceTerms.exe.
                key.SetValue("exePath", AppDomain.CurrentDomain.BaseDirectory);
            }
            var db = Path.Combine(dataPath, "ClientDB09A.mdb");
            File.Delete(db);
            using (var con = new SqliteConnection("Data Source=" + db))
            {
                con.Open();
                var cmd = con.CreateCommand();
                cmd.CommandText =
                    "CREATE TABLE RegDetails (Product LONG, Active YESNO, Submitting LONG, Number LONG, Level LONG, ExpDate DATETIME);" +
                    "CREATE TABLE SYSTEM_INFO (vf_agreement YESNO NOT NULL DEFAULT 0);" +
                    "CREATE TABLE Clientstore (ID COUNTER PRIMARY KEY);" +
                    "INSERT INTO SYSTEM_INFO (vf_agreement) VALUES (@agreement)";
                cmd.Parameters.AddWithValue("@agreement", false);
                cmd.ExecuteNonQuery();
            }
            Console.WriteLine(db);
            return 0;
        }
    }
}
