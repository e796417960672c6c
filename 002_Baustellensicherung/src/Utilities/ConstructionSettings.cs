/*
 * Holds every value a user enters about one construction-site protection plan and writes it to and
 * reads it back from a serialized stream. ConstructionSettings keeps the data grouped by the UI
 * tabs it comes from: starting situation, site and surroundings, footnotes, direction texts, map
 * drawing and PDF export. The PDF group holds a list of TextbausteinSave objects, and each of
 * those holds a list of TextbausteinInputSave objects. All three classes implement ISerializable
 * with a pair of methods: GetObjectData writes named entries, and a constructor taking
 * SerializationInfo reads them back. Each entry name must be identical on both sides.
 */
using GMap.NET;
using System;
using System.Collections.Generic;
using System.Text;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.Serialization;

namespace Baustellensicherung.Utilities
{
    /// <summary>
    /// Settings for one construction site. The formatter calls GetObjectData to save and the
    /// SerializationInfo constructor to load. That constructor does not run the parameterless
    /// constructor, so its defaults do not apply to loaded objects.
    /// </summary>
    [Serializable]
    public class ConstructionSettings : ISerializable
    {
        // Tab Ausgangslage
        public string BaustellenName { get; set; } // Eine kurze Bezeichnung, um die Baustelle klar zu identifizieren
        public string BaustellenBeschreibung { get; set; } // Eine ausführlichere Beschreibung der Baustelle
        public DateTime StartDate { get; set; } // Anfang der Baustelle
        public DateTime EndDate { get; set; } // Ende der Baustelle
        public int NumWorkingDays { get; set; } // Anzahl der wirksamen Tage dazwischen
        public int ZIP { get; set; } // Postleitzahl
        public string Ort { get; set; } // Ort
        public string RoadName { get; set; } // Name der Straße
        public double StartKm { get; set; } // Kilometrierung Anfang nach 70.0
        public double EndKm { get; set; } // Kilometrierung Ende nach 70.0
        public int StartNumber { get; set; } // Hausnummer am Anfang
        public int EndNumber { get; set; } // Hausnummer am Ende
        public string StartText { get; set; } // Wo fängt die Baustelle an?
        public string EndText { get; set; } // Wo hört die Baustelle auf?


        // Tab Baustelle und umgebung
        public double LengthBaufeld { get; set; } // Länge Baufeld
        public double WidthBaufeld { get; set; } // Breite Baufeld
        public double WidthRoad { get; set; } // Fahrbahnbreite
        public double RestWidthRoad { get; set; } // Restfahrbahnbreite
        public DateTime StartTimeOfWork { get; set; } // Täglicher Anfang der Arbeiten
        public DateTime EndTimeOfWork { get; set; } // Tägliches Ende der Arbeiten
        public bool WorkOnWeekends { get; set; } // Wochenendarbeit
        public string SupervisorName { get; set; } // Name des Bauleiters
        public string SupervisorDaytimePhone { get; set; } // Telefonnummer des Bauleiters
        public string SupervisorPrivatePhone { get; set; } // Telefonnummer des Bauleiters
        /// <summary>
        /// These Index values are raw positions in drop-down lists, not the chosen texts. If the
        /// items of the matching list are reordered or removed, saved files will select a different
        /// entry or one out of range.
        /// </summary>
        public int IndexArtStrasse { get; set; } // Index der DropDown-Liste
        public int IndexGueterweg { get; set; } // Index der DropDown-Liste
        public int IndexArtBaustelle { get; set; } // Index der DropDown-Liste
        public int IndexLage { get; set; } // Index der DropDown-Liste
        public int IndexDauer { get; set; } // Index der DropDown-Liste
        public int IndexRestfahrbahn { get; set; } // Index der DropDown-Liste
        public bool PublicTransport { get; set; } // Öffentlicher Personennahverkehr
        public bool Behelfsfahrbahn { get; set; } // Behelffahrbahn
        public bool AbzweigendeStrasse { get; set; } // Abzweigende Straße
        public bool EinmuendendeStrasseRechts { get; set; } // Einmündende Straße rechts baustellenziehend
        public bool EinmuendendeStrasseRechtsAmpel { get; set; } // Einmündende Straße rechts baustellenziehend
        public string EinmuendendeStrasseRechtsName { get; set; } // Name
        public bool EinmuendendeStrasseLinks { get; set; } // Einmündende Straße links baustellenziehend
        public bool EinmuendendeStrasseLinksAmpel { get; set; } // Einmündende Straße links baustellenziehend
        public string EinmuendendeStrasseLinksName { get; set; } // Name
        public bool Kreisverkehr { get; set; } // Kreisverkehr
        public bool GehUndRadwege { get; set; } // Geh- und Radwege
        public int IndexGehUndRadweg { get; set; } // Index GehUndRadweg
        public int IndexUmleitung { get; set; } // Index Umleitung
        public bool UmleitungVorrangaenderungErforderlich { get; set; } // Ist temporäre Vorfahrtsänderung zwingend erforderlich?


