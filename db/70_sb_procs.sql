-- Serial letters (Serienbriefe): the procedures of frmSerienbriefe, frmSBPartnerlisten, frmtextmarken, clsEmpfaengerdata,
-- frmDruckMessage and frmSBEdit, and the row procedures of clsEdex_sb_partnerliste. Parameters are named like the
-- client's SqlParameters without "@"; columns are always qualified, since a parameter hides a column of the same name.
-- Letter status (edex_sb_serienbrief.status, as frmSBEdit lists them): 0 in progress, -1 generation triggered,
-- 1 (and 2) closed; bldossier -1 not set, 0 documents not in the BL dossier, 1 in the BL dossier.
-- Recipient status (STATUS in the recipient list, edex_sb_empfaenger), counted in the letter's inbearbeitung, ausgeloest,
-- erstellt, gedruckt, bestaetigt and fehlerhaft: 0 in progress, 1 triggered, 2 created, 3 printed, 4 confirmed, -1 failed.
-- Print job status (edex_sb_druckjob.status): 0 prepared and announced, 1 prepared (not announced), 2 printed, 3 deleted.

DELIMITER //

DROP PROCEDURE IF EXISTS pr_edex_sb_partnerliste_Insert//
CREATE PROCEDURE pr_edex_sb_partnerliste_Insert(IN sbezeichnung VARCHAR(255), IN sbeschreibung VARCHAR(1024),
    IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN baktiv TINYINT(1), IN iverwendung INT,
    IN iverwendungcd INT, IN blobempfaenger LONGBLOB, INOUT ipartnerlistenr INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO edex_sb_partnerliste (bezeichnung, beschreibung, erstellt_am, mutiert_am, mutierer, aktiv, verwendung, verwendungcd,
    empfaenger)
  VALUES (sbezeichnung, sbeschreibung, daerstellt_am, damutiert_am, imutierer, baktiv, iverwendung, iverwendungcd, blobempfaenger);
  SET ipartnerlistenr = LAST_INSERT_ID();
  SET iErrorCode = 0;
END//

DROP PROCEDURE IF EXISTS pr_edex_sb_partnerliste_Update//
CREATE PROCEDURE pr_edex_sb_partnerliste_Update(IN ipartnerlistenr INT, IN sbezeichnung VARCHAR(255), IN sbeschreibung VARCHAR(1024),
    IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN baktiv TINYINT(1), IN iverwendung INT,
    IN iverwendungcd INT, IN blobempfaenger LONGBLOB, INOUT iErrorCode INT)
BEGIN
  UPDATE edex_sb_partnerliste p SET p.bezeichnung = sbezeichnung, p.beschreibung = sbeschreibung, p.erstellt_am = daerstellt_am,
    p.mutiert_am = damutiert_am, p.mutierer = imutierer, p.aktiv = baktiv, p.verwendung = iverwendung,
    p.verwendungcd = iverwendungcd, p.empfaenger = blobempfaenger
  WHERE p.partnerlistenr = ipartnerlistenr;
  SET iErrorCode = 0;
END//

DROP PROCEDURE IF EXISTS pr_edex_sb_partnerliste_Delete//
CREATE PROCEDURE pr_edex_sb_partnerliste_Delete(IN ipartnerlistenr INT, INOUT iErrorCode INT)
BEGIN
  DELETE p FROM edex_sb_partnerliste p WHERE p.partnerlistenr = ipartnerlistenr;
  SET iErrorCode = 0;
END//

DROP PROCEDURE IF EXISTS pr_edex_sb_partnerliste_SelectOne//
CREATE PROCEDURE pr_edex_sb_partnerliste_SelectOne(IN ipartnerlistenr INT, INOUT iErrorCode INT)
BEGIN
  SELECT p.* FROM edex_sb_partnerliste p WHERE p.partnerlistenr = ipartnerlistenr;
  SET iErrorCode = 0;
END//

DROP PROCEDURE IF EXISTS pr_edex_sb_partnerliste_SelectAll//
CREATE PROCEDURE pr_edex_sb_partnerliste_SelectAll(INOUT iErrorCode INT)
BEGIN
  SELECT p.* FROM edex_sb_partnerliste p ORDER BY p.bezeichnung, p.partnerlistenr;
  SET iErrorCode = 0;
END//

-- A partner as a recipient of a partner list: the address block (edoka_adressen) gives Zustelladresse, its
-- second-last line the street and its last line postcode and place; the short name (BKPAR00, "Name Vorname, ...")
-- gives name and first name; the salutation comes from edoka_etpar0/anreden or the address block's first line ("Herr",
-- "Frau"), the letter's salutation from it (empty otherwise: the template's own stays); BLKunde 1 for a bank-retained customer.
DROP PROCEDURE IF EXISTS sp_edex_sb_get_partnerdaten//
CREATE PROCEDURE sp_edex_sb_get_partnerdaten(IN nrpar00 INT)
BEGIN
  SELECT x.Partnernr, x.Kurzbezeichnung, x.Anrede, x.Name, x.Vorname,
         IF(LOCATE(CHAR(13, 10), x.Zustelladresse) > 0,
            SUBSTRING_INDEX(SUBSTRING_INDEX(x.Zustelladresse, CHAR(13, 10), -2), CHAR(13, 10), 1), '') AS Strasse,
         IF(SUBSTRING_INDEX(x.Ortzeile, ' ', 1) REGEXP '^[0-9]+$', SUBSTRING_INDEX(x.Ortzeile, ' ', 1), '') AS PLZ,
         IF(SUBSTRING_INDEX(x.Ortzeile, ' ', 1) REGEXP '^[0-9]+$', TRIM(SUBSTRING(x.Ortzeile, LOCATE(' ', x.Ortzeile) + 1)),
            x.Ortzeile) AS Ort,
         x.Zustelladresse, IF(x.Anrede IN ('Herr', 'Frau'), CONCAT(x.Anrede, ' ', x.Name), '') AS Briefanrede1, '' AS Briefanrede2,
         x.BLKunde
  FROM (
    SELECT p.NRPAR00 AS Partnernr, COALESCE(p.BKPAR00, '') AS Kurzbezeichnung, COALESCE(NULLIF(an.caprs00, ''),
             IF(TRIM(a.adresszeile1) IN ('Herr', 'Frau', 'Herr und Frau', 'Familie'), TRIM(a.adresszeile1), '')) AS Anrede,
           SUBSTRING_INDEX(TRIM(SUBSTRING_INDEX(COALESCE(p.BKPAR00, ''), ',', 1)), ' ', 1) AS Name,
           TRIM(SUBSTRING(TRIM(SUBSTRING_INDEX(COALESCE(p.BKPAR00, ''), ',', 1)),
             LENGTH(SUBSTRING_INDEX(TRIM(SUBSTRING_INDEX(COALESCE(p.BKPAR00, ''), ',', 1)), ' ', 1)) + 1)) AS Vorname,
           COALESCE(CONCAT_WS(CHAR(13, 10), NULLIF(TRIM(a.adresszeile1), ''), NULLIF(TRIM(a.adresszeile2), ''),
             NULLIF(TRIM(a.adresszeile3), ''), NULLIF(TRIM(a.adresszeile4), ''), NULLIF(TRIM(a.adresszeile5), ''),
             NULLIF(TRIM(a.adresszeile6), ''), NULLIF(TRIM(a.adresszeile7), '')), '') AS Zustelladresse,
           COALESCE(SUBSTRING_INDEX(CONCAT_WS(CHAR(13, 10), NULLIF(TRIM(a.adresszeile1), ''), NULLIF(TRIM(a.adresszeile2), ''),
             NULLIF(TRIM(a.adresszeile3), ''), NULLIF(TRIM(a.adresszeile4), ''), NULLIF(TRIM(a.adresszeile5), ''),
             NULLIF(TRIM(a.adresszeile6), ''), NULLIF(TRIM(a.adresszeile7), '')), CHAR(13, 10), -1), '') AS Ortzeile,
           IF(EXISTS (SELECT 1 FROM blkunde k WHERE k.NRPAR00 = p.NRPAR00 AND IFNULL(k.aktiv, 1) = 1), 1, 0) AS BLKunde
    FROM partner p
    LEFT JOIN edoka_adressen a ON a.nrpar00 = p.NRPAR00
    LEFT JOIN edoka_etpar0 e ON e.NRPAR00 = p.NRPAR00
    LEFT JOIN anreden an ON an.nrard00 = e.NRBEE00
    WHERE p.NRPAR00 = nrpar00) x;
