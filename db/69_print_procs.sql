-- Printing: the Avaloq spooler (frmAvaloqSpooler and the clsDivFnkt spooler helpers, frmDokumentListe), multiple
-- printing (frmMD, frmMehrfachdruck), Selbstanzeigen (frmSA) and the PDF print settings (clsPDFHandling).
-- Parameters are named like the client's SqlParameters without "@"; columns are always qualified. Procedures that other
-- forms call too are dropped first, so that this file's definition stands.

-- Avaloq references of documents created from an action file (avq_auth_extl_ref parameters).
CREATE TABLE IF NOT EXISTS avq_extl_ref (
  dokumentid VARCHAR(22) NOT NULL,
  avq_auth_extl_ref INT NOT NULL,
  mitarbeiternr INT NULL,
  erstellt_am DATETIME(3) NULL,
  PRIMARY KEY (dokumentid, avq_auth_extl_ref)
);

-- ZV receipts (payment traffic) by paginator number, as the host delivers them.
CREATE TABLE IF NOT EXISTS zv_dokument (
  paginatornr VARCHAR(255) NOT NULL PRIMARY KEY,
  nrdoc00 VARCHAR(255) NULL,
  nrpar00 INT NULL,
  nrauf00 VARCHAR(50) NULL,
  dmval00 VARCHAR(50) NULL,
  doktype VARCHAR(50) NULL
);

