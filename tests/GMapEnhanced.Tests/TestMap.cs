/*
 * Wraps the map control for tests: it fixes size, zoom range and centre, and converts between
 * pixels and coordinates. It raises the protected mouse handlers directly and paints the control
 * into a bitmap through OnPaint. Parallelization is off for the whole assembly, so tests run one
 * at a time, which matters because Ctrl changes key state shared by the process.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using GMap.NET;

[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]

namespace GMapEnhanced.Tests
{
    /// <summary>The map at a fixed size over Vienna (zoom 15), driven by simulated mouse events and painted into a bitmap.</summary>
    class TestMap : Map
    {
        public TestMap()
        {
            Size = new Size(800, 600);
            MinZoom = 1;
            MaxZoom = 19;
            // An empty text keeps tiles that fail to load from drawing words into the rendered
            // bitmaps.
            EmptyTileText = "";
            Position = new PointLatLng(48.2, 16.37);
            Zoom = 15;
        }

        /// <summary>Metres per pixel at the map's zoom and latitude.</summary>
        public double MetresPerPixel => MapProvider.Projection.GetGroundResolution((int)Zoom, Position.Lat);

        public PointLatLng At(int x, int y) => FromLocalToLatLng(x, y);

        /// <summary>
        /// Truncates to int, so a position can be off by one, which is why several assertions
        /// accept ±1.
        /// </summary>
        public Point Local(PointLatLng p) => new Point((int)FromLatLngToLocal(p).X, (int)FromLatLngToLocal(p).Y);

        /// <summary>
        /// Presses, releases and clicks pass a click count of 1 and moves pass 0; none carries a
        /// wheel delta.
        /// </summary>
        public void Down(MouseButtons button, int x, int y) => OnMouseDown(new MouseEventArgs(button, 1, x, y, 0));

        public void Move(MouseButtons button, int x, int y) => OnMouseMove(new MouseEventArgs(button, 0, x, y, 0));

        public void Up(MouseButtons button, int x, int y) => OnMouseUp(new MouseEventArgs(button, 1, x, y, 0));

        public void Click(MouseButtons button, int x, int y) => OnMouseClick(new MouseEventArgs(button, 1, x, y, 0));

        /// <summary>
        /// A drag is one press, a single move straight to the end point, and a release there, with
        /// no moves in between.
        /// </summary>
        public void Drag(MouseButtons button, int x1, int y1, int x2, int y2)
        {
            Down(button, x1, y1);
            Move(button, x2, y2);
            Up(button, x2, y2);
        }

        public Bitmap Render()
        {
            // The bitmap has the control's size, 800 x 600, and the caller disposes it.
            var bmp = new Bitmap(Width, Height);
            using (var g = Graphics.FromImage(bmp))
            {
                OnPaint(new PaintEventArgs(g, ClientRectangle));
            }
            return bmp;
        }

        /// <summary>Holds or releases Ctrl in the keyboard state that Control.ModifierKeys reads (Mono's X11 driver).</summary>
        public static void Ctrl(bool down)
        {
            var asm = typeof(Control).Assembly;
            // Reflection walks from XplatUI's static driver to its keyboard object and then to
            // key_state_table, which is indexed by key code. 0x80 marks Ctrl as down and 0
            // releases it.
            object driver = asm.GetType("System.Windows.Forms.XplatUI").GetField("driver", BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);
            object keyboard = driver.GetType().GetField("Keyboard", BindingFlags.Static | BindingFlags.Instance | BindingFlags.NonPublic).GetValue(driver);
            var keys = (byte[])keyboard.GetType().GetField("key_state_table", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(keyboard);
            keys[(int)Keys.ControlKey] = (byte)(down ? 0x80 : 0);
        }

        /// <summary>
        /// Makes a square bitmap of one colour for marker and tooltip images; the caller owns it.
        /// </summary>
        public static Bitmap Filled(Color color, int size)
        {
            var bmp = new Bitmap(size, size);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(color);
            }
            return bmp;
        }
    }
}
