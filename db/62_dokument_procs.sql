-- Creating documents: the status workflow of Statushandling (status history, first status, "aufgehoben") and the
-- procedures of WordLib (template of a document type, test data, undoing a failed creation, barcode labels).
-- Parameters are named like the client's SqlParameters without "@"; columns are always qualified, since a parameter
-- hides a column of the same name.
CREATE TABLE IF NOT EXISTS statushistory (
  statushistorynr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dokumentid VARCHAR(22) NULL,
  status INT NULL,
  mitarbeiternr INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);

DELIMITER //
-- A status of the document with verantwortlich as the person responsible; it becomes the document's current status.
CREATE PROCEDURE sp_status_history_insert(IN dokumentid VARCHAR(22), IN statusnr INT, IN verantwortlich INT, IN mutierer INT)
BEGIN
  INSERT INTO statushistory (dokumentid, status, mitarbeiternr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
  VALUES (dokumentid, statusnr, verantwortlich, (SELECT m.mandantnr FROM mitarbeiter m WHERE m.mitarbeiternr = mutierer),
          1, NOW(3), NOW(3), mutierer);
  UPDATE dokument d SET d.statusnr = statusnr WHERE d.dokumentid = dokumentid;
END//

-- First status (lowest reihenfolge) of the status type of the document's type: dokumenttyp.dokumentstatus, for a
-- banklagernd document dokumentstatus_barcode when set, else the type's row in dokumentstatus.
CREATE PROCEDURE sp_status_erstellen(IN dokumentid VARCHAR(22), IN blstatus TINYINT(1), IN mitarbeiternr INT)
BEGIN
  DECLARE v_typ INT;
  DECLARE v_statustyp INT;
  DECLARE v_status INT;
  SET v_typ = (SELECT d.dokumenttypnr FROM dokument d WHERE d.dokumentid = dokumentid);
  SET v_statustyp = (SELECT CASE WHEN blstatus = 1 AND COALESCE(t.dokumentstatus_barcode, 0) <> 0
                                 THEN t.dokumentstatus_barcode ELSE t.dokumentstatus END
                     FROM dokumenttyp t WHERE t.dokumenttypnr = v_typ);
  IF COALESCE(v_statustyp, 0) = 0 THEN
    SET v_statustyp = (SELECT ds.statustypnr FROM dokumentstatus ds
                       WHERE ds.dokumenttypnr = v_typ AND COALESCE(ds.aktiv, 1) = 1 ORDER BY ds.dokumentstatusnr LIMIT 1);
  END IF;
  SET v_status = (SELECT s.statusnr FROM status s WHERE s.statustypnr = v_statustyp AND COALESCE(s.aktiv, 1) = 1
                  ORDER BY s.reihenfolge, s.statusnr LIMIT 1);
  IF v_status IS NOT NULL THEN
    CALL sp_status_history_insert(dokumentid, v_status, mitarbeiternr, mitarbeiternr);
  END IF;
END//

-- The status named "aufgehoben" in the status type of the document's current status.
CREATE PROCEDURE sp_status_aufgehoben(IN dokumentid VARCHAR(22), IN mitarbeiternr INT)
BEGIN
  DECLARE v_status INT;
  SET v_status = (SELECT s.statusnr FROM dokument d
                  JOIN status cur ON cur.statusnr = d.statusnr
                  JOIN status s ON s.statustypnr = cur.statustypnr
                  JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
                  WHERE d.dokumentid = dokumentid AND LOWER(b.bezeichnung) = 'aufgehoben' LIMIT 1);
  IF v_status IS NOT NULL THEN
    CALL sp_status_history_insert(dokumentid, v_status, mitarbeiternr, mitarbeiternr);
  END IF;
END//

-- The document's COLD index rows with its status number; with inkl_bedr also those of its conditional-return document.
CREATE PROCEDURE sp_status_coldindex(IN dokumentid VARCHAR(22), IN inkl_bedr TINYINT(1), IN nur_aktive TINYINT(1))
BEGIN
  SELECT c.*, d.statusnr FROM dokumentcoldindexwert c JOIN dokument d ON d.dokumentid = c.dokumentid
  WHERE (c.dokumentid = dokumentid
         OR (inkl_bedr = 1 AND c.dokumentid = (SELECT x.bedrdokumentid FROM dokument x WHERE x.dokumentid = dokumentid)))
    AND (nur_aktive = 0 OR c.aktiv = 1)
  ORDER BY c.dokumentid, c.indextyp;
END//

-- Title and responsible person of the document, and the name of status statusnr (0: its current status).
CREATE PROCEDURE sp_status_dokumentinfo(IN dokumentid VARCHAR(22), IN statusnr INT)
BEGIN
  SELECT d.bezeichnung, d.verantwortlich, b.bezeichnung AS status FROM dokument d
  LEFT JOIN status s ON s.statusnr = CASE WHEN statusnr = 0 THEN d.statusnr ELSE statusnr END
  LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  WHERE d.dokumentid = dokumentid;
END//

-- The Office template of a document type and the application it opens in (office_vorlage.anwendungnr, Word if none).
CREATE PROCEDURE sp_wordlib_vorlage(IN dokumenttypnr INT)
BEGIN
  SELECT v.office_vorlagenr, COALESCE(v.anwendungnr, 1) AS anwendungnr
  FROM dokumenttyp t JOIN office_vorlage v ON v.office_vorlagenr = t.office_vorlagenr
  WHERE t.dokumenttypnr = dokumenttypnr;
END//

-- The template fields of a document type with their test data, shaped like the rows of SP_Dokumentwerte.
CREATE PROCEDURE sp_wordlib_vorlagenfelder(IN dokumenttypnr INT)
BEGIN
  SELECT f.feldname, f.beginntextmarke, f.testdaten AS xvalue FROM vorlagenfeld f
  WHERE f.dokumenttypnr = dokumenttypnr AND COALESCE(f.aktiv, 1) = 1;
END//

-- Undoes a creation: the document with its file and all that was recorded for it.
CREATE PROCEDURE sp_wordlib_dokument_entfernen(IN dokumentid VARCHAR(22))
BEGIN
  DELETE FROM statushistory WHERE statushistory.dokumentid = dokumentid;
  DELETE FROM dokumentcoldindexwert WHERE dokumentcoldindexwert.dokumentid = dokumentid;
  DELETE FROM dokumentinfo_wert WHERE dokumentinfo_wert.dokumentid = dokumentid;
  DELETE FROM notizen WHERE notizen.dokumentid = dokumentid;
  DELETE FROM dokumentzuordnungen WHERE dokumentzuordnungen.dokumentid1 = dokumentid;
  DELETE FROM dokumentinfomeldung WHERE dokumentinfomeldung.dokumentid = dokumentid;
  DELETE FROM dokumentfunktionsgruppe WHERE dokumentfunktionsgruppe.dokumentid = dokumentid;
  DELETE FROM dokumentersetzen WHERE dokumentersetzen.hauptdokumentid = dokumentid;
  DELETE FROM doks WHERE doks.DokumentID = dokumentid;
  DELETE FROM dokument WHERE dokument.dokumentid = dokumentid;
END//

-- A new barcode label number, recorded without a document.
CREATE PROCEDURE sp_wordlib_barcodeetikette_neu(IN mitarbeiternr INT)
BEGIN
  DECLARE v_nr INT;
  SET v_nr = (SELECT COALESCE(MAX(b.barcodenr), 0) + 1 FROM barcodeetikette b);
  INSERT INTO barcodeetikette (barcodenr, dokumentid, mutiert_am, mutierer) VALUES (v_nr, '', NOW(3), mitarbeiternr);
  SELECT v_nr AS barcodenr;
END//
DELIMITER ;
