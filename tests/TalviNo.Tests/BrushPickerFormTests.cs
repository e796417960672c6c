/*
 * Opens the brush picker dialog on a PolygonSettings object and changes values through the form's
 * properties. It accepts the dialog by clicking its AcceptButton from Modal's timer, then checks
 * which values the settings hold afterwards.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using TalviNo.Forms;
using TalviNo.Misc;
using Xunit;

namespace TalviNo.Tests
{
    public class BrushPickerFormTests
    {
        [Fact]
        public void EditsPolygonSettingsAndWritesThemBackOnOk()
        {
            var settings = new PolygonSettings { UseHatchBrush = true, Hatchstyle = HatchStyle.Cross, BackColor = Color.Yellow, BackColorAlpha = 200, ForeColor = Color.Black, ForeColorAlpha = 100, PenColor = Color.Green, PenWidth = 3, PenDashStyle = DashStyle.Dot };
            DialogResult result;
            using (var form = new BrushPickerForm(settings))
            {
                // The form starts from the settings' hatch style, fore colour alpha, pen width and
                // dash style.
                Assert.Equal((HatchStyle.Cross, 100, 3, DashStyle.Dot), (form.HatchBrushStyle, form.AlphaForeColor, form.PenWidth, form.PenDashStyle));
                form.PenWidth = 5;
                form.PenDashStyle = DashStyle.Dash;
                form.AlphaBackColor = 50;
                form.BrushForeColor = Color.Blue;
                // ShowDialog blocks, so Modal.Answer clicks the accept button from a timer once
                // the dialog is visible, closing it with OK.
                Modal.Answer(() => form.ShowDialog(), f => ((IButtonControl)f.AcceptButton).PerformClick());
                result = form.DialogResult;
            }

            Assert.Equal(DialogResult.OK, result);
            Assert.True(settings.UseHatchBrush);
            // The pen colour was not touched and stays green, while width and dash take the edited
            // values.
            Assert.Equal((5f, DashStyle.Dash, Color.Green), (settings.PenWidth, settings.PenDashStyle, settings.PenColor));
            Assert.Equal((HatchStyle.Cross, 50, Color.Yellow, 100, Color.Blue), (settings.Hatchstyle, settings.BackColorAlpha, settings.BackColor, settings.ForeColorAlpha, settings.ForeColor));
        }

        [Fact]
        public void SolidFillKeepsHatchValuesOfSettings()
        {
            var settings = new PolygonSettings { UseHatchBrush = false, Hatchstyle = HatchStyle.Cross, ForeColor = Color.Black, BackColor = Color.Yellow };
            using (var form = new BrushPickerForm(settings))
            {
                form.BrushForeColor = Color.Blue;
                form.BrushBackColor = Color.Orange;
                Modal.Answer(() => form.ShowDialog(), f => ((IButtonControl)f.AcceptButton).PerformClick());
            }

            // With UseHatchBrush false, the edited back colour is written back, while fore colour
            // and hatch style keep the settings' values even though the form's fore colour was
            // changed.
            Assert.False(settings.UseHatchBrush);
            Assert.Equal((Color.Orange, Color.Black, HatchStyle.Cross), (settings.BackColor, settings.ForeColor, settings.Hatchstyle));
        }
    }
}
