namespace SydeLio
{
    using System;
    using System.Xml.Serialization;
    using Svg;

    /// <summary>
    /// Members after KD take implicit values counting up from 1, so inserting or reordering members
    /// shifts every later number. None is the last member, not zero, so a default(Regelplan) of 0
    /// matches no named member.
    /// </summary>
    public enum Regelplan
    {
        KD = 1,
        KF,
        KO,
        LD,
        LF1,
        LF2,
        LF3,
        LF4,
        LF5,
        LF6,
        LO1,
        LO2,
        LO3,
        LO4,
        LO5,
        LO6,
        FO1R,
        FO1L,
        FO2R,
        FO2L,
        GR2,
        GR1,
        GR3,
        GR4,
        GR5,
        GR6,
        WF,
        WO,
        WB,
        GW1A,
        GW1B,
        GW2,
        GW3A,
        GW3B,
        GW4,
        GW5A,
        GW5B,
        GW6,
        GW7,
        FO3,
        U1,
        U2,
        U3,
        U4,
        U5,
        None
    }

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
        Keine = 1,
        OeffentlicherVerkehrBetroffen = 2,
        WinterBaustelle = 4,
        Behelfsfahrbahn = 8,
        AmpelRaeumwegeBerechnen = 16,
        RestfahrbahnbreiteZwischen250Und275cm = 32,
        Geschwindigkeitsbeschraenkung30 = 64,
        FallweiseHandregelung = 128
    }

    /// <summary>
    /// A default of 0 maps to U1, and only U1 to U4 have XmlEnum names here.
    /// </summary>
    public enum Umleitung
    {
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

        VK_EndeUeberholverbot
    }
}
