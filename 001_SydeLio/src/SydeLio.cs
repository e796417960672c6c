/*
 * Holds the shared drawing resources of this static class: two dictionaries that map
 * Verkehrszeichen and Baustellensicherungsobjekt values to SVG documents, plus GDI+ pens, brushes
 * and a sign colour. The static constructor runs once, before any static member is first used. It
 * calls SetupVerkehrszeichen and then SetupBrushesAndPens, so every pen and brush assigned there
 * exists before drawing starts.
 */
using Svg;
using System.Drawing.Drawing2D;
using System.Collections.Generic;
using System.Drawing;

namespace SydeLio
{
    public static partial class SydeLio
    {
        private static Dictionary<Verkehrszeichen, SvgDocument> dictVerkehrszeichen = new Dictionary<Verkehrszeichen, SvgDocument>();

        private static Dictionary<Baustellensicherungsobjekt, SvgDocument> dictBaustellenobjekte = new Dictionary<Baustellensicherungsobjekt, SvgDocument>();

        private static Pen penMiddleLine;
        private static Pen penBaustellenmarkierung;
        private static Pen penGehWegBegrenzung;
        private static Pen penWhite;
        private static Pen penBlack;
        /// <summary>
        /// penRed and penOrange are built by field initializers, which run before the static
        /// constructor body, so SetupBrushesAndPens does not create them.
        /// </summary>
        private static Pen penRed = new Pen(Color.Red, 1f);
        private static Pen penOrange = new Pen(Color.DarkOrange, 1f);
        private static Pen penBorder;
        private static Pen penUmleitungBoden;
        private static Pen penBlack2;
        private static SolidBrush brushSidewalk;
        private static HatchBrush brushSicherheitsbereich;
        private static HatchBrush brushArbeitsbereich;
        private static SolidBrush brushRoad;
        private static SolidBrush brushRadWeg;
        private static Pen penWhiteStraightEnd;

        private static Color colYellowSign = Color.FromArgb(255, 241, 0);

        private const float PlanReferenceWidth = 16.0f;
        private const float PlanReferenceHeight = 19.2f;
        /// <summary>
        /// This is 16 / 19.2, about 0.833, so a plan is five sixths as wide as it is tall.
        /// </summary>
        private const float PlanAspectRatio = PlanReferenceWidth / PlanReferenceHeight;

        private static float fCurrentPlanWidth;
        private static float fCurrentPlanHeight;

        // test
        private static float testX;
        private static float testY;

        static SydeLio()
        {
            SetupVerkehrszeichen();
            SetupBrushesAndPens();
        }

        private static void SetupBrushesAndPens()
        {
            penMiddleLine = new Pen(Color.White, 1f);
            penMiddleLine.DashStyle = DashStyle.Custom;
            // Dash lengths scale with pen width; at width 1 this draws 5 units of line, then a
            // 6-unit gap.
            penMiddleLine.DashPattern = new float[] { 5f, 6f };

            penBaustellenmarkierung = new Pen(Color.Orange, 1f);
            penBaustellenmarkierung.DashStyle = DashStyle.Custom;
            penBaustellenmarkierung.DashPattern = new float[] { 8f, 2f };

            penGehWegBegrenzung = new Pen(Color.Red, 1f);
            penGehWegBegrenzung.DashStyle = DashStyle.Custom;
            penGehWegBegrenzung.StartCap = LineCap.Square;
            penGehWegBegrenzung.EndCap = LineCap.Square;
            // The short 0.8-on, 0.8-off pattern gives a dotted line; the square caps extend only
            // the two ends of the whole line.
            penGehWegBegrenzung.DashPattern = new float[] { 0.8f, 0.8f };

            penUmleitungBoden = new Pen(Color.DarkOrange, 1f);
            penUmleitungBoden.DashStyle = DashStyle.Dash;

            penWhite = new Pen(Color.White);
            // Triangle caps give pointed line ends, while penWhiteStraightEnd below uses flat caps
            // that stop exactly at the endpoints.
            penWhite.StartCap = LineCap.Triangle;
            penWhite.EndCap = LineCap.Triangle;

            penWhiteStraightEnd = new Pen(Color.White);
            penWhiteStraightEnd.StartCap = LineCap.Flat;
            penWhiteStraightEnd.EndCap = LineCap.Flat;

            penBlack = new Pen(Color.Black);
            penBlack.StartCap = LineCap.Triangle;
            penBlack.EndCap = LineCap.Triangle;

            penBlack2 = new Pen(Color.Black, 2);


            penBorder = new Pen(Color.DarkGray, 0.5f);


            // The grey shades are sidewalk 175, cycle path 210 and road 220, so the sidewalk is
            // drawn darkest.
            brushSidewalk = new SolidBrush(Color.FromArgb(175, 175, 175));

            // Both hatches have a transparent background, so the surface beneath stays visible;
            // Percent20 dots and SmallGrid lines tell the two areas apart.
            brushArbeitsbereich = new System.Drawing.Drawing2D.HatchBrush(HatchStyle.Percent20, Color.Black, Color.Transparent);
            brushSicherheitsbereich = new System.Drawing.Drawing2D.HatchBrush(HatchStyle.SmallGrid, Color.Black, Color.Transparent);
            brushRoad = new SolidBrush(Color.FromArgb(220, 220, 220));
            brushRadWeg = new SolidBrush(Color.FromArgb(210, 210, 210));
        }
    }
}
