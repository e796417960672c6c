/*
 * Drives the map features of the main plan window end to end. Each test opens a PlanGenerationForm
 * through Window, which runs Application.Run. A 100 ms timer answers stray modal dialogs and waits
 * until the form is shown with no dialog open. It then queues the job on the UI thread and closes
 * the form once the job ends. Jobs act like a user: they set controls, click buttons, and raise
 * the map's protected mouse and drag events through reflection. Anything that must outlive the
 * window, such as settings or a saved plan file, is checked in a second window, and failures
 * caught inside the message loop are rethrown after it ends.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using Baustellensicherung.Properties;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.Editors;
using GMap.NET;
using GMap.NET.MapProviders;
using GMap.NET.WindowsForms;
using GMapEnhanced;
using Xunit;

namespace Baustellensicherung.Tests
{
    /// <summary>
    /// The map jobs of the main window, started as Program.Main does after the licence check and
    /// driven as a user would: controls, and mouse events on the map.
    /// </summary>
    public class MapJobTests : DataFolder, IDisposable
    {

        /// <summary>
        /// Text of each dialog the timer answered with No, in order. Tests assert on it after the
        /// window has closed, which makes error popups checkable.
        /// </summary>
        private readonly List<string> messages = new List<string>();

        public MapJobTests()
        {
            // Runs before each test, since xUnit builds a fresh instance for every fact.
            Copy();
        }

        /// <summary>
        /// Because this class lists IDisposable itself, the interface maps to this method rather
        /// than the hidden base Dispose, so xUnit calls it; it passes on to base.Dispose
        /// explicitly.
        /// </summary>
        public new void Dispose()
        {
            // These provider settings are static and are set by the window from the proxy
            // settings. Clearing them keeps later tests from using a proxy left behind by an
            // earlier one.
            GMapProvider.WebProxy = null;
            GMapProvider.Credential = null;
            base.Dispose();
        }


        /// <summary>
        /// Joins a control's text with the text of all nested controls, depth first and separated
        /// by spaces. The label text of a dialog therefore lands in the string, not just the form's
        /// title.
        /// </summary>
        private static string AllText(Control control)
        {
            return control.Text + " " + string.Join(" ", control.Controls.Cast<Control>().Select(AllText));
        }

        /// <summary>
        /// Opens the window (with a plan file, as from the command line), runs the job once it is
        /// up and closes it. Dialogs of type T are handed to drive; others are answered with No
        /// and their text is kept in messages.
        /// </summary>
        private void Window<T>(Action<PlanGenerationForm> job, Action<T> drive, string file = "") where T : Form
        {
            // Keeps only the first exception, whether from the dialog driver or the job, because
            // the message loop would otherwise swallow it. It is rethrown after Application.Run
            // returns.
            Exception failure = null;
            // shown is set by the Shown event. started makes sure the job is queued only once, and
            // that dialogs reach drive only after the job has begun.
            bool shown = false, started = false;
            using (PlanGenerationForm form = new PlanGenerationForm(file))
            using (Timer timer = new Timer { Interval = 100 })
            {
                timer.Tick += (s, e) =>
                {
                    // Copied to a list because closing dialogs changes Application.OpenForms while
                    // the loop runs.
                    List<Form> dialogs = Application.OpenForms.Cast<Form>().Where(f => f != form && f.Modal).ToList();
                    foreach (Form dialog in dialogs)
                    {
                        // A dialog of type T reaches drive only once the job has started. Dialogs
                        // raised at startup are answered with No even if they are of type T.
                        if (drive != null && dialog is T own && started)
                        {
                            try
                            {
                                drive(own);
                            }
                            catch (Exception ex)
                            {
                                failure = failure ?? ex;
                            }
                            // Closed even when drive throws, so its modal loop ends and the job
                            // can go on.
                            dialog.Close();
                        }
                        else
                        {
                            // The text is recorded first; setting DialogResult on the modal form
                            // then ends its ShowDialog with No.
                            messages.Add(AllText(dialog));
                            dialog.DialogResult = DialogResult.No;
                        }
                    }
                    // The job waits until the form has been shown and no dialog was open on this
                    // tick, so startup dialogs are dealt with first.
                    if (shown && !started && dialogs.Count == 0)
                    {
                        started = true;
                        // BeginInvoke queues the job instead of running it inside the tick
                        // handler. Dialogs the job opens are then handled by later ticks, which
                        // keep coming because this handler has returned.
                        form.BeginInvoke((Action)(() =>
                        {
                            try
                            {
                                // The file menu that opens with the window is closed first.
                                Field<ApplicationButton>(form, "btnDatei").Expanded = false;
                                // The map tab is selected so the map is the visible page before
                                // pixel coordinates are used on it.
                                Field<SuperTabControl>(form, "tabControlMain").SelectedTab = Field<SuperTabItem>(form, "tabItemMap");
                                job(form);
                            }
                            catch (Exception ex)
                            {
                                failure = failure ?? ex;
                            }
                            // Closed whether the job passed or failed, which ends Application.Run.
                            form.Close();
                        }));
                    }
                };
                form.Shown += (s, e) => shown = true;
                timer.Start();
                Application.Run(form);
            }
            // ExceptionDispatchInfo keeps the original stack trace. A TargetInvocationException
            // from a reflective call is unwrapped so the test reports its inner cause.
            if (failure != null)
            {
                ExceptionDispatchInfo.Capture(failure is TargetInvocationException ? failure.InnerException : failure).Throw();
            }
            // Fails if the window closed before the job could be queued, which would otherwise
            // pass without running anything.
            Assert.True(started);
        }

        /// <summary>
        /// For jobs that drive no dialog: T is Form and drive is null, so every modal dialog is
        /// answered with No and recorded.
        /// </summary>
        private void Window(Action<PlanGenerationForm> job, string file = "")
        {
            Window<Form>(job, null, file);
        }

        /// <summary>
        /// Converts a geographic point to the map control's pixel coordinates, dropping the
        /// fractions.
        /// </summary>
        private static Point Local(Map map, PointLatLng p)
        {
            GPoint local = map.FromLatLngToLocal(p);
            return new Point((int)local.X, (int)local.Y);
        }

        /// <summary>
        /// Calls Control's protected OnMouseMove, OnMouseDown or OnMouseUp on the map by
        /// reflection. Virtual dispatch runs the map's own overrides as for a real mouse. Move
        /// carries a click count of 0, Down and Up 1, and the wheel delta is always 0.
        /// </summary>
        private static void Mouse(Map map, string what, MouseButtons button, Point p)
        {
            typeof(Control).GetMethod("OnMouse" + what, BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(map, new object[] { new MouseEventArgs(button, what == "Move" ? 0 : 1, p.X, p.Y, 0) });
        }

        /// <summary>A click of the button where the mouse has come to rest.</summary>
        private static void Click(Map map, MouseButtons button, Point p)
        {
            // The move first brings the mouse over the point, so the map can find the marker or
            // vertex under it before the button goes down.
            Mouse(map, "Move", MouseButtons.None, p);
            Mouse(map, "Down", button, p);
            Mouse(map, "Up", button, p);
        }

        /// <summary>
        /// A left press at from, one move with the button held straight to to, and a release there;
        /// no intermediate positions are sent.
        /// </summary>
        private static void Drag(Map map, Point from, Point to)
        {
            Mouse(map, "Move", MouseButtons.None, from);
            Mouse(map, "Down", MouseButtons.Left, from);
            Mouse(map, "Move", MouseButtons.Left, to);
            Mouse(map, "Up", MouseButtons.Left, to);
        }

        /// <summary>
        /// Simulates dragging a marker from a panel onto the map. The data object carries the
        /// MapDragDropMode, and DragEventArgs takes screen coordinates, so the local point goes
        /// through PointToScreen.
        /// </summary>
        private static void Drop(Map map, MapDragDropMode mode, Point local)
        {
            Point screen = map.PointToScreen(local);
            DragEventArgs e = new DragEventArgs(new DataObject(mode), 0, screen.X, screen.Y, DragDropEffects.Copy, DragDropEffects.None);
            typeof(Control).GetMethod("OnDragEnter", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(map, new object[] { e });
            // The map must accept the data on enter by setting Copy, or the drop that follows
            // would not represent one the user could make.
            Assert.Equal(DragDropEffects.Copy, e.Effect);
            typeof(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(map, new object[] { e });
        }

        /// <summary>
        /// xUnit rounds both values to four decimals before comparing; four decimals of latitude is
        /// about 11 m, enough to absorb pixel rounding.
        /// </summary>
        private static void AssertNear(PointLatLng expected, PointLatLng actual)
        {
            Assert.Equal(expected.Lat, actual.Lat, 4);
            Assert.Equal(expected.Lng, actual.Lng, 4);
        }

        /// <summary>The size inputs show metres to a tenth.</summary>
        private static void AssertMetres(double expected, double actual)
        {
            // Allows 0.1 m either way, so 12.34 passes for an expected 12.3.
            Assert.InRange(actual, expected - 0.1, expected + 0.1);
        }

        /// <summary>
        /// State set in one window and read back in a second shows it went through Settings.Default
        /// rather than staying in the form.
        /// </summary>
        [Fact]
        public void MapTypeZoomAndPositionAreKeptInTheSettings()
        {
            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                Field<ComboBoxEx>(form, "cbMapType").SelectedIndex = 1;
                // Index 1 of the map type list selects BaseMapATOrtho.
                Assert.Same(GMapProviders.BaseMapATOrtho, map.MapProvider);

                map.Zoom = 10;
                Field<ButtonX>(form, "btnZoomIn").PerformClick();
                Assert.Equal(11, map.Zoom);
                Assert.Equal("Zoom: 11", Field<LabelX>(form, "lblMapZoom").Text);
                // Two steps down from 11 land at 9.
                Field<ButtonX>(form, "btnZoomOut").PerformClick();
                Field<ButtonX>(form, "btnZoomOut").PerformClick();
                Assert.Equal(9, map.Zoom);
                map.Position = new PointLatLng(47.07086, 15.4388);
            });
            // Read after the window closed, so the zoom had reached the settings by then.
            Assert.Equal(9, Settings.Default.MapZoom);

            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                Assert.Same(GMapProviders.BaseMapATOrtho, map.MapProvider);
                Assert.Equal(9, map.Zoom);
                Assert.Equal("Zoom: 9", Field<LabelX>(form, "lblMapZoom").Text);
                Assert.Equal(new PointLatLng(47.07086, 15.4388), map.Position);
            });
        }

        /// <summary>
        /// Points the geocoder at a local server answering from places.txt, then searches for one
        /// address it knows and one it doesn't.
        /// </summary>
        [Fact]
        public void TheAddressIsFoundOnTheMapOrTheStatusIsShown()
        {
            // Port 0 lets the OS choose a free port, which is read and released for the local
            // server to take.
            TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            // places.txt is looked up beside the GeocodingServer assembly.
            string places = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(new Uri(typeof(GeocodingServer.Server).Assembly.CodeBase).LocalPath), "places.txt");
            // GeocodingUrl is static, so the old value is kept and restored in finally even when
            // the test fails.
            string url = GMapUtils.GeocodingUrl;
            try
            {
                GMapUtils.GeocodingUrl = "http://127.0.0.1:" + port + "/maps/api/geocode/json";
                using (GeocodingServer.Server.Start(port, places))
                {
                    Window(form =>
                    {
                        Map map = Field<Map>(form, "map");
                        TextBoxX road = Field<TextBoxX>(form, "tbRoadname");
                        Field<IntegerInput>(form, "iiPLZ").Value = 1010;
                        Field<TextBoxX>(form, "tbOrt").Text = "Wien";
                        road.Text = "Stephansplatz";
                        Field<IntegerInput>(form, "iiHausnummerFrom").Value = 1;
                        // The search button is the only Button inside the road text box.
                        Button search = road.Controls.OfType<Button>().Single();
                        search.PerformClick();
                        Assert.Equal(new PointLatLng(48.20849, 16.37312), map.Position);
                        // A found address centres the map on it at zoom 18.
                        Assert.Equal(18, map.Zoom);

                        road.Text = "Nirgendgasse";
                        search.PerformClick();
                        // An address with no result leaves the map where it was. The status comes
                        // as a dialog, which Window answers and records.
                        Assert.Equal(new PointLatLng(48.20849, 16.37312), map.Position);
                    });
                }
            }
            finally
            {
                GMapUtils.GeocodingUrl = url;
            }
            // The dialog text holds the address as it was sent, postcode, town, street and number,
            // together with the ZERO_RESULTS status.
            Assert.Contains(messages, m => m.Contains("A-1010,Wien,Nirgendgasse 1") && m.Contains("ZERO_RESULTS"));
        }

        [Fact]
        public void StartAndEndMarkersAreDroppedMovedAndRemoved()
        {
            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                GMapMarker start = Field<GMapMarker>(form, "markerStart"), end = Field<GMapMarker>(form, "markerEnd");
                Field<ExpandablePanel>(form, "exPnlBaufeld").Expanded = true;

                // Each drop places its marker at the geographic point under the drop pixel and
                // shows it.
                Drop(map, MapDragDropMode.StartMarker, new Point(200, 150));
                Drop(map, MapDragDropMode.EndMarker, new Point(400, 150));
                Assert.True(start.IsVisible && end.IsVisible);
                AssertNear(map.FromLocalToLatLng(200, 150), start.Position);
                AssertNear(map.FromLocalToLatLng(400, 150), end.Position);

                // Dragging from the start marker's pixel moves only that marker; the end marker
                // stays where it was.
                Drag(map, new Point(200, 150), new Point(250, 220));
                AssertNear(map.FromLocalToLatLng(250, 220), start.Position);
                AssertNear(map.FromLocalToLatLng(400, 150), end.Position);

                // The start button clears the start marker, hiding it and emptying its position,
                // while the end marker is untouched.
                Field<ButtonX>(form, "btnBaustelleSetStart").PerformClick();
                Assert.False(start.IsVisible);
                Assert.True(start.Position.IsEmpty);
                Assert.True(end.IsVisible);
            });
        }

        [Fact]
        public void TheSiteAreaPolygonGetsPointsAddedInsertedMovedAndDeleted()
        {
            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                GMapPolygon polygon = Field<GMapPolygon>(form, "polygonBaufeld");
                GMapOverlay vertices = Field<GMapOverlay>(form, "baufeldMarkerOverlay");
                Field<ExpandablePanel>(form, "exPnlBaufeld").Expanded = true;
                // Polygon mode plus the checked draw button makes left clicks on the map add
                // vertices, each with its own marker in baufeldMarkerOverlay.
                Field<CheckBoxX>(form, "rbMapBaufeldPolygon").Checked = true;
                Field<ButtonX>(form, "btnMapBaufeld").Checked = true;
                Assert.True(vertices.IsVisible);

                Click(map, MouseButtons.Left, new Point(200, 100));
                Click(map, MouseButtons.Left, new Point(300, 100));
                Click(map, MouseButtons.Left, new Point(300, 200));
                Assert.Equal(3, polygon.Points.Count);
                Assert.Equal(3, vertices.Markers.Count);

                // The context menu of the first point inserts one halfway to the next.
                Click(map, MouseButtons.Right, new Point(200, 100));
                // The right click on a vertex is what opens this menu.
                ContextMenuStrip menu = Field<ContextMenuStrip>(form, "contextMenuMapBaufeld");
                Assert.True(menu.Visible);
                Field<ToolStripMenuItem>(form, "btnMapInsertPoint").PerformClick();
                // PerformClick doesn't close the menu, so it is closed by hand before the next
                // right click.
                menu.Close();
                Assert.Equal(4, polygon.Points.Count);
                // Halfway between (200,100) and (300,100) is (250,100), which becomes the second
                // point.
                AssertNear(map.FromLocalToLatLng(250, 100), polygon.Points[1]);

                // After the insertion, the former third point (300,200) sits at index 3.
                Drag(map, new Point(300, 200), new Point(320, 260));
                AssertNear(map.FromLocalToLatLng(320, 260), polygon.Points[3]);

                // Deleting the inserted point brings back three points, with (300,100) second
                // again.
                Click(map, MouseButtons.Right, new Point(250, 100));
                Field<ToolStripMenuItem>(form, "btnMapDelBaufeldPoint").PerformClick();
                menu.Close();
                Assert.Equal(3, polygon.Points.Count);
                Assert.Equal(3, vertices.Markers.Count);
                AssertNear(map.FromLocalToLatLng(300, 100), polygon.Points[1]);

                // Clearing the site area removes both the polygon points and the vertex markers.
                Field<ButtonX>(form, "btnDelBaufeld").PerformClick();
                Assert.Empty(polygon.Points);
                Assert.Empty(vertices.Markers);
            });
        }

        [Fact]
        public void TheSiteAreaRectangleIsDrawnResizedRotatedAndSizedFromTheInputs()
        {
            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                GMapPolygonRectangle rect = Field<GMapPolygonRectangle>(form, "polygonBaufeldRect");
                DoubleInput width = Field<DoubleInput>(form, "diWidthBaufeld"), length = Field<DoubleInput>(form, "diLengthBaufeld");
                // At zoom 18, the ground resolution at the centre's latitude turns pixels into
                // metres; at 0.4 m per pixel, a 100 px side is 40 m.
                map.Zoom = 18;
                double metresPerPixel = map.MapProvider.Projection.GetGroundResolution(18, map.Position.Lat);
                Field<ExpandablePanel>(form, "exPnlBaufeld").Expanded = true;
                Field<CheckBoxX>(form, "rbMapBaufeldRectangle").Checked = true;
                // With auto size on, the width and length inputs follow the drawn rectangle.
                Field<CheckBoxX>(form, "cbBaufeldAutoSize").Checked = true;
                Field<ButtonX>(form, "btnMapBaufeld").Checked = true;

                // Dragging from (200,100) to (300,150) draws a rectangle 100 px wide and 50 px
                // long.
                Drag(map, new Point(200, 100), new Point(300, 150));
                Assert.True(rect.IsCreated);
                AssertMetres(100 * metresPerPixel, width.Value);
                AssertMetres(50 * metresPerPixel, length.Value);

                // The bottom right corner is dragged out.
                Drag(map, new Point(300, 150), new Point(350, 200));
                // The corner moves 50 px each way, giving 150 × 100 px.
                AssertMetres(150 * metresPerPixel, width.Value);
                AssertMetres(100 * metresPerPixel, length.Value);

                // The green point in the middle of the top edge turns it: to the right is 90°.
                Drag(map, new Point(275, 100), new Point(400, 150));
                // Precision 0 rounds the angle to whole degrees before comparing.
                Assert.Equal(90, rect.RotationAngle, 0);
                // Turning the rectangle keeps its width.
                AssertMetres(150 * metresPerPixel, width.Value);

                // Typing a width resizes the rectangle: its first two corners end up 20 m apart,
                // and the rotation stays.
                width.Value = 20;
                AssertMetres(20, GMapUtils.GetDistanceInMeterWebMercator(rect.Points[0], rect.Points[1]));
                AssertMetres(20, width.Value);
                Assert.Equal(90, rect.RotationAngle, 0);

                // Deleting the site area also resets the width input to 0.
                Field<ButtonX>(form, "btnDelBaufeld").PerformClick();
                Assert.False(rect.IsCreated);
                Assert.Equal(0, width.Value);
            });
        }

        /// <summary>
        /// Expanding, collapsing and expanding again must leave every child with the bounds it had
        /// before.
        /// </summary>
        [Fact]
        public void TheChildrenOfAnExpandablePanelKeepTheirPlaces()
        {
            Window(form =>
            {
                ExpandablePanel panel = Field<ExpandablePanel>(form, "exPnlBaufeld");
                Rectangle[] places = panel.Controls.Cast<Control>().Select(c => c.Bounds).ToArray();
                panel.Expanded = true;
                panel.Expanded = false;
                panel.Expanded = true;
                Assert.Equal(places, panel.Controls.Cast<Control>().Select(c => c.Bounds));
            });
        }

        /// <summary>Mono's X11 driver hands the wheel to the control with the focus, not to the one under the mouse.</summary>
        [Fact]
        public void TheWheelOverTheMapZoomsIt()
        {
            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                map.Zoom = 10;
                // After the map is entered, the wheel goes to whatever holds the focus, as that
                // driver would send it. The zoom therefore only changes if the map reacts through
                // that path.
                typeof(Control).GetMethod("OnMouseEnter", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(map, new object[] { EventArgs.Empty });
                foreach (Control focused in Descendants(form).Where(c => c.Focused).ToList())
                {
                    // A delta of 120 is one notch forward, which zooms in one level, from 10 to
                    // 11.
                    typeof(Control).GetMethod("OnMouseWheel", BindingFlags.NonPublic | BindingFlags.Instance)
                        .Invoke(focused, new object[] { new MouseEventArgs(MouseButtons.None, 0, 300, 200, 120) });
                }
                Assert.Equal(11, map.Zoom);
                Assert.Equal("Zoom: 11", Field<LabelX>(form, "lblMapZoom").Text);
            });
        }

        /// <summary>
        /// Drives the BrushPicker that the colour button opens, then checks the polygon, the
        /// rectangle and the settings.
        /// </summary>
        [Fact]
        public void TheSiteAreaColoursComeFromTheBrushPickerAndStayInTheSettings()
        {
            Window<BrushPicker>(form =>
            {
                GMapPolygon polygon = Field<GMapPolygon>(form, "polygonBaufeld");
                Field<ExpandablePanel>(form, "exPnlBaufeld").Expanded = true;
                Field<ButtonX>(form, "btnMapBaufeldColor").PerformClick();

                HatchBrush fill = Assert.IsType<HatchBrush>(polygon.Fill);
                Assert.Equal(HatchStyle.Cross, fill.HatchStyle);
                // The alpha of 100 is applied to the yellow back colour.
                Assert.Equal(Color.FromArgb(100, Color.Yellow), fill.BackgroundColor);
                Assert.Equal(Color.Blue.ToArgb(), polygon.Stroke.Color.ToArgb());
                Assert.Equal(3, polygon.Stroke.Width);
                // The rectangle uses the same brush instance as the polygon.
                Assert.Same(fill, Field<GMapPolygonRectangle>(form, "polygonBaufeldRect").Fill);
            },
            picker =>
            {
                // The hatch style swatches are panels tagged with their HatchStyle; a click on the
                // Cross one selects it.
                Panel cross = picker.Controls.Find("flpHatchStyles", true).Single().Controls.Cast<Control>()
                    .Single(c => c.Tag is HatchStyle style && style == HatchStyle.Cross) as Panel;
                typeof(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(cross, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0) });
                picker.BrushBackColor = Color.Yellow;
                picker.AlphaBackColor = 100;
                picker.PenColor = Color.Blue;
                picker.PenWidth = 3;
                // OK ends the picker with these choices, after which Window closes it as well.
                picker.Controls.Find("btnOK", true).OfType<Button>().Single().PerformClick();
            });
            // Read after the window closed, so the choices were stored in the settings.
            Assert.True(Settings.Default.BaufeldUseHatchBrush);
            Assert.Equal(HatchStyle.Cross, Settings.Default.BaufeldHatchStyle);
            Assert.Equal(Color.Yellow, Settings.Default.BaufeldBackColor);
            Assert.Equal(100, Settings.Default.BaufeldBackColorAlpha);
            Assert.Equal(3, Settings.Default.BaufeldPenWidth);
        }

        [Fact]
        public void ThePrintSectionIsDrawnTurnedScaledAndCleared()
        {
            Window<SetPlanScaleForm>(form =>
            {
                Map map = Field<Map>(form, "map");
                LabelX scale = Field<LabelX>(form, "lblCurrentScale");
                ButtonX setScale = Field<ButtonX>(form, "btnSetScale");
                Field<ExpandablePanel>(form, "exPnlKartenausschnitt").Expanded = true;
                // The print section starts with the custom page format.
                Assert.Equal(SelectionPageFormat.Custom, map.SelectionFormat);

                // Portrait: the custom page of 18 x 21.6 cm.
                Drag(map, new Point(100, 50), new Point(280, 300));
                // The map is painted and pending messages are processed before the selection and
                // scale are read.
                map.Refresh();
                Application.DoEvents();
                Assert.False(map.SelectedArea.IsEmpty);
                Point tl = Local(map, map.SelectedArea.LocationTopLeft), br = Local(map, map.SelectedArea.LocationRightBottom);
                // A 180 px wide drag on a page 18 wide and 21.6 high gives 180 / 18 × 21.6 = 216
                // px of height, not the 250 px dragged.
                Assert.Equal(180 / 18.0 * 21.6, br.Y - tl.Y, 0);
                Assert.True(setScale.Enabled);
                Assert.Equal(string.Format("1 : {0}", map.ScaleFactor), scale.Text);

                Field<CheckBoxX>(form, "rbQuerformat").Checked = true;
                Assert.Equal(SelectionPageOrientation.Landscape, map.SelectionOrientation);
                // In landscape the height is 18 cm and the width is 18 / (210/252) = 21.6 cm, so
                // the section becomes wider than high.
                Assert.Equal(new SizeF(18f / (210f / 252f), 18f), map.PDFSelectionSizeInCm);
                tl = Local(map, map.SelectedArea.LocationTopLeft);
                br = Local(map, map.SelectedArea.LocationRightBottom);
                Assert.True(br.X - tl.X > br.Y - tl.Y);

                // The scale dialog is driven to 500, and the label then shows 1 : 500.
                setScale.PerformClick();
                map.Refresh();
                Application.DoEvents();
                Assert.Equal("1 : 500", scale.Text);

                // Clearing empties the selection, shows - as the scale and disables setting one.
                Field<ButtonX>(form, "btnMapClearSelection").PerformClick();
                Assert.True(map.SelectedArea.IsEmpty);
                Assert.Equal("-", scale.Text);
                Assert.False(setScale.Enabled);
            },
            dialog =>
            {
                // The scale is typed as text into the NumericUpDown.
                dialog.Controls.Find("mapScaleIntegerInput", true).OfType<NumericUpDown>().Single().Text = "500";
                dialog.Controls.Find("btnOK", true).OfType<Button>().Single().PerformClick();
            });
        }

        [Fact]
        public void TheMapProxyOfTheSettingsIsUsedFromTheStart()
        {
            // The settings are in place before the window opens, so the proxy must be applied at
            // startup.
            Settings.Default.OptionsMapProxy = ProxyOption.ProxyServerManualSettings;
            Settings.Default.OptionsMapProxyServerName = "127.0.0.1";
            Settings.Default.OptionsMapProxyServerPort = 3128;
            Settings.Default.OptionsMapProxyCredentialsRequired = true;
            Settings.Default.OptionsMapProxyServerUsername = "karte";
            Settings.Default.OptionsMapProxyServerPassword = "geheim";
            Window(form =>
            {
                WebProxy proxy = Assert.IsType<WebProxy>(GMapProvider.WebProxy);
                // The server name and port form the proxy address.
                Assert.Equal(new Uri("http://127.0.0.1:3128/"), proxy.Address);
                NetworkCredential credential = Assert.IsType<NetworkCredential>(GMapProvider.Credential);
                Assert.Equal("karte", credential.UserName);
                // The same credential object is set on the provider and on the proxy.
                Assert.Same(credential, proxy.Credentials);
            });
        }

        /// <summary>
        /// Sets the private saveFileName and calls SaveFile directly, which must report success
        /// with true.
        /// </summary>
        private static void Save(PlanGenerationForm form, string file)
        {
            typeof(PlanGenerationForm).GetField("saveFileName", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, file);
            Assert.True((bool)typeof(PlanGenerationForm).GetMethod("SaveFile", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, null));
        }

        [Fact]
        public void TheMapIsSavedInThePlanFileAndRestoredWhenItIsOpened()
        {
            // Both plan files are written into Path.
            string landscape = System.IO.Path.Combine(Path, "Quer.abs"), portrait = System.IO.Path.Combine(Path, "Hoch.abs");
            List<PointLatLng> corners = null;
            RectLatLng selection = RectLatLng.Empty;
            PointLatLng start = PointLatLng.Empty, end = PointLatLng.Empty;
            // These colours are compared after the settings are changed below, so on reopening
            // they must come from the file.
            Settings.Default.BaufeldUseHatchBrush = true;
            Settings.Default.BaufeldBackColor = Color.Green;
            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                // Index 2 is BaseMapATHybrid, as asserted on reopening.
                Field<ComboBoxEx>(form, "cbMapType").SelectedIndex = 2;
                map.Position = new PointLatLng(48.3058, 14.2864);
                map.Zoom = 17;

                Field<ExpandablePanel>(form, "exPnlBaufeld").Expanded = true;
                Drop(map, MapDragDropMode.StartMarker, new Point(150, 150));
                Drop(map, MapDragDropMode.EndMarker, new Point(450, 150));
                start = Field<GMapMarker>(form, "markerStart").Position;
                end = Field<GMapMarker>(form, "markerEnd").Position;
                Field<CheckBoxX>(form, "rbMapBaufeldRectangle").Checked = true;
                Field<ButtonX>(form, "btnMapBaufeld").Checked = true;
                Drag(map, new Point(200, 100), new Point(300, 150));
                // Dragging the middle point of the top edge at (250,100) turns the rectangle, so
                // the saved corners include a rotation.
                Drag(map, new Point(250, 100), new Point(350, 50));
                corners = Field<GMapPolygonRectangle>(form, "polygonBaufeldRect").Points.ToList();

                Field<ExpandablePanel>(form, "exPnlKartenausschnitt").Expanded = true;
                Field<CheckBoxX>(form, "rbQuerformat").Checked = true;
                Drag(map, new Point(100, 50), new Point(400, 300));
                selection = map.SelectedArea;
                // The same state is saved twice: first in landscape, then in portrait.
                Save(form, landscape);

                Field<CheckBoxX>(form, "rbHochformat").Checked = true;
                Save(form, portrait);
            });
            // The settings are changed so that each value read on reopening can only have come
            // from the landscape file.
            Settings.Default.MapZoom = 8;
            Settings.Default.MapProviderIndex = 0;
            Settings.Default.BaufeldUseHatchBrush = false;
            Settings.Default.BaufeldBackColor = Color.Red;

            // The landscape file is passed as the window's file, as from the command line.
            Window(form =>
            {
                Map map = Field<Map>(form, "map");
                Assert.Same(GMapProviders.BaseMapATHybrid, map.MapProvider);
                Assert.Equal(17, map.Zoom);
                Assert.Equal(new PointLatLng(48.3058, 14.2864), map.Position);
                Assert.Equal(start, Field<GMapMarker>(form, "markerStart").Position);
                Assert.Equal(end, Field<GMapMarker>(form, "markerEnd").Position);
                Assert.True(Field<GMapMarker>(form, "markerEnd").IsVisible);
                Assert.True(Field<CheckBoxX>(form, "rbMapBaufeldRectangle").Checked);
                GMapPolygonRectangle rect = Field<GMapPolygonRectangle>(form, "polygonBaufeldRect");
                Assert.True(rect.IsCreated);
                for (int i = 0; i < 4; i++)
                {
                    AssertNear(corners[i], rect.Points[i]);
                }
                // Only the RGB bits are compared; the alpha is masked off.
                Assert.Equal(Color.Green.ToArgb() & 0xFFFFFF, ((HatchBrush)rect.Fill).BackgroundColor.ToArgb() & 0xFFFFFF);
                Assert.True(Field<CheckBoxX>(form, "rbQuerformat").Checked);
                Assert.Equal(SelectionPageOrientation.Landscape, map.SelectionOrientation);
                // The selected area must come back exactly, not just nearby.
                Assert.Equal(selection, map.SelectedArea);

                // A portrait plan opened over it turns the print section back.
                typeof(PlanGenerationForm).GetMethod("LoadFile", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { portrait });
                Assert.True(Field<CheckBoxX>(form, "rbHochformat").Checked);
                Assert.Equal(SelectionPageOrientation.Portrait, map.SelectionOrientation);
            }, landscape);
        }
    }
}
