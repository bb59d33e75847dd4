using System;
using PRIDALIN.KeeperCare.Business;
using Xunit;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// One test per report e-mail job: a vend of today, the report sent through the e-mail
    /// stand-in, and what reached it. The attachment flags vary so each of EmailBus's three
    /// Send forms is used.
    /// </summary>
    public class ReportEmailTests
    {
        private static readonly DateTime from = DateTime.Today, to = DateTime.Today.AddDays(1).AddMilliseconds(-1);

        [Fact]
        public void UsageByMachine()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new TransactionBus().SendUsageByMachineEmail(mail.ReportNo, from, to), csv: true, xls: true);
        }

        [Fact]
        public void UsageByMachineExtended()
        {
            ReportMail mail = new ReportMail(csv: false, xls: true).Vend();
            mail.Check(new TransactionBus().SendUsageByMachineExtEmail(mail.ReportNo, from, to), csv: false, xls: true);
        }

        [Fact]
        public void UsageByProduct()
        {
            ReportMail mail = new ReportMail(csv: true, xls: false).Vend();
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
            mail.Check(new MachineBinBus().SendLowMachineInventoryEmail(mail.ReportNo), csv: true, xls: true, rowAfterPart: 1);
        }

        [Fact]
        public void ReorderByProduct()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new MachineBinBus().SendReorderByProductEmail(mail.ReportNo), csv: true, xls: true, rowAfterPart: 1);
        }

        [Fact]
        public void LowProductInventory()
        {
            ReportMail mail = new ReportMail(csv: true, xls: true).Vend();
            mail.Check(new ProductBus().SendLowProductInventoryEmail(mail.ReportNo), csv: true, xls: true);
        }
    }
}
