/*
 * Checks that SendAutoReports sends only weekly reports that are both enabled and due, and that it
 * moves a sent report's NextRunDT on by its frequency. Each test sets up its report through
 * Schedule, runs the report bus once, then reads the result back from two places: the mail folder
 * and the Reports row. The Reports row is read through NextRunDT, which queries the database
 * directly and so sees exactly what SendAutoReports wrote.
 */
using System;
using System.Configuration;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using PRIDALIN.KeeperCare.Business;
using Xunit;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// The scheduling rules the report service's job rests on, through ReportBus.SendAutoReports.
    /// Each test makes its own weekly report (a "Bin Inventory" unless it names another) with its own
    /// recipient, so only that report can send the message it looks for.
    /// </summary>
    public class ReportSchedulingTests
    {
        private static ReportMail Schedule(bool autoEnable, DateTime nextRunDT, string name = "Bin Inventory")
        {
            ReportMail mail = new ReportMail(csv: false, xls: false);
            // Parameters are numbered by argument position, so @p3 is the name even though it
            // appears second in the SET list. FrequencyNo is looked up as the 'Weekly' value of
            // the 'Report Frequency' attribute, which is why a sent report's next run is expected
            // exactly seven days later.
            ReportMail.Sql("UPDATE Reports SET AutoEnable = @p0, Name = @p3, NextRunDT = @p1, FrequencyNo = " +
                "(SELECT v.AttributeValueNo FROM AttributeValues v JOIN Attributes a ON a.AttributeNo = v.AttributeNo " +
                "WHERE a.Name = 'Report Frequency' AND v.Value = 'Weekly') WHERE ReportNo = @p2", autoEnable, nextRunDT, mail.ReportNo, name);
            return mail;
        }

        private static DateTime NextRunDT(ReportMail mail)
        {
            using (SqlConnection connection = new SqlConnection(ConfigurationManager.ConnectionStrings[
                "PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ConnectionString))
            using (SqlCommand command = new SqlCommand("SELECT NextRunDT FROM Reports WHERE ReportNo = @p0", connection))
            {
                command.Parameters.AddWithValue("@p0", mail.ReportNo);
                connection.Open();
                // The cast needs the row to exist with a non-null NextRunDT; a missing row or a
                // NULL would throw here rather than return a date.
                return (DateTime)command.ExecuteScalar();
            }
        }

        private static DateTime WholeSecondsFromNow(int hours)
        {
            DateTime value = DateTime.Now.AddHours(hours);
            // Drops the sub-second ticks, so 10:15:30.4567 becomes 10:15:30 and the exact
            // Assert.Equal on the stored NextRunDT does not hinge on fractions of a second.
            return value.AddTicks(-(value.Ticks % TimeSpan.TicksPerSecond));
        }

        [Theory]
        [InlineData("Bin Inventory", "Machine Bin Inventory Report")]
        [InlineData("Low Product Inventory", "Low Product Inventory Report")]
        public void DueReportIsSentAndMovedOnByItsFrequency(string name, string title)
        {
            // An hour in the past, so the report is already due when SendAutoReports runs.
            DateTime due = WholeSecondsFromNow(-1);
            ReportMail mail = Schedule(true, due, name);

            new ReportBus().SendAutoReports();

            Assert.Contains(title, File.ReadAllText(Path.Combine(mail.Message(), "message.txt")));
            // The next run is counted from the old due time, not from now: a report due at 09:00
            // moves to 09:00 a week later.
            Assert.Equal(due.AddDays(7), NextRunDT(mail));
        }

        [Theory]
        [InlineData(true, 1)]    // enabled, due in an hour
        [InlineData(false, -1)]  // not enabled, due an hour ago
        public void ReportNotDueOrNotEnabledIsNotSent(bool autoEnable, int hoursFromNow)
        {
            DateTime next = WholeSecondsFromNow(hoursFromNow);
            ReportMail mail = Schedule(autoEnable, next);

            new ReportBus().SendAutoReports();

            // No message folder is known for an unsent report, so every folder in the mail
            // directory is scanned for this report's own recipient.
            string folder = Environment.GetEnvironmentVariable("KEEPERCARE_MAIL_DIR");
            Assert.DoesNotContain(Directory.GetDirectories(folder),
                message => File.ReadAllText(Path.Combine(message, "message.txt")).Contains(mail.Address));
            // An unsent report keeps its NextRunDT unchanged.
            Assert.Equal(next, NextRunDT(mail));
        }
    }
}
