/*
 * Checks address geocoding against a local geocoding server fed from places.txt beside the test
 * assembly, then against the same URL with the server stopped, and finally restores the configured
 * URL.
 */
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using GMap.NET;
using Xunit;

namespace GMapEnhanced.Tests
{
    public class GeocodingTests
    {
        [Fact]
        public void AddressSearchFindsAPlaceOrReportsTheStatus()
        {
            // Binding port 0 lets the system choose a free port; the listener stops so the server
            // can bind it.
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            // CodeBase is a URI, and LocalPath turns it into a file path.
            string places = Path.Combine(Path.GetDirectoryName(new Uri(typeof(GeocodingTests).Assembly.CodeBase).LocalPath), "places.txt");
            string url = GMapUtils.GeocodingUrl;
            string status;
            try
            {
                GMapUtils.GeocodingUrl = "http://127.0.0.1:" + port + "/maps/api/geocode/json";
                using (GeocodingServer.Server.Start(port, places))
                {
                    Assert.Equal(new PointLatLng(48.20849, 16.37312), GMapUtils.GoogleGeocoding("A-1010,Wien,Stephansplatz 1", out status));
                    Assert.Equal("OK", status);
                    Assert.True(GMapUtils.GoogleGeocoding("A-8010,Graz,Stephansplatz", out status).IsEmpty);
                    Assert.Equal("ZERO_RESULTS", status);
                }
                // With the service gone the status tells why.
                Assert.True(GMapUtils.GoogleGeocoding("A-1010,Stephansplatz", out status).IsEmpty);
                Assert.NotEqual("OK", status);
                Assert.False(string.IsNullOrEmpty(status));
            }
            finally
            {
                // GeocodingUrl is static, so it is reset even when an assertion fails, leaving
                // other tests unaffected.
                GMapUtils.GeocodingUrl = url;
            }
        }
    }
}
