// Stand-in for GMap.NET's core value types (PointLatLng, GPoint, RectLatLng), the map events, the
// enums the callers name and the tile-cache singleton. Written from what 004_GMapEnhanced and
// 002_Baustellensicherung call.
using System;

namespace GMap.NET
{
    /// <summary>A geographic position in degrees. Plan files store it with BinaryFormatter.</summary>
    [Serializable]
    public struct PointLatLng
    {
        public static readonly PointLatLng Empty = new PointLatLng();

        double lat;
        double lng;

        public PointLatLng(double lat, double lng)
        {
            this.lat = lat;
            this.lng = lng;
        }

        public double Lat { get { return lat; } set { lat = value; } }
        public double Lng { get { return lng; } set { lng = value; } }

        /// <summary>(0, 0) counts as "no position".</summary>
        public bool IsEmpty { get { return lat == 0 && lng == 0; } }

        public static bool operator ==(PointLatLng a, PointLatLng b) { return a.lat == b.lat && a.lng == b.lng; }
        public static bool operator !=(PointLatLng a, PointLatLng b) { return !(a == b); }
        public override bool Equals(object obj) { return obj is PointLatLng p && p == this; }
        public override int GetHashCode() { return lat.GetHashCode() ^ (lng.GetHashCode() * 397); }
        public override string ToString() { return string.Format(System.Globalization.CultureInfo.InvariantCulture, "{{Lat={0}, Lng={1}}}", lat, lng); }
    }

    /// <summary>A point in pixels of the whole map at one zoom level, or relative to the render offset.</summary>
    public struct GPoint
    {
        public static readonly GPoint Empty = new GPoint();

        public GPoint(long x, long y)
        {
            X = x;
            Y = y;
        }

        public long X { get; set; }
        public long Y { get; set; }

        public void Offset(GPoint p)
        {
            X += p.X;
            Y += p.Y;
        }

        public void OffsetNegative(GPoint p)
        {
            X -= p.X;
            Y -= p.Y;
        }

        public static bool operator ==(GPoint a, GPoint b) { return a.X == b.X && a.Y == b.Y; }
        public static bool operator !=(GPoint a, GPoint b) { return !(a == b); }
        public override bool Equals(object obj) { return obj is GPoint p && p == this; }
        public override int GetHashCode() { return X.GetHashCode() ^ (Y.GetHashCode() * 397); }
        public override string ToString() { return "{X=" + X + ", Y=" + Y + "}"; }
    }

    /// <summary>
    /// A rectangle in degrees, anchored at its top-left (north-west) corner, with its width in
    /// longitude and its height in latitude.
    /// </summary>
    public struct RectLatLng
    {
        public static readonly RectLatLng Empty = new RectLatLng();

        double lat;
        double lng;
        double widthLng;
        double heightLat;

        public RectLatLng(double lat, double lng, double widthLng, double heightLat)
        {
            this.lat = lat;
            this.lng = lng;
            this.widthLng = widthLng;
            this.heightLat = heightLat;
        }

        public static RectLatLng FromLTRB(double leftLng, double topLat, double rightLng, double bottomLat)
        {
            return new RectLatLng(topLat, leftLng, rightLng - leftLng, topLat - bottomLat);
        }

        public PointLatLng LocationTopLeft { get { return new PointLatLng(lat, lng); } }
        public PointLatLng LocationRightBottom { get { return new PointLatLng(lat - heightLat, lng + widthLng); } }
        public PointLatLng LocationMiddle { get { return new PointLatLng(lat - heightLat / 2, lng + widthLng / 2); } }

        public double Top { get { return lat; } }
        public double Left { get { return lng; } }
        public double Bottom { get { return lat - heightLat; } }
        public double Right { get { return lng + widthLng; } }
        public double WidthLng { get { return widthLng; } }
        public double HeightLat { get { return heightLat; } }

        public bool IsEmpty { get { return this == Empty; } }

        public bool Contains(PointLatLng p)
        {
            return p.Lng >= Left && p.Lng < Right && p.Lat <= Top && p.Lat > Bottom;
        }

        public static bool operator ==(RectLatLng a, RectLatLng b)
        {
            return a.lat == b.lat && a.lng == b.lng && a.widthLng == b.widthLng && a.heightLat == b.heightLat;
        }
        public static bool operator !=(RectLatLng a, RectLatLng b) { return !(a == b); }
        public override bool Equals(object obj) { return obj is RectLatLng r && r == this; }
        public override int GetHashCode() { return LocationTopLeft.GetHashCode() ^ LocationRightBottom.GetHashCode(); }
    }

    /// <summary>Mercator: the item holds latitude/longitude for the provider's projection; WebMercator: for the web-Mercator pixel grid.</summary>
    public enum ProjectionType { Mercator, WebMercator }

    /// <summary>How the wheel zooms: around the point under the mouse, which becomes the centre.</summary>
    public enum MouseWheelZoomType { MousePositionAndCenter }

    public delegate void PositionChanged(PointLatLng point);

    public delegate void MapZoomChanged();

    /// <summary>One shared instance of T.</summary>
    public sealed class Singleton<T> where T : new()
    {
        public static T Instance { get; } = new T();
    }

    /// <summary>The tile loader. No tile server can be reached here: tiles are drawn blank and nothing is cached.</summary>
    public class GMaps
    {
        public void CancelTileCaching()
        {
        }
    }
}
