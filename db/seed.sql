-- GarlaRen Eventmanagement: small seed. Load after schema.sql. The host signs in as 'admin' (ixuser id 1).
SET NAMES utf8mb4;

INSERT INTO T_EVM_STATUS (autoid, statusbez, statustyp) VALUES
 (1, 'Nominiert', 3), (2, 'Keine Zuweisung', 3), (3, 'Abgemeldet', 3), (8, 'Warteliste', 3);

INSERT INTO T_FMS_FIRMA (autoid, firma, adresse, plz, ort, uidnummer) VALUES
 (1, 'Muster Bau GmbH', 'Hafenstraße 12', '4020', 'Linz', 'ATU12345678'),
 (2, 'Alpen Software AG', 'Ringstraße 5', '1010', 'Wien', 'ATU87654321'),
 (3, 'Donau Consulting', 'Herrengasse 3', '8010', 'Graz', NULL);

INSERT INTO T_FMS_PERSON (pnr, ident, vnam, fnam, akgrk, titel2, dstnrzk, orgbez, email, ausdat) VALUES
 ('1001', 'Huber Anna', 'Anna', 'Huber', NULL, NULL, 'FM-ORG', 'Facility Management Organisation', 'anna.huber@example.com', NULL),
 ('1002', 'Mayr Bernhard', 'Bernhard', 'Mayr', 'Ing.', NULL, 'FM-TEC', 'Facility Management Technik', 'bernhard.mayr@example.com', NULL),
 ('1003', 'Gruber Claudia', 'Claudia', 'Gruber', 'Dr.', 'MSc', 'FM-TEC', 'Facility Management Technik', 'claudia.gruber@example.com', NULL),
 ('1004', 'Wagner Daniel', 'Daniel', 'Wagner', NULL, 'BSc', 'IT', 'Informationstechnik', 'daniel.wagner@example.com', NULL),
 ('1005', 'Berger Eva', 'Eva', 'Berger', 'Mag.', NULL, 'HR', 'Personalwesen', 'eva.berger@example.com', NULL),
 ('1006', 'Pichler Franz', 'Franz', 'Pichler', NULL, NULL, 'EXT', 'Extern', 'franz.pichler@example.com', '2025-06-30');

INSERT INTO ixuser (id, name, pnr, grouplevel, allowwrite) VALUES
 (1, 'admin', '1001', 100, 1),
 (2, 'mayr', '1002', 1000, 0);

INSERT INTO T_EVM_KURSE (autoid, grpid, kurzbez, langbez, isoeffentlich, kursverantwortlicher, preis, kursinhalt, kategorien, sortierung) VALUES
 (1, 'SEM:1', 'AWS', 'Anwenderseminar', 1, '1001;', 450, 'Vorträge und Workshops für Anwender', 'Seminar', 10),
 (2, 'SCH:1', 'GRUND', 'Grundschulung Facility Management', 0, '1002;', 300, 'Grundlagen der Bedienung', 'Schulung', 20),
 (3, 'SCH:2', 'BRAND', 'Brandschutzschulung', 0, NULL, 120, 'Brandschutz im Gebäude', 'Schulung', 30);

-- date 4 and the course 3 lie in the past: SetInAktivByDate marks them inactive on load
INSERT INTO T_EVM_TERMIN (autoid, kursid, terminbeschreibung, Kurzbeschreibung, terminvon, terminbis, dauer, teilnehmermin, teilnehmermax, seminarort, zeitangabe, trainer, terminpreis, isoeffentlich) VALUES
 (1, 1, 'Anwenderseminar', 'AWS', CURDATE() + INTERVAL 30 DAY, CURDATE() + INTERVAL 31 DAY, 2, 10, 50, 'Linz, Design Center', '09:00 - 17:00', 'Gruber Claudia', 450, 1),
 (2, 1, 'Abendveranstaltung', 'Abend', CURDATE() + INTERVAL 30 DAY, CURDATE() + INTERVAL 30 DAY, 1, 0, 80, 'Linz, Schlossmuseum', 'ab 19:00', NULL, NULL, 0),
 (3, 2, 'Grundschulung Frühjahr', 'GS1', CURDATE() + INTERVAL 10 DAY, CURDATE() + INTERVAL 12 DAY, 3, 4, 12, 'Wien, Schulungsraum 1', '08:30 - 16:00', 'Wagner Daniel', NULL, 0),
 (4, 2, 'Grundschulung Herbst', 'GS0', CURDATE() - INTERVAL 60 DAY, CURDATE() - INTERVAL 58 DAY, 3, 4, 12, 'Wien, Schulungsraum 1', '08:30 - 16:00', 'Wagner Daniel', NULL, 0),
 (5, 3, 'Brandschutz Basis', 'BS', CURDATE() - INTERVAL 400 DAY, CURDATE() - INTERVAL 400 DAY, 1, 5, 20, 'Graz', '09:00 - 12:00', NULL, NULL, 0);

