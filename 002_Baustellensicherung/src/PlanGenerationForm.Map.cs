/*
 * Sets up and drives the map on the plan form: choosing the base map, zooming, finding an address,
 * and placing the start and end markers and the outline of the work area (Baufeld). SetupMap must
 * run first. It creates the overlays, polygons and markers and wires the handlers that the rest of
 * the code uses. The start and end markers are placed by dragging their buttons onto the map and
 * removed by clicking the same buttons. The Baufeld outline is edited with mouse handlers that
 * share the activeMarker, bMoveMarker and bMapAddPoint fields. Any edit sets bChangesMade.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

using GMap.NET;
using GMap.NET.MapProviders;
using GMap.NET.WindowsForms;
using GMapEnhanced;

using DevComponents.DotNetBar;

using Baustellensicherung.Utilities;
using MigraDoc.Rendering;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm : DevComponents.DotNetBar.Office2007RibbonForm
    {
        /// <summary>
        /// Builds the map state in one pass. Later handlers expect these fields (mainOverlay,
        /// polygonBaufeld, polygonBaufeldRect, baufeldMarkerOverlay, markerStart, markerEnd) to be
        /// non-null, so this must run before any map or button event.
        /// </summary>
        private void SetupMap()
        {
            DevComponents.DotNetBar.ComboBoxItem cbi = new DevComponents.DotNetBar.ComboBoxItem("cbiBasemap.at", "Basemap.at");
            // The Tag holds the provider object itself, and cbMapType_SelectedIndexChanged casts
            // it back to apply it.
            cbi.Tag = GMapProviders.BaseMapAT;
            cbMapType.Items.Add(cbi);

            cbi = new DevComponents.DotNetBar.ComboBoxItem("cbiBasemapOrtho", "Basemap.at Ortho");
            cbi.Tag = GMapProviders.BaseMapATOrtho;
            cbMapType.Items.Add(cbi);

            cbi = new DevComponents.DotNetBar.ComboBoxItem("cbiBasemapHybrid", "Basemap.at Hybrid");
            cbi.Tag = GMapProviders.BaseMapATHybrid;
            cbMapType.Items.Add(cbi);

            map.MinZoom = 1;
            map.MaxZoom = 19;

            // The handler is attached before SelectedIndex is set, so that restoring the saved
            // index also applies the matching provider and zoom limit.
            cbMapType.SelectedIndexChanged += new EventHandler(cbMapType_SelectedIndexChanged);
            cbMapType.SelectedIndex = Properties.Settings.Default.MapProviderIndex;

            map.MapScaleInfoEnabled = false;

            map.EmptyTileText = "Für diese Zoomstufe gibt\nes kein Kartenmaterial.";

            map.OneMarkerInteraction = true;
            map.RenderTooltipsOnTop = true;

            map.FillUnselectedArea = true;
            map.UnselectedAreaFillColor = Color.FromArgb(180, Color.DarkGray);

            #region map pdf
            map.AllowPDFSelection = false;
            map.DrawPDFLegend = false;
            map.DrawPDFPlankopf = false;
            map.DrawPDFPageNumberAndFormat = false;
            map.DrawInnerPDFSelection = false;
            map.DrawPDFSizeInCM = true;

            float height = 18;
            // The width keeps a 210:252 height-to-width ratio. For example, 18 / (210 / 252) = 18
            // × 1.2 = 21.6, so the selection is 21.6 by 18.
            float width = height / (210f / 252f);
            map.SelectionCustomFormatSize = new SizeF(width, height);

            map.SelectionFormat = SelectionPageFormat.Custom;
            map.SelectionOrientation = SelectionPageOrientation.Portrait;
            #endregion

            // Attached before the saved zoom is restored. The label is also set directly on the
            // next line, so it shows the zoom whichever way the event behaves.
            map.OnMapZoomChanged += new MapZoomChanged(map_OnMapZoomChanged);
            map.Zoom = Baustellensicherung.Properties.Settings.Default.MapZoom;
            lblMapZoom.Text = string.Format("Zoom: {0:F0}", map.Zoom);

            map.Position = new PointLatLng(Properties.Settings.Default.MapLatitude, Baustellensicherung.Properties.Settings.Default.MapLongitude);

            mainOverlay = new GMapOverlayEnhanced(map, "Main");
            map.Overlays.Add(mainOverlay);

            #region Baufeld
            // Free-form outline, filled point by point in map_MouseUp and edited in map_MouseMove.
            // It starts empty.
            polygonBaufeld = new GMapPolygon(new List<PointLatLng>(), "baufeld");
            polygonBaufeld.TypeOfProjection = GMap.NET.ProjectionType.Mercator;
            mainOverlay.Polygons.Add(polygonBaufeld);

            // Rectangle variant of the outline. It is added to the overlay before Inititalize is
            // called, and the calls stay in this order.
            polygonBaufeldRect = new GMapPolygonRectangle("baufeldRechteck");
            mainOverlay.Polygons.Add(polygonBaufeldRect);
            polygonBaufeldRect.Inititalize();

            polygonBaufeldRect.PolygonResized += new GMapPolygonRectangleResizeEventHandler(polygonBaufeldRect_PolygonResized);

            diLengthBaufeld.ValueChanged += DiSizeBaufeld_ValueChanged;
            diWidthBaufeld.ValueChanged += DiSizeBaufeld_ValueChanged;

            SetBaufeldPolygonColor();

            // Holds one handle marker per polygon corner. These are kept apart from the start and
            // end markers in mainOverlay, so that btnMapDeleteAllPoints_Click can clear them all
            // at once. The overlay starts hidden.
            baufeldMarkerOverlay = new GMapOverlay();
            baufeldMarkerOverlay.IsVisible = false;
            map.Overlays.Add(baufeldMarkerOverlay);

            //Startmarker
            markerStart = new GMapMarkerImage(PointLatLng.Empty, Baustellensicherung.Properties.Resources.Baustelle400, MarkerType.CirclePin);
            // The start marker starts hidden at PointLatLng.Empty. IsVisible is what the button
            // handlers check to decide between placing it by drag and removing it by click.
            markerStart.TypeOfProjection = GMap.NET.ProjectionType.Mercator;
            markerStart.TypeMarker = BaustellenMarkerType.StartEndMarker;
            markerStart.ImageSize = new Size(32, 32);
            markerStart.IsVisible = false;

            GMapToolTip tooltip = new GMapToolTip(markerStart);
            ((SolidBrush)tooltip.Fill).Color = Color.FromArgb(240, Color.White);
            tooltip.Stroke.Color = Color.Blue;
            tooltip.Stroke.Width = 1;
            tooltip.Font = fontMarkerTooltip;
            tooltip.Format.Alignment = StringAlignment.Center;
            tooltip.TextPadding = new Size(5, 5);
            markerStart.ToolTip = tooltip;

            markerStart.ToolTipText = "Beginn der Baustelle";
            // Always, so the label stays visible without hovering.
            markerStart.ToolTipMode = MarkerTooltipMode.Always;

            //Endmarker
            markerEnd = new GMapMarkerImage(PointLatLng.Empty, Baustellensicherung.Properties.Resources.BauarbeitenEnde400, MarkerType.CirclePin);
            markerEnd.TypeOfProjection = GMap.NET.ProjectionType.Mercator;
            markerEnd.ImageSize = new Size(32, 32);
            markerEnd.TypeMarker = BaustellenMarkerType.StartEndMarker;
            markerEnd.IsVisible = false;

            tooltip = new GMapToolTip(markerEnd);
            ((SolidBrush)tooltip.Fill).Color = Color.FromArgb(240, Color.White);
            tooltip.Stroke.Color = Color.Blue;
            tooltip.Stroke.Width = 1;
            tooltip.Font = fontMarkerTooltip;
            tooltip.Format.Alignment = StringAlignment.Center;
            tooltip.TextPadding = new Size(5, 5);
            markerEnd.ToolTip = tooltip;
            markerEnd.ToolTipText = "Ende der Baustelle";
            markerEnd.ToolTipMode = MarkerTooltipMode.Always;

            mainOverlay.Markers.Add(markerStart);
            mainOverlay.Markers.Add(markerEnd);
            #endregion

            SetMapProxy();

            map.AllowSelection = false;

            #region EventHandler for Start/End marker
            btnBaustelleSetStart.Click += new EventHandler(BtnBaustelleSetStart_Click);
            btnBaustelleSetStart.MouseDown += new MouseEventHandler(BtnBaustelleSetStart_MouseDown);
            btnBaustelleSetStart.GiveFeedback += new GiveFeedbackEventHandler(BtnBaustelleSetStart_GiveFeedback);

            btnBaustelleSetEnd.Click += new EventHandler(BtnBaustelleSetEnd_Click);
            btnBaustelleSetEnd.MouseDown += new MouseEventHandler(BtnBaustelleSetEnd_MouseDown);
            // Both buttons share one GiveFeedback handler, because it only looks at the drag
            // effect.
            btnBaustelleSetEnd.GiveFeedback += new GiveFeedbackEventHandler(BtnBaustelleSetStart_GiveFeedback);

            // Both buttons start in "set" mode, matching the hidden markers.
            SetTooltipStartMarkerButton(true);
            SetTooltipEndMarkerButton(true);

            map.DragEnter += new DragEventHandler(Map_DragEnter);
            map.DragDrop += new DragEventHandler(Map_DragDrop);
            #endregion

            rbMapBaufeldRectangle.CheckedChanged += new EventHandler(RbMapBaufeldRectangle_CheckedChanged);
        }

        #region Drag+Drop

        /// <summary>
        /// Switches the button's tooltip between the drag-to-set hint (true) and the
        /// click-to-delete hint (false). It is called whenever the start marker is shown or hidden.
        /// </summary>
        private void SetTooltipStartMarkerButton(bool showSet)
        {
            if (showSet)
            {
                SuperTooltipInfo tt = new SuperTooltipInfo("Beginn des Baufeldes setzen", "",
                    "Ziehen Sie das Symbol auf die Karte, um den Beginn des Baufeldes zu markieren!", null, null, DevComponents.DotNetBar.eTooltipColor.Office2003);
                superTooltip.SetSuperTooltip(btnBaustelleSetStart, tt);
            }
            else
            {
                SuperTooltipInfo tt = new SuperTooltipInfo("Beginn des Baufeldes löschen", "",
                    "Klicken Sie, um den Beginn des Baufeldes zu löschen!", null, null, DevComponents.DotNetBar.eTooltipColor.Office2003);
                superTooltip.SetSuperTooltip(btnBaustelleSetStart, tt);
            }
        }

        /// <summary>
        /// The same tooltip switch as for the start button, applied to the end button.
        /// </summary>
        private void SetTooltipEndMarkerButton(bool showSet)
        {
            if (showSet)
            {
                SuperTooltipInfo tt = new SuperTooltipInfo("Ende des Baufeldes setzen", "",
                    "Ziehen Sie das Symbol auf die Karte, um das Ende des Baufeldes zu markieren!", null, null, DevComponents.DotNetBar.eTooltipColor.Office2003);
                superTooltip.SetSuperTooltip(btnBaustelleSetEnd, tt);
            }
            else
            {
                SuperTooltipInfo tt = new SuperTooltipInfo("Ende des Baufeldes löschen", "",
                    "Klicken Sie, um das Ende des Baufeldes zu löschen!", null, null, DevComponents.DotNetBar.eTooltipColor.Office2003);
                superTooltip.SetSuperTooltip(btnBaustelleSetEnd, tt);
            }
        }

        /// <summary>
        /// A click only removes the marker. While the marker is hidden the click does nothing, and
        /// placing happens by dragging from BtnBaustelleSetStart_MouseDown.
        /// </summary>
        private void BtnBaustelleSetStart_Click(object sender, EventArgs e)
        {
            //startmarker löschen
            if (markerStart.IsVisible == true)
            {
                btnBaustelleSetStart.Image = Baustellensicherung.Properties.Resources.Baustelle32;
                markerStart.IsVisible = false;
                // The position is reset to Empty together with the visibility, so that a hidden
                // marker carries no stale location.
                markerStart.Position = PointLatLng.Empty;

                SetTooltipStartMarkerButton(true);
            }
        }
        /// <summary>
        /// A click removes the end marker and resets the button to its set image and tooltip. When
        /// the marker is already hidden the click does nothing.
        /// </summary>
        private void BtnBaustelleSetEnd_Click(object sender, EventArgs e)
        {
            //endmarker löschen
            if (markerEnd.IsVisible == true)
            {
                btnBaustelleSetEnd.Image = Baustellensicherung.Properties.Resources.BaustelleEnde32;
                markerEnd.IsVisible = false;
                markerEnd.Position = PointLatLng.Empty;

                SetTooltipEndMarkerButton(true);
            }
        }
        /// <summary>
        /// Completes a drag started from one of the two buttons. Drops that carry no
        /// MapDragDropMode value are ignored.
        /// </summary>
        private void Map_DragDrop(object sender, DragEventArgs e)
        {
            if (e.Data.GetDataPresent(typeof(MapDragDropMode)) == false)
            {
                return;
            }
            MapDragDropMode dragDropMode = (MapDragDropMode)e.Data.GetData(typeof(MapDragDropMode));

            // The event reports screen coordinates. They are converted to map-client pixels first,
            // then to latitude and longitude.
            Point pos = map.PointToClient(new Point(e.X, e.Y));
            PointLatLng latlng = map.FromLocalToWebMercator(pos.X, pos.Y);

            switch (dragDropMode)
            {
                case MapDragDropMode.StartMarker:
                    markerStart.Position = latlng;
                    markerStart.IsVisible = true;
                    map.Refresh();
                    bChangesMade = true;

                    // After placing, the button switches to its delete image and tooltip, so the
                    // next click removes the marker.
                    btnBaustelleSetStart.Image = Baustellensicherung.Properties.Resources.BaustelleDelete32;
                    SetTooltipStartMarkerButton(false);
                    break;
                case MapDragDropMode.EndMarker:
                    markerEnd.Position = latlng;
                    markerEnd.IsVisible = true;
                    map.Refresh();
                    bChangesMade = true;

                    btnBaustelleSetEnd.Image = Baustellensicherung.Properties.Resources.BauarbeitenEndeDelete32;
                    SetTooltipEndMarkerButton(false);
                    break;
            }
        }

        /// <summary>
        /// Accepts only drags that carry a MapDragDropMode and shows the matching marker icon as
        /// the cursor.
        /// </summary>
        private void Map_DragEnter(object sender, DragEventArgs e)
        {
            if (e.Data.GetDataPresent(typeof(MapDragDropMode)) == false)
            {
                return;
            }
            e.Effect = DragDropEffects.Copy;

            MapDragDropMode dragDropMode = (MapDragDropMode)e.Data.GetData(typeof(MapDragDropMode));
            switch (dragDropMode)
            {
                case MapDragDropMode.StartMarker:
                    // The hotspot is the image centre (width / 2, height / 2), so the drop point
                    // lies under the middle of the icon.
                    Cursor.Current = Utilities.Utils.CreateCursor(Baustellensicherung.Properties.Resources.Baustelle32, Properties.Resources.Baustelle32.Width / 2, Properties.Resources.Baustelle32.Height / 2);
                    break;
                case MapDragDropMode.EndMarker:
                    Cursor.Current = Utilities.Utils.CreateCursor(Baustellensicherung.Properties.Resources.BaustelleEnde32, Properties.Resources.BaustelleEnde32.Width / 2, Properties.Resources.BaustelleEnde32.Height / 2);
                    break;
            }
        }

        private void BtnBaustelleSetStart_GiveFeedback(object sender, GiveFeedbackEventArgs e)
        {
            // Default cursors are turned off only while the effect is Copy. This keeps the marker
            // cursor from Map_DragEnter over the map and falls back to the normal cursors
            // elsewhere.
            e.UseDefaultCursors = (e.Effect != DragDropEffects.Copy);
        }

        //Start marker
        private void BtnBaustelleSetStart_MouseDown(object sender, MouseEventArgs e)
        {
            // A drag starts only while the marker is hidden. A visible marker is handled by the
            // Click handler instead.
            if (markerStart.IsVisible == false)
            {
                this.btnBaustelleSetStart.DoDragDrop(MapDragDropMode.StartMarker, DragDropEffects.Copy);
            }
        }

        //End marker
        private void BtnBaustelleSetEnd_MouseDown(object sender, MouseEventArgs e)
        {
            if (markerEnd.IsVisible == false)
            {
                this.btnBaustelleSetEnd.DoDragDrop(MapDragDropMode.EndMarker, DragDropEffects.Copy);
            }
        }
        #endregion

        /// <summary>
        /// Checked means portrait. Any other state of the radio button gives landscape.
        /// </summary>
        private void rbHochformat_CheckedChanged(object sender, EventArgs e)
        {
            if (rbHochformat.Checked == true)
            {
                map.SelectionOrientation = SelectionPageOrientation.Portrait;
            }
            else
            {
                map.SelectionOrientation = SelectionPageOrientation.Landscape;
            }
        }

        /// <summary>
        /// The scale button and label follow the selection. With no area selected there is no scale
        /// to show or set.
        /// </summary>
        private void map_OnSelectionChanged()
        {
            if (map.SelectedArea.IsEmpty == true)
            {
                btnSetScale.Enabled = false;
                lblCurrentScale.Text = "-";
            }
            else
            {
                btnSetScale.Enabled = true;
                lblCurrentScale.Text = string.Format("1 : {0}", map.ScaleFactor);
            }
        }

        /// <summary>
        /// The dialog starts at the current scale. The map changes only when the dialog returns OK,
        /// and cancelling leaves ScaleFactor as it was.
        /// </summary>
        private void btnSetScale_Click(object sender, EventArgs e)
        {
            using (SetPlanScaleForm dlg = new SetPlanScaleForm())
            {
                dlg.MapScale = map.ScaleFactor;
                if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    map.ScaleFactor = dlg.MapScale;
                }
            }
        }

        private void map_OnMapZoomChanged()
        {
            lblMapZoom.Text = string.Format("Zoom: {0:F0}", map.Zoom);
        }

        /// <summary>
        /// Applies the provider stored in the chosen item's Tag. MaxZoom is reset to 19 first, so
        /// that a limit from the previous provider does not carry over.
        /// </summary>
        private void cbMapType_SelectedIndexChanged(object sender, EventArgs e)
        {
            GMapProvider gmp = (GMapProvider)(cbMapType.SelectedItem as DevComponents.DotNetBar.ComboBoxItem).Tag;
            map.MapProvider = gmp;
            map.MaxZoom = 19;

            if (gmp == GMapProviders.GoogleMap)
            {
                map.MaxZoom = 21;
            }
            else if (gmp == GMapProviders.OpenStreetMap)
            {
                map.MaxZoom = 18;
            }

            // Clamps the current zoom to the new limit. For example, zoom 21 with a MaxZoom of 19
            // becomes 19.
            if (map.Zoom > map.MaxZoom)
                map.Zoom = map.MaxZoom;
        }

        /// <summary>
        /// Steps by one zoom level and stays within MinZoom..MaxZoom. At the bounds the button does
        /// nothing.
        /// </summary>
        private void btnZoomInMap_Click(object sender, EventArgs e)
        {
            if (map.Zoom < map.MaxZoom)
                map.Zoom++;
        }

        private void btnZoomOutMap_Click(object sender, EventArgs e)
        {
            if (map.Zoom > map.MinZoom)
                map.Zoom--;
        }

        /// <summary>
        /// Builds a geocoding query from the street, place, postcode and house number, then centres
        /// the map on the result. A street is required, and so is either a place or a postcode
        /// other than 0.
        /// </summary>
        private void btnSearchRoad_Click(object sender, EventArgs e)
        {
            string street, place;
            string lastStatusCode;
            PointLatLng point;

            street = tbRoadname.Text.Trim();
            place = tbOrt.Text.Trim();
            // The "0000" format pads the postcode to four digits, for example 950 becomes "0950".
            // It is only used when the value is not 0.
            string plz = iiPLZ.Value.ToString("0000");

            string query = "";

            if (string.IsNullOrWhiteSpace(street))
            {
                MessageBoxEx.Show("Der Straßenname und der Ort oder die Postleitzahl muss angegeben werden!", "FSV-ABS", MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
                return;
            }

            if (string.IsNullOrWhiteSpace(place))
            {
                if (iiPLZ.Value == 0)
                {
                    MessageBoxEx.Show("Der Straßenname und der Ort oder die Postleitzahl muss angegeben werden!", "FSV-ABS", MessageBoxButtons.OK,
                        MessageBoxIcon.Error);
                    return;
                }

                // Postcode without a place. For example, postcode 1010, street "Hauptstraße" and
                // house number 5 give "A-1010,Hauptstraße 5". The house number is left out when
                // ValueObject is null.
                query = "A-" + plz + "," +  street + ((iiHausnummerFrom.ValueObject == null) ? "" : " " + iiHausnummerFrom.Value.ToString());
            }
            else
            {
                if (iiPLZ.Value == 0)
                {
                    // Place without a postcode gives "place,street[ number]". With both given, the
                    // A-prefixed postcode comes first.
                    query = place + "," + street + ((iiHausnummerFrom.ValueObject == null) ? "" : " " + iiHausnummerFrom.Value.ToString());
                }
                else
                {
                    query = "A-" + plz + "," + place + "," + street + ((iiHausnummerFrom.ValueObject == null) ? "" : " " + iiHausnummerFrom.Value.ToString());
                }
            }
            
            // Only the status text decides success. Any status other than "OK" shows the query and
            // the status to the user and leaves the map unchanged.
            point = GMapUtils.GoogleGeocoding(query, out lastStatusCode);
           
            if (lastStatusCode == "OK")
            {
                map.Position = point;
                // Zoom 18 is a fixed close-up for a found address.
                map.Zoom = 18;
            }
            else
            {
                MessageBoxEx.Show(string.Format("Für {0} konnte leider kein Ergebnis gefunden werden! Statusmeldung:\r\n{1}", query, lastStatusCode), "FSV-ABS", MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
            }
        }

        private void map_OnPositionChanged(PointLatLng point)
        {
            bChangesMade = true;
        }

        #region Map events

        /// <summary>
        /// A marker becomes the drag candidate only while the Baufeld panel is expanded, so markers
        /// cannot be moved while that panel is collapsed.
        /// </summary>
        private void map_OnMarkerEnter(GMapMarker item)
        {
            if (exPnlBaufeld.Expanded == true)
                activeMarker = (GMapMarkerBase)item;
        }

        private void map_OnMarkerLeave(GMapMarker item)
        {
            // During a drag the pointer can run ahead of the marker and fire Leave. Keeping
            // activeMarker while bMoveMarker is true stops map_MouseMove from losing it.
            if (bMoveMarker == false)
            {
                activeMarker = null;
            }
        }
        
        private void map_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left)
            {
                return;
            }
            // A move starts only for markers whose TypeMarker is a BaustellenMarkerType. That
            // covers the start, end and polygon markers.
            if (map.IsMouseOverMarker && activeMarker != null && activeMarker.TypeMarker is BaustellenMarkerType)
            {
                bMoveMarker = true;
            }
        }

        private void map_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left)
            {
                return;
            }

            if (bMoveMarker == true)
            {
                // Held invalidation batches the position changes below into the single Refresh at
                // the end.
                map.HoldInvalidation = true;
                
                // The old position is kept because the polygon point is found by value. The marker
                // and its polygon corner are only linked by having equal coordinates.
                PointLatLng current = activeMarker.Position;
                activeMarker.Position = this.map.FromLocalToWebMercator(e.X, e.Y);

                if (rbMapBaufeldPolygon.Checked == true && (BaustellenMarkerType)activeMarker.TypeMarker == BaustellenMarkerType.BaufeldPolygonMarker)
                { 
                    // Replaces the first corner equal to the old position. If two corners
                    // coincide, only the first one follows the marker.
                    for (int i =0; i < polygonBaufeld.Points.Count; i++)
                    {
                        if (polygonBaufeld.Points[i].Equals(current))
                        {
                            polygonBaufeld.Points[i] = activeMarker.Position;
                            break;
                        }
                    }
                    map.UpdatePolygonLocalPosition(polygonBaufeld);
                }
                map.Refresh();
            }
        }

        private void map_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Ending a drag takes priority. It returns at once, so the same release never also
            // adds a new point.
            if (e.Button == System.Windows.Forms.MouseButtons.Left && bMoveMarker == true)
            {
                bMoveMarker = false;
                // Clearing activeMarker here matters because map_OnMarkerLeave skipped clearing it
                // while the drag was active.
                if (!activeMarker.IsMouseOver) // cursor is no longer over the marker, so reset it
                {
                    activeMarker = null;
                }
                bChangesMade = true;
                return;
            }
            else if (rbMapBaufeldRectangle.Checked == true)
            {
                return;
            }
            // A left click on empty map adds a corner. It adds both a handle marker and the
            // polygon point at the same coordinates, which is the pairing that map_MouseMove and
            // btnMapDelBaufeldPoint_Click rely on.
            if (e.Button == System.Windows.Forms.MouseButtons.Left && bBaufeldMode == true && map.IsMouseOverMarker == false && bMapAddPoint == true)
            {
                map.HoldInvalidation = true;
                PointLatLng latlng = this.map.FromLocalToWebMercator(e.X, e.Y);
                baufeldMarkerOverlay.Markers.Add(GetPolygonMarker(latlng));
                polygonBaufeld.Points.Add(latlng);

                map.UpdatePolygonLocalPosition(polygonBaufeld);
                map.Refresh();
            }
            else if (e.Button == System.Windows.Forms.MouseButtons.Right && bBaufeldMode == true && map.IsMouseOverMarker == true && rbMapBaufeldPolygon.Checked == true)
            {
                // The right-clicked marker is saved in rightClickMarker, so the context-menu
                // actions still know their target after activeMarker changes.
                if (activeMarker != null && (BaustellenMarkerType)activeMarker.TypeMarker == BaustellenMarkerType.BaufeldPolygonMarker)
                {
                    rightClickMarker = activeMarker;

                    btnMapDelBaufeldPoint.Visible = true;
                    // Inserting is offered only when at least two corners exist.
                    btnMapInsertPoint.Visible = polygonBaufeld.Points.Count > 1;

                    contextMenuMapBaufeld.Show(map, e.Location);
                }
            }
            // Reached by every release that did not end a drag or return in rectangle mode, so a
            // suppressed add lasts for one click at most.
            bMapAddPoint = true;
        }

        /// <summary>
        /// Removes the right-clicked corner. The polygon point is found by matching the marker's
        /// position, and only the first equal point is removed. After that the handle marker is
        /// dropped.
        /// </summary>
        private void btnMapDelBaufeldPoint_Click(object sender, EventArgs e)
        {
            map.HoldInvalidation = true;

            for (int i = 0; i<polygonBaufeld.Points.Count; i++)
            {
                if (polygonBaufeld.Points[i].Equals(rightClickMarker.Position))
                {
                    polygonBaufeld.Points.RemoveAt(i);
                    break;
                }
            }
            map.UpdatePolygonLocalPosition(polygonBaufeld);

            baufeldMarkerOverlay.Markers.Remove(rightClickMarker);

            rightClickMarker = null;
            activeMarker = null;
            // The drag and target state is reset because the removed marker could still be
            // referenced as activeMarker.
            bMoveMarker = false;

            map.Refresh();
            bMapAddPoint = true;
        }

        /// <summary>
        /// Clears both outline variants and all corner handles, then resets the shared edit state.
        /// </summary>
        private void btnMapDeleteAllPoints_Click(object sender, EventArgs e)
        {
            map.HoldInvalidation = true;

            polygonBaufeld.Points.Clear();
            polygonBaufeldRect.ClearPolygon();

            map.UpdatePolygonLocalPosition(polygonBaufeldRect);
            map.UpdatePolygonLocalPosition(polygonBaufeld);

            baufeldMarkerOverlay.Markers.Clear();
            map.Refresh();

            activeMarker = null;
            bMoveMarker = false;
            bMapAddPoint = true;

            // With auto-size in rectangle mode, the length and width fields are zeroed to match
            // the empty outline. bCallEventHandler is false only while both values are set, and is
            // then restored for the ValueChanged handlers wired in SetupMap.
            if (cbBaufeldAutoSize.Checked == true && rbMapBaufeldRectangle.Checked == true)
            {
                bCallEventHandler = false;
                diWidthBaufeld.Value = 0;
                diLengthBaufeld.Value = 0;
                bCallEventHandler = true;
            }
        }
        #endregion
    }
}
