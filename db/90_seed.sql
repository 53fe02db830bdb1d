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

-- Application data of application 1 (no C:\OS folder here), tenant 1, version 6.0. The folders are on this machine;
-- pfad_temporaer_dokumente ends with "/" because the program appends file names to it. XSD_File is written to the
-- spooler folder at the start (the program writes all bytes but the last, hence the closing newline).
INSERT INTO applikationsdaten (applikationsnr, mandantnr, version, CutoverDate, SpoolerDir, SpoolerTempDir,
  DeleteSpoolerFiles, XSD_File, showlogin, Zeitintervall_in_minuten, relNotes, pfad_temporaer_dokumente, pfad_dokumente,
  pfad_reportdateien, logisches_Laufwerk, net_use, coldsystem, colduser, coldpassword, coldgui, coldstart,
  Anzahl_COLD_Viewer, report_server, report_db, user_report, passwort_report, aktiv)
VALUES (1, 1, '6.0', '2000-01-01', CONCAT(@edoka_dir, '/spooler'), CONCAT(@edoka_dir, '/spooler/temp'), 0,
  CONCAT('<?xml version="1.0" encoding="utf-8"?>', CHAR(10),
    '<xs:schema xmlns:xs="http://www.w3.org/2001/XMLSchema" elementFormDefault="qualified"/>', CHAR(10)),
  0, 5, NULL, CONCAT(@edoka_dir, '/temp/'), CONCAT(@edoka_dir, '/dokumente/'), CONCAT(@edoka_dir, '/reports/'),
  '', '', '', '', '', '', '', 1, '', '', '', '', 1);

-- Office parameters read at the start: row 1 holds Office_2010.xml (written to the temporary folder, all bytes but
-- the last), rows 2..7 the switches Standard_Dokumentviewer, Word_Autoexec, Word_Start_Delay (an integer),
-- DocView_Nativ, Always_New_Word, Always_New_Excel.
INSERT INTO office_2010_params (nreintrag, param, binfile) VALUES
  (1, 'Office_2010.xml', CONCAT('<?xml version="1.0" encoding="utf-8"?>', CHAR(10), '<Configuration>',
    '<Word_1>WINWORD.EXE</Word_1><Word_2>WINWORD.EXE</Word_2><Word_3>WINWORD.EXE</Word_3><Word_4>WINWORD.EXE</Word_4>',
    '<Excel_1>EXCEL.EXE</Excel_1><Excel_2>EXCEL.EXE</Excel_2><Excel_3>EXCEL.EXE</Excel_3><Excel_4>EXCEL.EXE</Excel_4>',
    '<QUAVARELMakroLib>', @edoka_dir, '/QUAVARELMakroLib.dotm</QUAVARELMakroLib>', '</Configuration>', CHAR(10))),
  (2, 'False', NULL), (3, 'False', NULL), (4, '0', NULL), (5, 'False', NULL), (6, 'False', NULL), (7, 'False', NULL);
