/*
 * Provides the shared test setup. SampleData rebuilds the SQLite sample databases from SQL
 * scripts. ServersFixture starts and stops the test web servers and pumps the WinForms message
 * loop from test threads, and MessageBoxCloser dismisses modal dialogs while counting them. Test
 * parallelization is off for the whole assembly, since all tests share one Data folder and one set
 * of servers. The SampleData collection removes the folder after its last test.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Mono.Data.Sqlite;
using StubServers;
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
            // Deleting first makes each call start from the scripts alone, discarding rows that
            // earlier tests wrote.
            if (Directory.Exists(Folder))
                Directory.Delete(Folder, true);
            Directory.CreateDirectory(Folder);
            Execute("DataLSetting.NORTALIX", File.ReadAllText(Path.Combine(Scripts, "settings.sql")));
            // Each file under years becomes a database named after it, built from the common
            // year.sql followed by that file's own statements. For example, a script named V1_1399
            // with any extension yields V1_1399.NORTALIX.
            foreach (string year in Directory.GetFiles(Path.Combine(Scripts, "years")))
                Execute(Path.GetFileNameWithoutExtension(year) + ".NORTALIX", File.ReadAllText(Path.Combine(Scripts, "year.sql")) + File.ReadAllText(year));
        }

        public static object Execute(string database, string sql)
        {
            using (SqliteConnection connection = new SqliteConnection("Data Source=" + Path.Combine(Folder, database)))
            {
                connection.Open();
                // ExecuteScalar returns the first column of the first row. This lets tests read
                // aggregates such as group_concat, or count(*), which comes back as a long.
                return new SqliteCommand(sql, connection).ExecuteScalar();
            }
        }

        public void Dispose()
        {
            if (Directory.Exists(Folder))
                Directory.Delete(Folder, true);
        }
    }

    /// <summary>The stand-in servers at the addresses of the tests' App.config.</summary>
    public class ServersFixture : IDisposable
    {
        public readonly Servers Servers = new Servers("http://127.0.0.1:8092/", "YOUR_USERNAME", "YOUR_PASSWORD");

        public ServersFixture()
        {
            Servers.Start();
        }

        public void Dispose()
        {
            Servers.Stop();
        }

        /// <summary>Lets the program's web answers arrive on this thread, as in the program's message loop.</summary>
        public static void UseMessageLoop()
        {
            SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
        }

        public static void WaitFor(Func<bool> done)
        {
            DateTime end = DateTime.Now.AddSeconds(20);
            // Each pass processes queued messages, so posted continuations and timer ticks run,
            // then sleeps 10 ms. The 20-second limit is checked before each pump.
            while (!done())
            {
                Assert.True(DateTime.Now < end, "timed out");
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }

        /// <summary>
        /// The Bar makes a Button for each item and tags it with that item, so the button is found
        /// by its Tag and clicked.
        /// </summary>
        public static void Click(PG_GeneralUI.UC_Grid grid, DevComponents.DotNetBar.ButtonItem item)
        {
            ((Button)grid.ButtonBarGrid.Controls.Cast<Control>().First(c => c.Tag == item)).PerformClick();
        }
    }

    /// <summary>Closes each message box that the program shows while it lives, and counts them.</summary>
    public sealed class MessageBoxCloser : IDisposable
    {
        /// <summary>
        /// A WinForms timer ticks on the thread that pumps messages, so boxes are closed during
        /// WaitFor's DoEvents or inside a modal dialog's own loop.
        /// </summary>
        readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 50 };
        public int Closed;

        public MessageBoxCloser()
        {
            timer.Tick += delegate
            {
                // ToList copies the matches first, because closing a form changes OpenForms while
                // the loop runs.
                foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                {
                    box.Close();
                    Closed++;
                }
            };
            timer.Start();
        }

        public void Dispose()
        {
            timer.Dispose();
        }
    }

    [CollectionDefinition("SampleData")]
    public class SampleDataCollection : ICollectionFixture<SampleData> { }
}
