-- Banklagernd (bank-retained mail): the procedures of frmBLDossier, frmBLDruck, frmBLAuslieferungen, frmWatchJob,
-- frmBlPartnerUebersicht, frmblkundenparameter, frmBLParameter and frmBLDossierzuweisen, and the row procedures that
-- frmBLDruck (clsEDEX_BL_Auslieferung.Insert) and frmBLAuslieferungen (clsEDEX_BL_Status.SelectAll) call. Parameters
-- are named like the client's SqlParameters without "@"; columns are always qualified, since a parameter hides a
-- column of the same name.
-- A BL customer is a partner in blkunde; a BL manager (BLV) an employee in a function group with BLV = 1.
-- Delivery status (edex_bl_auslieferung.status, names in edex_bl_status): 0 print job stopped, 1 being prepared,
-- 2 ready to print, 3 printed (not confirmed), 4 printed (handed over), 5 archived. A delivery's print job has one
-- part per 25 documents (edex_bl_druckjob rows, status 2 to print, 3 printed not confirmed, 4 printed, 0 stopped);
-- the delivery's status follows its parts.

-- Tables that db/10 and db/20 do not hold.
CREATE TABLE IF NOT EXISTS edex_bl_auslieferungdokument (
  auslieferungnr INT NOT NULL,
  dokumentid VARCHAR(255) NOT NULL,
  teil INT NULL,
  mutierer INT NULL,
  erstellt_am DATETIME(3) NULL,
  PRIMARY KEY (dokumentid)
);
CREATE TABLE IF NOT EXISTS edex_bl_kubefnkt (
  funktionsgruppenr INT NOT NULL,
  mutierer INT NULL,
  erstellt_am DATETIME(3) NULL,
  PRIMARY KEY (funktionsgruppenr)
);
CREATE TABLE IF NOT EXISTS edex_bl_periode (
  periodenr INT NOT NULL,
  Periode VARCHAR(50) NULL,
  monate INT NULL,
  PRIMARY KEY (periodenr)
);
CREATE TABLE IF NOT EXISTS edex_bl_periodische_auslieferung (
  nrpar00 INT NOT NULL,
  auftragsdatum DATETIME(3) NULL,
  intervall INT NULL,
  intervall1 INT NULL,
  periodizitaet VARCHAR(255) NULL,
  erstmals_am DATETIME(3) NULL,
  ende DATETIME(3) NULL,
  naechstes_ereignis DATETIME(3) NULL,
  aktiv TINYINT(1) NULL,
  mutierer INT NULL,
  mutiert_am DATETIME(3) NULL,
  PRIMARY KEY (nrpar00)
);
-- Document types offered as an attachment of a receipt ("Beilage erstellen"); dokumenttypnr 0 is "no attachment".
CREATE TABLE IF NOT EXISTS edex_bl_beilage (
  dokumenttypnr INT NOT NULL,
  standard TINYINT(1) NULL,
  PRIMARY KEY (dokumenttypnr)
);

-- A partner's bank-retained dossier: its active EDOKA documents kept in the dossier (dokument.bldossier, set when a
-- document of a BL customer is created) and its host documents, with the delivery each one went out with (NULL while
-- not handed over).
CREATE OR REPLACE VIEW edex_bl_dossier_v AS
SELECT d.nrpar00 AS nrpar00, d.dokumentid AS dokumentid, d.bezeichnung AS bezeichnung,
       CASE WHEN EXISTS (SELECT 1 FROM barcodeetikette b WHERE b.dokumentid = d.dokumentid) THEN 'EDOKA-BCK-Dokumente'
            WHEN t.zu_retournieren = 1 THEN 'EDOKA-Verträge' ELSE 'EDOKA-Korrespondenz' END AS dokumentart,
       t.bezeichnung AS dokumenttyp, d.dokumenttypnr AS dokumenttypnr, d.erstelltam AS erstelltam,
       CAST(d.nrpar00 AS CHAR(20)) AS partnernr, l.auslieferungnr AS auslieferungnr
FROM dokument d
LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
LEFT JOIN edex_bl_auslieferungdokument l ON l.dokumentid = d.dokumentid
WHERE d.bldossier = 1 AND IFNULL(d.aktiv, 1) = 1
UNION ALL
SELECT CAST(h.partnernr_inhaber AS SIGNED), h.dokumentid, h.referenzzeile1, 'HOST-Dokumente', h.dokumenttypnr,
       CAST(h.dokumenttypnr AS SIGNED), h.inserttimestamp, h.partnernr_inhaber, l.auslieferungnr
