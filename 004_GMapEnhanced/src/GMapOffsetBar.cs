/*
 * Builds and paints the screen shapes of one offset bar, a band that runs beside a
 * GMapRouteEnhanced route at a numbered position and is made of parts that each cover a stretch of
 * the route. AddPart creates a part and links it to parts whose GPS endpoints touch it. Unless the
 * map control holds invalidation, it then calls UpdateLocalPosition, which rebuilds every part's
 * GraphicsPath in UpdateGraphicsPath from the route's LocalPoints. Draw only paints those cached
 * paths, so they have to be rebuilt after the route's pixel points change. A band's distance from
 * the route comes from the bar's current position, the route's width settings and how many bars
 * are visible; GetOffsetPoints shifts a pixel polyline sideways to form the band's edges.
 */
using System;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Drawing;
using GMap.NET;
using System.Linq;

namespace GMapEnhanced
{
    /// <summary>
    /// Owns its parts and disposes them with itself; the route it belongs to is fixed at
    /// construction.
    /// </summary>
    public class GMapOffsetBar : IDisposable
    {
        /// <summary>
        /// Route whose LocalPoints, widths, flags and visible bar count drive every path this bar
        /// builds.
        /// </summary>
        GMapRouteEnhanced route;
        /// <summary>
        /// Position given at construction or through BarPosition; it is copied into
        /// intCurrentPosition whenever the bar turns visible again.
        /// </summary>
        int intOriginalPosition;
        /// <summary>
        /// Position used for the geometry: odd numbers place the band on the negative offset side,
        /// even numbers above 0 on the positive side, and larger numbers lie further from the
        /// route.
        /// </summary>
        int intCurrentPosition;
        /// <summary>
        /// Guards Dispose so a second call does nothing.
        /// </summary>
        bool disposed = false;
        #region properties
        /// <summary>
        /// Width of this bar's band, used in place of route.OffsetWidth only where the route has
        /// AllowDifferentOffsetWidths set, including for auto-scaled text.
        /// </summary>
        double dblBarOffsetWidth = 10;
        public double BarOffsetWidth
        {
            get { return dblBarOffsetWidth; }
            set
            {
                // Only a real change triggers a rebuild, and only when a control is attached and
                // not holding invalidation.
                if (value != dblBarOffsetWidth)
                {
                    dblBarOffsetWidth = value;
                    if (Route.Overlay != null && Route.Overlay.Control != null && !Route.Overlay.Control.HoldInvalidation)
                    {
                        Route.UpdateOffsetBars();
                    }
                }
            }
        }

        /// <summary>
        /// Bar-level visibility; UpdateGraphicsPath counts the visible bars on the route and uses
        /// the parity of that count to choose the band layout.
        /// </summary>
        bool isVis = true;
        public bool IsVisible
        {
            get { return isVis; }
            set
            {
                if (value != isVis)
                {
                    isVis = value;
                    // Turning visible restores the original position, discarding any value set
                    // through BarVisibilityPosition.
                    if (isVis)
                    {
                        intCurrentPosition = intOriginalPosition;
                    }
                    if (Route.Overlay != null && Route.Overlay.Control != null && !Route.Overlay.Control.HoldInvalidation)
                    {
                        Route.UpdateOffsetBars();
                    }
                }
            }
        }

        public object Tag
        {
            get;
            set;
        }

        public object Tag2
        {
            get;
            set;
        }

        /// <summary>
        /// Parts in insertion order; the Parts getter hands out this same list, so changes made
        /// through it affect drawing, linking and Dispose.
        /// </summary>
        List<GMapOffsetBarPart> lstParts = new List<GMapOffsetBarPart>();
        public List<GMapOffsetBarPart> Parts
        {
            get
            {
                return lstParts;
            }
        }

