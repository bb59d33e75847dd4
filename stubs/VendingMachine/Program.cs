// Stand-in for a vending machine (a device that can't be had here). It listens on 127.0.0.1 at
// the given port, reads each message the management program sends (a message ends with "\n":
// the CONFIGURE message is "CONFIGURE*n\r<record>\r...\r\n", each inventory message is
// "SET_INVENTORY*bin*qty\r\n"), appends it as received to the log file, prints it, and answers
// every message with the line "ACK\r\n". It keeps no state and checks nothing.
//   dotnet run --project stubs/VendingMachine -- --port 15000 --log machine.log
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;

namespace VendingMachine
{
    public static class Program
    {
        private static readonly object logLock = new object();
        private static string logFile;

        public static void Main(string[] args)
        {
            int port = 15000;
            for (int i = 0; i + 1 < args.Length; i++)
            {
                if (args[i] == "--port") port = int.Parse(args[++i]);
                else if (args[i] == "--log") logFile = Path.GetFullPath(args[++i]);
            }
            if (logFile != null)
            {
                Directory.CreateDirectory(Path.GetDirectoryName(logFile));
            }

            TcpListener listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("Vending machine stand-in listening on 127.0.0.1:{0}, log {1}", port, logFile ?? "(console only)");
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                Task.Run(() => Serve(client));
            }
        }

        private static void Serve(TcpClient client)
        {
            string remote = client.Client.RemoteEndPoint.ToString();
            byte[] ack = Encoding.ASCII.GetBytes("ACK\r\n");
            using (client)
            using (NetworkStream stream = client.GetStream())
            {
                MemoryStream message = new MemoryStream();
                byte[] buffer = new byte[4096];
                int read;
                try
                {
                    while ((read = stream.Read(buffer, 0, buffer.Length)) > 0)
                    {
                        for (int i = 0; i < read; i++)
                        {
                            message.WriteByte(buffer[i]);
                            if (buffer[i] == (byte)'\n')
                            {
                                Record(remote, message.ToArray());
                                message.SetLength(0);
                                stream.Write(ack, 0, ack.Length);
                            }
                        }
                    }
                }
                catch (IOException ex)
                {
                    Console.WriteLine("{0}: {1}", remote, ex.Message);
                }
            }
        }

        private static void Record(string remote, byte[] message)
        {
            string text = Encoding.UTF8.GetString(message);
            lock (logLock)
            {
                if (logFile != null)
                {
                    File.AppendAllText(logFile, text, new UTF8Encoding(false));
                }
                Console.WriteLine("{0} {1:HH:mm:ss} {2}", remote, DateTime.Now, text.Replace("\r", "\\r").Replace("\n", "\\n"));
            }
        }
    }
}
