// Stand-in for GMap.NET's map providers. No tile server can be reached here, so a provider is a
// name with the web-Mercator projection; the proxy settings are kept for whoever fetches.
using System.Net;
using GMap.NET.Projections;

namespace GMap.NET.MapProviders
{
    public class GMapProvider
    {
        public static IWebProxy WebProxy;
        public static ICredentials Credential;

        internal GMapProvider(string name)
        {
            Name = name;
        }

        public string Name { get; }

        public PureProjection Projection { get { return MercatorProjection.Instance; } }

        public override string ToString()
        {
            return Name;
        }
    }

    public static class GMapProviders
    {
        public static readonly GMapProvider EmptyProvider = new GMapProvider("None");
        public static readonly GMapProvider GoogleMap = new GMapProvider("GoogleMap");
        public static readonly GMapProvider OpenStreetMap = new GMapProvider("OpenStreetMap");
        public static readonly GMapProvider BaseMapAT = new GMapProvider("BaseMapAT");
        public static readonly GMapProvider BaseMapATOrtho = new GMapProvider("BaseMapATOrtho");
        public static readonly GMapProvider BaseMapATHybrid = new GMapProvider("BaseMapATHybrid");
    }
}
