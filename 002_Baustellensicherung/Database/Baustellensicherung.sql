-- Baustellensicherung.db: Regelpläne, Fußnoten und Textbausteine (schema and seed).
-- The build turns this file into Baustellensicherung.db with the sqlite3 CLI (Baustellensicherung.csproj).
PRAGMA foreign_keys = ON;
BEGIN TRANSACTION;

CREATE TABLE Info (DatabaseVersion INTEGER NOT NULL);
CREATE TABLE Regelplan (ID_regelplan INTEGER PRIMARY KEY, Kuerzel TEXT NOT NULL, Beschreibung TEXT NOT NULL, Nummer INTEGER NOT NULL);
CREATE TABLE Fussnote (ID_fussnote INTEGER PRIMARY KEY, Kurzbeschreibung TEXT NOT NULL, Beschreibung TEXT NOT NULL,
    Tooltip_breite INT, Tooltip_hoehe INT, Tooltip_bild BLOB);
CREATE TABLE Fussnote_Regelplan (FID_fussnote INTEGER NOT NULL REFERENCES Fussnote (ID_fussnote),
    FID_regelplan INTEGER NOT NULL REFERENCES Regelplan (ID_regelplan), PRIMARY KEY (FID_fussnote, FID_regelplan));
CREATE TABLE Textbaustein (ID_textbescheid INTEGER PRIMARY KEY, Reihenfolge INT NOT NULL, Titel TEXT NOT NULL, Text TEXT NOT NULL,
    Editierbar BOOLEAN NOT NULL, SpecialProperty INT NOT NULL DEFAULT 0);
CREATE TABLE TextbausteinEingabe (ID_textbaustein_eingabe INTEGER PRIMARY KEY,
    FID_textbaustein INTEGER NOT NULL REFERENCES Textbaustein (ID_textbescheid), Typ INT NOT NULL, Text TEXT NOT NULL,
    Reigenfolge_gesamt INT NOT NULL, Reihenfolge INT NOT NULL, Erklaeung TEXT NOT NULL);
CREATE TABLE Regelplan_Textbaustein (FID_regelplan INTEGER NOT NULL REFERENCES Regelplan (ID_regelplan),
    FID_textbaustein INTEGER NOT NULL REFERENCES Textbaustein (ID_textbescheid), PRIMARY KEY (FID_regelplan, FID_textbaustein));

-- ABS database version that Program.Main expects.
INSERT INTO Info (DatabaseVersion) VALUES (3);

