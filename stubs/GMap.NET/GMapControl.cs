// Stand-in for GMap.NET's GMapControl: a Windows Forms map in the web-Mercator projection. It keeps
// position and zoom, turns degrees into control pixels and back, draws blank tiles and then its
// overlays (routes, polygons, markers, tooltips on top when asked) in OnPaintOverlays, hit-tests
// markers (enter/leave), pans with the right mouse button and zooms with the wheel.
using System;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.Drawing;
using System.Windows.Forms;
using GMap.NET.MapProviders;
using GMap.NET.Projections;

namespace GMap.NET.WindowsForms
{
    public enum HelperLineOptions { DontShowHelperLines }

    public enum ScaleModes { Integer }

    public class GMapControl : UserControl
    {
        GMapProvider mapProvider = GMapProviders.EmptyProvider;
        PointLatLng position;
        double zoom;
        Brush selectedAreaFill = new SolidBrush(Color.FromArgb(33, Color.RoyalBlue));
        bool rightButtonDown;
        Point dragStart;
        GPoint dragStartCenter;

        public event MarkerEnter OnMarkerEnter;
        public event MarkerLeave OnMarkerLeave;
        public event PositionChanged OnPositionChanged;
        public event MapZoomChanged OnMapZoomChanged;

        public GMapControl()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            Overlays.CollectionChanged += OverlaysChanged;
        }

        public ObservableCollection<GMapOverlay> Overlays { get; } = new ObservableCollection<GMapOverlay>();

        public GMapProvider MapProvider
        {
            get { return mapProvider; }
            set
            {
                // Changing the provider here only recomputes item positions and repaints, and the
                // picture keeps the same blank grid because DrawBlankTiles never asks the provider
                // for tiles; GMap.NET reloads the tiles from the new provider.
                mapProvider = value;
                ForceUpdateOverlays();
                CoreInvalidate();
            }
        }

        public int MinZoom { get; set; } = 2;
        public int MaxZoom { get; set; } = 19;

        /// <summary>Whole zoom levels (ScaleModes.Integer), kept between MinZoom and MaxZoom.</summary>
        public double Zoom
        {
            get { return zoom; }
            set
            {
                double z = Math.Max(MinZoom, Math.Min(MaxZoom, Math.Round(value)));
                if (z != zoom)
                {
                    zoom = z;
                    ForceUpdateOverlays();
                    OnMapZoomChanged?.Invoke();
                    CoreInvalidate();
                }
            }
        }

        /// <summary>The position at the centre of the control.</summary>
        public PointLatLng Position
        {
            get { return position; }
            set
            {
                if (value != position)
                {
                    position = value;
                    ForceUpdateOverlays();
                    OnPositionChanged?.Invoke(value);
                    CoreInvalidate();
                }
            }
        }

        /// <summary>While set, item changes do not repaint; Refresh clears it and repaints.</summary>
        public bool HoldInvalidation { get; set; }

        public bool MarkersEnabled { get; set; } = true;
        public bool RoutesEnabled { get; set; } = true;
        public bool PolygonsEnabled { get; set; } = true;
        public bool RenderTooltipsOnTop { get; set; }
        public bool CanDragMap { get; set; } = true;
        /// <summary>Only one marker, the topmost under the mouse, counts as entered.</summary>
        public bool OneMarkerInteraction { get; set; }
        public MouseWheelZoomType MouseWheelZoomType { get; set; } = MouseWheelZoomType.MousePositionAndCenter;

        public bool IsDragging { get; private set; }
        public bool IsMouseOverMarker { get; private set; }

        /// <summary>Blank tiles are filled with this colour and labelled with EmptyTileText.</summary>
        public Color EmptyTileColor { get; set; } = Color.Navy;
        public string EmptyTileText { get; set; } = "";
        public bool ShowTileGridLines { get; set; }

        // Settings the designer sets that have nothing to act on here: tiles are blank (no grey or
        // negative rendering, no tile memory, no retries), the map is not turned, the callers draw
        // their own scale and selection.
        public float Bearing { get; set; }
        public bool GrayScaleMode { get; set; }
        public bool NegativeMode { get; set; }
        public int LevelsKeepInMemmory { get; set; }
        public int RetryLoadTile { get; set; }
        public HelperLineOptions HelperLineOption { get; set; }
        public ScaleModes ScaleMode { get; set; }
        public bool MapScaleInfoEnabled { get; set; }
        public bool AllowSelection { get; set; }

        public Pen SelectionPen { get; set; } = new Pen(Color.Blue, 2);

        public Brush SelectedAreaFill { get { return selectedAreaFill; } }

        public Color SelectedAreaFillColor
        {
            get { return ((SolidBrush)selectedAreaFill).Color; }
            set
            {
                selectedAreaFill.Dispose();
                selectedAreaFill = new SolidBrush(value);
            }
        }

        int ZoomLevel { get { return (int)zoom; } }

        GPoint CenterPixel { get { return MapProvider.Projection.FromLatLngToPixel(position, ZoomLevel); } }

        #region Coordinates

