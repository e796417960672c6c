// Stand-in for GMap.NET's map providers. No tile server can be reached here, so a provider is
// just the web-Mercator projection; the proxy settings are kept for whoever fetches.
using System.Net;
using GMap.NET.Projections;

namespace GMap.NET.MapProviders
{
    public class GMapProvider
    {
        public static IWebProxy WebProxy;
        public static ICredentials Credential;

        internal GMapProvider()
        {
        }

        public PureProjection Projection { get { return MercatorProjection.Instance; } }
    }

    public static class GMapProviders
    {
        public static readonly GMapProvider EmptyProvider = new GMapProvider();
        public static readonly GMapProvider GoogleMap = new GMapProvider();
        public static readonly GMapProvider OpenStreetMap = new GMapProvider();
        public static readonly GMapProvider BaseMapAT = new GMapProvider();
        public static readonly GMapProvider BaseMapATOrtho = new GMapProvider();
        public static readonly GMapProvider BaseMapATHybrid = new GMapProvider();
    }
}