FROM edex_bl_hostdokument h
LEFT JOIN edex_bl_auslieferungdokument l ON l.dokumentid = h.dokumentid;

DELIMITER //

-- ---------------------------------------------------------------------------------------------------------------
-- Row procedures of the deliveries and their states that db/30 does not hold (OR REPLACE: db/30 may hold them later)
-- ---------------------------------------------------------------------------------------------------------------

CREATE OR REPLACE PROCEDURE pr_edex_bl_EDEX_BL_Auslieferung_Insert(IN sbezeichnung VARCHAR(255), IN sdokumentid_quittung VARCHAR(22),
    IN squittungsflag VARCHAR(50), IN inrpar00 INT, IN istatus INT, IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
    IN imutierer INT, IN baktiv TINYINT(1), IN bGrundlage1 TINYINT(1), IN daGrundlage1_Datum DATETIME(3),
    IN bGrundlage2 TINYINT(1), IN daGrundlage2_Datum DATETIME(3), IN bGrundlage3 TINYINT(1), IN daGrundlage3_Datum DATETIME(3),
    IN bGrundlage4 TINYINT(1), IN daGrundlage4_Datum DATETIME(3), IN bAushaendigung_blv TINYINT(1), IN iblv INT,
    IN bAushaendigung_kube TINYINT(1), IN ikube INT, IN bAushaendigungsart_persoenlich TINYINT(1),
    IN baushaendigungsart_post TINYINT(1), IN bAushaendigung_verschlossen TINYINT(1),
    IN bAushaendigung_nicht_verschlossen TINYINT(1), IN bBeilage_zur_Quittung1 TINYINT(1), IN bBeilage_zur_Quittung2 TINYINT(1),
    IN bBeilage_zur_Quittung3 TINYINT(1), IN sBeilage_zur_Quittung_text VARCHAR(255), IN sBemerkung VARCHAR(1024),
    IN dadokumenteab DATETIME(3), IN dadokumentebis DATETIME(3), INOUT iauslieferungnr INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO edex_bl_auslieferung (bezeichnung, dokumentid_quittung, quittungsflag, nrpar00, status, erstellt_am, mutiert_am,
    mutierer, aktiv, Grundlage1, Grundlage1_Datum, Grundlage2, Grundlage2_Datum, Grundlage3, Grundlage3_Datum, Grundlage4,
    Grundlage4_Datum, Aushaendigung_blv, blv, Aushaendigung_kube, kube, Aushaendigungsart_persoenlich, aushaendigungsart_post,
    Aushaendigung_verschlossen, Aushaendigung_nicht_verschlossen, Beilage_zur_Quittung1, Beilage_zur_Quittung2,
    Beilage_zur_Quittung3, Beilage_zur_Quittung_text, Bemerkung, dokumenteab, dokumentebis)
  VALUES (sbezeichnung, sdokumentid_quittung, squittungsflag, inrpar00, istatus, daerstellt_am, damutiert_am, imutierer, baktiv,
    bGrundlage1, daGrundlage1_Datum, bGrundlage2, daGrundlage2_Datum, bGrundlage3, daGrundlage3_Datum, bGrundlage4,
    daGrundlage4_Datum, bAushaendigung_blv, iblv, bAushaendigung_kube, ikube, bAushaendigungsart_persoenlich,
    baushaendigungsart_post, bAushaendigung_verschlossen, bAushaendigung_nicht_verschlossen, bBeilage_zur_Quittung1,
    bBeilage_zur_Quittung2, bBeilage_zur_Quittung3, sBeilage_zur_Quittung_text, sBemerkung, dadokumenteab, dadokumentebis);
  SET iauslieferungnr = LAST_INSERT_ID();
  SET iErrorCode = 0;
END//

CREATE OR REPLACE PROCEDURE pr_edex_bl_EDEX_BL_Status_SelectAll(INOUT iErrorCode INT)
BEGIN
  SELECT s.* FROM edex_bl_status s WHERE IFNULL(s.aktiv, 1) = 1 ORDER BY s.BLStatusnr;
  SET iErrorCode = 0;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Who may do what
-- ---------------------------------------------------------------------------------------------------------------

-- 1 when the partner is an active BL customer (frmTrefferliste).
CREATE PROCEDURE sp_edex_bl_check_blkunde(IN nrpar00 INT, INOUT blkunde INT)
BEGIN
  SET blkunde = IF(EXISTS (SELECT 1 FROM blkunde k WHERE k.NRPAR00 = nrpar00 AND IFNULL(k.aktiv, 1) = 1), 1, 0);
END//

-- istblv: the employee belongs to an active BLV function group; istkube: he is the partner's client adviser or holds
-- one of the client-adviser functions of frmBLParameter.
CREATE PROCEDURE sp_edex_bl_check_blv(IN nrpar00 INT, IN mitarbeiternr INT, INOUT istblv INT, INOUT istkube INT)
BEGIN
  SET istblv = IF(EXISTS (SELECT 1 FROM mitarbeiter_funktionsgruppe mf
      JOIN funktionsgruppe f ON f.funktionsgruppenr = mf.funktionsgruppenr AND f.BLV = 1 AND IFNULL(f.aktiv, 1) = 1
      WHERE mf.mitarbeiternr = mitarbeiternr AND IFNULL(mf.aktiv, 1) = 1), 1, 0);
  SET istkube = IF(EXISTS (SELECT 1 FROM edoka_etpar0 e WHERE e.NRPAR00 = nrpar00 AND mitarbeiternr IN (e.NRBEU01, e.NRBEU02))
      OR EXISTS (SELECT 1 FROM mitarbeiter_funktionsgruppe mf JOIN edex_bl_kubefnkt k ON k.funktionsgruppenr = mf.funktionsgruppenr
                 WHERE mf.mitarbeiternr = mitarbeiternr AND IFNULL(mf.aktiv, 1) = 1), 1, 0);
END//

-- Client-adviser functions (frmBLParameter): the list and adding or removing one.
CREATE PROCEDURE sp_edex_bl_get_kubefnkt()
BEGIN
  SELECT k.funktionsgruppenr, f.bezeichnung FROM edex_bl_kubefnkt k
  LEFT JOIN funktionsgruppe f ON f.funktionsgruppenr = k.funktionsgruppenr ORDER BY f.bezeichnung;
END//

CREATE PROCEDURE sp_edex_bl_insert_kubefnkt(IN mitarbeiternr INT, IN fnkt INT)
BEGIN
  INSERT INTO edex_bl_kubefnkt (funktionsgruppenr, mutierer, erstellt_am)
  SELECT fnkt, mitarbeiternr, NOW(3) FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM edex_bl_kubefnkt k WHERE k.funktionsgruppenr = fnkt);