        /// <summary>
        /// Local positions of the items are kept relative to this point (the middle of the
        /// control); drawing shifts the graphics by it.
        /// </summary>
        public GPoint GetRenderOffset()
        {
            return new GPoint(Width / 2, Height / 2);
        }

        public GPoint FromLatLngToLocal(PointLatLng point)
        {
            GPoint p = MapProvider.Projection.FromLatLngToPixel(point, ZoomLevel);
            p.OffsetNegative(CenterPixel);
            p.Offset(GetRenderOffset());
            return p;
        }

        public PointLatLng FromLocalToLatLng(int x, int y)
        {
            return MapProvider.Projection.FromPixelToLatLng(LocalToPixel(x, y), ZoomLevel);
        }

        /// <summary>The position under a control pixel on the web-Mercator grid (for WebMercator items).</summary>
        public PointLatLng FromLocalToWebMercator(int x, int y)
        {
            return ((MercatorProjection)GMapProviders.EmptyProvider.Projection).FromPixelToLatLng(LocalToPixel(x, y), ZoomLevel);
        }

        GPoint LocalToPixel(int x, int y)
        {
            GPoint p = new GPoint(x, y);
            p.OffsetNegative(GetRenderOffset());
            p.Offset(CenterPixel);
            return p;
        }

        GPoint ToLocal(PointLatLng point, ProjectionType type)
        {
            GPoint p = type == ProjectionType.Mercator
                ? MapProvider.Projection.FromLatLngToPixel(point, ZoomLevel)
                : ((MercatorProjection)GMapProviders.EmptyProvider.Projection).FromWebMercatorToPixel(point, ZoomLevel);
            p.OffsetNegative(CenterPixel);
            return p;
        }

        public void UpdateMarkerLocalPosition(GMapMarker marker)
        {
            GPoint p = ToLocal(marker.Position, marker.TypeOfProjection);
            marker.LocalPosition = new Point((int)p.X + marker.Offset.X, (int)p.Y + marker.Offset.Y);
        }

        public virtual void UpdateRouteLocalPosition(GMapRoute route)
        {
            route.LocalPoints.Clear();
            foreach (PointLatLng p in route.Points)
            {
                route.LocalPoints.Add(ToLocal(p, ProjectionType.Mercator));
            }
            route.UpdateGraphicsPath();
        }

        public void UpdatePolygonLocalPosition(GMapPolygon polygon)
        {
            polygon.LocalPoints.Clear();
            foreach (PointLatLng p in polygon.Points)
            {
                polygon.LocalPoints.Add(ToLocal(p, polygon.TypeOfProjection));
            }
            polygon.UpdateGraphicsPath();
        }

        internal void UpdateLocalPosition(object item)
        {
            if (item is GMapMarker m)
            {
                UpdateMarkerLocalPosition(m);
            }
            else if (item is GMapRoute r)
            {
                UpdateRouteLocalPosition(r);
            }
            else if (item is GMapPolygon p)
            {
                UpdatePolygonLocalPosition(p);
            }
        }

        void ForceUpdateOverlays()
        {
            foreach (GMapOverlay o in Overlays)
            {
                ForceUpdate(o);
            }
        }

        void ForceUpdate(GMapOverlay o)
        {
            foreach (GMapMarker m in o.Markers)
            {
                UpdateMarkerLocalPosition(m);
            }
            foreach (GMapRoute r in o.Routes)
            {
                UpdateRouteLocalPosition(r);
            }
            foreach (GMapPolygon p in o.Polygons)
            {
                UpdatePolygonLocalPosition(p);
            }
        }

        /// <summary>
        /// Centres the rectangle and takes the largest zoom at which it fits into the control.
        /// False when it fits at no zoom.
        /// </summary>
        public bool SetZoomToFitRect(RectLatLng rect)
        {
            for (int z = MaxZoom; z >= MinZoom; z--)
            {
                GPoint tl = MapProvider.Projection.FromLatLngToPixel(rect.LocationTopLeft, z);
                GPoint br = MapProvider.Projection.FromLatLngToPixel(rect.LocationRightBottom, z);
                if (br.X - tl.X <= Width && br.Y - tl.Y <= Height)
                {
                    Position = rect.LocationMiddle;
                    Zoom = z;
                    return true;
                }
            }
            return false;
        }

        #endregion

        #region Painting

        internal void CoreInvalidate()
        {
            if (!HoldInvalidation)
            {
                Invalidate();
            }
        }

        /// <summary>Recomputes every item's local position and repaints.</summary>
        public void SetCoreRefresh()
        {
            ForceUpdateOverlays();
            Invalidate();
        }

        public override void Refresh()
        {
            HoldInvalidation = false;
            base.Refresh();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            // Every tile in view is filled with EmptyTileColor and labelled with EmptyTileText
            // whatever the MapProvider, whereas GMap.NET loads and draws the provider's tile
            // images and uses the empty tile only where no image could be had.
            DrawBlankTiles(e.Graphics);
            OnPaintOverlays(e.Graphics);
            base.OnPaint(e);
        }

