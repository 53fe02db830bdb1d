-- Procedures of the start (EDOKAMain.init_system and what it calls). Parameters are named like the client's
-- parameters without "@"; columns are always qualified (a bare name is the parameter).
-- sp_edex_bl_check_blv and sp_dokumentart_hierarchie, also called at the start, are in 68_bl_procs.sql and
-- 67_admin_detail_procs.sql.
DELIMITER $$

-- The active employee whose login name (Windows user, tgnummer) is given (clsMyMitarbeiter.Get_Mitarbeiter).
CREATE PROCEDURE sp_mitarbeiter_SelectWithTGNummer(IN stgnummer VARCHAR(255), INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT m.* FROM mitarbeiter m WHERE m.tgnummer = stgnummer AND IFNULL(m.aktiv, 1) = 1 ORDER BY m.mitarbeiternr;
END$$

-- The application data rows of application number approwid, one per tenant. The version is returned, not
-- filtered: check_version compares row 0 with the running version.
CREATE PROCEDURE sp_get_applikationsdaten(IN approwid INT, IN version VARCHAR(4))
BEGIN
  SELECT a.* FROM applikationsdaten a WHERE a.applikationsnr = approwid AND IFNULL(a.aktiv, 1) = 1 ORDER BY a.mandantnr;
END$$

-- 1 when today is the birthday of the employee's partner (etparn.DMGEB00), else 0.
CREATE PROCEDURE sp_check_geburtstag(IN iMANR INT, INOUT iReturn INT)
BEGIN
  SET iReturn = IF(EXISTS(SELECT 1 FROM mitarbeiter m JOIN etparn p ON p.NRPAR00 = m.partnernr
    WHERE m.mitarbeiternr = iMANR AND MONTH(p.DMGEB00) = MONTH(NOW()) AND DAYOFMONTH(p.DMGEB00) = DAYOFMONTH(NOW())), 1, 0);
END$$

-- 1 when the employee may log in as another employee (active row in mitarbeiterlogin), else 0.
CREATE PROCEDURE sp_mitarbeiter_Get_Login(IN imitarbeiternr INT, INOUT iallowed INT)
BEGIN
  SET iallowed = IF(EXISTS(SELECT 1 FROM mitarbeiterlogin l
    WHERE l.mitarbeiternr = imitarbeiternr AND IFNULL(l.aktiv, 1) = 1), 1, 0);
END$$

-- The employee's documents still registered as open for editing (problem documents, DocMgmt.check_doc), with the
-- columns frmDefekteDokumente also fills for a recovery file: the partner and its short name, the document's creation
-- date and type, and the document's name (its file in the temporary folder; most callers register no name).
CREATE PROCEDURE sp_check_dok(IN mitarbeiternr INT, IN fnkt INT)
BEGIN
  SELECT b.dokumentid AS Dokumentid, d.nrpar00 AS PartnerNr, p.BKPAR00 AS Kurzbezeichnung, d.erstelltam AS "Erstellt am",
         t.bezeichnung AS Dokument, d.dokumentname AS Dokumentname
  FROM dokument_in_bearbeitung b LEFT JOIN dokument d ON d.dokumentid = b.dokumentid
  LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  WHERE b.mitarbeiternr = mitarbeiternr ORDER BY b.erstellt_am;
END$$

-- One performance/journal line (clsPerformance).
CREATE PROCEDURE sp_performance(IN mitarbeiternr INT, IN meldung VARCHAR(1024), IN zeit DATETIME(3))
BEGIN
  INSERT INTO performance (mitarbeiternr, meldung, zeit, erstellt_am) VALUES (mitarbeiternr, meldung, zeit, NOW(3));
END$$

-- 1 when one of the employee's active function groups allows barcode labels, else 0.
CREATE PROCEDURE sp_berechtigung_labels(IN mitarbeiternr INT, INOUT berechtigt INT)
BEGIN
  SET berechtigt = IF(EXISTS(SELECT 1 FROM mitarbeiter_funktionsgruppe mf
    JOIN funktionsgruppe f ON f.funktionsgruppenr = mf.funktionsgruppenr AND IFNULL(f.aktiv, 1) = 1
    WHERE mf.mitarbeiternr = mitarbeiternr AND IFNULL(mf.aktiv, 1) = 1 AND f.barcodeetiketten = 1), 1, 0);
END$$

-- Releases the documents the employee left locked (DivFnkt.Gesperrte_Dokumente_Loeschen at the start).
CREATE PROCEDURE sp_delete_locked_Docs(IN mitarbeiternr INT)
BEGIN
  UPDATE dokument d SET d.gesperrt = 0, d.gesperrt_durch = NULL, d.gesperrtam = NULL
  WHERE d.gesperrt_durch = mitarbeiternr AND d.gesperrt = 1;
END$$

-- 1 when the employee may show documents himself (fnkt 1, DivFnkt.CheckSA) or use multiple printing
-- (fnkt 2, CheckMD), from mitarbeiter_doksa_dokmd, else 0.
CREATE PROCEDURE sp_check_doksa_dokmd(IN mitarbeiternr INT, IN fnkt INT, INOUT berechtigt INT)
BEGIN
  SET berechtigt = IF(EXISTS(SELECT 1 FROM mitarbeiter_doksa_dokmd x
    WHERE x.mitarbeiternr = mitarbeiternr AND IFNULL(x.aktiv, 1) = 1
      AND ((fnkt = 1 AND x.doksa = 1) OR (fnkt = 2 AND x.dokmd = 1))), 1, 0);
END$$

-- The system administration functions the employee's active roles allow, as a tree below iroot:
-- parents before children, siblings by Sort (clsMySysadminfunkion.SelectHierarchy/LoadTreeMenu).
CREATE PROCEDURE sp_get_sysadmin_tree(IN imitarbeiternr INT, IN iroot INT, IN isprache INT, IN imandant INT,
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  WITH RECURSIVE erlaubt AS (
    SELECT s.* FROM sysadminfunktion s
    WHERE IFNULL(s.aktiv, 1) = 1 AND IFNULL(s.mandantnr, imandant) = imandant AND IFNULL(s.sprache, isprache) = isprache
      AND EXISTS(SELECT 1 FROM rolle_sysadminfunktion rs
        JOIN mitarbeiterrolle mr ON mr.rollenr = rs.rollenr AND IFNULL(mr.aktiv, 1) = 1
        WHERE rs.sysadminfnktnr = s.sysadminfnktnr AND IFNULL(rs.aktiv, 1) = 1 AND mr.mitarbeiternr = imitarbeiternr)),
  baum AS (
    SELECT e.*, 1 AS tiefe FROM erlaubt e WHERE IFNULL(e.ParentID, 0) = IFNULL(iroot, 0)
    UNION ALL
    SELECT e.*, b.tiefe + 1 FROM erlaubt e JOIN baum b ON e.ParentID = b.sysadminfnktnr)
  SELECT * FROM baum ORDER BY tiefe, Sort, sysadminfnktnr;
END$$

DELIMITER ;