-- One plan per value of SydeLio.Regelplan: ID_regelplan is the enum value, Kuerzel its name.
INSERT INTO Regelplan VALUES (1, 'KD', 'Arbeitsstelle kürzerer Dauer', 1);
INSERT INTO Regelplan VALUES (2, 'KF', 'Arbeitsstelle kürzerer Dauer im Freiland', 2);
INSERT INTO Regelplan VALUES (3, 'KO', 'Arbeitsstelle kürzerer Dauer im Ortsgebiet', 3);
INSERT INTO Regelplan VALUES (4, 'LD', 'Arbeitsstelle längerer Dauer', 4);
INSERT INTO Regelplan VALUES (5, 'LF1', 'Freiland: Arbeitsstelle ohne Einengung des Fahrstreifens', 5);
INSERT INTO Regelplan VALUES (6, 'LF2', 'Freiland: Arbeiten mit geringer Einengung', 6);
INSERT INTO Regelplan VALUES (7, 'LF3', 'Freiland: Sperre eines Fahrstreifens: Regelung mittels VZ (max. 50 m Länge)', 7);
INSERT INTO Regelplan VALUES (8, 'LF4', 'Freiland: Sperre eines Fahrstreifens: Regelung mittels VLSA (max. 500 m Länge)', 8);
INSERT INTO Regelplan VALUES (9, 'LF5', 'Freiland: Arbeiten unter Verkehr', 9);
INSERT INTO Regelplan VALUES (10, 'LF6', 'Freiland: Sperre eines Fahrstreifens bzw. der Fahrbahn - Umleitung erforderlich', 10);
INSERT INTO Regelplan VALUES (11, 'LO1', 'Ortsgebiet: Arbeitsstelle ohne Einengung des Fahrstreifens', 11);
INSERT INTO Regelplan VALUES (12, 'LO2', 'Ortsgebiet: Arbeiten mit geringer Einengung', 12);
INSERT INTO Regelplan VALUES (13, 'LO3', 'Ortsgebiet: Sperre eines Fahrstreifens: Regelung mittels VZ (max. 50 m Länge)', 13);
INSERT INTO Regelplan VALUES (14, 'LO4', 'Ortsgebiet: Sperre eines Fahrstreifens: Regelung mittels VLSA (max. 500 m Länge)', 14);
INSERT INTO Regelplan VALUES (15, 'LO5', 'Ortsgebiet: Arbeiten unter Verkehr', 15);
INSERT INTO Regelplan VALUES (16, 'LO6', 'Ortsgebiet: Sperre eines Fahrstreifens bzw. der Fahrbahn - Umleitung erforderlich', 16);
INSERT INTO Regelplan VALUES (17, 'FO1R', 'Fahrstreifensperre im Ortsgebiet, Variante 1, rechts', 17);
INSERT INTO Regelplan VALUES (18, 'FO1L', 'Fahrstreifensperre im Ortsgebiet, Variante 1, links', 18);
INSERT INTO Regelplan VALUES (19, 'FO2R', 'Fahrstreifensperre im Ortsgebiet, Variante 2, rechts', 19);
INSERT INTO Regelplan VALUES (20, 'FO2L', 'Fahrstreifensperre im Ortsgebiet, Variante 2, links', 20);
INSERT INTO Regelplan VALUES (21, 'GR2', 'Geh- und Radweg: Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle am Rand', 21);
INSERT INTO Regelplan VALUES (22, 'GR1', 'Geh- und Radweg: Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle in der Mitte', 22);
INSERT INTO Regelplan VALUES (23, 'GR3', 'Geh- und Radweg: Trennung der G/R Anlage - Radfahrer innerhalb Absperrung', 23);
INSERT INTO Regelplan VALUES (24, 'GR4', 'Geh- und Radweg: Trennung der G/R Anlage - Radfahrer im Mischverkehr', 24);
INSERT INTO Regelplan VALUES (25, 'GR5', 'Geh- und Radweg: Verlegung der G/R Anlage auf die Fahrbahn', 25);
INSERT INTO Regelplan VALUES (26, 'GR6', 'Geh- und Radweg: Sperre und Umleitung der G/R Anlage', 26);
INSERT INTO Regelplan VALUES (27, 'WF', 'Wanderbaustelle im Freiland', 27);
INSERT INTO Regelplan VALUES (28, 'WO', 'Wanderbaustelle im Ortsgebiet', 28);
INSERT INTO Regelplan VALUES (29, 'WB', 'Ende der Wanderbaustelle', 29);
INSERT INTO Regelplan VALUES (30, 'GW1A', 'Güterweg: Neue Trasse am Straßenende', 30);
INSERT INTO Regelplan VALUES (31, 'GW1B', 'Güterweg: Neue abzweigende Trasse', 31);
INSERT INTO Regelplan VALUES (32, 'GW2', 'Güterweg: Ausbau am Bestand', 32);
INSERT INTO Regelplan VALUES (33, 'GW3A', 'Güterweg: Sperre des Baufeldes: lokale Umleitung', 33);
INSERT INTO Regelplan VALUES (34, 'GW3B', 'Güterweg: Sperre des Baufeldes: provisorische Verbreiterung', 34);
INSERT INTO Regelplan VALUES (35, 'GW4', 'Güterweg: Sperre des Baufeldes: überörtliche Umleitung', 35);
INSERT INTO Regelplan VALUES (36, 'GW5A', 'Güterweg: Seitliche Einengung: Tagesbaustelle', 36);
INSERT INTO Regelplan VALUES (37, 'GW5B', 'Güterweg: Seitliche Einengung: Längere Dauer', 37);
INSERT INTO Regelplan VALUES (38, 'GW6', 'Güterweg: Fahrbahnsanierungen: Arbeiten unter Verkehr', 38);
INSERT INTO Regelplan VALUES (39, 'GW7', 'Güterweg: Fahrbahnsanierungen: Kurzzeitige Vollsperren', 39);
INSERT INTO Regelplan VALUES (40, 'FO3', 'Fahrstreifensperre im Ortsgebiet, Variante 3', 40);
INSERT INTO Regelplan VALUES (41, 'U1', 'Sperre der Fahrbahn - Umleitung über Ersatzfahrbahn', 41);
INSERT INTO Regelplan VALUES (42, 'U2', 'Umleitungsstrecke mit Einbahnregelung', 42);
INSERT INTO Regelplan VALUES (43, 'U3', 'Umleitungsstrecke nicht bevorrangt', 43);
INSERT INTO Regelplan VALUES (44, 'U4', 'Umleitungstrecke mit Vorrang', 44);
INSERT INTO Regelplan VALUES (45, 'U5', 'Umleitung für den Schwerverkehr', 45);
INSERT INTO Regelplan VALUES (46, 'None', 'Kein Regelplan', 46);
INSERT INTO Regelplan VALUES (47, 'RPKeins', 'Kein Regelplan erforderlich', 47);
INSERT INTO Regelplan VALUES (48, 'NIX', 'Keine Auswahl', 48);
INSERT INTO Regelplan VALUES (49, 'K1', 'Stationäre Arbeitsstelle kürzerer Dauer im Freiland', 49);
INSERT INTO Regelplan VALUES (50, 'KM1', 'Nicht stationäre Arbeitsstelle (Wanderbaustelle) im Freiland', 50);
INSERT INTO Regelplan VALUES (51, 'K2', 'Stationäre Arbeitsstelle kürzerer Dauer im Ortsgebiet', 51);
INSERT INTO Regelplan VALUES (52, 'KM2', 'Nicht stationäre Arbeitsstelle (Wanderbaustelle) im Ortsgebiet', 52);
INSERT INTO Regelplan VALUES (53, 'K7', 'Arbeitsstelle kürzerer Dauer: Absicherung von Fahrzeugen', 53);
INSERT INTO Regelplan VALUES (54, 'L2', 'Güterweg: Fahrbahnsanierungen: Kurzzeitige Vollsperren', 54);
INSERT INTO Regelplan VALUES (55, 'L7D', 'Kennzeichnung einer Splittfahrbahn', 55);
INSERT INTO Regelplan VALUES (56, 'L15', 'Güterweg: Neue Trasse am Straßenende', 56);
INSERT INTO Regelplan VALUES (57, 'L16', 'Güterweg: Neue abzweigende Trasse', 57);
INSERT INTO Regelplan VALUES (58, 'L17', 'Güterweg: Ausbau am Bestand', 58);
INSERT INTO Regelplan VALUES (59, 'L18', 'Güterweg: Sperre des Baufeldes: lokale Umleitung', 59);
INSERT INTO Regelplan VALUES (60, 'L20', 'Güterweg: Sperre des Baufeldes: provisorische Verbreiterung', 60);
INSERT INTO Regelplan VALUES (61, 'L21', 'Güterweg: Sperre des Baufeldes: überörtliche Umleitung', 61);
INSERT INTO Regelplan VALUES (62, 'L22', 'Güterweg: Seitliche Einengung: Tagesbaustelle', 62);
INSERT INTO Regelplan VALUES (63, 'L23', 'Güterweg: Seitliche Einengung: Längere Dauer', 63);
INSERT INTO Regelplan VALUES (64, 'L24', 'Güterweg: Fahrbahnsanierungen: Arbeiten unter Verkehr', 64);
INSERT INTO Regelplan VALUES (65, 'ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_TROTZ', 'Arbeitsstelle in abzweigender Straße (TROTZ)', 65);
INSERT INTO Regelplan VALUES (66, 'ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_VOR', 'Arbeitsstelle in abzweigender Straße (VOR)', 66);
INSERT INTO Regelplan VALUES (67, 'Abzweigende_Strasse_links', 'Abzweigende Straße links', 67);
INSERT INTO Regelplan VALUES (68, 'Abzweigende_Strasse_links_rechts', 'Abzweigende Straße links rechts', 68);
INSERT INTO Regelplan VALUES (69, 'Abzweigende_Strasse_rechts', 'Abzweigende Straße rechts', 69);
INSERT INTO Regelplan VALUES (70, 'BE_II_RF_BSD1_ZL', 'Baustelleneinrichtung: II RF BSD1 ZL', 70);
INSERT INTO Regelplan VALUES (71, 'BE_II_RF_BSD2_ZL', 'Baustelleneinrichtung: II RF BSD2 ZL', 71);
INSERT INTO Regelplan VALUES (72, 'BE_II_RF_EKS_GBW_ZL', 'Baustelleneinrichtung: II RF EKS GBW ZL', 72);
INSERT INTO Regelplan VALUES (73, 'BE_I_RF_BSD1_ZL', 'Baustelleneinrichtung: I RF BSD1 ZL', 73);
INSERT INTO Regelplan VALUES (74, 'BE_I_RF_BSD2_ZL', 'Baustelleneinrichtung: I RF BSD2 ZL', 74);
INSERT INTO Regelplan VALUES (75, 'BE_I_RF_EKS_GBW_Stb_MP_GBS_RF_ZL', 'Baustelleneinrichtung: I RF EKS GBW Stb MP GBS RF ZL', 75);
INSERT INTO Regelplan VALUES (76, 'BE_I_RF_EKS_GBW_ZL', 'Baustelleneinrichtung: I RF EKS GBW ZL', 76);
INSERT INTO Regelplan VALUES (77, 'Einengung_Ampel', 'Einengung Ampel', 77);
INSERT INTO Regelplan VALUES (78, 'Einengung_Gegenverkehr_Ampel', 'Einengung Gegenverkehr Ampel', 78);
INSERT INTO Regelplan VALUES (79, 'Einengung_Gegenverkehr_Vorrangregelung', 'Einengung Gegenverkehr Vorrangregelung', 79);
INSERT INTO Regelplan VALUES (80, 'Einengung_Vorrangregelung', 'Einengung Vorrangregelung', 80);
INSERT INTO Regelplan VALUES (81, 'Einmuendende_Strasse_links', 'Einmündende Straße links', 81);
INSERT INTO Regelplan VALUES (82, 'Einmuendende_Strasse_links_rechts', 'Einmündende Straße links rechts', 82);
INSERT INTO Regelplan VALUES (83, 'Einmuendende_Strasse_rechts', 'Einmündende Straße rechts', 83);
INSERT INTO Regelplan VALUES (84, 'FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG', 'Fußnote Kreisverkehr Verkehrsführung', 84);
INSERT INTO Regelplan VALUES (85, 'GEH_UND_RADWEG_GR1', 'Geh- und Radweg: Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle in der Mitte', 85);
INSERT INTO Regelplan VALUES (86, 'Kreisverkehr', 'Kreisverkehr', 86);
INSERT INTO Regelplan VALUES (87, 'L4_EINMUENDENDE_UMLEITUNG_MIT_SPERRPFOSTEN', 'L4 einmündende Umleitung mit Sperrpfosten', 87);
INSERT INTO Regelplan VALUES (88, 'LSA_EVO_BSEU_ZL', 'Regelung mit Lichtsignalanlage: EVO BSEU ZL', 88);
INSERT INTO Regelplan VALUES (89, 'LSA_EVO_II_RF_EF_ZL', 'Regelung mit Lichtsignalanlage: EVO II RF EF ZL', 89);
INSERT INTO Regelplan VALUES (90, 'LSA_EVO_II_RF_ERO_ZL', 'Regelung mit Lichtsignalanlage: EVO II RF ERO ZL', 90);
INSERT INTO Regelplan VALUES (91, 'LSA_EVO_II_VIO_ZL', 'Regelung mit Lichtsignalanlage: EVO II VIO ZL', 91);
INSERT INTO Regelplan VALUES (92, 'LSA_EVO_I_FGR_ERSEGB_ZL', 'Regelung mit Lichtsignalanlage: EVO I FGR ERSEGB ZL', 92);
INSERT INTO Regelplan VALUES (93, 'LSA_EVO_I_RF_EF_ZL', 'Regelung mit Lichtsignalanlage: EVO I RF EF ZL', 93);
INSERT INTO Regelplan VALUES (94, 'LSA_EVO_I_RF_ERO_ZL', 'Regelung mit Lichtsignalanlage: EVO I RF ERO ZL', 94);
INSERT INTO Regelplan VALUES (95, 'LSA_EVO_I_VIO_ZL', 'Regelung mit Lichtsignalanlage: EVO I VIO ZL', 95);
INSERT INTO Regelplan VALUES (96, 'LSA_II_RF_DE_ZL', 'Regelung mit Lichtsignalanlage: II RF DE ZL', 96);
INSERT INTO Regelplan VALUES (97, 'LSA_II_RF_EGB_ZL', 'Regelung mit Lichtsignalanlage: II RF EGB ZL', 97);
INSERT INTO Regelplan VALUES (98, 'LSA_II_RF_LE_ZW_ZL', 'Regelung mit Lichtsignalanlage: II RF LE ZW ZL', 98);
INSERT INTO Regelplan VALUES (99, 'LSA_II_RF_UMLEI_O_ZL', 'Regelung mit Lichtsignalanlage: II RF UMLEI O ZL', 99);
INSERT INTO Regelplan VALUES (100, 'LSA_II_RF_UMLEI_S_ZL', 'Regelung mit Lichtsignalanlage: II RF UMLEI S ZL', 100);
INSERT INTO Regelplan VALUES (101, 'LSA_I_RF_DE_ZL', 'Regelung mit Lichtsignalanlage: I RF DE ZL', 101);
INSERT INTO Regelplan VALUES (102, 'LSA_I_RF_EGB_ZL', 'Regelung mit Lichtsignalanlage: I RF EGB ZL', 102);
INSERT INTO Regelplan VALUES (103, 'LSA_I_RF_ERO_RV_ZL', 'Regelung mit Lichtsignalanlage: I RF ERO RV ZL', 103);
INSERT INTO Regelplan VALUES (104, 'LSA_I_RF_ERO_ZL', 'Regelung mit Lichtsignalanlage: I RF ERO ZL', 104);
INSERT INTO Regelplan VALUES (105, 'LSA_I_RF_ERSEGB_ZL', 'Regelung mit Lichtsignalanlage: I RF ERSEGB ZL', 105);
INSERT INTO Regelplan VALUES (106, 'LSA_I_RF_LE_DE_ZL', 'Regelung mit Lichtsignalanlage: I RF LE DE ZL', 106);
INSERT INTO Regelplan VALUES (107, 'LSA_I_RF_LE_ZW_ZL', 'Regelung mit Lichtsignalanlage: I RF LE ZW ZL', 107);
INSERT INTO Regelplan VALUES (108, 'LSA_I_RF_UMLEI_O_ZL', 'Regelung mit Lichtsignalanlage: I RF UMLEI O ZL', 108);
INSERT INTO Regelplan VALUES (109, 'LSA_I_RF_UMLEI_S_ZL', 'Regelung mit Lichtsignalanlage: I RF UMLEI S ZL', 109);
INSERT INTO Regelplan VALUES (110, 'L_1_1_TROTZ', 'Arbeitsstelle ohne Einengung des Fahrstreifens (TROTZ)', 110);
INSERT INTO Regelplan VALUES (111, 'L_1_1_VOR', 'Arbeitsstelle ohne Einengung des Fahrstreifens (VOR)', 111);
INSERT INTO Regelplan VALUES (112, 'L_1_2_TROTZ', 'Arbeiten mit geringer Einengung (TROTZ)', 112);
INSERT INTO Regelplan VALUES (113, 'L_1_2_VOR', 'Arbeiten mit geringer Einengung (VOR)', 113);
INSERT INTO Regelplan VALUES (114, 'L_2_FUSSNOTEN', 'Fußnoten zu den Regelplänen längerer Dauer', 114);
INSERT INTO Regelplan VALUES (115, 'L_2_GEH_UND_RADWEG_GR_2', 'Geh- und Radweg: Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle am Rand', 115);
INSERT INTO Regelplan VALUES (116, 'L_2_GEH_UND_RADWEG_GR_3', 'Geh- und Radweg: Trennung der G/R Anlage - Radfahrer innerhalb Absperrung', 116);
INSERT INTO Regelplan VALUES (117, 'L_2_GEH_UND_RADWEG_GR_4', 'Geh- und Radweg: Trennung der G/R Anlage - Radfahrer im Mischverkehr', 117);
INSERT INTO Regelplan VALUES (118, 'L_2_GEH_UND_RADWEG_GR_5', 'Geh- und Radweg: Verlegung der G/R Anlage auf die Fahrbahn', 118);
INSERT INTO Regelplan VALUES (119, 'L_2_GEH_UND_RADWEG_GR_6', 'Geh- und Radweg: Sperre und Umleitung der G/R Anlage', 119);
INSERT INTO Regelplan VALUES (120, 'L_2_LINKS_STRASSENEINMUENDUNG_AMPEL', 'L 2 links Straßeneinmündung Ampel', 120);
INSERT INTO Regelplan VALUES (121, 'L_2_LINKS_STRASSENEINMUENDUNG_VZ', 'L 2 links Straßeneinmündung VZ', 121);
INSERT INTO Regelplan VALUES (122, 'L_2_RECHTS_STRASSENEINMUENDUNG_AMPEL', 'L 2 rechts Straßeneinmündung Ampel', 122);
INSERT INTO Regelplan VALUES (123, 'L_2_RECHTS_STRASSENEINMUENDUNG_VZ', 'L 2 rechts Straßeneinmündung VZ', 123);
INSERT INTO Regelplan VALUES (124, 'L_2_TROTZ', 'Sperre eines Fahrstreifens: Regelung mittels VZ (max. 50 m Länge) (TROTZ)', 124);
INSERT INTO Regelplan VALUES (125, 'L_2_VOR', 'Sperre eines Fahrstreifens: Regelung mittels VZ (max. 50 m Länge) (VOR)', 125);
INSERT INTO Regelplan VALUES (126, 'L_3_TROTZ', 'Sperre eines Fahrstreifens: Regelung mittels VLSA (max. 500 m Länge) (TROTZ)', 126);
INSERT INTO Regelplan VALUES (127, 'L_3_VOR', 'Sperre eines Fahrstreifens: Regelung mittels VLSA (max. 500 m Länge) (VOR)', 127);
INSERT INTO Regelplan VALUES (128, 'L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU', 'L 4 BAB Anschluss mit RIA Anordnung für Rückstau', 128);
INSERT INTO Regelplan VALUES (129, 'L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG', 'L 4 BAB Anschluss mit RIA Auslegung', 129);
INSERT INTO Regelplan VALUES (130, 'L_4_EINMUENDENDE_UMLEITUNG_MIT_RUECKSTAUSICHERUNG', 'L 4 einmündende Umleitung mit Rückstausicherung', 130);
INSERT INTO Regelplan VALUES (131, 'L_4_EINMUENDENDE_UMLEITUNG_OHNE_RUECKSTAUSICHERUNG', 'L 4 einmündende Umleitung ohne Rückstausicherung', 131);
INSERT INTO Regelplan VALUES (132, 'L_4_TROTZ', 'Arbeiten unter Verkehr (TROTZ)', 132);
INSERT INTO Regelplan VALUES (133, 'L_4_VOR', 'Arbeiten unter Verkehr (VOR)', 133);
INSERT INTO Regelplan VALUES (134, 'ST_II_RF_ERO_LVA_ZL', 'Arbeiten unter Verkehr: II RF ERO LVA ZL', 134);
INSERT INTO Regelplan VALUES (135, 'ST_I_RF_ERO_LVA_ZL', 'Arbeiten unter Verkehr: I RF ERO LVA ZL', 135);
INSERT INTO Regelplan VALUES (136, 'Umleitung_Lkw_Gegenverkehr', 'Umleitung Lkw Gegenverkehr', 136);
INSERT INTO Regelplan VALUES (137, 'Umleitung_Lkw_Kreuzung_Ampel', 'Umleitung Lkw Kreuzung Ampel', 137);
INSERT INTO Regelplan VALUES (138, 'Umleitung_Lkw_Kreuzung_OSR', 'Umleitung Lkw Kreuzung ohne Signalregelung', 138);
INSERT INTO Regelplan VALUES (139, 'Umleitung_Lkw_Ort_Gegenverkehr', 'Umleitung Lkw Ortsgebiet Gegenverkehr', 139);
INSERT INTO Regelplan VALUES (140, 'Umleitung_Lkw_Ort_OSR', 'Umleitung Lkw Ortsgebiet ohne Signalregelung', 140);