        void DrawBlankTiles(Graphics g)
        {
            g.Clear(BackColor);
            GPoint topLeft = LocalToPixel(0, 0);
            long tiles = 1L << ZoomLevel;
            using (Brush fill = new SolidBrush(EmptyTileColor))
            using (StringFormat format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                for (long ty = Math.Max(0, topLeft.Y / 256); ty < tiles && ty * 256 - topLeft.Y < Height; ty++)
                {
                    for (long tx = Math.Max(0, topLeft.X / 256); tx < tiles && tx * 256 - topLeft.X < Width; tx++)
                    {
                        Rectangle tile = new Rectangle((int)(tx * 256 - topLeft.X), (int)(ty * 256 - topLeft.Y), 256, 256);
                        g.FillRectangle(fill, tile);
                        g.DrawString(EmptyTileText, Font, Brushes.White, tile, format);
                        if (ShowTileGridLines)
                        {
                            g.DrawRectangle(Pens.White, tile);
                        }
                    }
                }
            }
        }

        /// <summary>Draws the visible overlays shifted by the render offset, the tooltips last when RenderTooltipsOnTop.</summary>
        protected virtual void OnPaintOverlays(Graphics g)
        {
            var state = g.Save();
            GPoint offset = GetRenderOffset();
            g.TranslateTransform(offset.X, offset.Y);
            foreach (GMapOverlay o in Overlays)
            {
                if (o.IsVisible)
                {
                    o.OnRender(g);
                }
            }
            if (RenderTooltipsOnTop)
            {
                foreach (GMapOverlay o in Overlays)
                {
                    if (o.IsVisible)
                    {
                        o.OnRenderTooltips(g);
                    }
                }
            }
            g.Restore(state);
        }

        void OverlaysChanged(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.OldItems != null)
            {
                foreach (GMapOverlay o in e.OldItems)
                {
                    o.Control = null;
                }
            }
            if (e.NewItems != null)
            {
                foreach (GMapOverlay o in e.NewItems)
                {
                    o.Control = this;
                    ForceUpdate(o);
                }
            }
            CoreInvalidate();
        }

        #endregion

        #region Mouse

        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right && CanDragMap)
            {
                rightButtonDown = true;
                dragStart = e.Location;
                dragStartCenter = CenterPixel;
            }
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (rightButtonDown && (IsDragging || e.Location != dragStart))
            {
                IsDragging = true;
                GPoint center = dragStartCenter;
                center.OffsetNegative(new GPoint(e.X - dragStart.X, e.Y - dragStart.Y));
                Position = MapProvider.Projection.FromPixelToLatLng(center, ZoomLevel);
            }
            else if (!IsDragging)
            {
                HitTestMarkers(e.Location);
            }
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button == MouseButtons.Right)
            {
                rightButtonDown = false;
                IsDragging = false;
            }
        }

        protected override void OnMouseEnter(EventArgs e)
        {
            // Mono hands the wheel to the control with the focus: the map takes it when the mouse comes over it
            Focus();
            base.OnMouseEnter(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (e.Delta != 0 && MouseWheelZoomType == MouseWheelZoomType.MousePositionAndCenter)
            {
                Position = FromLocalToLatLng(e.X, e.Y);
                Zoom += Math.Sign(e.Delta);
            }
            base.OnMouseWheel(e);
        }

        /// <summary>
        /// Marks the markers under the mouse (only the topmost with OneMarkerInteraction) as entered
        /// and the others as left, leaves first, raising OnMarkerEnter/OnMarkerLeave.
        /// </summary>
        void HitTestMarkers(Point mouse)
        {
            GPoint offset = GetRenderOffset();
            Point local = new Point(mouse.X - (int)offset.X, mouse.Y - (int)offset.Y);
            var entered = new System.Collections.Generic.List<GMapMarker>();
            var left = new System.Collections.Generic.List<GMapMarker>();
            bool over = false;
            for (int i = Overlays.Count - 1; i >= 0; i--)
            {
                GMapOverlay o = Overlays[i];
                for (int j = o.Markers.Count - 1; j >= 0; j--)
                {
                    GMapMarker m = o.Markers[j];
                    bool hit = MarkersEnabled && o.IsVisible && m.IsVisible && m.IsHitTestVisible
                        && m.LocalArea.Contains(local) && !(over && OneMarkerInteraction);
                    over |= hit;
                    if (hit && !m.IsMouseOver)
                    {
                        entered.Add(m);
                    }
                    else if (!hit && m.IsMouseOver)
                    {
                        left.Add(m);
                    }
                }
            }
            IsMouseOverMarker = over;
            foreach (GMapMarker m in left)
            {
                m.IsMouseOver = false;
                if (m.ChangeCursorOnMouseEnter)
                {
                    Cursor = Cursors.Default;
                }
                OnMarkerLeave?.Invoke(m);
            }
            foreach (GMapMarker m in entered)
            {
                m.IsMouseOver = true;
                if (m.ChangeCursorOnMouseEnter)
                {
                    Cursor = Cursors.Hand;
                }
                OnMarkerEnter?.Invoke(m);
            }
            if (left.Count > 0 || entered.Count > 0)
            {
                CoreInvalidate();
            }
        }

        #endregion
    }
}
