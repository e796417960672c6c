/*
 * Renders tooltips of markers and offset bar parts straight into a 300 x 300 white bitmap, with no
 * map control. It counts matching pixels to confirm that text and side images were drawn.
 */
using System;
using System.Drawing;
using GMap.NET;
using Xunit;

namespace GMapEnhanced.Tests
{
    public class ToolTipTests
    {
        /// <summary>
        /// Clears to white, lets render draw, and then counts the pixels for which match holds.
        /// Each call uses a fresh bitmap, so repeated counts don't affect one another.
        /// </summary>
        static int Count(Action<Graphics> render, Func<Color, bool> match)
        {
            using (var bmp = new Bitmap(300, 300))
            {
                using (var g = Graphics.FromImage(bmp))
                {
                    g.Clear(Color.White);
                    render(g);
                }
                int n = 0;
                for (int x = 0; x < bmp.Width; x++)
                {
                    for (int y = 0; y < bmp.Height; y++)
                    {
                        n += match(bmp.GetPixel(x, y)) ? 1 : 0;
                    }
                }
                return n;
            }
        }

        /// <summary>
        /// Each test needs one channel to dominate strongly, so the white ground and pale
        /// antialiased edges are not counted.
        /// </summary>
        static bool Text(Color c) => c.B > 90 && c.R < 60 && c.G < 60; // navy glyphs
        static bool Red(Color c) => c.R > 240 && c.G < 20 && c.B < 20;
        static bool Green(Color c) => c.G > 240 && c.R < 20 && c.B < 20;

        [Fact]
        public void ToolTipsDrawTheirTextAndImages()
        {
            var marker = new GMapMarkerCircle(new PointLatLng(48.2, 16.37), 10, "") { ToolTipText = "Baustelle", LocalPosition = new Point(40, 200) };
            var image = new GMapToolTipImage(marker) { ImageLeft = TestMap.Filled(Color.Red, 16), ImageRight = TestMap.Filled(Color.Lime, 16) };
            // A 16 x 16 image has 256 pixels, so at least 200 allows for part of it being covered
            // or clipped.
            Assert.True(Count(image.OnRender, Red) >= 200 && Count(image.OnRender, Green) >= 200 && Count(image.OnRender, Text) > 0);

            var textOnly = new GMapToolTipTextOnly(marker);
            Assert.True(Count(textOnly.OnRender, Text) > 0);

            // The part is built with a null first argument and -1 indexes. Its centre point
            // (40,200) places the tooltip on the bitmap.
            var part = new GMapOffsetBarPart(null, new PointLatLng(48.2, 16.37), new PointLatLng(48.2, 16.38), -1, -1) { LocalPathCenterPoint = new PointF(40, 200), ToolTipText = "Abschnitt" };
            Assert.True(Count(part.ToolTip.OnRender, Text) > 0);
            var barImage = new GMapToolTipImageOffsetBar(part) { ImageLeft = TestMap.Filled(Color.Red, 16) };
            Assert.True(Count(barImage.OnRender, Red) >= 200 && Count(barImage.OnRender, Text) > 0);
            // In MouseEnterPoint mode the box follows TooltipStartPoint instead of the path
            // centre. At (1000,1000) it falls off the 300 px bitmap, so no red pixel is drawn.
            barImage.PositionOfTooltip = TooltipPositionMode.MouseEnterPoint;
            part.TooltipStartPoint = new PointF(1000, 1000); // the box goes where the mouse entered, off this bitmap
            Assert.Equal(0, Count(barImage.OnRender, Red));
        }
    }
}
