-- Procedures of the administration screens and forms reached from them that no other file holds: the relation
-- editors' lower lists, AMS template fields, emergency and third-party exports, own document folders, the electronic
-- customer dossier, the EDOKA-import lookups, column titles, queries, responsible employee, copies of a document type.
-- Parameters are named like the client's SqlParameters without "@"; columns are always qualified, since a parameter
-- hides a column of the same name. @Fokus 1 selects links by the left grid's key, 2 by the right one's.

-- AMS (an outside template system): its templates, the EDOKA document type each stands for, and the fields of each
-- template with the EDOKA field rule they fill (frmAMSOfficeVorlage imports them as vorlagenfeld); filled from AMS.
CREATE TABLE IF NOT EXISTS ams_office_vorlage (
  officevorlagenr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL,
  edoka_dokumenttypnr INT NULL,
  aktiv TINYINT(1) NULL
);
CREATE TABLE IF NOT EXISTS ams_vorlagenfeld (
  ams_vorlagenfeldnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  officevorlagenr INT NULL,
  edoka_vorlagenfeldregelnr INT NULL,
  office_feld VARCHAR(255) NULL,
  beginntextmarke VARCHAR(255) NULL,
  endetextmarke VARCHAR(255) NULL,
  ausstiegsmakro TINYINT(1) NULL,
  einstiegsmakro TINYINT(1) NULL,
  aktiv TINYINT(1) NULL
);
-- Emergency data export (frmNotfallDataGenerate): one XML file per line, written from the result of its procedure.
CREATE TABLE IF NOT EXISTS notfall_datenexport (
  eintragnr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL,
  prozedur VARCHAR(255) NULL,
  dateiname VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL
);
INSERT IGNORE INTO notfall_datenexport (eintragnr, bezeichnung, prozedur, dateiname, aktiv) VALUES
  (1, 'Dokumenttypen', 'sp_VorlagenExport_GetDokReference', 'Dokumenttypen.xml', 1),
  (2, 'Dokumentstruktur', 'sp_Notfall_GetNewDokTree', 'Dokumentstruktur.xml', 1),
  (3, 'Mitarbeiter', 'sp_dokverantwortlich_mitarbeiter', 'Mitarbeiter.xml', 1);
-- The template files by number, as the emergency export (clsReporting_Dokumenttyp.Get_DocumentFrom_DB) and frmBinData
-- name them; the templates themselves are kept in office2010_vorlage_datei.
CREATE OR REPLACE VIEW office_vorlage_datei AS
  SELECT d.eintragnr, d.office_vorlage_dateinr, d.datei AS vorlage, d.dateiname, d.anwendungnr, d.aktiv
  FROM office2010_vorlage_datei d;
-- Own document folders of a partner (FrmDokartFolder): numbers above 100000 tell them from the structure's folders;
-- persoenlich 0 is a general folder, 1 one of its creator only. Their documents; their external files are kept in
-- dokumentartfolder_externalfile.
CREATE TABLE IF NOT EXISTS dokumentartfolder (
  ordnernr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  partnernr INT NULL,
  dokumentartnr INT NULL,
  bezeichnung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  ersteller INT NULL,
  mutierer INT NULL,
  gueltig_bis DATETIME(3) NULL,
  persoenlich INT NULL
) AUTO_INCREMENT = 100001;
CREATE TABLE IF NOT EXISTS dokumentartfolder_dokument (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ordnernr INT NULL,
  dokumentid VARCHAR(22) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL
);
-- Electronic customer dossiers (frmKundendossier): status 0 open, 1 preparation asked for, 4 prepared (its ZIP files
-- in elektr_dossier_zip, which gets the dossier number); the documents put into each.
CREATE TABLE IF NOT EXISTS elektr_dossier (
  dossiernr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  partnernr INT NULL,
  status INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  ersteller INT NULL,
  mutierer INT NULL
);
CREATE TABLE IF NOT EXISTS elektr_dossier_dokument (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dossiernr INT NULL,
  dokumentid VARCHAR(22) NULL,
  bezeichnung VARCHAR(255) NULL,
  dokumenttyp VARCHAR(255) NULL,
  zvtyp VARCHAR(255) NULL,
  zvauftrag VARCHAR(255) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL
);
ALTER TABLE elektr_dossier_zip ADD COLUMN IF NOT EXISTS dossiernr INT NULL;
-- EDOKA import of external applications (frmDomainFAAppl): the choices of faappl.Log_erstellung, Verarbeitungsart and
-- Mail_Periodizitaet.
CREATE TABLE IF NOT EXISTS fa_journalerstellung (
  FA_Journalerstellungnr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL
);
CREATE TABLE IF NOT EXISTS fa_verarbeitungsart (
  FA_Verarbeitungsartnr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL
);
CREATE TABLE IF NOT EXISTS fa_mailperiode (
  FA_mailperiodenr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL
);
INSERT IGNORE INTO fa_journalerstellung VALUES (0, 'Kein Journal'), (1, 'Nur Fehler'), (2, 'Vollständig');
INSERT IGNORE INTO fa_verarbeitungsart VALUES (1, 'Automatisch'), (2, 'Manuell');
INSERT IGNORE INTO fa_mailperiode VALUES (0, 'Keine Mail'), (1, 'Täglich'), (2, 'Wöchentlich'), (3, 'Monatlich');

-- Column titles of the relation editors' tables (a column without a spalten row is hidden) and of the list of
-- incomplete UVM documents (frmUMVDokumente reads them under UeberfaelligeDokumente).
INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext,
                     aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 740000 + ROW_NUMBER() OVER (ORDER BY m.tabelle, c.ORDINAL_POSITION), m.tabelle, c.COLUMN_NAME, c.COLUMN_NAME,
       IF(c.COLUMN_KEY = 'PRI', 1, 0), IF(c.COLUMN_TYPE = 'tinyint(1)', 1, 0), 100, c.ORDINAL_POSITION, '', 1, NOW(3),
       NOW(3), 0, 1