END//

CREATE PROCEDURE sp_edex_bl_delete_kubefnkt(IN mitarbeiternr INT, IN fnkt INT)
BEGIN
  DELETE FROM edex_bl_kubefnkt WHERE funktionsgruppenr = fnkt;
END//

-- The document types the receipt may be made of (frmBLParameter).
CREATE PROCEDURE sp_edex_bl_get_dokumenttyp(IN mandantnr INT)
BEGIN
  SELECT t.dokumenttypnr AS Dokumenttypnr, t.bezeichnung AS Bezeichnung FROM dokumenttyp t
  WHERE IFNULL(t.aktiv, 1) = 1 AND (t.mandantnr = mandantnr OR t.mandantnr IS NULL) ORDER BY t.bezeichnung;
END//

-- Branches and their BL managers (frmBLDossierzuweisen; niederlassungnr 0: the BL managers of all branches).
CREATE PROCEDURE sp_edex_bl_get_niederlassung()
BEGIN
  SELECT n.niederlassungnr, n.bezeichnung AS niederlassung FROM niederlassung n WHERE IFNULL(n.aktiv, 1) = 1
  ORDER BY n.bezeichnung;
END//

CREATE PROCEDURE sp_edex_bl_get_blvnl(IN niederlassungnr INT)
BEGIN
  SELECT DISTINCT m.mitarbeiternr, CONCAT(m.name, ' ', m.vorname) AS mitarbeiter FROM mitarbeiter m
  JOIN mitarbeiter_funktionsgruppe mf ON mf.mitarbeiternr = m.mitarbeiternr AND IFNULL(mf.aktiv, 1) = 1
  JOIN funktionsgruppe f ON f.funktionsgruppenr = mf.funktionsgruppenr AND f.BLV = 1 AND IFNULL(f.aktiv, 1) = 1
  LEFT JOIN kostenstelle k ON k.kostenstellenr = m.kostenstellenr
  WHERE IFNULL(m.aktiv, 1) = 1 AND (IFNULL(niederlassungnr, 0) = 0 OR k.niederlassungnr = niederlassungnr)
  ORDER BY mitarbeiter;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Partner, dossier and deliveries
-- ---------------------------------------------------------------------------------------------------------------

