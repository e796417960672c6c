// Stand-in for GMap.NET's GMapOverlay: a layer of markers, routes and polygons on a GMapControl.
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.Drawing;

namespace GMap.NET.WindowsForms
{
    public class GMapOverlay
    {
        bool visible = true;

        /// <summary>
        /// The id argument is thrown away here and the overlay has no Id property, unlike GMap.NET,
        /// where this constructor stores it as the overlay's Id.
        /// </summary>
        public GMapOverlay(string id) : this()
        {
        }

        public GMapOverlay()
        {
            Markers.CollectionChanged += ItemsChanged;
            Routes.CollectionChanged += ItemsChanged;
            Polygons.CollectionChanged += ItemsChanged;
        }

        public GMapControl Control { get; internal set; }
        public ObservableCollection<GMapMarker> Markers { get; } = new ObservableCollection<GMapMarker>();
        public ObservableCollection<GMapRoute> Routes { get; } = new ObservableCollection<GMapRoute>();
        public ObservableCollection<GMapPolygon> Polygons { get; } = new ObservableCollection<GMapPolygon>();

        public bool IsVisible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (Control != null)
                {
                    Control.CoreInvalidate();
                }
            }
        }

        void ItemsChanged(object sender, NotifyCollectionChangedEventArgs e)
        {
            if (e.OldItems != null)
            {
                foreach (object item in e.OldItems)
                {
                    SetOverlay(item, null);
                }
            }
            if (e.NewItems != null)
            {
                foreach (object item in e.NewItems)
                {
                    SetOverlay(item, this);
                    if (Control != null)
                    {
                        Control.UpdateLocalPosition(item);
                    }
                }
            }
            if (Control != null)
            {
                Control.CoreInvalidate();
            }
        }

        static void SetOverlay(object item, GMapOverlay overlay)
        {
            if (item is GMapMarker m)
            {
                m.Overlay = overlay;
            }
            else if (item is GMapRoute r)
            {
                r.Overlay = overlay;
            }
            else if (item is GMapPolygon p)
            {
                p.Overlay = overlay;
            }
        }

        /// <summary>Draws routes, then polygons, then markers, and the marker tooltips unless the control draws them on top.</summary>
        public virtual void OnRender(Graphics g)
        {
            if (Control.RoutesEnabled)
            {
                foreach (GMapRoute r in Routes)
                {
                    if (r.IsVisible)
                    {
                        r.OnRender(g);
                    }
                }
            }
            if (Control.PolygonsEnabled)
            {
                foreach (GMapPolygon p in Polygons)
                {
                    if (p.IsVisible)
                    {
                        p.OnRender(g);
                    }
                }
            }
            if (Control.MarkersEnabled)
            {
                foreach (GMapMarker m in Markers)
                {
                    if (m.IsVisible || m.DisableRegionCheck)
                    {
                        m.OnRender(g);
                    }
                }
                if (!Control.RenderTooltipsOnTop)
                {
                    OnRenderTooltips(g);
                }
            }
        }

        /// <summary>Draws the tooltips of visible markers: always, or while the mouse is over the marker.</summary>
        public virtual void OnRenderTooltips(Graphics g)
        {
            if (!Control.MarkersEnabled)
            {
                return;
            }
            foreach (GMapMarker m in Markers)
            {
                if (m.ToolTip != null && m.IsVisible
                    && (m.ToolTipMode == MarkerTooltipMode.Always || m.ToolTipMode == MarkerTooltipMode.OnMouseOver && m.IsMouseOver))
                {
                    m.ToolTip.OnRender(g);
                }
            }
        }
    }
}
