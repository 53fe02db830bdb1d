-- The hit list (frmTrefferliste) and the forms it opens: a profile's partners and a partner's folders and documents
-- (sp_trefferliste_getdata_new), the details of a document, the context-menu rights, the search by document or
-- barcode number, the corrections, the partner search and details, the profiles. Parameters are named like the
-- client's SqlParameters without "@"; columns are always qualified, since a parameter hides a column of the same name.
-- Folders: the rows of dokumentart below a root (parentid 0); a document lies in the folder its type names in
-- dokumenttyp.dokumentart_kundendossier (else dokumentart_neuerstellung). Status names -2 (archiviert) and -3
-- (aufgehoben) mark a closed document.

-- The person (number 100000000 and above) a business partner belongs to; its partners hang below it in the hit list.
CREATE TABLE IF NOT EXISTS partnerperson (
  nrpar00 INT NOT NULL PRIMARY KEY,
  person_nrpar00 INT NOT NULL
);

DELIMITER //

-- doklist 1: the documents of partner doklistpartnernr in folder doklistdokumentartnr and its subfolders (0: all), or
-- of the business case fanummer3; the host documents of the partner (hostdokument, db/76_host.sql) when the folder is
-- the host folder of a host document type. Else, for a partner inrpar00 not entered: its folders (all with
-- vollstaendig 1, else those holding its documents; ParentID 2 hangs below the partner), its own folders
-- (dokumentartfolder, general ones and the profile owner's personal ones, below the folder they were made in) and the
-- node "HOST " (998) when the host holds documents of it; for the HOST node (doklistdokumentartnr 998) the roots
-- Gesamtstruktur and Host-Dokumente, then the host folders holding its host documents (ParentID 3 hangs below the
-- node). Else the partners, grouped by person: the partner entered (inrpar00) with the other partners of its person,
-- those found by searchstring ("VV:" a VV number, "PA:" a partner number, "VA:" a Valor, "IS:" an ISIN of their
-- host documents; a search that finds none gives the one row "Keine Daten vorhanden"), those of the business case,
-- or those with documents that match the profile, 50 persons a page from firstentry on (after it when pagedirection
-- 2 asks for the next page); pagedirection returns 1 when more persons follow. Without profil.inklalt only active
-- documents count; the profile's lists of responsible (vma), creating (ema) and changing (mma) employees, partners
-- (dpartner), document types (ddokart) and status names (ddokstatus) restrict the profile's list and its documents,
-- not a partner entered.
CREATE PROCEDURE sp_trefferliste_getdata_new(IN profilnr INT, IN inrpar00 INT, IN isprache INT, IN imandant INT, IN doklist INT,
    IN partnerlist INT, IN doklistdokumentartnr INT, IN doklistpartnernr INT, IN vollstaendig INT, IN partnereingegeben INT,
    INOUT iErrorCode INT, INOUT ihasmessage INT, IN firstentry INT, IN lastentry INT, INOUT pagedirection INT,
    IN searchstring VARCHAR(25), IN fanummer3 VARCHAR(128))
BEGIN
  DECLARE v_inklalt INT DEFAULT 0;
  DECLARE v_filter INT DEFAULT 0;
  DECLARE v_person INT;
  DECLARE v_letzte INT;
  DECLARE v_ma INT;
  DECLARE v_vma, v_ema, v_mma, v_dpartner, v_ddokart, v_ddokstatus VARCHAR(255) DEFAULT '';
  SET iErrorCode = 0;
  SET ihasmessage = 0;
  SET fanummer3 = COALESCE(fanummer3, '');
  SET searchstring = COALESCE(searchstring, '');
  SELECT COALESCE(p.inklalt, 0), REPLACE(COALESCE(p.vma, ''), ' ', ''), REPLACE(COALESCE(p.ema, ''), ' ', ''),
         REPLACE(COALESCE(p.mma, ''), ' ', ''), REPLACE(COALESCE(p.dpartner, ''), ' ', ''),
         REPLACE(COALESCE(p.ddokart, ''), ' ', ''), REPLACE(COALESCE(p.ddokstatus, ''), ' ', '')
    INTO v_inklalt, v_vma, v_ema, v_mma, v_dpartner, v_ddokart, v_ddokstatus
    FROM profil p WHERE p.profilnr = profilnr;
  IF partnereingegeben = 0 AND fanummer3 = '' AND searchstring = '' AND (doklist = 1 OR inrpar00 = 0) THEN
    SET v_filter = 1;
  END IF;

  DROP TEMPORARY TABLE IF EXISTS tl_dok;
  CREATE TEMPORARY TABLE tl_dok AS
  SELECT d.dokumentid, d.nrpar00, COALESCE(t.dokumentart_kundendossier, t.dokumentart_neuerstellung) AS dokumentartnr
  FROM dokument d
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  LEFT JOIN status s ON s.statusnr = d.statusnr
  WHERE (v_inklalt = 1 OR COALESCE(d.aktiv, 1) = 1)
    AND (fanummer3 = '' OR d.fanummer3 = fanummer3)
    AND (v_filter = 0 OR (
          (v_vma = '' OR FIND_IN_SET(d.verantwortlich, v_vma) > 0)
      AND (v_ema = '' OR FIND_IN_SET(d.ersteller, v_ema) > 0)
      AND (v_mma = '' OR FIND_IN_SET(d.mutierer, v_mma) > 0)
      AND (v_dpartner = '' OR FIND_IN_SET(d.nrpar00, v_dpartner) > 0)
      AND (v_ddokart = '' OR FIND_IN_SET(d.dokumenttypnr, v_ddokart) > 0)
      AND (v_ddokstatus = '' OR FIND_IN_SET(s.status_bezeichnungnr, v_ddokstatus) > 0)));

  IF doklist = 1 AND EXISTS (SELECT 1 FROM dokumenttyp t WHERE COALESCE(t.hostdokument, 0) = 1
                                                         AND t.dokumentart_host = doklistdokumentartnr) THEN
    SELECT h.dokumentid, t.bezeichnung AS dokumenttyp, h.valutadatum, h.partnernr_inhaber, h.partnername_inhaber,
           CONCAT(h.partnernr_inhaber, ' ', COALESCE(h.partnername_inhaber, '')) AS Inhaber, COALESCE(h.notiz, '') AS Notiz,
           h.valorennr, h.isinnr, h.dokumenttypnr
    FROM hostdokument h JOIN dokumenttyp t ON t.dokumenttypnr = h.dokumenttypnr
    WHERE CAST(h.partnernr_inhaber AS SIGNED) = doklistpartnernr AND t.dokumentart_host = doklistdokumentartnr
    ORDER BY h.valutadatum DESC, h.dokumentid;

  ELSEIF doklist = 1 THEN
    DROP TEMPORARY TABLE IF EXISTS tl_ordner;
    CREATE TEMPORARY TABLE tl_ordner AS
    WITH RECURSIVE o AS (
      SELECT doklistdokumentartnr AS nr
      UNION SELECT a.dokumentartnr FROM dokumentart a JOIN o ON a.parentid = o.nr)
    SELECT o.nr FROM o;
    SELECT CASE WHEN EXISTS (SELECT 1 FROM notizen n WHERE n.dokumentid = d.dokumentid AND COALESCE(n.aktiv, 1) = 1)
                THEN '1' ELSE '' END AS "  N",
           CASE WHEN EXISTS (SELECT 1 FROM dokumentfunktionsgruppe f WHERE f.dokumentid = d.dokumentid AND COALESCE(f.aktiv, 1) = 1)
                THEN '3' ELSE '' END AS "  B",
           CASE WHEN d.termin IS NULL OR YEAR(d.termin) = 1900 THEN '' WHEN d.termin <= NOW() THEN '3' ELSE '5' END AS "  T",
           CASE WHEN EXISTS (SELECT 1 FROM dokumentzuordnungen z WHERE z.dokumentid1 = d.dokumentid AND COALESCE(z.aktiv, 1) = 1)
                THEN '5' ELSE '' END AS "  Z",
           d.dokumentid, d.bezeichnung AS Bezeichnung, t.bezeichnung AS dokumenttyp, d.erstellungsdatum AS Erstellungsdatum,
           b.bezeichnung AS Status, CONCAT(v.name, ' ', v.vorname) AS Verantwortlicher, d.termin,
           COALESCE(d.fanummer3, '') AS Geschaeftsfall, d.nrpar00 AS partnernr, p.BKPAR00 AS Partner,
           CONCAT(d.nrpar00, ' ', COALESCE(p.BKPAR00, '')) AS Inhaber,
           d.dokumenttypnr, d.statusnr, s.status_bezeichnungnr, s.status_bezeichnungnr AS Statusbezeichnungnr,
           d.verantwortlich, d.vertraulich, d.aktiv AS aktivesdokument, COALESCE(d.anzeigestatus, 0) AS AnzeigeStatus,
           COALESCE((SELECT n.notiz FROM notizen n WHERE n.dokumentid = d.dokumentid AND COALESCE(n.aktiv, 1) = 1
                     ORDER BY n.erstellt_am DESC LIMIT 1), '') AS Notiz,
           COALESCE(d.bemerkung, '') AS bemerkung, COALESCE(d.dokumentname, '') AS dokumentname,
           CONCAT(ul.name, ' ', ul.vorname) AS dokunterschriftlinks, CONCAT(ur.name, ' ', ur.vorname) AS dokunterschriftrechts,
           CONCAT(z.name, ' ', z.vorname) AS dokzustaendig, d.mutiertam AS mutiert_am
    FROM tl_dok x
    JOIN dokument d ON d.dokumentid = x.dokumentid
    LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
    LEFT JOIN status s ON s.statusnr = d.statusnr
    LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
    LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
    LEFT JOIN mitarbeiter v ON v.mitarbeiternr = d.verantwortlich
    LEFT JOIN mitarbeiter ul ON ul.mitarbeiternr = d.unterschriftlinks
    LEFT JOIN mitarbeiter ur ON ur.mitarbeiternr = d.unterschriftrechts
    LEFT JOIN mitarbeiter z ON z.mitarbeiternr = d.zustaendiger
    WHERE (doklistpartnernr = 0 OR x.nrpar00 = doklistpartnernr)
      AND (doklistdokumentartnr = 0 OR x.dokumentartnr IN (SELECT tl_ordner.nr FROM tl_ordner))
    ORDER BY d.erstellungsdatum DESC, d.dokumentid;
    DROP TEMPORARY TABLE tl_ordner;

  ELSEIF inrpar00 <> 0 AND partnereingegeben = 0 AND doklistdokumentartnr = 998 THEN
    WITH RECURSIVE baum AS (
      SELECT a.dokumentartnr, a.parentid, a.bezeichnung, a.imageindex, a.imageindexopen, a.sort, 1 AS tiefe
      FROM dokumentart a WHERE a.parentid = 3 AND COALESCE(a.aktiv, 1) = 1
      UNION ALL
      SELECT a.dokumentartnr, a.parentid, a.bezeichnung, a.imageindex, a.imageindexopen, a.sort, b.tiefe + 1
      FROM dokumentart a JOIN baum b ON a.parentid = b.dokumentartnr
      WHERE COALESCE(a.aktiv, 1) = 1 AND b.tiefe < 20),
    belegt AS (
      SELECT t.dokumentart_host AS dokumentartnr FROM hostdokument h JOIN dokumenttyp t ON t.dokumenttypnr = h.dokumenttypnr
      WHERE CAST(h.partnernr_inhaber AS SIGNED) = inrpar00
      UNION SELECT a.parentid FROM dokumentart a JOIN belegt g ON a.dokumentartnr = g.dokumentartnr)
    SELECT k.ParentID, k.dokumentartnr, k.bezeichnung, k.ImageIndex, k.ImageIndexOpen FROM (
      SELECT COALESCE(r.parentid, 0) AS ParentID, r.dokumentartnr, r.bezeichnung, COALESCE(r.imageindex, 0) AS ImageIndex,
             COALESCE(r.imageindexopen, 0) AS ImageIndexOpen, 0 AS tiefe, r.dokumentartnr AS sort
      FROM dokumentart r WHERE r.dokumentartnr IN (1, 3)
      UNION ALL
      SELECT b.parentid, b.dokumentartnr, b.bezeichnung, COALESCE(b.imageindex, 0), COALESCE(b.imageindexopen, 0), b.tiefe, b.sort
      FROM baum b WHERE b.dokumentartnr IN (SELECT g.dokumentartnr FROM belegt g)) k
    ORDER BY k.tiefe, k.sort, k.bezeichnung;

  ELSEIF inrpar00 <> 0 AND partnereingegeben = 0 THEN
    SET v_ma = (SELECT p.mitarbeiternr FROM profil p WHERE p.profilnr = profilnr);
    WITH RECURSIVE baum AS (
      SELECT a.dokumentartnr, 2 AS parentid, a.bezeichnung, a.imageindex, a.imageindexopen, a.sort, 1 AS tiefe
      FROM dokumentart a JOIN dokumentart r ON r.dokumentartnr = a.parentid
      WHERE COALESCE(r.parentid, 0) = 0 AND COALESCE(a.aktiv, 1) = 1 AND COALESCE(r.aktiv, 1) = 1
      UNION ALL
      SELECT a.dokumentartnr, a.parentid, a.bezeichnung, a.imageindex, a.imageindexopen, a.sort, b.tiefe + 1
      FROM dokumentart a JOIN baum b ON a.parentid = b.dokumentartnr
      WHERE COALESCE(a.aktiv, 1) = 1 AND b.tiefe < 20),
    eigen AS (
      SELECT f.ordnernr, f.dokumentartnr, f.bezeichnung FROM dokumentartfolder f
      WHERE f.partnernr = inrpar00 AND f.aktiv = 1 AND (COALESCE(f.persoenlich, 0) = 0 OR f.ersteller = v_ma)),
    belegt AS (
      SELECT x.dokumentartnr FROM tl_dok x WHERE x.nrpar00 = inrpar00
      UNION SELECT e.dokumentartnr FROM eigen e
      UNION SELECT a.parentid FROM dokumentart a JOIN belegt g ON a.dokumentartnr = g.dokumentartnr),
    knoten AS (
      SELECT b.* FROM baum b WHERE vollstaendig = 1 OR b.dokumentartnr IN (SELECT g.dokumentartnr FROM belegt g))
    SELECT k.ParentID, k.dokumentartnr, k.bezeichnung, k.ImageIndex, k.ImageIndexOpen FROM (
      SELECT b.parentid AS ParentID, b.dokumentartnr, b.bezeichnung, COALESCE(b.imageindex, 0) AS ImageIndex,
             COALESCE(b.imageindexopen, 0) AS ImageIndexOpen, b.tiefe, b.sort
      FROM knoten b
      UNION ALL
      SELECT e.dokumentartnr, e.ordnernr, e.bezeichnung, 65, 65, 21, 0 FROM eigen e
      WHERE e.dokumentartnr = 2 OR e.dokumentartnr IN (SELECT b.dokumentartnr FROM knoten b)
      UNION ALL
      SELECT 2, 998, 'HOST ', 1, 2, 1, 999 FROM DUAL
      WHERE EXISTS (SELECT 1 FROM hostdokument h WHERE CAST(h.partnernr_inhaber AS SIGNED) = inrpar00)) k
    ORDER BY k.tiefe, k.sort, k.bezeichnung;

  ELSE
    DROP TEMPORARY TABLE IF EXISTS tl_partner;
    CREATE TEMPORARY TABLE tl_partner (nrpar00 INT PRIMARY KEY);
    IF partnereingegeben = 1 AND inrpar00 <> 0 THEN
      SET v_person = COALESCE((SELECT pp.person_nrpar00 FROM partnerperson pp WHERE pp.nrpar00 = inrpar00), inrpar00);
      INSERT IGNORE INTO tl_partner SELECT p.NRPAR00 FROM partner p
      WHERE p.NRPAR00 IN (inrpar00, v_person)
         OR p.NRPAR00 IN (SELECT pp.nrpar00 FROM partnerperson pp WHERE pp.person_nrpar00 = v_person);
    ELSEIF searchstring LIKE 'VV:%' THEN
      INSERT IGNORE INTO tl_partner SELECT e.NRPAR00 FROM edoka_etbez0 e
      WHERE CAST(e.NRVVG00 AS CHAR) = TRIM(SUBSTRING(searchstring, 4));
    ELSEIF searchstring LIKE 'PA:%' THEN
      INSERT IGNORE INTO tl_partner SELECT p.NRPAR00 FROM partner p WHERE CAST(p.NRPAR00 AS CHAR) = TRIM(SUBSTRING(searchstring, 4));
    ELSEIF searchstring LIKE 'VA:%' THEN
      INSERT IGNORE INTO tl_partner SELECT CAST(h.partnernr_inhaber AS SIGNED) FROM hostdokument h
      WHERE h.valorennr = TRIM(SUBSTRING(searchstring, 4));
    ELSEIF searchstring LIKE 'IS:%' THEN
      INSERT IGNORE INTO tl_partner SELECT CAST(h.partnernr_inhaber AS SIGNED) FROM hostdokument h
      WHERE h.isinnr = TRIM(SUBSTRING(searchstring, 4));
    ELSEIF searchstring = '' THEN
      INSERT IGNORE INTO tl_partner SELECT DISTINCT x.nrpar00 FROM tl_dok x WHERE x.nrpar00 IS NOT NULL;
    END IF;

    DROP TEMPORARY TABLE IF EXISTS tl_zeilen;
    CREATE TEMPORARY TABLE tl_zeilen AS
    SELECT COALESCE(pp.person_nrpar00, p.NRPAR00) AS Person_nrpar00,
           COALESCE(CONCAT(pe.NRPAR00, ' ', pe.BKPAR00), CONCAT(p.NRPAR00, ' ', p.BKPAR00)) AS Person,
           69 AS Person_imageindex, 69 AS Person_imageindexopen, COALESCE(pe.saldiert, p.saldiert, 0) AS Person_saldiert,
           p.NRPAR00 AS nrpar00, CONCAT(p.NRPAR00, ' ', COALESCE(p.BKPAR00, '')) AS Partner,
           70 AS imageindex, 70 AS imageindexopen, COALESCE(p.saldiert, 0) AS saldiert
    FROM tl_partner s
    JOIN partner p ON p.NRPAR00 = s.nrpar00
    LEFT JOIN partnerperson pp ON pp.nrpar00 = p.NRPAR00
    LEFT JOIN partner pe ON pe.NRPAR00 = pp.person_nrpar00;
    IF searchstring <> '' AND NOT EXISTS (SELECT 1 FROM tl_zeilen z) THEN
      INSERT INTO tl_zeilen (Person_nrpar00, Person, Person_imageindex, Person_imageindexopen, Person_saldiert, nrpar00, Partner,
                             imageindex, imageindexopen, saldiert)
      VALUES (-1, 'Keine Daten vorhanden', 69, 69, 0, -1, 'Keine Daten vorhanden', 70, 70, 0);
    END IF;

    DROP TEMPORARY TABLE IF EXISTS tl_seite;
    IF v_filter = 1 THEN
      CREATE TEMPORARY TABLE tl_seite AS
      SELECT DISTINCT z.Person_nrpar00 FROM tl_zeilen z
      WHERE (z.Person_nrpar00 > firstentry OR (z.Person_nrpar00 = firstentry AND NOT (pagedirection = 2 AND lastentry = 999999999)))
        AND z.Person_nrpar00 <= lastentry
      ORDER BY z.Person_nrpar00 LIMIT 50;
      SET v_letzte = (SELECT MAX(e.Person_nrpar00) FROM tl_seite e);
      SET pagedirection = IF(EXISTS (SELECT 1 FROM tl_zeilen z WHERE z.Person_nrpar00 > v_letzte), 1, 0);
    ELSE
      CREATE TEMPORARY TABLE tl_seite AS SELECT DISTINCT z.Person_nrpar00 FROM tl_zeilen z;
      SET pagedirection = 0;
    END IF;

    SELECT z.* FROM tl_zeilen z JOIN tl_seite e ON e.Person_nrpar00 = z.Person_nrpar00
    ORDER BY z.Person_nrpar00, CASE WHEN z.nrpar00 = z.Person_nrpar00 THEN 1 ELSE 0 END,
             CASE WHEN z.nrpar00 = inrpar00 THEN 0 ELSE 1 END, z.nrpar00;
    DROP TEMPORARY TABLE tl_seite;
    DROP TEMPORARY TABLE tl_zeilen;
    DROP TEMPORARY TABLE tl_partner;
  END IF;
  DROP TEMPORARY TABLE tl_dok;
END//

-- The general data of a document (the hit list's "Allgemein" tab).
CREATE PROCEDURE sp_trefferliste_dokumentinfo(IN dokumentid VARCHAR(22))
BEGIN
  SELECT d.dokumentid, CONCAT(d.nrpar00, ' ', COALESCE(p.BKPAR00, '')) AS partner, t.bezeichnung AS dokumenttyp, d.bezeichnung,
         DATE_FORMAT(COALESCE(d.erstellungsdatum, d.erstelltam), '%d.%m.%Y %H:%i') AS erstellt_am,
         CONCAT(e.name, ' ', e.vorname) AS ersteller,
         CASE WHEN COALESCE(d.gesperrt, 0) = 1 THEN DATE_FORMAT(d.gesperrtam, '%d.%m.%Y %H:%i') END AS gesperrt_am,
         CASE WHEN COALESCE(d.gesperrt, 0) = 1 THEN CONCAT(g.name, ' ', g.vorname) END AS gesperrt_durch,
         DATE_FORMAT(d.mutiertam, '%d.%m.%Y %H:%i') AS mutiert_am, CONCAT(m.name, ' ', m.vorname) AS mutierer,
         b.bezeichnung AS status, d.bemerkung, CONCAT(v.name, ' ', v.vorname) AS verantwortlich,
         CASE WHEN YEAR(d.termin) <> 1900 THEN DATE_FORMAT(d.termin, '%d.%m.%Y') END AS termin,
         COALESCE((SELECT MAX(e.barcodenr) FROM barcodeetikette e WHERE e.dokumentid = d.dokumentid), NULLIF(d.barcodenr, 0)) AS barcode
  FROM dokument d
  LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  LEFT JOIN status s ON s.statusnr = d.statusnr
  LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  LEFT JOIN mitarbeiter e ON e.mitarbeiternr = d.ersteller
  LEFT JOIN mitarbeiter g ON g.mitarbeiternr = d.gesperrt_durch
  LEFT JOIN mitarbeiter m ON m.mitarbeiternr = d.mutierer
  LEFT JOIN mitarbeiter v ON v.mitarbeiternr = d.verantwortlich
  WHERE d.dokumentid = dokumentid;
END//

-- The document's current status (history 0) or all its statuses, the latest first (history 1); aktuell marks the current.
CREATE PROCEDURE sp_trefferliste_status(IN dokumentid VARCHAR(22), IN history INT)
BEGIN
  DECLARE v_letzte INT;
  SET v_letzte = (SELECT MAX(h.statushistorynr) FROM statushistory h WHERE h.dokumentid = dokumentid);
  SELECT b.bezeichnung AS Status, CONCAT(v.name, ' ', v.vorname) AS Verantwortlich, h.erstellt_am AS Datum,
         CONCAT(m.name, ' ', m.vorname) AS Mutierer, CASE WHEN h.statushistorynr = v_letzte THEN 1 ELSE 0 END AS aktuell
  FROM statushistory h
  LEFT JOIN status s ON s.statusnr = h.status
  LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  LEFT JOIN mitarbeiter v ON v.mitarbeiternr = h.mitarbeiternr
  LEFT JOIN mitarbeiter m ON m.mitarbeiternr = h.mutierer
  WHERE h.dokumentid = dokumentid AND (history = 1 OR h.statushistorynr = v_letzte)
  ORDER BY h.statushistorynr DESC;
END//

-- The archived versions of a document: one per COLD index type, with the status and date of the version before.
CREATE PROCEDURE sp_trefferliste_coldindex(IN dokumentid VARCHAR(22))
BEGIN
  SELECT c.indextyp AS indextypnr, COALESCE(c.BEBEZ00, d.bezeichnung) AS dokumentbezeichnung, c.BESTA00 AS status,
         c.BEDAT00 AS archivdatum, LAG(c.BESTA00) OVER (ORDER BY c.indextyp) AS statusalt,
         LAG(c.BEDAT00) OVER (ORDER BY c.indextyp) AS archivdatumalt, d.colddokumentid, d.colddokumentid AS ColdDokID,
         c.NRDOC00 AS stapelnr
  FROM dokumentcoldindexwert c JOIN dokument d ON d.dokumentid = c.dokumentid
  WHERE c.dokumentid = dokumentid
  ORDER BY c.indextyp;
END//

-- The COLD index fields of one archived version with their values (cold_indexfeld.bezeichnung names the column).
CREATE PROCEDURE sp_trefferliste_coldindexwerte(IN dokumentid VARCHAR(22), IN indextyp INT)
BEGIN
  SELECT f.indexfeldnr AS indexfeld_nr, COALESCE(f.beschreibung, f.bezeichnung) AS Indexfeld,
         CASE UPPER(f.bezeichnung)
           WHEN 'NRPAR00' THEN c.NRPAR00 WHEN 'BKPAR00' THEN c.BKPAR00 WHEN 'NAVVG00' THEN c.NAVVG00
           WHEN 'BEBEZ00' THEN c.BEBEZ00 WHEN 'DMSTA01' THEN c.DMSTA01 WHEN 'BEDAT00' THEN c.BEDAT00
           WHEN 'BESTA00' THEN c.BESTA00 WHEN 'BEORT00' THEN c.BEORT00 WHEN 'NRDOC00' THEN c.NRDOC00
           WHEN 'NRSTA00' THEN c.NRSTA00 WHEN 'BEGSF00' THEN c.BEGSF00 WHEN 'BEUSR00' THEN c.BEUSR00
           WHEN 'BERES03' THEN c.BERES03 END AS IndexWert
  FROM dokumentcoldindexwert c JOIN cold_indexfeld f ON COALESCE(f.aktiv, 1) = 1
  WHERE c.dokumentid = dokumentid AND c.indextyp = indextyp
  ORDER BY f.indexfeldnr;
END//

-- What the document's context menu may offer the employee: closed (abschlussstatus), editing after closing,
-- conditional return, banklagernd receipt, Office file, sysadmin, index mutation, cancelling and deleting (by the
-- employee's function for the document type).
CREATE PROCEDURE sp_contextmenu(IN mitarbeiternr INT, IN dokumentid VARCHAR(22), IN fanummer3 VARCHAR(255))
BEGIN
  SELECT CASE WHEN b.status_bezeichnungnr IN (-2, -3) OR COALESCE(s.dokument_bearbeitung_abgeschlossen, 0) = 1 THEN 1 ELSE 0 END AS abschlussstatus,
         COALESCE(d.bearbeitung_nach_abschluss, 0) AS bearbeitung,
         CASE WHEN COALESCE(d.bedrdokumentid, '') <> '' THEN 1 ELSE 0 END AS bedingtretournierbar,
         CASE WHEN EXISTS (SELECT 1 FROM edex_bl_parameter bl WHERE bl.blvdokumenttypnr = d.dokumenttypnr) THEN 1 ELSE 0 END AS blquittung,
         0 AS dlldokument,
         CASE WHEN EXISTS (SELECT 1 FROM mitarbeiterrolle mr JOIN rolle r ON r.rollenr = mr.rollenr
                           WHERE mr.mitarbeiternr = mitarbeiternr AND COALESCE(mr.aktiv, 1) = 1 AND COALESCE(r.sysadminrolle, 0) = 1)
              THEN 1 ELSE 0 END AS issysadmin,
         CASE WHEN EXISTS (SELECT 1 FROM doks k WHERE k.DokumentID = d.dokumentid) OR COALESCE(t.office_vorlagenr, 0) <> 0
              THEN 1 ELSE 0 END AS officedokument,
         CASE WHEN EXISTS (SELECT 1 FROM dokumentindexmutation i WHERE i.dokumenttypnr = d.dokumenttypnr
                           AND i.funktionnr = m.funktionnr AND COALESCE(i.aktiv, 1) = 1) THEN 1 ELSE 0 END AS indexmutation,
         CASE WHEN EXISTS (SELECT 1 FROM dokumentaufhebung a WHERE a.dokumenttypnr = d.dokumenttypnr
                           AND a.funktionnr = m.funktionnr AND COALESCE(a.aktiv, 1) = 1) THEN 1 ELSE 0 END AS aufhebung,
         CASE WHEN COALESCE(t.wird_nicht_geloescht, 0) = 0 AND EXISTS (SELECT 1 FROM dokumentaufhebung a
                           WHERE a.dokumenttypnr = d.dokumenttypnr AND a.funktionnr = m.funktionnr AND COALESCE(a.aktiv, 1) = 1)
              THEN 1 ELSE 0 END AS loeschung
  FROM dokument d
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  LEFT JOIN status s ON s.statusnr = d.statusnr
  LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  LEFT JOIN mitarbeiter m ON m.mitarbeiternr = mitarbeiternr
  WHERE d.dokumentid = dokumentid;
END//

-- 1 when a function group of the employee may reactivate documents.
CREATE PROCEDURE sp_check_dokumentreaktivierung(IN mitarbeiternr INT, INOUT dokumentreaktivierung INT)
BEGIN
  SET dokumentreaktivierung = IF(EXISTS (SELECT 1 FROM mitarbeiter_funktionsgruppe mf
      JOIN funktionsgruppe f ON f.funktionsgruppenr = mf.funktionsgruppenr
      WHERE mf.mitarbeiternr = mitarbeiternr AND COALESCE(mf.aktiv, 1) = 1 AND COALESCE(f.aktiv, 1) = 1
        AND COALESCE(f.Dokumentreaktivierung, 0) = 1), 1, 0);
END//

-- 1 when the document is closed (its status archived or cancelled, or a status that ends the editing).
CREATE PROCEDURE sp_dokument_abgeschlossen(IN dokumentid VARCHAR(22), INOUT abschlussstatus INT)
BEGIN
  SET abschlussstatus = IF(EXISTS (SELECT 1 FROM dokument d JOIN status s ON s.statusnr = d.statusnr
      WHERE d.dokumentid = dokumentid
        AND (s.status_bezeichnungnr IN (-2, -3) OR COALESCE(s.dokument_bearbeitung_abgeschlossen, 0) = 1)), 1, 0);
END//

-- Resets a profile's column layout: type 1 the normal list, 2 HOST, 3 UVM, 4 ZV.
CREATE PROCEDURE sp_delete_profillayout(IN profilnr INT, IN type INT)
BEGIN
  UPDATE profillayout l SET
    l.layout = CASE WHEN type = 1 THEN NULL ELSE l.layout END,
    l.layout_t = CASE WHEN type = 2 THEN NULL ELSE l.layout_t END,
    l.layout_m = CASE WHEN type = 3 THEN NULL ELSE l.layout_m END,
    l.layout_v = CASE WHEN type = 4 THEN NULL ELSE l.layout_v END
  WHERE l.profilnr = profilnr;
END//

-- The partner of the document with this id or barcode-label number: rc 0 found (1 not); OldDokumentFound 1 when
-- it is no longer active.
CREATE PROCEDURE sp_search_bck(IN bcknr VARCHAR(255), INOUT rc INT, INOUT nrpar00 INT, INOUT OldDokumentFound INT)
BEGIN
  DECLARE v_partner INT;
  DECLARE v_aktiv INT;
  SELECT d.nrpar00, COALESCE(d.aktiv, 1) INTO v_partner, v_aktiv FROM dokument d
  WHERE d.dokumentid = TRIM(bcknr) OR EXISTS (SELECT 1 FROM barcodeetikette e WHERE e.dokumentid = d.dokumentid AND CAST(e.barcodenr AS CHAR) = TRIM(bcknr)) OR CAST(d.barcodenr AS CHAR) = TRIM(bcknr)
  ORDER BY d.dokumentid = TRIM(bcknr) DESC LIMIT 1;
  SET rc = IF(v_partner IS NULL, 1, 0);
  SET nrpar00 = COALESCE(v_partner, 0);
  SET OldDokumentFound = IF(v_aktiv = 0, 1, 0);
END//

-- The document id of a barcode-label number (typ 1), or the number itself when it is a document id.
CREATE PROCEDURE sp_search_bck_DokID(IN bcknr VARCHAR(255), IN typ INT, INOUT DokumentID VARCHAR(255))
BEGIN
  SET DokumentID = COALESCE((SELECT d.dokumentid FROM dokument d
                             WHERE EXISTS (SELECT 1 FROM barcodeetikette e WHERE e.dokumentid = d.dokumentid AND CAST(e.barcodenr AS CHAR) = TRIM(bcknr)) OR CAST(d.barcodenr AS CHAR) = TRIM(bcknr)
                             ORDER BY d.erstellungsdatum DESC LIMIT 1), TRIM(bcknr));
END//

-- Reactivates a closed document: active again, in the first status of its status type, with the reason as a note.
CREATE PROCEDURE SP_Korrektur_Dokument_Reaktivieren(IN dokumentid VARCHAR(22), IN Grund VARCHAR(1024), IN mitarbeiternr INT)
BEGIN
  UPDATE dokument d SET d.aktiv = 1, d.mutierer = mitarbeiternr, d.mutiertam = NOW(3) WHERE d.dokumentid = dokumentid;
  CALL sp_status_erstellen(dokumentid, 0, mitarbeiternr);
  INSERT INTO notizen (notiznr, dokumentid, betreff, notiz, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
  SELECT COALESCE(MAX(n.notiznr), 0) + 1, dokumentid, 'Reaktivierung', Grund,
         (SELECT m.mandantnr FROM mitarbeiter m WHERE m.mitarbeiternr = mitarbeiternr), 1, NOW(3), NOW(3), mitarbeiternr
  FROM notizen n;
END//

-- Corrects a document's COLD index: fnkt 0 deletes version indextyp, fnkt 1 makes it the current one (type 1) unless
-- a version of type 1 or 2 exists (rc 1).
CREATE PROCEDURE SP_Korrektur_delete_dokumentcoldindexwert(IN dokumentid VARCHAR(22), IN indextyp INT, IN fnkt INT, INOUT rc INT)
BEGIN
  SET rc = 0;
  IF fnkt = 0 THEN
    DELETE FROM dokumentcoldindexwert WHERE dokumentcoldindexwert.dokumentid = dokumentid AND dokumentcoldindexwert.indextyp = indextyp;
  ELSEIF EXISTS (SELECT 1 FROM dokumentcoldindexwert c WHERE c.dokumentid = dokumentid AND c.indextyp IN (1, 2)) THEN
    SET rc = 1;
  ELSE
    UPDATE dokumentcoldindexwert c SET c.indextyp = 1, c.aktiv = 1, c.mutiert_am = NOW(3)
    WHERE c.dokumentid = dokumentid AND c.indextyp = indextyp;
  END IF;
END//

-- 1 when the document cannot be edited: it has no stored file.
CREATE PROCEDURE sp_Dokument_CheckNoEdit(IN dokumentid VARCHAR(22), INOUT `return` INT)
BEGIN
  SET `return` = IF(EXISTS (SELECT 1 FROM doks k WHERE k.DokumentID = dokumentid), 0, 1);
END//

-- Own document folders (FrmDokartFolder) are kept by system administrators.
CREATE PROCEDURE sp_dokart_folder_berechtigt(IN mitarbeiternr INT, IN foldernr INT, INOUT berechtigt INT)
BEGIN
  SET berechtigt = IF(EXISTS (SELECT 1 FROM mitarbeiterrolle mr JOIN rolle r ON r.rollenr = mr.rollenr
      WHERE mr.mitarbeiternr = mitarbeiternr AND COALESCE(mr.aktiv, 1) = 1 AND COALESCE(r.sysadminrolle, 0) = 1), 1, 0);
END//

-- The electronic customer dossier of a partner is open to its customer advisers and to system administrators; without
-- a partner (0: the hit list checks it in its Load, before a partner is set) to every customer adviser.
CREATE PROCEDURE sp_elektr_dossier_berechtigt(IN mitarbeiternr INT, IN partnernr INT, INOUT berechtigt INT)
BEGIN
  SET berechtigt = IF((COALESCE(partnernr, 0) = 0 OR EXISTS (SELECT 1 FROM partner p WHERE p.NRPAR00 = partnernr))
    AND (EXISTS (SELECT 1 FROM edoka_etpar0 e WHERE (COALESCE(partnernr, 0) = 0 OR e.NRPAR00 = partnernr)
                 AND mitarbeiternr IN (e.NRBEU01, e.NRBEU02))
         OR EXISTS (SELECT 1 FROM mitarbeiterrolle mr JOIN rolle r ON r.rollenr = mr.rollenr
                    WHERE mr.mitarbeiternr = mitarbeiternr AND COALESCE(mr.aktiv, 1) = 1 AND COALESCE(r.sysadminrolle, 0) = 1)), 1, 0);
END//

-- The rights of employees on a document (dokumentid) or document type (dokumenttyp): anzeigen, erstellen, bearbeiten,
-- loeschen. A system administrator has them all; else the employee's active roles give them for the document type
-- (rolle_dokumenttyp, not excluded; a confidential document (vertraulichdok or the document's flag) only through a
-- role that allows confidential ones, or to its creator and the employee responsible). A document with permission
-- restrictions gives its rights through the employee's function groups only. mitarbeiternr 0 lists the employees
-- (restricted to the function groups in funktionsliste when given) that have the right asked by berechtigung
-- (0/1 anzeigen, 2 erstellen, 3 bearbeiten); otherwise the row of that employee, none when lacking it. stv: 0.
CREATE PROCEDURE SP_Dokumentberechtigung(IN dokumenttyp INT, IN mitarbeiternr INT, IN partnernr INT, IN dokumentid VARCHAR(22),
    IN berechtigung INT, IN mitarbeiterdok INT, IN vipdok INT, IN vertraulichdok INT, IN currentmitarbeiter INT, IN funktionen INT,
    IN funktionsliste VARCHAR(255), INOUT stv INT)
BEGIN
  DECLARE v_typ INT;
  DECLARE v_vertraulich INT DEFAULT 0;
  DECLARE v_ersteller, v_verantwortlich INT;
  DECLARE v_einschraenkung INT DEFAULT 0;
  SET stv = 0;
  SET funktionsliste = REPLACE(COALESCE(funktionsliste, ''), ' ', '');
  SET v_typ = dokumenttyp;
  IF COALESCE(dokumentid, '') <> '' THEN
    SELECT d.dokumenttypnr, COALESCE(d.vertraulich, 0), d.ersteller, d.verantwortlich
      INTO v_typ, v_vertraulich, v_ersteller, v_verantwortlich FROM dokument d WHERE d.dokumentid = dokumentid;
    SET v_einschraenkung = IF(EXISTS (SELECT 1 FROM dokumentfunktionsgruppe f WHERE f.dokumentid = dokumentid AND COALESCE(f.aktiv, 1) = 1), 1, 0);
  END IF;
  IF COALESCE(vertraulichdok, 0) = 1 THEN SET v_vertraulich = 1; END IF;

  DROP TEMPORARY TABLE IF EXISTS tl_recht;
  CREATE TEMPORARY TABLE tl_recht AS
  SELECT m.mitarbeiternr, CONCAT(m.name, ' ', m.vorname) AS mitarbeiter,
         CASE WHEN EXISTS (SELECT 1 FROM mitarbeiterrolle mr JOIN rolle r ON r.rollenr = mr.rollenr
                           WHERE mr.mitarbeiternr = m.mitarbeiternr AND COALESCE(mr.aktiv, 1) = 1 AND COALESCE(r.aktiv, 1) = 1
                             AND COALESCE(r.sysadminrolle, 0) = 1) THEN 1 ELSE 0 END AS sysadmin,
         CASE WHEN m.mitarbeiternr IN (v_ersteller, v_verantwortlich) THEN 1 ELSE 0 END AS eigen
  FROM mitarbeiter m
  WHERE COALESCE(m.aktiv, 1) = 1
    AND (COALESCE(mitarbeiternr, 0) = 0 OR m.mitarbeiternr = mitarbeiternr)
    AND (funktionsliste = '' OR EXISTS (SELECT 1 FROM mitarbeiter_funktionsgruppe mf WHERE mf.mitarbeiternr = m.mitarbeiternr
                                         AND COALESCE(mf.aktiv, 1) = 1 AND FIND_IN_SET(mf.funktionsgruppenr, funktionsliste) > 0));

  DROP TEMPORARY TABLE IF EXISTS tl_rechte;
  CREATE TEMPORARY TABLE tl_rechte AS
  SELECT x.mitarbeiter, x.mitarbeiternr,
         CASE WHEN x.sysadmin = 1 THEN 1 WHEN v_einschraenkung = 1 THEN COALESCE(f.anzeigen, 0) ELSE COALESCE(t.anzeigen, 0) END AS anzeigen,
         CASE WHEN x.sysadmin = 1 THEN 1 ELSE COALESCE(t.erstellen, 0) END AS erstellen,
         CASE WHEN x.sysadmin = 1 THEN 1 WHEN v_einschraenkung = 1 THEN COALESCE(f.bearbeiten, 0) ELSE COALESCE(t.bearbeiten, 0) END AS bearbeiten,
         CASE WHEN x.sysadmin = 1 THEN 1 WHEN v_einschraenkung = 1 THEN COALESCE(f.loeschen, 0) ELSE COALESCE(t.loeschen, 0) END AS loeschen
  FROM tl_recht x
  LEFT JOIN (SELECT mr.mitarbeiternr, MAX(COALESCE(rd.anzeigen, 0)) AS anzeigen, MAX(COALESCE(rd.erstellen, 0)) AS erstellen,
                    MAX(COALESCE(rd.bearbeiten, 0)) AS bearbeiten, MAX(COALESCE(rd.loeschen, 0)) AS loeschen,
                    MAX(COALESCE(rd.vertraulich_gestattet, 0)) AS vertraulich
             FROM mitarbeiterrolle mr JOIN rolle_dokumenttyp rd ON rd.rollenr = mr.rollenr
             WHERE rd.dokumenttypnr = v_typ AND COALESCE(mr.aktiv, 1) = 1 AND COALESCE(rd.aktiv, 1) = 1
               AND COALESCE(rd.ausschluss, 0) = 0
             GROUP BY mr.mitarbeiternr) t ON t.mitarbeiternr = x.mitarbeiternr AND (v_vertraulich = 0 OR t.vertraulich = 1 OR x.eigen = 1)
  LEFT JOIN (SELECT mf.mitarbeiternr, MAX(COALESCE(g.anzeigen, 0)) AS anzeigen, MAX(COALESCE(g.bearbeiten, 0)) AS bearbeiten,
                    MAX(COALESCE(g.loeschen, 0)) AS loeschen
             FROM mitarbeiter_funktionsgruppe mf JOIN dokumentfunktionsgruppe g ON g.funktionsgruppenr = mf.funktionsgruppenr
             WHERE g.dokumentid = dokumentid AND COALESCE(g.aktiv, 1) = 1 AND COALESCE(mf.aktiv, 1) = 1
             GROUP BY mf.mitarbeiternr) f ON f.mitarbeiternr = x.mitarbeiternr;
  DROP TEMPORARY TABLE tl_recht;

  SELECT r.mitarbeiter, r.mitarbeiternr, r.anzeigen, r.erstellen, r.bearbeiten, r.loeschen FROM tl_rechte r
  WHERE CASE WHEN berechtigung = 2 THEN r.erstellen WHEN berechtigung = 3 THEN r.bearbeiten ELSE r.anzeigen END = 1
  ORDER BY r.mitarbeiter;
  DROP TEMPORARY TABLE tl_rechte;
END//

-- Deletes a document: no longer active, with the reason and who deleted it.
CREATE PROCEDURE SP_Dokument_delete(IN dokumentid VARCHAR(22), IN mitarbeiter INT, IN loeschgrund VARCHAR(255))
BEGIN
  UPDATE dokument d SET d.aktiv = 0, d.loeschgrund = loeschgrund, d.mutierer = mitarbeiter, d.mutiertam = NOW(3)
  WHERE d.dokumentid = dokumentid;
END//

-- fnkt 1: result 1, a reason is asked for cancelling and kept as a note; fnkt 0: stores the note of the document.
CREATE PROCEDURE sp_insert_notiz(IN fnkt INT, IN dokumentid VARCHAR(255), IN notiz VARCHAR(1024), IN mitarbeiternr INT, INOUT result INT)
BEGIN
  SET result = 1;
  IF fnkt = 0 THEN
    INSERT INTO notizen (notiznr, dokumentid, betreff, notiz, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
    SELECT COALESCE(MAX(n.notiznr), 0) + 1, dokumentid, 'Aufhebung', notiz,
           (SELECT m.mandantnr FROM mitarbeiter m WHERE m.mitarbeiternr = mitarbeiternr), 1, NOW(3), NOW(3), mitarbeiternr
    FROM notizen n;
  END IF;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- The forms the hit list opens
-- ---------------------------------------------------------------------------------------------------------------

-- Partners by number (nrpar00 > 0) or by a number's beginning or a part of the name (FrmPartnersuche); with the
-- delivery-address partner, the salutation and whether shipping instructions apply (vibeachten).
CREATE PROCEDURE sp_partnersuche(IN nrpar00 INT, IN suchbegriff VARCHAR(255))
BEGIN
  SELECT p.NRPAR00 AS nrpar00, p.BKPAR00 AS bkpar00, a.BEORTPT AS ort, p.saldiert,
         CASE WHEN COALESCE(p.NRPARAD, '') NOT IN ('', CAST(p.NRPAR00 AS CHAR))
              THEN CONCAT(p.NRPARAD, ' ', COALESCE(z.BKPAR00, '')) ELSE '' END AS zustelladresse,
         COALESCE(r.caprs00, '') AS anrede,
         CASE WHEN COALESCE(p.CDVIG00, '') = 'Y' OR COALESCE(p.AZEPL00, 0) > 1 OR COALESCE(p.CDVSA00, 0) = 1 THEN 1 ELSE 0 END AS vibeachten
  FROM partner p
  LEFT JOIN partner z ON CAST(z.NRPAR00 AS CHAR) = p.NRPARAD
  LEFT JOIN partner_hauptadresse a ON a.NRPAR00 = p.NRPAR00
  LEFT JOIN anreden r ON r.nrard00 = a.NRARD00
  WHERE (COALESCE(nrpar00, 0) > 0 AND p.NRPAR00 = nrpar00)
     OR (COALESCE(nrpar00, 0) = 0 AND COALESCE(suchbegriff, '') <> ''
         AND (CAST(p.NRPAR00 AS CHAR) LIKE CONCAT(TRIM(suchbegriff), '%') OR p.BKPAR00 LIKE CONCAT('%', TRIM(suchbegriff), '%')))
  ORDER BY p.BKPAR00, p.NRPAR00
  LIMIT 500;
END//

-- A partner's master data as field/value lines (frmPartnerDetails, frmInteressent, frmPartnerHost).
CREATE PROCEDURE sp_partner_details(IN nrpar00 INT)
BEGIN
  SELECT v.Feld, v.Wert FROM (
    SELECT 1 AS nr, 'Partner-Nr.' AS Feld, CAST(p.NRPAR00 AS CHAR) AS Wert FROM partner p WHERE p.NRPAR00 = nrpar00
    UNION ALL SELECT 2, 'Kurzbezeichnung', p.BKPAR00 FROM partner p WHERE p.NRPAR00 = nrpar00
    UNION ALL SELECT 3, 'Person', CONCAT(pe.NRPAR00, ' ', COALESCE(pe.BKPAR00, '')) FROM partnerperson pp
              JOIN partner pe ON pe.NRPAR00 = pp.person_nrpar00 WHERE pp.nrpar00 = nrpar00
    UNION ALL SELECT 4, 'Saldiert', CASE WHEN COALESCE(p.saldiert, 0) = 1 THEN 'ja' ELSE 'nein' END FROM partner p WHERE p.NRPAR00 = nrpar00
    UNION ALL SELECT 5, 'Zustelladresse', CONCAT(z.NRPAR00, ' ', COALESCE(z.BKPAR00, '')) FROM partner p
              JOIN partner z ON CAST(z.NRPAR00 AS CHAR) = p.NRPARAD WHERE p.NRPAR00 = nrpar00 AND z.NRPAR00 <> p.NRPAR00
    UNION ALL SELECT 6, 'Anrede', r.caprs00 FROM partner_hauptadresse a JOIN anreden r ON r.nrard00 = a.NRARD00 WHERE a.NRPAR00 = nrpar00
    UNION ALL SELECT 7, 'Name', TRIM(CONCAT(COALESCE(a.BEVNM01, ''), ' ', COALESCE(a.BENNM01, ''))) FROM partner_hauptadresse a WHERE a.NRPAR00 = nrpar00
    UNION ALL SELECT 8, 'Strasse', TRIM(CONCAT(COALESCE(a.BESTR00, ''), ' ', COALESCE(a.NRHAU00, ''))) FROM partner_hauptadresse a WHERE a.NRPAR00 = nrpar00
    UNION ALL SELECT 9, 'Ort', TRIM(CONCAT(COALESCE(a.CDPLZ00, ''), ' ', COALESCE(a.BEORTPT, ''))) FROM partner_hauptadresse a WHERE a.NRPAR00 = nrpar00
    UNION ALL SELECT 10 + j.n, CONCAT('Adresszeile ', j.n),
              CASE j.n WHEN 1 THEN e.adresszeile1 WHEN 2 THEN e.adresszeile2 WHEN 3 THEN e.adresszeile3 WHEN 4 THEN e.adresszeile4
                       WHEN 5 THEN e.adresszeile5 WHEN 6 THEN e.adresszeile6 ELSE e.adresszeile7 END
              FROM edoka_adressen e JOIN (SELECT 1 AS n UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4 UNION ALL SELECT 5
                                          UNION ALL SELECT 6 UNION ALL SELECT 7) j
              WHERE e.nrpar00 = nrpar00
    UNION ALL SELECT 20 + j.n, CONCAT('Kundenberater ', j.n), CONCAT(m.name, ' ', m.vorname) FROM edoka_etpar0 e
              JOIN (SELECT 1 AS n UNION ALL SELECT 2) j
              JOIN mitarbeiter m ON m.mitarbeiternr = CASE j.n WHEN 1 THEN e.NRBEU01 ELSE e.NRBEU02 END
              WHERE e.NRPAR00 = nrpar00
    UNION ALL SELECT 30, 'Eröffnet am', DATE_FORMAT(e.DMPAREO, '%d.%m.%Y') FROM edoka_etpar0 e WHERE e.NRPAR00 = nrpar00
    UNION ALL SELECT 31, 'VV-Nr.', CAST(b.NRVVG00 AS CHAR) FROM edoka_etbez0 b WHERE b.NRPAR00 = nrpar00 AND b.NRVVG00 IS NOT NULL
  ) v WHERE COALESCE(v.Wert, '') <> ''
  ORDER BY v.nr;
END//

-- Stores a hit-list profile of the employee (profilnr 0: a new one, whose number profilnr returns); a standard profile
-- makes the employee's others non-standard. The profile class (clsProfil) reads every column without a NULL check, so
-- a new profile gets the list's neutral colours and '' or 0 in all columns not set.
CREATE PROCEDURE sp_trefferliste_profil_sichern(INOUT profilnr INT, IN mitarbeiternr INT, IN mandantnr INT,
    IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255), IN standard INT, IN vma VARCHAR(255), IN dpartner VARCHAR(255),
    IN ddokart VARCHAR(255), IN inklalt INT)
BEGIN
  IF COALESCE(profilnr, 0) = 0 THEN
    SET profilnr = (SELECT COALESCE(MAX(p.profilnr), 0) + 1 FROM profil p);
    INSERT INTO profil (profilnr, mitarbeiternr, mandantnr, aktiv, erstellt_am, color1, color2, color3, color4, color5, color6,
                        color7, color8, profiltyp)
    VALUES (profilnr, mitarbeiternr, mandantnr, 1, NOW(3), 'Control', 'Control', 'Control', 'Control', 'Control', 'Control',
            'Control', 'Control', 1);
    SET @tl_sql = (SELECT CONCAT('UPDATE profil SET ', GROUP_CONCAT(CONCAT('`', c.COLUMN_NAME, '` = COALESCE(`', c.COLUMN_NAME, '`, ',
                     CASE WHEN c.DATA_TYPE IN ('varchar', 'char', 'text') THEN QUOTE('') WHEN c.DATA_TYPE = 'datetime' THEN 'NOW(3)'
                          ELSE '0' END, ')')), ' WHERE profilnr = ?')
                   FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = 'profil');
    SET @tl_nr = profilnr;
    PREPARE tl_st FROM @tl_sql;
    EXECUTE tl_st USING @tl_nr;
    DEALLOCATE PREPARE tl_st;
  END IF;
  IF standard = 1 THEN
    UPDATE profil p SET p.standard = 0 WHERE p.mitarbeiternr = mitarbeiternr AND p.profilnr <> profilnr;
  END IF;
  UPDATE profil p SET p.bezeichnung = bezeichnung, p.beschreibung = beschreibung, p.standard = standard, p.vma = vma,
    p.dpartner = dpartner, p.ddokart = ddokart, p.inklalt = inklalt, p.mutiert_am = NOW(3), p.mutierer = mitarbeiternr
  WHERE p.profilnr = profilnr;
END//

-- Removes a profile from the employee's list (inactive).
CREATE PROCEDURE sp_trefferliste_profil_loeschen(IN profilnr INT, IN mitarbeiternr INT)
BEGIN
  UPDATE profil p SET p.aktiv = 0, p.standard = 0, p.mutiert_am = NOW(3), p.mutierer = mitarbeiternr WHERE p.profilnr = profilnr;
END//

-- The document with this id or barcode-label number: its partner and its folder (frmSearchDoc).
CREATE PROCEDURE sp_searchdoc(IN suchnr VARCHAR(255))
BEGIN
  SELECT d.dokumentid, d.nrpar00, COALESCE(t.dokumentart_kundendossier, t.dokumentart_neuerstellung, 0) AS dokumentart
  FROM dokument d LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  WHERE d.dokumentid = TRIM(suchnr) OR EXISTS (SELECT 1 FROM barcodeetikette e WHERE e.dokumentid = d.dokumentid AND CAST(e.barcodenr AS CHAR) = TRIM(suchnr)) OR CAST(d.barcodenr AS CHAR) = TRIM(suchnr)
  ORDER BY d.dokumentid = TRIM(suchnr) DESC
  LIMIT 1;
END//

-- The name of a saved document search (frmSearchDoc).
CREATE PROCEDURE sp_suchprofil_name(IN suchprofilnr INT)
BEGIN
  SELECT s.profilname FROM suchprofil s WHERE s.suchprofilnr = suchprofilnr;
END//

-- Copies a document to another partner under the new id neu (frmDokumentKopieren): the document with its file and
-- values, active, in the first status of its type, the employee responsible for it.
CREATE PROCEDURE sp_dokument_kopieren(IN dokumentid VARCHAR(22), IN neu VARCHAR(22), IN nrpar00 INT, IN bezeichnung VARCHAR(255),
    IN mitarbeiternr INT)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tl_kopie;
  CREATE TEMPORARY TABLE tl_kopie AS SELECT * FROM dokument d WHERE d.dokumentid = dokumentid;
  UPDATE tl_kopie SET dokumentid = neu, nrpar00 = nrpar00, bezeichnung = bezeichnung, ersteller = mitarbeiternr,
    mutierer = mitarbeiternr, verantwortlich = mitarbeiternr, erstelltam = NOW(3), mutiertam = NOW(3),
    erstellungsdatum = NOW(3), gesperrt = 0, aktiv = 1, colddokumentid = NULL, coldstatus = 0, statusnr = NULL;
  INSERT INTO dokument SELECT * FROM tl_kopie;
  DROP TEMPORARY TABLE tl_kopie;
  INSERT INTO doks (DokumentID, Dokument) SELECT neu, k.Dokument FROM doks k WHERE k.DokumentID = dokumentid;
  INSERT INTO dokumentinfo_wert (inhalt, aktiv, mandantnr, aktiv1, erstellt_am, mutiert_am, mutierer, dokumentinformationnr,
                                 dokumentid, vorlagenfeldnr)
  SELECT w.inhalt, w.aktiv, w.mandantnr, w.aktiv1, NOW(3), NOW(3), mitarbeiternr, w.dokumentinformationnr, neu, w.vorlagenfeldnr
  FROM dokumentinfo_wert w WHERE w.dokumentid = dokumentid;
  CALL sp_status_erstellen(neu, 0, mitarbeiternr);
END//

-- The index status mutation (FrmIndexMutation): the COLD index of the document (its archived version colddokumentid)
-- gets the status named status (Ungültig, Alt, Aktuell).
CREATE PROCEDURE sp_indexmutation_status(IN dokumentid VARCHAR(22), IN colddokumentid VARCHAR(255), IN status VARCHAR(50),
    IN mitarbeiternr INT)
BEGIN
  UPDATE dokumentcoldindexwert c JOIN dokument d ON d.dokumentid = c.dokumentid
  SET c.BESTA00 = status, c.mutiert_am = NOW(3), c.mutierer = mitarbeiternr
  WHERE c.dokumentid = dokumentid AND (COALESCE(colddokumentid, '') = '' OR COALESCE(d.colddokumentid, '') = colddokumentid);
END//

-- A document type as field/value lines (frmDokumenttypInfo).
CREATE PROCEDURE sp_dokumenttyp_info(IN dokumenttypnr INT)
BEGIN
  SELECT v.Feld, v.Wert FROM (
    SELECT 1 AS nr, 'Nr.' AS Feld, CAST(t.dokumenttypnr AS CHAR) AS Wert FROM dokumenttyp t WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 2, 'Bezeichnung', t.bezeichnung FROM dokumenttyp t WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 3, 'Beschreibung', t.beschreibung FROM dokumenttyp t WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 4, 'Ordner', a.bezeichnung FROM dokumenttyp t JOIN dokumentart a ON a.dokumentartnr = t.dokumentart_kundendossier
              WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 5, 'Vorlage', o.bezeichnung FROM dokumenttyp t JOIN office_vorlage o ON o.office_vorlagenr = t.office_vorlagenr
              WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 6, 'Statustyp', s.bezeichnung FROM dokumenttyp t JOIN statustyp s ON s.statustypnr = t.dokumentstatus
              WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 7, 'Zu retournieren', CASE WHEN COALESCE(t.zu_retournieren, 0) = 1 THEN 'ja' ELSE 'nein' END FROM dokumenttyp t
              WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 8, 'Vertraulich', CASE WHEN COALESCE(t.vertrauliches_dokument, 0) = 1 THEN 'ja' ELSE 'nein' END FROM dokumenttyp t
              WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 9, 'Aufbewahrung elektronisch (Jahre)', CAST(t.aufbewahrungsfrist_elektronisch AS CHAR) FROM dokumenttyp t
              WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 10, 'Aufbewahrung physisch (Jahre)', CAST(t.aufbewahrungsfrist_physisch AS CHAR) FROM dokumenttyp t
              WHERE t.dokumenttypnr = dokumenttypnr
    UNION ALL SELECT 11, 'Anzahl Dokumente', CAST(COUNT(*) AS CHAR) FROM dokument d WHERE d.dokumenttypnr = dokumenttypnr
  ) v WHERE COALESCE(v.Wert, '') <> ''
  ORDER BY v.nr;
END//

-- Registers a partner that the hit list does not know yet (frmDataReplikation): its number and short name.
CREATE PROCEDURE sp_partner_replizieren(IN nrpar00 INT, IN bkpar00 VARCHAR(255))
BEGIN
  INSERT INTO partner (NRPAR00, BKPAR00, NRPARAD, saldiert, CDVIG00, AZEPL00, CDVSA00)
  SELECT nrpar00, bkpar00, CAST(nrpar00 AS CHAR), 0, 'N', 0, 0 FROM DUAL
  WHERE NOT EXISTS (SELECT 1 FROM partner p WHERE p.NRPAR00 = nrpar00);
END//

-- The profile's partners (with documents that match it, or the partner entered) with their delivery address:
-- the recipients of a mass mail (frmMassenMail).
CREATE PROCEDURE sp_massenmail_empfaenger(IN profilnr INT, IN nrpar00 INT)
BEGIN
  DECLARE v_vma, v_dpartner, v_ddokart VARCHAR(255) DEFAULT '';
  SELECT REPLACE(COALESCE(p.vma, ''), ' ', ''), REPLACE(COALESCE(p.dpartner, ''), ' ', ''), REPLACE(COALESCE(p.ddokart, ''), ' ', '')
    INTO v_vma, v_dpartner, v_ddokart FROM profil p WHERE p.profilnr = profilnr;
  SELECT p.NRPAR00 AS nrpar00, p.BKPAR00 AS bkpar00,
         TRIM(CONCAT_WS(', ', e.adresszeile1, e.adresszeile2, e.adresszeile3, e.adresszeile4)) AS adresse
  FROM partner p LEFT JOIN edoka_adressen e ON e.nrpar00 = p.NRPAR00
  WHERE (COALESCE(nrpar00, 0) > 0 AND p.NRPAR00 = nrpar00)
     OR (COALESCE(nrpar00, 0) = 0 AND EXISTS (SELECT 1 FROM dokument d WHERE d.nrpar00 = p.NRPAR00 AND COALESCE(d.aktiv, 1) = 1
           AND (v_vma = '' OR FIND_IN_SET(d.verantwortlich, v_vma) > 0)
           AND (v_dpartner = '' OR FIND_IN_SET(d.nrpar00, v_dpartner) > 0)
           AND (v_ddokart = '' OR FIND_IN_SET(d.dokumenttypnr, v_ddokart) > 0)))
  ORDER BY p.NRPAR00;
END//

DELIMITER ;
