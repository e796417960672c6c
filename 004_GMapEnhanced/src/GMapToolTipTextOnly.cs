namespace GMapEnhanced;
using GMap.NET.WindowsForms;
using System.Drawing;

/// <summary>
/// Tooltip that draws only the marker's text, with an optional background and no border.
/// </summary>
public class GMapToolTipTextOnly : GMapToolTip
{
    /// <summary>
    /// Gets or sets the offset of the tooltip text.
    /// </summary>
    public Point TextOffset { get; set; }

    /// <summary>
    /// Gets or sets whether the background of the tool tip should be rendered.
    /// </summary>
    public bool DrawBackground { get; set; }
    
    public GMapToolTipTextOnly(GMapMarker marker) : base(marker)
    {
        TextOffset = new Point(0, 0);

        // set TextPadding (width, height) indicate the space in pixels to offset the text relative to the border of the tooltip.
        TextPadding = new Size(1, 0);
    }

    public override void OnRender(Graphics g)
    {
        Size s = g.MeasureString(Marker.ToolTipText, Font).ToSize();

        int width = s.Width + TextPadding.Width;
        int height = s.Height + TextPadding.Height;

        // Horizontally the text starts at the marker's mid-width. The text's height is subtracted
        // from Y so the text sits above the tooltip position.
        Rectangle rect = new(Marker.ToolTipPosition.X + Marker.Size.Width / 2, Marker.ToolTipPosition.Y - height, width, height);

        // TextOffset is applied last, shifting the already placed rectangle.
        rect.Offset(TextOffset);

        if (DrawBackground)
        {
            g.FillRectangle(Fill, rect);
        }

        g.DrawString(Marker.ToolTipText, Font, Foreground, rect, Format);
    }
}
