/*
 * Holds the enums that the plan code switches on and stores. DrawRegelplan maps a Regelplan to a
 * RoadType road piece and also tests the text of the member names, so Regelplan names matter as
 * much as their numbers. Restfahrbahn, StrasseArt and Umleitung carry XmlEnum names, which XML
 * serialization writes instead of the member names. TextbausteinOption is a bit set with alias
 * names, and the Verkehrszeichen members are the keys the legend code uses to read
 * dictVerkehrszeichen.
 */
namespace SydeLio
{
    using System;
    using System.Xml.Serialization;
    using Svg;

    /// <summary>
    /// Each value is the plan's ID_regelplan in the database, so the values are explicit and must
    /// not change. No member is zero, so a default(Regelplan) of 0 matches no named member.
    /// </summary>
    public enum Regelplan
    {
        /// <summary>
        /// Besides the number, the member text is used: DrawRegelplan tests plan.ToString() for the
        /// prefixes LO, LF, LSA_ and ST_. Renaming a member such as LO3 or LSA_I_RF_DE_ZL therefore
        /// changes which work area and sign group it gets.
        /// </summary>
        KD = 1,
        KF = 2,
        KO = 3,
        LD = 4,
        LF1 = 5,
        LF2 = 6,
        LF3 = 7,
        LF4 = 8,
        LF5 = 9,
        LF6 = 10,
        LO1 = 11,
        LO2 = 12,
        LO3 = 13,
        LO4 = 14,
        LO5 = 15,
        LO6 = 16,
        FO1R = 17,
        FO1L = 18,
        FO2R = 19,
        FO2L = 20,
        GR2 = 21,
        GR1 = 22,
        GR3 = 23,
        GR4 = 24,
        GR5 = 25,
        GR6 = 26,
        WF = 27,
        WO = 28,
        WB = 29,
        GW1A = 30,
        GW1B = 31,
        GW2 = 32,
        GW3A = 33,
        GW3B = 34,
        GW4 = 35,
        GW5A = 36,
        GW5B = 37,
        GW6 = 38,
        GW7 = 39,
        FO3 = 40,
        /// <summary>
        /// These U1 to U5 are 41 to 45, while the separate Umleitung enum starts its U1 at 0. A
        /// cast between the two enums does not map U1 to U1.
        /// </summary>
        U1 = 41,
        U2 = 42,
        U3 = 43,
        U4 = 44,
        U5 = 45,
        /// <summary>
        /// DrawRegelplan returns before drawing anything for None, RPKeins and RP_NIX. A value of 0
        /// is none of these, so it passes that check, matches no case and is drawn on a plain
        /// GeradeStrasse with the default lane.
        /// </summary>
        None = 46,
        RPKeins = 47,
        RP_NIX = 48,
        /// <summary>
        /// In DrawRegelplan, RP_K1, RP_K2, RP_K7, RP_KM1, RP_KM2 and RP_L7D count as short-term.
        /// RP_K2 and RP_KM2 also count as Ortsgebiet, and RP_K1 and RP_KM1 as Freiland, even though
        /// their names do not start with LO or LF.
        /// </summary>
        RP_K1 = 49,
        RP_KM1 = 50,
        RP_K2 = 51,
        RP_KM2 = 52,
        RP_K7 = 53,
        RP_L2 = 54,
        RP_L7D = 55,
        RP_L15 = 56,
        RP_L16 = 57,
        RP_L17 = 58,
        RP_L18 = 59,
        RP_L20 = 60,
        RP_L21 = 61,
        RP_L22 = 62,
        RP_L23 = 63,
        RP_L24 = 64,
        ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_TROTZ = 65,
        ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_VOR = 66,
        Abzweigende_Strasse_links = 67,
        Abzweigende_Strasse_links_rechts = 68,
        Abzweigende_Strasse_rechts = 69,
        BE_II_RF_BSD1_ZL = 70,
        BE_II_RF_BSD2_ZL = 71,
        BE_II_RF_EKS_GBW_ZL = 72,
        BE_I_RF_BSD1_ZL = 73,
        BE_I_RF_BSD2_ZL = 74,
        BE_I_RF_EKS_GBW_Stb_MP_GBS_RF_ZL = 75,
        BE_I_RF_EKS_GBW_ZL = 76,
        Einengung_Ampel = 77,
        Einengung_Gegenverkehr_Ampel = 78,
        Einengung_Gegenverkehr_Vorrangregelung = 79,
        Einengung_Vorrangregelung = 80,
        Einmuendende_Strasse_links = 81,
        Einmuendende_Strasse_links_rechts = 82,
        Einmuendende_Strasse_rechts = 83,
        FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG = 84,
        GEH_UND_RADWEG_GR1 = 85,
        Kreisverkehr = 86,
        L4_EINMUENDENDE_UMLEITUNG_MIT_SPERRPFOSTEN = 87,
        LSA_EVO_BSEU_ZL = 88,
        LSA_EVO_II_RF_EF_ZL = 89,
        LSA_EVO_II_RF_ERO_ZL = 90,
        LSA_EVO_II_VIO_ZL = 91,
        LSA_EVO_I_FGR_ERSEGB_ZL = 92,
        LSA_EVO_I_RF_EF_ZL = 93,
        LSA_EVO_I_RF_ERO_ZL = 94,
        LSA_EVO_I_VIO_ZL = 95,
        LSA_II_RF_DE_ZL = 96,
        LSA_II_RF_EGB_ZL = 97,
        LSA_II_RF_LE_ZW_ZL = 98,
        LSA_II_RF_UMLEI_O_ZL = 99,
        LSA_II_RF_UMLEI_S_ZL = 100,
        LSA_I_RF_DE_ZL = 101,
        LSA_I_RF_EGB_ZL = 102,
        LSA_I_RF_ERO_RV_ZL = 103,
        LSA_I_RF_ERO_ZL = 104,
        LSA_I_RF_ERSEGB_ZL = 105,
        LSA_I_RF_LE_DE_ZL = 106,
        LSA_I_RF_LE_ZW_ZL = 107,
        LSA_I_RF_UMLEI_O_ZL = 108,
        LSA_I_RF_UMLEI_S_ZL = 109,
        L_1_1_TROTZ = 110,
        L_1_1_VOR = 111,
        L_1_2_TROTZ = 112,
        L_1_2_VOR = 113,
        L_2_FUSSNOTEN = 114,
        L_2_GEH_UND_RADWEG_GR_2 = 115,
        L_2_GEH_UND_RADWEG_GR_3 = 116,
        L_2_GEH_UND_RADWEG_GR_4 = 117,
        L_2_GEH_UND_RADWEG_GR_5 = 118,
        L_2_GEH_UND_RADWEG_GR_6 = 119,
        L_2_LINKS_STRASSENEINMUENDUNG_AMPEL = 120,
        L_2_LINKS_STRASSENEINMUENDUNG_VZ = 121,
        L_2_RECHTS_STRASSENEINMUENDUNG_AMPEL = 122,
        L_2_RECHTS_STRASSENEINMUENDUNG_VZ = 123,
        L_2_TROTZ = 124,
        L_2_VOR = 125,
        L_3_TROTZ = 126,
        L_3_VOR = 127,
        L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU = 128,
        L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG = 129,
        L_4_EINMUENDENDE_UMLEITUNG_MIT_RUECKSTAUSICHERUNG = 130,
        L_4_EINMUENDENDE_UMLEITUNG_OHNE_RUECKSTAUSICHERUNG = 131,
        L_4_TROTZ = 132,
        L_4_VOR = 133,
        ST_II_RF_ERO_LVA_ZL = 134,
        ST_I_RF_ERO_LVA_ZL = 135,
        Umleitung_Lkw_Gegenverkehr = 136,
        Umleitung_Lkw_Kreuzung_Ampel = 137,
        Umleitung_Lkw_Kreuzung_OSR = 138,
        Umleitung_Lkw_Ort_Gegenverkehr = 139,
        Umleitung_Lkw_Ort_OSR = 140
    }

