-- Beispieldatenbank: der Build legt daraus Daten/etik.accdb an (SQLite, siehe README).
CREATE TABLE sysnutzer (ID INTEGER PRIMARY KEY, aktaufkl VARCHAR(255) COLLATE NOCASE, version VARCHAR(50) COLLATE NOCASE, [höhe] VARCHAR(10) COLLATE NOCASE, breite VARCHAR(10) COLLATE NOCASE,
  letzte1 VARCHAR(255) COLLATE NOCASE, letzte2 VARCHAR(255) COLLATE NOCASE, letzte3 VARCHAR(255) COLLATE NOCASE, letzte4 VARCHAR(255) COLLATE NOCASE, letzte5 VARCHAR(255) COLLATE NOCASE);
INSERT INTO sysnutzer VALUES (1, 'Adressetikett', '1.0', '900', '1300', 'Adressetikett', 'Briefumschlag', '', '', '');

CREATE TABLE sysetik (Auto INTEGER PRIMARY KEY AUTOINCREMENT, etik VARCHAR(255) COLLATE NOCASE, [höhe] VARCHAR(10) COLLATE NOCASE, breite VARCHAR(10) COLLATE NOCASE, aufklanz VARCHAR(10) COLLATE NOCASE,
  inzei VARCHAR(10) COLLATE NOCASE, inspa VARCHAR(10) COLLATE NOCASE, bild VARCHAR(255) COLLATE NOCASE, hoch VARCHAR(10) COLLATE NOCASE, rdoben VARCHAR(10) COLLATE NOCASE, rdlinks VARCHAR(10) COLLATE NOCASE, zwzeil VARCHAR(10) COLLATE NOCASE,
  zwspalt VARCHAR(10) COLLATE NOCASE, [papiergröße] VARCHAR(255) COLLATE NOCASE, ltztdrucker VARCHAR(255) COLLATE NOCASE, backcolor VARCHAR(255) COLLATE NOCASE, [druckqualität] VARCHAR(255) COLLATE NOCASE,
  zoom VARCHAR(10) COLLATE NOCASE, lire VARCHAR(255) COLLATE NOCASE);
INSERT INTO sysetik (etik, [höhe], breite, aufklanz, inzei, inspa, bild, hoch, rdoben, rdlinks, zwzeil, zwspalt, [papiergröße], ltztdrucker, backcolor, [druckqualität], zoom, lire)
  VALUES ('Adressetikett', '37', '70', '24', '3', '8', '0', '1', '0', '0', '0', '0', 'A4', 'PDF', '0', 'Custom', '2', '1');
INSERT INTO sysetik (etik, [höhe], breite, aufklanz, inzei, inspa, bild, hoch, rdoben, rdlinks, zwzeil, zwspalt, [papiergröße], ltztdrucker, backcolor, [druckqualität], zoom, lire)
  VALUES ('Briefumschlag', '110', '220', '1', '1', '1', 'umschlag.png', '0', '0', '0', '0', '0', 'Envelope DL', 'PDF', '0', 'Custom', '1', '1');

CREATE TABLE [Adressetikett] ([index] INTEGER PRIMARY KEY AUTOINCREMENT, name VARCHAR(255) COLLATE NOCASE, art VARCHAR(50) COLLATE NOCASE, links VARCHAR(10) COLLATE NOCASE, breite VARCHAR(10) COLLATE NOCASE,
  oben VARCHAR(10) COLLATE NOCASE, [höhe] VARCHAR(10) COLLATE NOCASE, font VARCHAR(250) COLLATE NOCASE, fontsize REAL, format INTEGER, forecolor VARCHAR(255) COLLATE NOCASE, backcolor VARCHAR(255) COLLATE NOCASE,
  align VARCHAR(10) COLLATE NOCASE, textinh VARCHAR(255) COLLATE NOCASE, grafik VARCHAR(255) COLLATE NOCASE, ausblend VARCHAR(10) COLLATE NOCASE);
INSERT INTO [Adressetikett] (name, art, links, breite, oben, [höhe], font, fontsize, format, forecolor, backcolor, align, textinh, grafik, ausblend) VALUES
  ('AbsName', 'text', '2', '44', '1', '3', 'Arial', 5, 0, 'Black', 'Ivory', '0', 'Erika Musterfrau', '', '0'),
  ('AbsZusatz', 'text', '2', '44', '4', '3', 'Arial', 5, 0, 'Black', 'Ivory', '0', 'Buchhaltung', '', '0'),
  ('AbsStraße', 'text', '2', '44', '7', '3', 'Arial', 5, 0, 'Black', 'Ivory', '0', 'Hauptstraße 1', '', '0'),
  ('AbsOrt', 'text', '2', '44', '10', '3', 'Arial', 5, 0, 'Black', 'Ivory', '0', '10115 Berlin', '', '0'),
  ('Linie--', 'linie', '2', '66', '14', '1', '', 0, 0, '', 'Black', '', '', '', '0'),
  ('EmpfName', 'text', '2', '50', '16', '5', 'Arial', 8, 0, 'Black', 'Ivory', '0', 'Max Mustermann', '', '0'),
  ('EmpfZusatz', 'text', '2', '50', '21', '5', 'Arial', 8, 0, 'Black', 'Ivory', '0', 'Einkauf', '', '0'),
  ('EmpfStr', 'text', '2', '50', '26', '5', 'Arial', 8, 0, 'Black', 'Ivory', '0', 'Bahnhofstraße 5', '', '0'),
  ('EmpfOrt', 'text', '2', '50', '31', '5', 'Arial', 8, 1, 'Black', 'Ivory', '0', '80331 München', '', '0'),
  ('Text', 'text', '48', '20', '1', '4', 'Arial', 5, 2, 'Red', 'White', '2', 'Eilt!', '', '0'),
  ('Bild (muster.png)', 'bild', '56', '12', '18', '12', '0', 0, 0, '', '', '0', '', 'muster.png', '0');

