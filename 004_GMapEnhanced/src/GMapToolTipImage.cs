/*
 * Draws a marker tooltip whose text sits above up to two images placed side by side. OnRender
 * measures the text, grows the box to fit the images plus TextPadding, places each image centred
 * under the text or left-aligned, then draws the connector line, box, text and images. When
 * neither image is set, drawing goes to the base GMapToolTip. The drawn image sizes are kept apart
 * from the images, and Dispose releases both images.
 */
namespace GMapEnhanced
{
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using GMap.NET.WindowsForms;

    /// <summary>
    /// Enhanced GMapToolTip which also can render images. The image is below the tooltip text. Padding text for
    /// a small border around it.
    /// </summary>
    public class GMapToolTipImage : GMapToolTip
    {
        Image imgLeft;
        Image imgRight;

        /// <summary>
        /// Left image below the tooltip text.
        /// </summary>
        public Image ImageLeft
        {
            get
            {
                return imgLeft;
            }
            set
            {
                imgLeft = value;
                // Assigning an image resets its drawn size to the image's own size, so a custom
                // ImageLeftSize must be set after ImageLeft or it is overwritten.
                if (value != null)
                {
                    ImageLeftSize = imgLeft.Size;
                }
                else
                {
                    ImageLeftSize = Size.Empty;
                }
            }
        }

        /// <summary>
        /// Size the left image is scaled to when drawn; Size.Empty hides it even when ImageLeft is
        /// set.
        /// </summary>
        public Size ImageLeftSize { get; set; }

        /// <summary>
        /// Right image below the tooltip text.
        /// </summary>
        public Image ImageRight
        {
            get
            {
                return imgRight;
            }
            set
            {
                imgRight = value;
                if (value != null)
                {
                    ImageRightSize = imgRight.Size;
                }
                else
                {
                    ImageRightSize = Size.Empty;
                }
            }
        }

        public Size ImageRightSize { get; set; }

        /// <summary>
        /// GMapToolTipImage constructor which needs at least a GMarker.
        /// </summary>
        /// <param name="marker"></param>
        public GMapToolTipImage(GMapMarker marker) : base(marker)
        {

        }