    /// <summary>
    /// No values are given, so OhneEinengung is 0 and a default Restfahrbahn is that member.
    /// XmlSerializer writes the XmlEnum text, not this number.
    /// </summary>
    public enum Restfahrbahn
    {
        /// <summary>
        /// The XmlEnum names are the strings written to and read from saved files. Renaming one
        /// stops older files from loading that value.
        /// </summary>
        [XmlEnum(Name = "Arbeitsstelle ohne Einengung des Fahrstreifens")]
        OhneEinengung,

        [XmlEnum(Name = "Arbeiten mit geringer Einengung")]
        GeringeEinengung,

        /// <summary>
        /// The length limits in these two names are only part of the stored text. Changing any
        /// character, including a digit, changes what is written and read.
        /// </summary>
        [XmlEnum(Name = "Sperre eines Fahrstreifens: Regelung mittels VZ (max. 50 m Länge)")]
        SperreFahrstreifenVZ,

        [XmlEnum(Name = "Sperre eines Fahrstreifens: Regelung mittels VLSA (max. 500 m Länge)")]
        SperreFahrstreifenAmpel,

        [XmlEnum(Name = "Arbeiten unter Verkehr")]
        ArbeitenUnterVerkehr,

        [XmlEnum(Name = "Sperre eines Fahrstreifens bzw. der Fahrbahn - Umleitung erforderlich")]
        Umleitung
    }

