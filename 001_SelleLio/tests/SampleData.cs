using System;
using System.IO;
using System.Windows.Forms;
using Mono.Data.Sqlite;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace SelleLio.Tests
{
    /// <summary>
    /// The sample databases of stubs/data, made anew in Data next to the running program, where
    /// SelleLio looks for them; the folder is removed when the tests end.
    /// </summary>
    public class SampleData : IDisposable
    {
        public static readonly string Folder = Path.Combine(Application.StartupPath, "Data");
        static readonly string Scripts = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data");

        public static void Create()
        {
            if (Directory.Exists(Folder))
                Directory.Delete(Folder, true);
            Directory.CreateDirectory(Folder);
            Execute("DataLSetting.NORTALIX", File.ReadAllText(Path.Combine(Scripts, "settings.sql")));
            foreach (string year in Directory.GetFiles(Path.Combine(Scripts, "years")))
                Execute(Path.GetFileNameWithoutExtension(year) + ".NORTALIX", File.ReadAllText(Path.Combine(Scripts, "year.sql")) + File.ReadAllText(year));
        }

        public static object Execute(string database, string sql)
        {
            using (SqliteConnection connection = new SqliteConnection("Data Source=" + Path.Combine(Folder, database)))
            {
                connection.Open();
                return new SqliteCommand(sql, connection).ExecuteScalar();
            }
        }

        public void Dispose()
        {
            Directory.Delete(Folder, true);
        }
    }

    [CollectionDefinition("SampleData")]
    public class SampleDataCollection : ICollectionFixture<SampleData> { }
}
