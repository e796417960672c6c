using System;
using System.Xml.Serialization;

namespace SydeLio {
    /// <summary>
    /// The XML root element is named ABSOptionen, so stored files depend on this name and not on
    /// the class name.
    /// </summary>
    [Serializable]
    [XmlRoot(ElementName = "ABSOptionen", IsNullable = false)]

    public class ABSSettings {
        /// <summary>
        /// MainRegelplan is never written to or read from XML. After loading it keeps whatever
        /// value the object already had.
        /// </summary>
        [XmlIgnore]
        public string MainRegelplan { get; set; } //Hauptregelplan 1-4
        /// <summary>
        /// With IsNullable false, a null Bezeichnung is left out of the XML rather than written as
        /// a nil element.
        /// </summary>
        [XmlElement(IsNullable = false)]
        public string Bezeichnung { get; set; }
        /// <summary>
        /// With IsNullable true, a null value is written as an element marked xsi:nil, so it reads
        /// back as null rather than an empty string.
        /// </summary>
        [XmlElement(IsNullable = true)]
        public string ZusaetzlicheAngaben { get; set; }
        /// <summary>
        /// The 15-minute step is not checked in this class. Any DateTime value will serialize.
        /// </summary>
        public DateTime Baubeginn { get; set; } //Baubeginn Schrittweite 15 min (z.B. 9.15 Uhr)
        public DateTime Bauende { get; set; } //Bauende Schrittweite 15 min
        /// <summary>
        /// This value is stored on its own and is not recomputed from Baubeginn and Bauende here,
        /// so the two can disagree.
        /// </summary>
        public int AnzahlArbeitstage { get; set; } //Kann auch berechnet werden aus Baubeginn-Bauende, Anzahl Arbeitstage an Wochenende Angabe
        public DateTime ArbeitszeitVon { get; set; } //0-23 Uhr, Schrittweite 15min, Nur die ersten 3 beiden nach komma
        public DateTime ArbeitszeitBis { get; set; } //0-23 Uhr, Schrittweite 15min, Nur die ersten 3 beiden nach komma
        public bool ArbeitAnSonntagFeiertag { get; set; }
        public string NameBaufuehrer { get; set; } //Name max. 64 Zeichen
        public string TelefonBaufuehrer { get; set; } //Telefon max. 20 Zeichen
        public string TelefonBaufuehrerPrivat { get; set; } //Telefon max. 20 Zeichen
        /// <summary>
        /// Because this is an int, leading zeros are not kept. For example, 0123 is stored and
        /// returned as 123, so display code must pad it to four digits.
        /// </summary>
        public int Postleitzahl { get; set; }  //PLZ 4-stellig Automatische Fortsetzung der linken Strings (0-9999)
        public string Ort { get; set; }  //Ort Auswahläschen eventuell Erstmal freies Textfeld reicht aus!
        public string Strasse { get; set; }  //Straße Auswahlfeld aus dem Straßennetzt(ist eventuell schon Kilometer und Richtung enthalten)
        public double? KmVon { get; set; }  //Streckenkilometer Anfang
        public double? KmBis { get; set; } //Streckenkilometer Ende
        public int? HausnummerVon { get; set; }  //Hausangaben von
        public int? HausnummerBis { get; set; }  //Hausangaben bis
        [XmlElement(IsNullable = true)]
        public string Von { get; set; } //Von: (kann an: ???)
        [XmlElement(IsNullable = true)]
        public string bis { get; set; } //bis: (kann an: ???)
        public double Fahrbahnbreite { get; set; }  //Fahrbahnbreite (Querschnittsaufmaß)
        public double Restfahrbahnbreite { get; set; }  //Restfahrbahnbreite (orientiert an der "grünen" Markierung links und der "grünen" Markierung rechts des Querschnittsaufmaßes)
        public double BaufeldLaenge { get; set; }  //Baufeldlänge
        public double BaufeldBreite { get; set; }  //Baufeldbreite
        public StrasseArt ArtStrasse { get; set; } //Art der Straße Tagesbaustelle oder mehrtägige Baustelle = (1 oder 2)?
        public BaustelleDauer DauerBaustelle { get; set; } //Dauer der Maßnahme
        public BaustelleArt? ArtBaustelle { get; set; }  //Option 2): Art der Baustelle
        public Gueterweg? ArtGueterweg { get; set; } //Erläuterungsnummer falls ArtBaustelle Gueterweg ist
        public BaustelleLage? LageBaustelle { get; set; }  //Lage der Baustelle (bestimmt den Farbton der Grafik)
        public Restfahrbahn? VerbleibendeRestfahrbahn { get; set; } //Option 4) Verbleibende Restfahrbahn
        public Umleitung? ArtUmleitung { get; set; } //Option 15) Art des Umleitung
        public bool? UmleitungVorrangsaenderungErforderlich { get; set; } //Option 20) Vorrangsverhalten auf den Umleitungsstrecken ändern
        public bool? OeffentlicheVerkehrsmittelBetroffen { get; set; }  //Option 21) Art öffentliche Verkehrsmittel betroffen
        public bool? Behelfsfahrbahn { get; set; }  //Option 22) Ist Behelfsfahrbahn erforderlich
        public bool? ArbeitstelleInAbzweigenderStrasse { get; set; }  //Option 23) Liegt die Arbeitsstelle in einer abzweigenden Straße?
        public bool? EinmuendendeStrasseRechts { get; set; } //Option 24a) mündende Straßen rechts gegebenenfalls mit Name
        [XmlElement(IsNullable = true)]
        public string EinmuendendeStrasseRechtsName { get; set; }
        public bool? EinmuendendeStrasseLinks { get; set; }   //Option 24b) mündende Straßen links gegebenenfalls mit Name
        [XmlElement(IsNullable = true)]
        public string EinmuendendeStrasseLinksName { get; set; }
        public bool? Kreisverkehr { get; set; } //Option 25)
        public bool? GehRadwegBetroffen { get; set; } //Option 27)
        public GehRadweg? ArtGehRadweg { get; set; } //Option 27)
        // Die weiteren Optionen sind alles boolsche Werte (falls gesetzt true)
        public bool Option1VorwarnungErforderlich { get; set; }
        public bool Option2VorwarnungPersonMitWarnkleidung { get; set; }
        public bool Option6HandregelungErforderlich { get; set; }
        public bool Option7MarkierungUngueltig { get; set; }
        public bool Option8FallweiseHandregelungVZ { get; set; }
        public bool Option9FallweiseHandregelungAmpel { get; set; }
        public bool Option10VZQuerrinne { get; set; }
        public bool Option11Beschraenkung70 { get; set; }
        public bool Option12Beschraenkung30 { get; set; }
        public bool Option13BaustellenMarkierung { get; set; }
        public bool Option14ZusaetzlichesGefahrenzeichen { get; set; }
        public Gefahrenzeichen? Option14Gefahrenzeichen { get; set; } //Falls Option 14 true ist
        public bool Option16Beschraenkung50 { get; set; }
        public bool Option17KennzeichnungSplittfahrbahn { get; set; }
        /// <summary>
        /// The non-ASCII letter in this name becomes part of the XML element name. Renaming it
        /// breaks reading of existing files.
        /// </summary>
        public bool Option19VorrangregelungÄndern { get; set; }
        public bool Option26ZusaetzlicheAbsicherung { get; set; }
        public bool Option98KurzfristigeAnhaltung { get; set; }
        public bool Option99HalteverboteErforderlich { get; set; }
        [XmlElement(IsNullable = true)]
        public string FahrtRichtungLinks { get; set; } //Wenn gesetzt die Fahrtrichtung links, zB. L 2a Richtung Bad Hönningen. Wenn nicht gesetzt wird der String weggelassen
        [XmlElement(IsNullable = true)]
        public string FahrtRichtungRechts { get; set; } //Wenn gesetzt die Fahrtrichtung rechts, zB. L 2a Richtung Bad Hönningen. Wenn nicht gesetzt wird der String weggelassen
        /// <summary>
        /// A value of 0 is both the default and what a file without this element loads as.
        /// </summary>
        public int Option100BegrenzungVorBaustelle { get; set; } //Signalisierungsbedarf vor der Baustelle in Metern


    }