        /// <summary>
        /// Renders the ToolTip Image under the given coordinates.
        /// </summary>
        /// <param name="g">Graphics object.</param>
        public override void OnRender(Graphics g)
        {
            //only show tooltip when image is set, otherwise it will show only the normal tooltip
            if (ImageLeft != null || ImageRight != null)
            {
                // An image counts only with a non-empty size, so if images are set but every size
                // is empty this branch still runs and draws a text-only box instead of the base
                // tooltip.
                bool bLeft = this.ImageLeft != null && this.ImageLeftSize != Size.Empty;
                bool bRight = this.ImageRight != null && this.ImageRightSize != Size.Empty;
                int imgWidth = 0;
                int imgHeight = 0;

                Size toolTipSize = Size.Empty;
                // With no tooltip text, toolTipSize stays empty and the box is sized by the images
                // alone.
                if (!string.IsNullOrEmpty(Marker.ToolTipText))
                {
                    toolTipSize = g.MeasureString(Marker.ToolTipText, Font).ToSize();
                    imgWidth = toolTipSize.Width;
                    imgHeight = toolTipSize.Height;
                }

                Point imgPointLeft = new Point();
                Point imgPointRight = new Point();
                if (bLeft && !bRight)
                {
                    // Example: text 80x20, left image 100x60, padding 10x10 gives imgWidth 110 and
                    // imgHeight 20 + 60 + 10 = 90.
                    if (imgWidth < this.ImageLeftSize.Width + this.TextPadding.Width)
                    {
                        imgWidth = this.ImageLeftSize.Width + this.TextPadding.Width;
                    }
                    imgHeight += this.ImageLeftSize.Height + this.TextPadding.Height;
                }
                else if (bRight && !bLeft)
                {
                    if (imgWidth < this.ImageRightSize.Width + this.TextPadding.Width)
                    {
                        imgWidth = this.ImageRightSize.Width + this.TextPadding.Width;
                    }
                    imgHeight += this.ImageRightSize.Height + this.TextPadding.Height;
                }
                else if(bRight & bLeft)
                {
                    // Both images need their two widths plus one padding each; the height takes
                    // the taller image.
                    if (imgWidth < (this.ImageRightSize.Width + this.TextPadding.Width) + (this.ImageLeftSize.Width + this.TextPadding.Width))
                    {
                        imgWidth = (this.ImageRightSize.Width + this.TextPadding.Width) + (this.ImageLeftSize.Width + this.TextPadding.Width);
                    }
                    imgHeight += (this.ImageRightSize.Height > this.ImageLeftSize.Height ? this.ImageRightSize.Height : this.ImageLeftSize.Height) + this.TextPadding.Height;
                }

                // The box's top sits imgHeight above the tooltip position and gains one more
                // padding in each direction; with the example above it is 120x100, with its top 90
                // above the anchor before Offset is applied.
                Rectangle rect = new Rectangle(Marker.ToolTipPosition.X, Marker.ToolTipPosition.Y - imgHeight,
                    imgWidth + TextPadding.Width, imgHeight + TextPadding.Height);

                rect.Offset(Offset.X, Offset.Y);

                // The text rectangle is centred across the box, then moved left by half a padding
                // so the padded text area stays centred.
                Point pPoint = new Point(rect.Left + (rect.Width - toolTipSize.Width) / 2 - TextPadding.Width / 2, rect.Top);
                Rectangle rectText = new Rectangle(pPoint, new Size(toolTipSize.Width + TextPadding.Width, toolTipSize.Height + TextPadding.Height));

                if (bLeft && !bRight)
                {
                    // An image no wider than the text is centred under it; example text 80, image
                    // 60, padding 10 gives X = rect.Left + 10 + 5.
                    if (this.ImageLeftSize.Width <= toolTipSize.Width)
                    {
                        imgPointLeft.X = rect.Left + (toolTipSize.Width - this.ImageLeftSize.Width) / 2 + TextPadding.Width / 2;
                    }
                    else
                    {
                        // A wider image is left-aligned one padding in from the box edge, which
                        // the widened box has room for.
                        imgPointLeft.X = rect.Left + TextPadding.Width;
                    }
                }
                else if (bRight && !bLeft)
                {
                    if (this.ImageRightSize.Width <= toolTipSize.Width)
                    {
                        imgPointRight.X = rect.Left + (toolTipSize.Width - this.ImageRightSize.Width) / 2 + TextPadding.Width / 2;
                    }
                    else
                    {
                        imgPointRight.X = rect.Left + TextPadding.Width;
                    }
                }
                else if (bRight & bLeft)
                {
                    // The pair is centred only when both widths plus one padding gap fit within
                    // the text width; the right image always follows the left one by its width
                    // plus a padding.
                    if (this.ImageRightSize.Width + this.ImageLeftSize.Width + this.TextPadding.Width <= toolTipSize.Width)
                    {
                        imgPointLeft.X = ((rect.Left + (toolTipSize.Width - (this.ImageLeftSize.Width + this.TextPadding.Width + this.ImageRightSize.Width)) / 2) + TextPadding.Width / 2);
                        imgPointRight.X = imgPointLeft.X + this.ImageLeftSize.Width + this.TextPadding.Width;
                    }
                    else
                    {
                        imgPointLeft.X = rect.Left + TextPadding.Width;
                        imgPointRight.X = (rect.Left + TextPadding.Width) + this.ImageLeftSize.Width + this.TextPadding.Width;
                    }
                }
                // Both images share one top edge, one padding below the measured text height.
                imgPointLeft.Y = rect.Top + toolTipSize.Height + this.TextPadding.Height;
                imgPointRight.Y = imgPointLeft.Y;

                // The connector runs from the anchor to the middle of the box's left edge and is
                // drawn before the fill.
                g.DrawLine(Stroke, Marker.ToolTipPosition.X, Marker.ToolTipPosition.Y, rect.X, rect.Y + rect.Height / 2);
                g.FillRectangle(Fill, rect);
                g.DrawRectangle(Stroke, rect);

                if (!string.IsNullOrEmpty(Marker.ToolTipText))
                {
                    g.DrawString(Marker.ToolTipText, Font, Brushes.Navy, rectText, Format);
                }

                // The interpolation mode is saved and restored so scaled images look smooth
                // without changing the Graphics state for later drawing.
                InterpolationMode imode = g.InterpolationMode;
                g.InterpolationMode = InterpolationMode.HighQualityBicubic;
                if (bLeft)
                {
                    g.DrawImage(ImageLeft, imgPointLeft.X, imgPointLeft.Y, this.ImageLeftSize.Width, this.ImageLeftSize.Height);
                }
                if (bRight)
                {
                    g.DrawImage(ImageRight, imgPointRight.X, imgPointRight.Y, this.ImageRightSize.Width, this.ImageRightSize.Height);
                }
                g.InterpolationMode = imode;
            }
            else
            {
                base.OnRender(g);
            }
        }

        /// <summary>
        /// Dispose the tooltip image.
        /// </summary>
        public override void Dispose()
        {
            // The tooltip disposes the images it was given; clearing them through the properties
            // also resets both sizes to Size.Empty.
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
}