-- Fußnoten: the IDs are those of the footnote check boxes of the main window.
INSERT INTO Fussnote VALUES (1, 'Vorwarnung erforderlich', 'Vor der Arbeitsstelle ist eine Vorwarnung aufzustellen.|Abstand je nach zulässiger Höchstgeschwindigkeit.', 300, 60, NULL);
INSERT INTO Fussnote VALUES (2, 'Vorwarnung durch Person mit Warnkleidung', 'Die Vorwarnung erfolgt durch eine Person mit Warnkleidung|und Warnflagge.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (6, 'Handregelung erforderlich', 'Der Verkehr wird durch Arbeitnehmer mit Signalscheiben geregelt.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (7, 'Markierung ungültig', 'Die vorhandene Bodenmarkierung ist im Bereich der Arbeitsstelle ungültig|und wird durch gelbe Baustellenmarkierung ersetzt.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (8, 'Fallweise Handregelung (Verkehrszeichen)', 'Bei Bedarf wird der Verkehr zusätzlich zu den Verkehrszeichen|durch Handregelung geregelt.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (9, 'Fallweise Handregelung (Ampel)', 'Bei Ausfall der Verkehrslichtsignalanlage wird der Verkehr|durch Handregelung geregelt.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (10, 'Gefahrenzeichen Querrinne', 'Bei Querrinnen oder Aufwölbungen ist das Gefahrenzeichen|„Querrinne oder Aufwölbung“ aufzustellen.', 250, 80, X'89504E470D0A1A0A0000000D49484452000000100000001008060000001FF3FF610000001249444154789C63601805A360148C020800000410000155375AD00000000049454E44AE426082');
INSERT INTO Fussnote VALUES (11, 'Geschwindigkeitsbeschränkung 70 km/h', 'Im Bereich der Arbeitsstelle gilt eine Geschwindigkeitsbeschränkung auf 70 km/h.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (12, 'Geschwindigkeitsbeschränkung 30 km/h', 'Im Bereich der Arbeitsstelle gilt eine Geschwindigkeitsbeschränkung auf 30 km/h.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (13, 'Baustellenmarkierung', 'Die Verkehrsführung wird mit gelber Baustellenmarkierung gekennzeichnet.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (14, 'Zusätzliches Gefahrenzeichen', 'Ein zusätzliches Gefahrenzeichen wird vor der Arbeitsstelle aufgestellt.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (16, 'Geschwindigkeitsbeschränkung 50 km/h', 'Im Bereich der Arbeitsstelle gilt eine Geschwindigkeitsbeschränkung auf 50 km/h.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (17, 'Kennzeichnung Splittfahrbahn', 'Nach Oberflächenbehandlungen wird die Splittfahrbahn|mit dem Zusatz „Rollsplitt“ gekennzeichnet.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (19, 'Vorrangregelung ändern', 'Die Vorrangregelung an der Kreuzung wird für die Dauer der Arbeiten geändert.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (26, 'Zusätzliche Absicherung', 'Der Ersatzgehweg wird zusätzlich zur Fahrbahn hin abgesichert.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (98, 'Kurzfristige Anhaltung', 'Der Verkehr wird für kurze Zeit angehalten.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (99, 'Halteverbote erforderlich', 'Im Bereich der Arbeitsstelle sind Halteverbote zu verordnen.', NULL, NULL, NULL);
INSERT INTO Fussnote VALUES (100, 'Geschwindigkeitsbegrenzung vor der Baustelle', 'Vor der Arbeitsstelle wird die Geschwindigkeit stufenweise beschränkt.', NULL, NULL, NULL);

INSERT INTO Fussnote_Regelplan VALUES (1, 49); -- RP_K1
INSERT INTO Fussnote_Regelplan VALUES (2, 49); -- RP_K1
INSERT INTO Fussnote_Regelplan VALUES (14, 49); -- RP_K1
INSERT INTO Fussnote_Regelplan VALUES (98, 49); -- RP_K1
INSERT INTO Fussnote_Regelplan VALUES (99, 49); -- RP_K1
INSERT INTO Fussnote_Regelplan VALUES (100, 49); -- RP_K1
INSERT INTO Fussnote_Regelplan VALUES (2, 51); -- RP_K2
INSERT INTO Fussnote_Regelplan VALUES (6, 51); -- RP_K2
INSERT INTO Fussnote_Regelplan VALUES (14, 51); -- RP_K2
INSERT INTO Fussnote_Regelplan VALUES (98, 51); -- RP_K2
INSERT INTO Fussnote_Regelplan VALUES (99, 51); -- RP_K2
INSERT INTO Fussnote_Regelplan VALUES (1, 50); -- RP_KM1
INSERT INTO Fussnote_Regelplan VALUES (17, 50); -- RP_KM1
INSERT INTO Fussnote_Regelplan VALUES (2, 52); -- RP_KM2
INSERT INTO Fussnote_Regelplan VALUES (17, 52); -- RP_KM2
INSERT INTO Fussnote_Regelplan VALUES (11, 110); -- L_1_1_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (13, 110); -- L_1_1_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (16, 110); -- L_1_1_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (100, 110); -- L_1_1_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (11, 111); -- L_1_1_VOR
INSERT INTO Fussnote_Regelplan VALUES (13, 111); -- L_1_1_VOR
INSERT INTO Fussnote_Regelplan VALUES (16, 111); -- L_1_1_VOR
INSERT INTO Fussnote_Regelplan VALUES (100, 111); -- L_1_1_VOR
INSERT INTO Fussnote_Regelplan VALUES (7, 112); -- L_1_2_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (11, 112); -- L_1_2_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (13, 112); -- L_1_2_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (16, 112); -- L_1_2_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (7, 113); -- L_1_2_VOR
INSERT INTO Fussnote_Regelplan VALUES (11, 113); -- L_1_2_VOR
INSERT INTO Fussnote_Regelplan VALUES (13, 113); -- L_1_2_VOR
INSERT INTO Fussnote_Regelplan VALUES (16, 113); -- L_1_2_VOR
INSERT INTO Fussnote_Regelplan VALUES (8, 124); -- L_2_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (12, 124); -- L_2_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (19, 124); -- L_2_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (8, 125); -- L_2_VOR
INSERT INTO Fussnote_Regelplan VALUES (12, 125); -- L_2_VOR
INSERT INTO Fussnote_Regelplan VALUES (19, 125); -- L_2_VOR
INSERT INTO Fussnote_Regelplan VALUES (6, 126); -- L_3_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (9, 126); -- L_3_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (26, 126); -- L_3_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (6, 127); -- L_3_VOR
INSERT INTO Fussnote_Regelplan VALUES (9, 127); -- L_3_VOR
INSERT INTO Fussnote_Regelplan VALUES (26, 127); -- L_3_VOR
INSERT INTO Fussnote_Regelplan VALUES (10, 132); -- L_4_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (12, 132); -- L_4_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (14, 132); -- L_4_TROTZ
INSERT INTO Fussnote_Regelplan VALUES (10, 133); -- L_4_VOR
INSERT INTO Fussnote_Regelplan VALUES (12, 133); -- L_4_VOR
INSERT INTO Fussnote_Regelplan VALUES (14, 133); -- L_4_VOR
INSERT INTO Fussnote_Regelplan VALUES (10, 9); -- LF5
INSERT INTO Fussnote_Regelplan VALUES (12, 9); -- LF5
INSERT INTO Fussnote_Regelplan VALUES (10, 15); -- LO5
INSERT INTO Fussnote_Regelplan VALUES (12, 15); -- LO5
INSERT INTO Fussnote_Regelplan VALUES (1, 56); -- RP_L15
INSERT INTO Fussnote_Regelplan VALUES (13, 56); -- RP_L15
INSERT INTO Fussnote_Regelplan VALUES (1, 62); -- RP_L22
INSERT INTO Fussnote_Regelplan VALUES (13, 62); -- RP_L22
INSERT INTO Fussnote_Regelplan VALUES (12, 64); -- RP_L24
INSERT INTO Fussnote_Regelplan VALUES (26, 105); -- LSA_I_RF_ERSEGB_ZL
INSERT INTO Fussnote_Regelplan VALUES (26, 92); -- LSA_EVO_I_FGR_ERSEGB_ZL

-- Textbausteine of the application; {n} in Text is filled from the input group n+1 (Reigenfolge_gesamt).
-- Typ is SydeLio.InputTyp (1 ComboBox, 4 CheckBox, 5 Textbox), SpecialProperty SydeLio.TextbausteinOption flags.
INSERT INTO Textbaustein VALUES (1, 1, 'Arbeitszeit', 'Die Arbeiten werden in der angegebenen Zeit durchgeführt.', 0, 0);
INSERT INTO Textbaustein VALUES (2, 2, 'Lage der Arbeitsstelle', 'Die Arbeitsstelle liegt im angegebenen Bereich.', 0, 1);
INSERT INTO Textbaustein VALUES (3, 3, 'Verantwortliche Person', 'Eine verantwortliche Person ist ständig erreichbar.', 0, 0);
INSERT INTO Textbaustein VALUES (4, 4, 'Verkehrsregelung', 'Der Verkehr wird im Bereich der Arbeitsstelle {0} geregelt.', 1, 272);
INSERT INTO Textbaustein VALUES (5, 5, 'Öffentlicher Verkehr', 'Die Haltestelle {0} der Linie {1} wird für die Dauer der Arbeiten verlegt.', 1, 2);
INSERT INTO Textbaustein VALUES (6, 6, 'Winterpause', 'Über die Winterpause werden die Arbeiten {0}.{1}', 1, 4);
INSERT INTO Textbaustein VALUES (7, 7, 'Behelfsfahrbahn', 'Eine Behelfsfahrbahn mit einer Breite von {0} m wird {1} errichtet.', 1, 8);
INSERT INTO Textbaustein VALUES (8, 8, 'Restfahrbahnbreite', 'Bei einer Restfahrbahnbreite zwischen 2,50 m und 2,75 m wird die Geschwindigkeit auf 30 km/h beschränkt.{0}', 1, 96);
INSERT INTO Textbaustein VALUES (9, 9, 'Handregelung', 'Bei Bedarf wird der Verkehr durch {0} geregelt.', 1, 1152);
INSERT INTO Textbaustein VALUES (10, 10, 'Geschwindigkeitsbeschränkung', 'Im Bereich der Arbeitsstelle gilt eine Geschwindigkeitsbeschränkung auf 30 km/h.', 0, 512);
INSERT INTO Textbaustein VALUES (11, 26, 'Länge der Arbeitsstelle', 'Die Länge der Arbeitsstelle ist im Lageplan angegeben.', 0, 0);
INSERT INTO Textbaustein VALUES (12, 11, 'Räumzeiten', 'Die Verkehrslichtsignalanlage wird mit folgenden Räumzeiten betrieben:', 1, 16);

INSERT INTO TextbausteinEingabe VALUES (1, 4, 1, 'durch eine Verkehrslichtsignalanlage', 1, 1, 'Art der Regelung');
INSERT INTO TextbausteinEingabe VALUES (2, 4, 1, 'durch Verkehrszeichen', 1, 2, 'Art der Regelung');
INSERT INTO TextbausteinEingabe VALUES (3, 4, 1, 'durch Handregelung', 1, 3, 'Art der Regelung');
INSERT INTO TextbausteinEingabe VALUES (4, 5, 5, 'Name der Haltestelle', 1, 1, 'Haltestelle');
INSERT INTO TextbausteinEingabe VALUES (5, 5, 5, 'Nummer der Linie', 2, 1, 'Linie');
INSERT INTO TextbausteinEingabe VALUES (6, 6, 1, 'unterbrochen', 1, 1, 'Arbeiten im Winter');
INSERT INTO TextbausteinEingabe VALUES (7, 6, 1, 'fortgeführt', 1, 2, 'Arbeiten im Winter');
INSERT INTO TextbausteinEingabe VALUES (8, 6, 4, ' Die Absicherung bleibt während der Unterbrechung aufrecht.', 2, 1, 'Absicherung');
INSERT INTO TextbausteinEingabe VALUES (9, 7, 5, 'Breite in m', 1, 1, 'Breite');
INSERT INTO TextbausteinEingabe VALUES (10, 7, 1, 'links der Arbeitsstelle', 2, 1, 'Lage');
INSERT INTO TextbausteinEingabe VALUES (11, 7, 1, 'rechts der Arbeitsstelle', 2, 2, 'Lage');
INSERT INTO TextbausteinEingabe VALUES (12, 8, 4, ' Zusätzlich wird ein Überholverbot verordnet.', 1, 1, 'Zusätzliche Maßnahmen');
INSERT INTO TextbausteinEingabe VALUES (13, 8, 4, ' Die Engstelle wird beleuchtet.', 1, 2, 'Zusätzliche Maßnahmen');
INSERT INTO TextbausteinEingabe VALUES (14, 9, 1, 'Arbeitnehmer mit Signalscheiben', 1, 1, 'Regelung durch');
INSERT INTO TextbausteinEingabe VALUES (15, 9, 1, 'Organe der Straßenaufsicht', 1, 2, 'Regelung durch');

INSERT INTO Regelplan_Textbaustein VALUES (126, 4); -- L_3_TROTZ
INSERT INTO Regelplan_Textbaustein VALUES (127, 4); -- L_3_VOR
INSERT INTO Regelplan_Textbaustein VALUES (107, 4); -- LSA_I_RF_LE_ZW_ZL
INSERT INTO Regelplan_Textbaustein VALUES (112, 7); -- L_1_2_TROTZ
INSERT INTO Regelplan_Textbaustein VALUES (113, 7); -- L_1_2_VOR
INSERT INTO Regelplan_Textbaustein VALUES (124, 8); -- L_2_TROTZ
INSERT INTO Regelplan_Textbaustein VALUES (125, 8); -- L_2_VOR
INSERT INTO Regelplan_Textbaustein VALUES (126, 9); -- L_3_TROTZ
INSERT INTO Regelplan_Textbaustein VALUES (127, 9); -- L_3_VOR
INSERT INTO Regelplan_Textbaustein VALUES (126, 12); -- L_3_TROTZ
INSERT INTO Regelplan_Textbaustein VALUES (127, 12); -- L_3_VOR
INSERT INTO Regelplan_Textbaustein VALUES (132, 10); -- L_4_TROTZ
INSERT INTO Regelplan_Textbaustein VALUES (133, 10); -- L_4_VOR

COMMIT;
