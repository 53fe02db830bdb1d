-- The sysadmin menu's own forms: the tables they edit that the code names nowhere else, the task
-- procedures they call (and sp_get_dbkey), the update package row and the column titles (spalten) of their tables.
-- Parameters are named like the client's SqlParameters without "@"; columns are always qualified.

-- Deputies: stellvertreter may act for mitarbeiternr (frmDoaminStellvertretung).
CREATE TABLE IF NOT EXISTS stellvertretung (
  stellvertretungnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  stellvertreter INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL
);
-- EDOKA import: the document type of an external application (faappl) mapped to an EDOKA document type.
CREATE TABLE IF NOT EXISTS fa_dokumenttyp (
  fa_dokumenttypnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  applnr INT NULL,
  fa_dokumenttyp VARCHAR(50) NULL,
  dokumenttypnr INT NULL,
  bezeichnung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL
);
-- EDOKA import: one journal line per imported file of an external application (frmEDOKA_Import shows them).
CREATE TABLE IF NOT EXISTS fa_journal (
  fa_journalnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  applnr INT NULL,
  dateiname VARCHAR(255) NULL,
  dokumentid VARCHAR(22) NULL,
  status INT NULL,
  meldung VARCHAR(1024) NULL,
  erstellt_am DATETIME(3) NULL
);
-- Partners who are employees (mitarbeiter) or VIPs; profiles without inklmavip leave their documents out.
CREATE TABLE IF NOT EXISTS partnermavip (
  partnermavipnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nrpar00 INT NULL,
  mitarbeiter TINYINT(1) NULL,
  vip TINYINT(1) NULL,
  bemerkung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL
);
-- Documents open for editing (clsDivFnkt.Status_Dokumentbearbeitung), one row per employee and station.
CREATE TABLE IF NOT EXISTS dokument_in_bearbeitung (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dokumentid VARCHAR(22) NULL,
  mitarbeiternr INT NULL,
  erstellung TINYINT(1) NULL,
  dokumentname VARCHAR(255) NULL,
  stationsname VARCHAR(255) NULL,
  erstellt_am DATETIME(3) NULL
);
-- Restore journal (clsPerformance.Insert_DocRestore: problem documents saved or dropped).
CREATE TABLE IF NOT EXISTS dokumentrestore (
  dokumentrestorenr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  meldung VARCHAR(255) NULL,
  erstellt_am DATETIME(3) NULL
);
-- Backup journal: one line per emergency backup (Notfallsicherung) with its folder.
CREATE TABLE IF NOT EXISTS sicherungsjournal (
  sicherungsjournalnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  pfad VARCHAR(1024) NULL,
  bemerkung VARCHAR(1024) NULL,
  erstellt_am DATETIME(3) NULL
);

-- EdokaUpd.Save_To_DB overwrites the first row of edokaupdate, so the row must exist.
INSERT INTO edokaupdate (edokaupdatenr, filetorun) SELECT 1, '' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM edokaupdate);

-- Column titles of the tables these forms show (the editors hide a column without a spalten row): the column
-- name, its width, a check box for flags; keys that count themselves are read-only.
INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext,
                     aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 660000 + ROW_NUMBER() OVER (ORDER BY c.TABLE_NAME, c.ORDINAL_POSITION), c.TABLE_NAME, c.COLUMN_NAME, c.COLUMN_NAME,
       IF(c.EXTRA LIKE '%auto_increment%', 1, 0), IF(c.COLUMN_TYPE = 'tinyint(1)', 1, 0),
       IF(c.DATA_TYPE IN ('longblob', 'longtext'), 0, 100), c.ORDINAL_POSITION, '', 1, NOW(3), NOW(3), 0, 1
FROM information_schema.COLUMNS c
WHERE c.TABLE_SCHEMA = DATABASE()
  AND c.TABLE_NAME IN ('applikationsdaten', 'office_vorlage', 'vorlagenfeldregel', 'rolle', 'mitarbeiter', 'team',
                       'kostenstelle', 'niederlassung', 'reportfeldregel', 'dokumentart', 'rolle_dokumentart',
                       'stellvertretung', 'fa_dokumenttyp', 'fa_journal', 'partnermavip')
  AND NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = c.TABLE_NAME AND s.tabellenspalte = c.COLUMN_NAME);

