// Stand-in for GMap.NET's map items: GMapMarker, GMapRoute, GMapPolygon and GMapToolTip. Positions
// are kept in degrees; the control fills in the local pixel positions (relative to its render
// offset) that the items draw with.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using GMap.NET.MapProviders;

namespace GMap.NET.WindowsForms
{
    public enum MarkerTooltipMode { OnMouseOver, Always }

    public delegate void MarkerEnter(GMapMarker item);

    public delegate void MarkerLeave(GMapMarker item);

    public abstract class GMapMarker : IDisposable
    {
        PointLatLng position;
        Point offset;
        bool visible = true;

        /// <summary>Local area: position and size in pixels relative to the control's render offset.</summary>
        protected Rectangle area;

        protected GMapMarker(PointLatLng pos)
        {
            position = pos;
        }

        public GMapOverlay Overlay { get; internal set; }

        public PointLatLng Position
        {
            get { return position; }
            set
            {
                position = value;
                UpdateLocalPosition();
            }
        }

        /// <summary>Pixel shift of the drawn area from the position, e.g. minus half the size to centre it.</summary>
        public Point Offset
        {
            get { return offset; }
            set
            {
                offset = value;
                UpdateLocalPosition();
            }
        }

        public Point LocalPosition
        {
            get { return area.Location; }
            set { area.Location = value; }
        }

        public Size Size
        {
            get { return area.Size; }
            set { area.Size = value; }
        }

        public Rectangle LocalArea { get { return area; } }

        public Rectangle LocalAreaInControlSpace
        {
            get
            {
                Rectangle r = area;
                if (Overlay != null && Overlay.Control != null)
                {
                    GPoint o = Overlay.Control.GetRenderOffset();
                    r.Offset((int)o.X, (int)o.Y);
                }
                return r;
            }
        }

        /// <summary>The tooltip points at the marker's own coordinate.</summary>
        public virtual Point ToolTipPosition
        {
            get
            {
                Point p = area.Location;
                p.Offset(-offset.X, -offset.Y);
                return p;
            }
        }

        public GMapToolTip ToolTip { get; set; }
        public string ToolTipText { get; set; }
        public MarkerTooltipMode ToolTipMode { get; set; } = MarkerTooltipMode.OnMouseOver;

        public bool IsVisible
        {
            get { return visible; }
            set
            {
                visible = value;
                UpdateLocalPosition();
            }
        }

        public bool IsHitTestVisible { get; set; } = true;
        public bool IsMouseOver { get; internal set; }
        public bool DisableRegionCheck { get; set; }
        public bool ChangeCursorOnMouseEnter { get; set; } = true;
        public ProjectionType TypeOfProjection { get; set; } = ProjectionType.Mercator;
        public object Tag { get; set; }

        void UpdateLocalPosition()
        {
            if (Overlay != null && Overlay.Control != null)
            {
                Overlay.Control.UpdateMarkerLocalPosition(this);
                Overlay.Control.CoreInvalidate();
            }
        }

        public virtual void OnRender(Graphics g)
        {
        }

        public virtual void Dispose()
        {
            if (ToolTip != null)
            {
                ToolTip.Dispose();
                ToolTip = null;
            }
        }
    }

    /// <summary>A line through its points, drawn with Stroke.</summary>
    public class GMapRoute : IDisposable
    {
        readonly GraphicsPath path = new GraphicsPath();
        bool visible = true;

        /// <summary>
        /// The name argument is thrown away here and the route has no Name property, unlike
        /// GMap.NET, where the constructor keeps it as the route's Name.
        /// </summary>
        public GMapRoute(IEnumerable<PointLatLng> points, string name)
        {
            Points.AddRange(points);
        }

        public GMapOverlay Overlay { get; internal set; }
        public List<PointLatLng> Points { get; } = new List<PointLatLng>();
        public List<GPoint> LocalPoints { get; } = new List<GPoint>();
        public Pen Stroke { get; set; } = new Pen(Color.FromArgb(144, Color.MidnightBlue), 5);
        public bool IsHitTestVisible { get; set; }

