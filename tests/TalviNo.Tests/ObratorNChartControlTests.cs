/*
 * Exercises the chart control's context menu inside a shown host form: saving the picture, copying
 * it, saving and reloading state, opening the chart in a separate window and opening the editor.
 * Each test gets its own temporary directory and host form, and Dispose removes both afterwards.
 * Menu items are clicked by name through ContextMenuChart, and calls that raise dialogs run inside
 * Modal.Answer, which is given the file path to use or a callback for the opened form.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Xunit;

namespace TalviNo.Tests
{
    public class ObratorNChartControlTests : IDisposable
    {
        /// <summary>
        /// A fresh GUID per instance keeps the files of different tests apart.
        /// </summary>
        readonly string dir = Path.Combine(Path.GetTempPath(), "TalviNoTests_" + Guid.NewGuid().ToString("N"));
        readonly Form host = new Form();
        readonly ObratorNChartControl chart = new ObratorNChartControl { Dock = DockStyle.Fill, Text = "Auslastung", BackColor = Color.Blue };

        public ObratorNChartControlTests()
        {
            Directory.CreateDirectory(dir);
            host.Controls.Add(chart);
            host.Show();
        }

        public void Dispose()
        {
            host.Dispose();
            // The host is disposed first, and the recursive delete also removes every saved image
            // and state file.
            Directory.Delete(dir, true);
        }

        void Click(string item)
        {
            // The key must match the item's Name, or the indexer finds no item.
            chart.ContextMenuChart.Items[item].PerformClick();
        }

        [Fact]
        public void ContextMenuSavesPictureAsPngAndJpg()
        {
            int before = 0, after = 0;
            chart.BeforeSavingOrCopyingChart += (s, e) => before++;
            chart.AfterSavingOrCopyingChart += (s, e) => after++;
            string png = Path.Combine(dir, "chart.png"), jpg = Path.Combine(dir, "chart.jpg");

            // The file is opened in the shell's program afterwards; this host has none, so an error box comes.
            Modal.Answer(() => Click("btnSaveChart"), null, png);
            Modal.Answer(() => Click("btnSaveChart"), null, jpg);
            // Called directly rather than through the menu, with a gif path.
            var boxes = Modal.Answer(() => chart.SaveChartAsImage(Path.Combine(dir, "chart.gif")));

            // Only the two menu saves count, so the direct gif call is expected to raise neither
            // event.
            Assert.Equal(2, before);
            Assert.Equal(2, after);
            using (var image = new Bitmap(png))
            {
                Assert.Equal(ImageFormat.Png.Guid, image.RawFormat.Guid);
                // The expected 2000 by 1125 image has a 16:9 ratio, since 2000 / 1125 ≈ 1.78.
                Assert.Equal(new Size(2000, 1125), image.Size);
                // The top-left pixel is expected to show the control's blue background.
                Assert.Equal(Color.Blue.ToArgb(), image.GetPixel(0, 0).ToArgb());
            }
            using (var image = new Bitmap(jpg))
                Assert.Equal(ImageFormat.Jpeg.Guid, image.RawFormat.Guid);
            Assert.Single(boxes);
            // The gif call is expected to show exactly one box and write no file.
            Assert.False(File.Exists(Path.Combine(dir, "chart.gif")));
        }

        [Fact]
        public void ContextMenuCopiesPicture()
        {
            // Text is put on the clipboard first, so an image can only be there after the copy.
            Clipboard.SetText("leer");
            Click("btnCopyChart");
            // Under Xvfb the clipboard tells what it holds but hands no image back.
            Assert.True(Clipboard.ContainsImage());
        }

        [Fact]
        public void ContextMenuSavesAndReloadsState()
        {
            chart.SaveChartStateButtonVisible = true;
            chart.LoadChartStateButtonVisible = true;
            string xml = Path.Combine(dir, "state.xml"), bin = Path.Combine(dir, "state.bin");

            Modal.Answer(() => Click("btnSaveChartState"), null, xml);
            Modal.Answer(() => Click("btnSaveChartState"), null, bin);
            Assert.StartsWith("<?xml", File.ReadAllText(xml));
            // The .bin file is expected in a different format from the XML one.
            Assert.False(File.ReadAllText(bin).StartsWith("<?xml"));

            foreach (string file in new[] { xml, bin })
            {
                // The title and colour are changed before each load, so the asserts only pass if
                // the load restores the saved values.
                chart.Text = "anders";
                chart.BackColor = Color.Green;
                Modal.Answer(() => Click("btnLoadChartState"), null, file);
                Assert.Equal("Auslastung", chart.Text);
                Assert.Equal(Color.Blue.ToArgb(), chart.BackColor.ToArgb());
            }
        }

        [Fact]
        public void ContextMenuOpensChartInOwnWindow()
        {
            Click("btnFullScreen");

            var window = Application.OpenForms.OfType<OfficeForm>().Single();
            var copy = window.Controls.OfType<ObratorNChartControl>().Single();
            Assert.Equal("Auslastung", copy.Text);
            Assert.Equal(Color.Blue.ToArgb(), copy.BackColor.ToArgb());
            // The copy in the new window hides its own full-screen button.
            Assert.False(copy.FullscreenButtonVisible);

            chart.Dispose();
            // Disposing the original chart is expected to close the window along with it.
            Assert.True(window.IsDisposed);
        }

        [Fact]
        public void ContextMenuOpensEditor()
        {
            chart.ChartEditorButtonVisible = true;
            object edited = null;

            var windows = Modal.Answer(() => Click("btnChartEditor"), f =>
            {
                // The editor's PropertyGrid is expected to show the chart itself, and closing the
                // form ends the dialog.
                edited = Modal.Descendants(f).OfType<PropertyGrid>().Single().SelectedObject;
                f.Close();
            });

            Assert.Single(windows);
            Assert.Same(chart, edited);
        }
    }
}
