/*
 * Checks the year tree that UIYearMoney fills from the sample databases: county, village and year
 * nodes, the sent counts and colours of years, how ticking nodes flags rows of ListDehyariha for
 * sending, and what the selected year node yields. The constructor rebuilds the data and fills the
 * tree before each test.
 */
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using SelleLio.UserInterFace;
using Xunit;

namespace SelleLio.Tests
{
    [Collection("SampleData")]
    public class YearTreeTests
    {
        readonly UIYearMoney years = new UIYearMoney();

        public YearTreeTests()
        {
            SampleData.Create();
            years.Fill();
        }

        TreeNode Village(int county, int village)
        {
            return years.treeView1.Nodes[county].Nodes[village];
        }

        [Fact]
        public void FillShowsCountiesVillagesAndYearsWithWhatWasSent()
        {
            Assert.Equal(new[] { "شهرستان البرز", "شهرستان طالقان" }, years.treeView1.Nodes.Cast<TreeNode>().Select(n => n.Text));
            Assert.Equal(new[] { "دهیاری آبادی", "دهیاری باغستان" }, years.treeView1.Nodes[0].Nodes.Cast<TreeNode>().Select(n => n.Text));
            // Three years whose vouchers are none, all and some of them already sent.
            TreeNode none = Village(0, 0).Nodes[0], all = Village(0, 0).Nodes[1], some = Village(0, 1).Nodes[0];
            Assert.Equal("1399", none.Text);
            // The text shows sent/total. With 2 of 2 the node is dark green and with 1 of 3 dark
            // red, while a year with nothing sent keeps its plain text and colour.
            Assert.Equal(" (2/2قبلا ارسال شده)1400", all.Text);
            Assert.Equal(" (1/3قبلا ارسال شده)1400", some.Text);
            Assert.Equal(Color.DarkGreen, all.ForeColor);
            Assert.Equal(Color.DarkRed, some.ForeColor);
            Assert.NotEqual(Color.DarkGreen, none.ForeColor);
            // Flag2 = True leaves the year 1398 of the third village out.
            Assert.Equal(new[] { "1401" }, Village(1, 0).Nodes.Cast<TreeNode>().Select(n => n.Text));
            Assert.Equal(4, years.ListDehyariha.Rows.Count);
            // Filling gave every year database the columns of a sent voucher.
            Assert.Equal(0L, SampleData.Execute("V1_1399.NORTALIX", "SELECT count(*) FROM [1115] WHERE SaidServer IS NOT NULL OR SyncLastDate IS NOT NULL"));
        }

        [Fact]
        public void TickingAVillageTicksItsYearsForSending()
        {
            Village(0, 0).Checked = true;
            Assert.All(Village(0, 0).Nodes.Cast<TreeNode>(), n => Assert.True(n.Checked));
            // Ticking a village ticks each of its year nodes and sets ErsalWeb on their rows.
            Assert.Equal(new[] { "1399", "1400" }, years.ListDehyariha.Select("ErsalWeb = true").Select(r => r["Years"].ToString()));

            // Ticking the county and then unticking 1399 of the first village leaves both 1400
            // rows flagged, told apart by their company code FieldT1.
            years.treeView1.Nodes[0].Checked = true;
            Village(0, 0).Nodes[0].Checked = false;
            Assert.Equal(new[] { "14001/1400", "14002/1400" }, years.ListDehyariha.Select("ErsalWeb = true").Select(r => r["FieldT1"] + "/" + r["Years"]));
        }

        [Fact]
        public void SelectedYearGivesItsYearDatabaseAndVillage()
        {
            // YearMoney is null until a year node is selected.
            Assert.Null(years.YearMoney);
            // Selecting 1400 of the second village gives its database path and the company code
            // 14002.
            years.treeView1.SelectedNode = Village(0, 1).Nodes[0];
            Assert.Equal(1400, years.YearMoney);
            Assert.Equal("\\Data\\V2_1400.NORTALIX", years.DbPath);
            Assert.Equal("14002", years.CompId);
        }
    }
}
