/*
 * Drives voucher synchronisation end to end. UISyncData reads the chosen years' vouchers from the
 * sample databases, and the licence service refuses each village. The tests then set the village
 * code by reflection and call the private continuation, so sign-in and sending go on against the
 * test servers. Errors arrive in the list passed by ref, and the tests wait on its count to know
 * that a step is done. The constructor clears the received documents and rebuilds the sample data,
 * so each test starts from the scripts.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Newtonsoft.Json.Linq;
using SelleLio.UserInterFace;
using Xunit;

namespace SelleLio.Tests
{
    [Collection("SampleData")]
    public class SyncTests : IClassFixture<ServersFixture>
    {
        const string NotOnTheList = "دهیاری مورد نظر در لیست شما جهت ارسال اطلاعات قرار ندارد.";
        readonly StubServers.Servers servers;
        readonly UISyncData sync = new UISyncData();
        /// <summary>
        /// Passed by ref to StartSync; the tests read its count and entries to follow the run.
        /// </summary>
        List<Dummyinfo> errors = new List<Dummyinfo>();

        public SyncTests(ServersFixture fixture)
        {
            servers = fixture.Servers;
            servers.Documents.Clear();
            SampleData.Create();
        }

        DataTable Years(string filter)
        {
            UIYearMoney years = new UIYearMoney();
            years.Fill();
            // Select applies a DataTable filter expression to the rows that Fill loaded.
            // CopyToDataTable throws when no row matches.
            return years.ListDehyariha.Select(filter).CopyToDataTable();
        }

        string Counter(string name)
        {
            return sync.Controls[name].Text;
        }

        /// <summary>
        /// Waits for the licence service's refusal, then goes on as after an accepting answer, which
        /// would have given the village code.
        /// </summary>
        void GoOnBehindTheLicenceCheck(int refusals)
        {
            ServersFixture.WaitFor(() => errors.Count == refusals);
            Assert.Equal(NotOnTheList, errors.Last().errdescription);
            // The village code is V plus the refusal count, so the first village sends as V1 and
            // the second as V2, matching the documents expected below.
            typeof(UISyncData).GetField("_VillageCode", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(sync, "V" + refusals);
            typeof(UISyncData).GetMethod("CheckForAutorizevezarat", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(sync, null);
        }

        static string Summary(JObject doc)
        {
            // Flattens a received document to its village, year, date and each detail line as
            // code:debit:credit, so that documents compare as strings, e.g. "V1 1399 2020-04-03
            // 12340:123456789:0 1:0:123456789".
            return doc["VillageCode"] + " " + doc["FinancialYear"] + " " + ((DateTime)doc["DocDate"]).ToString("yyyy-MM-dd") + " " +
                string.Join(" ", doc["DocDetails"].Select(d => d["HeadLineCode"] + ":" + (decimal)d["Debtor"] + ":" + (decimal)d["Creditor"]));
        }

        [Fact]
        public void VouchersOfTwoYearsReachTheMinistryAndAreMarkedSent()
        {
            ServersFixture.UseMessageLoop();
            // The filter picks the year 1399 and the company code 14002. Right after StartSync the
            // counters show two vouchers, none sent and two queued, although four are sent in all.
            sync.StartSync(Years("Years = 1399 OR FieldT1 = '14002'"), "SERIAL", ref errors);
            Assert.Equal(new[] { "2", "0", "2" }, new[] { Counter("labelTotalSanad"), Counter("labelSended"), Counter("labelInQuee") });

            GoOnBehindTheLicenceCheck(1);
            // A second error marks the second village's licence refusal. By then the first
            // village's two documents must already be on the server.
            ServersFixture.WaitFor(() => errors.Count == 2);
            Assert.Equal(2, servers.Documents.Count);
            GoOnBehindTheLicenceCheck(2);
            // Both conditions are awaited together, so neither is checked before the last upload
            // finishes.
            ServersFixture.WaitFor(() => servers.Documents.Count == 4 && Counter("labelInQuee") == "0");

            Assert.Equal(new[]
            {
                "V1 1399 2020-04-03 12340:123456789:0 1:0:123456789",
                "V1 1399 2020-05-09 45670:5000000:0 30002:0:5000000",
                "V2 1400 2021-03-30 45670:320000:0 1:0:320000",
                "V2 1400 2021-06-10 12340:1500000:0 1:0:1500000",
            }, servers.Documents.Select(Summary));
            string today = DateTime.Today.ToString("yyyy-MM-dd");
            // Only rows whose FieldN4 is not 2 were sent, and each got its server number and
            // today's date.
            Assert.Equal("1001 " + today + ",1002 " + today, SampleData.Execute("V1_1399.NORTALIX", "SELECT group_concat(SaidServer || ' ' || SyncLastDate) FROM [1115] WHERE FieldN4 <> 2"));
            // 610 was already in the rows before sending (the tree shows that year as 1 of 3
            // sent). 1003 and 1004 continue after the first village's 1001 and 1002.
            Assert.Equal("610,1003,1004", SampleData.Execute("V2_1400.NORTALIX", "SELECT group_concat(SaidServer) FROM [1115]"));
        }

        [Fact]
        public void RefusedSignInLogsItsErrorAndSendsNothing()
        {
            // A wrong password makes the servers refuse sign-in. Finally restores it because the
            // servers are shared across the class.
            servers.Password = "another";
            try
            {
                ServersFixture.UseMessageLoop();
                sync.StartSync(Years("Years = 1399"), "SERIAL", ref errors);
                GoOnBehindTheLicenceCheck(1);
                ServersFixture.WaitFor(() => errors.Count == 2);
                // The first error is the licence refusal and the second the sign-in refusal.
                Assert.StartsWith("InValid DataLoginToken", errors[1].errdescription);
                Assert.Empty(servers.Documents);
            }
            finally
            {
                servers.Password = "YOUR_PASSWORD";
            }
        }

        [Fact]
        public void RefusedOrFailedDocumentLogsItsErrorAndStaysUnsent()
        {
            ServersFixture.UseMessageLoop();
            sync.StartSync(Years("Years = 1399"), "SERIAL", ref errors);
            ServersFixture.WaitFor(() => errors.Count == 1);
            // Waits past the licence refusal, then plants a token that the server rejects and
            // calls the private send routine directly.
            typeof(UISyncData).GetField("_DataTokenUser", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(sync, "a token the server no longer accepts");
            MethodInfo send = typeof(UISyncData).GetMethod("BackgroundProcessLogicMethod", BindingFlags.NonPublic | BindingFlags.Instance);
            send.Invoke(sync, null);
            ServersFixture.WaitFor(() => errors.Count == 2);
            // The server's Forbidden status is appended to the send error text.
            Assert.Equal("ارسال سند به سرور وزارت خانه انجام نشد.Forbidden", errors[1].errdescription);

            // With the servers stopped, the same call fails at the connection, so only the prefix
            // of the text is fixed.
            servers.Stop();
            try
            {
                send.Invoke(sync, null);
                ServersFixture.WaitFor(() => errors.Count == 3);
                Assert.StartsWith("ارسال سند به سرور وزارت خانه انجام نشد.", errors[2].errdescription);
            }
            finally
            {
                servers.Start();
            }
            Assert.Empty(servers.Documents);
            // Both vouchers stay queued after the two failures.
            Assert.Equal("2", Counter("labelInQuee"));
        }

        [Fact]
        public void SendLeavesOutAYearWithOutOfDateCodingAndLogsTheErrors()
        {
            ServersFixture.UseMessageLoop();
            using (Pfrm_ListDehyari form = new Pfrm_ListDehyari())
            {
                form.Show();
                UIYearMoney years = (UIYearMoney)form.Controls["uiYearMoney1"];
                Control panel = form.Controls["uIsendingData1"];
                UIErrShowLog log = (UIErrShowLog)form.Controls["uiErrShowLog1"];
                Button send = (Button)form.Controls["buttonSend"];

                // With nothing ticked, Send leaves the sending panel hidden.
                send.PerformClick();
                Assert.False(panel.Visible);

                // Ticks year 1399 of the first village and the whole second county, whose only
                // year is 1401.
                years.treeView1.Nodes[0].Nodes[0].Nodes[0].Checked = true;
                years.treeView1.Nodes[1].Checked = true;
                send.PerformClick();
                Assert.True(panel.Visible && log.Visible);
                Assert.Equal("دهیاری آبادی دوره مالی1399", panel.Controls["labelCaption"].Text);
                // The 1401 year fails the coding check and is logged instead of sent, while 1399
                // goes ahead to the panel.
                Assert.Equal(new[] { "1401 دهیاری چشمه" }, log.ErrorCollectioninfos.Rows.Cast<DataRow>().Select(r => r["Yearmoney"] + " " + r["Roostaname"]));
                Assert.StartsWith("کدینگ بودجه", log.ErrorCollectioninfos.Rows[0]["errdescription"].ToString());

                // Each poll clicks the log's refresh button, until the licence refusal for 1399
                // shows as a second row.
                ServersFixture.WaitFor(() => { ServersFixture.Click(log, log.ButtonRefreshgrid); return log.ErrorCollectioninfos.Rows.Count == 2; });
                Assert.Equal(NotOnTheList + " 1399", log.ErrorCollectioninfos.Rows[1]["errdescription"] + " " + log.ErrorCollectioninfos.Rows[1]["Yearmoney"]);
            }
        }
    }
}
