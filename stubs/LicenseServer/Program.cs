// Stands in for the licence server: starts the always-refusing SOAP service (Server.cs) as a process.
// LicenseServer.exe <port> [<seconds>]: serves on 127.0.0.1:<port> until killed, or for <seconds>.
using System;
using System.Threading;

namespace LicenseServer
{
    static class Program
    {
        static int Main(string[] args)
        {
            if (args.Length < 1 || !int.TryParse(args[0], out var port) || (args.Length > 1 && !int.TryParse(args[1], out _)))
            {
                Console.Error.WriteLine("Aufruf: LicenseServer.exe <Port> [<Sekunden>]");
                return 2;
            }
            using (var server = Server.Start(port))
            {
                Console.WriteLine("LicenseServer: http://127.0.0.1:" + server.Port + Server.ServicePath);
                Thread.Sleep(args.Length > 1 ? int.Parse(args[1]) * 1000 : Timeout.Infinite);
            }
            return 0;
        }
    }
}
