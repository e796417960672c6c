// Stands in for the geocoding web service that GMapEnhanced.GMapUtils.GoogleGeocoding asks. It answers
// GET <any path>?address=<query> in the service's JSON ({"results":[{"geometry":{"location":{"lat","lng"}}}],
// "status"}) from a table of places it holds (places.txt: postcode;town;street;latitude;longitude),
// "ZERO_RESULTS" when no place fits the query, "INVALID_REQUEST" without an address. Listens on 127.0.0.1 only.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

namespace GeocodingServer
{
    public sealed class Server : IDisposable
    {
        readonly HttpListener listener = new HttpListener();
        readonly List<string[]> places;

        public int Port { get; }

        Server(int port, string placesFile)
        {
            places = File.ReadAllLines(placesFile, Encoding.UTF8)
                .Skip(1)
                .Where(l => l.Trim().Length > 0)
                .Select(l => l.Split(';').Select(f => f.Trim()).ToArray())
                .ToList();
            Port = port;
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            new Thread(Loop) { IsBackground = true, Name = "GeocodingServer" }.Start();
        }

        /// <summary>Serves the places of placesFile on 127.0.0.1:port.</summary>
        public static Server Start(int port, string placesFile) => new Server(port, placesFile);

        public void Dispose() => listener.Close();

        void Loop()
        {
            while (true)
            {
                HttpListenerContext context;
                try { context = listener.GetContext(); }
                catch (Exception) { return; } // stopped
                using (var response = context.Response)
                {
                    var body = Encoding.UTF8.GetBytes(Answer(context.Request.QueryString["address"]));
                    response.ContentType = "application/json; charset=utf-8";
                    response.ContentLength64 = body.Length;
                    response.OutputStream.Write(body, 0, body.Length);
                }
            }
        }

        /// <summary>
        /// The query is "[A-<postcode>,][<town>,]<street>[ <house number>]" (parts split by commas;
        /// the house number is not looked at). A place fits when its street matches and so do the
        /// postcode and town, where given.
        /// </summary>
        public string Answer(string address)
        {
            if (string.IsNullOrWhiteSpace(address))
            {
                return "{\"results\":[],\"status\":\"INVALID_REQUEST\"}";
            }
            var parts = address.Split(',').Select(p => p.Trim()).ToList();
            var street = Regex.Replace(parts[parts.Count - 1], @"\s+\d+\w*$", "");
            string postcode = null, town = null;
            foreach (var part in parts.Take(parts.Count - 1))
            {
                var m = Regex.Match(part, @"^(?:A-)?(\d{4})$");
                if (m.Success) postcode = m.Groups[1].Value;
                else town = part;
            }
            var place = places.FirstOrDefault(p => Same(p[2], street) && (postcode == null || p[0] == postcode) && (town == null || Same(p[1], town)));
            if (place == null)
            {
                return "{\"results\":[],\"status\":\"ZERO_RESULTS\"}";
            }
            return "{\"results\":[{\"geometry\":{\"location\":{\"lat\":" + place[3] + ",\"lng\":" + place[4] + "}}}],\"status\":\"OK\"}";
        }

        static bool Same(string a, string b) => string.Compare(a, b, CultureInfo.InvariantCulture, CompareOptions.IgnoreCase) == 0;
    }
}
