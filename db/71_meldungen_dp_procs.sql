-- Messages (frmMeldungen, frmMessageWeiterleitung, DivFnkt.Check_MessageTimer, Statushandling), problem documents
-- and hints (DivFnkt.check_doc2, frmHinweismeldung), partner merges (frmPartnerzusammenlegung) and document packages
-- (frmDokumentpaketuebersicht, frmOffeneDPInstanzen, the package menu). Parameters are named like the client's
-- SqlParameters without "@"; columns are always qualified, since a parameter hides a column of the same name.
-- A message's status for its recipient: 1 unread, 2 read, 3 deleted; its sender sees it as 4 (sent).

CREATE TABLE IF NOT EXISTS message (
  messagenr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  absender INT NULL,
  empfaenger INT NULL,
  titel VARCHAR(1024) NULL,
  meldung VARCHAR(4000) NULL,
  dokumentid VARCHAR(22) NULL,
  status INT NULL,
  weiterleiten INT NULL,
  typ INT NULL,
  absender_geloescht TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL
);

-- Partner merges announced by the host: the documents of partner nrpar00_alt go to nrpar00_neu.
CREATE TABLE IF NOT EXISTS partnerzusammenlegung (
  nreintrag INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nrpar00_alt INT NULL,
  nrpar00_neu INT NULL,
  erstellt_am DATETIME(3) NULL,
  erledigt TINYINT(1) NULL,
  erledigt_am DATETIME(3) NULL,
  mitarbeiternr INT NULL
);

-- Column titles of the message list (a column without a spalten row is hidden; status shows as a picture).
INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext, aktiv,
  erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 710000 + v.r, 'message', v.c, v.s, 1, 0, v.b, v.r, '', 1, NOW(3), NOW(3), 0, 1 FROM (
  SELECT 'status' AS c, 'Status' AS s, 45 AS b, 1 AS r
  UNION ALL SELECT 'titel', 'Betreff', 300, 2 UNION ALL SELECT 'absender', 'Von', 160, 3
  UNION ALL SELECT 'empfaenger', 'An', 160, 4 UNION ALL SELECT 'erstellt_am', 'Datum', 130, 5) v;

DELIMITER //

-- The messages of the employee: typ 1 unread, 2 read, 3 deleted, 4 sent, 99 all received and sent (not deleted).
-- Column 0 is the status (frmMeldungen shows it as a picture).
DROP PROCEDURE IF EXISTS SP_message_getmessage//
CREATE PROCEDURE SP_message_getmessage(IN mitarbeiternr INT, IN typ INT)
BEGIN
  SELECT x.status, x.titel, x.absender, x.empfaenger, x.erstellt_am, x.meldung, x.dokumentid, x.messagenr FROM (
    SELECT m.status, m.titel, CONCAT_WS(' ', a.vorname, a.name) AS absender, CONCAT_WS(' ', e.vorname, e.name) AS empfaenger,
           m.erstellt_am, m.meldung, IFNULL(m.dokumentid, '') AS dokumentid, m.messagenr
    FROM message m
    LEFT JOIN mitarbeiter a ON a.mitarbeiternr = m.absender
    LEFT JOIN mitarbeiter e ON e.mitarbeiternr = m.empfaenger
    WHERE m.empfaenger = mitarbeiternr AND (m.status = typ OR (typ = 99 AND m.status <> 3))
    UNION ALL
    SELECT 4, m.titel, CONCAT_WS(' ', a.vorname, a.name), CONCAT_WS(' ', e.vorname, e.name),
           m.erstellt_am, m.meldung, IFNULL(m.dokumentid, ''), m.messagenr
    FROM message m
    LEFT JOIN mitarbeiter a ON a.mitarbeiternr = m.absender
    LEFT JOIN mitarbeiter e ON e.mitarbeiternr = m.empfaenger
    WHERE m.absender = mitarbeiternr AND typ IN (4, 99) AND IFNULL(m.absender_geloescht, 0) = 0) x
  ORDER BY x.erstellt_am DESC, x.messagenr DESC;
END//