END//

-- The serial letters with their counters (frmSerienbriefe).
DROP PROCEDURE IF EXISTS sp_edex_sb_get_serienbriefe//
CREATE PROCEDURE sp_edex_sb_get_serienbriefe()
BEGIN
  SELECT s.serienbriefnr AS Nr, s.bezeichnung AS Bezeichnung, t.bezeichnung AS Dokumenttyp,
         CASE WHEN s.status IN (1, 2) THEN 'abgeschlossen' WHEN s.status = -1 THEN 'Generierung ausgelöst' ELSE 'in Bearbeitung' END
           AS Status,
         s.inbearbeitung AS `In Bearbeitung`, s.ausgeloest AS Ausgelöst, s.erstellt AS Erstellt, s.gedruckt AS Gedruckt,
         s.bestaetigt AS Bestätigt, s.fehlerhaft AS Fehlerhaft,
         CASE s.bldossier WHEN 1 THEN 'ja' WHEN 0 THEN 'nein' ELSE 'nicht festgelegt' END AS BLDossier
  FROM edex_sb_serienbrief s LEFT JOIN dokumenttyp t ON t.dokumenttypnr = s.dokumenttypnr
  ORDER BY s.serienbriefnr DESC;
END//

-- The print jobs of a serial letter, without their PDF (frmSerienbriefe).
DROP PROCEDURE IF EXISTS sp_edex_sb_get_druckjobs//
CREATE PROCEDURE sp_edex_sb_get_druckjobs(IN serienbriefnr INT)
BEGIN
  SELECT j.druckjobnr AS Druckjob, j.anzahl_dokumente AS Dokumente, j.aufbereitet_am AS Aufbereitet, j.gedruckt_am AS Gedruckt,
         CASE j.status WHEN 0 THEN 'bereit' WHEN 1 THEN 'bereit (ohne Meldung)' WHEN 2 THEN 'gedruckt' WHEN 3 THEN 'gelöscht' END AS Status,
         j.status AS Statusnr
  FROM edex_sb_druckjob j WHERE j.serienbriefnr = serienbriefnr ORDER BY j.druckjobnr;