-- PDF print settings (sysadmin node 137, generic table editor): rows 1-9 as clsPDFHandling.Get_DB_params reads them.
CREATE TABLE IF NOT EXISTS pdfprint (
  eintragnr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
INSERT IGNORE INTO pdfprint (eintragnr, bezeichnung, beschreibung, aktiv) VALUES
  (1, 'Drucktyp Serienbrief (1 PDFPrintingNet, 2 Acrobat, 3 EDOKA)', '1', 1),
  (2, 'Drucktyp Banklagernd (1 PDFPrintingNet, 2 Acrobat, 3 EDOKA)', '1', 1),
  (3, 'Drucktyp Mehrfachdruck (1 PDFPrintingNet, 2 Acrobat, 3 EDOKA)', '1', 1),
  (4, 'Anzeige (1 Acrobat, 2 EDOKA)', '2', 1),
  (5, 'Simplex/Duplex', 'Simplex', 1),
  (6, 'Mit Acrobat drucken', 'False', 1),
  (7, 'Meldung vor dem Anzeigen', 'False', 1),
  (8, 'Meldungstext', 'Das Dokument wird zum Drucken angezeigt.', 1),
  (9, 'Skalierung (1 Zoom, 2 Seite, 3 Druckerränder)', '2', 1);

-- Multiple printing and Selbstanzeigen: documents per print package and seconds between packages (frmMD 31/32,
-- frmSA 33/34), and the date range frmSA proposes (35/36).
INSERT IGNORE INTO office_2010_params (nreintrag, param) VALUES
  (31, '50'), (32, '1'), (33, '50'), (34, '1'), (35, '2000-01-01'), (36, '2099-12-31');

DELIMITER //

-- Rows when the partner exists (clsDivFnkt.checkPartnerNr; otherwise the replication dialog opens).
DROP PROCEDURE IF EXISTS sp_checkPartnerNr//
CREATE PROCEDURE sp_checkPartnerNr(IN partnerNr INT)
BEGIN
  SELECT p.NRPAR00, p.BKPAR00 FROM partner p WHERE p.NRPAR00 = partnerNr;
END//

-- The document an Avaloq reference was given to (the newest one).
DROP PROCEDURE IF EXISTS sp_Get_DocID_From_Avq_auth_extl_ref//
CREATE PROCEDURE sp_Get_DocID_From_Avq_auth_extl_ref(IN avq_auth_extl_ref INT, INOUT dokumentid VARCHAR(22))
BEGIN
  SET dokumentid = (SELECT a.dokumentid FROM avq_extl_ref a JOIN dokument d ON d.dokumentid = a.dokumentid
                    WHERE a.avq_auth_extl_ref = avq_auth_extl_ref AND IFNULL(d.aktiv, 1) = 1
                    ORDER BY a.erstellt_am DESC LIMIT 1);
END//

-- fnkt 1: gives the document the Avaloq reference; otherwise the references of dokumentid pass to newdocid.
DROP PROCEDURE IF EXISTS sp_insert_update_avq_auth_extl_ref//
CREATE PROCEDURE sp_insert_update_avq_auth_extl_ref(IN dokumentid VARCHAR(22), IN avq_auto_extl_refr INT, IN fnkt INT,
  IN newdocid VARCHAR(22), IN manr INT)
BEGIN
  IF fnkt = 1 THEN
    INSERT IGNORE INTO avq_extl_ref (dokumentid, avq_auth_extl_ref, mitarbeiternr, erstellt_am)
    VALUES (dokumentid, avq_auto_extl_refr, manr, NOW(3));
  ELSE
    UPDATE avq_extl_ref a SET a.dokumentid = newdocid, a.mitarbeiternr = manr WHERE a.dokumentid = dokumentid;
  END IF;
END//

-- The EDOKA document of a UVM paginator number (its COLD document id or document number of its COLD index).
DROP PROCEDURE IF EXISTS sp_get_uvm_dokument_data//
CREATE PROCEDURE sp_get_uvm_dokument_data(IN paginatornr VARCHAR(255))
BEGIN
  SELECT d.dokumentid, d.dokumenttypnr, d.nrpar00 AS partnernr, IFNULL(d.vertraulich, 0) AS vertraulich
  FROM dokument d
  WHERE d.colddokumentid = paginatornr
     OR EXISTS (SELECT 1 FROM dokumentcoldindexwert c WHERE c.dokumentid = d.dokumentid AND c.NRDOC00 = paginatornr)
  ORDER BY d.erstelltam DESC LIMIT 1;
END//

-- The ZV receipt of a paginator number.
DROP PROCEDURE IF EXISTS sp_get_zv_dokument_data//
CREATE PROCEDURE sp_get_zv_dokument_data(IN paginatornr VARCHAR(255))
BEGIN
  SELECT z.nrdoc00, z.nrpar00, z.nrauf00, z.dmval00, z.doktype AS Doktype FROM zv_dokument z WHERE z.paginatornr = paginatornr;
END//

-- Multiple printing: the active documents of the partners in bps, of the document types in doktypes (both ";"-separated;
-- no types means all).
DROP PROCEDURE IF EXISTS sp_dokmd//
CREATE PROCEDURE sp_dokmd(IN bps VARCHAR(8000), IN doktypes VARCHAR(8000))
BEGIN
  SELECT d.dokumentid, d.nrpar00 AS partnernr, p.BKPAR00 AS partner, d.dokumenttypnr, t.bezeichnung AS dokumenttyp,
         d.bezeichnung, d.erstelltam
  FROM dokument d
  LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  WHERE IFNULL(d.aktiv, 1) = 1
    AND CONCAT(';', REPLACE(IFNULL(bps, ''), ' ', ''), ';') LIKE CONCAT('%;', d.nrpar00, ';%')
    AND (TRIM(IFNULL(doktypes, '')) = ''
         OR CONCAT(';', REPLACE(doktypes, ' ', ''), ';') LIKE CONCAT('%;', d.dokumenttypnr, ';%'))
  ORDER BY d.nrpar00, d.erstelltam;
END//

-- Selbstanzeigen: the partner's host documents with a value date in the range (dates as the client's text: dd.mm.yyyy,
-- yyyy-mm-dd or mm/dd/yyyy, with or without time).
DROP PROCEDURE IF EXISTS sp_selbstanzeigen//
CREATE PROCEDURE sp_selbstanzeigen(IN bpnr INT, IN dvon VARCHAR(255), IN dbis VARCHAR(255))
BEGIN
  DECLARE v_von DATE DEFAULT COALESCE(STR_TO_DATE(SUBSTRING_INDEX(dvon, ' ', 1), '%d.%m.%Y'),
    STR_TO_DATE(SUBSTRING_INDEX(dvon, ' ', 1), '%Y-%m-%d'), STR_TO_DATE(SUBSTRING_INDEX(dvon, ' ', 1), '%m/%d/%Y'), '1900-01-01');
  DECLARE v_bis DATE DEFAULT COALESCE(STR_TO_DATE(SUBSTRING_INDEX(dbis, ' ', 1), '%d.%m.%Y'),
    STR_TO_DATE(SUBSTRING_INDEX(dbis, ' ', 1), '%Y-%m-%d'), STR_TO_DATE(SUBSTRING_INDEX(dbis, ' ', 1), '%m/%d/%Y'), '9999-12-31');
  SELECT h.dokumentid, h.partnernr_inhaber, h.partnername_inhaber, h.dokumenttypnr, h.valutadatum, h.referenzzeile1
  FROM edex_bl_hostdokument h
  WHERE h.partnernr_inhaber + 0 = bpnr
    AND COALESCE(STR_TO_DATE(SUBSTRING_INDEX(h.valutadatum, ' ', 1), '%d.%m.%Y'),
                 STR_TO_DATE(SUBSTRING_INDEX(h.valutadatum, ' ', 1), '%Y-%m-%d')) BETWEEN v_von AND v_bis
  ORDER BY h.valutadatum;