-- Changes the recipient's status of a message the employee received himself or as deputy (2 read, 1 unread,
-- 3 deleted); deleting a message he sent only takes it out of his sent list.
DROP PROCEDURE IF EXISTS sp_message_status//
CREATE PROCEDURE sp_message_status(IN mitarbeiternr INT, IN messagenr INT, IN status INT)
BEGIN
  UPDATE message m SET m.status = status, m.mutiert_am = NOW(3)
  WHERE m.messagenr = messagenr AND (m.empfaenger = mitarbeiternr OR EXISTS(SELECT 1 FROM stellvertretung s
    WHERE s.mitarbeiternr = m.empfaenger AND s.stellvertreter = mitarbeiternr AND IFNULL(s.aktiv, 1) = 1));
  IF status = 3 THEN
    UPDATE message m SET m.absender_geloescht = 1, m.mutiert_am = NOW(3)
    WHERE m.messagenr = messagenr AND m.absender = mitarbeiternr AND m.empfaenger <> mitarbeiternr;
  END IF;
END//

DROP PROCEDURE IF EXISTS SP_message_setgelesen//
CREATE PROCEDURE SP_message_setgelesen(IN mitarbeiternr INT, IN messagenr INT)
BEGIN
  CALL sp_message_status(mitarbeiternr, messagenr, 2);
END//

DROP PROCEDURE IF EXISTS SP_message_setungelesen//
CREATE PROCEDURE SP_message_setungelesen(IN mitarbeiternr INT, IN messagenr INT)
BEGIN
  CALL sp_message_status(mitarbeiternr, messagenr, 1);
END//

DROP PROCEDURE IF EXISTS SP_message_setgeloescht//
CREATE PROCEDURE SP_message_setgeloescht(IN mitarbeiternr INT, IN messagenr INT)
BEGIN
  CALL sp_message_status(mitarbeiternr, messagenr, 3);
END//

-- A new message; status 0 (new) arrives as unread.
DROP PROCEDURE IF EXISTS SP_message_insert//
CREATE PROCEDURE SP_message_insert(IN absender INT, IN empfaenger INT, IN betreff VARCHAR(1024), IN meldung VARCHAR(4000),
  IN dokumentid VARCHAR(22), IN status INT, IN weiterleiten INT, IN typ INT)
BEGIN
  INSERT INTO message (absender, empfaenger, titel, meldung, dokumentid, status, weiterleiten, typ, absender_geloescht, erstellt_am)
  VALUES (absender, empfaenger, betreff, meldung, NULLIF(dokumentid, ''), IF(IFNULL(status, 0) = 0, 1, status), weiterleiten,
          typ, 0, NOW(3));
END//

-- The partner of a message's document and the document kind its hit list opens it under.
DROP PROCEDURE IF EXISTS SP_message_getPartner_Profil//
CREATE PROCEDURE SP_message_getPartner_Profil(IN dokumentid VARCHAR(22), IN mitarbeiternr INT)
BEGIN
  SELECT d.nrpar00 AS NRPAR00, IFNULL(t.dokumentart_kundendossier, 0) AS dokumentart
  FROM dokument d LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  WHERE d.dokumentid = dokumentid;
END//

-- The employee himself and the employees he is deputy for (whose messages he may read).
DROP PROCEDURE IF EXISTS SP_message_getstellvertreter//
CREATE PROCEDURE SP_message_getstellvertreter(IN mitarbeiternr INT)
BEGIN
  SELECT m.mitarbeiternr, CONCAT_WS(' ', m.name, m.vorname) AS Mitarbeiter, 0 AS sort FROM mitarbeiter m
  WHERE m.mitarbeiternr = mitarbeiternr
  UNION
  SELECT m.mitarbeiternr, CONCAT_WS(' ', m.name, m.vorname), 1 FROM stellvertretung s
  JOIN mitarbeiter m ON m.mitarbeiternr = s.mitarbeiternr
  WHERE s.stellvertreter = mitarbeiternr AND IFNULL(s.aktiv, 1) = 1 AND IFNULL(m.aktiv, 1) = 1
  ORDER BY sort, Mitarbeiter;
