using Microsoft.Win32;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Text;
using System.Linq;

namespace SydeLio {
    public static partial class SydeLio {
        /// <summary>
        /// Draws an text with a repositioning of the text. The text is written from the top to the bottom.
        /// </summary>
        /// <param name="g">The graphics object into which the text is to be drawn.</param>
        /// <param name="x">The horizontal coordinate of the text position with reference to the width of the regelplan in meters.</param>
        /// <param name="y">The vertical coordinate of the text position with reference to the height of the regelplan in meters.</param>
        /// <param name="fontHeight">The text size in millimeters.</param>
        /// <param name="txt">The text to write</param>
        /// <param name="dpi">The DPI of the regelplan</param>
        /// <param name="bold">If set, the text we be rendered bold</param>
        /// <param name="drawRect">If set, a white box with black edges will be drawn behind the text</param>
        private static void DrawStringRot90(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect) {
            // Plan metres become pixels by scaling with the current plan size against the
            // reference size. For example, x = 10 on a 100 m reference plan drawn 2000 px wide
            // gives 200 px.
            System.Drawing.PointF p = new PointF(x / PlanReferenceWidth * fCurrentPlanWidth, y / PlanReferenceHeight * fCurrentPlanHeight);
            // The font height is scaled by the height ratio only, so the text keeps its size
            // relative to the plan's height even if the width ratio differs.
            float h = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            // Pixel font height
            Font font = new Font("Arial", h * 72f / dpi, bold ? FontStyle.Bold : FontStyle.Regular);

            // We need this to calculate the size of the resulting string
            SizeF textSize = g.MeasureString(txt, font);

            // Rotate the coordinate space while staying on the desired pixel coordinates
            g.TranslateTransform(p.X + textSize.Width / 2f, p.Y + textSize.Height / 2f);
            // RotateTransform appends to the translation, so the text frame turns 90° about the
            // translated origin. With y pointing down, this turns clockwise, and the text's x axis
            // runs down the page.
            g.RotateTransform(90);

            // Calculate the (repositioned) text coordinates
            float xPuffer = -(textSize.Height / 2f);
            // These offsets are in the rotated frame and place the text box relative to the origin
            // set above. For a 100 × 20 px text they give (-10, 30).
            float yPuffer = textSize.Width / 2f - textSize.Height;

            // Draw a rectangle if requested with the calculated text size
            if (drawRect) {
                // Draw a white rectangle with black edges
                g.FillRectangle(Brushes.White, xPuffer, yPuffer, textSize.Width, textSize.Height);
                // The box is drawn before the string so that the fill does not paint over the
                // text.
                g.DrawRectangle(Pens.Black, xPuffer, yPuffer, textSize.Width, textSize.Height);
            }

            // Draw the repositioned string
            g.DrawString(txt, font, Brushes.Black, xPuffer, yPuffer);

            // Reset the coordinate space back to real world pixel coordinates
            g.ResetTransform();
            // ResetTransform sets the identity matrix rather than restoring the earlier one, so
            // any transform the caller had on g is gone after this call.
            font.Dispose();
        }