CREATE TABLE [Briefumschlag] ([index] INTEGER PRIMARY KEY AUTOINCREMENT, name VARCHAR(255) COLLATE NOCASE, art VARCHAR(50) COLLATE NOCASE, links VARCHAR(10) COLLATE NOCASE, breite VARCHAR(10) COLLATE NOCASE,
  oben VARCHAR(10) COLLATE NOCASE, [höhe] VARCHAR(10) COLLATE NOCASE, font VARCHAR(250) COLLATE NOCASE, fontsize REAL, format INTEGER, forecolor VARCHAR(255) COLLATE NOCASE, backcolor VARCHAR(255) COLLATE NOCASE,
  align VARCHAR(10) COLLATE NOCASE, textinh VARCHAR(255) COLLATE NOCASE, grafik VARCHAR(255) COLLATE NOCASE, ausblend VARCHAR(10) COLLATE NOCASE);
INSERT INTO [Briefumschlag] (name, art, links, breite, oben, [höhe], font, fontsize, format, forecolor, backcolor, align, textinh, grafik, ausblend) VALUES
  ('AbsName', 'text', '10', '80', '8', '5', 'Arial', 9, 0, 'Black', 'Ivory', '0', 'Erika Musterfrau', '', '0'),
  ('AbsZusatz', 'text', '10', '80', '13', '5', 'Arial', 9, 0, 'Black', 'Ivory', '0', 'Buchhaltung', '', '0'),
  ('AbsStraße', 'text', '10', '80', '18', '5', 'Arial', 9, 0, 'Black', 'Ivory', '0', 'Hauptstraße 1', '', '0'),
  ('AbsOrt', 'text', '10', '80', '23', '5', 'Arial', 9, 0, 'Black', 'Ivory', '0', '10115 Berlin', '', '0'),
  ('Linie--', 'linie', '10', '80', '30', '1', '', 0, 0, '', 'Black', '', '', '', '0'),
  ('EmpfName', 'text', '110', '90', '55', '7', 'Arial', 12, 1, 'Black', 'Ivory', '0', 'Max Mustermann', '', '0'),
  ('EmpfZusatz', 'text', '110', '90', '62', '7', 'Arial', 12, 0, 'Black', 'Ivory', '0', 'Einkauf', '', '0'),
  ('EmpfStr', 'text', '110', '90', '69', '7', 'Arial', 12, 0, 'Black', 'Ivory', '0', 'Bahnhofstraße 5', '', '0'),
  ('EmpfOrt', 'text', '110', '90', '76', '7', 'Arial', 12, 0, 'Black', 'Ivory', '0', '80331 München', '', '0'),
  ('Text', 'text', '10', '60', '40', '6', 'Arial', 10, 2, 'Blue', 'White', '0', 'Drucksache', '', '0'),
  ('Bild (muster.png)', 'bild', '190', '20', '8', '20', '0', 0, 0, '', '', '0', '', 'muster.png', '0');

CREATE TABLE sysadr (auto INTEGER PRIMARY KEY AUTOINCREMENT, name VARCHAR(255) COLLATE NOCASE, zus VARCHAR(255) COLLATE NOCASE, str VARCHAR(255) COLLATE NOCASE, ort VARCHAR(255) COLLATE NOCASE,
  logo VARCHAR(255) COLLATE NOCASE, grafikh VARCHAR(10) COLLATE NOCASE, grafikb VARCHAR(10) COLLATE NOCASE, adrart VARCHAR(10) COLLATE NOCASE, logoverw VARCHAR(10) COLLATE NOCASE, mittext VARCHAR(10) COLLATE NOCASE);
INSERT INTO sysadr (name, zus, str, ort, logo, grafikh, grafikb, adrart, logoverw, mittext) VALUES
  ('Max Mustermann', 'Einkauf', 'Bahnhofstraße 5', '80331 München', '', '', '', 'e', '', ''),
  ('Anna Schmidt', '', 'Gartenweg 12', '50667 Köln', '', '', '', 'e', '', ''),
  ('Peter Weber', 'c/o Familie Braun', 'Lindenallee 3', '20095 Hamburg', '', '', '', 'e', '', ''),
  ('Erika Musterfrau', 'Buchhaltung', 'Hauptstraße 1', '10115 Berlin', 'firma.png', '15', '30', 'a', '1', '1'),
  ('Verein Sonnenschein e.V.', 'Vorstand', 'Am Markt 7', '01067 Dresden', '', '', '', 'a', '', '');

CREATE TABLE sysdruinf (drucker VARCHAR(255) COLLATE NOCASE, [Adressetikett] VARCHAR(255) COLLATE NOCASE, [Briefumschlag] VARCHAR(255) COLLATE NOCASE);
INSERT INTO sysdruinf VALUES ('PDF', 'Etikettenbogen 3 x 8 einlegen', 'Umschlag mit der Klappe nach unten einlegen');