FROM (SELECT 'funktionsgruppe_reportgruppe' AS tabelle, 'funktionsgruppe_reportgruppe' AS tab
      UNION ALL SELECT 'funktionsgruppe_rolle', 'funktionsgruppe_rolle'
      UNION ALL SELECT 'idvmakro_office_vorlage', 'idvmakro_office_vorlage'
      UNION ALL SELECT 'mitarbeiterrolle', 'mitarbeiterrolle'
      UNION ALL SELECT 'nldokumenttyp', 'nldokumenttyp'
      UNION ALL SELECT 'report_reportfeldregel', 'report_reportfeldregel'
      UNION ALL SELECT 'reportgruppe_report', 'reportgruppe_report'
      UNION ALL SELECT 'rolle_report_gruppe', 'rolle_report_gruppe'
      UNION ALL SELECT 'rolle_sysadminfunktion', 'rolle_sysadminfunktion'
      UNION ALL SELECT 'rolleberechtigung', 'rolleberechtigung'
      UNION ALL SELECT 'coldindex', 'coldindex'
      UNION ALL SELECT 'reportgruppe', 'reportgruppe'
      UNION ALL SELECT 'report', 'report'
      UNION ALL SELECT 'sysadminfunktion', 'sysadminfunktion'
      UNION ALL SELECT 'berechtigung', 'berechtigung'
      UNION ALL SELECT 'cold_folder', 'cold_folder'
      UNION ALL SELECT 'cold_indexfeld', 'cold_indexfeld'
      UNION ALL SELECT 'idv_makros', 'idvmakros') m
JOIN information_schema.COLUMNS c ON c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = m.tab
WHERE NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = m.tabelle AND s.tabellenspalte = c.COLUMN_NAME);
INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext,
                     aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 749000 + v.nr, 'UeberfaelligeDokumente', v.feld, v.titel, 1, 0, v.breite, v.nr, '', 1, NOW(3), NOW(3), 0, 1
FROM (SELECT 1 AS nr, 'Dokumentid' AS feld, 'Dokument-ID' AS titel, 150 AS breite
      UNION ALL SELECT 2, 'Bezeichnung', 'Bezeichnung', 200
      UNION ALL SELECT 3, 'Dokumenttyp', 'Dokumenttyp', 150
      UNION ALL SELECT 4, 'partnernr', 'Partner-Nr', 80
      UNION ALL SELECT 5, 'Partner', 'Partner', 150
      UNION ALL SELECT 6, 'bemerkunguvm', 'Bemerkung', 200
      UNION ALL SELECT 7, 'Erstellungsdatum', 'Erstellt am', 100
      UNION ALL SELECT 8, 'Verantwortlicher', 'Verantwortlich', 120
      UNION ALL SELECT 9, 'Dokumentartnr', 'Dokumentart', 0) v
WHERE NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = 'UeberfaelligeDokumente' AND s.tabellenspalte = v.feld);

