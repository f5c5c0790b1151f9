// Stand-in for SQL Server (not the real server): starts the TDS stand-in on loopback.
// Usage: SqlServerStandIn.exe <port> <data folder>
using System;
using System.Threading;

namespace SqlServerStandIn
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length != 2)
            {
                Console.Error.WriteLine("uso: SqlServerStandIn.exe <puerto> <carpeta de datos>");
                return 2;
            }
            var servidor = new TdsServer(int.Parse(args[0]), args[1]);
            servidor.Start();
            Console.WriteLine("SQL Server stand-in en 127.0.0.1," + servidor.Port + " datos en " + args[1]);
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }
}
