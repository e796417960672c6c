using System;
using System.Collections.Generic;
using System.Configuration;
using System.Drawing;
using System.IO;
using System.Net;
using System.Text;
using System.Windows.Forms;
using GMap.NET;
using GMap.NET.MapProviders;
using GMapEnhanced.Geocoding;
using Newtonsoft.Json;

namespace GMapEnhanced
{
    /// <summary>
    /// Geometry on the map's sphere (the web-Mercator sphere, positions in degrees), polylines,
    /// cursors and the address search.
    /// </summary>
    public static class GMapUtils
    {
        const double EarthRadiusKm = 6378.137;
        const double OnSegmentTolerance = 1e-9;

        /// <summary>
        /// Address of the geocoding service. Taken from the appSettings key "GeocodingUrl" of the
        /// program's config file when it is there, else the public service.
        /// </summary>
        public static string GeocodingUrl { get; set; } =
            ConfigurationManager.AppSettings["GeocodingUrl"] ?? "https://maps.googleapis.com/maps/api/geocode/json";

        public static double ToRadians(double degrees)
        {
            return degrees * Math.PI / 180;
        }

        /// <summary>Great-circle distance in metres.</summary>
        public static double GetDistanceInMeterWebMercator(PointLatLng p1, PointLatLng p2)
        {
            return GMapProviders.EmptyProvider.Projection.GetDistance(p1, p2) * 1000;
        }

        /// <summary>Initial bearing from p1 to p2 in degrees clockwise from north (0 to 360).</summary>
        public static double GetBearingWebMercator(PointLatLng p1, PointLatLng p2)
        {
            double lat1 = ToRadians(p1.Lat), lat2 = ToRadians(p2.Lat), dLng = ToRadians(p2.Lng - p1.Lng);
            double y = Math.Sin(dLng) * Math.Cos(lat2);
            double x = Math.Cos(lat1) * Math.Sin(lat2) - Math.Sin(lat1) * Math.Cos(lat2) * Math.Cos(dLng);
            return (Math.Atan2(y, x) * 180 / Math.PI + 360) % 360;
        }

        /// <summary>The point reached from start along a great circle with the given bearing (degrees) after distanceInKm.</summary>
        public static PointLatLng GetPointWebMercatorFromStartPoint(PointLatLng start, double bearing, double distanceInKm)
        {
            double d = distanceInKm / EarthRadiusKm, b = ToRadians(bearing);
            double lat1 = ToRadians(start.Lat), lng1 = ToRadians(start.Lng);
            double lat2 = Math.Asin(Math.Sin(lat1) * Math.Cos(d) + Math.Cos(lat1) * Math.Sin(d) * Math.Cos(b));
            double lng2 = lng1 + Math.Atan2(Math.Sin(b) * Math.Sin(d) * Math.Cos(lat1), Math.Cos(d) - Math.Sin(lat1) * Math.Sin(lat2));
            return new PointLatLng(lat2 * 180 / Math.PI, lng2 * 180 / Math.PI);
        }

        /// <summary>Whether p lies on the segment p1-p2 (Lng as x, Lat as y).</summary>
        public static bool IsPointOnLineSegment(PointLatLng p1, PointLatLng p2, PointLatLng p)
        {
            double dx = p2.Lng - p1.Lng, dy = p2.Lat - p1.Lat;
            double cross = (p.Lng - p1.Lng) * dy - (p.Lat - p1.Lat) * dx;
            double length = Math.Sqrt(dx * dx + dy * dy);
            if (length == 0)
            {
                return p == p1;
            }
            double dot = (p.Lng - p1.Lng) * dx + (p.Lat - p1.Lat) * dy;
            return Math.Abs(cross) / length <= OnSegmentTolerance
                && dot >= -OnSegmentTolerance * length && dot <= length * length + OnSegmentTolerance * length;
        }

        /// <summary>
        /// Distance in km along the polyline from start to end, both taken at their nearest place
        /// on it; negative when end comes before start.
        /// </summary>
        public static double GetDistanceOnPolyline(PointLatLng start, PointLatLng end, List<PointLatLng> points)
        {
            return GetPositionOnPolyline(end, points) - GetPositionOnPolyline(start, points);
        }

