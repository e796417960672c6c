-- Adressen.db: authorities (Adresse) and applicants (Antragsteller) of the address book (schema and seed).
-- The build turns this file into Adressen.db with the sqlite3 CLI (Baustellensicherung.csproj).
BEGIN TRANSACTION;

CREATE TABLE Adresse (ID_adresse INTEGER PRIMARY KEY AUTOINCREMENT, Bezeichnung TEXT NOT NULL,
    Ansprechpartner_vorname TEXT, Ansprechpartner_nachname TEXT, Strasse TEXT NOT NULL, Postleitzahl INTEGER NOT NULL,
    Ort TEXT NOT NULL, Hausnummer TEXT NOT NULL, Ansprechpartner_anrede TEXT);
CREATE TABLE Antragsteller (ID_antragsteller INTEGER PRIMARY KEY AUTOINCREMENT, Vorname TEXT NOT NULL, Nachname TEXT NOT NULL,
    Firma TEXT NOT NULL, Strasse TEXT NOT NULL, Hausnummer TEXT NOT NULL, Postleitzahl INTEGER NOT NULL, Ort TEXT NOT NULL,
    Logo BLOB, Logo_hoehe REAL);

INSERT INTO Adresse VALUES (1, 'Bezirkshauptmannschaft Linz-Land', 'Maria', 'Huber', 'Kärntnerstraße', 4020, 'Linz', '16', 'Frau');
INSERT INTO Adresse VALUES (2, 'Magistrat der Stadt Wels', NULL, NULL, 'Stadtplatz', 4600, 'Wels', '1', NULL);
INSERT INTO Adresse VALUES (3, 'Marktgemeinde Gallneukirchen', 'Franz', 'Leitner', 'Reichenauer Straße', 4210, 'Gallneukirchen', '5', 'Herr');

INSERT INTO Antragsteller VALUES (1, 'Johann', 'Gruber', 'Gruber Straßenbau GmbH', 'Industriestraße', '12a', 4060, 'Leonding', NULL, NULL);
INSERT INTO Antragsteller VALUES (2, 'Anna', 'Mayr', 'Mayr Leitungsbau KG', 'Bahnhofstraße', '3', 8020, 'Graz', NULL, 1.5);

COMMIT;