CREATE PROCEDURE sp_edex_bl_get_bkpar00(IN nrpar00 INT, INOUT bkpar00 VARCHAR(255))
BEGIN
  SET bkpar00 = COALESCE((SELECT p.BKPAR00 FROM partner p WHERE p.NRPAR00 = nrpar00), '');
END//

-- Partner name for a personal hand-over (value) and its salutation (beban).
CREATE OR REPLACE PROCEDURE sp_edex_get_partnervornamename(IN nrpar00 INT, INOUT value VARCHAR(255), INOUT beban VARCHAR(255))
BEGIN
  SET value = COALESCE((SELECT p.BKPAR00 FROM partner p WHERE p.NRPAR00 = nrpar00), '');
  SET beban = COALESCE((SELECT a.caprs00 FROM edoka_etpar0 e JOIN anreden a ON a.nrard00 = e.NRBEE00 WHERE e.NRPAR00 = nrpar00), '');
END//

-- The employee's standard hit-list profile.
CREATE PROCEDURE sp_edex_bl_get_standardprofil(IN mitarbeiternr INT, INOUT profilnr INT)
BEGIN
  SET profilnr = COALESCE((SELECT p.profilnr FROM profil p WHERE p.mitarbeiternr = mitarbeiternr AND IFNULL(p.aktiv, 1) = 1
                           ORDER BY p.standard DESC, p.profilnr LIMIT 1), 0);
END//

CREATE PROCEDURE sp_edex_bl_get_dossier(IN nrpar00 INT, IN mitarbeiternr INT, INOUT filter INT)
BEGIN
  SELECT v.dokumentid, v.bezeichnung, v.dokumentart, v.dokumenttyp, v.dokumenttypnr, v.erstelltam, v.nrpar00, v.partnernr,
         v.auslieferungnr
  FROM edex_bl_dossier_v v WHERE v.nrpar00 = nrpar00 ORDER BY v.erstelltam DESC;
  SET filter = 0;
END//

-- The partner and the folder of a dossier document, where the partner's hit list opens at it ("Partnerdossier öffnen"):
-- doktyp EDOKA a document of dokument (its partner, the folder of its type), HOST a host document of partner partnernr
-- (the host folder of its type in hostdokument, db/76_host.sql, else the HOST node 998).
CREATE PROCEDURE sp_suchprofil_get_partner(IN doktyp VARCHAR(22), IN partnernr VARCHAR(22), IN valdat VARCHAR(22),
    IN dokumentid VARCHAR(255), IN mitarbeiternr INT)
BEGIN
  IF doktyp = 'HOST' THEN
    SELECT CAST(partnernr AS SIGNED) AS NRPAR00,
           COALESCE((SELECT t.dokumentart_host FROM hostdokument h JOIN dokumenttyp t ON t.dokumenttypnr = h.dokumenttypnr
                     WHERE h.dokumentid = dokumentid), 998) AS dokumentart;
  ELSE
    SELECT d.nrpar00 AS NRPAR00, COALESCE(t.dokumentart_kundendossier, t.dokumentart_neuerstellung, 0) AS dokumentart
    FROM dokument d LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
    WHERE d.dokumentid = dokumentid;
  END IF;
END//

-- The client adviser of the partner.
CREATE PROCEDURE SP_edex_bl_get_kube_manr(IN nrpar00 INT, INOUT mitarbeiternr INT)
BEGIN
  SET mitarbeiternr = COALESCE((SELECT e.NRBEU01 FROM edoka_etpar0 e WHERE e.NRPAR00 = nrpar00), 0);
END//

CREATE PROCEDURE sp_edex_bl_get_name_aushaendiger(IN mitarbeiternr INT, INOUT name VARCHAR(255))
BEGIN
  SET name = COALESCE((SELECT CONCAT(m.vorname, ' ', m.name) FROM mitarbeiter m WHERE m.mitarbeiternr = mitarbeiternr), '');
END//

-- The document type of the receipt (BL parameters).
CREATE PROCEDURE SP_edex_bl_get_dokumenttypnr(INOUT dokumenttypnr INT)
BEGIN
  SET dokumenttypnr = (SELECT p.blvdokumenttypnr FROM edex_bl_parameter p ORDER BY p.blvparamnr LIMIT 1);
END//

-- Attachment document types of a receipt, the default one flagged.
CREATE PROCEDURE sp_edex_bl_get_beilagen()
BEGIN
  SELECT b.dokumenttypnr AS Dokumenttypnr, COALESCE(t.bezeichnung, '') AS Bezeichnung, b.standard AS "Default"
  FROM edex_bl_beilage b LEFT JOIN dokumenttyp t ON t.dokumenttypnr = b.dokumenttypnr
  ORDER BY b.dokumenttypnr;
