-- GarlaRen Eventmanagement: MariaDB schema (lower_case_table_names=1). Re-runnable.
-- Tables of the host framework that the stand-ins in stubs/ read:
--   ixuser (id, name = login, pnr, grouplevel, allowwrite)   signed-in user, rights
--   t_fms_person (pnr, ident, vnam, fnam, akgrk, titel2, dstnrzk, orgbez, email, dvernr, ausdat)
--   t_fms_firma (autoid, firma, adresse, plz, ort, uidnummer)
--   ixdoc (id, dockey, keytype, filename, tooltip, uid), t_doc_ext (docid, bezeichnung, az), ixdoccat (id, name)
--   t_fms_pnr_encrypted (pnr, encrypted), qrr_raum (rkvid, nutzung, tuersnr)
-- Status ids (statustyp 3 = Eventmanagement) are those of EnumStatusSchulung.

DROP TABLE IF EXISTS T_EVM_KURSE, T_EVM_TERMIN, T_EVM_TERMIN_TAG, T_EVM_KURS_PNR_ZUW, T_EVM_STATUS,
  T_EVM_SESSION, T_EVM_SESSIONTIME, T_EVM_Kategorien, T_EVM_KategorienZus, T_EVM_HOTEL,
  T_FMS_PERSON, T_FMS_FIRMA, T_FMS_PNR_Encrypted, ixuser, ixdoc, t_doc_ext, ixdoccat, QRR_RAUM;

CREATE TABLE T_EVM_KURSE (
  autoid INT AUTO_INCREMENT PRIMARY KEY,
  grpid VARCHAR(50) NOT NULL,              -- "Gruppe:KursID"
  kurzbez VARCHAR(100) NOT NULL,
  langbez VARCHAR(255) NOT NULL,
  inaktiv TINYINT(1) NOT NULL DEFAULT 0,
  isoeffentlich TINYINT(1) NOT NULL DEFAULT 0,
  kursverantwortlicher VARCHAR(255),       -- PNRs, each followed by ";"
  preis DECIMAL(10,2),
  kursinhalt TEXT,
  kategorien VARCHAR(255),
  sortierung INT NOT NULL DEFAULT 0,
  geaendertvon INT
);

CREATE TABLE T_EVM_TERMIN (
  autoid INT AUTO_INCREMENT PRIMARY KEY,
  kursid INT NOT NULL,
  terminbeschreibung VARCHAR(255) NOT NULL,
  Kurzbeschreibung VARCHAR(100),
  terminvon DATE NOT NULL,
  terminbis DATE NOT NULL,
  dauer INT NOT NULL DEFAULT 0,
  teilnehmermin INT NOT NULL DEFAULT 0,
  teilnehmermax INT NOT NULL DEFAULT 0,
  seminarort VARCHAR(255),
  zeitangabe VARCHAR(100),
  trainer VARCHAR(255),
  terminpreis DECIMAL(10,2),
  Anmerkung TEXT,
  inaktiv TINYINT(1) NOT NULL DEFAULT 0,
  isoeffentlich TINYINT(1) NOT NULL DEFAULT 0,
  AddedDates VARCHAR(255),                 -- ids of dates whose participants are shown beside, "12,15"
  geaendertvon INT
);

-- days of a date (FAddDatum); sessions belong to a day
CREATE TABLE T_EVM_TERMIN_TAG (
  autoid INT AUTO_INCREMENT PRIMARY KEY,
  kursid INT NOT NULL,
  terminid INT NOT NULL,
  datum DATE NOT NULL
);

CREATE TABLE T_EVM_STATUS (
  autoid INT PRIMARY KEY,
  statusbez VARCHAR(50) NOT NULL,
  statustyp INT NOT NULL
);