END//

-- office 1 when the document's file is stored (doks), cold 1 when it is archived in COLD.
DROP PROCEDURE IF EXISTS sp_check_dokument//
CREATE PROCEDURE sp_check_dokument(IN dokumentid VARCHAR(22), INOUT office INT, INOUT cold INT)
BEGIN
  SET office = IF(EXISTS(SELECT 1 FROM doks k WHERE k.DokumentID = dokumentid), 1, 0);
  SET cold = IF(EXISTS(SELECT 1 FROM dokument d WHERE d.dokumentid = dokumentid AND IFNULL(d.colddokumentid, '') <> ''
                       AND (IFNULL(d.ausgangsarchiviert, 0) = 1 OR IFNULL(d.eingangsarchiviert, 0) = 1)), 1, 0);
END//

-- The COLD id of a document and its partner number: fnkt 0 the archived document's COLD id, or "Office" for a stored
-- file not archived; fnkt 1 the document number of its COLD index; fnkt 2 the document id itself.
DROP PROCEDURE IF EXISTS sp_get_colddokumentid//
CREATE PROCEDURE sp_get_colddokumentid(IN dokumentid VARCHAR(255), IN fnkt INT, INOUT colddokumentid VARCHAR(255),
  INOUT coldpartnernr VARCHAR(255))
BEGIN
  DECLARE v_archiviert INT DEFAULT 0;
  DECLARE v_coldid VARCHAR(255) DEFAULT '';
  SELECT IF(IFNULL(d.ausgangsarchiviert, 0) = 1 OR IFNULL(d.eingangsarchiviert, 0) = 1, 1, 0), IFNULL(d.colddokumentid, ''),
         CAST(d.nrpar00 AS CHAR)
    INTO v_archiviert, v_coldid, coldpartnernr
    FROM dokument d WHERE d.dokumentid = dokumentid;
  IF fnkt = 1 THEN
    SET colddokumentid = IFNULL((SELECT c.NRDOC00 FROM dokumentcoldindexwert c WHERE c.dokumentid = dokumentid
                                 AND IFNULL(c.NRDOC00, '') <> '' ORDER BY c.indextyp LIMIT 1), '');
  ELSEIF fnkt = 2 THEN
    SET colddokumentid = dokumentid;
  ELSEIF v_archiviert = 1 AND v_coldid <> '' THEN
    SET colddokumentid = v_coldid;
  ELSEIF EXISTS(SELECT 1 FROM doks k WHERE k.DokumentID = dokumentid) THEN
    SET colddokumentid = 'Office';
  ELSE
    SET colddokumentid = v_coldid;
  END IF;
  SET coldpartnernr = IFNULL(coldpartnernr, '');
END//