END//

CREATE PROCEDURE SP_edex_bl_get_bearbeitungsstatus(IN dokumentid VARCHAR(22), INOUT statusnr INT)
BEGIN
  SET statusnr = COALESCE((SELECT d.statusnr FROM dokument d WHERE d.dokumentid = dokumentid), 0);
END//

-- Date of the partner's last delivery; returncd -1 when he has none.
CREATE PROCEDURE SP_edex_bl_get_letzte_auslieferung(IN nrpar00 INT, INOUT returncd INT, INOUT datum DATETIME(3))
BEGIN
  SET datum = (SELECT MAX(a.erstellt_am) FROM edex_bl_auslieferung a WHERE a.nrpar00 = nrpar00 AND IFNULL(a.aktiv, 1) = 1);
  SET returncd = IF(datum IS NULL, -1, 0);
END//

-- The partner's deliveries for the dossier tree ("dd.MM.yy status (hand-over by)").
CREATE PROCEDURE sp_edex_bl_get_auslieferungen_des_partners(IN nrpar00 INT)
BEGIN
  SELECT a.auslieferungnr AS AUSLIEFERUNGNR, COALESCE(a.status, 0) AS status, COALESCE(s.Bezeichnung, '') AS Statusbezeichnung,
         COALESCE(CONCAT(m.vorname, ' ', m.name), '') AS blv, COALESCE(a.dokumentid_quittung, '') AS dokumentid_quittung,
         COALESCE(a.mutiert_am, a.erstellt_am, NOW(3)) AS mutiert_am
  FROM edex_bl_auslieferung a
  LEFT JOIN edex_bl_status s ON s.BLStatusnr = a.status
  LEFT JOIN mitarbeiter m ON m.mitarbeiternr = IF(a.Aushaendigung_kube = 1, a.kube, a.blv)
  WHERE a.nrpar00 = nrpar00 AND IFNULL(a.aktiv, 1) = 1
  ORDER BY a.erstellt_am DESC;
END//

-- The partner's deliveries with their details (frmBlPartnerUebersicht).
CREATE PROCEDURE sp_edex_bl_get_auslieferungen_des_partners_komplett(IN nrpar00 INT)
BEGIN
  SELECT a.auslieferungnr, a.erstellt_am, COALESCE(s.Bezeichnung, '') AS Statusbezeichnung,
         COALESCE(CONCAT(m.vorname, ' ', m.name), '') AS blv,
         (SELECT COUNT(*) FROM edex_bl_auslieferungdokument l WHERE l.auslieferungnr = a.auslieferungnr) AS anzahl_dokumente,
         a.dokumenteab, a.dokumentebis, a.Bemerkung, a.dokumentid_quittung AS Dokumentid_Quittung
  FROM edex_bl_auslieferung a
  LEFT JOIN edex_bl_status s ON s.BLStatusnr = a.status
  LEFT JOIN mitarbeiter m ON m.mitarbeiternr = IF(a.Aushaendigung_kube = 1, a.kube, a.blv)
  WHERE a.nrpar00 = nrpar00 AND IFNULL(a.aktiv, 1) = 1
  ORDER BY a.erstellt_am DESC;
END//

-- All deliveries, or those of one status (frmBLAuslieferungen; status -1: all).
CREATE PROCEDURE sp_edex_bl_get_auslieferungen(IN status INT)
BEGIN
  SELECT a.auslieferungnr AS Nr, a.nrpar00 AS "Partner-Nr", p.BKPAR00 AS Partner, a.erstellt_am AS "Erstellt am",
         s.Bezeichnung AS Status, CONCAT(m.vorname, ' ', m.name) AS "Aushändigung durch",
         (SELECT COUNT(*) FROM edex_bl_auslieferungdokument l WHERE l.auslieferungnr = a.auslieferungnr) AS Dokumente,
         (SELECT COUNT(*) FROM edex_bl_druckjob j WHERE j.auslieferungnr = a.auslieferungnr) AS Teile,
         a.dokumentid_quittung AS Quittung, a.status AS Statusnr
  FROM edex_bl_auslieferung a
  LEFT JOIN partner p ON p.NRPAR00 = a.nrpar00
  LEFT JOIN edex_bl_status s ON s.BLStatusnr = a.status
  LEFT JOIN mitarbeiter m ON m.mitarbeiternr = IF(a.Aushaendigung_kube = 1, a.kube, a.blv)
  WHERE IFNULL(a.aktiv, 1) = 1 AND (IFNULL(status, -1) = -1 OR a.status = status)
  ORDER BY a.erstellt_am DESC;
