using System.Drawing;
using GMap.NET.WindowsForms;

namespace GMapEnhanced
{
    public class GMapOverlayEnhanced : GMapOverlay
    {
        public Map MapControl;
        /// <summary>
        /// When this property is set to true the offset route bars are drawn before
        /// the routes so that the routes appear in front of the offset bars. When set
        /// to false the routes are drawn first and the offset bars are drawn on top of
        /// them. Polygons and markers are drawn afterwards in both cases.
        /// </summary>
        public bool DrawRouteInFrontOffsetBars { get; set; }
        /// <summary>
        /// Default constructor. The MapControl property needs to be set in order for
        /// the class to be able to draw and re-paint the offset bars, etc as it needs
        /// access to the fonts used for the text and some other variables maintained
        /// at the higher level class in the Map.
        /// </summary>
        /// <param name="_mapControl"></param>
        /// <param name="id"></param>
        public GMapOverlayEnhanced(Map _mapControl, string id)
            : base(id)
        {
            this.MapControl = _mapControl;
            // Bars are drawn under the routes by default.
            this.DrawRouteInFrontOffsetBars = true;
        }

        /// <summary>
        /// Main rendering function.
        /// If the DrawRouteInFrontOffsetBars is true then the offset bars get drawn before
        /// the routes making the routes appear in front of the offset bars. When set to
        /// false the routes are drawn before their offset bars. Afterwards the polygons
        /// and then the markers are drawn.
        /// </summary>
        /// <param name="g">Graphics instance provided by Map.CreatePaintBuffer() and GMap.NET.</param>
        public override void OnRender(Graphics g)
        {
            // Nothing is drawn until MapControl is set, because the bar switches and the hover
            // state live on it.
            if (Control != null && MapControl != null)
            {
                // The order decides which layer overlaps: whatever is drawn later appears on top.
                if (DrawRouteInFrontOffsetBars)
                {
                    // render offset bars first to make routes look like they are in front
                    if (MapControl.RoutesEnabled && MapControl.ShowOffsetBars)
                    {
                        // draw route offset bars
                        foreach (GMapRoute r in Routes)
                        {
                            if (r.IsVisible && r is GMapRouteEnhanced)
                            {
                                ((GMapRouteEnhanced)r).RenderOffsetBars(g);
                            }
                        }
                    }

                    if (Control.RoutesEnabled)
                    {
                        foreach (GMapRoute r in Routes)
                        {
                            if (r.IsVisible)
                            {
                                // route road
                                if (r is GMapRouteEnhanced && ((GMapRouteEnhanced)r).DrawMainRoute)
                                {
                                    r.OnRender(g);
                                }
                                else if (!(r is GMapRouteEnhanced))
                                {
                                    r.OnRender(g);
                                }
                            }
                        }
                    }
                }
                else
                {
                    if (Control.RoutesEnabled)
                    {
                        foreach (GMapRoute r in Routes)
                        {
                            if (r.IsVisible)
                            {
                                // route road
                                if (r is GMapRouteEnhanced && ((GMapRouteEnhanced)r).DrawMainRoute)
                                {
                                    r.OnRender(g);
                                }
                                else if (!(r is GMapRouteEnhanced))
                                {
                                    r.OnRender(g);
                                }
                            }
                        }
                    }

                    if (MapControl.RoutesEnabled && MapControl.ShowOffsetBars)
                    {
                        // draw route offset bars
                        foreach (GMapRoute r in Routes)
                        {
                            if (r.IsVisible && r is GMapRouteEnhanced)
                            {
                                ((GMapRouteEnhanced)r).RenderOffsetBars(g);
                            }
                        }
                    }
                }

                //polygons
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

                //markers
                if (Control.MarkersEnabled)
                {
                    foreach (GMapMarker m in Markers)
                    {
                        // DisableRegionCheck lets a marker draw even when it is flagged not
                        // visible, which matches the base overlay's rule.
                        if (m.IsVisible || m.DisableRegionCheck)
                        {
                            m.OnRender(g);
                        }
                    }

                    // When the control draws tooltips on top, they are left to OnRenderTooltips so
                    // they are not drawn twice.
                    if (!Control.RenderTooltipsOnTop)
                    {
                        foreach (GMapMarker m in Markers)
                        {
                            if (m.ToolTip != null && m.IsVisible)
                            {

                                // && binds tighter than ||, so this reads as Always, or
                                // OnMouseOver while the mouse is over the marker.
                                if (m.ToolTipMode == MarkerTooltipMode.Always || m.ToolTipMode == MarkerTooltipMode.OnMouseOver && m.IsMouseOver)
                                {
                                    m.ToolTip.OnRender(g);
                                }
                            }
                        }
                    }

                }

                // Draw bar tooltips if desired
                if (!Control.RenderTooltipsOnTop && MapControl.ShowOffsetBars)
                {
                    foreach (GMapRoute r in Routes)
                    {
                        if (r.IsVisible && r is GMapRouteEnhanced)
                        {
                            GMapRouteEnhanced route = (GMapRouteEnhanced)r;
                            if (route != null && route.IsHitTestVisible)
                            {
                                foreach (GMapOffsetBar offsetBar in route.OffsetBars)
                                {
                                    if (offsetBar.IsVisible)
                                    {
                                        foreach (GMapOffsetBarPart offsetPart in offsetBar.Parts)
                                        {
                                            // A tooltip object with empty text is skipped, so
                                            // setting ToolTipText to an empty string hides it.
                                            if (offsetPart.ToolTip != null && offsetPart.IsVisible &&
                                                !string.IsNullOrEmpty(offsetPart.ToolTipText))
                                            {
                                                if (offsetPart.ToolTipMode == MarkerTooltipMode.Always ||
                                                    offsetPart.ToolTipMode == MarkerTooltipMode.OnMouseOver && offsetPart.IsMouseOver)
                                                {
                                                    offsetPart.ToolTip.OnRender(g);
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Renders the marker tooltips and the offset bar part tooltips on top of
        /// everything else drawn in the overlay.
        /// </summary>
        /// <param name="g">Graphics instance provided by Map.CreatePaintBuffer() and GMap.NET.</param>
        public override void OnRenderTooltips(Graphics g)
        {
            if (Control != null && MapControl != null)
            {
                if (Control.MarkersEnabled)
                {
                    foreach (GMapMarker m in Markers)
                    {
                        // tooltips
                        if (m.ToolTip != null && m.IsVisible)
                        {
                            if (m.ToolTipMode == MarkerTooltipMode.Always)
                            {
                                m.ToolTip.OnRender(g);
                            }
                            else if (m.ToolTipMode == MarkerTooltipMode.OnMouseOver && m.IsMouseOver)
                            {
                                m.ToolTip.OnRender(g);
                            }
                        }
                    }
                }

                // Draw bar tooltips if desired
                if (MapControl.ShowOffsetBars)
                {
                    foreach (GMapRoute r in Routes)
                    {
                        if (r.IsVisible && r is GMapRouteEnhanced)
                        {
                            GMapRouteEnhanced route = (GMapRouteEnhanced)r;
                            if (route != null && route.IsHitTestVisible)
                            {
                                foreach (GMapOffsetBar offsetBar in route.OffsetBars)
                                {
                                    if (offsetBar.IsVisible)
                                    {
                                        foreach (GMapOffsetBarPart offsetPart in offsetBar.Parts)
                                        {
                                            if (offsetPart.ToolTip != null && offsetPart.IsVisible &&
                                                !string.IsNullOrEmpty(offsetPart.ToolTipText))
                                            {
                                                if (offsetPart.ToolTipMode == MarkerTooltipMode.Always ||
                                                    offsetPart.ToolTipMode == MarkerTooltipMode.OnMouseOver && offsetPart.IsMouseOver)
                                                {
                                                    offsetPart.ToolTip.OnRender(g);
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }
    }
}
