using System;
using System.Collections.Generic;
using System.Linq;
using System.Drawing;
using GMap.NET.WindowsForms;

namespace GMapEnhanced
{
    using GMap.NET;
    using System.Windows.Forms;

    /// <summary>
    /// Route that keeps a list of offset bars drawn beside it, each bar made of parts tied to index
    /// ranges of the route's point list. Most changes repaint the map control unless it has
    /// HoldInvalidation set.
    /// </summary>
    public class GMapRouteEnhanced : GMapRoute
    {
        private bool bIsHitTestVisible = true;
        private bool bAllowOverlappingOffsetbars = false;
        private bool bAllowDiffOffsetWidth = false;
        private double _offsetWidth;
        private bool _autoScaleBarFont;

        /// <summary>
        /// Set once Dispose has run, so a second Dispose call does nothing.
        /// </summary>
        public bool disposed = false;

        public bool HitTestVisibleEnhanced
        {
            get
            {
                return bIsHitTestVisible;
            }
            set
            {
                bIsHitTestVisible = value;
            }
        }

        public bool DrawMainRoute { get; set; }

        public bool DrawFirstOffsetBarOverMainRoute { get; set; }

        /// <summary>
        /// Get or set if overlapping OffsetBars are allowed.
        /// </summary>
        public bool AllowOverlappingOffsetbars
        {
            get { return bAllowOverlappingOffsetbars; }
            set { bAllowOverlappingOffsetbars = value; }
        }
        