END//

-- The active employees a message can go to.
DROP PROCEDURE IF EXISTS SP_message_getmitarbeiter//
CREATE PROCEDURE SP_message_getmitarbeiter()
BEGIN
  SELECT m.mitarbeiternr, CONCAT_WS(' ', m.name, m.vorname) AS mitarbeiter FROM mitarbeiter m
  WHERE IFNULL(m.aktiv, 1) = 1 ORDER BY m.name, m.vorname;
END//

-- 1 when the employee can receive messages (an active employee), else 0.
DROP PROCEDURE IF EXISTS sp_check_MeldungVersand//
CREATE PROCEDURE sp_check_MeldungVersand(IN iMANR INT, INOUT iResult INT)
BEGIN
  SET iResult = IF(EXISTS(SELECT 1 FROM mitarbeiter m WHERE m.mitarbeiternr = iMANR AND IFNULL(m.aktiv, 1) = 1), 1, 0);
END//

-- Documents the employee created from an Office template that have no stored file (doks) although nobody edits
-- them any more (DivFnkt.check_doc2).
DROP PROCEDURE IF EXISTS sp_check_doc//
CREATE PROCEDURE sp_check_doc(IN mitarbeiternr INT)
BEGIN
  SELECT d.nrpar00, IFNULL(p.BKPAR00, '') AS bkpar00, d.dokumentid, IFNULL(t.bezeichnung, '') AS bezeichnung,
         DATE_FORMAT(d.erstelltam, '%d.%m.%Y %H:%i') AS erstelltam
  FROM dokument d
  JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr AND IFNULL(t.office_vorlagenr, 0) > 0
  LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
  WHERE d.ersteller = mitarbeiternr AND IFNULL(d.aktiv, 1) = 1 AND NOT EXISTS (SELECT 1 FROM barcodeetikette e WHERE e.dokumentid = d.dokumentid)
    AND d.erstelltam < NOW(3) - INTERVAL 10 MINUTE
    AND NOT EXISTS(SELECT 1 FROM doks k WHERE k.DokumentID = d.dokumentid)
    AND NOT EXISTS(SELECT 1 FROM dokument_in_bearbeitung b WHERE b.dokumentid = d.dokumentid)
  ORDER BY d.erstelltam;
END//

-- The hints 1-11 of a profile (profil.hw1-hw11, 1 = not to be shown again): fnkt 0 asks whether hint hinweisnr is
-- shown (showit 1), fnkt 1 switches it off.
DROP PROCEDURE IF EXISTS sp_show_hinweismeldung//
CREATE PROCEDURE sp_show_hinweismeldung(IN profilnr INT, IN hinweisnr INT, IN fnkt INT, INOUT showit INT)
BEGIN
  IF fnkt = 1 THEN
    UPDATE profil p SET
      p.hw1 = IF(hinweisnr = 1, 1, p.hw1), p.hw2 = IF(hinweisnr = 2, 1, p.hw2), p.hw3 = IF(hinweisnr = 3, 1, p.hw3),
      p.hw4 = IF(hinweisnr = 4, 1, p.hw4), p.hw5 = IF(hinweisnr = 5, 1, p.hw5), p.hw6 = IF(hinweisnr = 6, 1, p.hw6),
      p.hw7 = IF(hinweisnr = 7, 1, p.hw7), p.hw8 = IF(hinweisnr = 8, 1, p.hw8), p.hw9 = IF(hinweisnr = 9, 1, p.hw9),
      p.hw10 = IF(hinweisnr = 10, 1, p.hw10), p.hw11 = IF(hinweisnr = 11, 1, p.hw11)
    WHERE p.profilnr = profilnr;
    SET showit = 0;
  ELSE
    SET showit = IFNULL((SELECT IF(IFNULL(ELT(hinweisnr, p.hw1, p.hw2, p.hw3, p.hw4, p.hw5, p.hw6, p.hw7, p.hw8, p.hw9,
      p.hw10, p.hw11), 0) = 1, 0, 1) FROM profil p WHERE p.profilnr = profilnr), 1);
  END IF;
END//