END//

-- A new serial letter for a document type: its row and a copy of the type's Office template (edex_sb_vorlage, as
-- Office2010_Vorlage_datei holds it). Without a template, no letter and serienbriefnr 0.
DROP PROCEDURE IF EXISTS sp_edex_sb_serienbrief_insert//
CREATE PROCEDURE sp_edex_sb_serienbrief_insert(IN bezeichnung VARCHAR(255), IN dokumenttypnr INT, INOUT serienbriefnr INT)
BEGIN
  DECLARE v_eintrag INT;
  SET v_eintrag = (SELECT d.eintragnr FROM dokumenttyp t JOIN office2010_vorlage_datei d ON d.office_vorlage_dateinr = t.office_vorlagenr
                   WHERE t.dokumenttypnr = dokumenttypnr AND d.datei IS NOT NULL AND IFNULL(d.aktiv, 1) = 1
                   ORDER BY d.eintragnr DESC LIMIT 1);
  IF v_eintrag IS NULL THEN
    SET serienbriefnr = 0;
  ELSE
    SET serienbriefnr = (SELECT COALESCE(MAX(s.serienbriefnr), 0) + 1 FROM edex_sb_serienbrief s);
    INSERT INTO edex_sb_serienbrief (serienbriefnr, bezeichnung, dokumenttypnr, status, ausgeloest, erstellt, gedruckt, fehlerhaft,
      inbearbeitung, bldossier, bestaetigt)
    VALUES (serienbriefnr, bezeichnung, dokumenttypnr, 0, 0, 0, 0, 0, 0, -1, 0);
    INSERT INTO edex_sb_vorlage (serienbriefnr, vorlage, erweiterung)
    SELECT serienbriefnr, d.datei, IF(LOCATE('.', COALESCE(d.dateiname, '')) > 0, CONCAT('.', SUBSTRING_INDEX(d.dateiname, '.', -1)), '.docx')
    FROM office2010_vorlage_datei d WHERE d.eintragnr = v_eintrag;
  END IF;