    /// <summary>
    /// The values start at 1, so default(InputTyp) is 0 and matches no named member.
    /// </summary>
    public enum InputTyp {
        ComboBox = 1,
        ComboTree = 2,
        DoubleInput = 3,
        CheckBox = 4,
        Textbox = 5,
        SingleTextBox = Textbox
    }


    public enum Gefahrenzeichen {
        /// <summary>
        /// The XmlEnum text, not the member name, is what is stored. Changing this text makes
        /// existing files fail to deserialize, while renaming the member is harmless.
        /// </summary>
        [XmlEnum(Name = "Querrinne oder Aufwölbung")]
        Querrinne = 0,
        [XmlEnum(Name = "Schleudergefahr")]
        Schleudergefahr = 1,
        [XmlEnum(Name = "Steinschlag")]
        Steinschlag = 2,
        [XmlEnum(Name = "Andere Gefahren")]
        AndereGefahren = 3
    }

    /// <summary>
    /// There are no XmlEnum attributes, so if this type is serialized the member names themselves
    /// become the stored text.
    /// </summary>
    public enum Baustellensicherungsobjekt {
        Absperrung = 0,
        Pylon = 1,
        PylonMitBlinker = 2,
        LKWOhne30 = 3,
        LKWMit30 = 4,
        LKWVonOben = 5,
        AnhaengerOhne30 = 6,
        AnhaengerMit30 = 7,
        Leitbaken = 8,
        LeitbakenMitBlinkerLinks = 9,
        LeitbakenMitBlinkerRechts = 10,
        Blinker = 11,
        FahrbahnPfeil = 12,
        FahrbahnPfeilSchwarz = 13,
        Pfeil = 14,
        HandregelungGruen = 15,
        HandregelungRot = 16,
        Ampel = 17,
        Baustellenlampe = 18,
        Vorwarnung = 19,
        RichtungsPfeil = 20,
        Bodenmarkierung = 21,
        BodenmarkierungRechts = 22,
        RotesKreuz = 23,
        ArrowWhite = 24
    }