        /// <summary>
        /// Sets only the stored original position and triggers no rebuild; the position used for
        /// drawing follows it only when IsVisible next turns true.
        /// </summary>
        public int BarPosition
        {
            get { return intOriginalPosition; }
            set
            {
                intOriginalPosition = value;
            }
        }
        /// <summary>
        /// Position read by UpdateGraphicsPath; setting it triggers no rebuild by itself.
        /// </summary>
        public int BarVisibilityPosition
        {
            get { return intCurrentPosition; }
            set
            {
                intCurrentPosition = value;
            }
        }
        public GMapRouteEnhanced Route
        {
            get { return route; }
        }
        #endregion
        #region constructor
        /// <summary>
        /// Both positions start equal, and the bar has no parts until AddPart is called.
        /// </summary>
        public GMapOffsetBar(GMapRouteEnhanced r, int pos)
        {
            route = r;
            intOriginalPosition = pos;
            intCurrentPosition = pos;
        }
        #endregion
        #region draw routine
        /// <summary>
        /// Paints the paths cached by UpdateGraphicsPath and computes no geometry;
        /// route.Overlay.Control has to be a Map, or the cast throws.
        /// </summary>
        public void Draw(Graphics g)
        {
            bool visible = true;
            Map ctrl = (Map)route.Overlay.Control;
            // Below MinZoomLevelForOffsetBars, UpdateGraphicsPath builds only an open polyline
            // along the route, so only a thin line is drawn for it.
            if (ctrl.Zoom < ctrl.MinZoomLevelForOffsetBars)
            {
                visible = false;
            }
            if (visible)
            {
                // Parts with IsVisible false are skipped in both branches.
                foreach (GMapOffsetBarPart p in lstParts.Where(x => x.IsVisible))
                {
                    g.FillPath(p.BrushFill, p.Path);
                    g.DrawPath(p.PenOutline, p.Path);
                    // Text needs a path with points, since the text position is only updated when
                    // a path is built.
                    if (!String.IsNullOrEmpty(p.Text) && p.Path.PointCount > 0)
                    {
                        // AutoScaleTextFont is created in UpdateGraphicsPath from the bar width,
                        // so this branch relies on the paths having been built first.
                        if (!p.AutoScaleFont)
                        {
                            g.DrawString(p.Text, p.TextFont, p.TextBrush, p.LocalTextStartPoint);
                        }
                        else
                        {
                            g.DrawString(p.Text, p.AutoScaleTextFont, p.TextBrush, p.LocalTextStartPoint);
                        }
                    }

                    // Handles appear only for parts that support them and ask for drawing on
                    // mouse-over; a Force flag draws a handle without the mouse.
                    if (p.SupportResizeHandles && p.DrawResizeHandlesOnMouseEnter)
                    {
                        // The start handle wins: if both handles qualify, only the start one is
                        // painted, with the move image at the handle area's top-left corner.
                        if (p.ForceDrawStartResizeHandle || p.IsMouseOverStartResizeHandle)
                        {
                            g.FillEllipse(p.BrushResizeHandle, p.LocalResizeHandleStartArea);
                            g.DrawImage(GMapEnhanced.Properties.Resources.MoveBlack16, new Point(p.LocalResizeHandleStartArea.Left, p.LocalResizeHandleStartArea.Top));
                        }
                        else if (p.ForceDrawEndResizeHandle || p.IsMouseOverEndResizeHandle) //resize end
                        {

                            g.FillEllipse(p.BrushResizeHandle, p.LocalResizeHandleEndArea);
                            g.DrawImage(GMapEnhanced.Properties.Resources.MoveBlack16, new Point(p.LocalResizeHandleEndArea.Left, p.LocalResizeHandleEndArea.Top));
                        }
                    }
                }
            }
            else
            {
                // Low-zoom branch: the line pen traces the open polyline, with no fill, text or
                // handles.
                foreach (GMapOffsetBarPart p in lstParts.Where(x => x.IsVisible))
                {
                    g.DrawPath(p.PenLine, p.Path);
                }
            }
        }
        #endregion
        #region local position calculation for drawing
        /// <summary>
        /// Creates a part and links it both ways: to an existing part that ends where it starts,
        /// and to one that starts where it ends, taking the first match by StartIndex each time. A
        /// part with no touching neighbour keeps null links, and linking overwrites the neighbour's
        /// existing link. All parts' paths are rebuilt at once unless the control holds
        /// invalidation.
        /// </summary>
        internal GMapOffsetBarPart AddPart(PointLatLng start, PointLatLng end, int fromIDx, int toIdx, string text, Font font)
        {
            GMapOffsetBarPart barPart = new GMapOffsetBarPart(this, start, end, fromIDx, toIdx, text, font);
            foreach (GMapOffsetBarPart existingPart in Parts.OrderBy(x => x.StartIndex))
            {
                // GPS points are compared with the PointLatLng equality operator, so touching
                // parts need matching coordinates to be linked.
                if (existingPart.EndGPSPoint == start)
                {
                    barPart.PreviousPart = existingPart;
                    existingPart.NextPart = barPart;
                    break;
                }
            }

            foreach (GMapOffsetBarPart existingPart in Parts.OrderBy(x => x.StartIndex))
            {
                if (existingPart.StartGPSPoint == end)
                {
                    barPart.NextPart = existingPart;
                    existingPart.PreviousPart = barPart;
                    break;
                }
            }


            lstParts.Add(barPart);
            if (Route.Overlay != null && Route.Overlay.Control != null && !route.Overlay.Control.HoldInvalidation)
            {
                UpdateLocalPosition();
            }
            return barPart;
        }

