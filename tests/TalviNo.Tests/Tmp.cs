using Xunit;
namespace TalviNo.Tests { public class Tmp { [Fact] public void T() {
  var c = new ObratorNChartControl();
  var m = c.ContextMenuChart.Items;
  Assert.Equal(System.Drawing.Color.White.ToArgb(), c.BackColor.ToArgb());
  Assert.NotNull(m["btnSaveChart"].Image); Assert.NotNull(m["btnCopyChart"].Image); Assert.NotNull(m["btnFullScreen"].Image); Assert.NotNull(m["btnLoadChartState"].Image);
  Assert.Equal(16, m["btnSaveChart"].Image.Width);
}}}
