-- PLZ.db: Austrian postcodes and towns (schema and seed).
-- The build turns this file into PLZ.db with the sqlite3 CLI (Baustellensicherung.csproj).
-- Info.DatabaseVersion must equal the setting PLZDatabaseVersion, else Program.Main copies PLZ.db anew.
BEGIN TRANSACTION;

CREATE TABLE Info (DatabaseVersion INTEGER NOT NULL);
CREATE TABLE PLZ (PLZ INTEGER NOT NULL, Ort TEXT NOT NULL, PRIMARY KEY (PLZ, Ort));

INSERT INTO Info (DatabaseVersion) VALUES (1);

INSERT INTO PLZ VALUES (1010, 'Wien');
INSERT INTO PLZ VALUES (1020, 'Wien');
INSERT INTO PLZ VALUES (4020, 'Linz');
INSERT INTO PLZ VALUES (4030, 'Linz');
INSERT INTO PLZ VALUES (4040, 'Linz');
INSERT INTO PLZ VALUES (4060, 'Leonding');
INSERT INTO PLZ VALUES (4209, 'Engerwitzdorf');
INSERT INTO PLZ VALUES (4210, 'Engerwitzdorf');
INSERT INTO PLZ VALUES (4210, 'Gallneukirchen');
INSERT INTO PLZ VALUES (4210, 'Unterweitersdorf');
INSERT INTO PLZ VALUES (4211, 'Alberndorf in der Riedmark');
INSERT INTO PLZ VALUES (4600, 'Wels');
INSERT INTO PLZ VALUES (5020, 'Salzburg');
INSERT INTO PLZ VALUES (8010, 'Graz');
INSERT INTO PLZ VALUES (8020, 'Graz');

COMMIT;