        /// <summary>
        /// Same as the other overload, with an 8 point Arial font.
        /// </summary>
        internal GMapOffsetBarPart AddPart(PointLatLng start, PointLatLng end, int fromIDx, int toIdx, string text)
        {
            Font font = new Font("Arial", 8);
            return AddPart(start, end, fromIDx, toIdx, text, font);
        }
        /// <summary>
        /// Rebuilds one part's GraphicsPath in screen pixels. It collects the part's pixel
        /// polyline, padded with one neighbour point at each end where that applies. It offsets the
        /// polyline with GetOffsetPoints to get the band's inner and outer edge and joins them into
        /// one closed figure. It also stores where the tooltip center, text and resize handles go.
        /// The padding points only steer the corner angles at the band's ends and are removed again
        /// before the edges are added.
        /// </summary>
        void UpdateGraphicsPath(GMapOffsetBarPart part)
        {
            //Only bars that meet certain criteria are visible so get the visible count
            int visCount = route.OffsetBars.Where(x => x.IsVisible).Count();
            // With no visible bar the method returns before the reset, so the old path is kept as
            // it was.
            if (visCount == 0)
            {
                return;
            }
            // Pixel polyline; every add is checked with Contains so no point repeats, which keeps
            // GetOffsetPoints free of zero-length segments whose unit tangent would divide by
            // zero.
            List<Point> l = new List<Point>();

            var start_idx = part.StartIndex;
            var end_idx = part.EndIndex;
            //if indices are >-1 it will be within the same part so we can use those points as well (otherwise no GPS points will be calculated)
            bool samePart = start_idx > -1 && end_idx > -1;

            GraphicsPath p = part.Path;
            // Reset before rebuilding; the early return for fewer than two points leaves the path
            // empty.
            p.Reset();

            Map ctrl = (Map)route.Overlay.Control;
            // Low-zoom shape: just the polyline along the route, with no offset, no closing and no
            // text or handle layout; the center point becomes the part's middle point.
            if (ctrl.Zoom < ctrl.MinZoomLevelForOffsetBars)
            {
                Point lowZoomStart = new Point((int)part.LocalStartPoint.X, (int)part.LocalStartPoint.Y);
                if (!l.Contains(lowZoomStart))
                {
                    l.Add(lowZoomStart);
                }
                // Route points in between are used only when the part knows both route indices,
                // and the loop reads every index from start to end inclusive.
                if (samePart && route.LocalPoints.Count > 0)
                {
                    for (int i = start_idx; i <= end_idx; i++)
                    {
                        Point toAdd = new Point((int)route.LocalPoints[i].X, (int)route.LocalPoints[i].Y);
                        if (!l.Contains(toAdd))
                        {
                            l.Add(toAdd);
                        }
                    }
                }
                Point lowZoomEnd = new Point((int)part.LocalEndPoint.X, (int)part.LocalEndPoint.Y);
                if (!l.Contains(lowZoomEnd))
                {
                    l.Add(lowZoomEnd);
                }

                #region draw path
                p.AddLines(l.ToArray());
                part.LocalPathCenterPoint = new PointF(part.LocalMiddlePoint.X, part.LocalMiddlePoint.Y);
                #endregion
                return;
            }

            // A neighbour is used for padding only when it has real length (different GPS start
            // and end) and the route has pixel points.
            bool addPrevStart = part.PreviousPart != null && route.LocalPoints.Count > 0 && part.PreviousPart.StartGPSPoint != part.PreviousPart.EndGPSPoint;
            bool addNextEnd = part.NextPart != null && route.LocalPoints.Count > 0 && part.NextPart.StartGPSPoint != part.NextPart.EndGPSPoint;
            // If this part starts exactly on the pixel point where the previous part ends, and
            // that index is above 0, padding with it would repeat the start, so it is dropped.
            if (addPrevStart && part.PreviousPart.EndIndex > 0 && part.LocalStartPoint == route.LocalPoints[part.PreviousPart.EndIndex])
            {
                addPrevStart = false;
            }
            if (addPrevStart)
            {
                // Without a route index, the previous part's own start point is used instead.
                if (part.PreviousPart.EndIndex > -1)
                {
                    l.Add(new Point((int)route.LocalPoints[part.PreviousPart.EndIndex].X, (int)route.LocalPoints[part.PreviousPart.EndIndex].Y));
                }
                else
                {
                    l.Add(new Point((int)part.PreviousPart.LocalStartPoint.X, (int)part.PreviousPart.LocalStartPoint.Y));
                }
            }

            Point startPoint = new Point((int)part.LocalStartPoint.X, (int)part.LocalStartPoint.Y);
            if (!l.Contains(startPoint))
            {
                l.Add(startPoint);
            }
            if (samePart && route.LocalPoints.Count > 0)
            {
                for (int i = start_idx; i <= end_idx; i++)
                {
                    Point toAdd = new Point((int)route.LocalPoints[i].X, (int)route.LocalPoints[i].Y);
                    if (!l.Contains(toAdd))
                    {
                        l.Add(toAdd);
                    }
                }
            }
            Point endPoint = new Point((int)part.LocalEndPoint.X, (int)part.LocalEndPoint.Y);
            if (!l.Contains(endPoint))
            {
                l.Add(endPoint);
            }

            // Uses the next part's first route point, or its end point when it has no index; if
            // that point is already in the list it is not added, and addNextEnd is cleared so that
            // no real point is cut off later.
            if (addNextEnd)
            {
                Point nextPoint;
                if (part.NextPart.StartIndex > -1)
                {
                    nextPoint = new Point((int)route.LocalPoints[part.NextPart.StartIndex].X, (int)route.LocalPoints[part.NextPart.StartIndex].Y);
                }
                else
                {
                    nextPoint = new Point((int)part.NextPart.LocalEndPoint.X, (int)part.NextPart.LocalEndPoint.Y);
                }
                if (!l.Contains(nextPoint))
                {
                    l.Add(nextPoint);
                }
                else
                {
                    addNextEnd = false;
                }
            }

            // A single point cannot be offset, so the path stays empty.
            if (l.Count < 2)
            {
                return;
            }

            // Layout choice: without DrawFirstOffsetBarOverMainRoute, or when the visible count is
            // even, positions 0 and 1 use the route line as one edge; otherwise position 0
            // straddles the route line and the other positions stack outward from its edges.
            var offsetWidth = route.OffsetWidth;
            //either add the first part, or add the offsetted part
            if (!route.DrawFirstOffsetBarOverMainRoute || visCount % 2 == 0)
            {
                if (intCurrentPosition <= 1) //even if already 2 bars, still draw first bar as single (number 0), second bar still as straight (index 0 is kept as center/non-offset path)
                {
                    #region Center line

                    // Band between the route line and the offset line: with OffsetWidth 10,
                    // position 0 spans 0 to +10 and position 1 spans 0 to -10.
                    if (route.AllowDifferentOffsetWidths)
                    {
                        offsetWidth = BarOffsetWidth;
                    }
                    if (intCurrentPosition % 2 != 0)
                    {
                        offsetWidth *= -1;
                    }
                    //copy and reverse the list to get the "back and forth" effect #1
                    List<Point> lTmpMain = new List<Point>();
                    // The route edge is the polyline itself without its padding points.
                    lTmpMain.AddRange(l);
                    if (addPrevStart)
                    {
                        lTmpMain.RemoveAt(0);
                    }
                    if (addNextEnd)
                    {
                        lTmpMain.RemoveAt(lTmpMain.Count - 1);
                    }
                    if (lTmpMain.Count > 0)
                    {
                        p.AddLines(lTmpMain.ToArray());
                        // The offset is computed on the padded list so the end corners follow the
                        // neighbours, and then the padding is cut off; reversing makes the outer
                        // edge run back to the start, so the two edges form one outline.
                        List<Point> lTmp = GetOffsetPoints(offsetWidth, l);
                        //remove first part
                        if (addPrevStart)
                        {
                            lTmp.RemoveAt(0);
                        }
                        //remove last path
                        if (addNextEnd)
                        {
                            lTmp.RemoveAt(lTmp.Count - 1);
                        }
                        lTmp.Reverse();
                        p.AddLines(lTmp.ToArray());

                        // Half the signed width puts the center point in the middle of the band.
                        double offsetWidthTmp = offsetWidth / 2;
                        //Give the offset bar the center point of the part, if the indices are different use a single mid point on the path for tooltip
                        if (part.MiddleIndex > -1)
                        {
                            // GetCenterPoint needs two distinct points to get a direction; with
                            // equal points the length it divides by is zero.
                            var p1 = route.LocalPoints[part.MiddleIndex];
                            var p2 = part.LocalMiddlePoint;
                            if (p1 == p2 && part.MiddleIndex > 0) //prevent rounding issues (1.432535098723875E-15 points), select the previous point.
                            {
                                p1 = route.LocalPoints[part.MiddleIndex - 1];
                            }
                            // The center is the middle pixel point pushed sideways by half the
                            // band, perpendicular to the route direction at that spot.
                            part.LocalPathCenterPoint = GetCenterPoint(p1, p2, offsetWidthTmp);
                        }
                        else
                        {
                            part.LocalPathCenterPoint = GetCenterPoint(part.LocalStartPoint, part.LocalMiddlePoint, offsetWidthTmp);
                        }
                    }
                    #endregion
                }
                //only draw the offsetted path
                else
                {
                    // Outer bands: odd positions lie on the negative side. The inner edge sits at
                    // OffsetWidth times position/2, using integer division, so with OffsetWidth
                    // 10, position 2 starts at +10 and position 3 at -10.
                    bool minus = true;
                    if (intCurrentPosition % 2 == 0)
                    {
                        minus = false;
                    }
                    offsetWidth = offsetWidth * (intCurrentPosition / 2);

                    // With per-bar widths, the inner edge is the sum of the widths of lower
                    // positions on the same side; for example, widths {0: 8, 2: 12} put position
                    // 4's inner edge at +20. Positions missing from OffsetBarWidthDictionary add
                    // nothing.
                    if (route.AllowDifferentOffsetWidths)
                    {
                        offsetWidth = 0;
                        foreach (var kvp in route.OffsetBarWidthDictionary)
                        {
                            int x = kvp.Key;
                            if (x < intCurrentPosition && x % 2 == 0 != minus)
                            {
                                offsetWidth += kvp.Value;
                            }
                        }
                    }

                    if (minus)
                    {
                        offsetWidth *= -1;
                    }
                    // Inner edge forward first, then the outer edge reversed, as in the
                    // center-line case.
                    List<Point> l1 = GetOffsetPoints(offsetWidth, l);
                    if (addPrevStart)
                    {
                        l1.RemoveAt(0);
                    }
                    if (addNextEnd)
                    {
                        l1.RemoveAt(l1.Count - 1);
                    }
                    if (l1.Count > 0)
                    {
                        p.AddLines(l1.ToArray());

                        double receivePoint = 0;
                        // receivePoint is the middle of the band and the outer edge lies one full
                        // width further out. Example with OffsetWidth 10 at position 3: inner edge
                        // -10, receivePoint -15, outer edge -20.
                        if (route.AllowDifferentOffsetWidths)
                        {
                            if (intCurrentPosition % 2 != 0)
                            {
                                receivePoint = offsetWidth - BarOffsetWidth / 2;
                                offsetWidth -= BarOffsetWidth;
                            }
                            else
                            {
                                receivePoint = offsetWidth + BarOffsetWidth / 2;
                                offsetWidth += BarOffsetWidth;
                            }
                        }
                        else
                        {
                            if (intCurrentPosition % 2 != 0)
                            {
                                receivePoint = offsetWidth - route.OffsetWidth / 2;
                                offsetWidth -= route.OffsetWidth;
                            }
                            else
                            {
                                receivePoint = offsetWidth + route.OffsetWidth / 2;
                                offsetWidth += route.OffsetWidth;
                            }
                        }

                        l1 = GetOffsetPoints(offsetWidth, l);
                        //remove first part
                        if (addPrevStart)
                        {
                            l1.RemoveAt(0);
                        }
                        //remove last path
                        if (addNextEnd)
                        {
                            l1.RemoveAt(l1.Count - 1);
                        }
                        l1.Reverse();
                        p.AddLines(l1.ToArray());

                        //Give the offset bar the center point of the part, if the indices are different use a single mid point on the path for tooltip
                        if (part.MiddleIndex > -1)
                        {
                            var p1 = route.LocalPoints[part.MiddleIndex];
                            var p2 = part.LocalMiddlePoint;
                            if (p1 == p2 && part.MiddleIndex > 0) //prevent rounding issues (1.432535098723875E-15 points)
                            {
                                p1 = route.LocalPoints[part.MiddleIndex - 1];
                            }
                            part.LocalPathCenterPoint = GetCenterPoint(p1, p2, receivePoint);
                        }
                        else
                        {
                            part.LocalPathCenterPoint = GetCenterPoint(part.LocalStartPoint, part.LocalMiddlePoint, receivePoint);
                        }
                    }
                }

            }
            //if boolean DrawFirstOffsetBarOverMainRoute is set, the offsetted bar will be drawn on the main route path.
            //so quite the same procedure as above, but now we need to give OffsetWidth/2 as offset value.
            else //so all visible offset bars are offsetted
            {
                // Position 0 straddles the route with edges at plus and minus half the width, so
                // width 10 spans -5 to +5; its center is the middle point itself.
                if (intCurrentPosition == 0)
                {
                    offsetWidth = offsetWidth / 2;
                    if (route.AllowDifferentOffsetWidths)
                    {
                        offsetWidth = BarOffsetWidth / 2;
                    }
                    List<Point> l2 = GetOffsetPoints(offsetWidth, l);
                    if (addPrevStart)
                    {
                        l2.RemoveAt(0);
                    }
                    if (addNextEnd)
                    {
                        l2.RemoveAt(l2.Count - 1);
                    }
                    if (l2.Count > 0)
                    {
                        p.AddLines(l2.ToArray());
                        offsetWidth = offsetWidth * -1;
                        l2 = GetOffsetPoints(offsetWidth, l);
                        //remove first part
                        if (addPrevStart)
                        {
                            l2.RemoveAt(0);
                        }
                        //remove last path
                        if (addNextEnd)
                        {
                            l2.RemoveAt(l2.Count - 1);
                        }
                        l2.Reverse();
                        p.AddLines(l2.ToArray());

                        part.LocalPathCenterPoint = new PointF(part.LocalMiddlePoint.X, part.LocalMiddlePoint.Y);
                    }
                }
                else
                {
                    // Other positions start at the outer edge of position 0.
                    bool minus = true;
                    if (intCurrentPosition % 2 == 0)
                    {
                        minus = false;
                    }

                    if (route.AllowDifferentOffsetWidths)
                    {
                        // Per-bar widths: half of bar 0's width plus the full widths of lower
                        // positions of the same parity; for example, {0: 10, 2: 6} gives position
                        // 4 an inner edge at 5 + 6 = 11.
                        offsetWidth = 0;
                        foreach (var kvp in route.OffsetBarWidthDictionary)
                        {
                            int x = kvp.Key;
                            if (x == 0)
                            {
                                offsetWidth += kvp.Value / 2;
                            }
                            else if (x < intCurrentPosition && x % 2 == 0 == (intCurrentPosition % 2 == 0))
                            {
                                offsetWidth += kvp.Value;
                            }
                        }
                        if (minus)
                        {
                            offsetWidth *= -1;
                        }
                    }
                    else
                    {
                        // Equal widths, w = 10: position 1 starts at -5 (outer -15), position 2 at
                        // +5, position 3 at -15 and position 4 at +15.
                        if (minus)
                        {
                            offsetWidth = offsetWidth / 2 + (intCurrentPosition / 2) * offsetWidth;
                            offsetWidth = offsetWidth * -1;
                        }
                        else
                        {
                            offsetWidth = offsetWidth / 2 + ((intCurrentPosition - 1) / 2) * offsetWidth;
                        }
                    }

                    List<Point> l1 = GetOffsetPoints(offsetWidth, l);
                    if (addPrevStart)
                    {
                        l1.RemoveAt(0);
                    }
                    if (addNextEnd)
                    {
                        l1.RemoveAt(l1.Count - 1);
                    }
                    if (l1.Count > 0)
                    {
                        p.AddLines(l1.ToArray());

                        double receivePoint = 0;
                        // Same mid-band and outer-edge step as in the other layout; here the side
                        // is taken from minus, which matches the sign already given to
                        // offsetWidth.
                        if (route.AllowDifferentOffsetWidths)
                        {
                            if (minus)
                            {
                                receivePoint = offsetWidth - BarOffsetWidth / 2;
                                offsetWidth -= BarOffsetWidth;
                            }
                            else
                            {
                                receivePoint = offsetWidth + BarOffsetWidth / 2;
                                offsetWidth += BarOffsetWidth;
                            }
                        }
                        else
                        {
                            if (minus)
                            {
                                receivePoint = offsetWidth - route.OffsetWidth / 2;
                                offsetWidth -= route.OffsetWidth;
                            }
                            else
                            {
                                receivePoint = offsetWidth + route.OffsetWidth / 2;
                                offsetWidth += route.OffsetWidth;
                            }
                        }

                        l1 = GetOffsetPoints(offsetWidth, l);
                        //remove first part
                        if (addPrevStart)
                        {
                            l1.RemoveAt(0);
                        }
                        //remove last path
                        if (addNextEnd)
                        {
                            l1.RemoveAt(l1.Count - 1);
                        }
                        l1.Reverse();
                        p.AddLines(l1.ToArray());

                        //Give the offset bar the center point of the part, if the indices are different use a single mid point on the path for tooltip
                        if (part.MiddleIndex > -1)
                        {
                            var p1 = route.LocalPoints[part.MiddleIndex];
                            var p2 = part.LocalMiddlePoint;
                            if (p1 == p2 && part.MiddleIndex > 0) //prevent rounding issues (1.432535098723875E-15 points)
                            {
                                p1 = route.LocalPoints[part.MiddleIndex - 1];
                            }
                            part.LocalPathCenterPoint = GetCenterPoint(p1, p2, receivePoint);
                        }
                        else
                        {
                            part.LocalPathCenterPoint = GetCenterPoint(part.LocalStartPoint, part.LocalMiddlePoint, receivePoint);
                        }

                    }
                }

            }
            // Closes the band outline; the low-zoom branch returned before this point, so its
            // polyline stays open.
            p.CloseFigure();
            if (p.PointCount > 1)
            {
                if (part.SupportResizeHandles)
                {
                    SetResizeHandles(p, part);
                }
                if (!String.IsNullOrEmpty(part.Text))
                {
                    // A temporary Graphics from the control is used only for measuring and DPI,
                    // and is disposed below.
                    Graphics g = route.Overlay.Control.CreateGraphics();
                    if (!part.AutoScaleFont)
                    {
                        SizeF textSize = g.MeasureString(part.Text, part.TextFont);
                        // Places the text centered on LocalPathCenterPoint.
                        part.LocalTextStartPoint = new PointF(part.LocalPathCenterPoint.X - textSize.Width / 2f, part.LocalPathCenterPoint.Y - textSize.Height / 2f);
                    }
                    else
                    {
                        // dpiWidthFactor is pixels per point; two thirds of the bar width divided
                        // by it gives a size in points, the default unit of this Font constructor.
                        // At 96 DPI with width 12: 12 * 2/3 / 1.333 = 6 points, which is 8 pixels.
                        float dpiWidthFactor = (g.DpiX + g.DpiY) / 2 / 72; //1 point = 1/72 inch
                        float fontsizeFactorPts = 2f / 3; //the font needs to be a little smaller than the actual route offset bar is.
                        float barWidthPt = (float)route.OffsetWidth;
                        if (route.AllowDifferentOffsetWidths)
                        {
                            barWidthPt = (float)BarOffsetWidth;
                        }
                        float sizeDevice = barWidthPt * fontsizeFactorPts / dpiWidthFactor; //so in pixels
                        // Sizes below 4 are raised to 4.
                        if (sizeDevice < 4)
                        {
                            sizeDevice = 4;
                        }
                        part.AutoScaleTextFont = new Font(part.TextFont.FontFamily, sizeDevice, part.TextFont.Style);
                        SizeF textSize = g.MeasureString(part.Text, part.AutoScaleTextFont);
                        part.LocalTextStartPoint = new PointF(part.LocalPathCenterPoint.X - textSize.Width / 2f, part.LocalPathCenterPoint.Y - textSize.Height / 2f);
                    }
                    g.Dispose();
                }
            }
        }
        #endregion
        /// <summary>
        /// updates the local points from all parts of the offsetbar
        /// </summary>
        internal void UpdateLocalPosition()
        {
            // Rebuilds every part, visible or not; UpdateGraphicsPath reads the route's
            // LocalPoints as they are at this moment.
            foreach (GMapOffsetBarPart p in lstParts)
            {
                UpdateGraphicsPath(p);
            }
        }
        #region helper functions
        /// <summary>
        /// Shifts a polyline sideways by offset pixels. Each segment gets a unit tangent t and the
        /// normal (-t.Y, t.X), so for a left-to-right segment a positive offset moves down the
        /// screen: (0,0)-(10,0) at 5 gives (0,5)-(10,5). The end points use their single segment's
        /// normal, fewer than two points give an empty list, and results are truncated to int.
        /// </summary>
        List<Point> GetOffsetPoints(double offset, List<System.Drawing.Point> originalPoints)
        {
            int n = originalPoints.Count;
            if (n <= 1)
            {
                return new List<System.Drawing.Point>();
            }
            List<Point> off = new List<System.Drawing.Point>(n);
            PointDouble[] tangents = new PointDouble[n - 1];
            for (int i = 0; i < n - 1; i++)
            {
                double dx = originalPoints[i + 1].X - originalPoints[i].X;
                double dy = originalPoints[i + 1].Y - originalPoints[i].Y;
                double t = System.Math.Sqrt(dx * dx + dy * dy);
                tangents[i].X = dx / t;
                tangents[i].Y = dy / t;
            }
            off.Add(new Point((int)(originalPoints[0].X - offset * tangents[0].Y), (int)(originalPoints[0].Y + offset * tangents[0].X)));
            // Inner points use a miter: the sum of the two normals scaled by offset / (1 + cosine
            // of the turn), which keeps both adjacent edges offset pixels away. For
            // (0,0),(10,0),(10,10) at 5, d = 5 and the point is (5,5).
            for (int i = 1; i < n - 1; i++)
            {
                double d = offset / (1 + tangents[i].X * tangents[i - 1].X + tangents[i].Y * tangents[i - 1].Y);
                // A full reversal (cosine -1) makes the denominator zero; the infinite d is
                // replaced by 0, so the point stays on the original corner.
                if (double.IsNegativeInfinity(d) || double.IsInfinity(d))
                {
                    d = 0;
                }
                int Dx = (int)(originalPoints[i].X - d * (tangents[i].Y + tangents[i - 1].Y));
                int Dy = (int)(originalPoints[i].Y + d * (tangents[i].X + tangents[i - 1].X));
                off.Add(new Point(Dx, Dy));
            }
            off.Add(new Point((int)(originalPoints[n - 1].X - offset * tangents[n - 2].Y), (int)(originalPoints[n - 1].Y + offset * tangents[n - 2].X)));
            return off;
        }
        /// <summary>
        /// Midpoint of a two-point path, or otherwise of the point a quarter of the way in and its
        /// counterpart near the end; for example, 8 points pair index 2 with 6, and 6 points pair 1
        /// with 4.
        /// </summary>
        PointF GetCenterPoint(GraphicsPath gp)
        {
            if (gp.PointCount == 2)
            {
                return GetMidPoint(gp.PathPoints[0], gp.PathPoints[1]);
            }
            else
            {
                int a = gp.PointCount / 4;
                if ((gp.PointCount / 2) % 2 != 0)
                {
                    return GetMidPoint(gp.PathPoints[a], gp.PathPoints[(gp.PointCount - (a + 1))]);
                }
                else
                {
                    return GetMidPoint(gp.PathPoints[a], gp.PathPoints[(gp.PointCount - a)]);
                }
            }
        }
        /// <summary>
        /// Returns p2 moved offset pixels along the normal of the direction from p1 to p2, with the
        /// same sign rule as GetOffsetPoints, so half a band width lands mid-band; p1 and p2 have
        /// to differ for the direction to exist.
        /// </summary>
        PointF GetCenterPoint(GPoint p1, GPoint p2, double offset)
        {
            PointDouble l = new();
            double dx = p2.X - p1.X;
            double dy = p2.Y - p1.Y;
            double t = System.Math.Sqrt(dx * dx + dy * dy);
            l.X = dx / t;
            l.Y = dy / t;
            return new PointF((float)(p2.X - offset * l.Y), (float)(p2.Y + offset * l.X));
        }
        /// <summary>
        /// Puts the start handle halfway between the path's first and last points, which for a band
        /// are the two edges at the part's start. The end handle goes between the two middle
        /// points, where the forward edge ends and the reversed edge begins when both edges have
        /// equal counts. A two-point path gets both handles on its midpoint. Only X and Y change,
        /// shifted by half ResizeHandleWidth to center the handle.
        /// </summary>
        void SetResizeHandles(GraphicsPath gp, GMapOffsetBarPart part)
        {
            PointF mid;
            if (gp.PointCount == 2)
            {
                mid = GetMidPoint(gp.PathPoints[0], gp.PathPoints[1]);
                part.LocalResizeHandleStartArea.X = (int)mid.X - part.ResizeHandleWidth / 2;
                part.LocalResizeHandleStartArea.Y = (int)mid.Y - part.ResizeHandleWidth / 2;

                part.LocalResizeHandleEndArea.X = (int)mid.X - part.ResizeHandleWidth / 2;
                part.LocalResizeHandleEndArea.Y = (int)mid.Y - part.ResizeHandleWidth / 2;
            }
            else
            {
                mid = GetMidPoint(gp.PathPoints[0], gp.PathPoints[gp.PointCount - 1]);
                part.LocalResizeHandleStartArea.X = (int)mid.X - part.ResizeHandleWidth / 2;
                part.LocalResizeHandleStartArea.Y = (int)mid.Y - part.ResizeHandleWidth / 2;

                int a = gp.PointCount / 2;
                mid = GetMidPoint(gp.PathPoints[a], gp.PathPoints[a - 1]);
                part.LocalResizeHandleEndArea.X = (int)mid.X - part.ResizeHandleWidth / 2;
                part.LocalResizeHandleEndArea.Y = (int)mid.Y - part.ResizeHandleWidth / 2;
            }
        }