-- Tables that only the generic table editor (frmAllgDomainEditor, sysadmin nodes 130-148) opens by name: mail notice of
-- new documents, bank codes of the bank-retained mail, virtual folders and electronic dossiers of a function group or
-- an employee, registry keys deleted at the start, ESS field classes.
CREATE TABLE IF NOT EXISTS dokumentmeldung (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, dokumenttypnr INT NULL, mitarbeiternr INT NULL, email VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS edex_bl_blanhang (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, bankleitzahl VARCHAR(20) NULL, bezeichnung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS funktion_virtueller_ordner (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, funktionsgruppenr INT NULL, bezeichnung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS funktion_elektronisches_dossier (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, funktionsgruppenr INT NULL, bezeichnung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS ma_virtueller_ordner (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, mitarbeiternr INT NULL, bezeichnung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS ma_elektronisches_dossier (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, mitarbeiternr INT NULL, bezeichnung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS registrydelete_mitarbeiter (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, mitarbeiternr INT NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS registrydelete_keys (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, schluessel VARCHAR(1024) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);
CREATE TABLE IF NOT EXISTS ess_field_class (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY, bezeichnung VARCHAR(255) NULL, beschreibung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL, erstellt_am DATETIME(3) NULL, mutiert_am DATETIME(3) NULL, mutierer INT NULL);

DELIMITER $$

-- ---------------------------------------------------------------------------------------------------------------
-- Relation editors: the links of the row chosen in the left (Fokus 1) or right (Fokus 2) grid
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS sp_Funktionsgruppe_Reportgruppe_select$$
CREATE PROCEDURE sp_Funktionsgruppe_Reportgruppe_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.FunktionsgruppeReportgruppeNr, x.funktionsgruppeNr, x.reportgruppeNr, x.aktiv, x.mandantnr, x.mutiert_am,
         x.erstellt_am, x.mutierer
  FROM funktionsgruppe_reportgruppe x
  WHERE (Fokus = 1 AND x.funktionsgruppeNr = `Key`) OR (Fokus = 2 AND x.reportgruppeNr = `Key`)
  ORDER BY x.FunktionsgruppeReportgruppeNr;
END$$

DROP PROCEDURE IF EXISTS sp_funktionsgruppe_rolle_select$$
CREATE PROCEDURE sp_funktionsgruppe_rolle_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.Funktionsgrupperollenr, x.funktionsgruppenr, x.rollenr, x.mandantnr, x.aktiv, x.erstellt_am, x.mutiert_am,
         x.mutierer
  FROM funktionsgruppe_rolle x
  WHERE (Fokus = 1 AND x.funktionsgruppenr = `Key`) OR (Fokus = 2 AND x.rollenr = `Key`)
  ORDER BY x.Funktionsgrupperollenr;
END$$

DROP PROCEDURE IF EXISTS sp_idvmakros_officevorlage_select$$
CREATE PROCEDURE sp_idvmakros_officevorlage_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.idvmakroofficevorlagenr, x.reihenfolge, x.mandantnr, x.aktiv, x.erstellt_am, x.mutiert_am, x.mutierer,
         x.office_vorlagenr, x.idvmakronr
  FROM idvmakro_office_vorlage x
  WHERE (Fokus = 1 AND x.office_vorlagenr = `Key`) OR (Fokus = 2 AND x.idvmakronr = `Key`)
  ORDER BY x.reihenfolge, x.idvmakroofficevorlagenr;
END$$

DROP PROCEDURE IF EXISTS sp_mitarbeiterrolle_select$$
CREATE PROCEDURE sp_mitarbeiterrolle_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.mitarbeiterrollenr, x.mitarbeiternr, x.rollenr, x.mandantnr, x.aktiv, x.erstellt_am, x.mutiert_am, x.mutierer
  FROM mitarbeiterrolle x
  WHERE (Fokus = 1 AND x.mitarbeiternr = `Key`) OR (Fokus = 2 AND x.rollenr = `Key`)
  ORDER BY x.mitarbeiterrollenr;
END$$

DROP PROCEDURE IF EXISTS sp_nldokumenttyp_select$$
CREATE PROCEDURE sp_nldokumenttyp_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.nldokumenttypnr, x.niederlassungnr, x.dokumenttypnr, x.aktiv, x.erstellt_am, x.mutiert_am, x.mutierer
  FROM nldokumenttyp x
  WHERE (Fokus = 1 AND x.niederlassungnr = `Key`) OR (Fokus = 2 AND x.dokumenttypnr = `Key`)
  ORDER BY x.nldokumenttypnr;
END$$

DROP PROCEDURE IF EXISTS sp_report_reportfeldregel_select$$
CREATE PROCEDURE sp_report_reportfeldregel_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.ReportReportfeldregelNr, x.reportNr, x.ReportFeldRegelNr, x.aktiv, x.Reihenfolge, x.mandantnr, x.mutiert_am,
         x.erstellt_am, x.mutierer, x.eingabe_zwingend
  FROM report_reportfeldregel x
  WHERE (Fokus = 1 AND x.reportNr = `Key`) OR (Fokus = 2 AND x.ReportFeldRegelNr = `Key`)
  ORDER BY x.Reihenfolge, x.ReportReportfeldregelNr;
END$$

DROP PROCEDURE IF EXISTS sp_reportgruppe_report_select$$
CREATE PROCEDURE sp_reportgruppe_report_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.ReportgruppeReportNr, x.reportgruppeNr, x.reportNr, x.aktiv, x.mandantnr, x.mutiert_am, x.erstellt_am,
         x.mutierer
  FROM reportgruppe_report x
  WHERE (Fokus = 1 AND x.reportgruppeNr = `Key`) OR (Fokus = 2 AND x.reportNr = `Key`)
  ORDER BY x.ReportgruppeReportNr;
END$$

DROP PROCEDURE IF EXISTS sp_rolle_report_gruppe_select$$
CREATE PROCEDURE sp_rolle_report_gruppe_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.rolle_report_gruppe_nr, x.rollenr, x.report_gruppenr, x.mandantnr, x.aktiv, x.erstellt_am, x.mutiert_am,
         x.mutierer
  FROM rolle_report_gruppe x
  WHERE (Fokus = 1 AND x.rollenr = `Key`) OR (Fokus = 2 AND x.report_gruppenr = `Key`)
  ORDER BY x.rolle_report_gruppe_nr;
END$$

DROP PROCEDURE IF EXISTS sp_rolle_sysadminfunktion_select$$
CREATE PROCEDURE sp_rolle_sysadminfunktion_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.rolle_sysadminfnktnr, x.aktiv, x.erstellt_am, x.mutiert_am, x.mutierer, x.sysadminfnktnr, x.rollenr, x.mandant
  FROM rolle_sysadminfunktion x
  WHERE (Fokus = 1 AND x.rollenr = `Key`) OR (Fokus = 2 AND x.sysadminfnktnr = `Key`)
  ORDER BY x.rolle_sysadminfnktnr;
END$$

DROP PROCEDURE IF EXISTS sp_rolleberechtigung_select$$
CREATE PROCEDURE sp_rolleberechtigung_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.rolleberechtigungnr, x.berechtigungnr, x.rollenr, x.beschreibung, x.mandantnr, x.aktiv, x.erstellt_am,
         x.mutiert_am, x.mutierer
  FROM rolleberechtigung x
  WHERE (Fokus = 1 AND x.rollenr = `Key`) OR (Fokus = 2 AND x.berechtigungnr = `Key`)
  ORDER BY x.rolleberechtigungnr;
END$$

DROP PROCEDURE IF EXISTS sp_coldindex_select$$
CREATE PROCEDURE sp_coldindex_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT x.coldindexnr, x.bezeichnung, x.beschreibung, x.zwingend, x.mandantnr, x.aktiv, x.erstellt_am, x.mutiert_am,
         x.mutierer, x.cold_indexfeldnr, x.cold_foldernr
  FROM coldindex x
  WHERE (Fokus = 1 AND x.cold_foldernr = `Key`) OR (Fokus = 2 AND x.cold_indexfeldnr = `Key`)
  ORDER BY x.coldindexnr;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- AMS templates (frmAMSOfficeVorlage)
-- ---------------------------------------------------------------------------------------------------------------
-- fnkt 1: the active templates; 2: the template officevorlagenr.
DROP PROCEDURE IF EXISTS SP_AMS_OfficeVorlage$$
CREATE PROCEDURE SP_AMS_OfficeVorlage(IN fnkt INT, IN officevorlagenr INT)
BEGIN
  SELECT v.officevorlagenr, v.bezeichnung, v.edoka_dokumenttypnr FROM ams_office_vorlage v
  WHERE (fnkt = 1 AND IFNULL(v.aktiv, 1) = 1) OR (fnkt = 2 AND v.officevorlagenr = officevorlagenr)
  ORDER BY v.bezeichnung;
END$$

-- The active fields of the template that the document type does not have yet (by field rule).
DROP PROCEDURE IF EXISTS SP_AMS_Vorlagenfelder$$
CREATE PROCEDURE SP_AMS_Vorlagenfelder(IN officevorlagenr INT, IN dokumenttypnr INT)
BEGIN
  SELECT f.edoka_vorlagenfeldregelnr, f.office_feld, f.beginntextmarke, f.endetextmarke, f.ausstiegsmakro,
         f.einstiegsmakro, f.aktiv
  FROM ams_vorlagenfeld f
  WHERE f.officevorlagenr = officevorlagenr AND IFNULL(f.aktiv, 1) = 1
    AND NOT EXISTS (SELECT 1 FROM vorlagenfeld v WHERE v.dokumenttypnr = dokumenttypnr
                    AND v.vorlagenfeldregelnr = f.edoka_vorlagenfeldregelnr)
  ORDER BY f.ams_vorlagenfeldnr;
END$$

-- The active templates with the EDOKA document type they stand for.
DROP PROCEDURE IF EXISTS sp_ams_edoka$$
CREATE PROCEDURE sp_ams_edoka()
BEGIN
  SELECT v.officevorlagenr AS ams_vorlagenr, v.edoka_dokumenttypnr FROM ams_office_vorlage v
  WHERE v.edoka_dokumenttypnr IS NOT NULL AND IFNULL(v.aktiv, 1) = 1
  ORDER BY v.officevorlagenr;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Emergency export (frmNotfallDataGenerate)
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS SP_Notfall_GetDatenExport$$
CREATE PROCEDURE SP_Notfall_GetDatenExport()
BEGIN
  SELECT n.bezeichnung AS Bezeichnung, n.prozedur AS Prozedur, n.dateiname AS Dateiname FROM notfall_datenexport n
  WHERE IFNULL(n.aktiv, 1) = 1 ORDER BY n.eintragnr;
END$$

-- The structure of new documents: every active folder (DokTypBez empty), then per active document type with a template
-- a row that repeats its folder (where it is created, else kept: number, name, parent, sort) with the type; column 8
-- is dokumenttypnr * 10000. Top folders (ParentID 0) come first, the rows of a folder together.
DROP PROCEDURE IF EXISTS sp_Notfall_GetNewDokTree$$
CREATE PROCEDURE sp_Notfall_GetNewDokTree()
BEGIN
  SELECT x.dokumentartnr, x.bezeichnung, x.dokumenttypnr, x.DokTypBez, x.sort, x.ParentID, x.beschreibung,
         x.office_vorlagenr, x.dokumenttypnr * 10000 AS doktypkey
  FROM (SELECT a.dokumentartnr, a.bezeichnung, NULL AS dokumenttypnr, NULL AS DokTypBez, a.sort,
               IFNULL(a.parentid, 0) AS ParentID, a.beschreibung, NULL AS office_vorlagenr
        FROM dokumentart a WHERE IFNULL(a.aktiv, 1) = 1
        UNION ALL
        SELECT a.dokumentartnr, a.bezeichnung, t.dokumenttypnr, t.bezeichnung, a.sort, IFNULL(a.parentid, 0),
               a.beschreibung, t.office_vorlagenr
        FROM dokumenttyp t
        JOIN dokumentart a ON a.dokumentartnr = COALESCE(t.dokumentart_neuerstellung, t.dokumentart_kundendossier)
        WHERE IFNULL(t.aktiv, 1) = 1 AND IFNULL(a.aktiv, 1) = 1 AND IFNULL(t.office_vorlagenr, 0) <> 0) x
  ORDER BY x.ParentID <> 0, x.dokumentartnr, x.DokTypBez IS NOT NULL, x.DokTypBez;
END$$

-- The template file of a document type (its office_vorlagenr) and its file name; DokID 0 when there is none.
DROP PROCEDURE IF EXISTS sp_Notfall_GetDokID$$
CREATE PROCEDURE sp_Notfall_GetDokID(IN DokTypNr INT, INOUT DokID INT, INOUT DokName VARCHAR(50))
BEGIN
  SET DokID = 0;
  SET DokName = '';
  SELECT v.office_vorlage_dateinr, LEFT(COALESCE(NULLIF(v.dateiname, ''), CONCAT(t.bezeichnung, '.doc')), 50)
  INTO DokID, DokName
  FROM dokumenttyp t JOIN office_vorlage_datei v ON v.office_vorlage_dateinr = t.office_vorlagenr
  WHERE t.dokumenttypnr = DokTypNr AND IFNULL(v.aktiv, 1) = 1
  ORDER BY v.eintragnr DESC LIMIT 1;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Export for a third-party application (frmExportDataFremdanwendung)
-- ---------------------------------------------------------------------------------------------------------------
-- typ 1: the active document types; 2: the document structure.
DROP PROCEDURE IF EXISTS sp_Export_Data$$
CREATE PROCEDURE sp_Export_Data(IN typ INT)
BEGIN
  IF typ = 1 THEN
    SELECT t.* FROM dokumenttyp t WHERE IFNULL(t.aktiv, 1) = 1 ORDER BY t.dokumenttypnr;
  ELSEIF typ = 2 THEN
    SELECT a.dokumentartnr, a.bezeichnung, a.beschreibung, a.parentid, a.sort FROM dokumentart a
    WHERE IFNULL(a.aktiv, 1) = 1 ORDER BY a.parentid, a.sort, a.dokumentartnr;
  END IF;
END$$

-- The active folders below parentID; VorlagenExport is 1 when the folder or one below it holds an active document type
-- (created or else kept there) or document package, else NULL (such a folder is left out at the top level).
DROP PROCEDURE IF EXISTS sp_VorlagenExport_GetEbeneByID$$
CREATE PROCEDURE sp_VorlagenExport_GetEbeneByID(IN parentID INT)
BEGIN
  WITH RECURSIVE s AS (
    SELECT a.dokumentartnr AS top, a.dokumentartnr AS nr FROM dokumentart a WHERE a.parentid = parentID
    UNION
    SELECT s.top, a.dokumentartnr FROM dokumentart a JOIN s ON a.parentid = s.nr WHERE IFNULL(a.aktiv, 1) = 1)
  SELECT a.dokumentartnr, a.bezeichnung,
         IF(EXISTS (SELECT 1 FROM s JOIN dokumenttyp t
                    ON COALESCE(t.dokumentart_neuerstellung, t.dokumentart_kundendossier) = s.nr
                    WHERE s.top = a.dokumentartnr AND IFNULL(t.aktiv, 1) = 1)
            OR EXISTS (SELECT 1 FROM s JOIN edex_dokumentpaket p ON p.dokumentartnr = s.nr
                       WHERE s.top = a.dokumentartnr AND IFNULL(p.aktiv, 1) = 1), 1, NULL) AS VorlagenExport
  FROM dokumentart a
  WHERE a.parentid = parentID AND IFNULL(a.aktiv, 1) = 1
  ORDER BY a.sort, a.dokumentartnr;
END$$

-- The active document types created in folder ID (else kept there).
DROP PROCEDURE IF EXISTS sp_VorlagenExport_GetDokumenteByEbeneID$$
CREATE PROCEDURE sp_VorlagenExport_GetDokumenteByEbeneID(IN ID INT)
BEGIN
  SELECT t.dokumenttypnr FROM dokumenttyp t
  WHERE COALESCE(t.dokumentart_neuerstellung, t.dokumentart_kundendossier) = ID AND IFNULL(t.aktiv, 1) = 1
  ORDER BY t.bezeichnung, t.dokumenttypnr;
END$$

DROP PROCEDURE IF EXISTS sp_VorlagenExport_GetDokReference$$
CREATE PROCEDURE sp_VorlagenExport_GetDokReference()
BEGIN
  SELECT t.dokumenttypnr, t.bezeichnung, t.beschreibung FROM dokumenttyp t
  WHERE IFNULL(t.aktiv, 1) = 1 ORDER BY t.dokumenttypnr;
END$$

DROP PROCEDURE IF EXISTS sp_VorlagenExport_GetDokPaketeReference$$
CREATE PROCEDURE sp_VorlagenExport_GetDokPaketeReference()
BEGIN
  SELECT p.dokumentpaketnr, p.bezeichnung, p.beschreibung FROM edex_dokumentpaket p
  WHERE IFNULL(p.aktiv, 1) = 1 ORDER BY p.dokumentpaketnr;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Incomplete UVM documents (frmUMVDokumente): active documents marked unvollstaendig
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS SP_get_unvollst_uvmdokumente$$
CREATE PROCEDURE SP_get_unvollst_uvmdokumente()
BEGIN
  SELECT d.dokumentid AS Dokumentid, d.bezeichnung AS Bezeichnung, t.bezeichnung AS Dokumenttyp, d.nrpar00 AS partnernr,
         p.BKPAR00 AS Partner, d.bemerkunguvm, d.erstellungsdatum AS Erstellungsdatum,
         CONCAT_WS(' ', v.name, v.vorname) AS Verantwortlicher,
         COALESCE(t.dokumentart_kundendossier, t.dokumentart_neuerstellung) AS Dokumentartnr
  FROM dokument d
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
  LEFT JOIN mitarbeiter v ON v.mitarbeiternr = d.verantwortlich
  WHERE d.unvollstaendig = 1 AND IFNULL(d.aktiv, 1) = 1
  ORDER BY d.erstellungsdatum, d.dokumentid;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Own document folders (clsDokArtFolder); all parameters arrive as text
-- ---------------------------------------------------------------------------------------------------------------
-- fnkt 1: the tree of folder param3 and its subfolders with the active documents of partner param1 in them;
-- 2: folder param1 with its documents and active external files (an external file carries its eintragnr as
-- Dokumentid). Columns id, Parentid, Bezeichnung, Dokumentid, ImageIndex (0 for a document), sort, then shown ones;
-- the row id 0 without parent only completes the client's parent relation (tops have Parentid 0).
-- 3: saves folder param8 (param7 1: a new one, its number in result) of partner param1 by employee param2: name
-- param3, param4 1 personal / 0 general, valid until param5 (date as text), structure folder param6.
-- 4: folder param1. 5: puts document param1 into folder param3 (employee param2); 6: takes it out; 7: deletes folder
-- param1. 8: the other folders of partner param2 that employee param3 sees, besides folder param1.
-- 9: copies the documents of the folder named param1 of partner param2 into folder param3 (employee param4).
DROP PROCEDURE IF EXISTS sp_dokart_folder$$
CREATE PROCEDURE sp_dokart_folder(IN fnkt VARCHAR(10), IN param1 VARCHAR(255), IN param2 VARCHAR(255),
    IN param3 VARCHAR(255), IN param4 VARCHAR(255), IN param5 VARCHAR(255), IN param6 VARCHAR(255),
    IN param7 VARCHAR(255), IN param8 VARCHAR(255), INOUT result VARCHAR(255))
BEGIN
  DECLARE v_bis DATE;
  IF fnkt = 1 THEN
    WITH RECURSIVE o AS (
      SELECT a.dokumentartnr, 0 AS parentid, a.bezeichnung, a.imageindex, a.sort FROM dokumentart a
      WHERE a.dokumentartnr = param3
      UNION
      SELECT a.dokumentartnr, a.parentid, a.bezeichnung, a.imageindex, a.sort FROM dokumentart a
      JOIN o ON a.parentid = o.dokumentartnr WHERE IFNULL(a.aktiv, 1) = 1)
    SELECT CAST(u.id AS SIGNED) AS id, CAST(u.Parentid AS SIGNED) AS Parentid, u.Bezeichnung, u.Dokumentid, u.ImageIndex,
           u.sort, u.Dokumenttyp, u.Erstellungsdatum
    FROM (SELECT 0 AS id, NULL AS Parentid, '' AS Bezeichnung, '' AS Dokumentid, 0 AS ImageIndex, 0 AS sort,
           NULL AS Dokumenttyp, NULL AS Erstellungsdatum
    UNION ALL
    SELECT o.dokumentartnr, o.parentid, o.bezeichnung, '', COALESCE(NULLIF(o.imageindex, 0), 65), IFNULL(o.sort, 0),
           NULL, NULL
    FROM o
    UNION ALL
    SELECT -ROW_NUMBER() OVER (ORDER BY d.erstellungsdatum, d.dokumentid),
           COALESCE(t.dokumentart_kundendossier, t.dokumentart_neuerstellung), d.bezeichnung, d.dokumentid, 0, 0,
           t.bezeichnung, d.erstellungsdatum
    FROM dokument d JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
    WHERE d.nrpar00 = param1 AND IFNULL(d.aktiv, 1) = 1
      AND COALESCE(t.dokumentart_kundendossier, t.dokumentart_neuerstellung) IN (SELECT o.dokumentartnr FROM o)) u;
  ELSEIF fnkt = 2 THEN
    SELECT CAST(u.id AS SIGNED) AS id, CAST(u.Parentid AS SIGNED) AS Parentid, u.Bezeichnung, u.Dokumentid, u.ImageIndex,
           u.sort, u.Dokumenttyp, u.Erstellungsdatum
    FROM (SELECT 0 AS id, NULL AS Parentid, '' AS Bezeichnung, '' AS Dokumentid, 0 AS ImageIndex, 0 AS sort,
           NULL AS Dokumenttyp, NULL AS Erstellungsdatum
    UNION ALL
    SELECT f.ordnernr, 0, f.bezeichnung, '', 0, 0, NULL, NULL FROM dokumentartfolder f
    WHERE f.ordnernr = param1 AND f.aktiv = 1
    UNION ALL
    SELECT -ROW_NUMBER() OVER (ORDER BY c.art, c.datum, c.dokumentid), c.ordnernr, c.bezeichnung, c.dokumentid, 0, 0,
           c.dokumenttyp, c.datum
    FROM (SELECT 1 AS art, x.ordnernr, d.bezeichnung, d.dokumentid, t.bezeichnung AS dokumenttyp,
                 d.erstellungsdatum AS datum
          FROM dokumentartfolder_dokument x JOIN dokument d ON d.dokumentid = x.dokumentid
          LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
          WHERE x.ordnernr = param1
          UNION ALL
          SELECT 2, e.ordnernr, e.beschreibung, CAST(e.eintragnr AS CHAR), e.erweiterung, e.erfasst_am
          FROM dokumentartfolder_externalfile e WHERE e.ordnernr = param1 AND e.aktiv = 1) c
    WHERE EXISTS (SELECT 1 FROM dokumentartfolder f WHERE f.ordnernr = param1 AND f.aktiv = 1)) u;
  ELSEIF fnkt = 3 THEN
    SET v_bis = COALESCE(STR_TO_DATE(SUBSTRING_INDEX(param5, ' ', 1), '%d.%m.%Y'),
                         STR_TO_DATE(SUBSTRING_INDEX(param5, ' ', 1), '%m/%d/%Y'),
                         STR_TO_DATE(SUBSTRING_INDEX(param5, ' ', 1), '%Y-%m-%d'), '9998-12-31');
    IF param7 = 1 THEN
      INSERT INTO dokumentartfolder (partnernr, dokumentartnr, bezeichnung, aktiv, erstellt_am, mutiert_am, ersteller,
                                     mutierer, gueltig_bis, persoenlich)
      VALUES (param1, param6, param3, 1, NOW(3), NOW(3), param2, param2, v_bis, param4);
      SET result = LAST_INSERT_ID();
    ELSE
      UPDATE dokumentartfolder f SET f.bezeichnung = param3, f.persoenlich = param4, f.gueltig_bis = v_bis,
        f.mutiert_am = NOW(3), f.mutierer = param2
      WHERE f.ordnernr = param8;
      SET result = param8;
    END IF;
  ELSEIF fnkt = 4 THEN
    SELECT f.ordnernr, f.partnernr, f.dokumentartnr, f.bezeichnung, f.aktiv, f.erstellt_am, f.mutiert_am, f.ersteller,
           f.mutierer, f.gueltig_bis, f.persoenlich
    FROM dokumentartfolder f WHERE f.ordnernr = param1 AND f.aktiv = 1;
  ELSEIF fnkt = 5 THEN
    INSERT INTO dokumentartfolder_dokument (ordnernr, dokumentid, erstellt_am, mutierer)
    SELECT param3, d.dokumentid, NOW(3), param2 FROM dokument d
    WHERE d.dokumentid = param1
      AND NOT EXISTS (SELECT 1 FROM dokumentartfolder_dokument x WHERE x.ordnernr = param3 AND x.dokumentid = param1);
  ELSEIF fnkt = 6 THEN
    DELETE x FROM dokumentartfolder_dokument x WHERE x.ordnernr = param3 AND x.dokumentid = param1;
  ELSEIF fnkt = 7 THEN
    UPDATE dokumentartfolder f SET f.aktiv = 0, f.mutiert_am = NOW(3), f.mutierer = param2 WHERE f.ordnernr = param1;
  ELSEIF fnkt = 8 THEN
    SELECT f.ordnernr, f.bezeichnung AS Bezeichnung FROM dokumentartfolder f
    WHERE f.partnernr = param2 AND f.ordnernr <> IFNULL(param1, 0) AND f.aktiv = 1
      AND (IFNULL(f.persoenlich, 0) = 0 OR f.ersteller = param3)
    ORDER BY f.bezeichnung;
  ELSEIF fnkt = 9 THEN
    INSERT INTO dokumentartfolder_dokument (ordnernr, dokumentid, erstellt_am, mutierer)
    SELECT DISTINCT param3, x.dokumentid, NOW(3), param4
    FROM dokumentartfolder f JOIN dokumentartfolder_dokument x ON x.ordnernr = f.ordnernr
    WHERE f.bezeichnung = param1 AND f.partnernr = param2 AND f.aktiv = 1 AND f.ordnernr <> param3
      AND (IFNULL(f.persoenlich, 0) = 0 OR f.ersteller = param4)
      AND NOT EXISTS (SELECT 1 FROM dokumentartfolder_dokument y WHERE y.ordnernr = param3 AND y.dokumentid = x.dokumentid);
  END IF;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Copy of a document type (frmDomainDokumenttyp): the new type dokumenttypnr1 gets the template fields, status
-- assignment, role rights and the functions allowed to change its index or cancel it of dokumenttypnr
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS sp_dokumenttyp_insert_copy$$
CREATE PROCEDURE sp_dokumenttyp_insert_copy(IN dokumenttypnr INT, IN dokumenttypnr1 INT, IN mitarbeiternr INT,
    IN mandantnr INT, INOUT `key` INT, INOUT iErrorCode INT)
BEGIN
  DECLARE v_max INT;
  SELECT COALESCE(MAX(v.vorlagenfeldnr), 0) INTO v_max FROM vorlagenfeld v;
  INSERT INTO vorlagenfeld (vorlagenfeldnr, dokumenttypnr, vorlagenfeldregelnr, feldname, beginntextmarke, endetextmarke,
                            ausstiegsmakro, einstiegsmakro, testdaten, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
  SELECT v_max + ROW_NUMBER() OVER (ORDER BY v.vorlagenfeldnr), dokumenttypnr1, v.vorlagenfeldregelnr, v.feldname,
         v.beginntextmarke, v.endetextmarke, v.ausstiegsmakro, v.einstiegsmakro, v.testdaten, mandantnr, v.aktiv, NOW(3),
         NOW(3), mitarbeiternr
  FROM vorlagenfeld v WHERE v.dokumenttypnr = dokumenttypnr;

  INSERT INTO dokumentstatus (dokumenttypnr, statustypnr, statustyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
  SELECT dokumenttypnr1, s.statustypnr, s.statustyp, mandantnr, s.aktiv, NOW(3), NOW(3), mitarbeiternr
  FROM dokumentstatus s WHERE s.dokumenttypnr = dokumenttypnr ORDER BY s.dokumentstatusnr;

  SELECT COALESCE(MAX(r.rolle_dokumenttyp_nr), 0) INTO v_max FROM rolle_dokumenttyp r;
  INSERT INTO rolle_dokumenttyp (rolle_dokumenttyp_nr, rollenr, dokumenttypnr, berechtigungnr, ausschluss, normal,
                                 vertraulich_gestattet, mitarbeiter_gestattet, chiffre_gestattet, aktiv, mandantnr,
                                 erstellt_am, mutiert_am, mutierer, anzeigen, erstellen, bearbeiten, loeschen, abschliessen)
  SELECT v_max + ROW_NUMBER() OVER (ORDER BY r.rolle_dokumenttyp_nr), r.rollenr, dokumenttypnr1, r.berechtigungnr,
         r.ausschluss, r.normal, r.vertraulich_gestattet, r.mitarbeiter_gestattet, r.chiffre_gestattet, r.aktiv, mandantnr,
         NOW(3), NOW(3), mitarbeiternr, r.anzeigen, r.erstellen, r.bearbeiten, r.loeschen, r.abschliessen
  FROM rolle_dokumenttyp r WHERE r.dokumenttypnr = dokumenttypnr;

  SELECT COALESCE(MAX(i.indexmutationnr), 0) INTO v_max FROM dokumentindexmutation i;
  INSERT INTO dokumentindexmutation (indexmutationnr, dokumenttypnr, funktionnr, erstellt_am, mutiert_am, mutierer, aktiv)
  SELECT v_max + ROW_NUMBER() OVER (ORDER BY i.indexmutationnr), dokumenttypnr1, i.funktionnr, NOW(3), NOW(3),
         mitarbeiternr, i.aktiv
  FROM dokumentindexmutation i WHERE i.dokumenttypnr = dokumenttypnr;

  SELECT COALESCE(MAX(a.aufhebungnr), 0) INTO v_max FROM dokumentaufhebung a;
  INSERT INTO dokumentaufhebung (aufhebungnr, dokumenttypnr, funktionnr, erstellt_am, mutiert_am, mutierer, aktiv)
  SELECT v_max + ROW_NUMBER() OVER (ORDER BY a.aufhebungnr), dokumenttypnr1, a.funktionnr, NOW(3), NOW(3),
         mitarbeiternr, a.aktiv
  FROM dokumentaufhebung a WHERE a.dokumenttypnr = dokumenttypnr;

  SET `key` = dokumenttypnr1;
  SET iErrorCode = 0;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Responsible employee of a document (frmSetDokVerantwortlicher)
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS sp_dokverantwortlich_mitarbeiter$$
CREATE PROCEDURE sp_dokverantwortlich_mitarbeiter()
BEGIN
  SELECT m.mitarbeiternr, CONCAT_WS(' ', m.name, m.vorname) AS mitarbeiter FROM mitarbeiter m
  WHERE IFNULL(m.aktiv, 1) = 1 ORDER BY m.name, m.vorname;
END$$

-- status 1: no document dokumentid; else 0, the document's responsible employee is verantwortlicher and currentstatus
-- its status.
DROP PROCEDURE IF EXISTS sp_wechsel_verantwortlicher$$
CREATE PROCEDURE sp_wechsel_verantwortlicher(IN dokumentid VARCHAR(22), IN verantwortlicher INT, INOUT `status` INT,
    INOUT currentstatus INT)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM dokument d WHERE d.dokumentid = dokumentid) THEN
    SET `status` = 1;
  ELSE
    UPDATE dokument d SET d.verantwortlich = verantwortlicher, d.mutiertam = NOW(3) WHERE d.dokumentid = dokumentid;
    SELECT d.statusnr INTO currentstatus FROM dokument d WHERE d.dokumentid = dokumentid;
    SET `status` = 0;
  END IF;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- EDOKA import of external applications (frmDomainFAAppl): choices of the grid's columns
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS sp_edoka_import_get_journalerstellung$$
CREATE PROCEDURE sp_edoka_import_get_journalerstellung()
BEGIN
  SELECT j.FA_Journalerstellungnr, j.bezeichnung FROM fa_journalerstellung j ORDER BY j.FA_Journalerstellungnr;
END$$

DROP PROCEDURE IF EXISTS sp_edoka_import_get_verarbeitungsart$$
CREATE PROCEDURE sp_edoka_import_get_verarbeitungsart()
BEGIN
  SELECT v.FA_Verarbeitungsartnr, v.bezeichnung FROM fa_verarbeitungsart v ORDER BY v.FA_Verarbeitungsartnr;
END$$

DROP PROCEDURE IF EXISTS sp_edoka_import_get_mailperiode$$
CREATE PROCEDURE sp_edoka_import_get_mailperiode()
BEGIN
  SELECT m.FA_mailperiodenr, m.bezeichnung FROM fa_mailperiode m ORDER BY m.FA_mailperiodenr;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Electronic customer dossier (frmKundendossier); all parameters but fnkt arrive as text
-- ---------------------------------------------------------------------------------------------------------------
-- 6: new dossier of partner param2 by employee param1. 7: the dossiers of partner param2 (number, name, partner, date
-- made, status). 8: the ZIP files of dossier param1. 9: its documents. 10: deletes ZIP file param2. 11: puts document
-- param2 (name param7, type param3, payment type/order param5/param6) into dossier param1 by employee param4.
-- 19: resets dossier param1 to open; 20: asks for its preparation. 21: deletes dossier param2 (employee param1).
-- 22: takes document param3 out of dossier param2. 23: the active documents of partner param2 in folder param3 and
-- the folders below it.
DROP PROCEDURE IF EXISTS sp_elektr_dossier$$
CREATE PROCEDURE sp_elektr_dossier(IN fnkt INT, IN param1 VARCHAR(255), IN param2 VARCHAR(255), IN param3 VARCHAR(255),
    IN param4 VARCHAR(255), IN param5 VARCHAR(255), IN param6 VARCHAR(255), IN param7 VARCHAR(255))
BEGIN
  IF fnkt = 6 THEN
    INSERT INTO elektr_dossier (partnernr, status, aktiv, erstellt_am, mutiert_am, ersteller, mutierer)
    VALUES (param2, 0, 1, NOW(3), NOW(3), param1, param1);
  ELSEIF fnkt = 7 THEN
    SELECT e.dossiernr, CONCAT('Dossier ', e.dossiernr) AS bezeichnung, e.partnernr,
           DATE_FORMAT(e.erstellt_am, '%d.%m.%Y %H:%i') AS erstellt, e.status
    FROM elektr_dossier e WHERE e.partnernr = param2 AND e.aktiv = 1
    ORDER BY e.erstellt_am DESC, e.dossiernr DESC;
  ELSEIF fnkt = 8 THEN
    SELECT z.elektr_dossier_zipnr, COALESCE(NULLIF(z.dateiname, ''), CONCAT('Dossier ', z.dossiernr)) AS dateiname,
           z.erstellt_am
    FROM elektr_dossier_zip z WHERE z.dossiernr = param1 ORDER BY z.erstellt_am DESC, z.elektr_dossier_zipnr DESC;
  ELSEIF fnkt = 9 THEN
    SELECT x.dokumentid, x.bezeichnung, COALESCE(x.dokumenttyp, t.bezeichnung) AS dokumenttyp,
           d.erstellungsdatum, x.zvtyp, x.zvauftrag, x.erstellt_am AS hinzugefuegt_am
    FROM elektr_dossier_dokument x
    LEFT JOIN dokument d ON d.dokumentid = x.dokumentid
    LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
    WHERE x.dossiernr = param1 ORDER BY x.eintragnr;
  ELSEIF fnkt = 10 THEN
    DELETE z FROM elektr_dossier_zip z WHERE z.elektr_dossier_zipnr = param2;
  ELSEIF fnkt = 11 THEN
    INSERT INTO elektr_dossier_dokument (dossiernr, dokumentid, bezeichnung, dokumenttyp, zvtyp, zvauftrag, erstellt_am,
                                         mutierer)
    SELECT param1, param2, param7, param3, param5, param6, NOW(3), param4 FROM DUAL
    WHERE NOT EXISTS (SELECT 1 FROM elektr_dossier_dokument x WHERE x.dossiernr = param1 AND x.dokumentid = param2);
  ELSEIF fnkt = 19 THEN
    UPDATE elektr_dossier e SET e.status = 0, e.mutiert_am = NOW(3) WHERE e.dossiernr = param1;
  ELSEIF fnkt = 20 THEN
    UPDATE elektr_dossier e SET e.status = 1, e.mutiert_am = NOW(3) WHERE e.dossiernr = param1;
  ELSEIF fnkt = 21 THEN
    UPDATE elektr_dossier e SET e.aktiv = 0, e.mutiert_am = NOW(3), e.mutierer = param1 WHERE e.dossiernr = param2;
  ELSEIF fnkt = 22 THEN
    DELETE x FROM elektr_dossier_dokument x WHERE x.dossiernr = param2 AND x.dokumentid = param3;
  ELSEIF fnkt = 23 THEN
    WITH RECURSIVE o AS (
      SELECT CAST(param3 AS SIGNED) AS nr
      UNION SELECT a.dokumentartnr FROM dokumentart a JOIN o ON a.parentid = o.nr)
    SELECT d.dokumentid, d.bezeichnung FROM dokument d JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
    WHERE d.nrpar00 = param2 AND IFNULL(d.aktiv, 1) = 1
      AND COALESCE(t.dokumentart_kundendossier, t.dokumentart_neuerstellung) IN (SELECT o.nr FROM o)
    ORDER BY d.erstellungsdatum, d.dokumentid;
  END IF;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Column titles (frmDomainSpalten): a spalten row for each column of table Tablename that has none yet
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS sp_update_spalten$$
CREATE PROCEDURE sp_update_spalten(IN Tablename VARCHAR(255))
BEGIN
  DECLARE v_max INT;
  SELECT COALESCE(MAX(s.eintragnr), 0) INTO v_max FROM spalten s;
  INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext,
                       aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
  SELECT v_max + ROW_NUMBER() OVER (ORDER BY c.ORDINAL_POSITION), Tablename, c.COLUMN_NAME, c.COLUMN_NAME,
         IF(c.COLUMN_KEY = 'PRI', 1, 0), IF(c.COLUMN_TYPE = 'tinyint(1)', 1, 0), 100, c.ORDINAL_POSITION, '', 1, NOW(3),
         NOW(3), 0, (SELECT MIN(m.mandantnr) FROM mandant m)
  FROM information_schema.COLUMNS c
  WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = Tablename
    AND NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = Tablename AND s.tabellenspalte = c.COLUMN_NAME);
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Stored queries (frmQuery): type 1 (system administrator) all active ones, else those of the employee's tenant
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS sp_sqlqueries_select$$
CREATE PROCEDURE sp_sqlqueries_select(IN mitarbeiternr INT, IN `type` INT)
BEGIN
  SELECT q.querynr, q.beschreibung, q.query FROM sqlqueries q
  WHERE IFNULL(q.aktiv, 1) = 1
    AND (`type` = 1 OR q.mandantnr IS NULL
         OR q.mandantnr = (SELECT m.mandantnr FROM mitarbeiter m WHERE m.mitarbeiternr = mitarbeiternr))
  ORDER BY q.beschreibung, q.querynr;
END$$

DELIMITER ;
