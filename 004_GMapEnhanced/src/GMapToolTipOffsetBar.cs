using GMap.NET.WindowsForms;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace GMapEnhanced
{
    /// <summary>
    /// Tooltip class for GMapOffsetBarPart. (GMapToolTipOffsetBars) This class has it's
    /// own rendering for OffsetBarParts, without it, it would make no sense 
    /// to add tooltip to these parts. Changing the tooltip rendering object ToolTip,
    /// is also not a question. Therefore the 'native' GMapMarker and GMapToolTip
    /// class objects can not be used. Instead I copied the class and adapted it for a
    /// OffsetBar.
    /// </summary>
    public class GMapToolTipOffsetBar : IDisposable
    {
        GMapOffsetBarPart part;

        readonly public StringFormat Format = new StringFormat();
        /// <summary>
        /// The tooltip creates and owns its font, pens and brushes. Dispose frees them, so any
        /// replacement assigned to these fields is disposed too.
        /// </summary>
        public Font Font = new Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold, GraphicsUnit.Pixel);
        public Pen Stroke = new Pen(Color.Black) { Width = 2, LineJoin = LineJoin.Round, StartCap = LineCap.RoundAnchor };
        public Brush Fill = new SolidBrush(Color.White);
        public Brush Foreground = new SolidBrush(Color.Navy);
        public Size TextPadding = new Size(10, 10);
        /// <summary>
        /// The default offset puts the box 14 px to the right of the anchor and 44 px above it.
        /// </summary>
        public Point Offset = new Point(14, -44);

        /// <summary>
        /// Gets the part of this ToolTip.
        /// </summary>
        public GMapOffsetBarPart OffsetBarPart
        {
            get
            {
                return part;
            }
            internal set
            {
                part = value;
            }
        }

        /// <summary>
        /// Gets the position of the ToolTip (Start or Center of the OffsetBarPart).
        /// </summary>
        public TooltipPositionMode PositionOfTooltip { get; set; }

        bool disposed;

        /// <summary>
        /// The constructor for GMapToolTipOffsetBar.
        /// </summary>
        /// <param name="part">GMapOffsetBarPart.</param>
        public GMapToolTipOffsetBar(GMapOffsetBarPart part)
        {
            OffsetBarPart = part;

            Format.LineAlignment = StringAlignment.Center;
            Format.Alignment = StringAlignment.Center;

            PositionOfTooltip = TooltipPositionMode.CenterPath;
        }

        /// <summary>
        /// Renders the ToolTip under the given coordinates.
        /// </summary>
        /// <param name="g">Graphics object.</param>
        public virtual void OnRender(Graphics g)
        {
            // The box size comes from the text alone. Empty text gives a box that is only padding.
            Size len = g.MeasureString(OffsetBarPart.ToolTipText, Font).ToSize();

            Rectangle rect = Rectangle.Empty;
            // CenterPath anchors the box at the part's local centre point. Any other mode uses the
            // tooltip start point. In both cases a leader line joins the anchor to the middle of
            // the box's left edge.
            if (PositionOfTooltip == TooltipPositionMode.CenterPath)
            {
                rect = new Rectangle((int)OffsetBarPart.LocalPathCenterPoint.X, (int)OffsetBarPart.LocalPathCenterPoint.Y - len.Height,
                    len.Width + TextPadding.Width, len.Height + TextPadding.Height);

                rect.Offset(Offset.X, Offset.Y);

                g.DrawLine(Stroke, OffsetBarPart.LocalPathCenterPoint.X, OffsetBarPart.LocalPathCenterPoint.Y, rect.X, rect.Y + rect.Height / 2);
            }
            else
            {
                rect = new Rectangle((int)OffsetBarPart.TooltipStartPoint.X, (int)OffsetBarPart.TooltipStartPoint.Y - len.Height,
                    len.Width + TextPadding.Width, len.Height + TextPadding.Height);

                rect.Offset(Offset.X, Offset.Y);

                g.DrawLine(Stroke, OffsetBarPart.TooltipStartPoint.X, OffsetBarPart.TooltipStartPoint.Y, rect.X, rect.Y + rect.Height / 2);
            }

            g.FillRectangle(Fill, rect);
            g.DrawRectangle(Stroke, rect);
            g.DrawString(OffsetBarPart.ToolTipText, Font, Foreground, rect, Format);
        }

        /// <summary>
        /// Dispose the tooltip for a OffsetBarPart.
        /// </summary>
        public void Dispose()
        {
            if (!this.disposed)
            {
                // The flag is set first, so a repeated call never disposes the same objects twice.
                // The fields are set to null afterwards, so OnRender cannot be used after Dispose.
                this.disposed = true;
                this.Format.Dispose();
                this.Font.Dispose();
                this.Font = null;
                this.Stroke.Dispose();
                this.Stroke = null;
                this.Fill.Dispose();
                this.Fill = null;
                this.Foreground.Dispose();
                this.Foreground = null;
            }
        }
    }
}
