/*
 * Draws plan shapes, SVG symbols and text onto a GDI+ Graphics in one fixed reference frame, and
 * builds two legends from these helpers. Each helper maps x values by x / PlanReferenceWidth *
 * fCurrentPlanWidth and y values by y / PlanReferenceHeight * fCurrentPlanHeight, so those shared
 * fields must hold the current plan size before any call. Circle diameters and pen widths scale by
 * the width ratio alone; font and SVG heights scale by the height ratio. Drawing goes through
 * whatever transform the Graphics already holds. DrawVZLegend and every rotated text helper finish
 * with ResetTransform, while DrawSVGFixedHeight saves and restores the state.
 */
using System.Collections.Generic;
using System.Drawing;
using Svg;
using System.Xml.Schema;
using System.Drawing.Drawing2D;

namespace SydeLio 
{
    public static partial class SydeLio 
    {
        /// <summary>
        /// Draws a one- or two-row key. Each row is a 0.25 by 0.25 swatch filled with a shared
        /// brush and no outline, with its label 0.3 units to the right at the same top edge and
        /// with a text height equal to the swatch height. Only when drawSicherheitsbereich is true
        /// is a second row added, 0.4 units higher at y 18.1.
        /// </summary>
        private static void DrawLegend(Graphics g, bool drawSicherheitsbereich)
        {
            DrawRectangle(g, 13.2f, 18.5f, 0.25f, 0.25f, null, brushArbeitsbereich);
            DrawString(g, 13.5f, 18.5f, 0.25f, "Arbeitsbereich", g.DpiY, false);

            if (drawSicherheitsbereich)
            {
                DrawRectangle(g, 13.2f, 18.1f, 0.25f, 0.25f, null, brushSicherheitsbereich);
                DrawString(g, 13.5f, 18.1f, 0.25f, "Sicherheitsbereich", g.DpiY, false);
            }
        }

        /// <summary>
        /// Draws a framed legend box near the lower right of the plan. It holds a grey pole with
        /// two signs from dictVerkehrszeichen over a plate, a height dimension, a road-edge
        /// dimension and explanatory texts. The freiland flag switches the lateral-distance text
        /// and the sign-size text. Positions passed to the helpers are reference units relative to
        /// the shifted origin, but the shifts themselves are device units taken from the current
        /// plan size.
        /// </summary>
        private static void DrawVZLegend(Graphics g, bool freiland)
        {

            // The box origin is placed at 82.5 % of the plan width and about 76 % of its height.
            // For example, a 4000 by 2880 pixel plan puts it at (3300, 2190). Append applies this
            // shift after any transform already set on the Graphics.
            float fModelWidth = 0.825f * fCurrentPlanWidth;
            float fModelHeight = 0.7604166f * fCurrentPlanHeight;
            g.TranslateTransform(fModelWidth, fModelHeight, System.Drawing.Drawing2D.MatrixOrder.Append);
            
            
            // paint the white box that contains the VZ, pole and the whole legend...
            SydeLio.DrawRectangle(g, 0.0f, 0.0f, 2.5f, 3.45f, System.Drawing.Pens.Black, null);
            // A black band 0.08 units high runs across the box at y 3.2. The white, outlined gap
            // from x 0.8 to 1.0 must be drawn after it so that it covers the band.
            SydeLio.DrawRectangle(g, 0.0f, 3.2f, 2.5f, 0.08f, null, System.Drawing.Brushes.Black);
            SydeLio.DrawRectangle(g, 0.8f, 3.2f, 0.2f, 0.08f, System.Drawing.Pens.Black, System.Drawing.Brushes.White);

            // A second appended shift of 1.25 % of the plan width, 50 pixels on a 4000 pixel plan,
            // moves everything drawn from here on to the right. The frame and band above were
            // drawn with the first shift only.
            fModelWidth = 0.0125f * fCurrentPlanWidth;
            g.TranslateTransform(fModelWidth, 0.0f, System.Drawing.Drawing2D.MatrixOrder.Append);
            // The pole is a 0.05 wide grey bar running from y 0.5 down to 3.2, where the band
            // starts.
            SydeLio.DrawRectangle(g, 1.367f, 0.5f, 0.05f, 2.7f, System.Drawing.Pens.Black, System.Drawing.Brushes.LightGray);

            // Both signs are sized by height only, 0.70 and 0.775 units, so each width follows its
            // SVG's aspect ratio. Both left edges sit at x 1.0, and the second starts just below
            // the first: 0.01 + 0.70 = 0.71, and the next top is 0.72.
            SydeLio.DrawSVGFixedHeight(g, dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle], 1.00f, 0.01f, 0.70f, 0.0f);
            SydeLio.DrawSVGFixedHeight(g, dictVerkehrszeichen[Verkehrszeichen.VK_Geschwindigkeit70], 1.00f, 0.72f, 0.775f, 0.0f);