-- a person (pnr) or a company (firmenid, firmenanzahl) assigned to a course date
CREATE TABLE T_EVM_KURS_PNR_ZUW (
  autoid INT AUTO_INCREMENT PRIMARY KEY,
  kursid INT NOT NULL,
  terminid INT,
  pnr VARCHAR(20),
  firmenid INT,
  firmenanzahl INT,
  statusid INT NOT NULL,
  eingangsdatum DATE,
  preis DECIMAL(10,2),
  AZ VARCHAR(100),
  firmenidrechnung INT,
  Rechnungsemail VARCHAR(255),
  RechnungGesendet TINYINT(1) NOT NULL DEFAULT 0,
  HatRabatt TINYINT(1) NOT NULL DEFAULT 0,
  Rabatt VARCHAR(20),                      -- written as text by the grid (CellEndEdit)
  Einheit VARCHAR(20),
  Mappe TINYINT(1) NOT NULL DEFAULT 0,
  Allergene VARCHAR(255),
  BilduTonmittschnitt TINYINT(1) NOT NULL DEFAULT 0,
  VeroeffentlichungFirma TINYINT(1) NOT NULL DEFAULT 0,
  MailBestaetigung TINYINT(1) NOT NULL DEFAULT 0,
  Gutschein TINYINT(1) NOT NULL DEFAULT 0,
  Abendveranstaltung TINYINT(1) NOT NULL DEFAULT 0,
  bemerkung VARCHAR(255),
  zusatzinfo VARCHAR(255),
  Hotel TINYINT(1) NOT NULL DEFAULT 0,
  LiegId_Hotel VARCHAR(20),
  HotelDoppelbelegung TINYINT(1),
  HotelBegleitungPNR VARCHAR(20),          -- room mate
  Begleitperson TINYINT(1) NOT NULL DEFAULT 0,
  BegleitpersonPNR VARCHAR(255),           -- companions, "12;34"
  Begleitpersonen VARCHAR(255),            -- their names
  BegleitpersonAnmerkung VARCHAR(255),
  Partnerfirma VARCHAR(255),
  GewonnenDurch VARCHAR(255)
);

CREATE TABLE T_EVM_SESSIONTIME (
  autoid INT AUTO_INCREMENT PRIMARY KEY,
  tagid INT NOT NULL,
  zeitvon TIME NOT NULL,
  zeitbis TIME NOT NULL
);

CREATE TABLE T_EVM_SESSION (
  autoid INT AUTO_INCREMENT PRIMARY KEY,
  terminid INT NOT NULL,
  tagid INT NOT NULL,
  name VARCHAR(255),
  kategorien VARCHAR(255),                 -- "A;B" from T_EVM_Kategorien
  zuskategorien VARCHAR(255),              -- from T_EVM_KategorienZus
  beschreibung TEXT,
  ort VARCHAR(255),
  maxteilnehmer INT,
  maxteilnehmerpassiv INT,
  vortragender_pnr VARCHAR(255),
  vortragender_text VARCHAR(255),          -- external speaker
  isvortragenderextern TINYINT(1) DEFAULT 0,
  sessiontimeid INT
);

CREATE TABLE T_EVM_Kategorien (autoid INT AUTO_INCREMENT PRIMARY KEY, bezeichnung VARCHAR(100) NOT NULL);
CREATE TABLE T_EVM_KategorienZus (autoid INT AUTO_INCREMENT PRIMARY KEY, bezeichnung VARCHAR(100) NOT NULL);

CREATE TABLE T_EVM_HOTEL (
  LiegID VARCHAR(20) PRIMARY KEY,          -- Liegenschaft id of the hotel
  Name VARCHAR(255) NOT NULL
);

CREATE TABLE T_FMS_PERSON (
  pnr VARCHAR(20) PRIMARY KEY,
  ident VARCHAR(150) NOT NULL,             -- display name "Nachname Vorname"
  vnam VARCHAR(50),
  fnam VARCHAR(50),
  akgrk VARCHAR(30),                       -- title before the name
  titel2 VARCHAR(30),                      -- title after the name
  dstnrzk VARCHAR(30),                     -- department, short
  orgbez VARCHAR(150),                     -- department, long
  email VARCHAR(255),
  dvernr INT NOT NULL DEFAULT 1,
  ausdat DATE
);

CREATE TABLE T_FMS_FIRMA (
  autoid INT AUTO_INCREMENT PRIMARY KEY,
  firma VARCHAR(255) NOT NULL,
  adresse VARCHAR(255),
  plz VARCHAR(10),
  ort VARCHAR(100),
  uidnummer VARCHAR(30)
);

CREATE TABLE T_FMS_PNR_Encrypted (pnr VARCHAR(20) PRIMARY KEY, encrypted VARCHAR(255) NOT NULL);

CREATE TABLE ixuser (
  id INT PRIMARY KEY,
  name VARCHAR(50) NOT NULL UNIQUE,
  pnr VARCHAR(20),
  grouplevel INT NOT NULL DEFAULT 100,
  allowwrite TINYINT(1) NOT NULL DEFAULT 1
);

CREATE TABLE ixdoccat (id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(100) NOT NULL);

CREATE TABLE ixdoc (
  id INT AUTO_INCREMENT PRIMARY KEY,
  dockey VARCHAR(100) NOT NULL,
  keytype INT NOT NULL,
  filename VARCHAR(255),
  tooltip VARCHAR(255),
  uid INT
);

CREATE TABLE t_doc_ext (docid INT PRIMARY KEY, bezeichnung VARCHAR(255), az VARCHAR(100));

CREATE TABLE QRR_RAUM (rkvid INT PRIMARY KEY, nutzung VARCHAR(100), tuersnr VARCHAR(20));
