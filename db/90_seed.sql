-- The plainest data the start needs. create.sh sets @edoka_user (login name of the user who starts the program,
-- Environment.UserName = mitarbeiter.tgnummer) and @edoka_dir (folder of the program's files on this machine).

-- Tenant 1 and the employee who starts the program (fuermandant 1: no tenant dialog; showtip 0: no release notes).
INSERT INTO mandant (mandantnr, bezeichnung, beschreibung, mandantnr1, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'EDOKA', 'Mandant EDOKA', 1, 1, NOW(3), NOW(3), 0);

INSERT INTO mitarbeiter (mitarbeiternr, vorname, name, tgnummer, sprache, fuermandant, showtip, mandantnr, aktiv,
  journalisierung, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'EDOKA', @edoka_user, @edoka_user, 1, 1, 0, 1, 1, 0, NOW(3), NOW(3), 0);

-- The employee's role (rights are given to roles: mitarbeiterrolle, rolle_sysadminfunktion, rolleberechtigung).
INSERT INTO rolle (rollenr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, rollelevel, sysadminrolle)
VALUES (1, 'Systemadministrator', 'Systemadministrator', 1, 1, NOW(3), NOW(3), 0, 1, 1);
INSERT INTO mitarbeiterrolle (mitarbeiterrollenr, mitarbeiternr, rollenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 1, 1, 1, 1, NOW(3), NOW(3), 0);

-- Application data of application 1 (no C:\OS folder here), tenant 1, version 6.0. The folders are on this machine
-- (coldstart: the archive client beside the program);
-- pfad_temporaer_dokumente ends with "/" because the program appends file names to it; pfad_dokumente (after the
-- empty logisches_Laufwerk) is the same folder: the editing forms write a document there, the problem documents look
-- for it in pfad_temporaer_dokumente. XSD_File is written to the
-- spooler folder at the start.
INSERT INTO applikationsdaten (applikationsnr, mandantnr, version, CutoverDate, SpoolerDir, SpoolerTempDir,
  DeleteSpoolerFiles, XSD_File, showlogin, Zeitintervall_in_minuten, relNotes, pfad_temporaer_dokumente, pfad_dokumente,
  pfad_reportdateien, logisches_Laufwerk, net_use, coldsystem, colduser, coldpassword, coldgui, coldstart,
  Anzahl_COLD_Viewer, report_server, report_db, user_report, passwort_report, aktiv)
VALUES (1, 1, '6.0', '2000-01-01', CONCAT(@edoka_dir, '/spooler'), CONCAT(@edoka_dir, '/spooler/temp'), 0,
  CONCAT('<?xml version="1.0" encoding="utf-8"?>', CHAR(10),
    '<xs:schema xmlns:xs="http://www.w3.org/2001/XMLSchema" elementFormDefault="qualified"/>', CHAR(10)),
  0, 5, NULL, CONCAT(@edoka_dir, '/temp/'), CONCAT(@edoka_dir, '/temp/'), CONCAT(@edoka_dir, '/reports/'),
  '', '', 'localhost', 'edoka', 'edoka', 'EDOKA', CONCAT(@edoka_program, '/coldstrt.exe'), 1, '', '', '', '', 1);

-- Office parameters read at the start: row 1 holds Office_2010.xml (written to the temporary folder), rows 2..7 the
-- switches Standard_Dokumentviewer, Word_Autoexec, Word_Start_Delay (an integer), DocView_Nativ, Always_New_Word,
-- Always_New_Excel.
INSERT INTO office_2010_params (nreintrag, param, binfile) VALUES
  (1, 'Office_2010.xml', CONCAT('<?xml version="1.0" encoding="utf-8"?>', CHAR(10), '<Configuration>',
    '<Word_1>WINWORD.EXE</Word_1><Word_2>WINWORD.EXE</Word_2><Word_3>WINWORD.EXE</Word_3><Word_4>WINWORD.EXE</Word_4>',
    '<Excel_1>EXCEL.EXE</Excel_1><Excel_2>EXCEL.EXE</Excel_2><Excel_3>EXCEL.EXE</Excel_3><Excel_4>EXCEL.EXE</Excel_4>',
    '<QUAVARELMakroLib></QUAVARELMakroLib>', '</Configuration>', CHAR(10))),
  (2, 'False', NULL), (3, 'False', NULL), (4, '0', NULL), (5, 'False', NULL), (6, 'False', NULL), (7, 'False', NULL);

-- Application parameters read at the start (Get_Office2016_Params: number, name, value): 110 no Office 2016 folders,
-- 180 each document in editing keeps its recovery file (.olib) in the temporary folder until it is stored.
INSERT INTO office_2016_windownames (nreintrag, applikation, windowname) VALUES (110, 'Office 2016 verwenden', 'False'),
  (180, 'use Olibfile', 'True');

-- Texts of the start, exit and print messages (German, sprache 1).
INSERT INTO meldungstexte (meldungstextnr, sprache, inhalt, Beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr) VALUES
  (1, 1, 'Wollen Sie EDOKA beenden?', 'Programmende', 1, NOW(3), NOW(3), 0, 1),
  (21, 1, 'Es sind noch Word-Dokumente geöffnet. Wollen Sie zu EDOKA zurückkehren, um sie abzuschliessen?', 'Programmende', 1, NOW(3), NOW(3), 0, 1),
  (42, 1, 'Die Programmversion stimmt nicht mit der Version der Datenbank überein. EDOKA wird beendet.', 'Programmstart', 1, NOW(3), NOW(3), 0, 1),
  (91, 1, 'Das Dokument wurde gedruckt.', 'Druck', 1, NOW(3), NOW(3), 0, 1),
  (92, 1, 'Das Dokument konnte nicht gedruckt werden.', 'Druck', 1, NOW(3), NOW(3), 0, 1),
  (119, 1, 'Es sind noch Dokumente in Bearbeitung. Wollen Sie diese anzeigen?', 'Programmende', 1, NOW(3), NOW(3), 0, 1),
  (141, 1, 'Im Spooler sind noch Dokumente. Wollen Sie EDOKA trotzdem beenden?', 'Programmende', 1, NOW(3), NOW(3), 0, 1),
  (900, 1, 'Sie sind in EDOKA nicht als Mitarbeiter erfasst. EDOKA wird beendet.', 'Programmstart', 1, NOW(3), NOW(3), 0, 1),
  (910000, 1, 'Es gibt defekte Dokumente. Wollen Sie die Liste der defekten Dokumente anzeigen?', 'Programmende', 1, NOW(3), NOW(3), 0, 1);

-- The system-administration tree (sysadminfunktion; the node number is what _frmSysadminMenu opens): one root (ParentID
-- 0; "Menu Speichern" writes the nodes below the first root) with seven folders, all given to role 1; the images and
-- window geometry (0: the form's own) as "Menu Speichern" writes them.
INSERT INTO sysadminfunktion (sysadminfnktnr, bezeichnung, ParentID, Sort, ImageIndex, ImageIndexOpen, ftop, fleft, fwidth, fheight,
  beschreibung, mandantnr, sprache, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT v.nr, v.bez, v.p, v.nr, IF(v.p IN (0, 14), 1, 3), IF(v.p IN (0, 14), 2, 3), 0, 0, 0, 0, v.bez, 1, 1, 1, NOW(3), NOW(3), 0 FROM (
  SELECT 14 AS nr, 'Systemadministration' AS bez, 0 AS p
  UNION ALL SELECT 1, 'Applikation', 14 UNION ALL SELECT 4, 'Dokumente', 14 UNION ALL SELECT 8, 'Benutzer und Rollen', 14
  UNION ALL SELECT 9, 'Auswertungen', 14 UNION ALL SELECT 10, 'Archiv und Journale', 14
  UNION ALL SELECT 13, 'Fremdanwendungen und Banklagernd', 14 UNION ALL SELECT 15, 'Tabellen', 14
  UNION ALL SELECT 2, 'Applikationen', 1 UNION ALL SELECT 3, 'Mandanten', 1 UNION ALL SELECT 5, 'Meldungstexte', 1
  UNION ALL SELECT 6, 'Tiptexte', 1 UNION ALL SELECT 7, 'Spalten', 1 UNION ALL SELECT 11, 'Sysadminfunktionen', 1
  UNION ALL SELECT 27, 'Funktionen', 1 UNION ALL SELECT 59, 'Anwendungen', 1 UNION ALL SELECT 66, 'Keytabelle', 1
  UNION ALL SELECT 68, 'Banken', 1 UNION ALL SELECT 70, 'Mailtexte', 1 UNION ALL SELECT 90, 'Objektbezeichnungen', 1
  UNION ALL SELECT 91, 'Programm-Update', 1 UNION ALL SELECT 100, 'Feldtypen', 1 UNION ALL SELECT 101, 'Steuerbefehle', 1
  UNION ALL SELECT 12, 'Statusbezeichnungen', 4 UNION ALL SELECT 32, 'Statustyp - Statusbezeichnung', 4
  UNION ALL SELECT 33, 'Statustypen', 4 UNION ALL SELECT 35, 'Dokumentarten', 4 UNION ALL SELECT 36, 'Office-Vorlagen', 4
  UNION ALL SELECT 37, 'Dokumenttypen', 4 UNION ALL SELECT 38, 'Vorlagenfeldregeln', 4 UNION ALL SELECT 40, 'IDV-Makros', 4
  UNION ALL SELECT 41, 'IDV-Makro - Office-Vorlage', 4 UNION ALL SELECT 76, 'Dokumentart-Daten', 4
  UNION ALL SELECT 86, 'Dokumente in Bearbeitung', 4 UNION ALL SELECT 92, 'Zuordnung Dokument - Makro - Vorlage', 4
  UNION ALL SELECT 93, 'Dokumentverantwortlicher ändern', 4 UNION ALL SELECT 97, 'Neue Dokumente pro Niederlassung', 4
  UNION ALL SELECT 98, 'Dokumenttyp-Beschreibung', 4 UNION ALL SELECT 104, 'Lösch-/Reaktivierungsgründe', 4
  UNION ALL SELECT 110, 'Dokumentpaketübersicht', 4 UNION ALL SELECT 122, 'AVQ-Dokumenttypen', 4
  UNION ALL SELECT 87, 'Neue Dokumente in die Verteilbuch generieren', 4 UNION ALL SELECT 89, 'Pagelabels', 4
  UNION ALL SELECT 126, 'Dokumentenvorlagen Anzeigen', 4 UNION ALL SELECT 88, 'Genehmigung generieren', 8
  UNION ALL SELECT 45, 'Rollen', 8 UNION ALL SELECT 47, 'Rolle - Sysadminfunktion', 8 UNION ALL SELECT 49, 'Mitarbeiter', 8
  UNION ALL SELECT 118, 'Mitarbeiter-Administration', 8 UNION ALL SELECT 50, 'Teams', 8 UNION ALL SELECT 52, 'Marktbereiche', 8
  UNION ALL SELECT 53, 'Kostenstellen', 8 UNION ALL SELECT 54, 'Niederlassungen', 8 UNION ALL SELECT 71, 'Mitarbeiter - Rolle', 8
  UNION ALL SELECT 72, 'Rolle - Reportgruppe', 8 UNION ALL SELECT 73, 'Rolle - Dokumenthierarchie', 8
  UNION ALL SELECT 74, 'Rolle - Dokumenttyp', 8 UNION ALL SELECT 75, 'Berechtigungen', 8 UNION ALL SELECT 79, 'Rolle - Berechtigung', 8
  UNION ALL SELECT 81, 'Funktionsgruppen', 8 UNION ALL SELECT 83, 'Funktionsgruppe - Rolle', 8
  UNION ALL SELECT 84, 'Mitarbeiter - Funktionsgruppe', 8 UNION ALL SELECT 105, 'Stellvertretungen', 8
  UNION ALL SELECT 116, 'Partner als Mitarbeiter/VIP', 8
  UNION ALL SELECT 62, 'Auswertungen', 9 UNION ALL SELECT 63, 'Report - Reportfeldregel', 9 UNION ALL SELECT 64, 'Reportfeldregeln', 9
  UNION ALL SELECT 65, 'Auswertungsgruppen', 9 UNION ALL SELECT 69, 'Reportgruppe - Report', 9
  UNION ALL SELECT 99, 'Funktionsgruppe - Reportgruppe', 9 UNION ALL SELECT 94, 'Dokumentstatistik', 9
  UNION ALL SELECT 102, 'SQL-Abfragen', 9 UNION ALL SELECT 103, 'Reports', 9
  UNION ALL SELECT 42, 'Physische Archive', 10 UNION ALL SELECT 56, 'COLD-Folder', 10 UNION ALL SELECT 57, 'COLD-Indexfelder', 10
  UNION ALL SELECT 58, 'COLD-Folder - Indexfeld', 10 UNION ALL SELECT 95, 'Logdatei kontrollieren', 10
  UNION ALL SELECT 96, 'Restore-Journal', 10 UNION ALL SELECT 106, 'Notfallsicherung generieren', 10
  UNION ALL SELECT 107, 'Sicherungsjournal', 10 UNION ALL SELECT 108, 'Notfallimport', 10
  UNION ALL SELECT 111, 'Fremdanwendungen', 13 UNION ALL SELECT 112, 'Fremdanwendung - Dokumenttyp', 13
  UNION ALL SELECT 113, 'Importjournale', 13 UNION ALL SELECT 115, 'Banklagernd-Parameter', 13
  UNION ALL SELECT 119, 'Datenexport für Fremdanwendungen', 13 UNION ALL SELECT 123, 'Dokumentversand per Mail', 13
  UNION ALL SELECT 124, 'Banklagernd-Übersicht', 13 UNION ALL SELECT 125, 'UMV-Dokumente', 13
  UNION ALL SELECT 128, 'Office-2010-Parameter', 15 UNION ALL SELECT 129, 'Binärdaten', 15
  UNION ALL SELECT 130, 'Mail-Hinweis neuer Dokumente', 15 UNION ALL SELECT 131, 'Bankleitzahlen', 15
  UNION ALL SELECT 132, 'Dokumentart-Verantwortliche', 15 UNION ALL SELECT 134, 'Plugins', 15
  UNION ALL SELECT 135, 'Mitarbeiter - Plugin', 15 UNION ALL SELECT 136, 'Plugin-Parameter', 15 UNION ALL SELECT 137, 'PDF-Druck', 15
  UNION ALL SELECT 138, 'Mitarbeiter-Login', 15 UNION ALL SELECT 139, 'Funktion - Virtueller Ordner', 15
  UNION ALL SELECT 140, 'Funktion - Elektronisches Dossier', 15 UNION ALL SELECT 141, 'Mitarbeiter - Virtueller Ordner', 15
  UNION ALL SELECT 142, 'Mitarbeiter - Elektronisches Dossier', 15 UNION ALL SELECT 143, 'Registry-Löschung Mitarbeiter', 15
  UNION ALL SELECT 144, 'Registry-Löschung Schlüssel', 15 UNION ALL SELECT 145, 'Dokumenttyp - Funktionsgruppe (Aufhebung)', 15
  UNION ALL SELECT 146, 'Dokumenttyp - Funktionsgruppe (Indexmutation)', 15 UNION ALL SELECT 148, 'ESS-Feldklassen', 15) v;
INSERT INTO rolle_sysadminfunktion (rolle_sysadminfnktnr, aktiv, erstellt_am, mutiert_am, mutierer, sysadminfnktnr, rollenr, mandant)
SELECT s.sysadminfnktnr, 1, NOW(3), NOW(3), 0, s.sysadminfnktnr, 1, 1 FROM sysadminfunktion s;

-- Extensions: their folder (pluginparameter 1), one extension and the user's permission for it.
INSERT INTO pluginparameter (pluginparamnr, bezeichnung, beschreibung) VALUES (1, 'Pfad', @edoka_program);
INSERT INTO plugin (pluginnr, bezeichnung, beschreibung, aktiv) VALUES (1, 'Erweiterungen', 'Erweiterungen', 1);
INSERT INTO pluginberechtigung (pluginnr, mitarbeiternr, aktiv) VALUES (1, 1, 1);

-- A function group that may merge partners and print barcode labels, with the user in it.
INSERT INTO funktionsgruppe (funktionsgruppenr, bezeichnung, beschreibung, zugehoerigkeit, mandantnr, Partnerzusammenlegung,
  barcodeetiketten, funktionszuweisung, edokapartner, Dokumentreaktivierung, BLV, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT COALESCE(MAX(f.funktionsgruppenr), 0) + 1, 'Partnerzusammenlegung', '', '', 1, 1, 1, 0, 0, 0, 0, 1, NOW(3), NOW(3), 0 FROM funktionsgruppe f;
INSERT INTO mitarbeiter_funktionsgruppe (mitarbeiter_funktionsgruppenr, mitarbeiternr, funktionsgruppenr, aktiv, mandantnr, erstellt_am,
  mutiert_am, mutierer)
SELECT (SELECT COALESCE(MAX(mf.mitarbeiter_funktionsgruppenr), 0) + 1 FROM mitarbeiter_funktionsgruppe mf), 1,
  MIN(f.funktionsgruppenr), 1, 1, NOW(3), NOW(3), 0 FROM funktionsgruppe f WHERE f.Partnerzusammenlegung = 1;