END//

-- The recipient list of a serial letter (edex_sb_empfaenger, one row per letter).
DROP PROCEDURE IF EXISTS sp_edex_sb_set_empfaenger//
CREATE PROCEDURE sp_edex_sb_set_empfaenger(IN serienbriefnr INT, IN empfaenger LONGBLOB)
BEGIN
  IF EXISTS (SELECT 1 FROM edex_sb_empfaenger e WHERE e.serienbriefnr = serienbriefnr) THEN
    UPDATE edex_sb_empfaenger e SET e.empfaenger = empfaenger WHERE e.serienbriefnr = serienbriefnr;
  ELSE
    INSERT INTO edex_sb_empfaenger (serienbriefnr, empfaenger) VALUES (serienbriefnr, empfaenger);
  END IF;
END//

-- A prepared print job (the letters as one PDF) of the employee who triggered the letter; announced (status 0).
DROP PROCEDURE IF EXISTS sp_edex_sb_druckjob_insert//
CREATE PROCEDURE sp_edex_sb_druckjob_insert(IN serienbriefnr INT, IN mitarbeiternr INT, IN anzahl_dokumente INT,
    IN pdfdokument LONGBLOB, INOUT druckjobnr INT)
BEGIN
  INSERT INTO edex_sb_druckjob (serienbriefnr, tgnummer, anzahl_dokumente, aufbereitet_am, gedruckt_am, pdfdokument, status, aktiv,
    erstellt_am, mutiert_am, mutierer)
  VALUES (serienbriefnr, (SELECT m.tgnummer FROM mitarbeiter m WHERE m.mitarbeiternr = mitarbeiternr), anzahl_dokumente, NOW(3), NULL,
    pdfdokument, 0, 1, NOW(3), NOW(3), mitarbeiternr);
  SET druckjobnr = LAST_INSERT_ID();
END//

-- The fields of a document type that a serial-letter template can hold (frmtextmarken): nr is the field's rule
-- (vorlagenfeldregelnr), which the recipient columns F_09_<nr> are named by. type 0 is what the editor asks.
DROP PROCEDURE IF EXISTS sp_edex_sb_get_standardvorlagenfelder//
CREATE PROCEDURE sp_edex_sb_get_standardvorlagenfelder(IN dokumenttypnr INT, IN type INT)
BEGIN
  SELECT f.vorlagenfeldregelnr AS nr, f.vorlagenfeldnr, COALESCE(NULLIF(r.bezeichnung, ''), f.feldname) AS bezeichnung, f.feldname,
         f.beginntextmarke, f.endetextmarke
  FROM vorlagenfeld f LEFT JOIN vorlagenfeldregel r ON r.vorlagenfeldregelnr = f.vorlagenfeldregelnr
  WHERE f.dokumenttypnr = dokumenttypnr AND IFNULL(f.aktiv, 1) = 1 AND IFNULL(f.beginntextmarke, '') <> ''
  ORDER BY bezeichnung;
