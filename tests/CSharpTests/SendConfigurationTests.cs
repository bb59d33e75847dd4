/*
 * Drives S3_Client's configuration and inventory sends and checks both what the machine receives
 * and the result string S3_Client returns. The first test targets the listener on port 15000, and
 * the second targets a socket the test opens itself. AddMachine inserts a Machines row and then
 * refills the shared PRIDALINDataSetSingleton, so the sends can see the new machine. The first
 * test refills the singleton again after inserting its bin. Received records the machine log's
 * length before a send, so only the bytes that send added are compared with the messages
 * MachineBus builds.
 */
using System;
using System.Configuration;
using System.Data.SqlClient;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using EAM.Network;
using PRIDALIN.KeeperCare.Business;
using PRIDALIN.KeeperCare.Domain;
using Xunit;

namespace PRIDALIN.KeeperCare.CSharpTests
{
    /// <summary>
    /// Sending a machine its configuration and inventory (frmKits, frmMachineBins) through
    /// EAM.Network.S3_Client, against the machine stand-in that run.sh starts on 127.0.0.1:15000
    /// with its log at $KEEPERCARE_DATA/machine.log.
    /// </summary>
    public class SendConfigurationTests
    {
        private static readonly string connectionString = ConfigurationManager.ConnectionStrings[
            "PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ConnectionString;
        /// <summary>
        /// When KEEPERCARE_DATA is unset, the log is looked for in the current directory.
        /// </summary>
        private static readonly string machineLog = Path.Combine(
            Environment.GetEnvironmentVariable("KEEPERCARE_DATA") ?? ".", "machine.log");

        private static int Insert(string sql, int key, object value)
        {
            using (SqlConnection connection = new SqlConnection(connectionString))
            using (SqlCommand command = new SqlCommand(sql, connection))
            {
                command.Parameters.AddWithValue("@Key", key);
                command.Parameters.AddWithValue("@Value", value);
                command.Parameters.AddWithValue("@Now", DateTime.Now);
                connection.Open();
                return Convert.ToInt32(command.ExecuteScalar());
            }
        }

        /// <summary>Adds an active Keeper machine at 127.0.0.1 and the given port, as frmMachines does.</summary>
        private static int AddMachine(int port)
        {
            // The port goes in as @Key. The Id is "send-" plus the first 20 hex digits of a new
            // Guid, so every call adds a distinct machine.
            int machineNo = Insert(
                "INSERT INTO Machines (Active, Id, IP, Port, LastModified, MachineType, PreviousMachineType) " +
                "OUTPUT inserted.MachineNo VALUES (1, @Value, '127.0.0.1', @Key, @Now, 'Keeper', 'new')",
                port, "send-" + Guid.NewGuid().ToString("N").Substring(0, 20));
            PRIDALINDataSetSingleton.GetInstance().Fill_All();
            return machineNo;
        }

        /// <summary>What the machine stand-in logs while the action runs.</summary>
        private static string Received(Func<string> send, string expectedResult)
        {
            // A missing log counts as length 0, so the whole file is then taken as this send's
            // output.
            long start = File.Exists(machineLog) ? new FileInfo(machineLog).Length : 0;
            Assert.Equal(expectedResult, send());
            byte[] log = File.ReadAllBytes(machineLog);
            // Decodes only the bytes from start to the end of the file; for example, a log that
            // grows from 1200 to 1500 bytes yields the last 300 bytes.
            return Encoding.UTF8.GetString(log, (int)start, log.Length - (int)start);
        }

        [Fact]
        public void MachineReceivesItsConfigurationAndOneInventoryLinePerBin()
        {
            int machineNo = AddMachine(15000);
            MachineBus machineBus = new MachineBus();
            // The inventory checks below count on the bins this call adds together with bin 800:
            // 71 lines, ending with bin 79 and then bin 800.
            machineBus.AddMachineBins(machineNo);
            // A drawer bin (800 and up) and kit 003 holding bins 15 and 12, in that order.
            Insert("INSERT INTO MachineBins (MachineNo, Bin, ProductNo, Capacity, CurrentQty, MinQty, LastModified, " +
                "GroupVending, LimitVending, GroupNo, ItemPerDay, ItemPerWeek) " +
                "OUTPUT inserted.MachineBinNo VALUES (@Key, @Value, 1, 6, 2, 1, @Now, 0, 0, 0, 0, 99)", machineNo, 800);
            // Refilled before the kit rows are added, so bin 800 is part of the cached data that
            // the configuration is built from.
            PRIDALINDataSetSingleton.GetInstance().Fill_All();
            int machineKitNo = Insert("INSERT INTO MachineKits (MachineNo, Kit, LastModified) " +
                "OUTPUT inserted.MachineKitNo VALUES (@Key, @Value, @Now)", machineNo, "003");
            Insert("INSERT INTO KitBins (MachineKitNo, BinNo, Position, LastModified) " +
                "OUTPUT inserted.KitBinNo VALUES (@Key, @Value, 1, @Now)", machineKitNo, 15);
            Insert("INSERT INTO KitBins (MachineKitNo, BinNo, Position, LastModified) " +
                "OUTPUT inserted.KitBinNo VALUES (@Key, @Value, 2, @Now)", machineKitNo, 12);
            S3_Client s3Client = new S3_Client();

            // The received bytes must equal GetConfiguration's text exactly, so the machine gets
            // the message verbatim.
            string configuration = Received(() => s3Client.Send_Configuration(machineNo), "Good");
            Assert.Equal(machineBus.GetConfiguration(machineNo), configuration);
            Assert.StartsWith("CONFIGURE*26\r", configuration);
            // The 6 in this line is the capacity inserted for bin 800.
            Assert.Contains("\rCFGPI*800*0*6*0*0*0\r", configuration);
            // Kit 003 lists its bins in Position order, 15 then 12, while kits 002 and 004 appear
            // with no bin list.
            Assert.Contains("\rMC5*KIT*002\rMC5*KIT*003*15*12\rMC5*KIT*004\r", configuration);

            string inventory = Received(() => s3Client.Send_Inventory(machineNo), "Good");
            Assert.Equal(string.Concat(machineBus.GetInventoryMsgs(machineNo)), inventory);
            // Every inventory line ends with "\r\n", so splitting on '\n' leaves one empty
            // trailing piece. Subtracting 1 therefore gives the line count.
            Assert.Equal(71, inventory.Split('\n').Length - 1);
            // The 2 is bin 800's CurrentQty from the insert above.
            Assert.EndsWith("SET_INVENTORY*79*0\r\nSET_INVENTORY*800*2\r\n", inventory);
        }

        [Theory]
        [InlineData(false)] // nobody listens: the connection is refused
        [InlineData(true)]  // the machine takes the connection but never acknowledges
        public void MachineThatDoesNotAcknowledgeGivesTheErrorText(bool listening)
        {
            // Port 0 lets the system pick a free port, which is read back on the next line.
            TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            try
            {
                if (!listening)
                {
                    // Stopping before the send releases the port, so the connection is refused. In
                    // the listening case, the connection is accepted but nothing is ever read or
                    // answered.
                    listener.Stop();
                }
                int machineNo = AddMachine(port);

                string result = new S3_Client().Send_Configuration(machineNo);

                // Only the prefix naming the machine, IP and port is fixed; the error text after
                // it varies with the failure.
                Assert.StartsWith("Machine " + machineNo + " at 127.0.0.1:" + port + ": ", result);
            }
            finally
            {
                // Releases the port in both cases, including when an assertion fails.
                listener.Stop();
            }
        }
    }
}
