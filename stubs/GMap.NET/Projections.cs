// Stand-in for GMap.NET's projections: PureProjection and the spherical web-Mercator projection
// (256-pixel tiles, 2^zoom tiles across), with ground resolution and great-circle distance.
using System;

namespace GMap.NET
{
    public abstract class PureProjection
    {
        /// <summary>Radius of the sphere the projection is drawn on, in metres.</summary>
        protected const double Radius = 6378137;
        protected const int TileSize = 256;

        public abstract GPoint FromLatLngToPixel(PointLatLng p, int zoom);

        public abstract PointLatLng FromPixelToLatLng(GPoint p, int zoom);

        /// <summary>Metres on the ground covered by one pixel at this zoom and latitude.</summary>
        public double GetGroundResolution(int zoom, double latitude)
        {
            return Math.Cos(latitude * Math.PI / 180) * 2 * Math.PI * Radius / ((long)TileSize << zoom);
        }

        /// <summary>Great-circle distance in kilometres.</summary>
        public double GetDistance(PointLatLng p1, PointLatLng p2)
        {
            double lat1 = p1.Lat * Math.PI / 180, lat2 = p2.Lat * Math.PI / 180;
            double dLat = lat2 - lat1, dLng = (p2.Lng - p1.Lng) * Math.PI / 180;
            double a = Math.Sin(dLat / 2) * Math.Sin(dLat / 2) + Math.Cos(lat1) * Math.Cos(lat2) * Math.Sin(dLng / 2) * Math.Sin(dLng / 2);
            return 2 * Math.Atan2(Math.Sqrt(a), Math.Sqrt(1 - a)) * Radius / 1000;
        }
    }
}

namespace GMap.NET.Projections
{
    public class MercatorProjection : PureProjection
    {
        const double MaxLat = 85.05112878;

        internal static readonly MercatorProjection Instance = new MercatorProjection();

        public override GPoint FromLatLngToPixel(PointLatLng p, int zoom)
        {
            double lat = Math.Max(-MaxLat, Math.Min(MaxLat, p.Lat));
            double lng = Math.Max(-180, Math.Min(180, p.Lng));
            double sin = Math.Sin(lat * Math.PI / 180);
            double x = (lng + 180) / 360;
            double y = 0.5 - Math.Log((1 + sin) / (1 - sin)) / (4 * Math.PI);
            long size = (long)TileSize << zoom;
            return new GPoint((long)Math.Round(x * size), (long)Math.Round(y * size));
        }

        public override PointLatLng FromPixelToLatLng(GPoint p, int zoom)
        {
            double size = (long)TileSize << zoom;
            double x = p.X / size - 0.5;
            double y = 0.5 - p.Y / size;
            return new PointLatLng(90 - 360 * Math.Atan(Math.Exp(-y * 2 * Math.PI)) / Math.PI, 360 * x);
        }

        /// <summary>
        /// Items marked ProjectionType.WebMercator hold latitude/longitude for the web-Mercator
        /// pixel grid, which is this projection's own.
        /// </summary>
        public GPoint FromWebMercatorToPixel(PointLatLng p, int zoom)
        {
            return FromLatLngToPixel(p, zoom);
        }
    }
}
