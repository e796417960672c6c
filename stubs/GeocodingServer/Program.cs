// Stands in for the geocoding web service: starts the place-table server (Server.cs) as a process.
// GeocodingServer.exe <port> [<places file>]: serves on http://127.0.0.1:<port>/ until killed; the places
// file defaults to places.txt beside the exe.
using System;
using System.IO;
using System.Threading;

namespace GeocodingServer
{
    static class Program
    {
        static int Main(string[] args)
        {
            if (args.Length < 1 || !int.TryParse(args[0], out var port))
            {
                Console.Error.WriteLine("Aufruf: GeocodingServer.exe <Port> [<Ortsdatei>]");
                return 2;
            }
            var places = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "places.txt");
            using (var server = Server.Start(port, places))
            {
                Console.WriteLine("GeocodingServer: http://127.0.0.1:" + server.Port + "/");
                Thread.Sleep(Timeout.Infinite);
            }
            return 0;
        }
    }
}
