/*
 * Renders one chosen road layout onto a Graphics surface for a site plan. DrawRoad switches on a
 * RoadType value and, for that layout, makes a fixed series of primitive drawing calls with
 * hard-coded coordinates. The main strips run from -0.10 to 19.3 vertically, and side arms reach
 * 16.1 or -0.10 horizontally, so road edges run slightly past the drawing area. Fills and outlines
 * come from the partial class's shared pens and brushes and from the dictBaustellenobjekte symbol
 * table. Later calls paint over earlier ones, so the order of calls inside a case decides what
 * stays visible. One detour layout is built by calling DrawRoad for another layout and then adding
 * markings on top.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using Svg;

namespace SydeLio
{
    public static partial class SydeLio
    {
        /// <summary>
        /// Draws the layout for typeOfRoad into g. A RoadType value with no matching case draws
        /// nothing, because the switch has no default. drawRoadname is read only by
        /// T_KreuzungRechts, and drawFahrtrichtung only by GeradeStrasse; every other case ignores
        /// both flags. Street names and direction texts come from absSettings, and only some
        /// layouts draw them.
        /// </summary>
        private static void DrawRoad(Graphics g, RoadType typeOfRoad, ABSSettings absSettings, bool drawRoadname = true, bool drawFahrtrichtung = false)
        {
            // Only the vertical resolution is read, once, and it is handed unchanged to every text
            // helper call below.
            float dpi = g.DpiY;

            // One scratch list serves every polygon, curve and polyline in the cases below. Each
            // shape starts with points.Clear(); without it, the new vertices would be appended to
            // the previous shape's outline. The recursive call in Umleitung4 builds its own list,
            // so it cannot disturb this one.
            List<PointF> points = new List<PointF>();
            // In C#, all switch sections share one declaration space. That is why locals such as
            // x, y, polygon and polygon2 have distinct names across cases, and why each text block
            // declares fontSize and posX inside its own braces.
            switch (typeOfRoad)
            {
                #region simple road fragments

                // Wide straight road: a sidewalk strip, a 2.5-wide carriageway and a second
                // sidewalk. The centre line sits halfway across the carriageway (3.65 + 2.5 / 2 =
                // 4.9). Each strip starts 0.05 after the previous one ends (3.30 + 0.3 = 3.60,
                // next strip at 3.65; 3.65 + 2.5 = 6.15, next at 6.2), leaving a thin gap between
                // the bordered strips. This layout draws no direction symbols.
                case RoadType.GeradeStrasseBreit:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);
                    DrawRectangle(g, 3.65F, -0.10F, 2.5F, 19.3F, penBorder, brushRoad);
                    DrawStraightLine(g, 4.9F, -0.1F, 4.9F, 19.3F, penMiddleLine, 0.05F);
                    DrawRectangle(g, 6.2F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);
                    // The street name is drawn only when Strasse has text. A whitespace-only name
                    // still passes this check, unlike the side-street names in the T-junctions,
                    // which use IsNullOrWhiteSpace.
                    if (!String.IsNullOrEmpty(absSettings.Strasse))
                    {
                        float fontSize = 0.3F;
                        float posX = 3.8F;
                        // Names longer than 20 characters drop from 0.3 to 0.25: a 24-character
                        // name is drawn at 0.25, a 20-character one stays at 0.3. There is no
                        // further step down, so very long names are not shrunk any more.
                        if (absSettings.Strasse.Length > 20)
                            fontSize = 0.25F;
                        // The rotated label starts near the top end of the strip, at (3.8, 0.3),
                        // just inside the carriageway's left edge at 3.65.
                        DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                    }
                    break;

                // Standard straight road: a 1.5-wide carriageway from 3.65 to 5.15, with the
                // centre line at 4.4, its midpoint. The same x positions recur in
                // T_KreuzungRechts, GueterwegKreuzung and the Umleitung cases, so those layouts
                // line up along the main road.
                case RoadType.GeradeStrasse:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);
                    DrawRectangle(g, 3.65F, -0.10F, 1.5F, 19.3F, penBorder, brushRoad);
                    DrawStraightLine(g, 4.4F, -0.1F, 4.4F, 19.3F, penMiddleLine, 0.05F);
                    DrawRectangle(g, 5.20F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);
                    // Two symbols from the shared dictionary. The top one sits in the left lane,
                    // turned 180 degrees; the bottom one sits in the right lane with no turn, so
                    // the lanes show opposite directions. Each x is its lane's left edge plus
                    // 0.175 (3.65 + 0.175 = 3.825, 4.4 + 0.175 = 4.575). A key missing from the
                    // dictionary throws KeyNotFoundException.
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 18.9F, 0.2F, 0F);
                    if (!String.IsNullOrEmpty(absSettings.Strasse))
                    {
                        // The street name and the left direction text both go to (3.8, 0.3). So
                        // the name is skipped exactly when the left direction text will be drawn
                        // there. With drawFahrtrichtung false, or FahrtRichtungLinks empty, the
                        // name is drawn as usual.
                        if (!(drawFahrtrichtung && !String.IsNullOrEmpty(absSettings.FahrtRichtungLinks)))
                        {
                            float fontSize = 0.3F;
                            float posX = 3.8F;
                            if (absSettings.Strasse.Length > 20)
                                fontSize = 0.25F;
                            DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                        }
                    }
                    // The right direction text goes in the other lane at 3.8 + 0.85 = 4.65. It is
                    // anchored near the bottom, at 19.3 - 0.40 = 18.9, through the
                    // bottom-left-positioned variant of the rotated text helper, so it does not
                    // collide with the text placed at the top.
                    if (drawFahrtrichtung && !String.IsNullOrEmpty(absSettings.FahrtRichtungRechts))
                    {
                        float fontSize = 0.3F;
                        float posX = 3.8F + 0.85F;
                        // Direction texts allow up to 40 characters before shrinking to 0.25,
                        // twice the limit used for street names.
                        if (absSettings.FahrtRichtungRechts.Length > 40)
                            fontSize = 0.25F;
                        DrawStringRot270BottomLeftPos(g, posX, 19.3F - 0.40F, fontSize, absSettings.FahrtRichtungRechts, dpi);
                    }
                    // This text takes the top position (3.8, 0.3) that the street-name block above
                    // gave up under the same condition, so only one text is drawn there.
                    if (drawFahrtrichtung && !String.IsNullOrEmpty(absSettings.FahrtRichtungLinks))
                    {
                        float fontSize = 0.3F;
                        float posX = 3.8F;
                        if (absSettings.FahrtRichtungLinks.Length > 40)
                            fontSize = 0.25F;
                        DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.FahrtRichtungLinks, dpi);
                    }
                    break;

                // Same strips, centre line and street-name rule as GeradeStrasse, but with no
                // direction symbols and no direction texts.
                case RoadType.GeradeStrasseOhnePfeile:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);
                    DrawRectangle(g, 3.65F, -0.10F, 1.5F, 19.3F, penBorder, brushRoad);
                    DrawStraightLine(g, 4.4F, -0.1F, 4.4F, 19.3F, penMiddleLine, 0.05F);
                    DrawRectangle(g, 5.20F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);
                    if (!String.IsNullOrEmpty(absSettings.Strasse))
                    {
                        float fontSize = 0.3F;
                        float posX = 3.8F;
                        if (absSettings.Strasse.Length > 20)
                            fontSize = 0.25F;
                        DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                    }
                    break;

                // Two surfaces. The first is 4.0 wide, from 2.0 to 6.0, split by a line at 4.0.
                // The second is a separate 2.0-wide path from 6.15 to 8.15, edged on both sides by
                // 0.1-wide strips.
                case RoadType.GehRadWeg:
                    DrawRectangle(g, 2.0F, -0.1F, 4.0F, 19.3F, penBorder, brushRoad);
                    DrawStraightLine(g, 4.0F, -0.1F, 4.0F, 19.3F, penMiddleLine, 0.05F);
                    DrawRectangle(g, 6.05F, -0.1F, 0.1F, 19.3F, penBorder, brushSidewalk);
                    DrawRectangle(g, 6.15F, -0.1F, 2F, 19.3F, penBorder, brushRoad);
                    DrawRectangle(g, 8.15F, -0.1F, 0.1F, 19.3F, penBorder, brushSidewalk);
                    // Four black symbols mark the narrow path at both ends: at x 6.4 and 7.4, one
                    // turned 180 degrees and one not turned. Each end therefore shows both
                    // directions.
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 6.4F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 7.4F, 0.05F, 0.2F, 0F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 6.4F, 18.9F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 7.4F, 18.9F, 0.2F, 0F);
                    if (!String.IsNullOrEmpty(absSettings.Strasse))
                    {
                        float fontSize = 0.5F;
                        float posX = 3.8F - 1.05F;
                        // This layout uses larger text: 0.5, dropping to 0.4 above 15 characters.
                        // It is placed at 3.8 - 1.05 = 2.75, near the left edge of the wide
                        // surface at 2.0.
                        if (absSettings.Strasse.Length > 15)
                            fontSize = 0.4F;
                        DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                    }
                    break;

                // Two edged 2.0-wide paths at 1.1 and 7.4. A road polygon lies between and across
                // them, covering 3.25 to 7.25 over the whole height, plus an arm from 7.25 to
                // 12.25 between y 11.2 and 14.2.
                case RoadType.GehRadwegKreuzung:
                    DrawRectangle(g, 1.0F, -0.10F, 0.10F, 19.3F, penBorder, brushSidewalk);
                    DrawRectangle(g, 1.1F, -0.10F, 2F, 19.3F, penBorder, brushRoad);
                    DrawRectangle(g, 3.1F, -0.10F, 0.10F, 19.3F, penBorder, brushSidewalk);

                    DrawRectangle(g, 7.3F, -0.10F, 0.10F, 19.3F, penBorder, brushSidewalk);
                    DrawRectangle(g, 7.4F, -0.10F, 2F, 19.3F, penBorder, brushRoad);
                    DrawRectangle(g, 9.4F, -0.10F, 0.10F, 19.3F, penBorder, brushSidewalk);

                    // The polygon is drawn after the right path, so its arm covers that path and
                    // its edge strips between y 11.2 and 14.2.
                    points.Clear();
                    points.Add(new PointF(3.25F, -0.10F));
                    points.Add(new PointF(3.25F, 19.3F));
                    points.Add(new PointF(7.25F, 19.3F));
                    points.Add(new PointF(7.25F, 14.2F));
                    points.Add(new PointF(12.25F, 14.2F));
                    points.Add(new PointF(12.25F, 11.2F));
                    points.Add(new PointF(7.25F, 11.2F));
                    points.Add(new PointF(7.25F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushRoad);

                    // Centre line at 5.25, midway between the road polygon's edges at 3.25 and
                    // 7.25.
                    DrawStraightLine(g, 5.25F, -0.1F, 5.25F, 19.3F, penMiddleLine, 0.05F);

                    // Nine white bars cross the road at y 9.5, each 0.25 wide with 0.2 between
                    // them. x runs 3.325, 3.775, … up to 3.325 + 8 × 0.45 = 6.925, so the last bar
                    // ends at 7.175, just inside the road edge at 7.25. Because the bars are drawn
                    // after the centre line, they cover it where they cross.
                    float x = 3.325F;
                    for (int i = 0; i < 9; i++)
                    {
                        DrawRectangle(g, x, 9.5F, 0.25F, 1.5F, penBorder, Brushes.White);
                        x = x + 0.45F;
                    }

                    // Six small white squares run down the left side of the arm, from y 11.35 to
                    // 11.35 + 5 × 0.5 = 13.85. The last one ends at 14.1, inside the arm's lower
                    // edge at 14.2.
                    float y = 11.35F;
                    for (int i = 0; i < 6; i++)
                    {
                        DrawRectangle(g, 7.2F, y, 0.25F, 0.25F, penBorder, Brushes.White);
                        y = y + 0.5F;
                    }

                    // y is reset so the second row at x 9.35 matches the first row's positions.
                    // Without the reset it would start at 14.35, below the arm.
                    y = 11.35F;
                    for (int i = 0; i < 6; i++)
                    {
                        DrawRectangle(g, 9.35F, y, 0.25F, 0.25F, penBorder, Brushes.White);
                        y = y + 0.5F;
                    }

                    // Twelve points trace a closed wavy band between y 8.0 and 8.75, across x 0.5
                    // to 10.0. The first six points go left to right along the top edge; the last
                    // six return along the bottom edge. The band is filled white with no outline
                    // pen and, being drawn late, lies over the paths and road beneath.
                    points.Clear();
                    points.Add(new PointF(0.5F, 8F));
                    points.Add(new PointF(2.0F, 8.25F));
                    points.Add(new PointF(4.0F, 8F));
                    points.Add(new PointF(6.0F, 8.25F));
                    points.Add(new PointF(8.0F, 8F));
                    points.Add(new PointF(10.0F, 8.25F));
                    points.Add(new PointF(10.0F, 8.75F));
                    points.Add(new PointF(8.0F, 8.5F));
                    points.Add(new PointF(6.0F, 8.75F));
                    points.Add(new PointF(4.0F, 8.5F));
                    points.Add(new PointF(2.0F, 8.75F));
                    points.Add(new PointF(0.5F, 8.5F));
                    DrawCurve(g, points, null, Brushes.White);

                    if (!String.IsNullOrEmpty(absSettings.Strasse))
                    {
                        float fontSize = 0.5F;
                        // Text goes at x 3.75, 0.5 in from the road polygon's left edge, using the
                        // same 0.5/0.4 sizes and 15-character limit as GehRadWeg.
                        float posX = 3.75F;
                        if (absSettings.Strasse.Length > 15)
                            fontSize = 0.4F;
                        DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                    }
                    break;

                // Mirror of T_KreuzungRechts. The main road sits on the right, between 10.85 and
                // 12.35, with its sidewalk beyond it at 12.40. A 1.0-wide arm (y 8.5 to 9.5) runs
                // left to the edge at -0.10.
                case RoadType.T_KreuzungLinks:
                    DrawRectangle(g, 12.40F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    // The road polygon walks around the main road and the arm in one outline, so
                    // the carriageway and the arm share a single fill and border.
                    points.Clear();
                    points.Add(new PointF(12.35F, -0.10F));
                    points.Add(new PointF(12.35F, 19.3F));
                    points.Add(new PointF(10.85F, 19.3F));
                    points.Add(new PointF(10.85F, 9.5F));
                    points.Add(new PointF(-0.10F, 9.5F));
                    points.Add(new PointF(-0.10F, 8.5F));
                    points.Add(new PointF(10.85F, 8.5F));
                    points.Add(new PointF(10.85F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushRoad);
                    // Centre lines sit at 11.6, midway across the main road, and at y 9.0, midway
                    // across the arm. The arm's line stops at 10.85, so it does not cross the main
                    // road.
                    DrawStraightLine(g, 11.6F, -0.1F, 11.6F, 19.3F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 10.85F, 9F, -0.1F, 9F, penMiddleLine, 0.05F);

                    // Two L-shaped 0.3-wide sidewalks follow the inner corners. This one runs down
                    // the main road's left edge to y 8.45, then left along the top of the arm. The
                    // next one mirrors it below the arm, from y 9.55, keeping the usual 0.05 gap
                    // to the road.
                    points.Clear();
                    points.Add(new PointF(10.5F, -0.1F));
                    points.Add(new PointF(10.5F, 8.15F));
                    points.Add(new PointF(-0.1F, 8.15F));
                    points.Add(new PointF(-0.1F, 8.45F));
                    points.Add(new PointF(10.8F, 8.45F));
                    points.Add(new PointF(10.8F, -0.1F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(10.8F, 9.55F));
                    points.Add(new PointF(10.8F, 19.3F));
                    points.Add(new PointF(10.5F, 19.3F));
                    points.Add(new PointF(10.5F, 9.85F));
                    points.Add(new PointF(-0.1F, 9.85F));
                    points.Add(new PointF(-0.1F, 9.55F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // Same symbol pair as the straight road, moved onto this main road: top one in
                    // the left lane at 11.0, bottom one in the right lane at 11.8.
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 11.0F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 11.8F, 18.9F, 0.2F, 0F);
                    if (!String.IsNullOrEmpty(absSettings.Strasse))
                    {
                        float fontSize = 0.3F;
                        // The main street name goes at x 11.0, inside the right-hand main road,
                        // instead of the usual 3.8.
                        float posX = 11F;
                        if (absSettings.Strasse.Length > 20)
                            fontSize = 0.25F;
                        DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                    }

                    // The side-street name is skipped when empty or whitespace-only. Otherwise it
                    // is drawn unrotated at (2.0, 8.55), inside the arm between y 8.5 and 9.5,
                    // with the same 20-character shrink rule.
                    if (!String.IsNullOrWhiteSpace(absSettings.EinmuendendeStrasseLinksName))
                    {
                        float fontSize = 0.3F;
                        if (absSettings.EinmuendendeStrasseLinksName.Length > 20)
                            fontSize = 0.25F;
                        DrawString(g, 2.0F, 8.55F, fontSize, absSettings.EinmuendendeStrasseLinksName, dpi);
                    }
                    break;

                // Main road at the usual straight-road position, with a 1.0-wide arm (y 8.5 to
                // 9.5) running right to 16.1. The sidewalks and centre lines are placed like
                // T_KreuzungLinks, mirrored.
                case RoadType.T_KreuzungRechts:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(3.65F, -0.10F));
                    points.Add(new PointF(3.65F, 19.3F));
                    points.Add(new PointF(5.15F, 19.3F));
                    points.Add(new PointF(5.15F, 9.5F));
                    points.Add(new PointF(16.1F, 9.5F));
                    points.Add(new PointF(16.1F, 8.5F));
                    points.Add(new PointF(5.15F, 8.5F));
                    points.Add(new PointF(5.15F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushRoad);
                    DrawStraightLine(g, 4.4F, -0.1F, 4.4F, 19.3F, penMiddleLine, 0.05F);
                    // The arm's centre line starts at the road edge 5.15, leaving the main road's
                    // centre line at 4.4 unbroken.
                    DrawStraightLine(g, 5.15F, 9F, 16.1F, 9F, penMiddleLine, 0.05F);

                    // Upper corner sidewalk: down the main road's right side from 5.2 to 5.5, then
                    // right along the arm's top edge between y 8.15 and 8.45.
                    points.Clear();
                    points.Add(new PointF(5.2F, -0.10F));
                    points.Add(new PointF(5.2F, 8.45F));
                    points.Add(new PointF(16.1F, 8.45F));
                    points.Add(new PointF(16.1F, 8.15F));
                    points.Add(new PointF(5.5F, 8.15F));
                    points.Add(new PointF(5.5F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(5.2F, 9.55F));
                    points.Add(new PointF(5.2F, 19.3F));
                    points.Add(new PointF(5.5F, 19.3F));
                    points.Add(new PointF(5.5F, 9.85F));
                    points.Add(new PointF(16.1F, 9.85F));
                    points.Add(new PointF(16.1F, 9.55F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 18.9F, 0.2F, 0F);

                    // Both labels in this case depend on drawRoadname, which defaults to true.
                    // Passing false draws the junction with no text at all, an option no other
                    // labelled case offers.
                    if (drawRoadname)
                        if (!String.IsNullOrEmpty(absSettings.Strasse))
                        {
                            float fontSize = 0.3F;
                            float posX = 3.8F;
                            if (absSettings.Strasse.Length > 20)
                                fontSize = 0.25F;
                            DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                        }

                    if (drawRoadname)
                        if (!String.IsNullOrWhiteSpace(absSettings.EinmuendendeStrasseRechtsName))
                        {
                            float fontSize = 0.3F;
                            if (absSettings.EinmuendendeStrasseRechtsName.Length > 20)
                                fontSize = 0.25F;
                            // The side-street name is placed at (8.0, 8.55), inside the right arm.
                            DrawString(g, 8.0F, 8.55F, fontSize, absSettings.EinmuendendeStrasseRechtsName, dpi);
                        }
                    break;

                // Cross-shaped layout with offset arms, all in one twelve-point outline: a
                // vertical road from 6.35 to 7.85, an arm to the right edge between y 5.0 and 6.5,
                // and an arm to the left edge between y 13.7 and 15.2.
                case RoadType.WanderbaustelleFO:
                    points.Clear();
                    points.Add(new PointF(-0.1F, 13.7F));
                    points.Add(new PointF(6.35F, 13.7F));
                    points.Add(new PointF(6.35F, -0.1F));
                    points.Add(new PointF(7.85F, -0.1F));
                    points.Add(new PointF(7.85F, 5F));
                    points.Add(new PointF(16.1F, 5F));
                    points.Add(new PointF(16.1F, 6.5F));
                    points.Add(new PointF(7.85F, 6.5F));
                    points.Add(new PointF(7.85F, 19.3F));
                    points.Add(new PointF(6.35F, 19.3F));
                    points.Add(new PointF(6.35F, 15.2F));
                    points.Add(new PointF(-0.1F, 15.2F));
                    DrawPolygon(g, points, penBorder, brushRoad);
                    // The vertical centre line runs the full height, straight across both arm
                    // mouths. The arm lines stop at the road edges, 7.85 on the right and 6.35 on
                    // the left.
                    DrawStraightLine(g, 7.1F, -0.1F, 7.1F, 19.3F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 7.85F, 5.75F, 16.1F, 5.75F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, -0.1F, 14.45F, 6.35F, 14.45F, penMiddleLine, 0.05F);

                    // Four 0.3-wide sidewalks edge the inner corners, each kept 0.05 off the road.
                    // For this upper-left one, x 6.0 to 6.3 sits against the road edge at 6.35,
                    // and y 13.35 to 13.65 sits against the arm's top at 13.7.
                    points.Clear();
                    points.Add(new PointF(6.0F, -0.1F));
                    points.Add(new PointF(6.3F, -0.1F));
                    points.Add(new PointF(6.3F, 13.65F));
                    points.Add(new PointF(-0.1F, 13.65F));
                    points.Add(new PointF(-0.1F, 13.35F));
                    points.Add(new PointF(6.0F, 13.35F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(-0.1F, 15.25F));
                    points.Add(new PointF(6.3F, 15.25F));
                    points.Add(new PointF(6.3F, 19.3F));
                    points.Add(new PointF(6.0F, 19.3F));
                    points.Add(new PointF(6.0F, 15.55F));
                    points.Add(new PointF(-0.1F, 15.55F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // Upper-right sidewalk: up the road's right side at 7.9 to 8.2, then along the
                    // right arm's top edge between y 4.65 and 4.95.
                    points.Clear();
                    points.Add(new PointF(7.9F, -0.1F));
                    points.Add(new PointF(7.9F, 4.95F));
                    points.Add(new PointF(16.1F, 4.95F));
                    points.Add(new PointF(16.1F, 4.65F));
                    points.Add(new PointF(8.2F, 4.65F));
                    points.Add(new PointF(8.2F, -0.1F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(7.9F, 6.55F));
                    points.Add(new PointF(7.9F, 19.3F));
                    points.Add(new PointF(8.2F, 19.3F));
                    points.Add(new PointF(8.2F, 6.85F));
                    points.Add(new PointF(16.1F, 6.85F));
                    points.Add(new PointF(16.1F, 6.55F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // Six symbols. The vertical ends use 180 and 0 degrees, as on the straight
                    // road. Each side arm gets one 90- and one 270-degree symbol, one near the
                    // main road and one near the drawing edge, in opposite lanes: y 13.95 and
                    // 14.75 lie either side of the 14.45 line, and y 5.25 and 6.05 either side of
                    // 5.75.
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 6.49F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 7.3F, 18.9F, 0.2F, 0F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 5.8F, 13.95F, 0.2F, 270F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 0F, 14.75F, 0.2F, 90F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 8.0F, 6.05F, 0.2F, 90F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 15.6F, 5.25F, 0.2F, 270F);
                    break;

                // A full-width cross road at the top (y 2.95 to 4.45), a vertical road leaving it
                // downward between 6.35 and 7.85, and a left arm between y 10.95 and 12.45. The
                // sidewalk above the cross road is a plain rectangle, because nothing joins it
                // from above.
                case RoadType.WanderbaustelleBeendet:
                    DrawRectangle(g, -0.1F, 2.6F, 16.1F, 0.3F, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(-0.1F, 2.95F));
                    points.Add(new PointF(16.1F, 2.95F));
                    points.Add(new PointF(16.1F, 4.45F));
                    points.Add(new PointF(7.85F, 4.45F));
                    points.Add(new PointF(7.85F, 19.3F));
                    points.Add(new PointF(6.35F, 19.3F));
                    points.Add(new PointF(6.35F, 12.45F));
                    points.Add(new PointF(-0.1F, 12.45F));
                    points.Add(new PointF(-0.1F, 10.95F));
                    points.Add(new PointF(6.35F, 10.95F));
                    points.Add(new PointF(6.35F, 4.45F));
                    points.Add(new PointF(-0.1F, 4.45F));
                    DrawPolygon(g, points, penBorder, brushRoad);
                    // The cross road's centre line spans the full width. The vertical centre line
                    // starts at 4.45, the cross road's lower edge, so the two lines do not cross.
                    // The arm's line stops at the road edge 6.35.
                    DrawStraightLine(g, -0.1F, 3.7F, 16.1F, 3.7F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, -0.1F, 11.7F, 6.35F, 11.7F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 7.1F, 4.45F, 7.1F, 19.3F, penMiddleLine, 0.05F);

                    // U-shaped sidewalk around the left block between the cross road and the arm:
                    // along y 4.5 to 4.8, down the road edge at 6.0 to 6.3, and back along y 10.6
                    // to 10.9 above the arm.
                    points.Clear();
                    points.Add(new PointF(-0.1F, 4.5F));
                    points.Add(new PointF(6.3F, 4.5F));
                    points.Add(new PointF(6.3F, 10.9F));
                    points.Add(new PointF(-0.1F, 10.9F));
                    points.Add(new PointF(-0.1F, 10.6F));
                    points.Add(new PointF(6.0F, 10.6F));
                    points.Add(new PointF(6.0F, 4.8F));
                    points.Add(new PointF(-0.1F, 4.8F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(-0.1F, 12.5F));
                    points.Add(new PointF(6.3F, 12.5F));
                    points.Add(new PointF(6.3F, 19.3F));
                    points.Add(new PointF(6.0F, 19.3F));
                    points.Add(new PointF(6.0F, 12.8F));
                    points.Add(new PointF(-0.1F, 12.8F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // The right side has no arm, so a single L-shaped sidewalk follows the cross
                    // road's lower edge and then the vertical road's right edge down to the
                    // bottom.
                    points.Clear();
                    points.Add(new PointF(16.1F, 4.5F));
                    points.Add(new PointF(16.1F, 4.8F));
                    points.Add(new PointF(8.2F, 4.8F));
                    points.Add(new PointF(8.2F, 19.3F));
                    points.Add(new PointF(7.9F, 19.3F));
                    points.Add(new PointF(7.9F, 4.5F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // The top symbol at y 4.6 sits just below the cross road, in the vertical
                    // road's left lane at 6.49. The two 90-degree symbols at x 0 mark the left
                    // ends of the arm (y 12) and of the cross road (y 4). The 270-degree one at
                    // 15.6 marks the cross road's right end.
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 6.49F, 4.6F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 7.3F, 18.9F, 0.2F, 0F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 5.8F, 11.2F, 0.2F, 270F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 0F, 12F, 0.2F, 90F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 0F, 4F, 0.2F, 90F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 15.6F, 3.2F, 0.2F, 270F);
                    break;

                // Same pattern as T_KreuzungRechts, but with the arm moved down to y 8.85–10.35
                // and its centre line at 9.6. This case draws no text, so the street-name settings
                // are ignored.
                case RoadType.GueterwegKreuzung:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(3.65F, -0.1F));
                    points.Add(new PointF(3.65F, 19.3F));
                    points.Add(new PointF(5.15F, 19.3F));
                    points.Add(new PointF(5.15F, 10.35F));
                    points.Add(new PointF(16.1F, 10.35F));
                    points.Add(new PointF(16.1F, 8.85F));
                    points.Add(new PointF(5.15F, 8.85F));
                    points.Add(new PointF(5.15F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushRoad);
                    DrawStraightLine(g, 4.4F, -0.10F, 4.4F, 19.3F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 5.15F, 9.6F, 16.1F, 9.6F, penMiddleLine, 0.05F);

                    points.Clear();
                    points.Add(new PointF(5.2F, -0.1F));
                    points.Add(new PointF(5.2F, 8.8F));
                    points.Add(new PointF(16.1F, 8.8F));
                    points.Add(new PointF(16.1F, 8.5F));
                    points.Add(new PointF(5.5F, 8.5F));
                    points.Add(new PointF(5.5F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(5.2F, 10.4F));
                    points.Add(new PointF(5.2F, 19.3F));
                    points.Add(new PointF(5.5F, 19.3F));
                    points.Add(new PointF(5.5F, 10.7F));
                    points.Add(new PointF(16.1F, 10.7F));
                    points.Add(new PointF(16.1F, 10.4F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 18.9F, 0.2F, 0F);
                    break;

                case RoadType.GueterwegLokaleUmleitung:
                    // The road is given as two rings in one list, with capacity 2 for exactly
                    // those. First comes the outer outline, which widens the road leftwards from x
                    // 5.5 to 3.0 between y 4.1 and 15.1, tapering over 2.0 in y at each end.
                    // Second comes the island, from 4.5 to 5.5 between y 6.1 and 13.1.
                    List<List<PointF>> polygon = new List<List<PointF>>(2);
                    List<PointF> polygonOuter = new List<PointF>();
                    polygonOuter.Add(new PointF(5.5F, -0.1F));
                    polygonOuter.Add(new PointF(5.5F, 4.10F));
                    polygonOuter.Add(new PointF(3.0F, 6.10F));
                    polygonOuter.Add(new PointF(3.0F, 13.10F));
                    polygonOuter.Add(new PointF(5.5F, 15.10F));
                    polygonOuter.Add(new PointF(5.5F, 19.3F));
                    polygonOuter.Add(new PointF(8.0F, 19.3F));
                    polygonOuter.Add(new PointF(8.0F, -0.10F));
                    polygon.Add(polygonOuter);
                    List<PointF> polygonInner = new List<PointF>();
                    polygonInner.Add(new PointF(5.5F, 6.1F));
                    polygonInner.Add(new PointF(4.5F, 6.9F));
                    polygonInner.Add(new PointF(4.5F, 12.3F));
                    polygonInner.Add(new PointF(5.5F, 13.1F));
                    polygon.Add(polygonInner);
                    DrawPolygonWithHoles(g, polygon, penBorder, brushRoad);

                    // Centre line at 6.75, midway between the regular left edge 5.5 and the right
                    // edge 8.0. It runs straight past the widened stretch.
                    DrawStraightLine(g, 6.75F, -0.10F, 6.75F, 19.3F, penMiddleLine, 0.05F);

                    // Only the right side keeps a full-length sidewalk. On the left, three
                    // 0.3-wide curb pieces between 5.15 and 5.45 leave openings where the road
                    // widens.
                    DrawRectangle(g, 8.05F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    // The top piece ends in a slant that follows the taper. The taper falls 2.0 in
                    // y per 2.5 in x, so a 0.3 step left adds 0.3 × 2.0 / 2.5 = 0.24, and 4.10 +
                    // 0.24 = 4.34. The bottom piece mirrors this at 15.1 - 0.24 = 14.86.
                    points.Clear();
                    points.Add(new PointF(5.45F, -0.1F));
                    points.Add(new PointF(5.45F, 4.10F));
                    points.Add(new PointF(5.15F, 4.34F));
                    points.Add(new PointF(5.15F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // The middle piece lines the island's right side. Its ends slant along the
                    // island's 0.8-per-1.0 taper, so 0.3 to the left moves 0.24 in y (6.20 to
                    // 6.44, 13.0 to 12.76).
                    points.Clear();
                    points.Add(new PointF(5.45F, 6.20F));
                    points.Add(new PointF(5.45F, 13F));
                    points.Add(new PointF(5.15F, 12.76F));
                    points.Add(new PointF(5.15F, 6.44F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(5.45F, 15.1F));
                    points.Add(new PointF(5.45F, 19.30F));
                    points.Add(new PointF(5.15F, 19.30F));
                    points.Add(new PointF(5.15F, 14.86F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);
                    break;

                // Widening without an island: the outline bulges left only to x 4.0 between y 4.1
                // and 15.1. A dotted line then marks the regular edge position x 5.5 across the
                // widened stretch.
                case RoadType.GueterwegVerbreiterung:
                    points.Clear();
                    points.Add(new PointF(5.5F, -0.1F));
                    points.Add(new PointF(5.5F, 4.10F));
                    points.Add(new PointF(4.0F, 6.10F));
                    points.Add(new PointF(4.0F, 13.10F));
                    points.Add(new PointF(5.5F, 15.10F));
                    points.Add(new PointF(5.5F, 19.3F));
                    points.Add(new PointF(8.0F, 19.3F));
                    points.Add(new PointF(8.0F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushRoad);

                    // Clone yields a separate Pen, so setting DashStyle here leaves the shared
                    // penBorder solid for every later drawing call.
                    Pen penBorder2 = (Pen)penBorder.Clone();
                    penBorder2.DashStyle = DashStyle.Dot;
                    DrawStraightLine(g, 5.50F, 4.10F, 5.5F, 15.10F, penBorder2, 0.075F);

                    DrawStraightLine(g, 6.75F, -0.10F, 6.75F, 19.3F, penMiddleLine, 0.05F);

                    DrawRectangle(g, 8.05F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    // The taper here is steeper: from 5.5 to 4.0 over y 4.1 to 6.1 is 2.0 in y per
                    // 1.5 in x. A 0.3 step left therefore adds 0.3 × 2.0 / 1.5 = 0.4, giving 4.10
                    // + 0.4 = 4.50 at the top and 15.1 - 0.4 = 14.7 at the bottom.
                    points.Clear();
                    points.Add(new PointF(5.45F, -0.1F));
                    points.Add(new PointF(5.45F, 4.10F));
                    points.Add(new PointF(5.15F, 4.50F));
                    points.Add(new PointF(5.15F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(5.45F, 15.1F));
                    points.Add(new PointF(5.45F, 19.30F));
                    points.Add(new PointF(5.15F, 19.30F));
                    points.Add(new PointF(5.15F, 14.7F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);
                    break;

                case RoadType.GueterwegUmleitung:
                    // Like GueterwegLokaleUmleitung, plus an arm that leaves the widening to the
                    // left edge between y 11.0 and 12.5, merged into the same outer ring. These
                    // locals carry the suffix 2 because the earlier case has already declared
                    // polygon, polygonOuter and polygonInner in this switch.
                    List<List<PointF>> polygon2 = new List<List<PointF>>(2);
                    List<PointF> polygon2Outer = new List<PointF>();
                    polygon2Outer.Add(new PointF(5.5F, -0.1F));
                    polygon2Outer.Add(new PointF(5.5F, 4.10F));
                    polygon2Outer.Add(new PointF(3.0F, 6.10F));
                    polygon2Outer.Add(new PointF(3.0F, 11.0F));
                    polygon2Outer.Add(new PointF(-0.10F, 11.0F));
                    polygon2Outer.Add(new PointF(-0.10F, 12.5F));
                    polygon2Outer.Add(new PointF(3.0F, 12.5F));
                    polygon2Outer.Add(new PointF(3.0F, 13.1F));
                    polygon2Outer.Add(new PointF(5.5F, 15.10F));
                    polygon2Outer.Add(new PointF(5.5F, 19.3F));
                    polygon2Outer.Add(new PointF(8.0F, 19.3F));
                    polygon2Outer.Add(new PointF(8.0F, -0.10F));
                    polygon2.Add(polygon2Outer);
                    List<PointF> polygon2Inner = new List<PointF>();
                    polygon2Inner.Add(new PointF(5.5F, 6.1F));
                    polygon2Inner.Add(new PointF(4.5F, 6.9F));
                    polygon2Inner.Add(new PointF(4.5F, 12.3F));
                    polygon2Inner.Add(new PointF(5.5F, 13.1F));
                    polygon2.Add(polygon2Inner);
                    DrawPolygonWithHoles(g, polygon2, penBorder, brushRoad);

                    DrawStraightLine(g, 6.75F, -0.10F, 6.75F, 19.3F, penMiddleLine, 0.05F);

                    DrawRectangle(g, 8.05F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    // The upper left curb becomes one long piece. It runs down beside the road,
                    // around the widening's upper taper, and along the top of the arm to the left
                    // edge.
                    points.Clear();
                    points.Add(new PointF(5.45F, -0.1F));
                    points.Add(new PointF(5.45F, 4.10F));
                    points.Add(new PointF(2.95F, 6.10F));
                    points.Add(new PointF(2.95F, 10.95F));
                    points.Add(new PointF(-0.1F, 10.95F));
                    points.Add(new PointF(-0.1F, 10.65F));
                    points.Add(new PointF(2.65F, 10.65F));
                    points.Add(new PointF(2.65F, 5.90F));
                    points.Add(new PointF(5.15F, 3.9F));
                    points.Add(new PointF(5.15F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // Unlike the local variant, this piece covers the whole island, inset 0.05
                    // from its outline on every side (4.55 to 5.45).
                    points.Clear();
                    points.Add(new PointF(5.45F, 6.20F));
                    points.Add(new PointF(5.45F, 13F));
                    points.Add(new PointF(4.55F, 12.3F));
                    points.Add(new PointF(4.55F, 6.9F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // The lower curb mirrors the upper one: up from the bottom edge, around the
                    // lower taper, and along the arm's bottom edge at y 12.55 to 12.85.
                    points.Clear();
                    points.Add(new PointF(5.45F, 15.1F));
                    points.Add(new PointF(5.45F, 19.30F));
                    points.Add(new PointF(5.15F, 19.30F));
                    points.Add(new PointF(5.15F, 15.3F));
                    points.Add(new PointF(2.65F, 13.3F));
                    points.Add(new PointF(2.65F, 12.85F));
                    points.Add(new PointF(-0.1F, 12.85F));
                    points.Add(new PointF(-0.1F, 12.55F));
                    points.Add(new PointF(2.95F, 12.55F));
                    points.Add(new PointF(2.95F, 13.1F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);
                    break;

                // Roundabout with four 1.0-wide arms reaching all four edges. The vertical arms
                // lie between x 10.0 and 11.0, the horizontal ones between y 9.0 and 10.0, and all
                // flare out towards the centre at (10.5, 9.5). This layout draws no sidewalks.
                case RoadType.Kreisverkehr:
                    points.Clear();
                    points.Add(new PointF(11.00F, -0.10F));
                    points.Add(new PointF(11.25F, 7.50F));
                    points.Add(new PointF(12.00F, 8.00F));
                    points.Add(new PointF(12.50F, 8.75F));
                    points.Add(new PointF(16.10F, 9.00F));
                    points.Add(new PointF(16.10F, 10.00F));
                    points.Add(new PointF(12.50F, 10.25F));
                    points.Add(new PointF(12.00F, 11.00F));
                    points.Add(new PointF(11.25F, 11.50F));
                    points.Add(new PointF(11.00F, 19.30F));
                    points.Add(new PointF(10.00F, 19.30F));
                    points.Add(new PointF(9.75F, 11.50F));
                    points.Add(new PointF(9.00F, 11.00F));
                    points.Add(new PointF(8.50F, 10.25F));
                    points.Add(new PointF(-0.1F, 10.00F));
                    points.Add(new PointF(-0.1F, 9.00F));
                    points.Add(new PointF(8.50F, 8.75F));
                    points.Add(new PointF(9.00F, 8.00F));
                    points.Add(new PointF(9.75F, 7.50F));
                    points.Add(new PointF(10.00F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushRoad);

                    // Work zone over the right part of the junction, from x 10.7 rightwards
                    // between y 5 and 14, following the roundabout outline out to x 15.0. It is
                    // filled white first, so brushArbeitsbereich is laid over white instead of the
                    // road fill. No outline pen is given.
                    points.Clear();
                    points.Add(new PointF(10.7F, 5.00F));
                    points.Add(new PointF(11.1F, 5.00F));
                    points.Add(new PointF(11.25F, 7.50F));
                    points.Add(new PointF(12.00F, 8.00F));
                    points.Add(new PointF(12.50F, 8.75F));
                    points.Add(new PointF(15.00F, 9.00F));
                    points.Add(new PointF(15.00F, 10.00F));
                    points.Add(new PointF(12.50F, 10.25F));
                    points.Add(new PointF(12.00F, 11.00F));
                    points.Add(new PointF(11.25F, 11.5F));
                    points.Add(new PointF(11.10F, 14.00F));
                    points.Add(new PointF(10.70F, 14.00F));
                    DrawPolygon(g, points, null, Brushes.White);
                    DrawPolygon(g, points, null, brushArbeitsbereich);

                    // Small triangle below the work zone, from y 14.0 to 14.5, filled with the
                    // same two passes but using brushSicherheitsbereich.
                    points.Clear();
                    points.Add(new PointF(11.10F, 14.00F));
                    points.Add(new PointF(10.70F, 14.00F));
                    points.Add(new PointF(11.10F, 14.5F));
                    DrawPolygon(g, points, null, Brushes.White);
                    DrawPolygon(g, points, null, brushSicherheitsbereich);

                    // Central island: two discs centred where the arms meet. The larger white one
                    // (3 vs 2.5) is drawn first, so a white ring stays visible around the green
                    // disc. Both are drawn after the work zone and cover its part of the centre.
                    DrawCircle(g, 10.5F, 9.5F, 3F, Pens.Black, Brushes.White);
                    DrawCircle(g, 10.5F, 9.5F, 2.5F, Pens.Black, Brushes.Green);

                    // Four white splitter islands, one per arm: left from x 6.5 to 8.5, top from y
                    // 5.5 to 7.5, bottom from 11.5 to 13.5, right from 14.5 to 12.5. Each is 0.5
                    // wide at the end nearer the centre and 0.4 at the outer end.
                    points.Clear();
                    points.Add(new PointF(6.5F, 9.3F));
                    points.Add(new PointF(8.5F, 9.25F));
                    points.Add(new PointF(8.5F, 9.75F));
                    points.Add(new PointF(6.5F, 9.7F));
                    DrawPolygon(g, points, Pens.Black, Brushes.White);

                    points.Clear();
                    points.Add(new PointF(10.3F, 5.5F));
                    points.Add(new PointF(10.7F, 5.5F));
                    points.Add(new PointF(10.75F, 7.5F));
                    points.Add(new PointF(10.25F, 7.5F));
                    DrawPolygon(g, points, Pens.Black, Brushes.White);

                    points.Clear();
                    points.Add(new PointF(10.25F, 11.5F));
                    points.Add(new PointF(10.75F, 11.5F));
                    points.Add(new PointF(10.7F, 13.5F));
                    points.Add(new PointF(10.3F, 13.5F));
                    DrawPolygon(g, points, Pens.Black, Brushes.White);

                    points.Clear();
                    points.Add(new PointF(12.5F, 9.25F));
                    points.Add(new PointF(14.5F, 9.30F));
                    points.Add(new PointF(14.5F, 9.70F));
                    points.Add(new PointF(12.5F, 9.75F));
                    DrawPolygon(g, points, Pens.Black, Brushes.White);

                    // Each centre line runs from its edge to 0.1 short of the matching splitter
                    // island: 6.4 vs 6.5, 5.4 vs 5.5, 14.6 vs 14.5, 13.6 vs 13.5.
                    DrawStraightLine(g, -0.1F, 9.5F, 6.4F, 9.5F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 10.5F, -0.10F, 10.5F, 5.4F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 14.6F, 9.5F, 16.1F, 9.5F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 10.5F, 13.6F, 10.5F, 19.1F, penMiddleLine, 0.05F);

                    // Symbol pairs at three arm ends, smaller than on the straight roads (0.15
                    // instead of 0.2). The right arm end at x 16.1 gets none.
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 10.1F, 18.9F, 0.15F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 10.6F, 18.9F, 0.15F, 0F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 10.1F, 0.05F, 0.15F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 10.6F, 0.05F, 0.15F, 0F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 0F, 9.7F, 0.15F, 90F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 0F, 9.2F, 0.15F, 270F);

                    // Black polylines sketch a route along the left side. One runs from the bottom
                    // arm at (10.05, 13.6) round to the left arm at y 9.95. The next runs from the
                    // top arm at (10.05, 5.4) to the left arm at y 9.05. A short link at x 8.75
                    // joins the two.
                    points.Clear();
                    points.Add(new PointF(10.05F, 13.6F));
                    points.Add(new PointF(10.00F, 11.25F));
                    points.Add(new PointF(9.40F, 11.00F));
                    points.Add(new PointF(9.00F, 10.50F));
                    points.Add(new PointF(8.75F, 10.00F));
                    points.Add(new PointF(6.40F, 9.95F));
                    DrawLine(g, points, penBlack, 0.04F);

                    points.Clear();
                    points.Add(new PointF(10.05F, 5.40F));
                    points.Add(new PointF(10.00F, 7.75F));
                    points.Add(new PointF(9.40F, 8.00F));
                    points.Add(new PointF(9.00F, 8.50F));
                    points.Add(new PointF(8.75F, 9.00F));
                    points.Add(new PointF(6.40F, 9.05F));
                    DrawLine(g, points, penBlack, 0.04F);

                    points.Clear();
                    points.Add(new PointF(8.75F, 9.05F));
                    points.Add(new PointF(8.75F, 9.95F));
                    DrawLine(g, points, penBlack, 0.04F);

                    // Arrowheads are triangles with half-width arrowx and length arrowy. For the
                    // first, the tip (10.05, 13.7) sits 0.1 beyond the line end at 13.6, and the
                    // base corners are (9.93, 13.45) and (10.17, 13.45).
                    float arrowx = 0.12F;
                    float arrowy = 0.25F;

                    points.Clear();
                    points.Add(new PointF(10.05F - arrowx, 13.7F - arrowy));
                    points.Add(new PointF(10.05F, 13.7F));
                    points.Add(new PointF(10.05F + arrowx, 13.7F - arrowy));
                    DrawPolygon(g, points, null, Brushes.Black);

                    points.Clear();
                    points.Add(new PointF(10.05F - arrowx, 5.3F + arrowy));
                    points.Add(new PointF(10.05F, 5.3F));
                    points.Add(new PointF(10.05F + arrowx, 5.3F + arrowy));
                    DrawPolygon(g, points, null, Brushes.Black);

                    // For the two horizontal heads the two values swap roles. The tip is at x 6.3,
                    // 0.1 past the line ends at 6.40, and the base lies 0.25 to the right at 6.55,
                    // with corners 0.12 above and below.
                    points.Clear();
                    points.Add(new PointF(6.3F + arrowy, 9.05F - arrowx));
                    points.Add(new PointF(6.3F, 9.05F));
                    points.Add(new PointF(6.3F + arrowy, 9.05F + arrowx));
                    DrawPolygon(g, points, null, Brushes.Black);

                    points.Clear();
                    points.Add(new PointF(6.3F + arrowy, 9.95F - arrowx));
                    points.Add(new PointF(6.3F, 9.95F));
                    points.Add(new PointF(6.3F + arrowy, 9.95F + arrowx));
                    DrawPolygon(g, points, null, Brushes.Black);
                    break;

                #endregion simple road fragments

                #region Umleitungen

                // Straight road where traffic is routed around a work zone on the right side. The
                // right sidewalk stops at y 5.0 (-0.10 + 5.1) and restarts at 14.0, leaving the
                // stretch between them open.
                case RoadType.Umleitung1:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);
                    DrawRectangle(g, 3.65F, -0.10F, 1.5F, 19.3F, penBorder, brushRoad);
                    DrawStraightLine(g, 4.4F, -0.1F, 4.4F, 19.3F, penMiddleLine, 0.05F);
                    DrawRectangle(g, 5.20F, -0.10F, 0.3F, 5.1F, penBorder, brushSidewalk);
                    DrawRectangle(g, 5.20F, 14F, 0.3F, 5.3F, penBorder, brushSidewalk);

                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 18.9F, 0.2F, 0F);
                    // This case adds a second pair of symbols, so each lane has one symbol at both
                    // the top and the bottom of the strip.
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 18.9F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 0F, 0.2F, 0F);

                    // Triangle from (3.65, 11.5) to (5.15, 11.5) to (3.65, 13.0), below the work
                    // zone. The work zone itself covers the whole carriageway from y 8.0 to 11.5.
                    // Both shapes are filled white first, then with their own brush.
                    points.Clear();
                    points.Add(new PointF(3.65F, 11.5F));
                    points.Add(new PointF(5.15F, 11.5F));
                    points.Add(new PointF(3.65F, 13F));
                    DrawPolygon(g, points, null, Brushes.White);
                    DrawPolygon(g, points, null, brushSicherheitsbereich);

                    DrawRectangle(g, 3.65F, 8F, 1.5F, 3.5F, null, Brushes.White);
                    DrawRectangle(g, 3.65F, 8F, 1.5F, 3.5F, null, brushArbeitsbereich);

                    // Three red curves, one per lane line (3.65, 4.40, 5.15), each shifted 1.5
                    // further right than its start. The first passes the work zone's corners at
                    // (5.15, 11.5) and (5.15, 7.5); the others bow out to 5.9 and 6.65. All run
                    // from y 15 back to y 4.
                    points.Clear();
                    points.Add(new PointF(3.65F, 15F));
                    points.Add(new PointF(3.65F, 14F));
                    points.Add(new PointF(3.65F, 13F));
                    points.Add(new PointF(5.15F, 11.5F));
                    points.Add(new PointF(5.22F, 9.5F));
                    points.Add(new PointF(5.15F, 7.5F));
                    points.Add(new PointF(3.65F, 6F));
                    points.Add(new PointF(3.65F, 5F));
                    points.Add(new PointF(3.65F, 4F));
                    DrawCurve(g, points, penRed, 0.04F, 0.2F);

                    points.Clear();
                    points.Add(new PointF(4.40F, 15F));
                    points.Add(new PointF(4.40F, 13.5F));
                    points.Add(new PointF(5.9F, 12F));
                    points.Add(new PointF(5.9F, 7F));
                    points.Add(new PointF(4.40F, 5.50F));
                    points.Add(new PointF(4.40F, 4F));
                    DrawCurve(g, points, penRed, 0.04F, 0.2F);

                    points.Clear();
                    points.Add(new PointF(5.15F, 15F));
                    points.Add(new PointF(5.15F, 14F));
                    points.Add(new PointF(6.65F, 12.5F));
                    points.Add(new PointF(6.65F, 6.50F));
                    points.Add(new PointF(5.15F, 5.0F));
                    points.Add(new PointF(5.15F, 4F));
                    DrawCurve(g, points, penRed, 0.04F, 0.2F);

                    // Ground markings continue the centre-line position 4.40 beyond the red
                    // curves: upward from 4.0 to 2.7, and downward from 15.0 to 16.3.
                    DrawStraightLine(g, 4.40F, 4.0F, 4.40F, 2.7F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 4.40F, 15F, 4.40F, 16.30F, penUmleitungBoden, 0.05F);

                    if (!String.IsNullOrEmpty(absSettings.Strasse))
                    {
                        float fontSize = 0.3F;
                        float posX = 3.8F;
                        if (absSettings.Strasse.Length > 20)
                            fontSize = 0.25F;
                        DrawStringRot270(g, posX, 0.3F, fontSize, absSettings.Strasse, dpi);
                    }
                    break;

                // Main road with a rectangular loop to the right. The road outline leaves at y
                // 4.0, runs out to x 11.15 and returns at y 13.2. One sidewalk outline follows the
                // loop's outer side, 0.05 away.
                case RoadType.Umleitung2:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(3.65F, -0.10F));
                    points.Add(new PointF(5.15F, -0.10F));
                    points.Add(new PointF(5.15F, 4F));
                    points.Add(new PointF(11.15F, 4F));
                    points.Add(new PointF(11.15F, 13.20F));
                    points.Add(new PointF(5.15F, 13.2F));
                    points.Add(new PointF(5.15F, 19.3F));
                    points.Add(new PointF(3.65F, 19.3F));
                    DrawPolygon(g, points, penBorder, brushRoad);

                    points.Clear();
                    points.Add(new PointF(5.2F, -0.1F));
                    points.Add(new PointF(5.5F, -0.1F));
                    points.Add(new PointF(5.5F, 3.65F));
                    points.Add(new PointF(11.5F, 3.65F));
                    points.Add(new PointF(11.5F, 13.55F));
                    points.Add(new PointF(5.5F, 13.55F));
                    points.Add(new PointF(5.5F, 19.3F));
                    points.Add(new PointF(5.2F, 19.30F));
                    points.Add(new PointF(5.2F, 13.25F));
                    points.Add(new PointF(11.2F, 13.25F));
                    points.Add(new PointF(11.2F, 3.95F));
                    points.Add(new PointF(5.2F, 3.95F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // Three nested rectangles form the enclosed island: a white base, a
                    // sidewalk-coloured rectangle inset by 0.05, and a white centre inset by a
                    // further 0.3. This leaves a 0.3-wide curb ring (5.2 + 0.3 = 5.5, 5.55 + 0.3 =
                    // 5.85).
                    DrawRectangle(g, 5.15F, 5.50F, 4.5F, 6.30F, penBorder, Brushes.White);
                    DrawRectangle(g, 5.2F, 5.55F, 4.4F, 6.20F, penBorder, brushSidewalk);
                    DrawRectangle(g, 5.5F, 5.85F, 3.8F, 5.60F, penBorder, Brushes.White);

                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 18.9F, 0.2F, 0F);

                    // The centre line runs over the whole strip. The work-zone rectangle drawn
                    // right after it covers the line from y 6.0 to 11.3 in the right lane (4.41 to
                    // 5.16); reversing the two calls would leave the line visible through the
                    // zone.
                    DrawStraightLine(g, 4.4F, -0.1F, 4.4F, 19.30F, penMiddleLine, 0.05F);
                    DrawRectangle(g, 4.41F, 6F, 0.75F, 5.30F, null, Brushes.White);
                    DrawRectangle(g, 4.41F, 6F, 0.75F, 5.30F, null, brushArbeitsbereich);
                    break;

                // Block layout: two vertical roads (3.65–5.15 and 9.65–11.15) joined by cross
                // roads at y 4.0–5.5 and 13.2–14.7, which also continue to the right edge. The
                // enclosed block gets the same three-rectangle island as Umleitung2, only taller.
                case RoadType.Umleitung3:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(3.65F, -0.10F));
                    points.Add(new PointF(5.15F, -0.10F));
                    points.Add(new PointF(5.15F, 4F));
                    points.Add(new PointF(9.65F, 4F));
                    points.Add(new PointF(9.65F, -0.10F));
                    points.Add(new PointF(11.15F, -0.10F));
                    points.Add(new PointF(11.15F, 4F));
                    points.Add(new PointF(16.10F, 4F));
                    points.Add(new PointF(16.10F, 5.50F));
                    points.Add(new PointF(11.15F, 5.5F));
                    points.Add(new PointF(11.15F, 13.20F));
                    points.Add(new PointF(16.10F, 13.20F));
                    points.Add(new PointF(16.10F, 14.7F));
                    points.Add(new PointF(11.15F, 14.7F));
                    points.Add(new PointF(11.15F, 19.30F));
                    points.Add(new PointF(9.65F, 19.30F));
                    points.Add(new PointF(9.65F, 14.7F));
                    points.Add(new PointF(5.15F, 14.7F));
                    points.Add(new PointF(5.15F, 19.30F));
                    points.Add(new PointF(3.65F, 19.30F));
                    DrawPolygon(g, points, penBorder, brushRoad);

                    // Five sidewalk polygons edge the remaining corners, each 0.3 wide and 0.05
                    // off the road: one between the two vertical roads above the upper cross road,
                    // two along the right vertical road, one to its lower right, and one between
                    // the roads at the bottom.
                    points.Clear();
                    points.Add(new PointF(5.2F, -0.1F));
                    points.Add(new PointF(5.5F, -0.1F));
                    points.Add(new PointF(5.5F, 3.65F));
                    points.Add(new PointF(9.3F, 3.65F));
                    points.Add(new PointF(9.3F, -0.1F));
                    points.Add(new PointF(9.6F, -0.1F));
                    points.Add(new PointF(9.6F, 3.95F));
                    points.Add(new PointF(5.2F, 3.95F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(11.2F, -0.1F));
                    points.Add(new PointF(11.5F, -0.1F));
                    points.Add(new PointF(11.5F, 3.65F));
                    points.Add(new PointF(16.1F, 3.65F));
                    points.Add(new PointF(16.1F, 3.95F));
                    points.Add(new PointF(11.2F, 3.95F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(16.1F, 5.55F));
                    points.Add(new PointF(16.1F, 5.85F));
                    points.Add(new PointF(11.5F, 5.85F));
                    points.Add(new PointF(11.5F, 12.85F));
                    points.Add(new PointF(16.1F, 12.85F));
                    points.Add(new PointF(16.1F, 13.15F));
                    points.Add(new PointF(11.2F, 13.15F));
                    points.Add(new PointF(11.2F, 5.55F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(16.1F, 14.75F));
                    points.Add(new PointF(16.1F, 15.05F));
                    points.Add(new PointF(11.5F, 15.05F));
                    points.Add(new PointF(11.5F, 19.30F));
                    points.Add(new PointF(11.2F, 19.30F));
                    points.Add(new PointF(11.2F, 14.75F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(5.2F, 19.3F));
                    points.Add(new PointF(5.5F, 19.3F));
                    points.Add(new PointF(5.5F, 15.05F));
                    points.Add(new PointF(9.3F, 15.05F));
                    points.Add(new PointF(9.3F, 19.3F));
                    points.Add(new PointF(9.6F, 19.3F));
                    points.Add(new PointF(9.6F, 14.75F));
                    points.Add(new PointF(5.2F, 14.75F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    DrawRectangle(g, 5.15F, 5.50F, 4.5F, 7.70F, penBorder, Brushes.White);
                    DrawRectangle(g, 5.2F, 5.55F, 4.4F, 7.60F, penBorder, brushSidewalk);
                    DrawRectangle(g, 5.5F, 5.85F, 3.8F, 7F, penBorder, Brushes.White);

                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 18.9F, 0.2F, 0F);

                    // Centre lines break at every junction, each stopping 0.5 before the crossing
                    // road's edge (3.50 vs 4.0, 6.0 vs 5.5, 12.7 vs 13.2, 15.2 vs 14.7). The
                    // cross-road lines at y 4.75 and 13.95 start 0.5 inside the edges 5.15 and
                    // 11.15, and stop 0.5 short of 9.65.
                    DrawStraightLine(g, 4.4F, -0.1F, 4.4F, 3.50F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 10.4F, -0.1F, 10.4F, 3.50F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 10.4F, 6F, 10.4F, 12.7F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 10.4F, 15.2F, 10.4F, 19.30F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 4.4F, 15.2F, 4.4F, 19.30F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 5.65F, 4.75F, 9.15F, 4.75F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 5.65F, 13.95F, 9.15F, 13.95F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 11.65F, 4.75F, 16.10F, 4.75F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 11.65F, 13.95F, 16.10F, 13.95F, penMiddleLine, 0.05F);

                    // Work zone across the whole left vertical road, from y 6.0 to 9.8: white
                    // first, then brushArbeitsbereich.
                    DrawRectangle(g, 3.60F, 6F, 1.5F, 3.8F, null, Brushes.White);
                    DrawRectangle(g, 3.6F, 6F, 1.5F, 3.8F, null, brushArbeitsbereich);

                    // Turn markings at the upper-left junction: two arcs around (5.1, 4.0) with
                    // size values 1.5 and 3.0. Short stubs connect them to the cross road's centre
                    // line at y 4.75 and edge at y 5.5, and to x 3.6 and 4.35 above y 4.0.
                    DrawCircleArc(g, 5.1F, 4.0F, 1.5F, 90F, 90F, penUmleitungBoden, 0.05F);
                    DrawCircleArc(g, 5.1F, 4.0F, 3.0F, 90F, 90F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 5.1F, 4.75F, 5.6F, 4.75F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 5.1F, 5.50F, 5.6F, 5.5F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 3.6F, 3.5F, 3.6F, 4.0F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 4.35F, 3.5F, 4.35F, 4.0F, penUmleitungBoden, 0.05F);

                    // The same set is repeated around (5.1, 14.7) for the lower-left junction,
                    // with the first angle value changed from 90 to 180.
                    DrawCircleArc(g, 5.1F, 14.7F, 1.5F, 180F, 90F, penUmleitungBoden, 0.05F);
                    DrawCircleArc(g, 5.1F, 14.7F, 3F, 180F, 90F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 5.1F, 13.2F, 5.6F, 13.2F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 5.1F, 13.95F, 5.6F, 13.95F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 3.6F, 14.7F, 3.6F, 15.2F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 4.35F, 14.7F, 4.35F, 15.2F, penUmleitungBoden, 0.05F);
                    break;

                case RoadType.Umleitung4:
                    // Umleitung3 is drawn first with the default flags, then markings for the
                    // right vertical road are added on top. The recursion goes only one level
                    // deep, because the Umleitung3 case does not call DrawRoad.
                    DrawRoad(g, RoadType.Umleitung3, absSettings);
                    // Arcs around the island's right-hand corners (9.65, 5.5) and (9.65, 13.2),
                    // each with two stubs. The stubs close the gaps between the island-side
                    // cross-road line ends at 9.15 and the vertical centre-line ends at 6.0 and
                    // 12.7.
                    DrawCircleArc(g, 9.65F, 5.5F, 1.5F, 270F, 90F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 9.15F, 4.75F, 9.65F, 4.75F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 10.40F, 6F, 10.40F, 5.50F, penUmleitungBoden, 0.05F);

                    DrawCircleArc(g, 9.65F, 13.2F, 1.5F, 0F, 90F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 9.15F, 13.95F, 9.65F, 13.95F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 10.40F, 12.7F, 10.40F, 13.20F, penUmleitungBoden, 0.05F);

                    // Orange corner lines run from a broken centre-line end along the road edge to
                    // a corner. Example: from (10.4, 3.5) down to (10.4, 4.0), then left to the
                    // corner at (9.65, 4.0).
                    points.Clear();
                    points.Add(new PointF(10.4F, 3.5F));
                    points.Add(new PointF(10.4F, 4F));
                    points.Add(new PointF(9.65F, 4.00F));
                    DrawLine(g, points, penOrange, 0.05F);

                    points.Clear();
                    points.Add(new PointF(11.15F, 4.00F));
                    points.Add(new PointF(11.15F, 4.75F));
                    points.Add(new PointF(11.65F, 4.75F));
                    DrawLine(g, points, penOrange, 0.05F);

                    points.Clear();
                    points.Add(new PointF(11.15F, 13.2F));
                    points.Add(new PointF(11.15F, 13.95F));
                    points.Add(new PointF(11.65F, 13.95F));
                    DrawLine(g, points, penOrange, 0.05F);

                    points.Clear();
                    points.Add(new PointF(10.4F, 15.2F));
                    points.Add(new PointF(10.4F, 14.7F));
                    points.Add(new PointF(11.15F, 14.7F));
                    DrawLine(g, points, penOrange, 0.05F);
                    break;

                // T-junction on the right, with the arm between y 8.5 and 10.0. The main road's
                // centre line is cut between 7.5 and 10.5, and turn markings lead from the lower
                // main road into the arm. Unlike T_KreuzungRechts, this case draws no street
                // names.
                case RoadType.Umleitung5:
                    DrawRectangle(g, 3.30F, -0.10F, 0.3F, 19.3F, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(3.65F, -0.10F));
                    points.Add(new PointF(3.65F, 19.30F));
                    points.Add(new PointF(5.15F, 19.30F));
                    points.Add(new PointF(5.15F, 10F));
                    points.Add(new PointF(16.1F, 10F));
                    points.Add(new PointF(16.1F, 8.5F));
                    points.Add(new PointF(5.15F, 8.5F));
                    points.Add(new PointF(5.15F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushRoad);

                    DrawStraightLine(g, 4.4F, -0.1F, 4.4F, 7.50F, penMiddleLine, 0.05F);
                    // The lower piece is drawn from the bottom edge up to 10.5. The arm's line
                    // starts at 5.65, 0.5 past the road edge.
                    DrawStraightLine(g, 4.4F, 19.3F, 4.4F, 10.50F, penMiddleLine, 0.05F);
                    DrawStraightLine(g, 5.65F, 9.25F, 16.1F, 9.25F, penMiddleLine, 0.05F);

                    points.Clear();
                    points.Add(new PointF(5.2F, -0.1F));
                    points.Add(new PointF(5.2F, 8.45F));
                    points.Add(new PointF(16.1F, 8.45F));
                    points.Add(new PointF(16.1F, 8.15F));
                    points.Add(new PointF(5.5F, 8.15F));
                    points.Add(new PointF(5.5F, -0.10F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    points.Clear();
                    points.Add(new PointF(5.2F, 10.05F));
                    points.Add(new PointF(5.2F, 19.3F));
                    points.Add(new PointF(5.5F, 19.3F));
                    points.Add(new PointF(5.5F, 10.35F));
                    points.Add(new PointF(16.1F, 10.35F));
                    points.Add(new PointF(16.1F, 10.05F));
                    DrawPolygon(g, points, penBorder, brushSidewalk);

                    // Arcs around (5.15, 10.0), where the arm's lower edge meets the main road's
                    // right edge. Stubs join them to the arm's edge at y 8.5 and its centre line
                    // at 9.25, and to x 3.65 and 4.4 just below y 10.0.
                    DrawCircleArc(g, 5.15F, 10F, 1.5F, 180F, 90F, penUmleitungBoden, 0.05F);
                    DrawCircleArc(g, 5.15F, 10F, 3.0F, 180F, 90F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 5.15F, 8.5F, 5.65F, 8.5F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 3.65F, 10F, 3.65F, 10.5F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 5.15F, 9.25F, 5.65F, 9.25F, penUmleitungBoden, 0.05F);
                    DrawStraightLine(g, 4.4F, 10F, 4.4F, 10.5F, penUmleitungBoden, 0.05F);
                    // Orange marks close the upper main road: a vertical line from the centre
                    // line's end at 7.5 down to 8.5, and a thicker (0.08) line across the left
                    // lane at y 8.5, from 3.65 to 4.4.
                    DrawStraightLine(g, 4.4F, 7.50F, 4.4F, 8.5F, penOrange, 0.05F);
                    DrawStraightLine(g, 3.65F, 8.5F, 4.4F, 8.5F, penOrange, 0.08F);

                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeil], 3.825F, 0.05F, 0.2F, 180F);
                    DrawSVGFixedHeight(g, dictBaustellenobjekte[Baustellensicherungsobjekt.FahrbahnPfeilSchwarz], 4.575F, 18.9F, 0.2F, 0F);
                    break;

                 #endregion Umleitungen
           }
       }
    }
}