        public bool IsVisible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (Overlay != null && Overlay.Control != null)
                {
                    Overlay.Control.CoreInvalidate();
                }
            }
        }

        /// <summary>Length along the points in kilometres.</summary>
        public double Distance
        {
            get
            {
                double d = 0;
                for (int i = 1; i < Points.Count; i++)
                {
                    d += GMapProviders.EmptyProvider.Projection.GetDistance(Points[i - 1], Points[i]);
                }
                return d;
            }
        }

        public void UpdateGraphicsPath()
        {
            path.Reset();
            if (LocalPoints.Count > 1)
            {
                path.AddLines(LocalPoints.ConvertAll(p => new Point((int)p.X, (int)p.Y)).ToArray());
            }
        }

        public virtual void OnRender(Graphics g)
        {
            if (path.PointCount > 1)
            {
                g.DrawPath(Stroke, path);
            }
        }

        public virtual void Dispose()
        {
            path.Dispose();
            Stroke.Dispose();
        }
    }

    /// <summary>A closed area through its points, filled with Fill and outlined with Stroke.</summary>
    public class GMapPolygon : IDisposable
    {
        readonly GraphicsPath path = new GraphicsPath();
        bool visible = true;

        /// <summary>
        /// The name argument is thrown away here and the polygon has no Name property, unlike
        /// GMap.NET, where the constructor keeps it as the polygon's Name.
        /// </summary>
        public GMapPolygon(List<PointLatLng> points, string name)
        {
            Points.AddRange(points);
        }

        public GMapOverlay Overlay { get; internal set; }
        public List<PointLatLng> Points { get; } = new List<PointLatLng>();
        public List<GPoint> LocalPoints { get; } = new List<GPoint>();
        public Pen Stroke { get; set; } = new Pen(Color.FromArgb(155, Color.MidnightBlue), 5);
        public Brush Fill { get; set; } = new SolidBrush(Color.FromArgb(155, Color.AliceBlue));
        public ProjectionType TypeOfProjection { get; set; } = ProjectionType.Mercator;

        public bool IsVisible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (Overlay != null && Overlay.Control != null)
                {
                    Overlay.Control.CoreInvalidate();
                }
            }
        }

        /// <summary>Whether p lies inside the polygon (even-odd rule, Lng as x and Lat as y).</summary>
        public bool IsInside(PointLatLng p)
        {
            bool inside = false;
            for (int i = 0, j = Points.Count - 1; i < Points.Count; j = i++)
            {
                PointLatLng a = Points[i], b = Points[j];
                if ((a.Lat > p.Lat) != (b.Lat > p.Lat)
                    && p.Lng < (b.Lng - a.Lng) * (p.Lat - a.Lat) / (b.Lat - a.Lat) + a.Lng)
                {
                    inside = !inside;
                }
            }
            return inside;
        }

        public void UpdateGraphicsPath()
        {
            path.Reset();
            if (LocalPoints.Count > 2)
            {
                path.AddPolygon(LocalPoints.ConvertAll(p => new Point((int)p.X, (int)p.Y)).ToArray());
            }
        }

        public virtual void OnRender(Graphics g)
        {
            if (path.PointCount > 2)
            {
                g.FillPath(Fill, path);
                g.DrawPath(Stroke, path);
            }
        }

        public virtual void Dispose()
        {
            path.Dispose();
            Stroke.Dispose();
            Fill.Dispose();
        }
    }

    /// <summary>
    /// A box with the marker's ToolTipText, placed by Offset from the marker's ToolTipPosition and
    /// joined to it by a line.
    /// </summary>
    public class GMapToolTip : IDisposable
    {
        public readonly StringFormat Format = new StringFormat();
        public Font Font = new Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold, GraphicsUnit.Pixel);
        public Pen Stroke = new Pen(Color.Black, 2);
        public Brush Fill = new SolidBrush(Color.White);
        public Brush Foreground = new SolidBrush(Color.Navy);
        public Size TextPadding = new Size(10, 10);
        public Point Offset = new Point(14, -44);

        public GMapToolTip(GMapMarker marker)
        {
            Marker = marker;
            Format.Alignment = StringAlignment.Center;
            Format.LineAlignment = StringAlignment.Center;
        }

        public GMapMarker Marker { get; }

        public virtual void OnRender(Graphics g)
        {
            Size len = g.MeasureString(Marker.ToolTipText, Font).ToSize();
            Point anchor = Marker.ToolTipPosition;
            Rectangle rect = new Rectangle(anchor.X, anchor.Y - len.Height, len.Width + TextPadding.Width, len.Height + TextPadding.Height);
            rect.Offset(Offset.X, Offset.Y);

            g.DrawLine(Stroke, anchor.X, anchor.Y, rect.X, rect.Y + rect.Height / 2);
            g.FillRectangle(Fill, rect);
            g.DrawRectangle(Stroke, rect);
            g.DrawString(Marker.ToolTipText, Font, Foreground, rect, Format);
        }

        /// <summary>Frees the pens and brushes; the font may be shared by the caller and is left alone.</summary>
        public virtual void Dispose()
        {
            Format.Dispose();
            Stroke.Dispose();
            Fill.Dispose();
            Foreground.Dispose();
        }
    }
}

namespace GMap.NET.WindowsForms.Markers
{
    // The callers import this namespace; their markers are all of their own making.
    internal static class NamespaceMarkers
    {
    }
}

namespace GMap.NET.WindowsForms.ToolTips
{
    // The callers import this namespace; GMapToolTip itself is in GMap.NET.WindowsForms.
    internal static class NamespaceToolTips
    {
    }
}
