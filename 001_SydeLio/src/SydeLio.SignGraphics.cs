/*
 * Parses SVG drawings stored as byte-array resources into SvgDocument objects and caches them in
 * two static lookup tables of the partial class SydeLio. Signs go into dictVerkehrszeichen, keyed
 * by Verkehrszeichen, and safety equipment goes into dictBaustellenobjekte, keyed by
 * Baustellensicherungsobjekt. The single method runs straight through with no branches. For each
 * key it wraps the resource in a short-lived MemoryStream, parses it and adds the result under a
 * fixed enum key, all signs first and then all equipment. Within this method, a key's entry
 * appears in its table only once that key's block has run.
 */
using Svg;
using System.IO;

namespace SydeLio
{
    public static partial class SydeLio
    {
        /// <summary>
        /// Fills both lookup tables from embedded SVG resources, one entry per enum member. Each
        /// key is paired by hand with a resource property whose name does not always match it:
        /// VK_Ampel reads VKAmpel and VK_Geschwindigkeit60 reads VZGeschwindigkeit60. So renaming a
        /// resource breaks the build here, and it is the only place that tie is kept.
        /// Dictionary.Add throws ArgumentException for a key that is already present. A second call
        /// without clearing both tables therefore fails on the first entry. If any resource fails
        /// to parse, the exception leaves every entry added before it in place and none after it.
        /// The tables end up partly filled, and the rest of the setup does not run.
        /// </summary>
        private static void SetupVerkehrszeichen()
        {
            // Each block copies a resource byte array into a MemoryStream only for the length of
            // the parse. SvgDocument.Open reads the whole stream while it builds the document. The
            // using block can then dispose the stream without affecting the stored SvgDocument.
            // Every later block follows the same pattern, and a new entry should keep it so no
            // stream is left open.
            using (MemoryStream msVK_VorgeschriebenerFahrstreifenLinks = new MemoryStream(Properties.Resources.VK_VorgeschriebenerFahrstreifenLinks))
            {
                // The parsed document is stored once and shared by every caller that looks up this
                // key. Changes a caller makes to the returned SvgDocument will show up in later
                // drawings of the same sign.
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_VorgeschriebenerFahrstreifenLinks, SvgDocument.Open<SvgDocument>(msVK_VorgeschriebenerFahrstreifenLinks));
            }
            // Key and resource share the exact name VK_VorgeschriebenerFahrstreifenRechts here, as
            // they do for the left variant above. Nothing ties the two names together but this
            // line, so renaming either side means editing it.
            using (MemoryStream msVK_VorgeschriebenerFahrstreifenRechts = new MemoryStream(Properties.Resources.VK_VorgeschriebenerFahrstreifenRechts))
            {
                // SvgDocument.Open runs first, as an argument, so Add is only called after the
                // parse has finished. A parse that throws therefore never reaches Add, and the key
                // is not inserted at all, not even with a null value.
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_VorgeschriebenerFahrstreifenRechts, SvgDocument.Open<SvgDocument>(msVK_VorgeschriebenerFahrstreifenRechts));
            }
            // If Properties.Resources.VK_Baustelle returned null, the MemoryStream(byte[])
            // constructor would throw ArgumentNullException before any parse. The table would be
            // left the same way as after a failed parse.
            using (MemoryStream msVK_Baustelle = new MemoryStream(Properties.Resources.VK_Baustelle))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Baustelle, SvgDocument.Open<SvgDocument>(msVK_Baustelle));
            }
            using (MemoryStream msVK_Ampel = new MemoryStream(Properties.Resources.VKAmpel))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Ampel, SvgDocument.Open<SvgDocument>(msVK_Ampel));
            }
            // VK_Ueberholverbot reads VKUeberholverbot, which has no underscore. The key's VK_
            // prefix does not tell you how the resource is spelled, so each resource name has to
            // be looked up, not derived from the key.
            using (MemoryStream msVK_Ueberholverbot = new MemoryStream(Properties.Resources.VKUeberholverbot))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Ueberholverbot, SvgDocument.Open<SvgDocument>(msVK_Ueberholverbot));
            }
            // All speed-limit keys are VK_Geschwindigkeit plus the number, but the resource names
            // do not follow one pattern. A new limit needs its resource name checked, not inferred
            // from the key.
            using (MemoryStream msVK_Geschwindigkeit30 = new MemoryStream(Properties.Resources.Geschwindigkeit30))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Geschwindigkeit30, SvgDocument.Open<SvgDocument>(msVK_Geschwindigkeit30));
            }
            using (MemoryStream msVK_Geschwindigkeit50 = new MemoryStream(Properties.Resources.Geschwindigkeit50))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Geschwindigkeit50, SvgDocument.Open<SvgDocument>(msVK_Geschwindigkeit50));
            }
            using (MemoryStream msVK_Geschwindigkeit60 = new MemoryStream(Properties.Resources.VZGeschwindigkeit60))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Geschwindigkeit60, SvgDocument.Open<SvgDocument>(msVK_Geschwindigkeit60));
            }
            // The resource prefix changes from one limit to the next. Limits 30 and 50 read
            // unprefixed names, 60 reads VZGeschwindigkeit60, 70 is unprefixed again, and 80 and
            // 90 both read VZ-prefixed names.
            using (MemoryStream msVK_Geschwindigkeit70 = new MemoryStream(Properties.Resources.Geschwindigkeit70))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Geschwindigkeit70, SvgDocument.Open<SvgDocument>(msVK_Geschwindigkeit70));
            }
            using (MemoryStream msVK_Geschwindigkeit80 = new MemoryStream(Properties.Resources.VZGeschwindigkeit80))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Geschwindigkeit80, SvgDocument.Open<SvgDocument>(msVK_Geschwindigkeit80));
            }
            using (MemoryStream msVK_Geschwindigkeit90 = new MemoryStream(Properties.Resources.VZGeschwindigkeit90))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Geschwindigkeit90, SvgDocument.Open<SvgDocument>(msVK_Geschwindigkeit90));
            }
            // VK_EndeGeschwindigkeit reads VKEndeGeschwindigkeit, again with no underscore after
            // VK.
            using (MemoryStream msVK_EndeGeschwindigkeit = new MemoryStream(Properties.Resources.VKEndeGeschwindigkeit))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_EndeGeschwindigkeit, SvgDocument.Open<SvgDocument>(msVK_EndeGeschwindigkeit));
            }
            // VK_EndeUeberholverbot reads VZUeberholverbotEnde. The prefix changes from VK to VZ,
            // and Ende moves from the front of the key name to the end of the resource name.
            using (MemoryStream msVK_EndeUeberholverbot = new MemoryStream(Properties.Resources.VZUeberholverbotEnde))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_EndeUeberholverbot, SvgDocument.Open<SvgDocument>(msVK_EndeUeberholverbot));
            }
            using (MemoryStream msVK_Unebenheiten = new MemoryStream(Properties.Resources.VKUnebenheiten))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Unebenheiten, SvgDocument.Open<SvgDocument>(msVK_Unebenheiten));
            }
            // The key shortens Zusatztafel to Zusatz_. The resource VK_ZusatztafelPfeilRechts
            // spells Zusatztafel with a lowercase t.
            using (MemoryStream msVK_Zusatz_PfeilRechts = new MemoryStream(Properties.Resources.VK_ZusatztafelPfeilRechts))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Zusatz_PfeilRechts, SvgDocument.Open<SvgDocument>(msVK_Zusatz_PfeilRechts));
            }
            // This resource spells ZusatzTafel with a capital T, unlike VK_ZusatztafelPfeilRechts
            // just above. C# identifiers are case-sensitive, so copying the spelling from one
            // block into the other does not compile.
            using (MemoryStream msVK_Zusatz_PfeilBeideRichtungen = new MemoryStream(Properties.Resources.VK_ZusatzTafelPfeilBeideRichtungen))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Zusatz_PfeilBeideRichtungen, SvgDocument.Open<SvgDocument>(msVK_Zusatz_PfeilBeideRichtungen));
            }
            using (MemoryStream msVK_WartepflichtGegenverkehr = new MemoryStream(Properties.Resources.VK_WartepflichtGegenverkehr))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_WartepflichtGegenverkehr, SvgDocument.Open<SvgDocument>(msVK_WartepflichtGegenverkehr));
            }
            // VK_WartepflichtGegenverkehrGebot reads VK_WartepflichtGebot, whose name has no
            // Gegenverkehr part. The two Wartepflicht keys therefore share less of their names
            // with their resources than with each other.
            using (MemoryStream msVK_WartepflichtGegenverkehrGebot = new MemoryStream(Properties.Resources.VK_WartepflichtGebot))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_WartepflichtGegenverkehrGebot, SvgDocument.Open<SvgDocument>(msVK_WartepflichtGegenverkehrGebot));
            }
            // The three Einengung entries are separate resources for right, left and both sides.
            // The table does no mirroring, so each side is its own drawing.
            using (MemoryStream msVK_EinengungRechts = new MemoryStream(Properties.Resources.VK_EinengungRechts))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_EinengungRechts, SvgDocument.Open<SvgDocument>(msVK_EinengungRechts));
            }
            using (MemoryStream msVK_EinengungLinks = new MemoryStream(Properties.Resources.VK_EinengungLinks))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_EinengungLinks, SvgDocument.Open<SvgDocument>(msVK_EinengungLinks));
            }
            // The key VK_EineingungBeidseits is spelled differently from its resource
            // VK_EinengungBeidseits. Any lookup has to use the enum name exactly as it is written.
            using (MemoryStream msVK_EineingungBeidseits = new MemoryStream(Properties.Resources.VK_EinengungBeidseits))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_EineingungBeidseits, SvgDocument.Open<SvgDocument>(msVK_EineingungBeidseits));
            }
            // The end-of-limit signs for 30, 50 and 70 have their own keys and resources. The
            // generic VK_EndeGeschwindigkeit above is a separate entry. A plan that ends a
            // specific limit has to pick the matching key.
            using (MemoryStream msVK_Ende30 = new MemoryStream(Properties.Resources.Geschwindigkeit30Ende))
            {
                // VK_Ende30 reads Geschwindigkeit30Ende. The key puts Ende first, while the
                // resource puts it last and carries no prefix.
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Ende30, SvgDocument.Open<SvgDocument>(msVK_Ende30));
            }
            using (MemoryStream msVK_Ende50 = new MemoryStream(Properties.Resources.Geschwindigkeit50Ende))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Ende50, SvgDocument.Open<SvgDocument>(msVK_Ende50));
            }
            using (MemoryStream msVK_Ende70 = new MemoryStream(Properties.Resources.Geschwindigkeit70Ende))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Ende70, SvgDocument.Open<SvgDocument>(msVK_Ende70));
            }
            // VK_Gehweg and VK_GehUndRadweg match their resource names exactly, prefix and
            // underscore included.
            using (MemoryStream msVK_Gehweg = new MemoryStream(Properties.Resources.VK_Gehweg))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Gehweg, SvgDocument.Open<SvgDocument>(msVK_Gehweg));
            }
            using (MemoryStream msVK_GehUndRadweg = new MemoryStream(Properties.Resources.VK_GehUndRadweg))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_GehUndRadweg, SvgDocument.Open<SvgDocument>(msVK_GehUndRadweg));
            }
            // The mirrored variant is a separate resource, not a transform of VK_GehUndRadweg
            // applied at load time. Editing one drawing leaves the other unchanged.
            using (MemoryStream msVK_GehUndRadwegGespiegelt = new MemoryStream(Properties.Resources.VK_GehUndRadwegMirrored))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_GehUndRadwegGespiegelt, SvgDocument.Open<SvgDocument>(msVK_GehUndRadwegGespiegelt));
            }
            using (MemoryStream msVK_RadwegUmleitung = new MemoryStream(Properties.Resources.VK_RadwegUmleitung))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_RadwegUmleitung, SvgDocument.Open<SvgDocument>(msVK_RadwegUmleitung));
            }
            // From VK_Schleudergefahr through VK_HaltenUndParkenVerboten, the keys keep VK_ while
            // the resources use VZ_. For example, VK_Steinschlag reads VZ_Steinschlag and
            // VK_Querrinne reads VZ_Querrinne.
            using (MemoryStream msVK_Schleudergefahr = new MemoryStream(Properties.Resources.VZ_Schleudergefahr))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Schleudergefahr, SvgDocument.Open<SvgDocument>(msVK_Schleudergefahr));
            }
            using (MemoryStream msVK_Steinschlag = new MemoryStream(Properties.Resources.VZ_Steinschlag))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Steinschlag, SvgDocument.Open<SvgDocument>(msVK_Steinschlag));
            }
            using (MemoryStream msVK_Querrinne = new MemoryStream(Properties.Resources.VZ_Querrinne))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Querrinne, SvgDocument.Open<SvgDocument>(msVK_Querrinne));
            }
            using (MemoryStream msVK_AndereGefahr = new MemoryStream(Properties.Resources.VZ_AndereGefahr))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_AndereGefahr, SvgDocument.Open<SvgDocument>(msVK_AndereGefahr));
            }
            using (MemoryStream msVK_HaltenUndParkenVerboten = new MemoryStream(Properties.Resources.VZ_HaltenUndParkenVerboten))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_HaltenUndParkenVerboten, SvgDocument.Open<SvgDocument>(msVK_HaltenUndParkenVerboten));
            }
            // VK_ZusatzRollsplitt reads plain Rollsplitt. Neither the prefix nor the Zusatz part
            // of the key appears in the resource name.
            using (MemoryStream msVK_ZusatzRollsplitt = new MemoryStream(Properties.Resources.Rollsplitt))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_ZusatzRollsplitt, SvgDocument.Open<SvgDocument>(msVK_ZusatzRollsplitt));
            }
            // VK_Fahrverbot and VK_VerbotFussgaenger have VK_ on both sides, matching their
            // resources exactly.
            using (MemoryStream msVK_Fahrverbot = new MemoryStream(Properties.Resources.VK_Fahrverbot))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_Fahrverbot, SvgDocument.Open<SvgDocument>(msVK_Fahrverbot));
            }
            using (MemoryStream msVK_VerbotFussgaenger = new MemoryStream(Properties.Resources.VK_VerbotFussgaenger))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VK_VerbotFussgaenger, SvgDocument.Open<SvgDocument>(msVK_VerbotFussgaenger));
            }
            // Keys switch to a VZ_ prefix here but stay in the same Verkehrszeichen enum and the
            // same table. VZ_VorrangGeben and VZ_Stop match their resources. From VZ_Kreisverkehr
            // down to the last sign, the resources drop the prefix entirely.
            using (MemoryStream msVZ_VorrangGeben = new MemoryStream(Properties.Resources.VZ_VorrangGeben))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_VorrangGeben, SvgDocument.Open<SvgDocument>(msVZ_VorrangGeben));
            }
            using (MemoryStream msVZ_Stop = new MemoryStream(Properties.Resources.VZ_Stop))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_Stop, SvgDocument.Open<SvgDocument>(msVZ_Stop));
            }
            using (MemoryStream msVZ_Kreisverkehr = new MemoryStream(Properties.Resources.Kreisverkehr))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_Kreisverkehr, SvgDocument.Open<SvgDocument>(msVZ_Kreisverkehr));
            }
            using (MemoryStream msVZ_Umleitung70m = new MemoryStream(Properties.Resources.Umleitung70m))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_Umleitung70m, SvgDocument.Open<SvgDocument>(msVZ_Umleitung70m));
            }
            // The key VZ_UmleitungZielRechts is filled from the resource UmleitungZiel, which has
            // no direction in its name. The left variant comes from UmleitungZielLinks.
            using (MemoryStream msVZ_UmleitungZielRechts = new MemoryStream(Properties.Resources.UmleitungZiel))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungZielRechts, SvgDocument.Open<SvgDocument>(msVZ_UmleitungZielRechts));
            }
            using (MemoryStream msVZ_UmleitungZielLinks = new MemoryStream(Properties.Resources.UmleitungZielLinks))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungZielLinks, SvgDocument.Open<SvgDocument>(msVZ_UmleitungZielLinks));
            }
            using (MemoryStream msVZ_EinfahrtVerboten = new MemoryStream(Properties.Resources.EinfahrtVerboten))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_EinfahrtVerboten, SvgDocument.Open<SvgDocument>(msVZ_EinfahrtVerboten));
            }
            using (MemoryStream msVZ_AchtungGegenverkehr = new MemoryStream(Properties.Resources.AchtungGegenverkehr))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_AchtungGegenverkehr, SvgDocument.Open<SvgDocument>(msVZ_AchtungGegenverkehr));
            }
            // EinbahnLinks and EinbahnRechts are two stored drawings. The table has no mirrored
            // lookup, so each direction needs its own key and its own resource.
            using (MemoryStream msVZ_EinbahnLinks = new MemoryStream(Properties.Resources.EinbahnLinks))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_EinbahnLinks, SvgDocument.Open<SvgDocument>(msVZ_EinbahnLinks));
            }
            using (MemoryStream msVZ_EinbahnRechts = new MemoryStream(Properties.Resources.EinbahnRechts))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_EinbahnRechts, SvgDocument.Open<SvgDocument>(msVZ_EinbahnRechts));
            }
            using (MemoryStream msVZ_Geradeaus = new MemoryStream(Properties.Resources.Geradeaus))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_Geradeaus, SvgDocument.Open<SvgDocument>(msVZ_Geradeaus));
            }
            using (MemoryStream msVZ_RechtsAbbiegen = new MemoryStream(Properties.Resources.RechtsAbbiegen))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_RechtsAbbiegen, SvgDocument.Open<SvgDocument>(msVZ_RechtsAbbiegen));
            }
            using (MemoryStream msVZ_UmleitungEnde = new MemoryStream(Properties.Resources.UmleitungEnde))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungEnde, SvgDocument.Open<SvgDocument>(msVZ_UmleitungEnde));
            }
            using (MemoryStream msVZ_UmleitungGeradeaus = new MemoryStream(Properties.Resources.UmleitungGeradeaus))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungGeradeaus, SvgDocument.Open<SvgDocument>(msVZ_UmleitungGeradeaus));
            }
            // The Umleitung directions each get their own entry: straight ahead, left, right, and
            // a separate right-hand Rad variant. A caller must pick the exact key, because no
            // entry falls back to another.
            using (MemoryStream msVZ_UmleitungLinks = new MemoryStream(Properties.Resources.UmleitungLinks))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungLinks, SvgDocument.Open<SvgDocument>(msVZ_UmleitungLinks));
            }
            using (MemoryStream msVZ_UmleitungRechts = new MemoryStream(Properties.Resources.UmleitungRechts))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungRechts, SvgDocument.Open<SvgDocument>(msVZ_UmleitungRechts));
            }
            using (MemoryStream msVZ_UmleitungRechtsRad = new MemoryStream(Properties.Resources.UmleitungRechtsRad))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungRechtsRad, SvgDocument.Open<SvgDocument>(msVZ_UmleitungRechtsRad));
            }
            // ZT_ keys still go into the sign table, alongside the VK_ and VZ_ keys. Their
            // resources spell Zusatztafel in full.
            using (MemoryStream msZT_Vorrangverlauf = new MemoryStream(Properties.Resources.ZusatztafelVorrangverlauf))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.ZT_Vorrangverlauf, SvgDocument.Open<SvgDocument>(msZT_Vorrangverlauf));
            }
            using (MemoryStream msZT_VorrangverlaufRechts = new MemoryStream(Properties.Resources.ZusatztafelVorrangverlaufRechts))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.ZT_VorrangverlaufRechts, SvgDocument.Open<SvgDocument>(msZT_VorrangverlaufRechts));
            }
            // VZ_Vorrangstrasse and VZ_VorrangstrasseEnde are separate resources. The Ende form is
            // its own drawing and is not derived from the first.
            using (MemoryStream msVZ_Vorrangstrasse = new MemoryStream(Properties.Resources.Vorrangstrasse))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_Vorrangstrasse, SvgDocument.Open<SvgDocument>(msVZ_Vorrangstrasse));
            }
            using (MemoryStream msVZ_VorrangstrasseEnde = new MemoryStream(Properties.Resources.VorrangstrasseEnde))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_VorrangstrasseEnde, SvgDocument.Open<SvgDocument>(msVZ_VorrangstrasseEnde));
            }
            // The resource property name contains a non-ASCII character, GeändeterVorrang. The
            // identifier has to be matched exactly when it is referenced here.
            using (MemoryStream msVZ_UmleitungGeaenderterVorrang = new MemoryStream(Properties.Resources.GeändeterVorrang))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungGeaenderterVorrang, SvgDocument.Open<SvgDocument>(msVZ_UmleitungGeaenderterVorrang));
            }
            // VZ_UmleitungVorrangStop reads UmleitungVorrangGeben, so the key name and the
            // resource name end differently. Callers of this key get the UmleitungVorrangGeben
            // drawing.
            using (MemoryStream msVZ_UmleitungVorrangStop = new MemoryStream(Properties.Resources.UmleitungVorrangGeben))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_UmleitungVorrangStop, SvgDocument.Open<SvgDocument>(msVZ_UmleitungVorrangStop));
            }
            using (MemoryStream msVZ_Radweg = new MemoryStream(Properties.Resources.Radweg))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_Radweg, SvgDocument.Open<SvgDocument>(msVZ_Radweg));
            }
            // VZ_RadwegGehwegGemeinsam reads GehRadwegGemeinsam, with the two words in the other
            // order. The Ende entry below follows the resource's order, not the key's.
            using (MemoryStream msVZ_RadwegGehwegGemeinsam = new MemoryStream(Properties.Resources.GehRadwegGemeinsam))
            {
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_RadwegGehwegGemeinsam, SvgDocument.Open<SvgDocument>(msVZ_RadwegGehwegGemeinsam));
            }
            using (MemoryStream msVZ_RadwegGehwegGemeinsamEnde = new MemoryStream(Properties.Resources.GehRadwegGemeinsamEnde))
            {
                // This is the last entry added to dictVerkehrszeichen. Every block after it writes
                // to dictBaustellenobjekte.
                dictVerkehrszeichen.Add(Verkehrszeichen.VZ_RadwegGehwegGemeinsamEnde, SvgDocument.Open<SvgDocument>(msVZ_RadwegGehwegGemeinsamEnde));
            }
            // From here on, entries go into dictBaustellenobjekte, keyed by
            // Baustellensicherungsobjekt, rather than into the sign table. New safety equipment
            // belongs below this point, and new signs belong above it. A key added to the wrong
            // table compiles only if the enum type matches, so the two tables cannot mix keys
            // silently.
            using (MemoryStream msBaustellenobjekt_Absperrung = new MemoryStream(Properties.Resources.Absperrung))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Absperrung, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Absperrung));
            }
            // Pylon and PylonMitBlinker read resources with a BS_ prefix, while their keys carry
            // none. Absperrung above has no prefix on either side.
            using (MemoryStream msBaustellenobjekt_Pylon = new MemoryStream(Properties.Resources.BS_Pylon))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Pylon, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Pylon));
            }
            using (MemoryStream msBaustellenobjekt_PylonMitBlinker = new MemoryStream(Properties.Resources.BS_PylonMitBlinker))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.PylonMitBlinker, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_PylonMitBlinker));
            }
            using (MemoryStream msBaustellenobjekt_LKWohne30 = new MemoryStream(Properties.Resources.LKWOhne30))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.LKWOhne30, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_LKWohne30));
            }
            // The local variable spells LKWmit30 with a lowercase m. Each stream variable is
            // scoped to its using block, so its spelling has no effect on the key or the resource.
            using (MemoryStream msBaustellenobjekt_LKWmit30 = new MemoryStream(Properties.Resources.LKWMit30))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.LKWMit30, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_LKWmit30));
            }
            // LKWVonOben reads LKWvonOben with a lowercase v. Because of case-sensitivity, the key
            // spelling cannot be reused as the resource name.
            using (MemoryStream msBaustellenobjekt_LKwVonOben = new MemoryStream(Properties.Resources.LKWvonOben))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.LKWVonOben, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_LKwVonOben));
            }
            // The trailer resources, AnhängerOhne30 and AnhängerMit30, also use a non-ASCII
            // character. Their keys are spelled with "ae".
            using (MemoryStream msBaustellenobjekt_AnhaengerOhne30 = new MemoryStream(Properties.Resources.AnhängerOhne30))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.AnhaengerOhne30, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_AnhaengerOhne30));
            }
            using (MemoryStream msBaustellenobjekt_AnhaengerMit30 = new MemoryStream(Properties.Resources.AnhängerMit30))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.AnhaengerMit30, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_AnhaengerMit30));
            }
            // The key and resource are both Leitbaken. Only the local variable uses the singular
            // form, and that has no effect outside the block.
            using (MemoryStream msBaustellenobjekt_Leitbake = new MemoryStream(Properties.Resources.Leitbaken))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Leitbaken, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Leitbake));
            }
            // LeitbakenMitBlinkerLinks and LeitbakenMitBlinkerRechts are separate drawings.
            // Neither is produced by flipping the other.
            using (MemoryStream msBaustellenobjekt_LeitbakenMitBlinkerLinks = new MemoryStream(Properties.Resources.LeitbakenMitBlinkerLinks))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.LeitbakenMitBlinkerLinks, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_LeitbakenMitBlinkerLinks));
            }
            using (MemoryStream msBaustellenobjekt_LeitbakenMitBlinkerRechts = new MemoryStream(Properties.Resources.LeitbakenMitBlinkerRechts))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.LeitbakenMitBlinkerRechts, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_LeitbakenMitBlinkerRechts));
            }
            // Blinker stands alone as its own key, separate from the Leitbaken and Pylon entries
            // that include a blinker in their drawing.
            using (MemoryStream msBaustellenobjekt_Blinker = new MemoryStream(Properties.Resources.Blinker))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Blinker, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Blinker));
            }
            // FahrbahnPfeil reads Pfeil, while the key Pfeil further down reads Pfeil2. The key
            // name and the resource name do not correspond one to one here.
            using (MemoryStream msBaustellenobjekt_FahrbahnPfeil = new MemoryStream(Properties.Resources.Pfeil))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.FahrbahnPfeil, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_FahrbahnPfeil));
            }
            using (MemoryStream msBaustellenobjekt_FahrbahnPfeilSchwarz = new MemoryStream(Properties.Resources.PfeilSchwarz))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.FahrbahnPfeilSchwarz, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_FahrbahnPfeilSchwarz));
            }
            using (MemoryStream msBaustellenobjekt_Pfeil = new MemoryStream(Properties.Resources.Pfeil2))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Pfeil, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Pfeil));
            }
            // The key and resource are both HandregelungGruen. Only the local variable puts Gruen
            // first, as it does for Rot below.
            using (MemoryStream msBaustellenobjekt_GruenHandregelung = new MemoryStream(Properties.Resources.HandregelungGruen))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.HandregelungGruen, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_GruenHandregelung));
            }
            using (MemoryStream msBaustellenobjekt_RotHandregelung = new MemoryStream(Properties.Resources.HandregelungRot))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.HandregelungRot, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_RotHandregelung));
            }
            // Baustellensicherungsobjekt.Ampel draws from the Ampel resource.
            // Verkehrszeichen.VK_Ampel draws from VKAmpel. These are two separate drawings in two
            // tables, so changing one does not change the other.
            using (MemoryStream msBaustellenobjekt_Ampel = new MemoryStream(Properties.Resources.Ampel))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Ampel, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Ampel));
            }
            // Baustellenlampe reads BaustellenLampe with a capital L. The spelling has to be
            // copied exactly when the resource is referenced.
            using (MemoryStream msBaustellenobjekt_Baustellenlampe = new MemoryStream(Properties.Resources.BaustellenLampe))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Baustellenlampe, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Baustellenlampe));
            }
            using (MemoryStream msBaustellenobjekt_Vorwarnung = new MemoryStream(Properties.Resources.Vorwarnung))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Vorwarnung, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Vorwarnung));
            }
            // RichtungsPfeil is one more arrow entry, next to FahrbahnPfeil, FahrbahnPfeilSchwarz,
            // Pfeil and ArrowWhite. Each is its own resource under its own key.
            using (MemoryStream msBaustellenobjekt_RichtungsPfeil = new MemoryStream(Properties.Resources.RichtungsPfeil))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.RichtungsPfeil, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_RichtungsPfeil));
            }
            // The local stream is named for Strassenmarkierung, but it is stored under
            // Bodenmarkierung from the Bodenmarkierung resource. The table key decides what
            // callers get, not the variable name.
            using (MemoryStream msBaustellenobjekt_Strassenmarkierung = new MemoryStream(Properties.Resources.Bodenmarkierung))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.Bodenmarkierung, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_Strassenmarkierung));
            }
            // BodenmarkierungRechts matches its resource name. Its local variable follows the
            // Strassenmarkierung naming of the block above, which does not affect the stored key.
            using (MemoryStream msBaustellenobjekt_StrassenmarkierungRechts = new MemoryStream(Properties.Resources.BodenmarkierungRechts))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.BodenmarkierungRechts, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_StrassenmarkierungRechts));
            }
            using (MemoryStream msBaustellenobjekt_RotesKreuz = new MemoryStream(Properties.Resources.RotesKreuz))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.RotesKreuz, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_RotesKreuz));
            }
            // ArrowWhite is the final block. Once its Add succeeds, the method returns with every
            // entry above in both tables. If this parse throws, all earlier entries in both tables
            // stay in place.
            using (MemoryStream msBaustellenobjekt_ArrowWhite = new MemoryStream(Properties.Resources.ArrowWhite))
            {
                dictBaustellenobjekte.Add(Baustellensicherungsobjekt.ArrowWhite, SvgDocument.Open<SvgDocument>(msBaustellenobjekt_ArrowWhite));
            }
        }
    }
}