-- 1 when the employee may merge partners (a function group with Partnerzusammenlegung) and merges wait.
DROP PROCEDURE IF EXISTS sp_check_partnerzusammenlegung//
CREATE PROCEDURE sp_check_partnerzusammenlegung(IN mitarbeiternr INT, INOUT partnerzusammenlegung INT)
BEGIN
  SET partnerzusammenlegung = IF(EXISTS(SELECT 1 FROM mitarbeiter_funktionsgruppe mf
      JOIN funktionsgruppe f ON f.funktionsgruppenr = mf.funktionsgruppenr AND IFNULL(f.aktiv, 1) = 1
      WHERE mf.mitarbeiternr = mitarbeiternr AND IFNULL(mf.aktiv, 1) = 1 AND f.Partnerzusammenlegung = 1)
    AND EXISTS(SELECT 1 FROM partnerzusammenlegung z WHERE IFNULL(z.erledigt, 0) = 0), 1, 0);
END//

-- The waiting partner merges with the number of documents each moves.
DROP PROCEDURE IF EXISTS sp_partnerzusammenlegung_select//
CREATE PROCEDURE sp_partnerzusammenlegung_select()
BEGIN
  SELECT z.nreintrag, z.nrpar00_alt AS `Partner alt`, IFNULL(a.BKPAR00, '') AS `Kurzbezeichnung alt`,
         z.nrpar00_neu AS `Partner neu`, IFNULL(n.BKPAR00, '') AS `Kurzbezeichnung neu`,
         (SELECT COUNT(*) FROM dokument d WHERE d.nrpar00 = z.nrpar00_alt) AS Dokumente, z.erstellt_am AS `Gemeldet am`
  FROM partnerzusammenlegung z
  LEFT JOIN partner a ON a.NRPAR00 = z.nrpar00_alt
  LEFT JOIN partner n ON n.NRPAR00 = z.nrpar00_neu
  WHERE IFNULL(z.erledigt, 0) = 0
  ORDER BY z.erstellt_am, z.nreintrag;
END//

-- Carries out a merge: the old partner's documents go to the new partner; the merge is done.
DROP PROCEDURE IF EXISTS sp_partnerzusammenlegung//
CREATE PROCEDURE sp_partnerzusammenlegung(IN nreintrag INT, IN mitarbeiternr INT)
BEGIN
  DECLARE v_alt INT;
  DECLARE v_neu INT;
  SELECT z.nrpar00_alt, z.nrpar00_neu INTO v_alt, v_neu FROM partnerzusammenlegung z
  WHERE z.nreintrag = nreintrag AND IFNULL(z.erledigt, 0) = 0;
  IF v_alt IS NOT NULL AND v_neu IS NOT NULL THEN
    UPDATE dokument d SET d.nrpar00 = v_neu, d.mutierer = mitarbeiternr, d.mutiertam = NOW(3) WHERE d.nrpar00 = v_alt;
    UPDATE partnerzusammenlegung z SET z.erledigt = 1, z.erledigt_am = NOW(3), z.mitarbeiternr = mitarbeiternr
    WHERE z.nreintrag = nreintrag;
  END IF;
END//

-- The templates of a document package, in their order; dtaktiv 0 when the template or its document type is inactive.
DROP PROCEDURE IF EXISTS edex_sp_dokumentpaketvorlagen_select//
CREATE PROCEDURE edex_sp_dokumentpaketvorlagen_select(IN dokumentpaketnr INT)
BEGIN
  SELECT v.dokumentpaketvorlagenr, v.dokumenttypnr, IFNULL(t.bezeichnung, '') AS doktypbezeichnung,
         IF(IFNULL(v.aktiv, 1) = 1 AND IFNULL(t.aktiv, 1) = 1, 1, 0) AS dtaktiv, IFNULL(v.zwingend, 0) AS zwingend,
         IFNULL(v.imageindex, 0) AS imageindex, v.sort
  FROM edex_dokumentpaketvorlage v LEFT JOIN dokumenttyp t ON t.dokumenttypnr = v.dokumenttypnr
  WHERE v.dokumentpaketnr = dokumentpaketnr
  ORDER BY v.sort, v.dokumentpaketvorlagenr;
