using System;
using System.IO;
using PRIDALIN.KeeperCare.Business;
using Xunit;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// One test per report e-mail job: a vend of today, the report sent through the e-mail
    /// stand-in, and what reached it. The attachment flags vary so each of EmailBus's three
    /// Send forms is used. The two reports grouped by machine and part also get the case of a
    /// machine that starts on the part the one before it ended on.
    /// </summary>
    public class ReportEmailTests
    {
        /// <summary>
        /// Covers midnight today to one millisecond before midnight tomorrow, that is 00:00:00.000
        /// to 23:59:59.999, so a vend stamped with DateTime.Now during the test falls inside.
        /// </summary>
        private static readonly DateTime from = DateTime.Today, to = DateTime.Today.AddDays(1).AddMilliseconds(-1);

        [Fact]
        public void UsageByMachine()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            // Both attachments are asked for, so Check expects exactly one .csv and one .xls
            // besides message.txt.
            mail.Check(new TransactionBus().SendUsageByMachineEmail(mail.ReportNo, from, to), csv: true, xls: true);
        }

        [Fact]
        public void UsageByMachineExtended()
        {
            ReportMail mail = new ReportMail(csv: false, xls: true).Vend();
            // Only the .xls flag is set, so a CSV in the folder fails the check.
            mail.Check(new TransactionBus().SendUsageByMachineExtEmail(mail.ReportNo, from, to), csv: false, xls: true);
        }

        [Fact]
        public void UsageByProduct()
        {
            ReportMail mail = new ReportMail(csv: true, xls: false).Vend();
            // CSV only: no workbook may arrive, and the CSV must quote the part number.
            mail.Check(new TransactionBus().SendUsageByProductEmail(mail.ReportNo, from, to), csv: true, xls: false);
        }

        [Fact]
        public void UsageByEmployee()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new TransactionBus().SendUsageByEmployeeEmail(mail.ReportNo, from, to), csv: true, xls: true);
        }

        [Fact]
        public void UsageByDepartment()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new TransactionBus().SendUsageByDepartmentEmail(mail.ReportNo, from, to), csv: true, xls: true);
        }

        [Fact]
        public void UsageByJob()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new TransactionBus().SendUsageByJobEmail(mail.ReportNo, from, to), csv: true, xls: true);
        }

        [Fact]
        public void UsageByVendor()
        {
            ReportMail mail = new ReportMail(csv: false, xls: false).Vend();
            // No attachment at all: message.txt must be the only file in the folder.
            mail.Check(new TransactionBus().SendUsageByVendorEmail(mail.ReportNo, from, to), csv: false, xls: false);
        }

        [Fact]
        public void BinInventory()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new MachineBinBus().SendBinInventoryEmail(mail.ReportNo), csv: true, xls: true);
        }

        [Fact]
        public void LowBinInventory()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new MachineBinBus().SendLowBinInventoryEmail(mail.ReportNo), csv: true, xls: true);
        }

        [Fact]
        public void LowMachineInventory()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            // Rows are grouped under a part heading, so the row that must be fully filled is the
            // one after the row holding the part number.
            mail.Check(new MachineBinBus().SendLowMachineInventoryEmail(mail.ReportNo), csv: true, xls: true, rowAfterPart: 1);
        }

        [Fact]
        public void ReorderByProduct()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            // Grouped under part headings like the low machine inventory, so the checked row is
            // again one below the part's row.
            mail.Check(new MachineBinBus().SendReorderByProductEmail(mail.ReportNo), csv: true, xls: true, rowAfterPart: 1);
        }

        /// <summary>
        /// A machine whose first part is the part the machine before it ended on still gets that
        /// part's heading, so its parts are totalled apart.
        /// </summary>
        [Theory]
        [InlineData(true)]
        [InlineData(false)]
        public void PartHeadingAfterMachineChange(bool lowMachineInventory)
        {
            // No attachments, so only the message body is checked. Vend has already given machine
            // "M" plus Tag a bin of this part.
            ReportMail mail = new ReportMail(csv: false, xls: false).Vend();
            // A second machine, whose Id is the first one's with "2" appended, holds the same part
            // in bin 1 at 2 against a minimum of 5, so it is low too. Each of the two machines
            // holds only this part.
            int machineNo = ReportMail.Sql("INSERT INTO Machines (Active, Id, IP, Port, LastModified, MachineType, PreviousMachineType) " +
                "OUTPUT inserted.MachineNo VALUES (1, @p0, '127.0.0.1', 15000, @p1, 'Keeper', 'Keeper')", "M" + mail.Tag + "2", DateTime.Now);
            ReportMail.Sql("INSERT INTO MachineBins (MachineNo, Bin, ProductNo, Capacity, CurrentQty, MinQty, LastModified, GroupVending, LimitVending, GroupNo, ItemPerDay, ItemPerWeek) " +
                "SELECT @p0, 1, ProductNo, 20, 2, 5, @p1, 0, 0, 0, 0, 0 FROM Products WHERE PartNum = @p2", machineNo, DateTime.Now, mail.Part);

            MachineBinBus machineBinBus = new MachineBinBus();
            // Result 0 means the message went out through the primary, as Check requires.
            Assert.Equal(0, lowMachineInventory ? machineBinBus.SendLowMachineInventoryEmail(mail.ReportNo) : machineBinBus.SendReorderByProductEmail(mail.ReportNo));

            string body = File.ReadAllText(Path.Combine(mail.Message(), "message.txt"));
            // Splitting on the heading text gives one more piece than there are headings. One
            // heading per machine gives three pieces and passes; a heading skipped for the second
            // machine gives two pieces and fails.
            Assert.Equal(2, body.Split(new[] { "Part #: " + mail.Part }, StringSplitOptions.None).Length - 1);
        }

        [Fact]
        public void LowProductInventory()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            // The product-level report: Vend's product has 1 on hand against a minimum of 5.
            mail.Check(new ProductBus().SendLowProductInventoryEmail(mail.ReportNo), csv: true, xls: true);
        }
    }
}
