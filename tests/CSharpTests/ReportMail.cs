using System;
using System.Configuration;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using Xunit;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// Shared setup of the report e-mail tests: a report of its own with one recipient, the rows
    /// one vend today puts in every report (vendor, low-stock product, machine and bin, card, user
    /// in a department, job, transaction), and the message that reached the e-mail stand-in's
    /// folder (KEEPERCARE_MAIL_DIR) for that recipient.
    /// </summary>
    public class ReportMail
    {
        private static readonly string connectionString = ConfigurationManager.ConnectionStrings[
            "PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ConnectionString;

        public readonly string Tag = Guid.NewGuid().ToString("N").Substring(0, 10);
        public readonly int ReportNo;
        public string Address => Tag + "@example.com";
        public string Part => "P" + Tag;

        /// <summary>Runs the SQL with @p0, @p1 … bound to the values; returns the first column as an int.</summary>
        public static int Sql(string sql, params object[] values)
        {
            using (SqlConnection connection = new SqlConnection(connectionString))
            using (SqlCommand command = new SqlCommand(sql, connection))
            {
                for (int i = 0; i < values.Length; i++)
                {
                    command.Parameters.AddWithValue("@p" + i, values[i]);
                }
                connection.Open();
                object result = command.ExecuteScalar();
                return result == null || result is DBNull ? 0 : Convert.ToInt32(result);
            }
        }

        /// <summary>A report with the two attachment flags and, unless told otherwise, one recipient.</summary>
        public ReportMail(bool csv, bool xls, bool recipient = true)
        {
            DateTime now = DateTime.Now;
            ReportNo = Sql("INSERT INTO Reports (AutoEnable, Name, LastModified, attachmentXLS, attachmentCSV) OUTPUT inserted.ReportNo " +
                "VALUES (0, @p0, @p1, @p2, @p3)", "Test " + Tag, now, xls, csv);
            if (recipient)
            {
                int emailAddressNo = Sql("INSERT INTO EmailAddresses (Address, LastModified) OUTPUT inserted.EmailAddressNo VALUES (@p0, @p1)", Address, now);
                Sql("INSERT INTO ReportEmails (ReportNo, EmailAddressNo, LastModified) VALUES (@p0, @p1, @p2)", ReportNo, emailAddressNo, now);
            }
        }

        /// <summary>Adds one vend of a new product, now, whose stock is below its minimum in the product and the bin.</summary>
        public ReportMail Vend()
        {
            DateTime now = DateTime.Now;
            int vendorNo = Sql("INSERT INTO Vendors (Active, Name, Phone, LastModified) OUTPUT inserted.VendorNo VALUES (1, @p0, '555-0100', @p1)", "Vendor " + Tag, now);
            int productNo = Sql("INSERT INTO Products (Active, IsEditable, PartNum, Description, VendorNo, PackageQty, Price, CurrentQty, MinQty, OrderQty, LastModified) " +
                "OUTPUT inserted.ProductNo VALUES (1, 1, @p0, @p1, @p2, 2, 1.5, 1, 5, 10, @p3)", Part, "Gloves " + Tag, vendorNo, now);
            int machineNo = Sql("INSERT INTO Machines (Active, Id, IP, Port, LastModified, MachineType, PreviousMachineType) " +
                "OUTPUT inserted.MachineNo VALUES (1, @p0, '127.0.0.1', 15000, @p1, 'Keeper', 'Keeper')", "M" + Tag, now);
            Sql("INSERT INTO MachineBins (MachineNo, Bin, ProductNo, Capacity, CurrentQty, MinQty, LastModified, GroupVending, LimitVending, GroupNo, ItemPerDay, ItemPerWeek) " +
                "VALUES (@p0, 1, @p1, 20, 2, 5, @p2, 0, 0, 0, 0, 0)", machineNo, productNo, now);
            int cardNo = Sql("INSERT INTO Cards (Active, Id, LastModified) OUTPUT inserted.CardNo VALUES (1, @p0, @p1)", "C" + Tag, now);
            int deptNo = Sql("INSERT INTO AttributeValues (AttributeNo, Value, ValueType, ParentEligible, LastModified) OUTPUT inserted.AttributeValueNo " +
                "SELECT AttributeNo, @p0, 'string', 0, @p1 FROM Attributes WHERE Name = 'Customer Department'", "Dept " + Tag, now);
            Sql("INSERT INTO Users (Active, Name, CardNo, DeptNo, LastModified, Supervisor) VALUES (1, @p0, @p1, @p2, @p3, 0)", "User " + Tag, cardNo, deptNo, now);
            int transactionNo = Sql("INSERT INTO Transactions (TransactionDT, MachineNo, CardNo, Bin, ProductNo, Quantity, LastModified) " +
                "OUTPUT inserted.TransactionNo VALUES (@p0, @p1, @p2, 1, @p3, 1, @p0)", now, machineNo, cardNo, productNo);
            int jobNo = Sql("INSERT INTO Jobs (Active, Job, Description, LastModified) OUTPUT inserted.JobNo VALUES (1, @p0, @p1, @p2)", "J" + Tag, "Job " + Tag, now);
            Sql("INSERT INTO TransactionJobs (TransactionNo, JobNo, LastModified) VALUES (@p0, @p1, @p2)", transactionNo, jobNo, now);
            return this;
        }

        /// <summary>The folder the e-mail stand-in wrote the one message to this report's recipient in.</summary>
        public string Message()
        {
            string mail = Environment.GetEnvironmentVariable("KEEPERCARE_MAIL_DIR");
            return Directory.GetDirectories(mail).Single(folder => File.ReadAllText(Path.Combine(folder, "message.txt")).Contains("\nTo: " + Address + "\n"));
        }

        /// <summary>
        /// Checks the message: sent by the primary (result 0), the HTML table with the vend's part
        /// number, exactly the attachments the flags ask for (names without the temp suffix), the
        /// part number in the CSV, and in the .xls the header row and the part's row (or, for
        /// reports grouped under a part heading, the row after it) with every cell filled.
        /// </summary>
        public void Check(int result, bool csv, bool xls, int rowAfterPart = 0)
        {
            Assert.Equal(0, result);
            string folder = Message();
            string body = File.ReadAllText(Path.Combine(folder, "message.txt"));
            Assert.Contains("<table width='100%'", body);
            Assert.Contains(Part, body);
            string[] expected = new[] { csv ? ".csv" : null, xls ? ".xls" : null }.Where(e => e != null).ToArray();
            Assert.Equal(expected, Directory.GetFiles(folder).Select(Path.GetExtension).Where(e => e != ".txt").OrderBy(e => e));
            if (csv)
            {
                Assert.Contains("\"" + Part + "\"", File.ReadAllText(Directory.GetFiles(folder, "*.csv").Single()));
            }
            if (xls)
            {
                ISheet sheet;
                using (FileStream stream = File.OpenRead(Directory.GetFiles(folder, "*.xls").Single()))
                {
                    sheet = new HSSFWorkbook(stream).GetSheetAt(0);
                }
                IRow header = sheet.GetRow(5);
                void Whole(IRow row)
                {
                    for (int column = 0; column < header.LastCellNum; column++)
                    {
                        Assert.False(string.IsNullOrWhiteSpace(row.GetCell(column)?.ToString()), $"row {row.RowNum} has no cell {column}");
                    }
                }
                Whole(header);
                Whole(sheet.GetRow(Enumerable.Range(6, sheet.LastRowNum - 5)
                    .First(r => sheet.GetRow(r) != null && sheet.GetRow(r).Cells.Any(c => c.ToString().EndsWith(Part))) + rowAfterPart));
            }
        }
    }
}