DELIMITER //
-- The next key of a table (clsMyKey_Tabelle.get_dbkey: new document kinds, links of Sysadmin.DomainTable) from its
-- row in key_tabelle (beschreibung = table name, created when missing); never below the table's highest first column.
DROP PROCEDURE IF EXISTS sp_get_dbkey//
CREATE PROCEDURE sp_get_dbkey(IN Tablename VARCHAR(255), INOUT dbkey INT, INOUT iErrorCode INT)
BEGIN
  DECLARE v_col VARCHAR(64);
  SET @edoka_max = 0;
  SELECT c.COLUMN_NAME INTO v_col FROM information_schema.COLUMNS c
  WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = LOWER(Tablename) AND c.ORDINAL_POSITION = 1;
  IF v_col IS NOT NULL THEN
    SET @edoka_sql = CONCAT('SELECT COALESCE(MAX(`', v_col, '`), 0) INTO @edoka_max FROM `', LOWER(Tablename), '`');
    PREPARE s FROM @edoka_sql;
    EXECUTE s;
    DEALLOCATE PREPARE s;
  END IF;
  IF NOT EXISTS (SELECT 1 FROM key_tabelle k WHERE k.beschreibung = Tablename) THEN
    INSERT INTO key_tabelle (keynr, beschreibung, key_wert, aktiv, erstellt_am, mutiert_am)
    SELECT COALESCE(MAX(k.keynr), 0) + 1, Tablename, 0, 1, NOW(3), NOW(3) FROM key_tabelle k;
  END IF;
  UPDATE key_tabelle k SET k.key_wert = GREATEST(COALESCE(k.key_wert, 0), @edoka_max) + 1, k.mutiert_am = NOW(3)
  WHERE k.beschreibung = Tablename;
  SELECT k.key_wert INTO dbkey FROM key_tabelle k WHERE k.beschreibung = Tablename;
  SET iErrorCode = 0;
END//

-- fnkt 1: the employee starts editing the document (his earlier row for it is replaced; none for no document, as
-- the hit list passes for a document without a conditional-return document); 2: the document is released; 3: the rows of other employees who edit it (any row blocks it); 4: all documents in editing with
-- their editor (frmDokumentInBearbeitung).
CREATE PROCEDURE sp_Dokument_in_Bearbeitung(IN fnkt INT, IN dokumentid VARCHAR(22), IN mitarbeiternr VARCHAR(22),
  IN erstellung TINYINT(1), IN dokumentname VARCHAR(255), IN stationsname VARCHAR(255))
BEGIN
  IF fnkt = 1 AND dokumentid IS NOT NULL THEN
    DELETE b FROM dokument_in_bearbeitung b WHERE b.dokumentid = dokumentid AND b.mitarbeiternr = mitarbeiternr;
    INSERT INTO dokument_in_bearbeitung (dokumentid, mitarbeiternr, erstellung, dokumentname, stationsname, erstellt_am)
    VALUES (dokumentid, mitarbeiternr, erstellung, dokumentname, stationsname, NOW(3));
  ELSEIF fnkt = 2 THEN
    DELETE b FROM dokument_in_bearbeitung b WHERE b.dokumentid = dokumentid;
  ELSEIF fnkt = 3 THEN
    SELECT b.* FROM dokument_in_bearbeitung b WHERE b.dokumentid = dokumentid AND b.mitarbeiternr <> mitarbeiternr;
  ELSEIF fnkt = 4 THEN
    SELECT b.dokumentid, d.bezeichnung, d.nrpar00, b.dokumentname, CONCAT_WS(' ', m.name, m.vorname) AS mitarbeiter,
           b.stationsname, b.erstellung, b.erstellt_am
    FROM dokument_in_bearbeitung b
    LEFT JOIN dokument d ON d.dokumentid = b.dokumentid
    LEFT JOIN mitarbeiter m ON m.mitarbeiternr = b.mitarbeiternr
    ORDER BY b.erstellt_am;
  END IF;
