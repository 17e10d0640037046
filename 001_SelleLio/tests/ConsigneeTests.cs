/*
 * Exercises consignee handling against the test web servers: the business layer's add, read,
 * change and delete calls, the list control's data binding, and the message boxes shown for a
 * taken code or an unreachable API. Each test first installs a WinForms synchronization context so
 * that awaited web answers resume on the test thread. It then blocks through Run, which pumps
 * messages until the task finishes. The servers come from a per-class fixture, and the SampleData
 * collection keeps these tests from running alongside the others.
 */
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using SelleLio.BusinessAcessLayer;
using SelleLio.BusinessEntity;
using SelleLio.UserInterFace;
using Xunit;

namespace SelleLio.Tests
{
    [Collection("SampleData")]
    public class ConsigneeTests : IClassFixture<ServersFixture>
    {
        readonly ConsigneeBAL consignees = new ConsigneeBAL();
        readonly ServersFixture fixture;

        public ConsigneeTests(ServersFixture fixture)
        {
            this.fixture = fixture;
        }

        /// <summary>
        /// Blocking on task.Result alone would deadlock, because continuations are posted to this
        /// thread's message queue. WaitFor therefore pumps that queue until the task completes,
        /// failing after 20 seconds.
        /// </summary>
        static T Run<T>(Task<T> task)
        {
            ServersFixture.WaitFor(() => task.IsCompleted);
            return task.Result;
        }

        /// <summary>
        /// Single throws when no consignee, or more than one, has the code, so the codes used
        /// across these tests (F1, A1, D1, D2) must stay distinct.
        /// </summary>
        ConsigneeEntity Get(string code)
        {
            return Run(consignees.GetAllConsignees()).Single(c => c.ConsigneeCode == code);
        }

        [Fact]
        public void FillDataBindsTheConsigneesOfTheApi()
        {
            ServersFixture.UseMessageLoop();
            Assert.True(Run(consignees.Addconsignee(new ConsigneeEntity { ConsigneeCode = "F1", ConsigneeName = "Tehran Water" })));
            UIConsigneeList list = new UIConsigneeList();
            Assert.True(Run(list.FillData()));
            Assert.Contains("F1 Tehran Water", ((IEnumerable<ConsigneeEntity>)list.MainGrid.DataSource).Select(c => c.ConsigneeCode + " " + c.ConsigneeName));
        }

        [Fact]
        public void ConsigneesAreAddedChangedReadAndDeleted()
        {
            ServersFixture.UseMessageLoop();
            Assert.True(Run(consignees.Addconsignee(new ConsigneeEntity { ConsigneeCode = "A1", ConsigneeName = "Roads Co", ConsigneePhone = "021-1" })));
            ConsigneeEntity added = Get("A1");
            // Joins the name read back by id with the phone of the listed record, so one assertion
            // checks both calls.
            Assert.Equal("Roads Co 021-1", Run(consignees.GetConsignee(added.ConsigneeID.Value)).ConsigneeName + " " + added.ConsigneePhone);

            added.ConsigneeName = "Roads and Bridges Co";
            Assert.True(Run(consignees.Updateconsignee(added)));
            Assert.Equal("Roads and Bridges Co", Run(consignees.GetConsignee(added.ConsigneeID.Value)).ConsigneeName);

            Assert.True(Run(consignees.Deleteconsignee(added)));
            // After deletion, the lookup by id is expected to give null rather than throw.
            Assert.Null(Run(consignees.GetConsignee(added.ConsigneeID.Value)));
            Assert.DoesNotContain(Run(consignees.GetAllConsignees()), c => c.ConsigneeCode == "A1");
        }

        [Fact]
        public void ATakenCodeIsRefusedWithAMessage()
        {
            ServersFixture.UseMessageLoop();
            using (MessageBoxCloser boxes = new MessageBoxCloser())
            {
                Assert.True(Run(consignees.Addconsignee(new ConsigneeEntity { ConsigneeCode = "D1", ConsigneeName = "First" })));
                Assert.True(Run(consignees.Addconsignee(new ConsigneeEntity { ConsigneeCode = "D2", ConsigneeName = "Second" })));
                // The duplicate add and the update that takes D1's code are each expected to
                // return false with one box, hence the count of 2 below. The closer dismisses the
                // boxes so the run does not stop on a modal dialog.
                Assert.False(Run(consignees.Addconsignee(new ConsigneeEntity { ConsigneeCode = "D1", ConsigneeName = "Again" })));
                ConsigneeEntity second = Get("D2");
                second.ConsigneeCode = "D1";
                Assert.False(Run(consignees.Updateconsignee(second)));
                Assert.Equal(2, boxes.Closed);
            }
            // D1 keeps its first name, which shows that neither refused call wrote anything.
            Assert.Equal("First", Get("D1").ConsigneeName);
        }

        [Fact]
        public void FillDataShowsAnErrorBoxWhenTheApiIsDown()
        {
            ServersFixture.UseMessageLoop();
            // Stopping the shared servers affects the rest of the class, so finally restarts them
            // even when an assertion fails.
            fixture.Servers.Stop();
            try
            {
                using (MessageBoxCloser boxes = new MessageBoxCloser())
                {
                    Assert.False(Run(new UIConsigneeList().FillData()));
                    Assert.Equal(1, boxes.Closed);
                }
            }
            finally
            {
                fixture.Servers.Start();
            }
        }
    }
}