END//

-- BL customers for the overview (frmBlPartnerUebersicht), "nr - short name" first. type 1 all, 2 with deliveries,
-- 3 without, 4 with documents not handed over (older than Jahre years when Jahre > 0), 6 closed partners with documents
-- not handed over, 7 with an active periodic delivery.
CREATE PROCEDURE sp_edex_bl_get_blbpList(IN mitarbeiternr INT, IN type INT, IN Jahre INT)
BEGIN
  SELECT CONCAT(p.NRPAR00, ' - ', COALESCE(p.BKPAR00, '')) AS Partner, p.NRPAR00 AS nrpar00
  FROM blkunde k JOIN partner p ON p.NRPAR00 = k.NRPAR00
  WHERE IFNULL(k.aktiv, 1) = 1
    AND (type = 1
      OR (type = 2 AND EXISTS (SELECT 1 FROM edex_bl_auslieferung a WHERE a.nrpar00 = p.NRPAR00 AND IFNULL(a.aktiv, 1) = 1))
      OR (type = 3 AND NOT EXISTS (SELECT 1 FROM edex_bl_auslieferung a WHERE a.nrpar00 = p.NRPAR00 AND IFNULL(a.aktiv, 1) = 1))
      OR (type IN (4, 6) AND (type = 4 OR p.saldiert = 1)
          AND EXISTS (SELECT 1 FROM edex_bl_dossier_v v WHERE v.nrpar00 = p.NRPAR00 AND v.auslieferungnr IS NULL
                      AND (IFNULL(Jahre, 0) = 0 OR v.erstelltam < NOW() - INTERVAL Jahre YEAR)))
      OR (type = 7 AND EXISTS (SELECT 1 FROM edex_bl_periodische_auslieferung pa WHERE pa.nrpar00 = p.NRPAR00
                               AND pa.aktiv = 1 AND (pa.ende IS NULL OR pa.ende >= NOW()))))
  ORDER BY p.NRPAR00;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Periodic delivery (frmblkundenparameter; blkundenr is the partner number)
-- ---------------------------------------------------------------------------------------------------------------

CREATE PROCEDURE sp_edex_bl_get_periode()
BEGIN
  SELECT p.periodenr, p.Periode FROM edex_bl_periode p ORDER BY p.periodenr;
END//

CREATE PROCEDURE sp_edex_bl_get_peridata(IN blkundenr INT)
BEGIN
  SELECT pa.auftragsdatum, pa.periodizitaet AS Periodizitaet, pa.intervall, pa.intervall1, pa.erstmals_am, pa.ende,
         pa.naechstes_ereignis
  FROM edex_bl_periodische_auslieferung pa WHERE pa.nrpar00 = blkundenr AND pa.aktiv = 1;
END//

-- periode 0 ends the periodic delivery; Periodizitaet is the period's name, Periodizitaetdetail the text of the day
-- choice ("... letzten Tag ..." is intervall1 2, else 1). The next delivery is the first one after today.
CREATE PROCEDURE sp_edex_bl_save_bldata(IN nrpar00 INT, IN periauftrag DATETIME(3), IN periode INT, IN erstmal DATETIME(3),
    IN gueltig DATETIME(3), IN Periodizitaet VARCHAR(255), IN Periodizitaetdetail VARCHAR(255), IN mitarbeiternr INT)
BEGIN
  DECLARE v_nr INT;
  DECLARE v_monate INT;
  DECLARE v_next DATETIME(3);
  SELECT p.periodenr, p.monate INTO v_nr, v_monate FROM edex_bl_periode p WHERE p.Periode = Periodizitaet LIMIT 1;
  SET v_next = erstmal;
  WHILE periode <> 0 AND v_next < NOW() AND IFNULL(v_monate, 0) > 0 DO
    SET v_next = v_next + INTERVAL v_monate MONTH;
  END WHILE;
  INSERT INTO edex_bl_periodische_auslieferung (nrpar00, auftragsdatum, intervall, intervall1, periodizitaet, erstmals_am, ende,
    naechstes_ereignis, aktiv, mutierer, mutiert_am)
  VALUES (nrpar00, periauftrag, v_nr, IF(Periodizitaetdetail LIKE '%letzten%', 2, 1), Periodizitaet, erstmal, gueltig,
    v_next, IF(periode <> 0, 1, 0), mitarbeiternr, NOW(3))
  ON DUPLICATE KEY UPDATE auftragsdatum = VALUES(auftragsdatum), intervall = VALUES(intervall), intervall1 = VALUES(intervall1),
    periodizitaet = VALUES(periodizitaet), erstmals_am = VALUES(erstmals_am), ende = VALUES(ende),
    naechstes_ereignis = VALUES(naechstes_ereignis), aktiv = VALUES(aktiv), mutierer = VALUES(mutierer), mutiert_am = VALUES(mutiert_am);
  UPDATE blkunde k SET k.bl_periodische_auslieferung = IF(periode <> 0, 1, 0), k.mutierer = mitarbeiternr, k.mutiert_am = NOW(3)
  WHERE k.NRPAR00 = nrpar00;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Print job of a delivery (frmBLAuslieferungen, frmBLDossier, frmWatchJob)
