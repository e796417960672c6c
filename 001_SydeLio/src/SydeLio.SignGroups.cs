/*
 * Draws fixed arrangements of traffic signs and markings onto a Graphics surface, each positioned
 * from one anchor point (x, y) in the same units the helper calls take. Each sign-group method
 * draws a baseline, a distance label and a stack of sign SVGs looked up in dictVerkehrszeichen or
 * dictBaustellenobjekte. The "Rotated" variants mirror the upright layouts: signs are turned 180
 * degrees and stacked on the +y side of the baseline instead of the -y side. SetPlanSize only
 * stores the plan dimensions in the static fields fCurrentPlanWidth and fCurrentPlanHeight.
 * DrawArbeitsbereich draws a rectangular area with a triangular cap and, on request, a ring of
 * Leitbaken around it.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace SydeLio
{
    public static partial class SydeLio
    {
        /// <summary>
        /// Method for updating the size of the plan area before drawing.
        /// This has to be changed each time a dxf exchange template is
        /// specified.
        /// This information is important for correctly scaling the
        /// different sub-elements of the plan.
        /// </summary>
        /// <param name="w">New plan width</param>
        /// <param name="h">New plan height</param>
        public static void SetPlanSize(float w, float h)
        {
            // Both values are stored as given, with no check, so a zero or negative size is kept
            // unchanged.
            fCurrentPlanWidth = w;
            fCurrentPlanHeight = h;
        }

        /// <summary>
        /// Mirror of Drawbaustelle30And30EndeAndRollsplitt: the same stack of panel, Rollsplitt, 30
        /// and Baustelle, rotated 180 degrees and built toward +y from the baseline. For example,
        /// the panel spans y to y+0.2, Rollsplitt y+0.2 to y+0.45, the 30 sign y+0.45 to y+1.25 and
        /// Baustelle starts at y+1.25.
        /// </summary>
        private static void DrawBaustelle30And30EndeAndRollsplittRotated(Graphics g, float dpi, float x, float y)
        {
            DrawStraightLine(g, x, y, x + 3.2f, y, Pens.Black);

            // The distance label sits 0.6 to the -y side of the baseline and is right-aligned at x
            // in rotated text, so it reads correctly from the opposite side.
            DrawStringRot180RightAligned(g, x, y - 0.6f, 0.25f, ">=25 m\r\nbzw. rechtzeitig\r\nwahrnehmbar", dpi, true);

            // x2 is the left edge of the white distance panel; the arrows and the "2000m" text
            // below are all placed relative to it.
            var x2 = x + 2.15f;

            // The panel is 0.775 wide and 0.2 high with a white fill, so it covers the baseline
            // beneath it.
            DrawRectangle(g, x2, y, 0.775f, 0.2f, Pens.Black, Brushes.White);

            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.01f,
                y + 0.01f,
                0.175f,
                180
            );

            // The second arrow sits at x2+0.675, 0.1 inside the panel's right edge at x2+0.775;
            // the first sits 0.01 inside the left edge.
            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.675f,
                y + 0.01f,
                0.175f,
                180
            );

            DrawStringRot180Centered(g, x2 + 0.125f, y, 0.15f, "2000m", g.DpiY, true, false);

            // The 0.25-high Rollsplitt plate starts at y+0.2, exactly where the 0.2-high panel
            // ends, so the two touch.
            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_ZusatzRollsplitt
                ],
                x + 2.3f,
                y + 0.2f,
                0.25f,
                180
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Geschwindigkeit30],
                x + 2.15f,
                y + 0.45f,
                0.8f,
                180
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle],
                x + 2.1f,
                y + 1.25f,
                0.8f,
                180
            );

            // Unlike the other signs in this group, Ende30 is drawn with rotation 0, the opposite
            // orientation, beside Baustelle at x+1.4; the "(Rückseite)" text below marks it as the
            // back face.
            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Ende30],
                x + 1.4f,
                y + 1.25f,
                0.8f,
                0
            );

            DrawStringRot180RightAligned(g, x + 0.6f, y + 1.25f, 0.15f, "(Rückseite)", dpi, true);
        }

        /// <summary>
        /// Upright layout whose signs stack toward -y and touch each other. Baustelle spans y-2.05
        /// to y-1.25, the 30 sign y-1.25 to y-0.45, Rollsplitt y-0.45 to y-0.2, and the 0.2-high
        /// panel y-0.2 to y, ending on the baseline.
        /// </summary>
        private static void Drawbaustelle30And30EndeAndRollsplitt(Graphics g, float dpi, float x, float y)
        {
            DrawStraightLine(g, x, y, x + 3.7f, y, Pens.Black);
            // The label's right edge is tied to the baseline's right end at x+3.7, so changing the
            // line length means changing both numbers.
            DrawStringTopRightPosRightAligned(g, x + 3.7f, y, 0.25f, ">=25 m\r\nbzw. rechtzeitig wahrnehmbar", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle],
                x + 0.15f,
                y - 2.05f,
                0.8f,
                0
            );

            // Ende30 is rotated 180 degrees, opposite to its neighbours, and sits 0.8 to the right
            // of Baustelle at the same height, so the two share one row.
            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Ende30
                ],
                x + 0.95f,
                y - 2.05f,
                0.8f,
                180
            );

            DrawStringTopRightPos(g, x + 2.6f, y - 1.4f, 0.15f, "(Rückseite)", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Geschwindigkeit30
                ],
                x + 0.2f,
                y - 1.25f,
                0.8f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_ZusatzRollsplitt
                ],
                x + 0.36f,
                y - 0.45f,
                0.25f,
                0
            );

            // y2 = y-0.2 together with the panel height of 0.2 makes the panel's lower edge lie
            // exactly on the baseline.
            var x2 = x + 0.22f;
            var y2 = y - 0.2f;

            // The panel has to be drawn before the arrows and the "2000m" text because its white
            // fill would otherwise paint over them.
            DrawRectangle(g, x2, y2, 0.775f, 0.2f, Pens.Black, Brushes.White);

            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.01f,
                y2 + 0.01f,
                0.175f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.675f,
                y2 + 0.01f,
                0.175f,
                0
            );

            DrawStringCentered(g, x2 + 0.125f, y2 + 0.02f, 0.15f, "2000m", g.DpiY, true);
        }

        /// <summary>
        /// Draws the Drawbaustelle30And30EndeAndRollsplitt group and then a second copy shifted 1.7
        /// to the right in which Schleudergefahr takes Baustelle's place. Both copies share one
        /// 3.7-long baseline and label.
        /// </summary>
        private static void Drawbaustelle30And30EndeAndRollsplittGW7(Graphics g, float dpi, float x, float y)
        {
            DrawStraightLine(g, x, y, x + 3.7f, y, Pens.Black);
            DrawStringTopRightPosRightAligned(g, x + 3.7f, y, 0.25f, ">=25 m\r\nbzw. rechtzeitig wahrnehmbar", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle],
                x + 0.15f,
                y - 2.05f,
                0.8f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Ende30
                ],
                x + 0.95f,
                y - 2.05f,
                0.8f,
                180
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Geschwindigkeit30
                ],
                x + 0.2f,
                y - 1.25f,
                0.8f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_ZusatzRollsplitt
                ],
                x + 0.36f,
                y - 0.45f,
                0.25f,
                0
            );

            var x2 = x + 0.22f;
            var y2 = y - 0.2f;

            DrawRectangle(g, x2, y2, 0.775f, 0.2f, Pens.Black, Brushes.White);

            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.01f,
                y2 + 0.01f,
                0.175f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.675f,
                y2 + 0.01f,
                0.175f,
                0
            );

            DrawStringCentered(g, x2 + 0.125f, y2 + 0.02f, 0.15f, "2000m", g.DpiY, true);

            // x3 = x+1.7 is the origin of the second copy, which uses the same offsets as the
            // first, such as x3+0.15 and x3+0.95.
            var x3 = x + 1.7f;

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Schleudergefahr
                ],
                x3 + 0.15f,
                y - 2.05f,
                0.8f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Ende30
                ],
                x3 + 0.95f,
                y - 2.05f,
                0.8f,
                180
            );

            // The "(Rückseite)" text is drawn only for the second copy, at x3+2.6, which is 4.3
            // from x.
            DrawStringTopRightPos(g, x3 + 2.6f, y - 1.4f, 0.15f, "(Rückseite)", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Geschwindigkeit30
                ],
                x3 + 0.2f,
                y - 1.25f,
                0.8f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_ZusatzRollsplitt
                ],
                x3 + 0.36f,
                y - 0.45f,
                0.25f,
                0
            );


            // Only x2 is recomputed; y2 keeps its value y-0.2 from the first copy, so both panels
            // sit at the same height on the baseline.
            x2 = x3 + 0.22f;

            DrawRectangle(g, x2, y2, 0.775f, 0.2f, Pens.Black, Brushes.White);

            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.01f,
                y2 + 0.01f,
                0.175f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictBaustellenobjekte[Baustellensicherungsobjekt.Pfeil],
                x2 + 0.675f,
                y2 + 0.01f,
                0.175f,
                0
            );

            DrawStringCentered(g, x2 + 0.125f, y2 + 0.02f, 0.15f, "2000m", g.DpiY, true);
        }

        /// <summary>
        /// Rotated version of DrawBaustelle50: the 50 sign spans y to y+0.8 and Baustelle follows
        /// from y+0.8, both turned 180 degrees.
        /// </summary>
        private static void DrawBaustelle50Rotated(Graphics g, float dpi, float x, float y)
        {
            DrawStraightLine(g, x, y, x + 3.2f, y, Pens.Black);

            // The label is rotated text anchored at the baseline's left end x; the upright version
            // instead right-aligns it at the far end.
            DrawStringRot180(g, x, y, 0.25f, "ca. 70 m", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Geschwindigkeit50
                ],
                x + 2.15f,
                y + 0.0f,
                0.8f,
                180
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle],
                x + 2.1f,
                y + 0.8f,
                0.8f,
                180
            );
        }

        /// <summary>
        /// Like DrawBaustelle30And30EndeAndRollsplittRotated without the panel and the Rollsplitt
        /// plate, so the 30 sign starts on the baseline at y and Baustelle at y+0.8.
        /// </summary>
        private static void DrawBaustelle30And30EndeRotated(Graphics g, float dpi, float x, float y)
        {
            DrawStraightLine(g, x, y, x + 3.2f, y, Pens.Black);

            DrawStringRot180RightAligned(g, x, y - 0.6f, 0.25f, ">=25 m\r\nbzw. rechtzeitig\r\nwahrnehmbar", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Geschwindigkeit30],
                x + 2.15f,
                y + 0.0f,
                0.8f,
                180
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle],
                x + 2.1f,
                y + 0.8f,
                0.8f,
                180
            );

            // As in the other rotated groups, Ende30 uses rotation 0, beside Baustelle at x+1.4,
            // and the "(Rückseite)" text at x+0.6 labels it.
            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Ende30
                ],
                x + 1.4f,
                y + 0.8f,
                0.8f,
                0
            );

            DrawStringRot180RightAligned(g, x + 0.6f, y + 0.8f, 0.15f, "(Rückseite)", dpi, true);
        }

        /// <summary>
        /// Upright counterpart of DrawBaustelle50Rotated: Baustelle spans y-1.6 to y-0.8 and the 50
        /// sign spans y-0.8 to y, ending on the baseline.
        /// </summary>
        private static void DrawBaustelle50(Graphics g, float dpi, float x, float y)
        {
            // The baseline starts 0.15 left of x and ends at x+3.55, and the label is
            // right-aligned at that end, raised 0.15 above the line.
            DrawStraightLine(g, x - 0.15f, y, x + 3.55f, y, Pens.Black);
            DrawStringTopRightPosRightAligned(g, x + 3.55f, y - 0.15f, 0.25f, "ca. 70 m", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle],
                x,
                y - 1.6f,
                0.8f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Geschwindigkeit50
                ],
                x + 0.05f,
                y - 0.8f,
                0.8f,
                0
            );
        }

        /// <summary>
        /// Upright counterpart of DrawBaustelle30And30EndeRotated: the Baustelle and Ende30 row
        /// spans y-1.6 to y-0.8, and the 30 sign below it ends on the baseline at y.
        /// </summary>
        private static void DrawBaustelle30And30Ende(Graphics g, float dpi, float x, float y)
        {
            DrawStraightLine(g, x, y, x + 3.75f, y, Pens.Black);
            DrawStringTopRightPosRightAligned(g, x + 3.75f, y, 0.25f, ">=25 m\r\nbzw. rechtzeitig wahrnehmbar", dpi, true);

            // Ende30 is turned 180 degrees and sits 0.85 right of Baustelle; the "(Rückseite)"
            // text at x+2.55 belongs to it.
            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Ende30
                ],
                x + 0.9f,
                y - 1.6f,
                0.8f,
                180
            );

            DrawStringTopRightPos(g, x + 2.55f, y - 0.95f, 0.15f, "(Rückseite)", dpi, true);

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[Verkehrszeichen.VK_Baustelle],
                x + 0.05f,
                y - 1.6f,
                0.8f,
                0
            );

            DrawSVGFixedHeight(
                g,
                dictVerkehrszeichen[
                    Verkehrszeichen.VK_Geschwindigkeit30
                ],
                x + 0.1f,
                y - 0.8f,
                0.8f,
                0
            );
        }

        /// <summary>
        /// Draws a 0.8 by 4.0 area at (xPos, yPos) and a right-triangle cap on its yPos+height end.
        /// When drawLeitbaken is true it adds Leitbaken and Blinker symbols around the area.
        /// drawVorgFahrstreifen is checked only inside the drawLeitbaken branch, so it has no
        /// effect on its own.
        /// </summary>
        private static void DrawArbeitsbereich(Graphics g, float xPos, float yPos, bool drawVorgFahrstreifen = false, bool drawLeitbaken = false, bool drawD_GR_label = true)
        {
            var width = 0.8f;
            var height = 4.0f;

            // The white fill goes down first, so any part that brushArbeitsbereich leaves
            // unpainted shows white rather than earlier drawing; the triangle is filled the same
            // way.
            DrawRectangle(g, xPos, yPos, width, height, null, Brushes.White);
            DrawRectangle(g, xPos, yPos, width, height, null, brushArbeitsbereich);

            var points = new List<PointF>();

            // The triangle's corners, for xPos=1 and yPos=2, are (1,6), (1.8,6.8) and (1.8,6). It
            // lies on the area's end edge and reaches a further width (0.8) past it on the right
            // side.
            points.Add(new PointF(xPos, yPos + height));
            points.Add(new PointF(xPos + width, yPos + height + width));
            points.Add(new PointF(xPos + width, yPos + height));

            DrawPolygon(g, points, null, Brushes.White);
            DrawPolygon(g, points, null, brushSicherheitsbereich);

            if (drawD_GR_label)
            {
                // The rotated label is placed 0.2 in from the left edge and 1.1 along the area.
                DrawStringRot270(g, xPos + 0.2f, yPos + 1.1f, 0.35f, "Plan D/GR", g.DpiY);
            }

            var cxPos = 0.0f;
            var cyPos = 0.0f;

            // The first diagonal row starts at cyPos = yPos+4.45 (the triangle tip at yPos+4.8,
            // less 0.35) and cxPos = xPos+0.7. Each step moves it 0.25 back in both x and y, so
            // for yPos=0 the three baken sit at y 4.45, 4.2 and 3.95 along the triangle's slanted
            // edge.
            if (drawLeitbaken)
            {
                // draw vert. leitbaken on the top
                cyPos = yPos + height + width - 0.35f;
                cxPos = xPos + width - 0.1f;

                // draw three leitbaken on the top right
                for (int i = 0; i < 3; ++i)
                {
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Leitbaken], cxPos, cyPos, 0.300f);

                    cyPos -= 0.25f;
                    cxPos -= 0.25f;
                }

                // draw leitbaken after plan start ...
                DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Leitbaken], xPos, yPos + height - 0.3f, 0.300f);
                // The Blinker is drawn after the Leitbake at the same point, slightly left and
                // 0.15 further toward yPos, so it appears on top of it.
                DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Blinker], xPos - 0.07f, yPos + height - 0.3f - 0.15f, 0.200f);

                // ... and below that
                cyPos = yPos + height - 0.95f;

                // Starting at yPos+3.05 and stepping 0.6, the five baken sit at yPos+3.05, 2.45,
                // 1.85, 1.25 and 0.65, which fills the left edge between the baken at yPos+3.7 and
                // yPos.
                for (int i = 0; i < 5; ++i)
                {
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Leitbaken], xPos, cyPos, 0.300f);
                    cyPos -= 0.6f;
                }

                // draw one leitbake below
                DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Leitbaken], xPos, yPos, 0.300f);
                // A Blinker also sits at the yPos end of the left edge, 0.25 inside it.
                DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Blinker], xPos - 0.07f, yPos + 0.25f, 0.200f);

                // draw horizontal Leitbaken below that
                cyPos = yPos - width + 0.05f;
                // This row mirrors the top one beyond the yPos end. It starts at yPos-0.75 and
                // xPos+0.7, and y now rises by 0.25 per step, giving yPos-0.75, -0.5 and -0.25
                // while x falls by 0.25 each time.
                cxPos = xPos + width - 0.1f;

                for (int i = 0; i < 3; ++i)
                {
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.Leitbaken], cxPos, cyPos, 0.300f);
                    cyPos += 0.25f;
                    cxPos -= 0.25f;
                }

                // The lane sign is drawn last, near the left edge 0.2 inside the area's end, so it
                // lies over the baken drawn there.
                if (drawVorgFahrstreifen)
                {
                    DrawSVGFixedHeight(
                        g,
                        dictVerkehrszeichen[
                            Verkehrszeichen.VK_VorgeschriebenerFahrstreifenLinks
                        ],
                        xPos + 0.05f,
                        yPos + height - 0.2f,
                        0.200f
                    );
                }
            }
        }
    }
}