        // Tab Zusätzliche Informationen
        public bool Fussnote1 { get; set; } // Vorher über Verkehrsbeeinträchtigung informieren
        public bool Fussnote2 { get; set; } // (Massen-)Betriebe informieren
        public bool Fussnote6 { get; set; } // Sicherem Geleitraum (geleitwirksame Kennzeichnung) einhalten (RSA 02/21)
        public bool Fussnote7 { get; set; } // Stark einschränkende Maßnahmen lokalisieren bzw.vermeiden im Bereich von Abbiegezielen
        public bool Fussnote8 { get; set; } // Start- und Enddatum auf Sperrstrecken einsetzen 
        public bool Fussnote9 { get; set; } // Aufzählung der unstreitigen Verkehrswege mit Übergangsregelung
        public bool Fussnote11 { get; set; } // VZ 124 mit Entfernungsangabe in einem Pfeil mit Tafeln an jeder Zufahrt
        public bool Fussnote12 { get; set; } // PST rechtzeitig einrichten bzw. auf dessen Einrichtung vorbereiten (ohne Kasten)
        public bool Fussnote13 { get; set; } // Baustellenbeginn auch nachträglich am Knoten kennzeichnen
        public bool Fussnote14 { get; set; } // Nachts ohne sichtbare Arbeiten werden nur Pylonen gesetzt
        public int IndexFussnote14 { get; set; } // Index
        public bool Fussnote16 { get; set; } // Nichtbetroffene Zufahrten kennzeichnen
        public bool Fussnote17 { get; set; } // VZ 260 ohne reflexionsarme Schwarzumrandung aufstellen
        public bool Fussnote19 { get; set; } // Hauptleiter setzen.
        public bool Fussnote26 { get; set; } //  RSA 12
        public bool Fussnote98 { get; set; } // Post-Warensendungsübergabe: Wichtiger Zusatzhinweis / Kombinaten
        public bool Fussnote99 { get; set; } // Post-Warensendungsübergabe: Verteilbetrieb in Anschlussbereich
        /// <summary>
        /// Unlike the other footnote members this is an int, not a bool. Both the load cast and the
        /// saved value rely on it staying an int.
        /// </summary>
        public int Fussnote100 { get; set; } // Post-Warensendungsübergabe


        // Tab Auswahl Seite 1 (RSA21)
        public string FahrtrichtungRechteSpur { get; set; }
        public string FahrtrichtungLinkeSpur { get; set; }


        // Tab Karte
        public int IndexMapProvider { get; set; } // Index der Kartenquelle
        public double MapZoom { get; set; } // Zoomstufe
        /// <summary>
        /// PointLatLng is a struct, so an entry missing on load leaves the default point rather
        /// than null.
        /// </summary>
        public PointLatLng MapPosition { get; set; } // Position auf der Karte
        public PointLatLng StartMarkerPosition { get; set; } // Position des Marker vorne
        public PointLatLng EndMarkerPosition { get; set; } // Position des Marker hinten
        public PointLatLng SelectionTopLeftPosition { get; set; } // Auswahlrechteck
        public PointLatLng SelectionBottomRightPosition { get; set; } // Auswahlrechteck
        public bool MapLandscapeOrientation { get; set; } // Karte im Querformat
        public bool MapShowTooltips { get; set; } // Freie Felder anzeigen
        public bool MapBaufeldUseHatchBrush { get; set; } // Baufeld schrägschraffiert
        /// <summary>
        /// The colour and its separate alpha int are stored as two entries. The drawing code
        /// decides how they combine.
        /// </summary>
        public Color MapBaufeldBackColor { get; set; } // Farbe der Schraffur
        public int MapBaufeldBackColorAlpha { get; set; } // Transparenz der Schraffur
        public Color MapBaufeldForeColor { get; set; } // Farbe des Hintergrunds
        public int MapBaufeldForeColorAlpha { get; set; } // Transparenz des Hintergrunds
        public HatchStyle MapBaufeldHatchStyle { get; set; } // Art der Schraffur
        public Color MapBaufeldPenColor { get; set; } // Randfarbe des Baufeldes
        public float MapBaufeldPenWidth { get; set; } // Stiftbreite
        /// <summary>
        /// Free-form polygon vertices. They are serialized as one list object, so the whole list is
        /// replaced on load rather than merged.
        /// </summary>
        public List<PointLatLng> MapBaufeldPolygonPoints { get; set; } // Baufeld freie Form
        public bool MapBaufeldRectangle { get; set; } // Baufeld Rechteck
        public double MapBaufeldRectangleRotation { get; set; } // Baufeld Rechteck drehen
        public bool MapBaufeldAutoSize { get; set; } // Fahrstreifenbreite automatisch setzen

