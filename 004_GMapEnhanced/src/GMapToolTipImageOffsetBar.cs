/*
 * Draws an offset-bar tooltip as a box with the tooltip text on top and one or two images side by
 * side beneath it, joined to an anchor point by a line. With neither image set, it falls back to
 * the base rendering. OnRender first grows the measured text size to fit the image row, then
 * places the box relative to the path centre or the tooltip start point, and finally positions the
 * text and images inside it. Dispose releases both images before the base resources.
 */
namespace GMapEnhanced;

using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

public class GMapToolTipImageOffsetBar : GMapToolTipOffsetBar
{
    public Image ImageLeft { get; set; }
    public Image ImageRight { get; set; }

    public GMapToolTipImageOffsetBar(GMapOffsetBarPart part) : base(part)
    {
    }

    public override void OnRender(Graphics g)
    {
        Size textSize = g.MeasureString(OffsetBarPart.ToolTipText, Font).ToSize();
        Rectangle rect = Rectangle.Empty;

        if (ImageLeft != null || ImageRight != null)
        {

            bool imageLeft = ImageLeft != null;
            bool imageRight = ImageRight != null;

            // These start from the measured text and are enlarged below so the image row fits
            // under the text.
            int width = textSize.Width;
            int height = textSize.Height;

            Point imageLocationLeft = new();
            Point imageLocationRight = new();

            // With one image, width becomes at least image width plus padding, and height gains
            // the image height plus padding; e.g. text 60x15, a 16x16 image and padding 4x4 keep
            // width 60 and give height 35.
            if (imageLeft && !imageRight)
            {
                if (width < this.ImageLeft.Width + TextPadding.Width)
                {
                    width = this.ImageLeft.Width + TextPadding.Width;
                }
                height += this.ImageLeft.Height + TextPadding.Height;
            }
            else if (imageRight && !imageLeft)
            {
                if (width < this.ImageRight.Width + TextPadding.Width)
                {
                    width = this.ImageRight.Width + TextPadding.Width;
                }
                height += this.ImageRight.Height + TextPadding.Height;
            }
            else if (imageRight & imageLeft)
            {
                // With both images, the row needs both widths plus padding twice, and the taller
                // image sets the added height.
                if (width < ImageRight.Width + TextPadding.Width + (ImageLeft.Width + TextPadding.Width))
                {
                    width = ImageRight.Width + TextPadding.Width + (ImageLeft.Width + TextPadding.Width);
                }
                height += (ImageRight.Height > ImageLeft.Height ? ImageRight.Height : ImageLeft.Height) + TextPadding.Height;
            }

            rect = Rectangle.Empty;

            // The box's top-left sits at the anchor X and height pixels above the anchor Y, then
            // moves by Offset. It is one padding larger than width and height, and the leader line
            // ends at the middle of its left edge.
            if (PositionOfTooltip == TooltipPositionMode.CenterPath)
            {
                rect = new((int)OffsetBarPart.LocalPathCenterPoint.X, (int)OffsetBarPart.LocalPathCenterPoint.Y - height, width + TextPadding.Width, height + TextPadding.Height);
                rect.Offset(Offset.X, Offset.Y);
                g.DrawLine(Stroke, OffsetBarPart.LocalPathCenterPoint.X, OffsetBarPart.LocalPathCenterPoint.Y, rect.X, rect.Y + rect.Height / 2);
            }
            else
            {
                rect = new((int)OffsetBarPart.TooltipStartPoint.X, (int)OffsetBarPart.TooltipStartPoint.Y - height, width + TextPadding.Width, height + TextPadding.Height);
                rect.Offset(Offset.X, Offset.Y);
                g.DrawLine(Stroke, OffsetBarPart.TooltipStartPoint.X, OffsetBarPart.TooltipStartPoint.Y, rect.X, rect.Y + rect.Height / 2);
            }

            // When the text sets the box width, this X reduces to rect.Left. When images widened
            // the box, it moves right so the text is centred.
            Point textLocation = new(rect.Left + (rect.Width - textSize.Width) / 2 - TextPadding.Width / 2, rect.Top);
            Rectangle textRect = new(textLocation, new Size(textSize.Width + TextPadding.Width, textSize.Height + TextPadding.Height));

            if (imageLeft && !imageRight)
            {
                if (ImageLeft.Width <= textSize.Width)
                {
                    imageLocationLeft.X = rect.Left + (textSize.Width - ImageLeft.Width) / 2 + TextPadding.Width / 2;
                }
                else
                {
                    imageLocationLeft.X = rect.Left + TextPadding.Width;
                }
            }
            else if (imageRight && !imageLeft)
            {
                if (ImageRight.Width <= textSize.Width)
                {
                    imageLocationRight.X = rect.Left + (textSize.Width - ImageRight.Width) / 2 + TextPadding.Width / 2;
                }
                else
                {
                    imageLocationRight.X = rect.Left + TextPadding.Width;
                }
            }
            else if (imageRight & imageLeft)
            {
                // Example: text width 60, two 16 px images and padding 4: 36 fits, so the left
                // image starts at rect.Left + (60-36)/2 + 2 = rect.Left+14, and the right image at
                // rect.Left+34.
                if (ImageRight.Width + ImageLeft.Width + TextPadding.Width <= textSize.Width)
                {
                    imageLocationLeft.X = rect.Left + (textSize.Width - (ImageLeft.Width + TextPadding.Width + ImageRight.Width)) / 2 + TextPadding.Width / 2;
                }
                else
                {
                    imageLocationLeft.X = rect.Left + TextPadding.Width;
                }

                imageLocationRight.X = imageLocationLeft.X + ImageLeft.Width + TextPadding.Width;
            }

            // Both images are top-aligned one padding below the text row.
            imageLocationLeft.Y = rect.Top + textSize.Height + TextPadding.Height;
            imageLocationRight.Y = imageLocationLeft.Y;
            g.FillRectangle(Fill, rect);
            g.DrawRectangle(Stroke, rect);
            // The text colour is fixed to navy here, while fill and stroke come from the tooltip's
            // settings.
            g.DrawString(OffsetBarPart.ToolTipText, Font, Brushes.Navy, textRect, Format);

            InterpolationMode imode = g.InterpolationMode;
            g.InterpolationMode = InterpolationMode.HighQualityBicubic;

            if (imageLeft)
            {
                g.DrawImage(this.ImageLeft, imageLocationLeft.X, imageLocationLeft.Y, this.ImageLeft.Width, this.ImageLeft.Height);
            }

            if (imageRight)
            {
                g.DrawImage(this.ImageRight, imageLocationRight.X, imageLocationRight.Y, this.ImageRight.Width, this.ImageRight.Height);
            }

            g.InterpolationMode = imode;
        }
        else
        {
            base.OnRender(g);
        }
    }

    /// <summary>
    /// Declared without override, so it hides the base Dispose and runs only when called through
    /// this type. The images are owned here and disposed.
    /// </summary>
    public void Dispose()
    {
        if (ImageLeft != null)
        {
            ImageLeft.Dispose();
            ImageLeft = null;
        }
        if (ImageRight != null)
        {
            ImageRight.Dispose();
            ImageRight = null;
        }
        base.Dispose();
    }
}
