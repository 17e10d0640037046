/*
 * Checks VouncherBAL against the SQLite sample databases: summing voucher headers, reading lines
 * with their budget codes, storing a server number, checking a year's budget coding, and adding a
 * missing column. Each test rebuilds the databases in its constructor, so rows that one test
 * inserts or changes do not reach the next.
 */
using System;
using System.Data;
using System.Linq;
using SelleLio.BusinessAcessLayer;
using Xunit;

namespace SelleLio.Tests
{
    [Collection("SampleData")]
    public class VouncherTests
    {
        readonly VouncherBAL vouncher = new VouncherBAL();

        public VouncherTests()
        {
            SampleData.Create();
        }

        DataTable Headers()
        {
            // The header table in the DataSet that GetHeaderListVouncher_Client fills; the tests
            // read it after each fill.
            return vouncher.DataSet.Tables["TblVouncher"];
        }

        [Fact]
        public void HeadersTotalTheirLinesAndLeaveOutFieldN4Of2()
        {
            // The path names the database under the Data folder that SampleData.Create builds.
            vouncher.GetHeaderListVouncher_Client(1399, "14001", "\\Data\\V1_1399.NORTALIX");
            // Each header gives its number with the totals of its debit and credit lines. Voucher
            // 1 balances at 123456789 and voucher 2 at 5000000, and rows with FieldN4 2 are
            // absent.
            Assert.Equal(new[] { "1:123456789:123456789", "2:5000000:5000000" },
                Headers().Rows.Cast<DataRow>().Select(r => r["SAID2"] + ":" + decimal.Parse(r["SumOfDARBed"].ToString()) + ":" + decimal.Parse(r["SumOfPARBes"].ToString())));
            // Filling again replaces the rows.
            vouncher.GetHeaderListVouncher_Client(1399, "14001", "\\Data\\V1_1399.NORTALIX");
            Assert.Equal(2, Headers().Rows.Count);
        }

        [Fact]
        public void LinesCarryTheBudgetCodeOfEachKindOfAccount()
        {
            // Ledger accounts (GOID 7 lines) by the first digit of KOLID: 4, 7, other; then detail accounts likewise.
            SampleData.Execute("V1_1399.NORTALIX", "INSERT INTO [12] (SAID2, GOID, HESABID, THESABID, DARBed, PARBes) VALUES " +
                "(9, '7', 41205, NULL, 1, 0), (9, '7', 7101234, NULL, 2, 0), (9, '7', 512345, NULL, 3, 0), " +
                "(9, '4', 41205, 4120001, 0, 4), (9, '6', 512345, 71000003, 0, 5), (9, '5', 512345, 51230002, 0, 6)");
            vouncher.GetHeaderListVouncher_Client(1399, "14001", "\\Data\\V1_1399.NORTALIX");
            DataTable lines = vouncher.GetListItemVouncher(9);
            // The expected codes follow insert order. The ledger lines with accounts starting 4, 7
            // and 5 give 500, 12340 and 34500, and the detail lines likewise give 1, 3 and 30002.
            Assert.Equal(new[] { 500, 12340, 34500, 1, 3, 30002 }, lines.Rows.Cast<DataRow>().Select(r => int.Parse(r["codeHesab"].ToString())));
            // Debit and credit pass through unchanged. The distinct amounts tie each code above to
            // its inserted row and pin the order.
            Assert.Equal(new[] { "1:0", "2:0", "3:0", "0:4", "0:5", "0:6" }, lines.Rows.Cast<DataRow>().Select(r => decimal.Parse(r["DARBed"].ToString()) + ":" + decimal.Parse(r["PARBes"].ToString())));
        }

        [Fact]
        public void UpdateVouncherStoresTheServerNumberAndToday()
        {
            vouncher.GetHeaderListVouncher_Client(1399, "14001", "\\Data\\V1_1399.NORTALIX");
            // Marks voucher 2 as sent with server number 7788. Both the in-memory header row and
            // the database row change, while voucher 1 stays null.
            vouncher.UpdateVouncher(2, "7788");
            Assert.Equal("7788", Headers().Select("SAID2 = 2")[0]["SaidServer"]);
            Assert.Equal(DBNull.Value, Headers().Select("SAID2 = 1")[0]["SaidServer"]);
            Assert.Equal("7788|" + DateTime.Today.ToString("yyyy-MM-dd"), SampleData.Execute("V1_1399.NORTALIX", "SELECT SaidServer || '|' || SyncLastDate FROM [1115] WHERE SAID2 = 2"));
            // count(*) comes back as a long, hence 0L, showing that no other row got a server
            // number.
            Assert.Equal(0L, SampleData.Execute("V1_1399.NORTALIX", "SELECT count(*) FROM [1115] WHERE SAID2 <> 2 AND SaidServer IS NOT NULL"));
        }

        /// <summary>
        /// Only the unchanged database passes. Dropping or emptying T_up, setting Updated to other
        /// than 4, or marking a line's noteErorrB each yield exactly one error.
        /// </summary>
        [Theory]
        [InlineData("", true)]
        [InlineData("DROP TABLE T_up", false)]
        [InlineData("UPDATE T_up SET Updated = 3", false)]
        [InlineData("DELETE FROM T_up", false)]
        [InlineData("UPDATE [12] SET noteErorrB = 'x' WHERE TRAID = 2", false)]
        public void CodingCheckPassesOnlyWithUpdated4AndNoMarkedLine(string change, bool current)
        {
            if (change.Length > 0)
                SampleData.Execute("V1_1399.NORTALIX", change);
            var errors = vouncher.CheckDoreMaliForCodingBudget(1399, "دهیاری آبادی", "\\Data\\V1_1399.NORTALIX");
            Assert.Equal(current ? 0 : 1, errors.Count);
            // Assert.All holds trivially on the empty list of the passing case.
            Assert.All(errors, e => Assert.Equal("1399/دهیاری آبادی", e.Yearmoney + "/" + e.Roostaname));
        }

        [Fact]
        public void DoesFieldExistAddsAMissingColumnOnce()
        {
            // The schema helpers take a Jet OLE DB connection string to the V3_1401 database, not
            // the SQLite path used elsewhere.
            string connection = "Provider = Microsoft.jet.OLEDB.4.0;Data Source =" + SampleData.Folder + "\\V3_1401.NORTALIX";
            UpdateDatabaseType schema = new UpdateDatabaseType();
            // The last argument asks for the column to be added when it is missing. The first call
            // only looks and the second adds it, both reporting false; the third finds it and
            // reports true.
            Assert.False(schema.DoesFieldExist("1115", "SaidServer", connection, "Text(50)", false));
            Assert.False(schema.DoesFieldExist("1115", "SaidServer", connection, "Text(50)", true));
            Assert.True(schema.DoesFieldExist("1115", "SaidServer", connection, "Text(50)", true));
            Assert.True(schema.DoesTableExist("T_up", connection));
            Assert.False(schema.DoesTableExist("T_none", connection));
        }
    }
}
