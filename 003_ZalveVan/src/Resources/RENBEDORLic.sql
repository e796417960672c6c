-- Template of the local licence database RENBEDORLic.fgd, built into My.Resources.RENBEDORLic by
-- the build (sqlite3). Tables and columns as modDaten.vb, frmOPTKonfiguration.vb,
-- frmLizenzAssistentLoeschen.vb and frmLizenzAssistentReAktivieren.vb read and write them; the
-- keys are GUID strings the code sets.
CREATE TABLE vgProxy (
    IDProxy TEXT PRIMARY KEY,
    ProxyServer TEXT,
    ProxyUser TEXT,
    ProxyPassword TEXT,
    ProxyDomain TEXT,
    ProxyAuthType INTEGER
);
CREATE TABLE staLizenzen (
    IDLizenzen TEXT PRIMARY KEY,
    Lizenznummer INTEGER,
    Name TEXT,
    Ort TEXT,
    Lizenzkey TEXT,
    Registrierung TEXT,
    Freischaltung TEXT,
    LizenzkeyZusatz TEXT,
    FreischaltungAm DATETIME,
    IDLizenztyp INTEGER,
    IDLizenzart INTEGER,
    IDINTProduktgruppe INTEGER,
    strWert1 TEXT,
    Aenderung DATETIME
);
CREATE TABLE proDruck (
    IDDruckProt TEXT PRIMARY KEY,
    Prot TEXT
);