        /// <summary>
        /// Get or set if OffsetBars are allowed to have different width.
        /// </summary>
        public bool AllowDifferentOffsetWidths
        {
            get { return bAllowDiffOffsetWidth; }
            set 
            {
                if (value != bAllowDiffOffsetWidth)
                {
                    bAllowDiffOffsetWidth = value;
                    // The bars are refreshed before the repaint so the redraw already uses the new
                    // width rule. This does nothing until the route belongs to an overlay.
                    UpdateOffsetBars();

                    if (Overlay != null)
                    {
                        // Assumes the route's overlay is a GMapOverlayEnhanced; any other overlay
                        // type makes this cast throw.
                        var ctrl = ((GMapOverlayEnhanced)Overlay).MapControl;
                        if (!ctrl.HoldInvalidation)
                        {
                            ctrl.Invalidate();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Sets the width of all OffsetBars in meters.
        /// </summary>
        public double OffsetWidth 
        {
            get { return _offsetWidth; }
            set
            {
                _offsetWidth = value;
                // Setting the same value again still refreshes the bars and repaints, unlike
                // AllowDifferentOffsetWidths.
                UpdateOffsetBars();

                if (Overlay != null)
                {
                    var ctrl = ((GMapOverlayEnhanced)Overlay).MapControl;
                    if (!ctrl.HoldInvalidation)
                    {
                        ctrl.Invalidate();
                    }
                }
            }
        }

        /// <summary>
        /// The current list of GMapOffsetBars assigned to the route.
        /// </summary>
        public List<GMapOffsetBar> OffsetBars = new List<GMapOffsetBar>();

        /// <summary>
        /// Dictionary of all OffsetBar positions with their corresponding width.
        /// </summary>
        public Dictionary<int, double> OffsetBarWidthDictionary { get; set; }

        /// <summary>
        /// Gets or sets if the font size of the OffsetBars should be scaled to their width if so.
        /// </summary>
        public bool AutoScaleBarFont
        {
            get { return _autoScaleBarFont; }
            set
            {
                _autoScaleBarFont = value;
                foreach (var offsetbar in OffsetBars)
                {
                    foreach (var part in offsetbar.Parts)
                    {
                        // Parts added later pick up this value in AddOffsetBar, so old and new
                        // parts stay consistent.
                        part.AutoScaleFont = _autoScaleBarFont;
                    }
                }
                if (Overlay != null && !(((GMapOverlayEnhanced)Overlay).MapControl.HoldInvalidation))
                {
                    ((GMapOverlayEnhanced)Overlay).MapControl.Invalidate();
                }
            }
        }

        /// <summary>
        /// GMapRoute constructor with one parameter, which overrides base one.
        /// </summary>
        /// <param name="points"></param>
        /// <param name="name"></param>
        public GMapRouteEnhanced(List<PointLatLng> points, string name) : base(points, name)
        {
            //set default when creating a new route object, could also be overwritten later by user
            DrawMainRoute = true;
            DrawFirstOffsetBarOverMainRoute = false;
            // The setter only acts on a change, and false is already the default, so no refresh
            // runs while the dictionary below is still null.
            AllowDifferentOffsetWidths = false;
            OffsetBarWidthDictionary = new Dictionary<int, double>();
        }


        /// <summary>
        /// Update all OffsetBars, call this when you want to refresh (inner) offset for each offsetbar when you use
        /// the same offset for all offsetbars. Used when you change OffsetBar.OffsetWidth or AllowDifferentOffsetWidths is false and GMapRoute.OffsetWidth changed.
        /// You only need to call this if you change the offset. It will be called automatically when initiating the GMapOffsetBars.
        /// </summary>
        public void UpdateOffsetBars()
        {
            if (Overlay == null)
            {
                return;
            }
            // The dictionary is rebuilt from scratch on every call, so entries for hidden or
            // removed bars never linger.
            OffsetBarWidthDictionary.Clear();
            int count = 0;
            // Ordering by BarPosition packs visible bars into consecutive slots: visible positions
            // 1, 4 and 7 become visibility positions 0, 1 and 2. Hidden bars get no slot.
            var orderedBars = OffsetBars.OrderBy(x => x.BarPosition);
            foreach (var offsetBar in orderedBars)
            {
                if (offsetBar.IsVisible)
                {
                    offsetBar.BarVisibilityPosition = count;
                    // Add throws on a duplicate key, but count is unique per visible bar, so each
                    // key appears once.
                    OffsetBarWidthDictionary.Add(offsetBar.BarVisibilityPosition, offsetBar.BarOffsetWidth);
                    count++;
                }
                // Hidden bars are still given a local position, so they sit correctly once they
                // are shown again.
                offsetBar.UpdateLocalPosition();
            }
        }

        /// <summary>
        /// Paints all Offbars and OffsetBarParts.
        /// </summary>
        /// <param name="g"></param>
        public void RenderOffsetBars(Graphics g)
        {
            if (Overlay != null)
            {
                //draw and therefore generate each offsetbar
                foreach (var offsetbar in this.OffsetBars)
                {
                    if (offsetbar.IsVisible)
                    {
                        offsetbar.Draw(g);
                    }
                }
            }
        }

        /// <summary>
        /// Removes all OffsetBarParts that are on a certain point index. 
        /// If the list of parts of a OffsetBar is then empty, the OffsetBar will be removed.
        /// </summary>
        /// <param name="fromIdx">The index number of the start point.</param>
        /// <returns>Count of removed offsetbar parts.</returns>
        public int RemoveAllOffsetBarParts(int fromIdx)
        {
            // Matching parts are collected first and removed afterwards, because removing from
            // Parts while iterating over it would throw.
            bool bStatus = false;
            List<GMapOffsetBarPart> lstTmp = new List<GMapOffsetBarPart>();
            foreach (var offsetBar in this.OffsetBars)
            {
                foreach (GMapOffsetBarPart part in offsetBar.Parts)
                {
                    if (part.StartIndex == fromIdx)
                    {
                        // The cursor is reset because the part under the mouse is about to
                        // disappear and would otherwise leave the hover cursor on the map.
                        if (part.IsMouseOver)
                        {
                            ((GMapOverlayEnhanced)Overlay).MapControl.Cursor = Cursors.Default;
                        }
                        lstTmp.Add(part);
                        bStatus = true;
                    }
                }
            }

            foreach (var offsetBar in this.OffsetBars)
            {
                foreach (GMapOffsetBarPart part in lstTmp)
                {
                    offsetBar.Parts.Remove(part);
                }
            }
            // Bars whose last part went away are dropped here, including bars that were already
            // empty before this call.
            OffsetBars.RemoveAll(x => x.Parts.Count == 0);

            if (bStatus && Overlay != null)
            {
                if (!((GMapOverlayEnhanced)Overlay).MapControl.HoldInvalidation)
                {
                    ((GMapOverlayEnhanced)Overlay).MapControl.Invalidate();
                }
            }

            // The count includes parts from every bar that start at fromIdx, not just from one
            // bar.
            return lstTmp.Count;
        }

        /// <summary>
        /// Removes an OffsetBarPart from a given Offset position and the starting index on the GPS point list.
        /// If the list of parts of a OffsetBar is then empty, the OffsetBar will be removed.
        /// </summary>
        /// <param name="pos">The current OffsetBar position.</param>
        /// <param name="fromIdx">The starting index number the OffsetBarPart was added.</param>
        /// <returns>True if it was removed. Otherwise false.</returns>
        public bool RemoveOffsetBarPart(int pos, int fromIdx)
        {
            bool bstatus = false;
            foreach (var offsetBar in this.OffsetBars)
            {
                if (offsetBar.BarPosition == pos)
                {
                    foreach (GMapOffsetBarPart part in offsetBar.Parts)
                    {
                        if (part.StartIndex == fromIdx)
                        {
                            if (part.IsMouseOver)
                            {
                                ((GMapOverlayEnhanced)Overlay).MapControl.Cursor = Cursors.Default;
                            }
                            offsetBar.Parts.Remove(part);

                            if (offsetBar.Parts.Count == 0)
                            {
                                OffsetBars.Remove(offsetBar);
                            }
                            bstatus = true;
                            // Leaving the loop straight after Remove keeps the enumerator of
                            // Parts, or of OffsetBars, from seeing the changed list. Only the
                            // first part with that StartIndex is removed.
                            break;
                        }
                    }
                    // Only the first bar with a matching position is looked at, even if there are
                    // no matching parts.
                    break;
                }
            }

            if (bstatus && Overlay != null)
            {
                if (!((GMapOverlayEnhanced)Overlay).MapControl.HoldInvalidation)
                {
                    ((GMapOverlayEnhanced)Overlay).MapControl.Invalidate();
                }
            }

            return bstatus;
        }

        /// <summary>
        /// Removes an OffsetBarPart.
        /// </summary>
        /// <param name="part">The OffsetBarPart.</param>
        /// <returns>True if it was removed. Otherwise false.</returns>
        public bool RemoveOffsetBarPart(GMapOffsetBarPart part)
        {
            bool bstatus = false;
            foreach (var offsetBar in this.OffsetBars)
            {
                if (offsetBar.Parts.Contains(part))
                {
                    if (part.IsMouseOver)
                    {
                        ((GMapOverlayEnhanced)Overlay).MapControl.Cursor = Cursors.Default;
                    }
                    // The neighbour links are cut so the neighbours no longer point at the removed
                    // part.
                    if (part.PreviousPart != null)
                    {
                        part.PreviousPart.NextPart = null;
                    }
                    if (part.NextPart != null)
                    {
                        part.NextPart.PreviousPart = null;
                    }
                    offsetBar.Parts.Remove(part);
                    bstatus = true;
                    if (offsetBar.Parts.Count == 0)
                    {
                        OffsetBars.Remove(offsetBar);
                    }
                    // A part is removed only from the first bar that contains it.
                    break;
                }
            }
            if (bstatus && Overlay != null)
            {
                if (!((GMapOverlayEnhanced)Overlay).MapControl.HoldInvalidation)
                {
                    ((GMapOverlayEnhanced)Overlay).MapControl.Invalidate();
                }
            }
            return bstatus;
        }

        /// <summary>
        /// Removes a OffsetBar with a certain position.
        /// </summary>
        /// <param name="pos">The OffsetBar position.</param>
        /// <returns></returns>
        public bool RemoveOffsetBar(int pos)
        {
            bool bstatus = false;
            foreach (var offsetBar in this.OffsetBars)
            {
                if (offsetBar.BarPosition == pos)
                {
                    foreach (GMapOffsetBarPart part in offsetBar.Parts)
                    {
                        if (part.IsMouseOver)
                        {
                            ((GMapOverlayEnhanced)Overlay).MapControl.Cursor = Cursors.Default;
                            // One part under the mouse is enough to reset the cursor, so the rest
                            // are not checked.
                            break;
                        }
                    }
                    OffsetBars.Remove(offsetBar);
                    bstatus = true;
                    break;
                }
            }

            if (bstatus && Overlay != null)
            {
                if (!((GMapOverlayEnhanced)Overlay).MapControl.HoldInvalidation)
                {
                    ((GMapOverlayEnhanced)Overlay).MapControl.Invalidate();
                }
            }

            return bstatus;
        }

        /// <summary>
        /// Removes a given OffsetBar.
        /// </summary>
        /// <param name="ob">The OffsetBar.</param>
        /// <returns></returns>
        public bool RemoveOffsetBar(GMapOffsetBar ob)
        {
            bool bstatus = false;
            if (OffsetBars.Contains(ob))
            {
                foreach (GMapOffsetBarPart part in ob.Parts)
                {
                    if (part.IsMouseOver)
                    {
                        ((GMapOverlayEnhanced)Overlay).MapControl.Cursor = Cursors.Default;
                        break;
                    }
                }
                OffsetBars.Remove(ob);
                bstatus = true;
            }

            if (bstatus && Overlay != null)
            {
                if (!((GMapOverlayEnhanced)Overlay).MapControl.HoldInvalidation)
                {
                    ((GMapOverlayEnhanced)Overlay).MapControl.Invalidate();
                }
            }

            return bstatus;
        }

        /// <summary>
        /// Appends a GMapOffsetBar or a GMapOffsetBarPart to the route. If createNewBar is true and a OffsetBar with the 
        /// position you provide is already available, the bounds will be newly calculated for the OffsetBar and the GMapOffsetBarPart will be added to the OffsetBars list property.
        /// If createNewBar is false a new OffsetBar will be created regardless if a OffsetBar with the position provided is available or not.
        /// </summary>
        /// <param name="pos">The OffsetBar position.</param>
        /// <param name="createNewBar">If true and a OffsetBar with the position provided is already available, the bounds will be newly calculated and the
        /// GMapOffsetBarPart will be added to the OffsetBars list property. If false a new OffsetBar will be created regardless if a OffsetBar with the position provided is available or not.</param>
        /// <param name="startPoint">The start point.</param>
        /// <param name="endPoint">The end point.</param>
        public GMapOffsetBar AddOffsetBar(int pos, bool createNewBar, PointLatLng startPoint, PointLatLng endPoint, string text, Font font)
        {
            int from = -1, to = -1, mid = -1;
            PointLatLng start = new PointLatLng(), end = new PointLatLng(), midPoint = new PointLatLng();

            // This throws an ArgumentException when overlapping is not allowed and the new part
            // has zero length or overlaps a part already at the same position.
            SetStartEnd(startPoint, endPoint, ref start, ref end, ref midPoint, ref from, ref to, ref mid, pos, true);

            int iCount = OffsetBars.Where(x => x.BarPosition == pos).Count();
            GMapOffsetBar ret = null;
            if (createNewBar == false && iCount > 0)
            {
                //new part for a existing OffsetBar with existing position
                ret = OffsetBars.Where(x => x.BarPosition == pos).First();
                var part = ret.AddPart(start, end, from, to, text, font);
                part.MiddleGPSPoint = midPoint;
                part.MiddleIndex = mid;
                part.AutoScaleFont = _autoScaleBarFont;
            }
            else
            {
                //new OffsetBar with new position
                ret = new GMapOffsetBar(this, pos);
                var part = ret.AddPart(start, end, from, to, text, font);
                part.AutoScaleFont = _autoScaleBarFont;
                part.MiddleGPSPoint = midPoint;
                part.MiddleIndex = mid;
                // A new bar is added even if one with this position exists, so the position alone
                // no longer identifies one bar.
                OffsetBars.Add(ret);
            }
            return ret;
        }

        /// <summary>
        /// Appends a GMapOffsetBar or a GMapOffsetBarPart to the route. If createNewBar is true and a OffsetBar with the 
        /// position you provide is already available, the bounds will be newly calculated for the OffsetBar and the GMapOffsetBarPart will be added to the OffsetBars list property.
        /// If createNewBar is false a new OffsetBar will be created regardless if a OffsetBar with the position provided is available or not.
        /// </summary>
        /// <param name="pos">The OffsetBar position.</param>
        /// <param name="createNewBar">If true and a OffsetBar with the position provided is already available, the bounds will be newly calculated and the
        /// GMapOffsetBarPart will be added to the OffsetBars list property. If false a new OffsetBar will be created regardless if a OffsetBar with the position provided is available or not.</param>
        /// <param name="startPoint">The start point.</param>
        /// <param name="endPoint">The end point.</param>
        public GMapOffsetBar AddOffsetBar(int pos, bool createNewBar, PointLatLng startPoint, PointLatLng endPoint, string text)
        {
            return AddOffsetBar(pos, createNewBar, startPoint, endPoint, text, null);
        }

        /// <summary>
        /// Check and set point indices on the route GPS point list for start and end of a offsetbar
        /// </summary>
        /// <param name="startPoint">The start point.</param>
        /// <param name="endPoint">The end point.</param>
        internal void SetStartEnd(PointLatLng startPoint, PointLatLng endPoint, ref PointLatLng start, ref PointLatLng end, ref PointLatLng midPoint, ref int from, ref int to, ref int mid, int pos, bool partWasAdded)
        {
            start = startPoint;
            end = endPoint;
            // A negative distance means endPoint comes before startPoint along the polyline, so
            // the two points are swapped below.
            double dist = GMapUtils.GetDistanceOnPolyline(start, end, Points);

            //switch start and end point if dist is negative
            if (dist < 0)
            {
                PointLatLng tmp = start;
                start = end;
                end = tmp;
            }

            //calculate new middle point
            midPoint = GMapUtils.GetDistantPointOnPolyline(start, Math.Abs(dist / 2), Points);

            //determine correct index of start point
            int i = 0;
            for (; i < (Points.Count) - 1; i++)
            {
                PointLatLng p1 = Points[i];
                PointLatLng p2 = Points[i + 1];
                if (GMapUtils.IsPointOnLineSegment(p1, p2, start))
                {
                    // If the start lies exactly on the segment's end vertex, from moves one past
                    // that vertex. On segment 3 to 4, from is 4, or 5 when start equals Points[4].
                    if (start == p2)
                    {
                        from = i + 2;
                    }
                    else
                    {
                        from = i + 1;
                    }
                    break;
                }
            }

            //determine correct index of middle point and set starting index for end point from here
            int q = i;
            for (; q < (Points.Count) - 1; q++)
            {
                PointLatLng p1 = Points[q];
                PointLatLng p2 = Points[q + 1];
                if (GMapUtils.IsPointOnLineSegment(p1, p2, midPoint))
                {
                    mid = q;
                    break;
                }
            }

            for (int w = q; w < (Points.Count) - 1; w++)
            {
                PointLatLng p1 = Points[w];
                PointLatLng p2 = Points[w + 1];
                if (GMapUtils.IsPointOnLineSegment(p1, p2, end))
                {
                    to = w;
                    break;
                }
            }
            // An inverted range marks all three indices as invalid (-1) instead of throwing. If no
            // segment held the end point, to stays -1 and this resets from as well.
            if (to < from)
            {
                from = -1;
                to = -1;
                mid = -1;
            }

            if (partWasAdded && bAllowOverlappingOffsetbars == false)
            {
                int bctr = OffsetBars.Where(x => x.BarPosition == pos).Count();
                if (bctr > 0)
                {
                    // The start and end are measured as distances from the first route point, so
                    // they can be compared with the parts already on the bar.
                    double startOff = GMapUtils.GetDistanceOnPolyline(Points.First(), start, Points);
                    double endOff = GMapUtils.GetDistanceOnPolyline(Points.First(), end, Points);
                    if (Math.Abs(endOff - startOff) <= 0)
                    {
                        throw new ArgumentException("The OffsetBar must have a positve length!");
                    }
                    GMapOffsetBar bar = OffsetBars.Where(x => x.BarPosition == pos).First();
                    if (bAllowOverlappingOffsetbars == false)
                    {
                        foreach (var berg in bar.Parts.OrderBy(x => x.StartIndex))
                        {
                            double berS = GMapUtils.GetDistanceOnPolyline(Points.First(), berg.StartGPSPoint, Points);
                            double berE = GMapUtils.GetDistanceOnPolyline(Points.First(), berg.EndGPSPoint, Points);
                            bool bvaild = true;
                            // The first check catches a part that surrounds the new span. The
                            // second catches a part that starts inside it. The third catches a
                            // part that starts before or with it and ends after its start. Spans that only
                            // touch at an end are allowed.
                            if (berS < startOff && berE >= endOff)
                            {
                                bvaild = false;
                            }
                            else if ((berS > startOff) && (berS < endOff))
                            {
                                bvaild = false;
                            }
                            else if ((berS <= startOff) && (startOff < berE))
                            {
                                bvaild = false;
                            }
                            if (bvaild == false)
                            {
                                throw new ArgumentException("The parts of an OffsetBar must not overlap!");
                            }
                        }
                    }
                }
            }
        }

        public override void Dispose()
        {
            if (!this.disposed)
            {
                this.disposed = true;
                // The parts are disposed through their bars before the list is cleared, then the
                // base route is released.
                OffsetBarWidthDictionary.Clear();
                foreach (var offsetbar in OffsetBars)
                {
                    offsetbar.Dispose();
                }
                OffsetBars.Clear();
                base.Dispose();
            }
        }
    }
}
