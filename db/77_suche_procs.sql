-- Saved document searches (frmSearchDoc, EDOKAMain's Dokumentsuche menu) and the information of a host document
-- (frmDokumentinformationen). A search (suchprofil) belongs to an employee; its criteria (suchdaten) are one row per
-- search field (nodenr): andor joins the row to the rows before it ('oder' or 'und'), op1/daten1 and op2/daten2 are up
-- to two conditions on the field; its hit list's column layout is in suchprofillayout (DocMgmt). Criteria of the search
-- that is being run and not saved are kept under suchprofilnr 0.
-- Parameters are named like the client's SqlParameters without "@"; columns are always qualified.

-- The fields a search can test: the label, the expression on the joined document row (d, p, t, b of
-- sp_suchprofil_suchen) and whether the value is a date (typed as dd.mm.yyyy).
CREATE OR REPLACE VIEW suchfeld_v AS
SELECT 1 AS nodenr, 'Dokument-ID' AS bezeichnung, 'd.dokumentid' AS ausdruck, 0 AS datum
UNION ALL SELECT 2, 'Partner-Nr.', 'd.nrpar00', 0
UNION ALL SELECT 3, 'Partner', 'p.BKPAR00', 0
UNION ALL SELECT 4, 'Dokumenttyp', 't.bezeichnung', 0
UNION ALL SELECT 5, 'Bezeichnung', 'd.bezeichnung', 0
UNION ALL SELECT 6, 'Erstellt am', 'DATE(d.erstelltam)', 1
UNION ALL SELECT 7, 'Status', 'b.bezeichnung', 0;

DELIMITER //

CREATE PROCEDURE pr_Suchprofil_Insert(IN imitarbeiternr INT, IN sprofilname VARCHAR(50), INOUT isuchprofilnr INT,
    INOUT iErrorCode INT)
BEGIN
  INSERT INTO suchprofil (mitarbeiternr, profilname) VALUES (imitarbeiternr, sprofilname);
  SET isuchprofilnr = LAST_INSERT_ID();
  SET iErrorCode = 0;
END//

CREATE PROCEDURE pr_Suchprofil_SelectOne(IN imitarbeiternr INT, IN sprofilname VARCHAR(50), INOUT iErrorCode INT)
BEGIN
  SELECT s.* FROM suchprofil s WHERE s.mitarbeiternr = imitarbeiternr AND s.profilname = sprofilname;
  SET iErrorCode = 0;
END//

-- Removes the employee's search of that name with its criteria and layout.
CREATE PROCEDURE pr_Suchprofil_Delete(IN imitarbeiternr INT, IN sprofilname VARCHAR(50), INOUT iErrorCode INT)
BEGIN
  DELETE l FROM suchprofillayout l JOIN suchprofil s ON s.suchprofilnr = l.suchprofilnr
  WHERE s.mitarbeiternr = imitarbeiternr AND s.profilname = sprofilname;
  DELETE k FROM suchdaten k JOIN suchprofil s ON s.suchprofilnr = k.suchprofilnr
  WHERE s.mitarbeiternr = imitarbeiternr AND s.profilname = sprofilname;
  DELETE FROM suchprofil WHERE mitarbeiternr = imitarbeiternr AND profilname = sprofilname;
  SET iErrorCode = 0;
END//

CREATE PROCEDURE pr_suchdaten_Insert(IN iid INT, IN isuchprofilnr INT, IN inodenr INT, IN imitarbeiternr INT,
    IN sandor VARCHAR(50), IN sop1 VARCHAR(50), IN sdaten1 VARCHAR(50), IN sop2 VARCHAR(50), IN sdaten2 VARCHAR(50),
    INOUT iErrorCode INT)
BEGIN
  INSERT INTO suchdaten (id, suchprofilnr, nodenr, mitarbeiternr, andor, op1, daten1, op2, daten2)
  VALUES (iid, isuchprofilnr, inodenr, imitarbeiternr, sandor, sop1, sdaten1, sop2, sdaten2);
  SET iErrorCode = 0;
END//

CREATE PROCEDURE pr_suchdaten_SelectAll(INOUT iErrorCode INT)
BEGIN
  SELECT k.* FROM suchdaten k;
  SET iErrorCode = 0;
END//

-- Removes the criteria of the employee's search suchprofilnr (0: the search being run) before they are written anew.
CREATE PROCEDURE sp_suchdaten_loeschen(IN suchprofilnr INT, IN mitarbeiternr INT)
BEGIN
  DELETE FROM suchdaten WHERE suchdaten.suchprofilnr = suchprofilnr AND suchdaten.mitarbeiternr = mitarbeiternr;
END//

CREATE PROCEDURE sp_suchfelder()
BEGIN
  SELECT f.nodenr, f.bezeichnung FROM suchfeld_v f ORDER BY f.nodenr;
END//

-- "operator value" for sp_suchprofil_suchen, the value quoted.
CREATE FUNCTION fn_such_vergleich(op VARCHAR(50), wert VARCHAR(50), datum INT) RETURNS TEXT DETERMINISTIC
BEGIN
  IF op = 'wie' THEN
    RETURN CONCAT('LIKE ', QUOTE(REPLACE(wert, '*', '%')));
  END IF;
  RETURN CONCAT(CASE WHEN op IN ('<>', '<', '<=', '>', '>=') THEN op ELSE '=' END, ' ',
                IF(datum = 1, CONCAT('STR_TO_DATE(', QUOTE(wert), ', ''%d.%m.%Y'')'), QUOTE(wert)));
END//

-- The active documents of the tenant that meet the criteria of the employee's search suchprofilnr (at most 500, the
-- newest first). Operators: = <> < <= > >= and 'wie' (LIKE, * for any text); none is =.
CREATE PROCEDURE sp_suchprofil_suchen(IN suchprofilnr INT, IN mitarbeiternr INT, IN mandantnr INT)
BEGIN
  DECLARE v_bedingung TEXT DEFAULT '';
  SELECT COALESCE(GROUP_CONCAT(IF(k.andor = 'oder', ' OR ', ' AND '),
           '(', f.ausdruck, ' ', fn_such_vergleich(k.op1, k.daten1, f.datum),
           IF(COALESCE(k.daten2, '') <> '', CONCAT(' AND ', f.ausdruck, ' ', fn_such_vergleich(k.op2, k.daten2, f.datum)), ''), ')'
           ORDER BY k.nodenr SEPARATOR ''), '')
  INTO v_bedingung
  FROM suchdaten k JOIN suchfeld_v f ON f.nodenr = k.nodenr
  WHERE k.suchprofilnr = suchprofilnr AND k.mitarbeiternr = mitarbeiternr;
  -- The first row joins nothing: its connector is dropped.
  SET v_bedingung = SUBSTRING(v_bedingung, LOCATE('(', v_bedingung));
  SET @such_sql = CONCAT('SELECT d.dokumentid AS "Dokument-ID", d.nrpar00 AS "Partner-Nr.", p.BKPAR00 AS "Partner", ',
    't.bezeichnung AS "Dokumenttyp", d.bezeichnung AS "Bezeichnung", DATE_FORMAT(d.erstelltam, ''%d.%m.%Y %H:%i'') AS "Erstellt am", b.bezeichnung AS "Status" ',
    'FROM dokument d LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00 JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr ',
    'LEFT JOIN status s ON s.statusnr = d.statusnr LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr ',
    'WHERE IFNULL(d.aktiv, 1) = 1 AND t.mandantnr = ', mandantnr,
    IF(v_bedingung = '', '', CONCAT(' AND (', v_bedingung, ')')), ' ORDER BY d.erstelltam DESC LIMIT 500');
  PREPARE such_stmt FROM @such_sql;
  EXECUTE such_stmt;
  DEALLOCATE PREPARE such_stmt;
END//

-- A host document of the Banklagernd dossier (frmDokumentinformationen, mode 1).
CREATE PROCEDURE sp_edex_bl_hostdokument_info(IN dokumentid VARCHAR(255))
BEGIN
  SELECT h.* FROM edex_bl_hostdokument h WHERE h.dokumentid = dokumentid;
END//

DELIMITER ;
