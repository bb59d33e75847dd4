// Stand-in for EAM.Network, the outside library that talks to the vending machines; it can't be
// had here. It holds only what the forms call: Send_Configuration and Send_Inventory. Each reads
// the machine's address (Machines.IP and Port) and builds the messages with the project's own
// MachineBus, sends them to the machine over TCP and waits for the machine's "ACK" line after
// each message (the framing of stubs/VendingMachine). It returns "Good" when every message was
// acknowledged, otherwise the error text the forms show (unknown machine, refused, timed out).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;
using PRIDALIN.KeeperCare.Business;

namespace EAM.Network
{
    public class S3_Client
    {
        private const int TimeoutMs = 5000;
        private readonly MachineBus machineBus = new MachineBus();

        /// <summary>Sends MachineBus.GetConfiguration (one CONFIGURE message) to the machine.</summary>
        public string Send_Configuration(int machineNo)
        {
            string config = machineBus.GetConfiguration(machineNo);
            if (config.Length == 0)
            {
                return string.Format("No configuration could be built for machine {0}.", machineNo);
            }
            return Send(machineNo, new List<string> { config });
        }

        /// <summary>Sends MachineBus.GetInventoryMsgs (one SET_INVENTORY message a bin) to the machine.</summary>
        public string Send_Inventory(int machineNo)
        {
            return Send(machineNo, machineBus.GetInventoryMsgs(machineNo));
        }

        private string Send(int machineNo, List<string> messages)
        {
            string machine = string.Format("Machine {0}", machineNo);
            try
            {
                string ip = machineBus.GetMachineIPAddress(machineNo);
                int port = machineBus.GetMachinePort(machineNo);
                machine = string.Format("Machine {0} at {1}:{2}", machineNo, ip, port);
                using (TcpClient client = new TcpClient())
                {
                    if (!client.ConnectAsync(ip, port).Wait(TimeoutMs))
                    {
                        return string.Format("{0}: no answer within {1} seconds.", machine, TimeoutMs / 1000);
                    }
                    client.SendTimeout = TimeoutMs;
                    client.ReceiveTimeout = TimeoutMs;
                    NetworkStream stream = client.GetStream();
                    StreamReader reader = new StreamReader(stream, Encoding.ASCII);
                    foreach (string message in messages)
                    {
                        byte[] bytes = Encoding.UTF8.GetBytes(message);
                        stream.Write(bytes, 0, bytes.Length);
                        string reply = reader.ReadLine();
                        if (reply != "ACK")
                        {
                            return string.Format("{0}: {1}", machine,
                                reply == null ? "closed the connection without acknowledging." : "answered \"" + reply + "\" instead of ACK.");
                        }
                    }
                }
                return "Good";
            }
            catch (System.Exception ex)
            {
                // A read or write that timed out (Mono reports it as "would block").
                SocketException socketEx = ex.GetBaseException() as SocketException;
                if (socketEx != null && (socketEx.SocketErrorCode == SocketError.TimedOut || socketEx.SocketErrorCode == SocketError.WouldBlock))
                {
                    return string.Format("{0}: no acknowledgement within {1} seconds.", machine, TimeoutMs / 1000);
                }
                return string.Format("{0}: {1}", machine, ex.GetBaseException().Message);
            }
        }
    }
}