        /// <summary>
        /// Draws an text with a repositioning of the text. The text is written from the top to the bottom. The text is also horizontally centered in regard to the defined size of the accompanying rectangle
        /// </summary>
        /// <param name="g">The graphics object into which the text is to be drawn.</param>
        /// <param name="x">The horizontal coordinate of the text position with reference to the width of the regelplan in meters (center).</param>
        /// <param name="y">The vertical coordinate of the text position with reference to the height of the regelplan in meters (center).</param>
        /// <param name="fontHeight">The text size in millimeters.</param>
        /// <param name="txt">The text to write</param>
        /// <param name="dpi">The DPI of the regelplan</param>
        /// <param name="bold">If set, the text we be rendered bold</param>
        /// <param name="drawRect">If set, a box will be drawn behind the text</param>
        /// <param name="fillBrush">Fill color of the box behind the text. Can be NULL to make it white.</param>
        private static void DrawStringRot90Centered(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect, Brush fillBrush = null) {
            // This uses the same metre-to-pixel mapping as DrawStringRot90, so both methods place
            // a label at the same point for the same x and y.
            System.Drawing.PointF p = new PointF(x / PlanReferenceWidth * fCurrentPlanWidth, y / PlanReferenceHeight * fCurrentPlanHeight);
            // The height is scaled by the height ratio only. The font point size below is h * 72 /
            // dpi; for example, 50 px at 300 dpi gives 12 pt.
            float h = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            // We will use this to position our text centered
            StringFormat sf = new StringFormat();
            // Alignment centres the text horizontally inside the layout rectangle passed to
            // DrawString.
            sf.Alignment = StringAlignment.Center;
            // LineAlignment centres the text vertically inside the same rectangle, so the text
            // sits in the middle of the box in both directions.
            sf.LineAlignment = StringAlignment.Center;

            // Pixel font height
            Font font = new Font("Arial", h * 72f / dpi, bold ? FontStyle.Bold : FontStyle.Regular);

            // We need this to calculate the size of the resulting string
            SizeF textSize = g.MeasureString(txt, font, p, sf);

            // Rotate the coordinate space while staying on the desired pixel coordinates
            g.TranslateTransform(p.X + textSize.Width / 2f, p.Y + textSize.Height / 2f);
            // The turn is about the translated origin, so the box and the text rotate together.
            // Their offsets below are given in the rotated frame.
            g.RotateTransform(90);

            // Calculate the (repositioned) text coordinates
            float xPuffer = -(textSize.Height / 2f);
            // The box here uses the size measured with sf. Because DrawString uses this same
            // rectangle and sf, the text is centred inside the box it measured.
            float yPuffer = textSize.Width / 2f - textSize.Height;

            // Draw a rectangle if requested
            if (drawRect) {
                // Check if we should draw a background
                if (fillBrush == null) {
                    // Draw a white rectangle with black edges
                    g.FillRectangle(Brushes.White, xPuffer, yPuffer, textSize.Width, textSize.Height);
                } else {
                    // Draw a background in the given color
                    g.FillRectangle(fillBrush, xPuffer, yPuffer, textSize.Width, textSize.Height);
                }

                // Draw the rectangle edges
                g.DrawRectangle(Pens.Black, xPuffer, yPuffer, textSize.Width, textSize.Height);
            }

            // Draw the repositioned string, with it being horizontally centered
            g.DrawString(txt, font, Brushes.Black, new RectangleF(xPuffer, yPuffer, textSize.Width, textSize.Height), sf);

            // Reset the coordinate space back to real world pixel coordinates
            g.ResetTransform();
            // The font and StringFormat are created on every call and are released here, after the
            // last draw that uses them.
            font.Dispose();
            // The StringFormat is disposed only after DrawString, because the drawing still uses
            // it.
            sf.Dispose();
        }

        /// <summary>
        /// Draws an text with a repositioning of the text. The text is written from the top to the bottom.
        /// </summary>
        /// <param name="g">The graphics object into which the text is to be drawn.</param>
        /// <param name="x">The horizontal coordinate of the text position with reference to the width of the regelplan in meters.</param>
        /// <param name="y">The vertical coordinate of the text position with reference to the height of the regelplan in meters.</param>
        /// <param name="fontHeight">The text size in millimeters.</param>
        /// <param name="txt">The text to write</param>
        /// <param name="dpi">The DPI of the regelplan</param>
        /// <param name="bold">If set, the text we be rendered bold</param>
        /// <param name="drawRect">If set, a box will be drawn behind the text</param>
        private static void DrawStringRot90BottomLeft(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect) {
            // This uses the same metre-to-pixel mapping as the other rotated-text methods.
            System.Drawing.PointF p = new PointF(x / PlanReferenceWidth * fCurrentPlanWidth, y / PlanReferenceHeight * fCurrentPlanHeight);
            // The height is scaled by the height ratio only. It is then converted to points as h *
            // 72 / dpi.
            float h = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            // Pixel font height
            Font font = new Font("Arial", h * 72f / dpi, bold ? FontStyle.Bold : FontStyle.Regular);

            // We need this to calculate the size of the resulting string
            SizeF textSize = g.MeasureString(txt, font);

            // Rotate the coordinate space while staying on the desired pixel coordinates
            g.TranslateTransform(p.X + textSize.Width / 2f, p.Y + textSize.Height / 2f);
            // The rotation is the same as in DrawStringRot90. Only the x offset of the string
            // differs below.
            g.RotateTransform(90);

            // Calculate the (repositioned) text coordinates
            float xPuffer = -(textSize.Height / 2f);
            // The offsets match DrawStringRot90; the optional box is shifted below to sit behind
            // the string.
            float yPuffer = textSize.Width / 2f - textSize.Height;

            // Check if we should draw a rectangle
            if (drawRect) {
                // Draw a white rectangle with black edges
                g.FillRectangle(Brushes.White, xPuffer - textSize.Width, yPuffer, textSize.Width, textSize.Height);
                // The box starts one text width before xPuffer along the rotated x axis, where
                // the string below starts as well.
                g.DrawRectangle(Pens.Black, xPuffer - textSize.Width, yPuffer, textSize.Width, textSize.Height);
            }

            // Draw the repositioned string
            g.DrawString(txt, font, Brushes.Black, xPuffer - textSize.Width, yPuffer);

            // Reset the coordinate space back to real world pixel coordinates
            g.ResetTransform();
            // The font is disposed after the transform reset, once nothing else draws with it.
            font.Dispose();
        }
    }
}