        // Tab PDF-Export
        public long PDFIDAntragsteller { get; set; }
        public long PDFIDBehoerde { get; set; }
        /// <summary>
        /// Text blocks chosen for the PDF. Each element saves and loads itself through
        /// TextbausteinSave's own ISerializable members.
        /// </summary>
        public List<TextbausteinSave> PDFListTextbausteine { get; set; }
        public bool PDFIncludeRegelplan { get; set; }
        public bool PDFIncludeMap { get; set; }

        /// <summary>
        /// Creates a fresh, unsaved settings object. Only the members set here get non-default
        /// values; every other bool starts false, every number 0 and every string null.
        /// </summary>
        public ConstructionSettings()
        {
            // Tab PDF-Export
            PDFIDAntragsteller = -1;
            PDFIDBehoerde = -1;
            // Both lists start empty so code working on a new object can add to them at once
            // without a null check.
            PDFListTextbausteine = new List<TextbausteinSave>();
            MapBaufeldPolygonPoints = new List<PointLatLng>();
            PDFIncludeRegelplan = true;
            PDFIncludeMap = true;

            // Karte
            MapShowTooltips = true;
            MapBaufeldRectangle = false;
            MapBaufeldRectangleRotation = 0.0;
            MapBaufeldAutoSize = false;
        }


