/*
 * Exercises the vend checks, the vend itself and the audit against rows that the constructor
 * inserts. xUnit builds a new instance for each test, so every test gets its own machine, card,
 * user, product and pair of bins. Every call identifies the machine by IP, the card by Id and the
 * bin as a string. Results are read back through Sql, the static helper imported from ReportMail,
 * which binds @p0, @p1 and so on by argument position and returns the first value as an int.
 */
using System;
using PRIDALIN.KeeperCare.Business;
using Xunit;
using static PRIDALIN.KeeperCare.CSharpTests.ReportMail;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// The calls the machines' communication server makes: a vend's checks, the vend itself and
    /// the audit. Each test adds its own machine (a unique loopback IP), card, user and product in
    /// bins 15 and 16.
    /// </summary>
    public class VendTests
    {
        private static readonly Random random = new Random();
        private readonly TransactionBus transactionBus = new TransactionBus();
        private string ip, card;
        private int machineNo, cardNo, userNo, productNo;

        /// <summary>Adds an active card with PIN 1234 and a user, and links the card to the machine.</summary>
        private string AddCard(out int newCardNo, out int newUserNo)
        {
            // "V" plus 12 hex digits of a Guid. This one value serves as the card Id and the user
            // name, and callers reuse it as a part number and a group name so that those are
            // distinct per test too.
            string id = "V" + Guid.NewGuid().ToString("N").Substring(0, 12);
            newCardNo = Sql("INSERT INTO Cards (Active, Id, PIN, LastModified) OUTPUT inserted.CardNo VALUES (1, @p0, '1234', @p1)",
                id, DateTime.Now);
            newUserNo = Sql("INSERT INTO Users (Active, Name, CardNo, LastModified, Supervisor) OUTPUT inserted.UserNo " +
                "VALUES (1, @p0, @p1, @p2, 0)", id, newCardNo, DateTime.Now);
            // Links the card to this test's machine, so IsCardValid is asked about a card that
            // belongs to the machine.
            Sql("INSERT INTO MachineCards (MachineNo, CardNo, LastModified) VALUES (@p0, @p1, @p2)", machineNo, newCardNo, DateTime.Now);
            return id;
        }

        public VendTests()
        {
            ip = $"127.{random.Next(1, 255)}.{random.Next(256)}.{random.Next(1, 255)}";
            // @p0 is used twice, so the machine's Id is its IP.
            machineNo = Sql("INSERT INTO Machines (Active, Id, IP, Port, LastModified, MachineType, PreviousMachineType) " +
                "OUTPUT inserted.MachineNo VALUES (1, @p0, @p0, 15000, @p1, 'Keeper', 'Keeper')", ip, DateTime.Now);
            card = AddCard(out cardNo, out userNo);
            // The product starts with CurrentQty 20 and Price 1.5, and its PartNum reuses the card
            // Id.
            productNo = Sql("INSERT INTO Products (Active, IsEditable, PartNum, Description, PackageQty, Price, CurrentQty, MinQty, " +
                "OrderQty, LastModified) OUTPUT inserted.ProductNo VALUES (1, 1, @p0, 'vend test', 1, 1.5, 20, 0, 0, @p1)", card, DateTime.Now);
            foreach (int bin in new[] { 15, 16 })
            {
                // Both bins hold 10 of the product out of a capacity of 20, with group and limit
                // vending turned off.
                Sql("INSERT INTO MachineBins (MachineNo, Bin, ProductNo, Capacity, CurrentQty, MinQty, LastModified, GroupVending, " +
                    "LimitVending, GroupNo, ItemPerDay, ItemPerWeek) VALUES (@p0, @p1, @p2, 20, 10, 0, @p3, 0, 0, 0, 0, 0)",
                    machineNo, bin, productNo, DateTime.Now);
            }
        }

        private int BinQty(int bin) =>
            Sql("SELECT CurrentQty FROM MachineBins WHERE MachineNo = @p0 AND Bin = @p1", machineNo, bin);

        /// <summary>Sets bin 15's columns; @p1 stands for groupNo.</summary>
        private void SetBin15(string columns, int groupNo = 0) =>
            Sql("UPDATE MachineBins SET " + columns + " WHERE MachineNo = @p0 AND Bin = 15", machineNo, groupNo);

        [Fact]
        public void VendLowersBinAndProductQtyAndAddsTransaction()
        {
            Assert.True(new MachineBus().IsMachineValid(ip));
            Assert.True(new CardBus().IsCardValid(ip, card));
            Assert.True(new CardBus().IsPINValid(card, "1234"));
            Assert.True(transactionBus.IsGroupValid(ip, card, "15"));
            Assert.True(transactionBus.IsLimitVendingValid(ip, card, "15"));
            // 0 means no product vending limit is reached; a reached limit returns that limit's
            // number instead.
            Assert.Equal(0, transactionBus.IsProductVendingLimitValid(ip, card, "15"));

            int transactionNo = transactionBus.AddTransaction(ip, card, "1234", "15");

            // One vend takes a single item from bin 15 only: the bin goes from 10 to 9, bin 16
            // stays at 10, and the product goes from 20 to 19.
            Assert.Equal(9, BinQty(15));
            Assert.Equal(10, BinQty(16));
            Assert.Equal(19, Sql("SELECT CurrentQty FROM Products WHERE ProductNo = @p0", productNo));
            Assert.Equal(1, Sql("SELECT COUNT(*) FROM Transactions WHERE TransactionNo = @p0 AND MachineNo = @p1 AND CardNo = @p2 " +
                "AND Bin = 15 AND ProductNo = @p3 AND Quantity = 1", transactionNo, machineNo, cardNo, productNo));
        }

        [Fact]
        public void UnknownCardWrongPinAndInactiveMachineAreRefused()
        {
            Assert.False(new CardBus().IsCardValid(ip, "X" + card));
            Assert.False(new CardBus().IsPINValid(card, "4321"));
            // Deactivated after the card checks, so only IsMachineValid sees the inactive machine.
            Sql("UPDATE Machines SET Active = 0 WHERE MachineNo = @p0", machineNo);
            Assert.False(new MachineBus().IsMachineValid(ip));
        }

        [Fact]
        public void GroupVendingBinRefusesCardOutsideItsGroup()
        {
            int groupNo = Sql("INSERT INTO Groups (GroupName, LastModified) OUTPUT inserted.GroupNo VALUES (@p0, @p1)", card, DateTime.Now);
            Sql("INSERT INTO GroupUsers (GroupNo, UserNo, LastModified) VALUES (@p0, @p1, @p2)", groupNo, userNo, DateTime.Now);
            SetBin15("GroupVending = 1, GroupNo = @p1", groupNo);
            // The outsider card is linked to the same machine but is not in the group, so group
            // membership is the only difference between the two cards.
            string outsider = AddCard(out _, out _);

            Assert.True(transactionBus.IsGroupValid(ip, card, "15"));
            Assert.False(transactionBus.IsGroupValid(ip, outsider, "15"));
        }

        [Fact]
        public void ReachedDailyOrWeeklyBinLimitRefuses()
        {
            // With ItemPerDay 1, the first vend is allowed and that single vend reaches the daily
            // limit.
            SetBin15("LimitVending = 1, ItemPerDay = 1, ItemPerWeek = 0");
            Assert.True(transactionBus.IsLimitVendingValid(ip, card, "15"));
            transactionBus.AddTransaction(ip, card, "1234", "15");
            Assert.False(transactionBus.IsLimitVendingValid(ip, card, "15"));

            // The same vend falls within the current week, so a weekly limit of 1 is already
            // reached.
            SetBin15("LimitVending = 1, ItemPerDay = 0, ItemPerWeek = 1");
            Assert.False(transactionBus.IsLimitVendingValid(ip, card, "15"));
            // Limits of 2 with one vend made leave room for another.
            SetBin15("LimitVending = 1, ItemPerDay = 2, ItemPerWeek = 2");
            Assert.True(transactionBus.IsLimitVendingValid(ip, card, "15"));
        }

        [Fact]
        public void ReachedProductVendingLimitRefuses()
        {
            // The limit is set on the product with LimitAmount 1, PeriodType 'D' and LimitPeriod
            // 1, so one vend is expected to reach it.
            int limitNo = Sql("INSERT INTO ProductVendingLimits (ProductNo, MachineNo, IsGroup, GroupNo, UserNo, PeriodType, LimitPeriod, " +
                "LimitAmount, Active, LastModified) OUTPUT inserted.ProductVendingLimitNo VALUES (@p0, 0, 0, 0, 0, 'D', 1, 1, 1, @p1)",
                productNo, DateTime.Now);
            Assert.Equal(0, transactionBus.IsProductVendingLimitValid(ip, card, "15"));
            transactionBus.AddTransaction(ip, card, "1234", "15");
            // Checked on bin 16, which holds the same product, so the vend from bin 15 counts
            // against this limit and the limit's own number is returned.
            Assert.Equal(limitNo, transactionBus.IsProductVendingLimitValid(ip, card, "16"));
        }

        [Fact]
        public void AuditFillAddsToTheBinAndCycSetsIt()
        {
            // Two records, each ended by \r. FILL adds 4 to bin 15 (10 becomes 14), while CYC sets
            // bin 16's quantity and capacity to 25.
            new MachineBus().ProcessAudit(machineNo, "MA5*FILL*1*15*4\rMA5*CYC*1*16*25\r\n");

            Assert.Equal(14, BinQty(15));
            Assert.Equal(25, BinQty(16));
            Assert.Equal(25, Sql("SELECT Capacity FROM MachineBins WHERE MachineNo = @p0 AND Bin = 16", machineNo));
        }
    }
}
