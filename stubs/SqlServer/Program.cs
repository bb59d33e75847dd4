// SQL Server stand-in (stubs/SqlServer): a small TDS server on 127.0.0.1 that the project's own
// System.Data.SqlClient code connects to; it runs each batch, parameterised query and stored
// procedure on SQLite (Microsoft.Data.Sqlite). Not SQL Server: it translates only the T-SQL the
// project uses. Start:
//   dotnet run --project stubs/SqlServer -- --port 11433 --db .data/PRIDALIN.db --schema PRIDALIN.KeeperCare.Domain/database/PRIDALIN.sql
// The database file is created from the schema script when it is absent (or has no tables) and
// kept between runs.
using System.Net;
using System.Net.Sockets;

namespace SqlServerStandIn
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            int port = 11433;
            string dbPath = ".data/PRIDALIN.db", schemaPath = null;
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                switch (args[i])
                {
                    case "--port": port = int.Parse(args[i + 1]); break;
                    case "--db": dbPath = args[i + 1]; break;
                    case "--schema": schemaPath = args[i + 1]; break;
                    default: Console.Error.WriteLine("unknown option " + args[i]); return 2;
                }
            }

            Engine engine;
            try { engine = Engine.Open(dbPath, schemaPath); }
            catch (Exception e) when (e is SqlError || e is IOException || e is ArgumentException)
            {
                Console.Error.WriteLine("Cannot open the database: " + e.Message);
                return 1;
            }
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:{0}, database {1}", port, Path.GetFullPath(dbPath));
            while (true)
            {
                var client = listener.AcceptTcpClient();
                new Thread(() => new TdsSession(client, engine).Run()) { IsBackground = true }.Start();
            }
        }
    }
}