            //this draws the additional sign below the VZ in the legend
            SydeLio.DrawRectangle(g, 1.00f, 1.5f, 0.775f, 0.2f, System.Drawing.Pens.Black, System.Drawing.Brushes.White);
            //Draw pfeils
            SydeLio.DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil], 1.05f, 1.51f, 0.175f, 0.0f);
            // This second copy of the arrow sits at x 1.625; the first sits at 1.05. Both are
            // 0.175 high, and together they flank the distance text on the 0.775 wide plate.
            SydeLio.DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil], 1.625f, 1.51f, 0.175f, 0.0f);
            // DrawStringCentered treats (1.20, 1.515) as the top-left of the measured text box,
            // not as its centre. So the text starts there, and only its lines are centred inside
            // that box.
            SydeLio.DrawStringCentered(g, 1.20f, 1.515f, 0.15f, "3 km", g.DpiY, true, false);
            // The vertical dimension line runs from the plate bottom at 1.7 to the band at 3.2,
            // and both arrowheads below end on it.
            SydeLio.DrawStraightLine(g, 1.55f, 1.7f, 1.55f, 3.2f, System.Drawing.Pens.Black);
            //Arrows top and bottom
            float arrowSize = 0.10f;
            // Each arrowhead is two strokes from the tip, 0.05 to either side and 0.10 along the
            // line. At y 1.7 the strokes run down to 1.8, so the head points up. At y 3.2 they run
            // up to 3.1, so the head points down.
            SydeLio.DrawStraightLine(g, 1.55f, 1.7f, 1.55f - arrowSize / 2, 1.7f + arrowSize, System.Drawing.Pens.Black);
            SydeLio.DrawStraightLine(g, 1.55f, 1.7f, 1.55f + arrowSize / 2, 1.7f + arrowSize, System.Drawing.Pens.Black);
            SydeLio.DrawStraightLine(g, 1.55f, 3.2f, 1.55f - arrowSize / 2, 3.2f - arrowSize, System.Drawing.Pens.Black);
            SydeLio.DrawStraightLine(g, 1.55f, 3.2f, 1.55f + arrowSize / 2, 3.2f - arrowSize, System.Drawing.Pens.Black);
            //Description text
            SydeLio.DrawStringCentered(g, 1.55f, 1.90f, 0.13f, "Höhe über\nFahrbahn:\n0,6 - 2,5 m\nbei G/R-An-\nlagen\nmind. 2,2 m", g.DpiY, false, false);

            //Draw the fahrbahnrand legend component
            SydeLio.DrawStraightLine(g, 1.00f, 0.2f, 1.0f, 3.25f, System.Drawing.Pens.Black);
            // The road-edge mark is a second vertical at x 0.8 from y 2.0, beside the line at x
            // 1.0, with a horizontal line from 0.6 to 1.2 crossing both at y 2.0.
            SydeLio.DrawStraightLine(g, 0.80f, 2.00f, 0.8f, 3.25f, System.Drawing.Pens.Black);
            SydeLio.DrawStraightLine(g, 0.60f, 2.00f, 1.2f, 2.00f, System.Drawing.Pens.Black);
            // These arrowheads point inward at the 0.2 gap. At x 0.8 the strokes trail left to
            // 0.7, so the tip points right. At x 1.0 they trail right to 1.1, so the tip points
            // left.
            SydeLio.DrawStraightLine(g, 0.80f, 2.00f, 0.8f - arrowSize, 2 - arrowSize / 2, System.Drawing.Pens.Black);
            SydeLio.DrawStraightLine(g, 0.80f, 2.00f, 0.8f - arrowSize, 2 + arrowSize / 2, System.Drawing.Pens.Black);
            SydeLio.DrawStraightLine(g, 1.00f, 2.00f, 1.00f + arrowSize, 2 - arrowSize / 2, System.Drawing.Pens.Black);
            SydeLio.DrawStraightLine(g, 1.00f, 2.00f, 1.00f + arrowSize, 2 + arrowSize / 2, System.Drawing.Pens.Black);
            // The label starts at x -0.1, left of the shifted origin, and at y 3.28, just below
            // the band.
            SydeLio.DrawString(g, -0.1f, 3.28f, 0.15f, "Fahrbahnrand", g.DpiY, true);

            // This is the default lateral-distance text; it is replaced only when freiland is
            // true.
            string sSeitenabstand = "0,3 - 2 m";
            if (freiland)
            {
                sSeitenabstand = "1 - 2,5 m";
            }
          
            // The chosen distance goes into the fourth line through the {0} placeholder. As in
            // every DrawStringCentered call here, x -0.18 is the top-left of the block, not its
            // centre.
            SydeLio.DrawStringCentered(g, -0.18f, 1.475f, 0.13f, string.Format("Seitenabstand\nvom Fahrbahn-\nrand:\n{0}", sSeitenabstand), g.DpiY, false, false);
            SydeLio.DrawStringCentered(g, -0.10f, 2.2f, 0.13f, "Aufstellung\r\nauf Fahrbahn:\r\nLeitelement\r\nmind. 30cm\r\nneben VZ\r\nanbringen!", g.DpiY, false, false);
            SydeLio.DrawStringCentered(g, -0.18f, 0.10f, 0.13f, "Schildergrößen:", g.DpiY, true, false);
            // Both sign-size texts share one position and differ only in their values. They start
            // at y 0.25, under the bold heading drawn at 0.10.
            if (freiland)
            {
                DrawStringCentered(g, -0.18f, 0.25f, 0.13f, "Gefahrenzeichen:\nSL 100 cm\nGebots- u.\nVerbotszeichen:\nØ 96 cm\nin beruhigten\nStraßenzügen:\nØ 67 cm", g.DpiY, false, false);
            }
            else
            {
                DrawStringCentered(g, -0.18f, 0.25f, 0.13f, "Gefahrenzeichen:\nSL 70 cm\nGebots- u.\nVerbotszeichen:\nØ 67 cm\nin beruhigten\nStraßenzügen:\nØ 48 cm", g.DpiY, false, false);
            }
                
            // This clears both appended shifts, and with them any transform the Graphics held
            // before the call, so later drawing starts from identity.
            g.ResetTransform();
        }

        /// <summary>
        /// Maps the top-left corner and size from the reference frame to the current plan: x and
        /// width by the width ratio, y and height by the height ratio. For example, with a
        /// reference width of 20 and a current width of 4000, x 13.2 becomes 2640. A null pen or
        /// brush skips the outline or the fill; the fill is painted first so the outline stays on
        /// top.
        /// </summary>
        static void DrawRectangle(Graphics g, float x, float y, float width, float height, System.Drawing.Pen outerPen, Brush fillbrush)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;

            float actualWidth = width / PlanReferenceWidth * fCurrentPlanWidth;
            float actualHeight = height / PlanReferenceHeight * fCurrentPlanHeight;

            if (fillbrush != null)
            {
                g.FillRectangle(fillbrush, actualX, actualY, actualWidth, actualHeight);
            }
            if (outerPen != null)
            {
                g.DrawRectangle(outerPen, actualX, actualY, actualWidth, actualHeight);
            }
        }

        /// <summary>
        /// Here (x, y) is the centre, so the box handed to GDI+ starts half a diameter up and left
        /// of it. The diameter scales by the width ratio only, which keeps the shape round when the
        /// width and height ratios differ. A null pen or brush skips that part, and the fill goes
        /// first.
        /// </summary>
        static void DrawCircle(Graphics g, float x, float y, float diameter, System.Drawing.Pen outerPen, Brush fillbrush)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualDiameter = diameter / PlanReferenceWidth * fCurrentPlanWidth;

            if (fillbrush != null)
            {
                g.FillEllipse(fillbrush, actualX - actualDiameter / 2, actualY - actualDiameter / 2, actualDiameter, actualDiameter);
            }
            if (outerPen != null)
            {
                g.DrawEllipse(outerPen, actualX - actualDiameter / 2, actualY - actualDiameter / 2, actualDiameter, actualDiameter);
            }
        }

        /// <summary>
        /// Uses the same centre and diameter mapping as DrawCircle. startAngle and sweepAngle are
        /// in degrees, measured clockwise from the positive x axis as GDI+ does. The fill is a pie
        /// slice closed to the centre, while the outline is only the arc. lineWidth is in reference
        /// units and scales by the width ratio.
        /// </summary>
        static void DrawCircleArc(Graphics g, float x, float y, float diameter, float startAngle, float sweepAngle, System.Drawing.Pen linePen, float lineWidth, Brush fillbrush = null)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualDiameter = diameter / PlanReferenceWidth * fCurrentPlanWidth;

            if (fillbrush != null)
            {
                g.FillPie(fillbrush, actualX - actualDiameter / 2, actualY - actualDiameter / 2, actualDiameter, actualDiameter, startAngle, sweepAngle);
            }
            if (linePen != null)
            {
                // The pen's width is changed for this arc and put back afterwards, so the caller's
                // pen keeps its width. The pen must be writable, so the stock pens of
                // System.Drawing.Pens cannot be passed, because their properties throw when set.
                float oldWidth = linePen.Width;
                float actualLineWidth = lineWidth / PlanReferenceWidth * fCurrentPlanWidth;
                linePen.Width = actualLineWidth;
                g.DrawArc(linePen, actualX - actualDiameter / 2, actualY - actualDiameter / 2, actualDiameter, actualDiameter, startAngle, sweepAngle);
                linePen.Width = oldWidth;
            }
        }

        /// <summary>
        /// In this overload, lineWidth is in reference units and scales by the width ratio. For
        /// example, 0.05 at reference width 20 and plan width 4000 gives a 10 pixel pen. The old
        /// width is restored after the plain overload has drawn.
        /// </summary>
        static void DrawStraightLine(Graphics g, float xStart, float yStart, float xEnd, float yEnd, System.Drawing.Pen linePen, float lineWidth)
        {
            float oldWidth = linePen.Width;
            float actualWidth = lineWidth / PlanReferenceWidth * fCurrentPlanWidth;
            linePen.Width = actualWidth;
            DrawStraightLine(g, xStart, yStart, xEnd, yEnd, linePen);
            linePen.Width = oldWidth;
        }

        /// <summary>
        /// Sets a scaled pen width before drawing the polyline, and a lineWidth of exactly -1
        /// selects a one-pixel pen instead. The width is not restored, so the pen keeps it after
        /// the call.
        /// </summary>
        static void DrawLine(Graphics g, List<PointF> points, System.Drawing.Pen linePen, float lineWidth)
        {
            float actualLineWidth = lineWidth / PlanReferenceWidth * fCurrentPlanWidth;
            if (lineWidth == -1)
            {
                actualLineWidth = 1.0f;
            }
            linePen.Width = actualLineWidth;

            DrawLine(g, points, linePen);
        }

        /// <summary>
        /// Maps each point into the current plan and draws all of them as one open figure through a
        /// GraphicsPath. Consecutive segments therefore meet with the pen's line join instead of
        /// being separate lines. The last point is not connected back to the first.
        /// </summary>
        static void DrawLine(Graphics g, List<PointF> points, System.Drawing.Pen linePen)
        {
            GraphicsPath gp = new System.Drawing.Drawing2D.GraphicsPath();

            PointF[] pointsArray = new PointF[points.Count];
            for (int i = 0; i < points.Count; i++)
            {
                float actualX = points[i].X / PlanReferenceWidth * fCurrentPlanWidth;
                float actualY = points[i].Y / PlanReferenceHeight * fCurrentPlanHeight;
                pointsArray[i] = new PointF(actualX, actualY);
            }

            gp.AddLines(pointsArray);
            g.DrawPath(linePen, gp);

            gp.Dispose();
        }

        static void DrawStraightLine(Graphics g, float xStart, float yStart, float xEnd, float yEnd, System.Drawing.Pen linePen)
        {
            float actualXStart = xStart / PlanReferenceWidth * fCurrentPlanWidth;
            float actualYStart = yStart / PlanReferenceHeight * fCurrentPlanHeight;
            float actualXEnd = xEnd / PlanReferenceWidth * fCurrentPlanWidth;
            float actualYEnd = yEnd / PlanReferenceHeight * fCurrentPlanHeight;
            g.DrawLine(linePen, actualXStart, actualYStart, actualXEnd, actualYEnd);
        }

        /// <summary>
        /// Maps the points and closes the figure, so the last point joins the first and callers
        /// need not repeat the start point. A null pen or brush skips the outline or the fill;
        /// filling first keeps the outline on top. The pen is used at its own width.
        /// </summary>
        static void DrawPolygon(Graphics g, List<PointF> points, System.Drawing.Pen outerPen, Brush fillbrush)
        {

            GraphicsPath path = new GraphicsPath();

            PointF[] pointsArray = new PointF[points.Count];
            for (int i = 0; i < points.Count; i++)
            {
                float actualX = points[i].X / PlanReferenceWidth * fCurrentPlanWidth;
                float actualY = points[i].Y / PlanReferenceHeight * fCurrentPlanHeight;
                pointsArray[i] = new PointF(actualX, actualY);
            }

            path.AddLines(pointsArray);
            path.CloseFigure();

            if (fillbrush != null)
            {
                g.FillPath(fillbrush, path);
            }
            if (outerPen != null)
            {
                g.DrawPath(outerPen, path);
            }

            path.Dispose();
        }

        /// <summary>
        /// Works like the other DrawPolygon, except that outlineWidth, in reference units scaled by
        /// the width ratio, sets the pen width for this outline only; the old width is put back
        /// afterwards.
        /// </summary>
        static void DrawPolygon(Graphics g, List<PointF> points, System.Drawing.Pen outerPen, Brush fillbrush, float outlineWidth)
        {
            GraphicsPath path = new GraphicsPath();

            PointF[] pointsArray = new PointF[points.Count];
            for (int i = 0; i < points.Count; i++)
            {
                float actualX = points[i].X / PlanReferenceWidth * fCurrentPlanWidth;
                float actualY = points[i].Y / PlanReferenceHeight * fCurrentPlanHeight;
                pointsArray[i] = new PointF(actualX, actualY);
            }

            path.AddLines(pointsArray);
            path.CloseFigure();
            if (fillbrush != null)
            {
                g.FillPath(fillbrush, path);
            }
            if (outerPen != null)
            {
                float oldWidth = outerPen.Width;

                float actualWidth = outlineWidth / PlanReferenceWidth * fCurrentPlanWidth;
                outerPen.Width = actualWidth;
                g.DrawPath(outerPen, path);
                outerPen.Width = oldWidth;
            }

            path.Dispose();
        }

        /// <summary>
        /// Draws a polygon gray color adjusted by Siegelabschnitte (holes where siegelabschnitt ends)
        /// </summary>
        /// <param name="g">The Graphics object</param>
        /// <param name="points">A list of points of points, i.e. a list of polygons</param>
        /// <param name="outerPen">The outer Pen</param>
        /// <param name="fillbrush">The fill Brush</param>
        static void DrawPolygonWithHoles(Graphics g, List<List<PointF>> points, System.Drawing.Pen outerPen, Brush fillbrush)
        {

            // All rings go into one path because a GraphicsPath fills with FillMode.Alternate by
            // default. A point inside an odd number of figures is painted, and a point inside an
            // even number is not. So an outer square with a smaller square inside it is filled as
            // a frame, and the inner square stays empty.
            GraphicsPath path = new GraphicsPath();

            // create a GraphicsPath with all polygons created one after one in the list...    
            foreach (List<PointF> p in points)
            {
                PointF[] pointsArray = new PointF[p.Count];
                for (int i = 0; i < p.Count; i++)
                {
                    float actualX = p[i].X / PlanReferenceWidth * fCurrentPlanWidth;
                    float actualY = p[i].Y / PlanReferenceHeight * fCurrentPlanHeight;
                    pointsArray[i] = new PointF(actualX, actualY);
                }

                // CloseFigure after each ring makes the next sublist a separate figure instead of
                // a continuation joined to the previous ring.
                path.AddLines(pointsArray);
                path.CloseFigure();
            }

            if (fillbrush != null)
            {
                g.FillPath(fillbrush, path);
            }
            if (outerPen != null)
            {
                g.DrawPath(outerPen, path);
            }

            path.Dispose();
        }

        /// <summary>
        /// Draws a closed cardinal spline through every mapped point with a fixed tension of 0.5,
        /// joining back to the first point; a tension of 0 would give straight segments. The fill
        /// is painted first and then the outline, and each is skipped when null.
        /// </summary>
        static void DrawCurve(Graphics g, List<PointF> points, System.Drawing.Pen outerPen, Brush fillbrush)
        {
            GraphicsPath gp = new GraphicsPath();

            PointF[] pointsArray = new PointF[points.Count];
            for (int i = 0; i < points.Count; i++)
            {
                float actualX = points[i].X / PlanReferenceWidth * fCurrentPlanWidth;
                float actualY = points[i].Y / PlanReferenceHeight * fCurrentPlanHeight;
                pointsArray[i] = new PointF(actualX, actualY);
            }

            gp.AddClosedCurve(pointsArray, 0.5f);

            if (fillbrush != null)
            {
                g.FillPath(fillbrush, gp);
            }
            if (outerPen != null)
            {
                g.DrawPath(outerPen, gp);
            }
            gp.Dispose();
        }

        /// <summary>
        /// Draws an open curve through the mapped points with the caller's tension; its ends are
        /// not joined and nothing is filled.
        /// </summary>
        static void DrawCurve(Graphics g, List<PointF> points, System.Drawing.Pen outerPen, float outlineWidth, float tension)
        {
            GraphicsPath gp = new System.Drawing.Drawing2D.GraphicsPath();

            PointF[] pointsArray = new PointF[points.Count];
            for (int i = 0; i < points.Count; i++)
            {
                float actualX = points[i].X / PlanReferenceWidth * fCurrentPlanWidth;
                float actualY = points[i].Y / PlanReferenceHeight * fCurrentPlanHeight;
                pointsArray[i] = new PointF(actualX, actualY);
            }

            //Curve Tension... PERCENTAGE OF TENSION
            gp.AddCurve(pointsArray, tension);

            if (outerPen != null)
            {
                // The outline width is scaled from reference units by the width ratio for the
                // draw, and the pen's former width is then restored.
                float oldWidth = outerPen.Width;

                float actualWidth = outlineWidth / PlanReferenceWidth * fCurrentPlanWidth;
                outerPen.Width = actualWidth;
                g.DrawPath(outerPen, gp);
                outerPen.Width = oldWidth;
                g.DrawPath(outerPen, gp);
            }
            gp.Dispose();
            gp = null;
        }

        /// <summary>
        /// Draws the given SVG doc at the given position, scaled to a fixed height while keeping its aspect ratio.
        /// </summary>
        /// <param name="g">The render graphics</param>
        /// <param name="svg">The SVG document</param>
        /// <param name="x">Left position on page (top-left coordinates)</param>
        /// <param name="y">Top position on page (top-left coordinates)</param>
        /// <param name="height">Height of the drawn sign</param>
        /// <param name="rotationAngle">The rotation of the image</param>
        static void DrawSVGFixedHeight(Graphics g, SvgDocument svg, float x, float y, float height, float rotationAngle = 0)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualHeight = height / PlanReferenceHeight * fCurrentPlanHeight;

            // The aspect ratio is the width over the height of the SVG's declared size, and the
            // drawn width follows from the mapped height. For example, a 100 by 150 document at a
            // mapped height of 300 pixels is drawn 200 pixels wide.
            float svgAspect = (float)svg.Width / (float)svg.Height;
            float actualWidth = actualHeight * svgAspect;

            // The document is placed through the Graphics transform, turned about the centre of
            // its box and scaled from its own size; the shared document itself is not changed.
            SizeF svgSize = svg.GetDimensions();
            // Save and Restore bracket the transform changes. The caller's transform, such as the
            // legend shifts in DrawVZLegend, still applies to the symbol and is left as it was
            // after the call.
            GraphicsState state = g.Save();
            // These transforms prepend, so for a point of the SVG read them bottom-up. The point
            // is scaled to the box size, moved so the box centre is at the origin, rotated by
            // rotationAngle degrees clockwise, and finally moved to the box centre on the page.
            g.TranslateTransform(actualX + actualWidth / 2, actualY + actualHeight / 2);
            g.RotateTransform(rotationAngle);
            g.TranslateTransform(-actualWidth / 2, -actualHeight / 2);
            g.ScaleTransform(actualWidth / svgSize.Width, actualHeight / svgSize.Height);

            svg.Draw(g);
            g.Restore(state);
        }

        /// <summary>
        /// Here (x, y) is the top-left of the text. fontHeight is mapped by the height ratio to
        /// pixels and then multiplied by 72 / dpi, because this Font constructor takes points. For
        /// example, 25 pixels at 300 dpi gives a 6 point font, which covers 25 pixels again on that
        /// device.
        /// </summary>
        static void DrawString(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold = false)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;

            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;
            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, actualX, actualY);

            usedFont.Dispose();
        }

        /// <summary>
        /// Measures the text with a centred format and uses the measured size as a layout rectangle
        /// whose top-left is (x, y). So the block is not centred on that point; the centring only
        /// lines up shorter lines of a multi-line text with the longest one. With drawRect, that
        /// rectangle is first filled white and outlined black.
        /// </summary>
        static void DrawStringCentered(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect = false)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            // MeasureString with this format reports the size of the whole block, all lines
            // included. The frame and the layout rectangle both reuse that size, so they match.
            SizeF txtSize = g.MeasureString(txt, usedFont, new PointF(actualX, actualY), sf);

            if (drawRect)
            {
                g.FillRectangle(System.Drawing.Brushes.White, actualX, actualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, actualX, actualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, new RectangleF(actualX, actualY, txtSize.Width, txtSize.Height), sf);

            usedFont.Dispose();
            sf.Dispose();
        }

        /// <summary>
        /// Uses the same layout as the overload above, but the frame is filled with a SolidBrush
        /// made from fillCol. The brush is created on every call, even when drawRect is false, and
        /// disposed at the end.
        /// </summary>
        static void DrawStringCentered(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect, System.Drawing.Color fillCol)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;
            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);

            SolidBrush fillBrush = new SolidBrush(fillCol);
            SizeF txtSize = g.MeasureString(txt, usedFont, new PointF(actualX, actualY), sf);

            if (drawRect)
            {
                g.FillRectangle(fillBrush, actualX, actualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, actualX, actualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, new RectangleF(actualX, actualY, txtSize.Width, txtSize.Height), sf);

            fillBrush.Dispose();
            usedFont.Dispose();
            sf.Dispose();
        }


        /// <summary>
        /// Performs the same steps as the first DrawStringCentered overload: a measured rectangle
        /// with its top-left at (x, y), centred lines, and an optional white frame with a black
        /// edge when drawRect is true.
        /// </summary>
        static void DrawStringWithBackground(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont, new PointF(actualX, actualY), sf);

            if (drawRect)
            {
                g.FillRectangle(System.Drawing.Brushes.White, actualX, actualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, actualX, actualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, new RectangleF(actualX, actualY, txtSize.Width, txtSize.Height), sf);

            usedFont.Dispose();
            sf.Dispose();
        }

        /// <summary>
        /// Here (x, y) is the top-right corner: the measured width is subtracted from x so the text
        /// ends there. For example, with x mapped to 1000, a 240 pixel wide text starts at 760.
        /// </summary>
        static void DrawStringTopRightPos(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont);

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, actualX - txtSize.Width, actualY);
            usedFont.Dispose();
        }

        /// <summary>
        /// Right-aligns at a point. With Alignment Far the text ends at x, and with LineAlignment
        /// Center the block is centred vertically on y. So y is the middle of the text, not its top
        /// as in DrawStringTopRightPos.
        /// </summary>
        static void DrawStringTopRightPosRightAligned(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Far;
            sf.LineAlignment = StringAlignment.Center;

            SizeF txtSize = g.MeasureString(txt, usedFont);

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, actualX, actualY, sf);


            usedFont.Dispose();
            sf.Dispose();
        }

        /// <summary>
        /// Draws text turned 270 degrees clockwise, reading bottom to top. It fills a box whose
        /// top-left is (x, y), h pixels wide and w pixels high, where w and h are the measured
        /// unrotated width and height. Example with w 100 and h 20 at mapped (0, 0): the centre is
        /// (50, 10), the text starts at local (-90, -50), and it covers device x 0 to 20 and y 0 to
        /// 100.
        /// </summary>
        static void DrawStringRot270(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold = false, bool drawRect = false)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont);

            // The translation and rotation prepend to the existing transform, so they act inside
            // it until the reset below.
            g.TranslateTransform(actualX + (txtSize.Width / 2), actualY + txtSize.Height / 2);
            g.RotateTransform(270);

            float rActualX = -txtSize.Width + txtSize.Height / 2;
            float rActualY = -(txtSize.Width / 2);

            if (drawRect)
            {
                g.FillRectangle(System.Drawing.Brushes.White, rActualX, rActualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, rActualX, rActualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, rActualX, rActualY);
            // ResetTransform is used rather than a saved state, so any transform set before the
            // call is lost. Callers must not rely on one surviving any of the rotated text
            // helpers.
            g.ResetTransform();

            usedFont.Dispose();
        }

        /// <summary>
        /// Uses the same rotated box as DrawStringRot270, but the text is laid out in a rectangle
        /// of the measured size with centred lines. The optional frame uses fillBrush when one is
        /// given and white otherwise, and it is outlined black in both cases.
        /// </summary>
        static void DrawStringRot270Centered(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect, System.Drawing.Brush fillBrush = null)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont, new PointF(actualX, actualY), sf);

            g.TranslateTransform(actualX + (txtSize.Width / 2), actualY + txtSize.Height / 2);
            g.RotateTransform(270);

            float rActualX = -txtSize.Width + txtSize.Height / 2;
            float rActualY = -(txtSize.Width / 2);

            if (drawRect)
            {
                if (fillBrush != null)
                {
                    g.FillRectangle(fillBrush, rActualX, rActualY, txtSize.Width, txtSize.Height);
                }
                else
                {
                    g.FillRectangle(System.Drawing.Brushes.White, rActualX, rActualY, txtSize.Width, txtSize.Height);
                }
                g.DrawRectangle(System.Drawing.Pens.Black, rActualX, rActualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, new RectangleF(rActualX, rActualY, txtSize.Width, txtSize.Height), sf);

            g.ResetTransform();

            usedFont.Dispose();
            sf.Dispose();
        }

        /// <summary>
        /// Uses the same rotation as DrawStringRot270, but the text is drawn one measured width
        /// further along the rotated x axis. Traced with w 100 and h 20 at mapped (0, 0), the text
        /// covers device x 0 to 20 and y -100 to 0. So it begins at y and rises above it instead of
        /// hanging below.
        /// </summary>
        static void DrawStringRot270BottomLeftPos(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold = false, bool drawRect = false)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;
            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont);

            g.TranslateTransform(actualX + (txtSize.Width / 2), actualY + txtSize.Height / 2);
            g.RotateTransform(270);

            float rActualX = -txtSize.Width + txtSize.Height / 2;
            float rActualY = -(txtSize.Width / 2);

            if (drawRect)
            {
                g.FillRectangle(System.Drawing.Brushes.White, rActualX, rActualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, rActualX, rActualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, rActualX + txtSize.Width, rActualY);
            g.ResetTransform();

            usedFont.Dispose();
        }

        /// <summary>
        /// Turns the text upside down in place. The origin moves to the centre of the measured box
        /// and the text is drawn around it, so it covers the same box with top-left (x, y) as
        /// unrotated text. Example with w 100 and h 20 at mapped (0, 0): the centre is (50, 10),
        /// the local start is (-50, -10), and the text covers device x 0 to 100 and y 0 to 20.
        /// </summary>
        static void DrawStringRot180(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect = false)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont);

            g.TranslateTransform(actualX + (txtSize.Width / 2), actualY + txtSize.Height / 2);
            g.RotateTransform(180);

            float rActualX = -(txtSize.Width / 2);
            float rActualY = -txtSize.Height / 2;

            if (drawRect)
            {
                g.FillRectangle(System.Drawing.Brushes.White, rActualX, rActualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, rActualX, rActualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, rActualX, rActualY);
            g.ResetTransform();

            usedFont.Dispose();
        }


        /// <summary>
        /// Turns the text upside down like DrawStringRot180, but lays it out in the measured
        /// rectangle with Alignment Far. Shorter lines of a multi-line text therefore sit against
        /// the rectangle's far end, which after the 180 degree turn is its left side on the page.
        /// </summary>
        static void DrawStringRot180RightAligned(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect = false)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Far;
            sf.LineAlignment = StringAlignment.Center;


            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont, new PointF(actualX, actualY), sf);

            g.TranslateTransform(actualX + (txtSize.Width / 2), actualY + txtSize.Height / 2);
            g.RotateTransform(180);

            float rActualX = -(txtSize.Width / 2);
            float rActualY = -txtSize.Height / 2;

            if (drawRect)
            {
                g.FillRectangle(System.Drawing.Brushes.White, rActualX, rActualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, rActualX, rActualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, new RectangleF(rActualX, rActualY, txtSize.Width, txtSize.Height), sf);
            g.ResetTransform();

            usedFont.Dispose();
            sf.Dispose();
        }

        /// <summary>
        /// Turns the text upside down in the same box as DrawStringRot180, with every line centred
        /// within the measured width. drawRect adds a white frame outlined black behind it.
        /// </summary>
        static void DrawStringRot180Centered(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SizeF txtSize = g.MeasureString(txt, usedFont, new PointF(actualX, actualY), sf);

            g.TranslateTransform(actualX + (txtSize.Width / 2), actualY + txtSize.Height / 2);
            g.RotateTransform(180);

            float rActualX = -(txtSize.Width / 2);
            float rActualY = -txtSize.Height / 2;

            if (drawRect)
            {
                g.FillRectangle(System.Drawing.Brushes.White, rActualX, rActualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, rActualX, rActualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, new RectangleF(rActualX, rActualY, txtSize.Width, txtSize.Height), sf);
            g.ResetTransform();

            usedFont.Dispose();
            sf.Dispose();
        }
       
        /// <summary>
        /// Works like the overload above, except that the frame is filled by a SolidBrush of
        /// fillCol, which is built on every call and disposed together with the font and format.
        /// </summary>
        static void DrawStringRot180Centered(Graphics g, float x, float y, float fontHeight, string txt, float dpi, bool bold, bool drawRect, System.Drawing.Color fillCol)
        {
            float actualX = x / PlanReferenceWidth * fCurrentPlanWidth;
            float actualY = y / PlanReferenceHeight * fCurrentPlanHeight;
            float actualFontHeight = fontHeight / PlanReferenceHeight * fCurrentPlanHeight;

            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;

            Font usedFont = new Font("Arial", actualFontHeight * 72.0f / dpi, bold ? System.Drawing.FontStyle.Bold : System.Drawing.FontStyle.Regular);
            SolidBrush fillBrush = new SolidBrush(fillCol);
            SizeF txtSize = g.MeasureString(txt, usedFont, new PointF(actualX, actualY), sf);

            g.TranslateTransform(actualX + (txtSize.Width / 2), actualY + txtSize.Height / 2);
            g.RotateTransform(180); 

            float rActualX = -(txtSize.Width / 2);
            float rActualY = -txtSize.Height / 2;

            if (drawRect)
            {
                g.FillRectangle(fillBrush, rActualX, rActualY, txtSize.Width, txtSize.Height);
                g.DrawRectangle(System.Drawing.Pens.Black, rActualX, rActualY, txtSize.Width, txtSize.Height);
            }

            g.DrawString(txt, usedFont, System.Drawing.Brushes.Black, new RectangleF(rActualX, rActualY, txtSize.Width, txtSize.Height), sf);
            g.ResetTransform();

            fillBrush.Dispose();
            usedFont.Dispose();
            sf.Dispose();
        }
    }
}