        /// <summary>The point distanceInKm further along the polyline than start (at most its last point).</summary>
        public static PointLatLng GetDistantPointOnPolyline(PointLatLng start, double distanceInKm, List<PointLatLng> points)
        {
            double target = GetPositionOnPolyline(start, points) + distanceInKm;
            double walked = 0;
            for (int i = 0; i < points.Count - 1; i++)
            {
                double segment = GMapProviders.EmptyProvider.Projection.GetDistance(points[i], points[i + 1]);
                if (segment > 0 && walked + segment >= target)
                {
                    double t = Math.Max(0, (target - walked) / segment);
                    return new PointLatLng(points[i].Lat + (points[i + 1].Lat - points[i].Lat) * t,
                        points[i].Lng + (points[i + 1].Lng - points[i].Lng) * t);
                }
                walked += segment;
            }
            return points.Count > 0 ? points[points.Count - 1] : start;
        }

        /// <summary>Distance in km from the first point to the place on the polyline nearest p.</summary>
        static double GetPositionOnPolyline(PointLatLng p, List<PointLatLng> points)
        {
            double best = double.MaxValue, position = 0, walked = 0;
            for (int i = 0; i < points.Count - 1; i++)
            {
                PointLatLng a = points[i], b = points[i + 1];
                double dx = b.Lng - a.Lng, dy = b.Lat - a.Lat, lengthSquared = dx * dx + dy * dy;
                double t = lengthSquared == 0 ? 0 : Math.Max(0, Math.Min(1, ((p.Lng - a.Lng) * dx + (p.Lat - a.Lat) * dy) / lengthSquared));
                PointLatLng foot = new PointLatLng(a.Lat + dy * t, a.Lng + dx * t);
                double offPath = (p.Lng - foot.Lng) * (p.Lng - foot.Lng) + (p.Lat - foot.Lat) * (p.Lat - foot.Lat);
                double segment = GMapProviders.EmptyProvider.Projection.GetDistance(a, b);
                if (offPath < best)
                {
                    best = offPath;
                    position = walked + segment * t;
                }
                walked += segment;
            }
            return position;
        }

        /// <summary>A cursor showing the image with its hot spot at (xHotSpot, yHotSpot), built as a .cur file.</summary>
        public static Cursor CreateCursor(Bitmap bmp, int xHotSpot, int yHotSpot)
        {
            int w = bmp.Width, h = bmp.Height, maskStride = (w + 31) / 32 * 4;
            int imageSize = 40 + w * h * 4 + maskStride * h;
            MemoryStream ms = new MemoryStream();
            BinaryWriter bw = new BinaryWriter(ms);
            // file header (type 2 = cursor, one image) and the image's directory entry
            bw.Write((short)0); bw.Write((short)2); bw.Write((short)1);
            bw.Write((byte)w); bw.Write((byte)h); bw.Write((short)0);
            bw.Write((short)xHotSpot); bw.Write((short)yHotSpot); bw.Write(imageSize); bw.Write(22);
            // 32-bit bitmap header; the height counts the colour rows and the mask rows
            bw.Write(40); bw.Write(w); bw.Write(h * 2); bw.Write((short)1); bw.Write((short)32);
            bw.Write(0); bw.Write(imageSize - 40); bw.Write(0L); bw.Write(0L);
            for (int y = h - 1; y >= 0; y--)
            {
                for (int x = 0; x < w; x++)
                {
                    bw.Write(bmp.GetPixel(x, y).ToArgb());
                }
            }
            // the AND mask: set bits are transparent
            for (int y = h - 1; y >= 0; y--)
            {
                byte[] row = new byte[maskStride];
                for (int x = 0; x < w; x++)
                {
                    if (bmp.GetPixel(x, y).A < 128)
                    {
                        row[x / 8] |= (byte)(0x80 >> (x % 8));
                    }
                }
                bw.Write(row);
            }
            ms.Position = 0;
            return new Cursor(ms);
        }

        /// <summary>
        /// Asks the geocoding service (GeocodingUrl) for the address and returns the position of
        /// its first result. status is the service's status ("OK", "ZERO_RESULTS", ...) or the
        /// error message when it could not be asked; the position is empty unless it is "OK".
        /// </summary>
        public static PointLatLng GoogleGeocoding(string query, out string status)
        {
            try
            {
                using (WebClient client = new WebClient())
                {
                    client.Encoding = Encoding.UTF8;
                    client.Proxy = GMapProvider.WebProxy;
                    string json = client.DownloadString(GeocodingUrl + "?address=" + Uri.EscapeDataString(query));
                    GeocodingJSONData data = JsonConvert.DeserializeObject<GeocodingJSONData>(json);
                    status = data.status;
                    if (status == "OK" && data.results != null && data.results.Count > 0)
                    {
                        GeocodingJSONLocation location = data.results[0].geometry.Location;
                        return new PointLatLng(location.lat, location.lng);
                    }
                }
            }
            catch (Exception ex) when (ex is WebException || ex is JsonException)
            {
                status = ex.Message;
            }
            return PointLatLng.Empty;
        }
    }
}
