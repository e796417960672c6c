/*
 * Draws traffic plans into an 800 x 960 white bitmap through the static plan drawer. It checks
 * that the road, hatched work area, lane arrow, signs and legends appear where expected, and that
 * different plans or settings give different pixels. It also checks that plan enum values are
 * unique and non-zero. SetPlanSize is set before every draw because the plan size is static state.
 */
using System;
using System.Drawing;
using System.Linq;
using Xunit;
using SydeLio;
using Plan = SydeLio.SydeLio;

public class DrawRegelplanTests
{
    // 800 x 960 pixels give 50 pixels per plan unit on both axes (plan 16 x 19.2).
    static Bitmap Draw(Regelplan plan, ABSSettings settings)
    {
        var bmp = new Bitmap(800, 960);
        using (var g = Graphics.FromImage(bmp))
        {
            g.Clear(Color.White);
            Plan.SetPlanSize(800, 960);
            // Drawing at origin (0,0) puts plan point (x, y) at pixel (50x, 50y).
            Plan.DrawRegelplan(g, settings, plan, 0f, 0f);
        }
        return bmp;
    }

    static bool Dark(Color c) => c.R < 100 && c.G < 100 && c.B < 100;

    /// <summary>
    /// Counts dark pixels in a rectangle given in plan units, turning each edge into pixels by × 50
    /// and truncation; x 4.8 with w 0.35 covers columns 240 to 256.
    /// </summary>
    static int DarkIn(Bitmap b, float x, float y, float w, float h)
    {
        int n = 0;
        for (int px = (int)(x * 50); px < (int)((x + w) * 50); px++)
            for (int py = (int)(y * 50); py < (int)((y + h) * 50); py++)
                if (Dark(b.GetPixel(px, py))) n++;
        return n;
    }

    /// <summary>
    /// Compares every second pixel in both directions, a quarter of them, which is enough to tell
    /// two drawings apart. Both bitmaps must be at least a's size.
    /// </summary>
    static bool Same(Bitmap a, Bitmap b)
    {
        for (int x = 0; x < a.Width; x += 2)
            for (int y = 0; y < a.Height; y += 2)
                if (a.GetPixel(x, y) != b.GetPixel(x, y)) return false;
        return true;
    }

    // Road, work area, signs and legends where the helpers put them on a straight road.
    static void AssertPlanParts(Bitmap b, bool speedSigns)
    {
        Assert.Equal(Color.FromArgb(220, 220, 220).ToArgb(), b.GetPixel(195, 850).ToArgb());   // left lane at (3.9, 17)
        int hatch = DarkIn(b, 4.8f, 4f, 0.35f, 3f);                                            // work area (4.4, 3.5) 0.8 x 4
        // The window is 17 columns × 150 rows = 2550 pixels, so the bound 17 × 150 - 100 rules out
        // an almost fully dark area.
        Assert.InRange(hatch, 100, 17 * 150 - 100);                                            // hatched, neither empty nor solid
        Assert.True(DarkIn(b, 3.8f, 0.05f, 0.06f, 0.2f) > 0);                                  // lane arrow turned 180° at (3.825, 0.05)
        // Dark pixels here must appear exactly when the flag says the road-works sign group is
        // drawn.
        Assert.Equal(speedSigns, DarkIn(b, 5.6f, 12.45f, 0.08f, 0.7f) > 0);                    // road-works sign of the group at (5.6, 12.4)
        Assert.True(DarkIn(b, 13.5f, 18.5f, 2f, 0.25f) > 0);                                   // "Arbeitsbereich" legend
        Assert.True(DarkIn(b, 13.19f, 15f, 0.04f, 2f) > 0);                                    // sign legend box at (13.2, 14.6)
    }

    [Fact]
    public void TwoPlansGiveTheirOwnDrawing()
    {
        var settings = new ABSSettings { Strasse = "Hauptstraße" };
        using (var freiland = Draw(Regelplan.RP_K1, settings))
        using (var lsa = Draw(Regelplan.L_3_VOR, settings))
        {
            AssertPlanParts(freiland, true);
            AssertPlanParts(lsa, false);
            Assert.False(Same(freiland, lsa));
        }
    }

    [Fact]
    public void SettingsChangeTheDrawing()
    {
        var ort = new ABSSettings { Strasse = "Hauptstraße", LageBaustelle = BaustelleLage.Ortsgebiet };
        // Freiland with option 16 draws the sign group and Ortsgebiet does not, as the flags
        // passed to AssertPlanParts below show.
        var frei = new ABSSettings { Strasse = "L 2", LageBaustelle = BaustelleLage.Freiland, Option16Beschraenkung50 = true };
        using (var a = Draw(Regelplan.L_1_2_VOR, ort))
        using (var b = Draw(Regelplan.L_1_2_VOR, frei))
        {
            AssertPlanParts(a, false);
            AssertPlanParts(b, true);
            Assert.False(Same(a, b));
        }
    }

    [Fact]
    public void EveryPlanHasItsOwnDatabaseId()
    {
        // Enum values serve as plan ids, so all must be distinct and none zero.
        var ids = Enum.GetValues(typeof(Regelplan)).Cast<int>().ToList();
        Assert.Equal(ids.Count, ids.Distinct().Count());
        Assert.DoesNotContain(0, ids);
    }
}