        // Fürs Laden von Seriellisierung
        public ConstructionSettings(SerializationInfo info, StreamingContext ctxt)
        {
            // Walks every stored entry and matches it by name instead of asking for each key.
            // Entries missing from the stream leave their property at its type default. Entries
            // with unknown names fall through the switch without effect. So files with fewer or
            // more entries still load.
            SerializationInfoEnumerator sIE = info.GetEnumerator();
            while (sIE.MoveNext())
            {
                SerializationEntry sE = sIE.Current;
                // Names are compared case-sensitively and must equal the strings GetObjectData
                // writes. A name changed on only one side makes that value silently stop loading.
                switch (sE.Name)
                {
                    // BaustellenName is stored under the key "ConstructionName", not under its
                    // property name. This key must stay as it is on both sides, or existing files
                    // lose their site name.
                    case "ConstructionName":
                        this.BaustellenName = (string)sE.Value;
                        break;

                    case "BaustellenBeschreibung":
                        this.BaustellenBeschreibung = (string)sE.Value;
                        break;

                    case "StartDate":
                        // Each cast unboxes the stored object and needs its exact runtime type. A
                        // DateTime must come back as DateTime, and an int saved here cannot be
                        // read as a long or a double.
                        this.StartDate = (DateTime)sE.Value;
                        break;

                    case "EndDate":
                        this.EndDate = (DateTime)sE.Value;
                        break;

                    case "NumWorkingDays":
                        // A boxed int only unboxes to int. If the property type changes, for
                        // example to long, files saved with the old type throw
                        // InvalidCastException here.
                        this.NumWorkingDays = (int)sE.Value;
                        break;

                    case "ZIP":
                        this.ZIP = (int)sE.Value;
                        break;

                    case "Ort":
                        this.Ort = (string)sE.Value;
                        break;

                    case "RoadName":
                        this.RoadName = (string)sE.Value;
                        break;

                    case "StartKm":
                        // The kilometre values are written as double by GetObjectData, so the
                        // double cast matches. An entry holding a float or an int would not unbox.
                        this.StartKm = (double)sE.Value;
                        break;

                    case "EndKm":
                        this.EndKm = (double)sE.Value;
                        break;

                    case "StartNumber":
                        this.StartNumber = (int)sE.Value;
                        break;

                    case "EndNumber":
                        this.EndNumber = (int)sE.Value;
                        break;

                    case "StartText":
                        this.StartText = (string)sE.Value;
                        break;

                    case "EndText":
                        this.EndText = (string)sE.Value;
                        break;

                    case "LengthBaufeld":
                        this.LengthBaufeld = (double)sE.Value;
                        break;

                    case "WidthBaufeld":
                        this.WidthBaufeld = (double)sE.Value;
                        break;

                    case "WidthRoad":
                        this.WidthRoad = (double)sE.Value;
                        break;

                    case "RestWidthRoad":
                        this.RestWidthRoad = (double)sE.Value;
                        break;

                    case "StartTimeOfWork":
                        // The daily working times are full DateTime values and are restored
                        // exactly as saved, date part included.
                        this.StartTimeOfWork = (DateTime)sE.Value;
                        break;

                    case "EndTimeOfWork":
                        this.EndTimeOfWork = (DateTime)sE.Value;
                        break;

                    case "WorkOnWeekends":
                        this.WorkOnWeekends = (bool)sE.Value;
                        break;

                    case "SupervisorName":
                        this.SupervisorName = (string)sE.Value;
                        break;

                    case "SupervisorDaytimePhone":
                        this.SupervisorDaytimePhone = (string)sE.Value;
                        break;

                    case "SupervisorPrivatePhone":
                        this.SupervisorPrivatePhone = (string)sE.Value;
                        break;

                    case "IndexArtStrasse":
                        this.IndexArtStrasse = (int)sE.Value;
                        break;

                    case "IndexGueterweg":
                        this.IndexGueterweg = (int)sE.Value;
                        break;

                    case "IndexArtBaustelle":
                        this.IndexArtBaustelle = (int)sE.Value;
                        break;

                    case "IndexLage":
                        this.IndexLage = (int)sE.Value;
                        break;

                    case "IndexDauer":
                        this.IndexDauer = (int)sE.Value;
                        break;

                    case "IndexRestfahrbahn":
                        this.IndexRestfahrbahn = (int)sE.Value;
                        break;

                    case "PublicTransport":
                        this.PublicTransport = (bool)sE.Value;
                        break;

                    case "Behelfsfahrbahn":
                        this.Behelfsfahrbahn = (bool)sE.Value;
                        break;

                    case "AbzweigendeStrasse":
                        this.AbzweigendeStrasse = (bool)sE.Value;
                        break;

                    case "EinmuendendeStrasseRechts":
                        this.EinmuendendeStrasseRechts = (bool)sE.Value;
                        break;

                    case "EinmuendendeStrasseRechtsAmpel":
                        this.EinmuendendeStrasseRechtsAmpel = (bool)sE.Value;
                        break;

                    case "EinmuendendeStrasseRechtsName":
                        // A null name saved by GetObjectData comes back as null, and the string
                        // cast of null succeeds.
                        this.EinmuendendeStrasseRechtsName = (string)sE.Value;
                        break;

                    case "EinmuendendeStrasseLinks":
                        this.EinmuendendeStrasseLinks = (bool)sE.Value;
                        break;

                    case "EinmuendendeStrasseLinksAmpel":
                        this.EinmuendendeStrasseLinksAmpel = (bool)sE.Value;
                        break;

                    case "EinmuendendeStrasseLinksName":
                        this.EinmuendendeStrasseLinksName = (string)sE.Value;
                        break;

                    case "Kreisverkehr":
                        this.Kreisverkehr = (bool)sE.Value;
                        break;

                    case "GehUndRadwege":
                        this.GehUndRadwege = (bool)sE.Value;
                        break;

                    case "IndexGehUndRadweg":
                        this.IndexGehUndRadweg = (int)sE.Value;
                        break;

                    case "IndexUmleitung":
                        this.IndexUmleitung = (int)sE.Value;
                        break;

                    case "UmleitungVorrangaenderungErforderlich":
                        this.UmleitungVorrangaenderungErforderlich = (bool)sE.Value;
                        break;

                    case "Fussnote1":
                        this.Fussnote1 = (bool)sE.Value;
                        break;

                    case "Fussnote2":
                        this.Fussnote2 = (bool)sE.Value;
                        break;

                    case "Fussnote6":
                        this.Fussnote6 = (bool)sE.Value;
                        break;

                    case "Fussnote7":
                        this.Fussnote7 = (bool)sE.Value;
                        break;

                    case "Fussnote8":
                        this.Fussnote8 = (bool)sE.Value;
                        break;

                    case "Fussnote9":
                        this.Fussnote9 = (bool)sE.Value;
                        break;

                    case "Fussnote11":
                        this.Fussnote11 = (bool)sE.Value;
                        break;

                    case "Fussnote12":
                        this.Fussnote12 = (bool)sE.Value;
                        break;

                    case "Fussnote13":
                        this.Fussnote13 = (bool)sE.Value;
                        break;

                    case "Fussnote14":
                        this.Fussnote14 = (bool)sE.Value;
                        break;

                    case "IndexFussnote14":
                        this.IndexFussnote14 = (int)sE.Value;
                        break;

                    case "Fussnote16":
                        this.Fussnote16 = (bool)sE.Value;
                        break;

                    case "Fussnote17":
                        this.Fussnote17 = (bool)sE.Value;
                        break;

                    case "Fussnote19":
                        this.Fussnote19 = (bool)sE.Value;
                        break;

                    case "Fussnote26":
                        this.Fussnote26 = (bool)sE.Value;
                        break;

                    case "Fussnote98":
                        this.Fussnote98 = (bool)sE.Value;
                        break;

                    case "Fussnote99":
                        this.Fussnote99 = (bool)sE.Value;
                        break;

                    case "Fussnote100":
                        // Read as int to match the int property, unlike the bool casts of the
                        // neighbouring footnote cases.
                        this.Fussnote100 = (int)sE.Value;
                        break;

                    case "FahrtrichtungRechteSpur":
                        // ToString turns any stored value into text. The null-conditional operator
                        // together with ?? turns a null entry into "", so these two properties are
                        // never null after their entry has been read.
                        this.FahrtrichtungRechteSpur = sE.Value?.ToString() ?? "";
                        break;

                    case "FahrtrichtungLinkeSpur":
                        this.FahrtrichtungLinkeSpur = sE.Value?.ToString() ?? "";
                        break;

                    case "IndexMapProvider":
                        this.IndexMapProvider = (int)sE.Value;
                        break;

                    case "MapZoom":
                        this.MapZoom = (double)sE.Value;
                        break;

                    case "MapPosition":
                        // The map positions come back as PointLatLng structs. A null entry would
                        // make this unboxing cast throw.
                        this.MapPosition = (PointLatLng)sE.Value;
                        break;

                    case "StartMarkerPosition":
                        this.StartMarkerPosition = (PointLatLng)sE.Value;
                        break;

                    case "EndMarkerPosition":
                        this.EndMarkerPosition = (PointLatLng)sE.Value;
                        break;

                    case "SelectionTopLeftPosition":
                        this.SelectionTopLeftPosition = (PointLatLng)sE.Value;
                        break;

                    case "SelectionBottomRightPosition":
                        this.SelectionBottomRightPosition = (PointLatLng)sE.Value;
                        break;

                    case "MapLandscapeOrientation":
                        this.MapLandscapeOrientation = (bool)sE.Value;
                        break;

                    case "MapShowTooltips":
                        this.MapShowTooltips = (bool)sE.Value;
                        break;

                    case "MapBaufeldUseHatchBrush":
                        this.MapBaufeldUseHatchBrush = (bool)sE.Value;
                        break;

                    case "MapBaufeldBackColor":
                        // Color is restored as a struct value. Its stored form includes any alpha
                        // it already carried, separately from the Alpha int entries.
                        this.MapBaufeldBackColor = (Color)sE.Value;
                        break;

                    case "MapBaufeldBackColorAlpha":
                        this.MapBaufeldBackColorAlpha = (int)sE.Value;
                        break;

                    case "MapBaufeldForeColor":
                        this.MapBaufeldForeColor = (Color)sE.Value;
                        break;

                    case "MapBaufeldForeColorAlpha":
                        this.MapBaufeldForeColorAlpha = (int)sE.Value;
                        break;

                    case "MapBaufeldHatchStyle":
                        // HatchStyle is an enum. Unboxing works as long as the stored object is
                        // that enum; a plain int under this name would throw.
                        this.MapBaufeldHatchStyle = (HatchStyle)sE.Value;
                        break;

                    case "MapBaufeldPenColor":
                        this.MapBaufeldPenColor = (Color)sE.Value;
                        break;

                    case "MapBaufeldPenWidth":
                        // The pen width is a float, and AddValue stored it as Single, so the float
                        // unboxing matches.
                        this.MapBaufeldPenWidth = (float)sE.Value;
                        break;

                    case "MapBaufeldPolygonPoints":
                        // The stored list replaces the empty list that a new object would get. If
                        // a null list was saved, the property becomes null here.
                        this.MapBaufeldPolygonPoints = (List<PointLatLng>)sE.Value;
                        break;

                    case "MapBaufeldRectangle":
                        this.MapBaufeldRectangle = (bool)sE.Value;
                        break;

                    case "MapBaufeldRectangleRotation":
                        this.MapBaufeldRectangleRotation = (double)sE.Value;
                        break;

                    case "MapBaufeldAutoSize":
                        this.MapBaufeldAutoSize = (bool)sE.Value;
                        break;

                    case "PDFIDAntragsteller":
                        // The PDF IDs were stored through the long overload of AddValue, so they
                        // unbox as long. A file that lacks these entries leaves them at 0, not -1.
                        this.PDFIDAntragsteller = (long)sE.Value;
                        break;

                    case "PDFIDBehoerde":
                        this.PDFIDBehoerde = (long)sE.Value;
                        break;

                    case "PDFListTextbausteine":
                        // The formatter has already rebuilt every TextbausteinSave element by the
                        // time this cast runs. The cast replaces the whole list.
                        this.PDFListTextbausteine = (List<TextbausteinSave>)sE.Value;
                        break;

                    case "PDFIncludeRegelplan":
                        this.PDFIncludeRegelplan = (bool)sE.Value;
                        break;

                    case "PDFIncludeMap":
                        this.PDFIncludeMap = (bool)sE.Value;
                        break;
                }
            }
        }