-- ---------------------------------------------------------------------------------------------------------------

-- A document of the dossier goes out with the delivery.
CREATE PROCEDURE sp_edex_bl_set_auslieferungdokument(IN alnr INT, IN dokumentid VARCHAR(255), IN mitarbeiternr INT)
BEGIN
  INSERT INTO edex_bl_auslieferungdokument (auslieferungnr, dokumentid, teil, mutierer, erstellt_am)
  SELECT alnr, dokumentid, 0, mitarbeiternr, NOW(3) FROM DUAL
  WHERE NOT EXISTS (SELECT 1 FROM edex_bl_auslieferungdokument l WHERE l.dokumentid = dokumentid);
END//

-- The parts of the delivery's print job, in order, with their count.
CREATE PROCEDURE SP_edex_bl_get_druckjobparts(IN alnr INT)
BEGIN
  SELECT j.druckjobnr, j.status, j.anzahl_dokument,
         (SELECT COUNT(*) FROM edex_bl_druckjob x WHERE x.auslieferungnr = alnr) AS totalparts
  FROM edex_bl_druckjob j WHERE j.auslieferungnr = alnr ORDER BY j.druckjobnr;
END//

-- The documents of part teil (0 the first; -1 all parts) of the delivery.
CREATE PROCEDURE sp_edex_bl_get_druckjobdokumente(IN alnr INT, IN teil INT)
BEGIN
  SELECT v.dokumentid, v.dokumentart, v.partnernr, v.dokumenttypnr, v.erstelltam, v.bezeichnung
  FROM edex_bl_auslieferungdokument l JOIN edex_bl_dossier_v v ON v.dokumentid = l.dokumentid
  WHERE l.auslieferungnr = alnr AND (teil = -1 OR l.teil = teil)
  ORDER BY v.erstelltam;
END//

-- Status of a print job (frmWatchJob): 1 prepared, 7 preparation failed, 0 still waiting.
CREATE PROCEDURE sp_edex_bl_check_druckjob(IN druckjobnr INT, INOUT status INT, INOUT partner VARCHAR(255),
    INOUT dokumentid_quittung VARCHAR(255), INOUT alnr INT)
BEGIN
  SELECT CASE WHEN j.status = 7 THEN 7 WHEN j.status >= 2 THEN 1 ELSE 0 END, COALESCE(p.BKPAR00, ''),
         COALESCE(a.dokumentid_quittung, ''), a.auslieferungnr
  INTO status, partner, dokumentid_quittung, alnr
  FROM edex_bl_druckjob j JOIN edex_bl_auslieferung a ON a.auslieferungnr = j.auslieferungnr
  LEFT JOIN partner p ON p.NRPAR00 = a.nrpar00
  WHERE j.druckjobnr = druckjobnr;
END//

