/*
 * Renders one plan onto a GDI+ Graphics in plan units. DrawRegelplan turns the plan into a road
 * piece and a lane x, then draws the road. It then draws the work area unless that road draws its
 * own, then one sign group chosen by plan and settings, and finally the two legends. The drawing
 * helpers scale plan units by the current plan size, so that size must be set before drawing.
 */
using System.Drawing;

namespace SydeLio
{
    public static partial class SydeLio
    {
        /// <summary>
        /// Draws the given plan for the given settings at the size last passed to SetPlanSize: the
        /// road piece the plan is built on, the work and safety areas, the sign groups for both
        /// directions and the two legends. RP_NIX, RPKeins and None draw nothing. x and y are the
        /// test position of the plan window (plan units); they are only kept in testX and testY.
        /// </summary>
        public static void DrawRegelplan(Graphics g, ABSSettings settings, Regelplan plan, float x, float y)
        {
            testX = x;
            testY = y;

            // testX and testY are updated before this check, so they change even for these three
            // plans. These plans return with nothing drawn, not even the legends.
            if (plan == Regelplan.RP_NIX || plan == Regelplan.RPKeins || plan == Regelplan.None)
            {
                return;
            }

            // DpiY is read once and passed to every sign-group call; the legends read g.DpiY
            // themselves.
            float dpi = g.DpiY;
            // For a defined member this is its name, such as "LO3", and the prefix tests below
            // read it. A number with no member gives digits, which match no prefix.
            string name = plan.ToString();

            // Road piece and the x of its centre line; the work area takes the lane right of it.
            RoadType road = RoadType.GeradeStrasse;
            // Plans that no case lists, such as KD, LF1 or GW2, keep GeradeStrasse and 4.4.
            // Kreisverkehr and Umleitung1 to 4 also keep 4.4, but for them xLane only places the
            // sign groups.
            float xLane = 4.4f;
            switch (plan)
            {
                case Regelplan.GR1: case Regelplan.GR2: case Regelplan.GR3: case Regelplan.GR4:
                case Regelplan.GEH_UND_RADWEG_GR1: case Regelplan.L_2_GEH_UND_RADWEG_GR_2:
                case Regelplan.L_2_GEH_UND_RADWEG_GR_3: case Regelplan.L_2_GEH_UND_RADWEG_GR_4:
                    road = RoadType.GehRadWeg; xLane = 4.0f; break;
                case Regelplan.GR5: case Regelplan.GR6:
                case Regelplan.L_2_GEH_UND_RADWEG_GR_5: case Regelplan.L_2_GEH_UND_RADWEG_GR_6:
                    road = RoadType.GehRadwegKreuzung; xLane = 5.25f; break;
                case Regelplan.GW1A: case Regelplan.GW1B: case Regelplan.RP_L15: case Regelplan.RP_L16:
                    road = RoadType.GueterwegKreuzung; break;
                case Regelplan.GW3A: case Regelplan.RP_L18:
                    road = RoadType.GueterwegLokaleUmleitung; xLane = 6.75f; break;
                case Regelplan.GW3B: case Regelplan.RP_L20:
                    road = RoadType.GueterwegVerbreiterung; xLane = 6.75f; break;
                case Regelplan.GW4: case Regelplan.RP_L21:
                    road = RoadType.GueterwegUmleitung; xLane = 6.75f; break;
                case Regelplan.Kreisverkehr: case Regelplan.FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG:
                    road = RoadType.Kreisverkehr; break;
                case Regelplan.FO1L: case Regelplan.FO2L:
                case Regelplan.Abzweigende_Strasse_links: case Regelplan.Einmuendende_Strasse_links:
                case Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_VZ: case Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_AMPEL:
                    road = RoadType.T_KreuzungLinks; xLane = 11.6f; break;
                case Regelplan.FO1R: case Regelplan.FO2R:
                case Regelplan.Abzweigende_Strasse_rechts: case Regelplan.Einmuendende_Strasse_rechts:
                case Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_VZ: case Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_AMPEL:
                case Regelplan.ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_TROTZ: case Regelplan.ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_VOR:
                    road = RoadType.T_KreuzungRechts; break;
                // These plans go to WanderbaustelleFO at 7.1. WF and WO among them are also
                // short-term, so their work area is drawn at 7.1 with !kurzzeit false.
                case Regelplan.FO3: case Regelplan.WF: case Regelplan.WO: case Regelplan.RP_KM1: case Regelplan.RP_KM2:
                case Regelplan.Abzweigende_Strasse_links_rechts: case Regelplan.Einmuendende_Strasse_links_rechts:
                    road = RoadType.WanderbaustelleFO; xLane = 7.1f; break;
                case Regelplan.WB:
                    road = RoadType.WanderbaustelleBeendet; xLane = 7.1f; break;
                case Regelplan.U1: case Regelplan.L_4_EINMUENDENDE_UMLEITUNG_MIT_RUECKSTAUSICHERUNG:
                case Regelplan.Umleitung_Lkw_Gegenverkehr: case Regelplan.Umleitung_Lkw_Ort_Gegenverkehr:
                    road = RoadType.Umleitung1; break;
                case Regelplan.U2: case Regelplan.L4_EINMUENDENDE_UMLEITUNG_MIT_SPERRPFOSTEN:
                    road = RoadType.Umleitung2; break;
                case Regelplan.U3: case Regelplan.L_4_EINMUENDENDE_UMLEITUNG_OHNE_RUECKSTAUSICHERUNG:
                case Regelplan.Umleitung_Lkw_Kreuzung_Ampel:
                    road = RoadType.Umleitung3; break;
                case Regelplan.U4: case Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG:
                case Regelplan.Umleitung_Lkw_Kreuzung_OSR:
                    road = RoadType.Umleitung4; break;
                // These plans map to Umleitung5, which is not in the own-work-area list below.
                // DrawArbeitsbereich therefore still runs for them at xLane 4.4.
                case Regelplan.U5: case Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU:
                case Regelplan.Umleitung_Lkw_Ort_OSR:
                    road = RoadType.Umleitung5; break;
            }

            DrawRoad(g, road, settings, true, true);

            // Kreisverkehr and Umleitung1 to 4 draw their own work area; a finished mobile site has none.
            bool ownArbeitsbereich = road == RoadType.Kreisverkehr || road == RoadType.Umleitung1 || road == RoadType.Umleitung2
                || road == RoadType.Umleitung3 || road == RoadType.Umleitung4;
            if (!ownArbeitsbereich && road != RoadType.WanderbaustelleBeendet)
            {
                // Short-term sites go without guide beacons; a closed lane adds the keep-left sign.
                bool kurzzeit = plan == Regelplan.KD || plan == Regelplan.KF || plan == Regelplan.KO || plan == Regelplan.WF
                    || plan == Regelplan.WO || plan == Regelplan.RP_K1 || plan == Regelplan.RP_K2 || plan == Regelplan.RP_K7
                    || plan == Regelplan.RP_KM1 || plan == Regelplan.RP_KM2 || plan == Regelplan.RP_L7D;
                // For example, LSA_I_RF_DE_ZL matches no case above, so it draws on GeradeStrasse
                // at 4.4. Its LSA_ prefix makes sperre true while kurzzeit and planD_GR stay
                // false, so the call is DrawArbeitsbereich(g, 4.4, 3.5, true, true, false).
                bool sperre = plan == Regelplan.LF3 || plan == Regelplan.LF4 || plan == Regelplan.LO3 || plan == Regelplan.LO4
                    || plan == Regelplan.L_2_TROTZ || plan == Regelplan.L_2_VOR || plan == Regelplan.L_3_TROTZ || plan == Regelplan.L_3_VOR
                    || plan == Regelplan.Einengung_Ampel || plan == Regelplan.Einengung_Gegenverkehr_Ampel
                    || plan == Regelplan.Einengung_Vorrangregelung || plan == Regelplan.Einengung_Gegenverkehr_Vorrangregelung
                    || name.StartsWith("LSA_") || name.StartsWith("ST_");
                // The GR and Geh-und-Radweg plans are caught through the road type set in the
                // switch, so they need not be listed by name here.
                bool planD_GR = plan == Regelplan.KD || plan == Regelplan.LD || plan == Regelplan.RP_L7D
                    || road == RoadType.GehRadWeg || road == RoadType.GehRadwegKreuzung;
                DrawArbeitsbereich(g, xLane, 3.5f, sperre, !kurzzeit, planD_GR);
            }

            // Sign groups: the upright one right of the road for traffic from below, the rotated
            // one left of it for traffic from above.
            bool ortsgebiet = plan == Regelplan.KO || plan == Regelplan.WO || plan == Regelplan.RP_K2 || plan == Regelplan.RP_KM2
                || name.StartsWith("LO");
            bool freiland = plan == Regelplan.KF || plan == Regelplan.WF || plan == Regelplan.RP_K1 || plan == Regelplan.RP_KM1
                || name.StartsWith("LF");
            // Both groups follow xLane. With 4.4 the upright group sits at (5.6, 14.0) and the
            // rotated one at (0.3, 0.8). With 11.6 for a left T-junction, the x values move to
            // 12.8 and 7.5.
            float xUp = xLane + 1.2f, yUp = 14.0f, xRot = xLane - 4.1f, yRot = 0.8f;
            // Only the first matching branch draws, so the order decides. Option17 outranks an
            // Ortsgebiet plan, and Option12 gives an LF plan the 30 group because that test comes
            // before Freiland. GW7 and RP_L2 get the upright group only, and KD with no option set
            // gets no sign group.
            if (plan == Regelplan.GW7 || plan == Regelplan.RP_L2)
            {
                Drawbaustelle30And30EndeAndRollsplittGW7(g, dpi, xUp, yUp);
            }
            else if (plan == Regelplan.GW6 || plan == Regelplan.RP_L24 || plan == Regelplan.RP_L7D || settings.Option17KennzeichnungSplittfahrbahn)
            {
                Drawbaustelle30And30EndeAndRollsplitt(g, dpi, xUp, yUp);
                DrawBaustelle30And30EndeAndRollsplittRotated(g, dpi, xRot, yRot);
            }
            else if (ortsgebiet || settings.Option12Beschraenkung30)
            {
                DrawBaustelle30And30Ende(g, dpi, xUp, yUp);
                DrawBaustelle30And30EndeRotated(g, dpi, xRot, yRot);
            }
            else if (freiland || settings.Option16Beschraenkung50)
            {
                DrawBaustelle50(g, dpi, xUp, yUp);
                DrawBaustelle50Rotated(g, dpi, xRot, yRot);
            }

            // Umleitung2 to 4 pass false, so their legend shows only the work-area row. Umleitung1
            // and every other road show both rows.
            DrawLegend(g, road != RoadType.Umleitung2 && road != RoadType.Umleitung3 && road != RoadType.Umleitung4);
            // The flag comes from settings.LageBaustelle, not from the freiland value taken from
            // the plan name, so an LF plan with another Lage gets the non-Freiland side distance
            // and sign sizes. This call must stay last, because it ends with ResetTransform.
            DrawVZLegend(g, settings.LageBaustelle == BaustelleLage.Freiland);
        }
    }
}
