/*
 * Drives PRIDALINDataSetSingleton, AttributeValueBus and the generated table adapters against the
 * database, then checks the outcome by reading rows back through new adapters or ReportMail.Sql
 * rather than through the singleton's own dataset. Every test starts with Fill_All on the same
 * shared singleton, so rows a test leaves in that dataset, saved or pending, are still there for
 * the next test. For that reason the tests run one at a time, and a refused save is undone in
 * memory. Each test names its rows with its own tag.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using PRIDALIN.KeeperCare.Business;
using PRIDALIN.KeeperCare.Domain;
using PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters;
using Xunit;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// The database as PRIDALINDataSetSingleton uses it (through the SQL Server stand-in started by
    /// run.sh): rows saved by the table adapters get the database's keys, a vend is recorded against
    /// them, a row changed by someone else since it was read is not overwritten, a location with a
    /// child is not deleted, deleting a location that was never stored deletes nothing, and a
    /// location added again after its delete is deleted again.
    /// </summary>
    public class DatabaseTests
    {
        /// <summary>
        /// Each test reads and saves through this object's PRIDALINDataSet and its Update_ methods.
        /// </summary>
        private readonly PRIDALINDataSetSingleton singleton = PRIDALINDataSetSingleton.GetInstance();
        /// <summary>
        /// "D" plus 12 hex digits of a new GUID, 13 characters in all. xUnit builds a new class
        /// instance for each test, so each test gets its own value, used as card Id, machine Id,
        /// part number and location value.
        /// </summary>
        private readonly string tag = "D" + Guid.NewGuid().ToString("N").Substring(0, 12);

        /// <summary>
        /// Adds an active card with the tag as Id and no PIN, and saves it at once. The returned
        /// row then carries the CardNo the save brought back, ready for links and for the
        /// concurrency test.
        /// </summary>
        private PRIDALINDataSet.CardsRow AddCard()
        {
            var card = singleton.PRIDALINDataSet.Cards.NewCardsRow();
            card.Active = true;
            card.Id = tag;
            card.SetPINNull();
            card.LastModified = DateTime.Now;
            singleton.PRIDALINDataSet.Cards.AddCardsRow(card);
            singleton.Update_Cards();
            return card;
        }

        [Fact]
        public void VendOnAMachineAndCardSavedThroughTheDataSetIsReadBack()
        {
            singleton.Fill_All();
            PRIDALINDataSet ds = singleton.PRIDALINDataSet;
            var random = new Random();
            // A random loopback address with first and last octets from 1 to 254, so that
            // GetMachineNo and isCardValid find this test's machine rather than one another run
            // stored.
            string ip = $"127.{random.Next(1, 255)}.{random.Next(256)}.{random.Next(1, 255)}";
            var machine = ds.Machines.NewMachinesRow();
            machine.Active = true;
            machine.Id = tag;
            machine.IP = ip;
            machine.Port = 15000;
            machine.MachineType = machine.PreviousMachineType = "Keeper";
            machine.LastModified = DateTime.Now;
            ds.Machines.AddMachinesRow(machine);
            var product = ds.Products.NewProductsRow();
            product.Active = product.IsEditable = true;
            product.PartNum = product.Description = tag;
            product.PackageQty = 1;
            product.Price = 2.5m;
            product.CurrentQty = 5;
            product.MinQty = product.OrderQty = 0;
            product.LastModified = DateTime.Now;
            ds.Products.AddProductsRow(product);
            // Machines and products are saved before the bin and the machine-card link are built,
            // so those rows copy the MachineNo and ProductNo the saves returned.
            singleton.Update_Machines();
            singleton.Update_Products();
            var card = AddCard();
            var bin = ds.MachineBins.NewMachineBinsRow();
            bin.MachineNo = machine.MachineNo;
            // This is the bin the vend below names as the string "7".
            bin.Bin = 7;
            bin.ProductNo = product.ProductNo;
            bin.Capacity = 10;
            bin.CurrentQty = 3;
            bin.MinQty = bin.GroupNo = bin.ItemPerDay = bin.ItemPerWeek = 0;
            bin.GroupVending = bin.LimitVending = false;
            bin.LastModified = DateTime.Now;
            ds.MachineBins.AddMachineBinsRow(bin);
            var link = ds.MachineCards.NewMachineCardsRow();
            link.MachineNo = machine.MachineNo;
            link.CardNo = card.CardNo;
            link.LastModified = DateTime.Now;
            ds.MachineCards.AddMachineCardsRow(link);
            singleton.Update_MachineBins();
            singleton.Update_MachineCards();

            Assert.True(machine.MachineNo > 0 && card.CardNo > 0 && product.ProductNo > 0);
            Assert.Equal(machine.MachineNo, singleton.GetMachineNo(ip));
            // The card reaches the machine only through the MachineCards row. An Id one letter
            // longer must be refused.
            Assert.True(singleton.isCardValid(ip, tag));
            Assert.False(singleton.isCardValid(ip, tag + "X"));

            // One vend from bin 7 with an empty third argument. The returned number is looked up
            // through a new adapter, so the asserts read what reached the database.
            int transactionNo = singleton.AddTransaction(ip, tag, "", "7");

            var vend = new TransactionsTableAdapter().GetData().Single(t => t.TransactionNo == transactionNo);
            Assert.Equal(new[] { machine.MachineNo, card.CardNo, 7, product.ProductNo, 1 },
                new[] { vend.MachineNo, vend.CardNo, vend.Bin, vend.ProductNo, vend.Quantity });
            Assert.True((DateTime.Now - vend.TransactionDT).Duration() < TimeSpan.FromMinutes(1));
            // Stock falls by the vend's quantity of 1 in both places: the bin goes from 3 to 2 and
            // the product from 5 to 4.
            Assert.Equal(2, new MachineBinsTableAdapter().GetData().Single(b => b.MachineBinNo == bin.MachineBinNo).CurrentQty);
            Assert.Equal(4, new ProductsTableAdapter().GetData().Single(p => p.ProductNo == product.ProductNo).CurrentQty);
        }

        [Fact]
        public void SavedRowIsSavedAgainUnlessTheDatabaseRowChangedSinceItWasRead()
        {
            singleton.Fill_All();
            var card = AddCard();
            card.PIN = "1111";
            card.LastModified = DateTime.Now;
            // Exactly one row is saved: the PIN change to the card just stored.
            Assert.Equal(1, singleton.Update_Cards());

            // Another program saves the same card in between.
            var cards = new CardsTableAdapter();
            var other = cards.GetData().Single(c => c.CardNo == card.CardNo);
            other.PIN = "2222";
            other.LastModified = DateTime.Now;
            Assert.Equal(1, cards.Update(other));

            card.PIN = "3333";
            // The singleton's row still holds the values of its last save, which no longer match
            // the database row. The save is therefore refused instead of overwriting 2222 with
            // 3333.
            Assert.Throws<DBConcurrencyException>(() => singleton.Update_Cards());
            // Drops the pending 3333 from the shared dataset. Left in place, the next Update_Cards
            // in a later test would hit the same exception.
            card.RejectChanges();
            Assert.Equal("2222", cards.GetData().Single(c => c.CardNo == card.CardNo).PIN);
        }

        [Fact]
        public void LocationWithAChildIsNotDeleted()
        {
            singleton.Fill_All();
            var bus = new AttributeValueBus();
            string customer = bus.GetAttributeValue("Customer Name");
            // The list runs from the new location up to the customer; the child's list below puts
            // its own value first, then its parent's.
            bus.AddOrUpdateLocation("New Node", tag, new List<string> { tag, customer });
            bus.AddOrUpdateLocation("New Node", tag + "C", new List<string> { tag + "C", tag, customer });

            // SQL Server error 547 is a constraint conflict: the child still refers to the parent,
            // so the database refuses the delete, and both values remain, counted as 2.
            Assert.Equal(547, Assert.Throws<SqlException>(() => bus.DeleteLocation(new List<string> { tag, customer })).Number);
            Assert.Equal(2, ReportMail.Sql("SELECT COUNT(*) FROM AttributeValues WHERE Value = @p0 OR Value = @p1", tag, tag + "C"));
        }

        [Fact]
        public void UnstoredNodeDeletesNothing()
        {
            singleton.Fill_All();
            var bus = new AttributeValueBus();
            string customer = bus.GetAttributeValue("Customer Name");
            bus.AddOrUpdateLocation("New Node", tag, new List<string> { tag, customer });
            // Counted over the whole table, so a delete of any row, not only this test's, would
            // change the count.
            int count = ReportMail.Sql("SELECT COUNT(*) FROM AttributeValues");

            // The path names a "New Node" child under the stored location. No such row was stored,
            // so the tag's own row must stay as well.
            bus.DeleteLocation(new List<string> { "New Node", tag, customer });
            Assert.Equal(count, ReportMail.Sql("SELECT COUNT(*) FROM AttributeValues"));
        }

        [Fact]
        public void LocationAddedAgainAfterItsDeleteIsDeletedAgain()
        {
            singleton.Fill_All();
            var bus = new AttributeValueBus();
            string customer = bus.GetAttributeValue("Customer Name");
            // The second round checks that a location can be added and deleted once more through
            // the same bus after its earlier row was deleted.
            for (int round = 0; round < 2; round++)
            {
                bus.AddOrUpdateLocation("New Node", tag, new List<string> { tag, customer });
                bus.DeleteLocation(new List<string> { tag, customer });
                Assert.Equal(0, ReportMail.Sql("SELECT COUNT(*) FROM AttributeValues WHERE Value = @p0", tag));
            }
        }
    }
}