    /// <summary>
    /// LageBaustelle is nullable, so null and Keine are two separate states in stored settings.
    /// </summary>
    public enum BaustelleLage {
        [XmlEnum(Name = "Ortsgebiet")]
        Ortsgebiet = 0, //30-50 km/h
        [XmlEnum(Name = "Freiland")]
        Freiland = 1, //60-70 km/h
        [XmlEnum(Name = "Freiland und Ortsgebiet")]
        FreilandOrtsgebiet = 2, //40 km/h
        [XmlEnum(Name = "Keine")]
        Keine = 3,
        OrtUndFreiland = 4,
        RechtsIn = 5,
        Unbekannt = 6,
        nix = 7,
        // The decision tree of the main window names the three site positions so.
        TROTZ = Freiland,
        VOR = Ortsgebiet,
        HINTER = OrtUndFreiland
    }

    /// <summary>
    /// DauerBaustelle is not nullable, so a new settings object starts as LaengereDauer (0).
    /// </summary>
    public enum BaustelleDauer {
        [XmlEnum(Name = "Längere Dauer")]
        LaengereDauer = 0,
        [XmlEnum(Name = "Kürzere Dauer")]
        KuerzereDauer = 1
    }

    /// <summary>
    /// The stored values are the full descriptive texts, so editing a text's wording breaks older
    /// files.
    /// </summary>
    public enum GehRadweg {
        [XmlEnum(Name = "Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle in der Mitte")]
        GR1 = 0, //Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle in der Mitte
        [XmlEnum(Name = "Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle am Rand")]
        GR2 = 1, //Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle am Rand
        [XmlEnum(Name = "Trennung der G/R Anlage - Radfahrer innerhalb Absperrung")]
        GR3 = 2, //Trennung der G/R Anlage - Radfahrer innerhalb Absperrung
        [XmlEnum(Name = "Trennung der G/R Anlage - Radfahrer im Mischverkehr")]
        GR4 = 3, //Trennung der G/R Anlage - Radfahrer im Mischverkehr
        [XmlEnum(Name = "Verlegung der G/R Anlage auf die Fahrbahn")]
        GR5 = 4, //Verlegung der G/R Anlage auf die Fahrbahn
        [XmlEnum(Name = "Sperre und Umleitung der G/R Anlage")]
        GR6 = 5 //Sperre und Umleitung der G/R Anlage

    }

    /// <summary>
    /// Each stored text must be unique within the enum, or XmlSerializer rejects the type when it
    /// builds the serializer.
    /// </summary>
    public enum Gueterweg {
        [XmlEnum(Name = "Neue Trasse am Straßenende")]
        GW1A = 0, //Neue Trasse am Straßenende
        [XmlEnum(Name = "Neue abzweigende Trasse")]
        GW1B = 1, //Neue abzweigende Trasse
        [XmlEnum(Name = "Ausbau am Bestand")]
        GW2 = 2, //Ausbau am Bestand
        [XmlEnum(Name = "Sperre des Baufeldes: lokale Umleitung")]
        GW3A = 3, //Sperre des Baufeldes: lokale Umleitung
        [XmlEnum(Name = "Sperre des Baufeldes: provisorische Verbreiterung")]
        GW3B = 4, //Sperre des Baufeldes: provisorische Verbreiterung
        [XmlEnum(Name = "Sperre des Baufeldes: überörtliche Umleitung")]
        GW4 = 5, //Sperre des Baufeldes: überörtliche Umleitung
        [XmlEnum(Name = "Seitliche Einengung: Tagesbaustelle")]
        GW5A = 6, //Seitliche Einengung: Tagesbaustelle
        [XmlEnum(Name = "Seitliche Einengung: Längere Dauer")]
        GW5B = 7, //Seitliche Einengung: Längere Dauer
        [XmlEnum(Name = "Fahrbahnsanierungen: Arbeiten unter Verkehr")]
        GW6 = 8, //Fahrbahnsanierungen: Arbeiten unter Verkehr
        [XmlEnum(Name = "Fahrbahnsanierungen: Kurzzeitige Vollsperren")]
        GW7 = 9, //Fahrbahnsanierungen: Kurzzeitige Vollsperren

    }
    /// <summary>
    /// Option 1 ist der Typ der Baustelle (Nummer 2)
    /// Das ist auch die Arbeitsstellennummer für die Eingabemaske Arbeitsstelle
    /// </summary>
    public enum BaustelleArt {
        /// <summary>
        /// The escaped quotes are part of the stored text, so the XML attribute or element will
        /// contain literal quotation marks.
        /// </summary>
        [XmlEnum(Name = "Stationäre Baustelle")]
        StationaereBaustelle = 0,
        [XmlEnum(Name = "Nicht-stationäre Baustelle (\"Wanderbaustelle\")")]
        Wanderbaustelle = 1
    }



}
