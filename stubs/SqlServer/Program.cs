// Stand-in for Microsoft SQL Server: speaks just enough TDS (MS-TDS, with the MC-SMP session
// layer for MARS) for this program's System.Data.SqlClient calls, and forwards each
// stored-procedure call to the MariaDB stored procedure of the same name.
// This file: command line, listening socket, one task per client connection.
using System;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Threading.Tasks;
using MySqlConnector;

static class Program
{
    static int Main(string[] args)
    {
        if (args.Length != 2 || !int.TryParse(args[0], out int port))
        {
            Console.Error.WriteLine("usage: SqlServer <listen-port> \"<MySqlConnector connection string>\"");
            return 2;
        }
        var csb = new MySqlConnectionStringBuilder(args[1])
        {
            TreatTinyAsBoolean = false,   // TINYINT(1) stays a number
            GuidFormat = MySqlGuidFormat.None, // CHAR(36) stays a string
            ConvertZeroDateTime = true,
            AllowUserVariables = true,
            DefaultCommandTimeout = 0,
            CharacterSet = "utf8mb4",
        };
        var forwarder = new Forwarder(csb.ConnectionString, csb.Database);

        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"listening on 127.0.0.1:{port}");
        Console.Out.Flush();
        int next = 0;
        while (true)
        {
            Socket s = listener.AcceptSocket();
            s.NoDelay = true;
            int id = Interlocked.Increment(ref next);
            Task.Factory.StartNew(() => new Connection(s, forwarder, id).Run(), TaskCreationOptions.LongRunning);
        }
    }
}