END//

-- The document packages of the tenant for the overview: all (mitarbeiternr 0), the employee's individual ones
-- (individuelles_dp 1), or the common ones and his own.
DROP PROCEDURE IF EXISTS edex_sp_dokumentpakete_select//
CREATE PROCEDURE edex_sp_dokumentpakete_select(IN mitarbeiternr INT, IN mandantnr INT, IN individuelles_dp INT)
BEGIN
  SELECT d.dokumentpaketnr, d.bezeichnung AS Bezeichnung, d.beschreibung AS Beschreibung,
         IFNULL(d.individuelles_dp, 0) AS Individuell, CONCAT_WS(' ', m.name, m.vorname) AS Eigentuemer,
         IFNULL(d.aktiv, 1) AS Aktiv, d.erstellt_am AS `Erstellt am`, d.mutiert_am AS `Mutiert am`, d.wichtigehinweise AS Hinweise
  FROM edex_dokumentpaket d LEFT JOIN mitarbeiter m ON m.mitarbeiternr = d.owner
  WHERE d.mandantnr = mandantnr
    AND (mitarbeiternr = 0
      OR (individuelles_dp = 1 AND IFNULL(d.individuelles_dp, 0) = 1 AND d.owner = mitarbeiternr)
      OR (individuelles_dp = 0 AND (IFNULL(d.individuelles_dp, 0) = 0 OR d.owner = mitarbeiternr)))
  ORDER BY IFNULL(d.individuelles_dp, 0) DESC, d.sort, d.bezeichnung;
END//

-- The employee's package instances that still lack documents (fewer created types in hacken than the package's
-- types in dokumentpaketnummern, both lists separated by ";").
DROP PROCEDURE IF EXISTS edex_sp_dpinstanzen_select//
CREATE PROCEDURE edex_sp_dpinstanzen_select(IN mitarbeiternr INT)
BEGIN
  SELECT i.nreintrag, i.Dokumentpaketnr, IFNULL(d.bezeichnung, '') AS Dokumentpaket, i.nrpar00 AS Partner,
         IFNULL(p.BKPAR00, '') AS Kurzbezeichnung, i.erstellt_am AS `Erstellt am`, i.dokumentpaketnummern, i.hacken,
         i.Profilnr, IFNULL(i.IndividuellesDP, 0) AS IndividuellesDP
  FROM edex_dpinstanz i
  LEFT JOIN edex_dokumentpaket d ON d.dokumentpaketnr = i.Dokumentpaketnr
  LEFT JOIN partner p ON p.NRPAR00 = i.nrpar00
  WHERE i.mitarbeiternr = mitarbeiternr
    AND IF(IFNULL(i.hacken, '') = '', 0, LENGTH(i.hacken) - LENGTH(REPLACE(i.hacken, ';', '')) + 1)
      < IF(IFNULL(i.dokumentpaketnummern, '') = '', 0, LENGTH(i.dokumentpaketnummern) - LENGTH(REPLACE(i.dokumentpaketnummern, ';', '')) + 1)
  ORDER BY i.erstellt_am, i.nreintrag;
END//

-- The types created so far of a package instance.
DROP PROCEDURE IF EXISTS edex_sp_dpinstanz_update//
CREATE PROCEDURE edex_sp_dpinstanz_update(IN nreintrag INT, IN hacken VARCHAR(255))
BEGIN
  UPDATE edex_dpinstanz i SET i.hacken = hacken WHERE i.nreintrag = nreintrag;
END//

-- Removes a package instance and the Avaloq values kept for it.
DROP PROCEDURE IF EXISTS edex_sp_dpinstanz_delete//
CREATE PROCEDURE edex_sp_dpinstanz_delete(IN nreintrag INT)
BEGIN
  DELETE w FROM edex_dpinstanz_avqwerte w WHERE w.edex_dp_instanznr = nreintrag;
  DELETE i FROM edex_dpinstanz i WHERE i.nreintrag = nreintrag;
END//

DELIMITER ;
