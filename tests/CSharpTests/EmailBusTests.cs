using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using PRIDALIN.KeeperCare.Business;
using Xunit;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// EmailBus's fallback branches. The endpoints come from the App.config, so the down-service
    /// cases run EmailBus in an application domain of their own whose copy of the config points
    /// the primary (and the backup) at a port nothing listens on.
    /// </summary>
    public class EmailBusTests
    {
        private const string Down = "http://127.0.0.1:1/EmailWebService.asmx";

        /// <summary>Runs EmailBus.Send with one temp file inside the domain.</summary>
        public class Sender : MarshalByRefObject
        {
            public int Send(int reportNo, string filename)
            {
                return new EmailBus().Send(reportNo, "Fallback", "<table width='100%'></table>", filename);
            }
        }

        /// <summary>
        /// Sends a new temp file through a domain whose config sends the primary to a dead port
        /// and the backup to the live primary's address, or to a dead port too.
        /// </summary>
        private static int SendWith(bool backupUp, int reportNo, out string filename)
        {
            filename = "fallback-" + reportNo + ".csv1234567";
            File.WriteAllText(Path.GetTempPath() + "\\" + filename, "\"a\",\"b\"");
            string assembly = new Uri(typeof(Sender).Assembly.CodeBase).LocalPath;
            string config = Path.Combine(Path.GetTempPath(), "fallback-" + reportNo + ".config");
            XDocument document = XDocument.Load(assembly + ".config");
            XElement primary = document.Descendants("endpoint").Single(e => (string)e.Attribute("contract") == "EmailWebService.EmailWebServiceSoap");
            XElement backup = document.Descendants("endpoint").Single(e => (string)e.Attribute("contract") == "EmailWebServiceBackup.EmailWebServiceSoap");
            backup.SetAttributeValue("address", backupUp ? (string)primary.Attribute("address") : Down);
            primary.SetAttributeValue("address", Down);
            document.Save(config);
            // Mono leaves an assembly that a child domain loads first out of this domain's
            // assembly list, where WCF looks up its contracts: load the Business assembly here first.
            _ = typeof(EmailBus).Assembly;
            AppDomain domain = AppDomain.CreateDomain("fallback", null,
                new AppDomainSetup { ApplicationBase = Path.GetDirectoryName(assembly), ConfigurationFile = config });
            try
            {
                Sender sender = (Sender)domain.CreateInstanceAndUnwrap(typeof(Sender).Assembly.FullName, typeof(Sender).FullName);
                return sender.Send(reportNo, filename);
            }
            finally
            {
                AppDomain.Unload(domain);
            }
        }

        [Fact]
        public void PrimaryDownSendsThroughBackup()
        {
            ReportMail mail = new ReportMail(csv: true, xls: false);
            Assert.Equal(1, SendWith(true, mail.ReportNo, out string filename));
            Assert.True(File.Exists(Path.Combine(mail.Message(), "fallback-" + mail.ReportNo + ".csv")));
            Assert.False(File.Exists(Path.GetTempPath() + "\\" + filename));
        }

        [Fact]
        public void BothDownReturnsTwo()
        {
            ReportMail mail = new ReportMail(csv: true, xls: false);
            Assert.Equal(2, SendWith(false, mail.ReportNo, out string filename));
            Assert.False(File.Exists(Path.GetTempPath() + "\\" + filename));
        }

        [Fact]
        public void NoRecipientSendsNothing()
        {
            ReportMail mail = new ReportMail(csv: false, xls: false, recipient: false);
            Assert.Equal(3, new EmailBus().Send(mail.ReportNo, "Nobody", "<table width='100%'></table>"));
        }
    }
}