-- What frmBLAuslieferungen does with a delivery alnr: 'druckjob' (new print job: its documents in parts of 25, all to
-- print), 'gedruckt', 'ok', 'nok' (part teil printed, confirmed, failed), 'stop' (print job stopped), 'zurueck' (all
-- parts to print again), 'archiv' (receipt printed and archived: handed over; archived when all parts are printed),
-- 'loeschen' (the delivery is deleted, its documents are free again, its receipt inactive). Afterwards the delivery
-- takes the lowest status of its parts.
CREATE PROCEDURE sp_edex_bl_auslieferung_aktion(IN alnr INT, IN aktion VARCHAR(20), IN teil INT, IN mitarbeiternr INT)
BEGIN
  DECLARE v_job INT;
  DECLARE v_docs INT;
  DECLARE v_parts INT;
  DECLARE v_i INT DEFAULT 0;
  IF aktion = 'loeschen' THEN
    UPDATE dokument d JOIN edex_bl_auslieferung a ON a.dokumentid_quittung = d.dokumentid
    SET d.aktiv = 0, d.mutierer = mitarbeiternr, d.mutiertam = NOW(3) WHERE a.auslieferungnr = alnr;
    DELETE FROM edex_bl_auslieferungdokument WHERE auslieferungnr = alnr;
    DELETE FROM edex_bl_druckjob WHERE auslieferungnr = alnr;
    DELETE FROM edex_bl_auslieferung WHERE auslieferungnr = alnr;
  ELSEIF aktion = 'druckjob' THEN
    DELETE FROM edex_bl_druckjob WHERE auslieferungnr = alnr;
    UPDATE edex_bl_auslieferungdokument l
    JOIN (SELECT x.dokumentid, ROW_NUMBER() OVER (ORDER BY x.erstellt_am, x.dokumentid) AS rn
          FROM edex_bl_auslieferungdokument x WHERE x.auslieferungnr = alnr) n ON n.dokumentid = l.dokumentid
    SET l.teil = FLOOR((n.rn - 1) / 25);
    SET v_docs = (SELECT COUNT(*) FROM edex_bl_auslieferungdokument l WHERE l.auslieferungnr = alnr);
    SET v_parts = GREATEST(1, CEILING(v_docs / 25));
    WHILE v_i < v_parts DO
      INSERT INTO edex_bl_druckjob (druckjobnr, auslieferungnr, tgnummer, anzahl_dokument, aufbereitet_am, status, aktiv,
        erstellt_am, mutiert_am, mutierer, mandantnr)
      SELECT COALESCE(MAX(j.druckjobnr), 0) + 1, alnr, (SELECT m.tgnummer FROM mitarbeiter m WHERE m.mitarbeiternr = mitarbeiternr),
        (SELECT COUNT(*) FROM edex_bl_auslieferungdokument l WHERE l.auslieferungnr = alnr AND l.teil = v_i), NOW(3), 2, 1,
        NOW(3), NOW(3), mitarbeiternr, (SELECT m.mandantnr FROM mitarbeiter m WHERE m.mitarbeiternr = mitarbeiternr)
      FROM edex_bl_druckjob j;
      SET v_i = v_i + 1;
    END WHILE;
  ELSEIF aktion IN ('gedruckt', 'ok', 'nok') THEN
    SELECT j.druckjobnr INTO v_job FROM edex_bl_druckjob j WHERE j.auslieferungnr = alnr ORDER BY j.druckjobnr LIMIT 1 OFFSET teil;
    UPDATE edex_bl_druckjob j SET j.status = CASE aktion WHEN 'gedruckt' THEN IF(j.status = 4, 4, 3) WHEN 'ok' THEN 4 ELSE 2 END,
      j.gedruckt_am = IF(aktion = 'nok', NULL, COALESCE(j.gedruckt_am, NOW(3))), j.mutiert_am = NOW(3), j.mutierer = mitarbeiternr
    WHERE j.druckjobnr = v_job;
  ELSEIF aktion IN ('stop', 'zurueck') THEN
    UPDATE edex_bl_druckjob j SET j.status = IF(aktion = 'stop', 0, 2), j.gedruckt_am = NULL, j.mutiert_am = NOW(3),
      j.mutierer = mitarbeiternr
    WHERE j.auslieferungnr = alnr;
  END IF;
  IF aktion = 'archiv' THEN
    UPDATE edex_bl_auslieferung a SET a.status = IF(EXISTS (SELECT 1 FROM edex_bl_druckjob j WHERE j.auslieferungnr = alnr
      AND j.status < 4), 4, 5), a.mutiert_am = NOW(3), a.mutierer = mitarbeiternr WHERE a.auslieferungnr = alnr;
    UPDATE dokument d JOIN edex_bl_auslieferung a ON a.dokumentid_quittung = d.dokumentid
    SET d.bereit_zur_archivierung = 1 WHERE a.auslieferungnr = alnr;
  ELSEIF aktion <> 'loeschen' THEN
    UPDATE edex_bl_auslieferung a SET a.status = COALESCE((SELECT MIN(IF(j.status = 7, 0, j.status)) FROM edex_bl_druckjob j
      WHERE j.auslieferungnr = alnr), a.status), a.mutiert_am = NOW(3), a.mutierer = mitarbeiternr
    WHERE a.auslieferungnr = alnr;
  END IF;
END//

DELIMITER ;