    /// <summary>
    /// Values are implicit from 0 in declaration order, so new members belong at the end if numbers
    /// are stored anywhere.
    /// </summary>
    public enum RoadType
    {
        /// <summary>
        /// DrawRegelplan starts every plan from GeradeStrasse and keeps it when no case matches.
        /// This first member, 0, is therefore both the default value and the fallback road.
        /// </summary>
        GeradeStrasse,
        GeradeStrasseBreit,
        GeradeStrasseOhnePfeile,
        GehRadWeg,
        GehRadwegKreuzung,
        T_KreuzungLinks,
        T_KreuzungRechts,
        GueterwegKreuzung,
        GueterwegLokaleUmleitung,
        GueterwegVerbreiterung,
        GueterwegUmleitung,
        Kreisverkehr,
        WanderbaustelleFO,
        WanderbaustelleBeendet,
        Umleitung1,
        Umleitung2,
        Umleitung3,
        Umleitung4,
        Umleitung5
    }

    public enum StrasseArt
    {
        /// <summary>
        /// The stored strings use ß and ü, while the member names spell them ss and ue. Searching
        /// saved files for a member name finds nothing.
        /// </summary>
        [XmlEnum(Name = "Landes- oder Gemeindestraße")]
        LandesGemeindestrasse,

        [XmlEnum(Name = "Güterweg")]
        Gueterweg
    }

    /// <summary>
    /// Keine is 1, not 0. A value of 0 means no bits are set, and Keine can be combined with other
    /// flags unless callers prevent it. Each member is its own power of two, so for example 2 | 16
    /// = 18 holds both OeffentlicherVerkehrBetroffen and AmpelRaeumwegeBerechnen.
    /// </summary>
    [Flags]
    public enum TextbausteinOption
    {
        /// <summary>
        /// HasFlag(Keine) tests bit 1, so it is true for 65 (Keine |
        /// Geschwindigkeitsbeschraenkung30) as well as for 1. It does not mean that no other option
        /// is set.
        /// </summary>
        Keine = 1,
        OeffentlicherVerkehrBetroffen = 2,
        WinterBaustelle = 4,
        Behelfsfahrbahn = 8,
        AmpelRaeumwegeBerechnen = 16,
        RestfahrbahnbreiteZwischen250Und275cm = 32,
        Geschwindigkeitsbeschraenkung30 = 64,
        FallweiseHandregelung = 128,
        /// <summary>
        /// Each alias from here down shares its value with a member above, so
        /// HasFlag(PublicTransport) is the same as HasFlag(OeffentlicherVerkehrBetroffen). Where
        /// two names share one value, Enum.ToString may print either name.
        /// </summary>
        NoOption = Keine,
        PublicTransport = OeffentlicherVerkehrBetroffen,
        WinterPause = WinterBaustelle,
        Staustken = RestfahrbahnbreiteZwischen250Und275cm,
        AlwaysVisible = AmpelRaeumwegeBerechnen,
        Fussnote12 = Geschwindigkeitsbeschraenkung30,
        Fussnote8oder9 = FallweiseHandregelung
    }