END//

-- The recipient rows clsEmpfaengerdata wrote into EDKB09_<serienbriefnr> (all of them, or the first ROWCOUNT when it is
-- above 0), with the first of the document numbers reserved for them (key_tabelle "dokument"): one per row, two when
-- the letter's document type is returned (bedr 1: a second number for the return document).
DROP PROCEDURE IF EXISTS sp_edex_sb_fill_sbdata//
CREATE PROCEDURE sp_edex_sb_fill_sbdata(IN serienbriefnr INT, IN ROWCOUNT INT, INOUT dokumentid INT, INOUT bedr INT, IN preview INT)
BEGIN
  DECLARE v_n INT;
  SET @sb_sql = CONCAT('SELECT COUNT(*) INTO @sb_n FROM EDKB09_', serienbriefnr);
  PREPARE s FROM @sb_sql;
  EXECUTE s;
  DEALLOCATE PREPARE s;
  SET v_n = IF(ROWCOUNT > 0 AND ROWCOUNT < @sb_n, ROWCOUNT, @sb_n);
  SET bedr = COALESCE((SELECT IF(t.zu_retournieren = 1, 1, 0) FROM edex_sb_serienbrief s JOIN dokumenttyp t ON t.dokumenttypnr = s.dokumenttypnr
                       WHERE s.serienbriefnr = serienbriefnr), 0);
  CALL sp_get_dbkey('dokument', dokumentid, @sb_err);
  UPDATE key_tabelle k SET k.key_wert = k.key_wert + v_n * (1 + bedr) - 1 WHERE k.beschreibung = 'dokument';
  SET @sb_sql = CONCAT('SELECT * FROM EDKB09_', serienbriefnr, ' LIMIT ', v_n);
  PREPARE s FROM @sb_sql;
  EXECUTE s;
  DEALLOCATE PREPARE s;
END//

-- The serial letters with prepared, announced print jobs of the employee (frmDruckMessage).
DROP PROCEDURE IF EXISTS sp_edex_sb_get_serienbriefe_gedruckt//
CREATE PROCEDURE sp_edex_sb_get_serienbriefe_gedruckt(IN mitarbeiternr INT)
BEGIN
  SELECT s.serienbriefnr, s.bezeichnung FROM edex_sb_serienbrief s
  WHERE EXISTS (SELECT 1 FROM edex_sb_druckjob j JOIN mitarbeiter m ON m.tgnummer = j.tgnummer
                WHERE j.serienbriefnr = s.serienbriefnr AND m.mitarbeiternr = mitarbeiternr AND j.status = 0 AND IFNULL(j.aktiv, 1) = 1)
  ORDER BY s.serienbriefnr;
END//

-- "No more notices for this letter": its announced print jobs stay prepared without notice.
DROP PROCEDURE IF EXISTS sp_edex_sb_set_druckjobmeldung//
CREATE PROCEDURE sp_edex_sb_set_druckjobmeldung(IN serienbriefnr INT)
BEGIN
  UPDATE edex_sb_druckjob j SET j.status = 1, j.mutiert_am = NOW(3) WHERE j.serienbriefnr = serienbriefnr AND j.status = 0;
END//

-- A print job's status (druckjobnr 0: all of the letter's jobs); 2 printed stamps gedruckt_am.
DROP PROCEDURE IF EXISTS sp_edex_sb_set_druckjobstatus//
CREATE PROCEDURE sp_edex_sb_set_druckjobstatus(IN druckjobnr INT, IN status INT, IN serienbriefnr INT)
BEGIN
  UPDATE edex_sb_druckjob j SET j.status = status, j.gedruckt_am = IF(status = 2, NOW(3), j.gedruckt_am), j.mutiert_am = NOW(3)
  WHERE j.serienbriefnr = serienbriefnr AND (druckjobnr = 0 OR j.druckjobnr = druckjobnr);
END//

DELIMITER ;
