/*
 * Drives the enhanced map control through its TestMap wrapper. Each test builds an 800 x 600 map
 * and feeds it simulated presses, moves, releases and clicks. It then checks the resulting
 * geometry in screen coordinates (through Local and At) and checks pixels of a bitmap from Render.
 * The tests cover PDF page selection and its print scale, Ctrl-click distance measuring with the
 * scale box, rectangle polygon editing, marker drawing and hover events, tooltip layering across
 * overlays, and offset bars along routes. Each test creates and disposes its own map.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GMap.NET;
using GMap.NET.WindowsForms;
using Xunit;

namespace GMapEnhanced.Tests
{
    public class MapTests
    {
        /// <summary>
        /// Colour match with a tolerance below 8 per channel, ignoring alpha, so blending of a few
        /// levels still matches: (255,0,0) against (250,5,3) matches, against (240,0,0) it does
        /// not.
        /// </summary>
        static bool Near(Color a, Color b) => Math.Abs(a.R - b.R) < 8 && Math.Abs(a.G - b.G) < 8 && Math.Abs(a.B - b.B) < 8;

        [Fact]
        public void SelectionKeepsPageFormatAndScaleAndIsDrawn()
        {
            using (var map = new TestMap { AllowPDFSelection = true, SelectionFormat = SelectionPageFormat.A4, SelectionOrientation = SelectionPageOrientation.Landscape })
            {
                Assert.Equal(new SizeF(26.7f, 17f), map.PDFSelectionSizeInCm);
                // The drag is pressed at (100,100) and released at (500,300). The 200 px height
                // asked for gives way to the page ratio: 400 / 1.5706 ≈ 254 px, so the bottom edge
                // lands at y 354 rather than 300.
                map.Drag(MouseButtons.Left, 100, 100, 500, 300);

                // The drag is held to the printable A4 landscape proportions: 400 px wide, 400 / 1.57 high.
                Assert.Equal(new Point(500, 100 + (int)(400 / (26.7 / 17))), map.Local(map.SelectedArea.LocationRightBottom));
                using (var bmp = map.Render())
                {
                    // (300,200) lies inside the selection (x 100–500, y 100–354) and (600,500)
                    // outside it, so differing colours show the selection is painted over the
                    // tiles.
                    Assert.False(Near(bmp.GetPixel(300, 200), bmp.GetPixel(600, 500)));
                }
                // 1:N = ground width of the selection in cm over the printable paper width.
                double scale = 400 * map.MetresPerPixel * 100 / 26.7;
                // Here about 3.2 m per pixel, so N ≈ 400 · 3.2 · 100 / 26.7 ≈ 4800. The ±100 band
                // absorbs the pixel rounding of the dragged corner.
                Assert.InRange(map.ScaleFactor, scale - 100, scale + 100);

                double width = map.SelectedArea.WidthLng;
                // Setting ScaleFactor reshapes the selection to the new scale: halving N halves
                // its ground width, compared in degrees of longitude to 9 decimals.
                map.ScaleFactor = map.ScaleFactor / 2;
                Assert.Equal(width / 2, map.SelectedArea.WidthLng, 9);

                // Switching orientation reshapes the existing selection, which becomes taller than
                // wide, and swaps the reported printable sides.
                map.SelectionOrientation = SelectionPageOrientation.Portrait;
                Point tl = map.Local(map.SelectedArea.LocationTopLeft), br = map.Local(map.SelectedArea.LocationRightBottom);
                Assert.True(br.Y - tl.Y > br.X - tl.X);
                Assert.Equal(new SizeF(17f, 26.7f), map.PDFSelectionSizeInCm);

                // A new selection dragged up and to the left keeps the press point as its corner.
                map.SelectedArea = RectLatLng.Empty;
                // Pressed at (500,400), moved through (400,350) to (300,300) and released there.
                // Only the X of the top-left is checked, since the height follows the page ratio
                // rather than the release point, as in the first drag.
                map.Down(MouseButtons.Left, 500, 400);
                map.Move(MouseButtons.Left, 400, 350);
                map.Move(MouseButtons.Left, 300, 300);
                map.Up(MouseButtons.Left, 300, 300);
                Assert.Equal(new Point(500, 400), map.Local(map.SelectedArea.LocationRightBottom));
                Assert.Equal(300, map.Local(map.SelectedArea.LocationTopLeft).X);
            }
        }

        [Fact]
        public void CtrlClicksMeasureADistanceAndTheScaleBarIsDrawn()
        {
            using (var map = new TestMap { AllowMeasuring = true, ShowCustomScale = true })
            {
                // The first marker of the first overlay is the one that receives the measured
                // distance as its tooltip and is shown while measuring.
                GMapMarker start = map.Overlays[0].Markers[0];
                try
                {
                    // Ctrl is held through both releases. The finally block always lets it go,
                    // because the key state table it writes is shared by the whole process and
                    // would otherwise stay down for later tests.
                    TestMap.Ctrl(true);
                    // A Ctrl left release starts the measurement at (100,300), the button-less
                    // move carries the line to (400,300), and the second release ends it.
                    map.Up(MouseButtons.Left, 100, 300);
                    map.Move(MouseButtons.None, 400, 300);
                    map.Up(MouseButtons.Left, 400, 300);
                }
                finally
                {
                    TestMap.Ctrl(false);
                }
                Assert.False(map.IsMeasuring);
                Assert.True(map.MeasureLineVisible && start.IsVisible);
                // GetDistance gives kilometres, hence × 1000. The tooltip must show the same
                // metres formatted with one decimal.
                double metres = map.MapProvider.Projection.GetDistance(map.At(100, 300), map.At(400, 300)) * 1000;
                Assert.Equal(string.Format("Distanz: {0:0.0} m", metres), start.ToolTipText);
                // 300 px at about 3.2 m per pixel is roughly 950 m, accepted within 1 %.
                Assert.InRange(metres, 300 * map.MetresPerPixel * 0.99, 300 * map.MetresPerPixel * 1.01);

                // The box's top-left is at (800 - 300 - 10, 600 - 50 - 10) = (490,540), so the
                // sampled pixel (493,543) lies 3 px inside it.
                using (var bmp = map.Render())
                {
                    // The scale box (300 x 50, 10 px from the bottom-right corner) is drawn light over the navy tiles.
                    Assert.True(bmp.GetPixel(800 - 310 + 3, 600 - 60 + 3).R > 100);
                }

                // A click without Ctrl hides both the measure line and the start marker.
                map.Click(MouseButtons.Left, 200, 200);
                Assert.False(map.MeasureLineVisible || start.IsVisible);
            }
        }
    
        [Fact]
        public void RectangleIsCreatedResizedMovedRotatedAndRestored()
        {
            using (var map = new TestMap())
            {
                var overlay = new GMapOverlayEnhanced(map, "main");
                map.Overlays.Add(overlay);
                var rect = new GMapPolygonRectangle("baufeld");
                overlay.Polygons.Add(rect);
                // The rectangle is added to its overlay before Inititalize and put into edit mode
                // before any mouse input; the first drag on the map then creates it.
                rect.Inititalize();
                rect.EditMode = true;
                GMapPolygonRectangleResizeEventArgs resized = null;
                // Keeps only the latest resize event, so each assertion sees the sizes from the
                // most recent drag.
                rect.PolygonResized += (s, e) => resized = e;
                double m = map.MetresPerPixel;

                // The first 200 x 100 px drag creates the rectangle. Its sizes in metres are
                // checked against pixels × MetresPerPixel within 1 %.
                map.Drag(MouseButtons.Left, 200, 200, 400, 300);
                Assert.True(rect.IsCreated);
                Assert.InRange(resized.WidthInMeter, 200 * m * 0.99, 200 * m * 1.01);
                Assert.InRange(resized.HeightInMeter, 100 * m * 0.99, 100 * m * 1.01);

                // Each drag is preceded by a hover move that places the cursor over the part to
                // grab. Here the bottom-right corner moves by (100,50), growing the rectangle to
                // 300 x 150 px.
                map.Move(MouseButtons.None, 400, 300); // onto the bottom-right corner
                map.Drag(MouseButtons.Left, 400, 300, 500, 350);
                Assert.InRange(resized.WidthInMeter, 300 * m * 0.99, 300 * m * 1.01);
                Assert.InRange(resized.HeightInMeter, 150 * m * 0.99, 150 * m * 1.01);

                map.Move(MouseButtons.None, 350, 275); // inside, off the corners
                // A drag from inside by (100,50) moves the whole rectangle: its top-left goes from
                // (200,200) to (300,250), checked within ±1 px for the int truncation in Local.
                map.Drag(MouseButtons.Left, 350, 275, 450, 325);
                Point tl = map.Local(rect.Points[0]);
                Assert.InRange(tl.X, 299, 301);
                Assert.InRange(tl.Y, 249, 251);

                // After the move the rectangle spans x 300–600 and y 250–400, so the middle of the
                // top edge is (450,250) and the centre is (450,325).
                map.Move(MouseButtons.None, 450, 250); // onto the rotation handle in the middle of the top edge
                // Dragging the handle to (550,325) puts it due east of the centre, which must read
                // as 90°, clockwise from the top.
                map.Drag(MouseButtons.Left, 450, 250, 550, 325); // due east of the middle
                Assert.InRange(rect.RotationAngle, 89, 91);

                var saved = rect.Points.ToList();
                double angle = rect.RotationAngle;
                // ClearPolygon removes the shape. SetPointsAndRotation must rebuild all four
                // corners from the saved points and angle to 9 decimals.
                rect.ClearPolygon();
                Assert.False(rect.IsCreated);
                rect.SetPointsAndRotation(saved, angle);
                for (int i = 0; i < 4; i++)
                {
                    Assert.Equal(saved[i].Lat, rect.Points[i].Lat, 9);
                    Assert.Equal(saved[i].Lng, rect.Points[i].Lng, 9);
                }
            }
        }

        [Fact]
        public void MarkersAreDrawnAndHit()
        {
            using (var map = new TestMap())
            {
                var overlay = new GMapOverlay("markers");
                map.Overlays.Add(overlay);
                // Four kinds of marker sit 100 px apart on y 300, and each is checked at its
                // centre pixel.
                var image = new GMapMarkerImage(map.At(200, 300), TestMap.Filled(Color.Red, 20), MarkerType.CirclePin);
                var circle = new GMapMarkerCircle(map.At(300, 300), 20, "") { FillColor = Color.Lime };
                // The scaled circle is given the map, so its pixel size follows the zoom, as the
                // zoom change at the end of the test checks.
                var scaled = new GMapMarkerCircleScaled(map.At(400, 300), 0.1, map);
                var rect = new GMapMarkerRect(map.At(500, 300), 20, 20, "");
                foreach (GMapMarker marker in new GMapMarker[] { image, circle, scaled, rect })
                {
                    overlay.Markers.Add(marker);
                }

                using (var bmp = map.Render())
                {
                    Assert.True(Near(bmp.GetPixel(200, 300), Color.Red));
                    Assert.True(Near(bmp.GetPixel(300, 300), Color.Lime));
                    Assert.True(Near(bmp.GetPixel(400, 300), Color.White));
                    Assert.True(Near(bmp.GetPixel(500, 300), Color.White));
                    Assert.True(Near(bmp.GetPixel(400 + 12, 300), Color.White)); // 100 m across is 31 px here
                }

                var entered = new List<GMapMarker>();
                var left = new List<GMapMarker>();
                map.OnMarkerEnter += m => entered.Add(m);
                map.OnMarkerLeave += m => left.Add(m);
                // (305,305) lies inside the 20 px circle at (300,300), and (350,400) is clear of
                // every marker. Exactly one enter and one leave are raised, both for the circle.
                map.Move(MouseButtons.None, 305, 305);
                Assert.True(map.IsMouseOverMarker);
                map.Move(MouseButtons.None, 350, 400);
                Assert.False(map.IsMouseOverMarker);
                Assert.Equal(new GMapMarker[] { circle }, entered);
                Assert.Equal(new GMapMarker[] { circle }, left);

                int width = scaled.MarkerArea.Width;
                // One zoom level up doubles the pixels per metre, so the scaled marker's width
                // doubles, within ±1 px.
                map.Zoom = 16;
                Assert.InRange(scaled.MarkerArea.Width, 2 * width - 1, 2 * width + 1);
            }
        }

        [Fact]
        public void OverlayDrawsTooltipsOnTopWhenAsked()
        {
            using (var map = new TestMap())
            {
                var lower = new GMapOverlayEnhanced(map, "lower");
                var upper = new GMapOverlayEnhanced(map, "upper");
                map.Overlays.Add(lower);
                map.Overlays.Add(upper);
                // Always mode draws the tooltip without hovering. The yellow fill below makes it
                // distinguishable from the black cover.
                var marker = new GMapMarkerCircle(map.At(300, 300), 10, "") { ToolTipText = "Beginn", ToolTipMode = MarkerTooltipMode.Always };
                marker.ToolTip = new GMapToolTip(marker);
                ((SolidBrush)marker.ToolTip.Fill).Color = Color.Yellow;
                lower.Markers.Add(marker);
                // A black 200 x 200 rectangle in the upper overlay is placed over where the
                // tooltip box is drawn.
                var cover = new GMapMarkerRect(map.At(350, 250), 200, 200, "");
                cover.FillBrush.Color = Color.Black;
                upper.Markers.Add(cover);

                // The tooltip box ends 34 px above the marker's top centre and starts 14 px right of it.
                Point anchor = marker.ToolTipPosition;
                // The render offset is added to turn ToolTipPosition into a bitmap pixel. +6 lands
                // 6 px into the box, and -37 lands 3 px above its lower end.
                GPoint offset = map.GetRenderOffset();
                Point inBox = new Point(anchor.X + (int)offset.X + 14 + 6, anchor.Y + (int)offset.Y - 37);
                using (var bmp = map.Render())
                {
                    Assert.True(Near(bmp.GetPixel(inBox.X, inBox.Y), Color.Black));
                }
                // With RenderTooltipsOnTop the tooltip is painted over the later overlay's cover;
                // without it, the cover hides the tooltip.
                map.RenderTooltipsOnTop = true;
                using (var bmp = map.Render())
                {
                    Assert.True(Near(bmp.GetPixel(inBox.X, inBox.Y), Color.Yellow));
                }
            }
        }

        [Fact]
        public void OffsetBarPartsAreAddedRefusedOnOverlapHitAndRemoved()
        {
            using (var map = new TestMap { ShowOffsetBars = true })
            {
                var overlay = new GMapOverlayEnhanced(map, "routes");
                map.Overlays.Add(overlay);
                var route = new GMapRouteEnhanced(new List<PointLatLng> { map.At(100, 300), map.At(400, 300), map.At(700, 300) }, "route") { IsHitTestVisible = true };
                overlay.Routes.Add(route);
                // Bars are drawn 20 px beside the route, which the pixel test below relies on.
                route.OffsetWidth = 20;

                GMapOffsetBar bar = route.AddOffsetBar(0, false, map.At(200, 300), map.At(350, 300), "A");
                // Bar 0 already covers x 200–350, so parts spanning 300–500 or 200–300 overlap it
                // and are refused with ArgumentException.
                Assert.Throws<ArgumentException>(() => route.AddOffsetBar(0, false, map.At(300, 300), map.At(500, 300), "B"));
                Assert.Throws<ArgumentException>(() => route.AddOffsetBar(0, false, map.At(200, 300), map.At(300, 300), "B")); // same start
                // A part starting exactly where A ends (x 350) is accepted and joins the same bar
                // object, so touching ends don't count as overlap.
                Assert.Same(bar, route.AddOffsetBar(0, false, map.At(350, 300), map.At(500, 300), "C"));
                GMapOffsetBarPart part = bar.Parts[0];
                part.IsHitTestVisible = true;
                // The route's local positions are refreshed after the parts were added, before
                // rendering and hit testing.
                map.UpdateRouteLocalPosition(route);

                using (var bmp = map.Render())
                {
                    // (230,310) lies on part A on the positive-y side, while its mirror (230,290)
                    // stays clear, so the bar lies on one side of the route only.
                    Assert.True(Near(bmp.GetPixel(230, 310), Color.Blue)); // the bar runs 20 px beside the route
                    Assert.False(Near(bmp.GetPixel(230, 290), Color.Blue));
                }

                var events = new List<string>();
                map.OnOffsetBarPartEnter += (b, p) => events.Add("enter " + p.Text);
                map.OnOffsetBarPartLeave += (b, p) => events.Add("leave " + p.Text);
                map.OnOffsetBarPartMouseClick += (b, p, e) => events.Add("click " + p.Text);
                map.Move(MouseButtons.None, 230, 310);
                map.Click(MouseButtons.Left, 230, 310);
                map.Move(MouseButtons.None, 230, 400);
                // Events arrive in the order enter, click, leave, each naming part A.
                Assert.Equal(new[] { "enter A", "click A", "leave A" }, events);

                // Removing part A leaves only C in the bar, and removing bar index 0 leaves the
                // route without bars.
                Assert.True(route.RemoveOffsetBarPart(part));
                Assert.Single(bar.Parts);
                Assert.True(route.RemoveOffsetBar(0));
                Assert.Empty(route.OffsetBars);
            }
        }
    }
}