-- The PDF print settings.
DROP PROCEDURE IF EXISTS sp_Get_PDFPrint_Params//
CREATE PROCEDURE sp_Get_PDFPrint_Params()
BEGIN
  SELECT p.eintragnr AS Eintragnr, p.beschreibung AS Beschreibung FROM pdfprint p WHERE IFNULL(p.aktiv, 1) = 1 ORDER BY p.eintragnr;
END//

-- The document the spooler (or a package instance, for its partner nrpar00) just had created: the employee's newest
-- of the type since seit.
DROP PROCEDURE IF EXISTS sp_avq_spooler_dokument//
CREATE PROCEDURE sp_avq_spooler_dokument(IN mitarbeiternr INT, IN dokumenttypnr INT, IN seit DATETIME(3), IN nrpar00 INT)
BEGIN
  SELECT d.dokumentid FROM dokument d
  WHERE d.ersteller = mitarbeiternr AND d.dokumenttypnr = dokumenttypnr AND d.erstelltam >= seit
    AND (nrpar00 IS NULL OR d.nrpar00 = nrpar00)
  ORDER BY d.erstelltam DESC LIMIT 1;
END//

-- A document package instance (a package created from an action file; its values in edex_dpinstanz_avqwerte).
DROP PROCEDURE IF EXISTS edex_pr_edex_dpinstanz_Insert//
CREATE PROCEDURE edex_pr_edex_dpinstanz_Insert(IN imitarbeiternr INT, IN sdokumentpaketnummern VARCHAR(255),
  IN shacken VARCHAR(255), IN inrpar00 INT, IN daerstellt_am DATETIME(3), IN iDokumentpaketnr INT,
  IN bIndividuellesDP TINYINT(1), IN iProfilnr INT, INOUT inreintrag INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO edex_dpinstanz (mitarbeiternr, dokumentpaketnummern, hacken, nrpar00, erstellt_am, Dokumentpaketnr,
    IndividuellesDP, Profilnr)
  VALUES (imitarbeiternr, sdokumentpaketnummern, shacken, inrpar00, daerstellt_am, iDokumentpaketnr, bIndividuellesDP, iProfilnr);
  SET inreintrag = LAST_INSERT_ID();
  SET iErrorCode = 0;
END//

-- The active documents of a partner (and of an order number and document type, where given) for frmDokumentListe.
DROP PROCEDURE IF EXISTS sp_SearchDocByPNr//
CREATE PROCEDURE sp_SearchDocByPNr(IN OrderNR VARCHAR(255), IN DokType VARCHAR(255), IN PartnerNr VARCHAR(255))
BEGIN
  SELECT d.dokumentid, d.nrpar00 AS PartnerNr, p.BKPAR00 AS Partner, d.dokumenttypnr, t.bezeichnung AS Dokumenttyp,
         d.bezeichnung AS Bezeichnung, d.erstelltam AS Erstellt, t.dokumentart_kundendossier AS DokumentartNummer
  FROM dokument d
  LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  WHERE IFNULL(d.aktiv, 1) = 1
    AND (IFNULL(PartnerNr, '') = '' OR d.nrpar00 = PartnerNr + 0)
    AND (IFNULL(DokType, '') = '' OR d.dokumenttypnr = DokType + 0)
    AND (IFNULL(OrderNR, '') = '' OR OrderNR IN (d.fanummer1, d.fanummer2, d.fanummer3))
  ORDER BY d.erstelltam DESC;
END//

-- isbck 1 for a barcode-label document: a barcode label (barcodeetikette) is linked to it; the label's number in bcknr.
DROP PROCEDURE IF EXISTS sp_check_bck//
CREATE PROCEDURE sp_check_bck(IN dokumentid VARCHAR(22), INOUT isbck INT, INOUT bcknr INT)
BEGIN
  SET bcknr = IFNULL((SELECT MAX(b.barcodenr) FROM barcodeetikette b WHERE b.dokumentid = dokumentid), 0);
  SET isbck = IF(EXISTS (SELECT 1 FROM barcodeetikette b WHERE b.dokumentid = dokumentid), 1, 0);
END//

DELIMITER ;