INSERT INTO T_EVM_TERMIN_TAG (autoid, kursid, terminid, datum) VALUES
 (1, 1, 1, CURDATE() + INTERVAL 30 DAY), (2, 1, 1, CURDATE() + INTERVAL 31 DAY);

INSERT INTO T_EVM_SESSIONTIME (autoid, tagid, zeitvon, zeitbis) VALUES
 (1, 1, '09:00', '10:30'), (2, 1, '11:00', '12:30'), (3, 2, '09:00', '12:00');

INSERT INTO T_EVM_Kategorien (bezeichnung) VALUES ('Technik'), ('Organisation'), ('Recht');
INSERT INTO T_EVM_KategorienZus (bezeichnung) VALUES ('Vortrag'), ('Workshop');

INSERT INTO T_EVM_SESSION (terminid, tagid, name, kategorien, zuskategorien, beschreibung, ort, maxteilnehmer, maxteilnehmerpassiv, vortragender_pnr, vortragender_text, isvortragenderextern, sessiontimeid) VALUES
 (1, 1, 'Eröffnung', 'Organisation', 'Vortrag', 'Begrüßung und Überblick', 'Saal 1', 50, 0, '1003', NULL, 0, 1),
 (1, 1, 'Workshop Wartungsplanung', 'Technik', 'Workshop', 'Wartung planen mit Beispielen', 'Raum 2', 15, 5, NULL, 'Prof. Max Extern', 1, 2);

INSERT INTO T_EVM_HOTEL (LiegID, Name) VALUES ('101', 'Hotel Donaublick'), ('102', 'Parkhotel');

INSERT INTO T_EVM_KURS_PNR_ZUW (kursid, terminid, pnr, firmenid, firmenanzahl, statusid, eingangsdatum, preis, AZ, firmenidrechnung, Hotel, LiegId_Hotel, HotelDoppelbelegung, HotelBegleitungPNR, Begleitperson, BegleitpersonPNR, Begleitpersonen, Gutschein, Allergene) VALUES
 (1, 1, '1002', NULL, NULL, 1, CURDATE() - INTERVAL 5 DAY, 450, NULL, 1, 1, '101', 0, NULL, 1, '1006;', 'Pichler Franz', 1, NULL),
 (1, 1, '1003', NULL, NULL, 1, CURDATE() - INTERVAL 4 DAY, 450, 'Uni Linz', 2, 1, '101', 1, '1004', 0, NULL, NULL, 0, 'Laktose'),
 (1, 1, '1004', NULL, NULL, 2, CURDATE() - INTERVAL 3 DAY, 450, NULL, NULL, 0, NULL, NULL, NULL, 0, NULL, NULL, 0, NULL),
 (1, 1, NULL, 3, 3, 1, CURDATE() - INTERVAL 2 DAY, 1200, NULL, 3, 0, NULL, NULL, NULL, 0, NULL, NULL, 0, NULL),
 (1, 1, '1005', NULL, NULL, 8, CURDATE() - INTERVAL 1 DAY, 450, NULL, NULL, 0, NULL, NULL, NULL, 0, NULL, NULL, 0, NULL),
 (2, 3, '1002', NULL, NULL, 1, CURDATE() - INTERVAL 8 DAY, 300, NULL, 1, 0, NULL, NULL, NULL, 0, NULL, NULL, 0, NULL),
 (2, 3, '1005', NULL, NULL, 3, CURDATE() - INTERVAL 7 DAY, 300, NULL, NULL, 0, NULL, NULL, NULL, 0, NULL, NULL, 0, NULL),
 (2, 4, '1004', NULL, NULL, 1, CURDATE() - INTERVAL 90 DAY, 300, NULL, 2, 0, NULL, NULL, NULL, 0, NULL, NULL, 0, NULL);

INSERT INTO ixdoccat (id, name) VALUES (1450, 'Personaldokumente'), (1767, 'Eventmanagement');

INSERT INTO QRR_RAUM (rkvid, nutzung, tuersnr) VALUES (1, 'Schulungsraum', 'A.01.12');