END//

-- fnkt 1: a line of the restore journal; 2: the journal, newest first (frmRestorJournal).
CREATE PROCEDURE sp_dokumentrestore(IN mitarbeiternr INT, IN meldung VARCHAR(255), IN fnkt INT)
BEGIN
  IF fnkt = 1 THEN
    INSERT INTO dokumentrestore (mitarbeiternr, meldung, erstellt_am) VALUES (mitarbeiternr, meldung, NOW(3));
  ELSE
    SELECT r.erstellt_am, CONCAT_WS(' ', m.name, m.vorname) AS mitarbeiter, r.meldung
    FROM dokumentrestore r LEFT JOIN mitarbeiter m ON m.mitarbeiternr = r.mitarbeiternr
    ORDER BY r.erstellt_am DESC, r.dokumentrestorenr DESC;
  END IF;
END//

-- The backup journal, newest first (frmSicherungsjournal).
CREATE PROCEDURE sp_sicherungsjournal_select()
BEGIN
  SELECT j.erstellt_am, CONCAT_WS(' ', m.name, m.vorname) AS mitarbeiter, j.pfad, j.bemerkung
  FROM sicherungsjournal j LEFT JOIN mitarbeiter m ON m.mitarbeiternr = j.mitarbeiternr
  ORDER BY j.erstellt_am DESC, j.sicherungsjournalnr DESC;
END//

-- The program's trace (table errorlog) between two days, newest first (frmLog).
CREATE PROCEDURE sp_log_select(IN von DATETIME, IN bis DATETIME)
BEGIN
  SELECT l.datum, l.mitarbeiternr, l.level, l.quelle, l.meldung FROM errorlog l
  WHERE l.datum >= DATE(von) AND l.datum < DATE(bis) + INTERVAL 1 DAY
  ORDER BY l.datum DESC, l.errorlognr DESC;
END//

-- Documents of the tenant's document types created between two days, per document type (frmDokumentStatistik).
CREATE PROCEDURE sp_dokumentstatistik(IN von DATETIME, IN bis DATETIME, IN mandantnr INT)
BEGIN
  SELECT t.dokumenttypnr, t.bezeichnung, COUNT(*) AS anzahl,
         SUM(IF(IFNULL(d.aktiv, 1) = 1, 1, 0)) AS aktiv, MIN(d.erstelltam) AS erstes, MAX(d.erstelltam) AS letztes
  FROM dokument d JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  WHERE d.erstelltam >= DATE(von) AND d.erstelltam < DATE(bis) + INTERVAL 1 DAY AND t.mandantnr = mandantnr
  GROUP BY t.dokumenttypnr, t.bezeichnung
  ORDER BY t.bezeichnung;
END//

-- The active reports of the report groups that the employee's active roles may run (frmReportSelection).
CREATE PROCEDURE sp_reportselection(IN mitarbeiternr INT, IN mandantnr INT)
BEGIN
  SELECT DISTINCT r.reportNr, r.bezeichnung, r.beschreibung, r.dateiname, g.bezeichnung AS reportgruppe
  FROM mitarbeiterrolle mr
  JOIN rolle_report_gruppe rg ON rg.rollenr = mr.rollenr AND IFNULL(rg.aktiv, 1) = 1
  JOIN reportgruppe g ON g.reportgruppeNr = rg.report_gruppenr AND IFNULL(g.aktiv, 1) = 1
  JOIN reportgruppe_report gr ON gr.reportgruppeNr = rg.report_gruppenr AND IFNULL(gr.aktiv, 1) = 1
  JOIN report r ON r.reportNr = gr.reportNr AND IFNULL(r.aktiv, 1) = 1
  WHERE mr.mitarbeiternr = mitarbeiternr AND IFNULL(mr.aktiv, 1) = 1 AND IFNULL(r.mandantnr, mandantnr) = mandantnr
  ORDER BY g.bezeichnung, r.bezeichnung;
END//
DELIMITER ;
