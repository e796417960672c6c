using System.Drawing;
using System.Drawing.Drawing2D;

namespace TalviNo.Misc
{
    /// <summary>
    /// Füllung und Umriss eines Polygons, wie sie der BrushPickerForm bearbeitet. Die Vorgaben sind die des Dialogs.
    /// </summary>
    public class PolygonSettings
    {
        public bool UseHatchBrush { get; set; }
        public HatchStyle Hatchstyle { get; set; } = HatchStyle.BackwardDiagonal;
        public Color ForeColor { get; set; } = Color.White;
        public int ForeColorAlpha { get; set; } = 255;
        public Color BackColor { get; set; } = Color.Red;
        public int BackColorAlpha { get; set; } = 255;
        public Color PenColor { get; set; } = Color.Red;
        public float PenWidth { get; set; } = 1;
        public DashStyle PenDashStyle { get; set; } = DashStyle.Solid;
    }
}