    /// <summary>
    /// A default of 0 maps to U1, and only U1 to U4 have XmlEnum names here.
    /// </summary>
    public enum Umleitung
    {
        /// <summary>
        /// These serialized texts are the only link to saved files. A saved string that matches
        /// none of the four names cannot be read into this enum.
        /// </summary>
        [XmlEnum(Name = "Sperre der Fahrbahn - Umleitung über Ersatzfahrbahn")]
        U1,

        [XmlEnum(Name = "Umleitungsstrecke mit Einbahnregelung")]
        U2,

        [XmlEnum(Name = "Umleitungsstrecke nicht bevorrangt")]
        U3,

        [XmlEnum(Name = "Umleitungstrecke mit Vorrang")]
        U4
    }

    /// <summary>
    /// Values are implicit by position. VK_EndeUeberholverbot comes after the VZ group, so adding
    /// it at the end left the earlier numbers unchanged.
    /// </summary>
    public enum Verkehrszeichen
    {
        /// <summary>
        /// This first member is 0 and each following one adds 1. VK_Baustelle is therefore 2 and
        /// VK_Geschwindigkeit70 is 8, the two keys the sign legend reads from dictVerkehrszeichen.
        /// </summary>
        VK_VorgeschriebenerFahrstreifenLinks,

        VK_VorgeschriebenerFahrstreifenRechts,
        VK_Baustelle,
        VK_Ampel,
        VK_Ueberholverbot,
        VK_Geschwindigkeit30,
        VK_Geschwindigkeit50,
        VK_Geschwindigkeit60,
        VK_Geschwindigkeit70,
        VK_Geschwindigkeit80,
        VK_Geschwindigkeit90,
        VK_Ende30,
        VK_Ende50,
        VK_Ende70,
        VK_EndeGeschwindigkeit,
        VK_Unebenheiten,
        VK_Zusatz_PfeilRechts,
        VK_Zusatz_PfeilBeideRichtungen,
        VK_WartepflichtGegenverkehr,
        VK_WartepflichtGegenverkehrGebot,
        VK_EinengungRechts,
        VK_EinengungLinks,
        VK_EineingungBeidseits,
        VK_Gehweg,
        VK_GehUndRadweg,
        VK_GehUndRadwegGespiegelt,
        VK_RadwegUmleitung,
        VK_Querrinne,
        VK_Schleudergefahr,
        VK_Steinschlag,
        VK_AndereGefahr,
        VK_HaltenUndParkenVerboten,
        VK_ZusatzRollsplitt,
        VK_Fahrverbot,
        VK_VerbotFussgaenger,

        // VZ
        VZ_VorrangGeben,

        /// <summary>
        /// The VZ group starts at 35 with VZ_VorrangGeben, so VZ_Stop is 36. The two ZT_ members
        /// inside the group are 51 and 52, and VZ_UmleitungRechtsRad is 60.
        /// </summary>
        VZ_Stop,
        VZ_Kreisverkehr,
        VZ_Umleitung70m,
        VZ_UmleitungZielRechts,
        VZ_UmleitungZielLinks,
        VZ_EinfahrtVerboten,
        VZ_AchtungGegenverkehr,
        VZ_EinbahnLinks,
        VZ_EinbahnRechts,
        VZ_Geradeaus,
        VZ_RechtsAbbiegen,
        VZ_UmleitungGeradeaus,
        VZ_UmleitungLinks,
        VZ_UmleitungRechts,
        VZ_UmleitungEnde,
        ZT_Vorrangverlauf,
        ZT_VorrangverlaufRechts,
        VZ_Vorrangstrasse,
        VZ_VorrangstrasseEnde,
        VZ_UmleitungGeaenderterVorrang,
        VZ_UmleitungVorrangStop,
        VZ_Radweg,
        VZ_RadwegGehwegGemeinsam,
        VZ_RadwegGehwegGemeinsamEnde,
        VZ_UmleitungRechtsRad,

        /// <summary>
        /// This VK_ member is 61, after the whole VZ group. A VK_ prefix therefore does not mean
        /// the value lies in the first block of 0 to 34.
        /// </summary>
        VK_EndeUeberholverbot
    }
}