        PointF GetMidPoint(PointF p1, PointF p2)
        {
            return new PointF((p1.X + p2.X) / 2f, (p1.Y + p2.Y) / 2f);
        }
        double GetDistance(PointF p1, PointF p2)
        {
            return Math.Sqrt((double)((p2.X - p1.X) * (p2.X - p1.X) + (p2.Y - p1.Y) * (p2.Y - p1.Y)));
        }

        /// <summary>
        /// Returns the point at distance from (x1,y1) toward (x2,y2). Atan of the slope loses the
        /// direction, so both candidates on the line are built and the one nearer to (x2,y2) is
        /// kept. For example, from (0,0) toward (-10,0) with distance 3, the candidates are (3,0)
        /// and (-3,0), and (-3,0) is returned.
        /// </summary>
        PointF GetPointOnLinesegment(float x1, float y1, float x2, float y2, double distance)
        {
            double angle = Math.Atan((y2 - y1) / (x2 - x1));
            double p1x = x1 + distance * Math.Cos(angle);
            double p1y = y1 + distance * Math.Sin(angle);
            double p2x = x1 - distance * Math.Cos(angle);
            double p2y = y1 - distance * Math.Sin(angle);
            double distP1 = Math.Sqrt((p1x - x2) * (p1x - x2) + (p1y - y2) * (p1y - y2));
            double distP2 = Math.Sqrt((p2x - x2) * (p2x - x2) + (p2y - y2) * (p2y - y2));

            if (distP1 > distP2)
            {
                p1x = p2x;
                p1y = p2y;
            }

            return new PointF((float)p1x, (float)p1y);
        }
        PointF GetPointOnLinesegment(PointF p1, PointF p2, double distance)
        {
            return GetPointOnLinesegment(p1.X, p1.Y, p2.X, p2.Y, distance);
        }
        #endregion
        /// <summary>
        /// Does nothing after the first call; otherwise it clears the tags, disposes every part and
        /// empties Parts, keeping the route reference.
        /// </summary>
        public void Dispose()
        {
            if (!disposed)
            {
                disposed = true;
                Tag = null;
                Tag2 = null;
                foreach (var p in Parts)
                {
                    p.Dispose();
                }
                Parts.Clear();
            }
        }
    }
}