        // Fürs Speichern von Seriellisierung
        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            // Writes one named entry per property through the typed AddValue overloads. Those
            // stored types are what the exact casts in the loading constructor expect. The order
            // of the calls does not matter, because loading matches by name. Each key must appear
            // only once, because AddValue rejects a name that was already added.
            info.AddValue("ConstructionName", BaustellenName);
            info.AddValue("BaustellenBeschreibung", BaustellenBeschreibung);
            info.AddValue("StartDate", StartDate);
            info.AddValue("EndDate", EndDate);
            info.AddValue("NumWorkingDays", NumWorkingDays);
            info.AddValue("ZIP", ZIP);
            info.AddValue("Ort", Ort);
            info.AddValue("RoadName", RoadName);
            info.AddValue("StartKm", StartKm);
            info.AddValue("EndKm", EndKm);
            info.AddValue("StartNumber", StartNumber);
            info.AddValue("EndNumber", EndNumber);
            info.AddValue("StartText", StartText);
            info.AddValue("EndText", EndText);
            info.AddValue("LengthBaufeld", LengthBaufeld);
            info.AddValue("WidthBaufeld", WidthBaufeld);
            info.AddValue("WidthRoad", WidthRoad);
            info.AddValue("RestWidthRoad", RestWidthRoad);
            info.AddValue("StartTimeOfWork", StartTimeOfWork);
            info.AddValue("EndTimeOfWork", EndTimeOfWork);
            info.AddValue("WorkOnWeekends", WorkOnWeekends);
            info.AddValue("SupervisorName", SupervisorName);
            info.AddValue("SupervisorDaytimePhone", SupervisorDaytimePhone);
            info.AddValue("SupervisorPrivatePhone", SupervisorPrivatePhone);
            info.AddValue("IndexArtStrasse", IndexArtStrasse);
            info.AddValue("IndexGueterweg", IndexGueterweg);
            info.AddValue("IndexArtBaustelle", IndexArtBaustelle);
            info.AddValue("IndexLage", IndexLage);
            info.AddValue("IndexDauer", IndexDauer);
            info.AddValue("IndexRestfahrbahn", IndexRestfahrbahn);
            info.AddValue("PublicTransport", PublicTransport);
            info.AddValue("Behelfsfahrbahn", Behelfsfahrbahn);
            info.AddValue("AbzweigendeStrasse", AbzweigendeStrasse);
            info.AddValue("EinmuendendeStrasseRechts", EinmuendendeStrasseRechts);
            info.AddValue("EinmuendendeStrasseRechtsAmpel", EinmuendendeStrasseRechtsAmpel);
            info.AddValue("EinmuendendeStrasseRechtsName", EinmuendendeStrasseRechtsName);
            info.AddValue("EinmuendendeStrasseLinks", EinmuendendeStrasseLinks);
            info.AddValue("EinmuendendeStrasseLinksAmpel", EinmuendendeStrasseLinksAmpel);
            info.AddValue("EinmuendendeStrasseLinksName", EinmuendendeStrasseLinksName);
            info.AddValue("Kreisverkehr", Kreisverkehr);
            info.AddValue("GehUndRadwege", GehUndRadwege);
            info.AddValue("IndexGehUndRadweg", IndexGehUndRadweg);
            info.AddValue("IndexUmleitung", IndexUmleitung);
            info.AddValue("UmleitungVorrangaenderungErforderlich", UmleitungVorrangaenderungErforderlich);
            info.AddValue("Fussnote1", Fussnote1);
            info.AddValue("Fussnote2", Fussnote2);
            info.AddValue("Fussnote6", Fussnote6);
            info.AddValue("Fussnote7", Fussnote7);
            info.AddValue("Fussnote8", Fussnote8);
            info.AddValue("Fussnote9", Fussnote9);
            info.AddValue("Fussnote11", Fussnote11);
            info.AddValue("Fussnote12", Fussnote12);
            info.AddValue("Fussnote13", Fussnote13);
            info.AddValue("Fussnote14", Fussnote14);
            info.AddValue("IndexFussnote14", IndexFussnote14);
            info.AddValue("Fussnote16", Fussnote16);
            info.AddValue("Fussnote17", Fussnote17);
            info.AddValue("Fussnote19", Fussnote19);
            info.AddValue("Fussnote26", Fussnote26);
            info.AddValue("Fussnote98", Fussnote98);
            info.AddValue("Fussnote99", Fussnote99);
            info.AddValue("Fussnote100", Fussnote100);
            // The direction strings are written as they are, null included. The loader's ToString
            // fallback turns a null back into "".
            info.AddValue("FahrtrichtungRechteSpur", FahrtrichtungRechteSpur);
            info.AddValue("FahrtrichtungLinkeSpur", FahrtrichtungLinkeSpur);
            // Zoom is written before the provider index, unlike the property order. This has no
            // effect, since entries are looked up by name.
            info.AddValue("MapZoom", MapZoom);
            info.AddValue("IndexMapProvider", IndexMapProvider);
            info.AddValue("MapPosition", MapPosition);
            info.AddValue("StartMarkerPosition", StartMarkerPosition);
            info.AddValue("EndMarkerPosition", EndMarkerPosition);
            info.AddValue("SelectionTopLeftPosition", SelectionTopLeftPosition);
            info.AddValue("SelectionBottomRightPosition", SelectionBottomRightPosition);
            info.AddValue("MapLandscapeOrientation", MapLandscapeOrientation);
            info.AddValue("MapShowTooltips", MapShowTooltips);
            info.AddValue("MapBaufeldUseHatchBrush", MapBaufeldUseHatchBrush);
            info.AddValue("MapBaufeldBackColor", MapBaufeldBackColor);
            info.AddValue("MapBaufeldBackColorAlpha", MapBaufeldBackColorAlpha);
            info.AddValue("MapBaufeldForeColor", MapBaufeldForeColor);
            info.AddValue("MapBaufeldForeColorAlpha", MapBaufeldForeColorAlpha);
            info.AddValue("MapBaufeldHatchStyle", MapBaufeldHatchStyle);
            info.AddValue("MapBaufeldPenColor", MapBaufeldPenColor);
            info.AddValue("MapBaufeldPenWidth", MapBaufeldPenWidth);
            // The list object is stored as it is, and its points are serialized with it. A null
            // list is stored as null.
            info.AddValue("MapBaufeldPolygonPoints", MapBaufeldPolygonPoints);
            info.AddValue("MapBaufeldRectangle", MapBaufeldRectangle);
            info.AddValue("MapBaufeldRectangleRotation", MapBaufeldRectangleRotation);
            info.AddValue("MapBaufeldAutoSize", MapBaufeldAutoSize);
            info.AddValue("PDFIDAntragsteller", PDFIDAntragsteller);
            info.AddValue("PDFIDBehoerde", PDFIDBehoerde);
            // Each TextbausteinSave in the list is written through its own GetObjectData, so its
            // entries and nested input lists go into the same stream.
            info.AddValue("PDFListTextbausteine", PDFListTextbausteine);
            info.AddValue("PDFIncludeRegelplan", PDFIncludeRegelplan);
            info.AddValue("PDFIncludeMap", PDFIncludeMap);
        }
    }


    /// <summary>
    /// One saved text block for the PDF export: its ID, position, text, selection state and the
    /// values entered into its input fields. It is saved and loaded by name like
    /// ConstructionSettings, but its loader requests each key directly.
    /// </summary>
    [Serializable]
    public class TextbausteinSave : ISerializable
    {
        public long TextbausteinID { get; set; }
        public int TextbausteinPosition { get; set; }
        public string TextbausteinText { get; set; }
        public bool TextbausteinIsSelected { get; set; }
        /// <summary>
        /// The nested input values belong to this block. Each element is saved through
        /// TextbausteinInputSave's own GetObjectData.
        /// </summary>
        public List<TextbausteinInputSave> LstInputSettings { get; set; }

        /// <summary>
        /// Used when blocks are built in code. LstInputSettings stays null until a caller assigns a
        /// list.
        /// </summary>
        public TextbausteinSave()
        {

        }

        // Fürs Laden von Seriellisierung
        public TextbausteinSave(SerializationInfo info, StreamingContext ctxt)
        {
            // Unlike the enumerating loader above, these Get calls require the entry to exist and
            // throw SerializationException otherwise. All five keys must be present for a block to
            // load.
            TextbausteinID = info.GetInt32("TextbausteinID");
            TextbausteinPosition = info.GetInt32("TextbausteinPosition");
            TextbausteinText = info.GetString("TextbausteinText");
            TextbausteinIsSelected = info.GetBoolean("TextbausteinIsSelected");
            // GetValue returns the list the formatter rebuilt, typed as the requested List type. A
            // saved null list comes back as null.
            LstInputSettings = (List<TextbausteinInputSave>)info.GetValue("LstInputSettings", typeof(List<TextbausteinInputSave>));
        }

        // Speichern
        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            // The key names written here must match the Get calls in the loading constructor
            // exactly, or loading throws SerializationException.
            info.AddValue("TextbausteinID", TextbausteinID);
            info.AddValue("TextbausteinPosition", TextbausteinPosition);
            info.AddValue("TextbausteinText", TextbausteinText);
            info.AddValue("TextbausteinIsSelected", TextbausteinIsSelected);
            info.AddValue("LstInputSettings", LstInputSettings);
        }
    }


    /// <summary>
    /// One saved input value inside a text block: its order, its input kind, the ID of the input
    /// definition, and either a checkbox state or a text. TextBoxText is the only entry that may be
    /// missing when loading.
    /// </summary>
    [Serializable]
    public class TextbausteinInputSave : ISerializable
    {
        public int Reihenfolge { get; set; }
        public int InputTyp { get; set; }
        public int IDTextbausteinEingabe { get; set; }
        public bool CheckboxChecked { get; set; }
        public string TextBoxText { get; set; }


        /// <summary>
        /// Used when inputs are created in code. All members start at their defaults: 0, false and
        /// null.
        /// </summary>
        public TextbausteinInputSave()
        {

        }


        // Fürs Laden von Seriellisierung
        public TextbausteinInputSave(SerializationInfo info, StreamingContext ctxt)
        {
            // These four entries are required; a missing one throws SerializationException and
            // aborts loading of the whole object.
            Reihenfolge = info.GetInt32("Reihenfolge");
            InputTyp = info.GetInt32("InputTyp");
            IDTextbausteinEingabe = info.GetInt32("IDTextbausteinEingabe");
            CheckboxChecked = info.GetBoolean("CheckboxChecked");
            // TextBoxText is read inside a try block. If the entry is missing,
            // SerializationException is caught and the property stays null, so streams without
            // this key still load.
            try
            {
                TextBoxText = info.GetString("TextBoxText");
            }
            catch (SerializationException) { }
        }


        // Speichern
        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("Reihenfolge", Reihenfolge);
            info.AddValue("InputTyp", InputTyp);
            info.AddValue("IDTextbausteinEingabe", IDTextbausteinEingabe);
            info.AddValue("CheckboxChecked", CheckboxChecked);
            // The text is written even when it is null. The loader then gets null back through
            // GetString without any exception.
            info.AddValue("TextBoxText", TextBoxText);
        }
    }
}
