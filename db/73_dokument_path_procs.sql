-- Procedures of the document paths: the template tree of new documents and document packages (frmVorlagenauswahl,
-- frmVorlagenauswahl_Serienbriefe, frmDokumentpaketDefinition), the personal favourites (EDEX_Favoriten), the checks
-- and settings asked while a document is created or edited (clsDivFnkt), archive and COLD index changes
-- (clsarchivfnkt), deletion reasons and the package export. Parameters are named like the client's SqlParameters
-- without "@"; columns are always qualified, since a parameter hides a column of the same name.

-- Per document type: may be created for an EDOKA partner (interested party) (sp_dokument_edokapartnererstellung).
CREATE TABLE IF NOT EXISTS dokumenttyp_edokapartner (
  dokumenttypnr INT NOT NULL PRIMARY KEY,
  erstellt_am DATETIME(3) NULL
);
-- Per document type: for whom it is created, 0 business partner and person, 1 business partner only, 2 person only.
CREATE TABLE IF NOT EXISTS dokumenttyp_bp_person (
  dokumenttypnr INT NOT NULL PRIMARY KEY,
  typ INT NULL,
  mutiert_am DATETIME(3) NULL
);
-- Per document type: template fields left empty are dropped before the document is filled (sp_xdata_remove).
CREATE TABLE IF NOT EXISTS dokumenttyp_xdata_remove (
  dokumenttypnr INT NOT NULL PRIMARY KEY
);
-- Checks before a document of a type is created (sp_dokument_Erstrellung_Pruefung): retvalue 1 message and stop,
-- 2 message and go on, 3 yes/no question with titel (yes stops).
CREATE TABLE IF NOT EXISTS dokumenttyp_erstellungspruefung (
  pruefungnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dokumenttypnr INT NULL,
  funktion INT NULL,
  retvalue INT NULL,
  meldung VARCHAR(255) NULL,
  titel VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL
);
-- Changes of a COLD index field still to be made in the COLD archive (sp_insert_coldupdate).
CREATE TABLE IF NOT EXISTS coldupdate (
  coldupdatenr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  feldname VARCHAR(255) NULL,
  colddokumentid VARCHAR(255) NULL,
  dokumentid VARCHAR(255) NULL,
  alterwert VARCHAR(255) NULL,
  neuerwert VARCHAR(255) NULL,
  erstellt_am DATETIME(3) NULL,
  verarbeitet TINYINT(1) NULL
);
-- Document packages started by an employee (sp_register_used_dp).
CREATE TABLE IF NOT EXISTS edex_dp_verwendung (
  verwendungnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  dokumentpaketnr INT NULL,
  standard INT NULL,
  erstellt_am DATETIME(3) NULL
);

DELIMITER $$

-- ---------------------------------------------------------------------------------------------------------------
-- Template tree (clsMyDokumentart.Load_Neue_Dokumente / _Vollstaendig). Keys: DA_<dokumentartnr>, DT_<dokumenttypnr>,
-- DP_<dokumentpaketnr>; roots have ParentID DA_0. A document kind with templates is given only by its template rows
-- (bezeichnung is the kind, dt_bezeichnung the template, dokimage 2 a template, 62 a package); a kind without
-- templates of its own gets one row with dt_bezeichnung NULL. Only kinds on the way from a root to a template are
-- listed; a root kind cannot hold templates itself. Column 0 is dokumentartnr, column 4 ParentID (read_to_root reads
-- them by position); sort numbers the rows depth first, so ordering by sort puts every parent before its children.
-- A template lies under dokumentart_neuerstellung, else dokumentart_kundendossier; it is shown when active, created
-- by EDOKA and shown for creation. alle 1: every such template; alle 0: those the employee may create (a role
-- with erstellen, or system administrator) and the active standard packages. type (sp_get_Filter_NeueDokumente):
-- 0 all, 1 customer documents, 2 internal, 3 contracts, 9 Word templates (serial letters); packages only with 0.
-- favoriten 1: only templates among the employee's favourites. Each word of searchstring must occur in the template.
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS edex_vorlagenbaum$$
CREATE PROCEDURE edex_vorlagenbaum(IN p_mitarbeiternr INT, IN p_searchstring VARCHAR(255), IN p_favoriten INT, IN p_type INT,
  IN p_alle INT)
BEGIN
  DECLARE v_sysadmin INT;
  DECLARE v_rest, v_wort VARCHAR(255);
  SET p_type = COALESCE(p_type, 0);
  SET v_sysadmin = IF(EXISTS (SELECT 1 FROM mitarbeiterrolle mr JOIN rolle r ON r.rollenr = mr.rollenr
    WHERE mr.mitarbeiternr = p_mitarbeiternr AND COALESCE(mr.aktiv, 1) = 1 AND COALESCE(r.aktiv, 1) = 1
      AND COALESCE(r.sysadminrolle, 0) = 1), 1, 0);

  DROP TEMPORARY TABLE IF EXISTS tv_vorlage;
  CREATE TEMPORARY TABLE tv_vorlage AS
  SELECT COALESCE(t.dokumentart_neuerstellung, t.dokumentart_kundendossier) AS dokumentartnr,
         CAST(CONCAT('DT_', t.dokumenttypnr) AS CHAR(20)) AS schluessel, t.bezeichnung, 2 AS dokimage
  FROM dokumenttyp t LEFT JOIN office_vorlage o ON o.office_vorlagenr = t.office_vorlagenr
  WHERE COALESCE(t.aktiv, 1) = 1 AND COALESCE(t.Dokument_wird_erstellt, 0) = 1
    AND COALESCE(t.anzeigezurdokumenterstellung, 1) = 1
    AND (p_alle = 1 OR v_sysadmin = 1 OR EXISTS (SELECT 1 FROM mitarbeiterrolle mr JOIN rolle_dokumenttyp rd ON rd.rollenr = mr.rollenr
      WHERE mr.mitarbeiternr = p_mitarbeiternr AND rd.dokumenttypnr = t.dokumenttypnr AND COALESCE(mr.aktiv, 1) = 1
        AND COALESCE(rd.aktiv, 1) = 1 AND COALESCE(rd.ausschluss, 0) = 0 AND COALESCE(rd.erstellen, 0) = 1))
    AND (COALESCE(p_favoriten, 0) <> 1 OR EXISTS (SELECT 1 FROM edex_favoriten f WHERE f.mitarbeiternr = p_mitarbeiternr
      AND f.dtnr_dpnr = t.dokumenttypnr AND COALESCE(f.strukturelement, 0) = 0 AND COALESCE(f.imageindex, 0) <> 62
      AND COALESCE(f.aktiv, 1) = 1))
    AND CASE p_type WHEN 0 THEN 1 WHEN 1 THEN COALESCE(t.kundendokument, 0) = 1 WHEN 2 THEN COALESCE(t.intern, 0) = 1
      WHEN 3 THEN COALESCE(t.vertrag, 0) = 1 WHEN 9 THEN COALESCE(o.anwendungnr, 0) IN (1, 4, 5, 6, 7) ELSE 0 END
  UNION ALL
  SELECT p.dokumentartnr, CONCAT('DP_', p.dokumentpaketnr), p.bezeichnung, 62
  FROM edex_dokumentpaket p
  WHERE p_alle = 0 AND p_type = 0 AND COALESCE(p_favoriten, 0) <> 1 AND COALESCE(p.aktiv, 1) = 1
    AND COALESCE(p.individuelles_dp, 0) = 0;

  SET v_rest = TRIM(COALESCE(p_searchstring, ''));
  WHILE v_rest <> '' DO
    SET v_wort = SUBSTRING_INDEX(v_rest, ' ', 1);
    SET v_rest = TRIM(SUBSTRING(v_rest, CHAR_LENGTH(v_wort) + 2));
    DELETE FROM tv_vorlage WHERE tv_vorlage.bezeichnung NOT LIKE CONCAT('%', v_wort, '%');
  END WHILE;

  DROP TEMPORARY TABLE IF EXISTS tv_baum;
  CREATE TEMPORARY TABLE tv_baum AS
  WITH RECURSIVE b AS (
    SELECT a.dokumentartnr, 0 AS ebene,
           CAST(CONCAT(LPAD(COALESCE(a.sort, 0), 6, '0'), LPAD(a.dokumentartnr, 10, '0')) AS CHAR(1000)) AS pfad
    FROM dokumentart a WHERE COALESCE(a.parentid, 0) = 0 AND COALESCE(a.aktiv, 1) = 1
    UNION ALL
    SELECT a.dokumentartnr, b.ebene + 1, CONCAT(b.pfad, '/', LPAD(COALESCE(a.sort, 0), 6, '0'), LPAD(a.dokumentartnr, 10, '0'))
    FROM dokumentart a JOIN b ON a.parentid = b.dokumentartnr WHERE COALESCE(a.aktiv, 1) = 1 AND b.ebene < 50)
  SELECT b.dokumentartnr, b.ebene, b.pfad, a.bezeichnung, COALESCE(a.parentid, 0) AS parentid,
         COALESCE(a.imageindex, 0) AS imageindex, COALESCE(a.imageindexopen, a.imageindex, 0) AS imageindexopen,
         0 AS vorlagen, 0 AS noetig
  FROM b JOIN dokumentart a ON a.dokumentartnr = b.dokumentartnr;

  UPDATE tv_baum SET tv_baum.vorlagen = 1
  WHERE tv_baum.ebene > 0 AND tv_baum.dokumentartnr IN (SELECT v.dokumentartnr FROM tv_vorlage v);
  UPDATE tv_baum SET tv_baum.noetig = 1 WHERE tv_baum.dokumentartnr IN (
    WITH RECURSIVE n AS (
      SELECT a.dokumentartnr, a.parentid, 0 AS stufe FROM dokumentart a
      WHERE a.dokumentartnr IN (SELECT v.dokumentartnr FROM tv_vorlage v)
      UNION ALL
      SELECT a.dokumentartnr, a.parentid, n.stufe + 1 FROM dokumentart a JOIN n ON a.dokumentartnr = n.parentid WHERE n.stufe < 50)
    SELECT n.dokumentartnr FROM n);

  DROP TEMPORARY TABLE IF EXISTS tv_zeile;
  CREATE TEMPORARY TABLE tv_zeile (dokumentartnr VARCHAR(20), bezeichnung VARCHAR(255), dokumenttypnr VARCHAR(20) NULL,
    dt_bezeichnung VARCHAR(255) NULL, ParentID VARCHAR(20), pfad VARCHAR(1000), imageindex INT, imageindexopen INT, dokimage INT NULL);
  INSERT INTO tv_zeile (dokumentartnr, bezeichnung, dokumenttypnr, dt_bezeichnung, ParentID, pfad, imageindex, imageindexopen, dokimage)
  SELECT CONCAT('DA_', b.dokumentartnr), b.bezeichnung, v.schluessel, v.bezeichnung,
         IF(b.ebene = 0, 'DA_0', CONCAT('DA_', b.parentid)), b.pfad, b.imageindex, b.imageindexopen, v.dokimage
  FROM tv_vorlage v JOIN tv_baum b ON b.dokumentartnr = v.dokumentartnr WHERE b.ebene > 0;
  INSERT INTO tv_zeile (dokumentartnr, bezeichnung, dokumenttypnr, dt_bezeichnung, ParentID, pfad, imageindex, imageindexopen, dokimage)
  SELECT CONCAT('DA_', b.dokumentartnr), b.bezeichnung, NULL, NULL, IF(b.ebene = 0, 'DA_0', CONCAT('DA_', b.parentid)), b.pfad,
         b.imageindex, b.imageindexopen, NULL
  FROM tv_baum b WHERE b.noetig = 1 AND b.vorlagen = 0;

  SELECT z.dokumentartnr, z.bezeichnung, z.dokumenttypnr, z.dt_bezeichnung, z.ParentID,
         ROW_NUMBER() OVER (ORDER BY z.pfad, z.dt_bezeichnung, z.dokumenttypnr) AS sort,
         z.imageindex AS ImageIndex, z.imageindexopen AS ImageIndexOpen, z.dokimage
  FROM tv_zeile z ORDER BY sort;
  DROP TEMPORARY TABLE tv_zeile;
  DROP TEMPORARY TABLE tv_baum;
  DROP TEMPORARY TABLE tv_vorlage;
END$$

-- The templates the employee may create, and the standard packages (frmVorlagenauswahl, individual packages).
DROP PROCEDURE IF EXISTS sp_struktur_neue_dokumente$$
CREATE PROCEDURE sp_struktur_neue_dokumente(IN mitarbeiternr INT, IN searchstring VARCHAR(255), IN favoriten INT, IN `type` INT,
  INOUT iErrorCode INT)
BEGIN
  CALL edex_vorlagenbaum(mitarbeiternr, searchstring, favoriten, `type`, 0);
  SET iErrorCode = 0;
END$$

-- Every template, whoever may create it (catalogue of the standard package definition).
DROP PROCEDURE IF EXISTS edex_sp_dokumentvorlagen$$
CREATE PROCEDURE edex_sp_dokumentvorlagen(IN mitarbeiternr INT, IN searchstring VARCHAR(255), IN favoriten INT, IN `type` INT,
  INOUT iErrorCode INT)
BEGIN
  CALL edex_vorlagenbaum(mitarbeiternr, searchstring, favoriten, `type`, 1);
  SET iErrorCode = 0;
END$$

-- The filters of the template tree (Type is the value sent as @type).
DROP PROCEDURE IF EXISTS sp_get_Filter_NeueDokumente$$
CREATE PROCEDURE sp_get_Filter_NeueDokumente()
BEGIN
  SELECT 0 AS Type, 'Alle Vorlagen' AS Bezeichnung
  UNION ALL SELECT 1, 'Kundendokumente'
  UNION ALL SELECT 2, 'Interne Dokumente'
  UNION ALL SELECT 3, 'Verträge';
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Personal favourites (edex_favoriten) of an employee: two roots, "Favoriten" (image 1) and "Dokumentpakete"
-- (image 68, dp); folders are strukturelement rows (image 1, under the package root 60), entries keep the image of
-- the template tree (62 a standard package) and dtnr_dpnr. Individual packages (edex_dokumentpaket, owner, filed
-- under the favourites folder dokumentartnr) show as image 61. The roots are made when the employee has none.
-- ---------------------------------------------------------------------------------------------------------------
DROP PROCEDURE IF EXISTS edex_sp_favoriten_select$$
CREATE PROCEDURE edex_sp_favoriten_select(IN isprache INT, IN imandant INT, IN imitarbeiternr INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO edex_favoriten (bezeichnung, parentid, sort, imageindex, imageindexopen, dtnr_dpnr, dp, stddp, mitarbeiternr, aktiv,
    erstellt_am, mutiert_am, mutierer, sprache, mandantnr, strukturelement)
  SELECT v.bez, 0, v.s, v.img, v.img, 0, v.dp, 0, imitarbeiternr, 1, NOW(3), NOW(3), imitarbeiternr, isprache, imandant, 1
  FROM (SELECT 'Favoriten' AS bez, 0 AS s, 1 AS img, 0 AS dp UNION ALL SELECT 'Dokumentpakete', 1, 68, 1) v
  WHERE NOT EXISTS (SELECT 1 FROM edex_favoriten f WHERE f.mitarbeiternr = imitarbeiternr AND COALESCE(f.parentid, 0) = 0
    AND f.imageindex = v.img AND COALESCE(f.aktiv, 1) = 1);

  WITH RECURSIVE b AS (
    SELECT f.nreintrag, 0 AS ebene, CAST(CONCAT(LPAD(COALESCE(f.sort, 0), 6, '0'), LPAD(f.nreintrag, 10, '0')) AS CHAR(1000)) AS pfad
    FROM edex_favoriten f
    WHERE f.mitarbeiternr = imitarbeiternr AND COALESCE(f.parentid, 0) = 0 AND COALESCE(f.aktiv, 1) = 1
    UNION ALL
    SELECT f.nreintrag, b.ebene + 1, CONCAT(b.pfad, '/', LPAD(COALESCE(f.sort, 0), 6, '0'), LPAD(f.nreintrag, 10, '0'))
    FROM edex_favoriten f JOIN b ON f.parentid = b.nreintrag WHERE COALESCE(f.aktiv, 1) = 1 AND b.ebene < 50)
  SELECT x.Strukturnr, x.bezeichnung, x.Parentid, x.ImageIndex, x.ImageIndexOpen FROM (
    SELECT CONCAT('FS_', f.nreintrag) AS Strukturnr, f.bezeichnung, CONCAT('FS_', COALESCE(f.parentid, 0)) AS Parentid,
           COALESCE(f.imageindex, 0) AS ImageIndex, COALESCE(f.imageindexopen, f.imageindex, 0) AS ImageIndexOpen, b.pfad
    FROM b JOIN edex_favoriten f ON f.nreintrag = b.nreintrag
    UNION ALL
    SELECT CONCAT('DP_', p.dokumentpaketnr), p.bezeichnung, CONCAT('FS_', p.dokumentartnr), 61, 61,
           CONCAT(b.pfad, '/', LPAD(COALESCE(p.sort, 0), 6, '0'), 'P', LPAD(p.dokumentpaketnr, 10, '0'))
    FROM edex_dokumentpaket p JOIN b ON b.nreintrag = p.dokumentartnr
    WHERE p.owner = imitarbeiternr AND COALESCE(p.individuelles_dp, 0) = 1 AND COALESCE(p.aktiv, 1) = 1) x
  ORDER BY x.pfad;
  SET iErrorCode = 0;
END$$

-- The package root of the employee's favourites and its folders (where individual packages are filed): dokumentartnr
-- is the folder's nreintrag, the root (image 68) comes first, parents before children.
DROP PROCEDURE IF EXISTS edex_sp_favoritenhierarchie_select$$
CREATE PROCEDURE edex_sp_favoritenhierarchie_select(IN isprache INT, IN imandant INT, IN imitarbeiternr INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO edex_favoriten (bezeichnung, parentid, sort, imageindex, imageindexopen, dtnr_dpnr, dp, stddp, mitarbeiternr, aktiv,
    erstellt_am, mutiert_am, mutierer, sprache, mandantnr, strukturelement)
  SELECT v.bez, 0, v.s, v.img, v.img, 0, v.dp, 0, imitarbeiternr, 1, NOW(3), NOW(3), imitarbeiternr, isprache, imandant, 1
  FROM (SELECT 'Favoriten' AS bez, 0 AS s, 1 AS img, 0 AS dp UNION ALL SELECT 'Dokumentpakete', 1, 68, 1) v
  WHERE NOT EXISTS (SELECT 1 FROM edex_favoriten f WHERE f.mitarbeiternr = imitarbeiternr AND COALESCE(f.parentid, 0) = 0
    AND f.imageindex = v.img AND COALESCE(f.aktiv, 1) = 1);

  WITH RECURSIVE b AS (
    SELECT f.nreintrag, 0 AS ebene, CAST(CONCAT(LPAD(COALESCE(f.sort, 0), 6, '0'), LPAD(f.nreintrag, 10, '0')) AS CHAR(1000)) AS pfad
    FROM edex_favoriten f
    WHERE f.mitarbeiternr = imitarbeiternr AND COALESCE(f.parentid, 0) = 0 AND f.imageindex = 68 AND COALESCE(f.aktiv, 1) = 1
    UNION ALL
    SELECT f.nreintrag, b.ebene + 1, CONCAT(b.pfad, '/', LPAD(COALESCE(f.sort, 0), 6, '0'), LPAD(f.nreintrag, 10, '0'))
    FROM edex_favoriten f JOIN b ON f.parentid = b.nreintrag
    WHERE COALESCE(f.strukturelement, 0) = 1 AND COALESCE(f.aktiv, 1) = 1 AND b.ebene < 50)
  SELECT f.nreintrag AS dokumentartnr, f.bezeichnung, COALESCE(f.parentid, 0) AS ParentID, COALESCE(f.imageindex, 0) AS ImageIndex,
         COALESCE(f.imageindexopen, f.imageindex, 0) AS ImageIndexOpen
  FROM b JOIN edex_favoriten f ON f.nreintrag = b.nreintrag
  ORDER BY b.pfad;
  SET iErrorCode = 0;
END$$

-- The template or package number an entry of the favourites stands for.
DROP PROCEDURE IF EXISTS edex_sp_get_dtdp_key$$
CREATE PROCEDURE edex_sp_get_dtdp_key(IN nreintrag INT, INOUT `key` INT)
BEGIN
  SET `key` = (SELECT f.dtnr_dpnr FROM edex_favoriten f WHERE f.nreintrag = nreintrag);
END$$

-- Position of a moved node: idp 1 an individual package (key = dokumentpaketnr) filed under favourites folder value,
-- else a favourites entry (key = nreintrag) under value; indexnr is its place among its siblings.
DROP PROCEDURE IF EXISTS edex_sp_dokumentpaketstruktur_update$$
CREATE PROCEDURE edex_sp_dokumentpaketstruktur_update(IN `key` INT, IN `value` INT, IN indexnr INT, IN idp INT)
BEGIN
  IF COALESCE(idp, 0) = 1 THEN
    UPDATE edex_dokumentpaket p SET p.dokumentartnr = `value`, p.sort = indexnr, p.mutiert_am = NOW(3)
    WHERE p.dokumentpaketnr = `key`;
  ELSE
    UPDATE edex_favoriten f SET f.parentid = `value`, f.sort = indexnr, f.mutiert_am = NOW(3) WHERE f.nreintrag = `key`;
  END IF;
END$$

-- A favourites folder of the employee was deleted: his individual packages filed in it become inactive.
DROP PROCEDURE IF EXISTS edex_sp_dokumentpakete_inaktivieren$$
CREATE PROCEDURE edex_sp_dokumentpakete_inaktivieren(IN mitarbeiternr INT, IN dokumentartnr INT)
BEGIN
  UPDATE edex_dokumentpaket p SET p.aktiv = 0, p.mutiert_am = NOW(3), p.mutierer = mitarbeiternr
  WHERE p.dokumentartnr = dokumentartnr AND p.owner = mitarbeiternr AND COALESCE(p.individuelles_dp, 0) = 1;
END$$

-- The templates of a package, before they are written again.
DROP PROCEDURE IF EXISTS edex_sp_dokumentpaketvorlagen_delete$$
CREATE PROCEDURE edex_sp_dokumentpaketvorlagen_delete(IN dokumentpaketnr INT)
BEGIN
  DELETE v FROM edex_dokumentpaketvorlage v WHERE v.dokumentpaketnr = dokumentpaketnr;
END$$

-- An employee started a document package (std 1 a standard package).
DROP PROCEDURE IF EXISTS sp_register_used_dp$$
CREATE PROCEDURE sp_register_used_dp(IN mitarbeiternr INT, IN dpnr INT, IN std INT)
BEGIN
  INSERT INTO edex_dp_verwendung (mitarbeiternr, dokumentpaketnr, standard, erstellt_am) VALUES (mitarbeiternr, dpnr, std, NOW(3));
END$$

-- The active standard packages filed under document kind ID (export for third-party applications).
DROP PROCEDURE IF EXISTS sp_VorlagenExport_GetDokumentPaketeByEbeneID$$
CREATE PROCEDURE sp_VorlagenExport_GetDokumentPaketeByEbeneID(IN ID INT)
BEGIN
  SELECT p.dokumentpaketnr, p.bezeichnung FROM edex_dokumentpaket p
  WHERE p.dokumentartnr = ID AND COALESCE(p.aktiv, 1) = 1 AND COALESCE(p.individuelles_dp, 0) = 0
  ORDER BY p.sort, p.bezeichnung, p.dokumentpaketnr;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Creating and editing a document (clsDivFnkt)
-- ---------------------------------------------------------------------------------------------------------------
-- One row for each employee the deputy mitarbeiternr stands in for who may create documents of the type.
DROP PROCEDURE IF EXISTS sp_dokumentberechtigung_erstellungstv$$
CREATE PROCEDURE sp_dokumentberechtigung_erstellungstv(IN mitarbeiternr INT, IN partnernr INT, IN dokumenttypnr INT)
BEGIN
  SELECT DISTINCT s.mitarbeiternr FROM stellvertretung s
  JOIN mitarbeiterrolle mr ON mr.mitarbeiternr = s.mitarbeiternr AND COALESCE(mr.aktiv, 1) = 1
  JOIN rolle_dokumenttyp rd ON rd.rollenr = mr.rollenr AND rd.dokumenttypnr = dokumenttypnr AND COALESCE(rd.aktiv, 1) = 1
    AND COALESCE(rd.ausschluss, 0) = 0 AND COALESCE(rd.erstellen, 0) = 1
  WHERE s.stellvertreter = mitarbeiternr AND COALESCE(s.aktiv, 1) = 1;
END$$

-- The rights are derived when asked (SP_Dokumentberechtigung); no stored rights exist to be generated again.
DROP PROCEDURE IF EXISTS sp_dokumentberechtigung_Generate$$
CREATE PROCEDURE sp_dokumentberechtigung_Generate()
BEGIN
END$$

-- fnkt 1 allows a document type for EDOKA partners, 2 withdraws it, 3 asks (leererstellung 1 when allowed).
DROP PROCEDURE IF EXISTS sp_dokument_edokapartnererstellung$$
CREATE PROCEDURE sp_dokument_edokapartnererstellung(IN fnkt INT, IN dokumenttypnr INT, INOUT leererstellung INT)
BEGIN
  IF fnkt = 1 THEN
    INSERT IGNORE INTO dokumenttyp_edokapartner (dokumenttypnr, erstellt_am) VALUES (dokumenttypnr, NOW(3));
  ELSEIF fnkt = 2 THEN
    DELETE e FROM dokumenttyp_edokapartner e WHERE e.dokumenttypnr = dokumenttypnr;
  END IF;
  SET leererstellung = (SELECT COUNT(*) FROM dokumenttyp_edokapartner e WHERE e.dokumenttypnr = dokumenttypnr);
END$$

-- fnkt 1 stores for whom a document type is made (typ: 0 business partner and person, 1 business partner only,
-- 2 person only); fnkt 2 returns it in Retvalue (0 when not set).
DROP PROCEDURE IF EXISTS sp_dokument_edoka_BP_Person_Erstrellung$$
CREATE PROCEDURE sp_dokument_edoka_BP_Person_Erstrellung(IN fnkt INT, IN typ INT, IN Dokumenttyp INT, INOUT Retvalue INT)
BEGIN
  IF fnkt = 1 THEN
    INSERT INTO dokumenttyp_bp_person (dokumenttypnr, typ, mutiert_am) VALUES (Dokumenttyp, typ, NOW(3))
    ON DUPLICATE KEY UPDATE dokumenttyp_bp_person.typ = typ, dokumenttyp_bp_person.mutiert_am = NOW(3);
  END IF;
  SET Retvalue = COALESCE((SELECT b.typ FROM dokumenttyp_bp_person b WHERE b.dokumenttypnr = Dokumenttyp), 0);
END$$

-- The check asked before a document of the type is created (funktion 1 on creation): retvalue 0 none, else the
-- stored message (1 stop, 2 go on, 3 question).
DROP PROCEDURE IF EXISTS sp_dokument_Erstrellung_Pruefung$$
CREATE PROCEDURE sp_dokument_Erstrellung_Pruefung(IN funktion INT, IN dokumenttyp INT, IN partnernr INT, IN mitarbeiter INT,
  INOUT retvalue INT, INOUT retmessage VARCHAR(255), INOUT rettitle VARCHAR(255))
BEGIN
  DECLARE v_nr INT;
  SET v_nr = (SELECT MIN(p.pruefungnr) FROM dokumenttyp_erstellungspruefung p
              WHERE p.dokumenttypnr = dokumenttyp AND p.funktion = funktion AND COALESCE(p.aktiv, 1) = 1);
  SET retvalue = COALESCE((SELECT p.retvalue FROM dokumenttyp_erstellungspruefung p WHERE p.pruefungnr = v_nr), 0);
  SET retmessage = COALESCE((SELECT p.meldung FROM dokumenttyp_erstellungspruefung p WHERE p.pruefungnr = v_nr), '');
  SET rettitle = COALESCE((SELECT p.titel FROM dokumenttyp_erstellungspruefung p WHERE p.pruefungnr = v_nr), '');
END$$

-- A partner can be sent documents when he has a delivery address: result '1', else '0'.
DROP PROCEDURE IF EXISTS sp_check_versandfaehigkeit$$
CREATE PROCEDURE sp_check_versandfaehigkeit(IN nrpar00 INT, INOUT result VARCHAR(22))
BEGIN
  SET result = IF(EXISTS (SELECT 1 FROM edoka_adressen a WHERE a.nrpar00 = nrpar00
                            AND CONCAT(COALESCE(a.adresszeile1, ''), COALESCE(a.adresszeile2, ''), COALESCE(a.adresszeile3, '')) <> '')
                  OR EXISTS (SELECT 1 FROM partner_hauptadresse h WHERE h.NRPAR00 = nrpar00), '1', '0');
END$$

-- Resultat 1: template fields left empty are dropped for this document type.
DROP PROCEDURE IF EXISTS sp_xdata_remove$$
CREATE PROCEDURE sp_xdata_remove(IN dokumenttypnr INT, INOUT Resultat INT)
BEGIN
  SET Resultat = IF(EXISTS (SELECT 1 FROM dokumenttyp_xdata_remove x WHERE x.dokumenttypnr = dokumenttypnr), 1, 0);
END$$

-- Frees the documents the employee still holds open for editing.
DROP PROCEDURE IF EXISTS sp_deldokinuse$$
CREATE PROCEDURE sp_deldokinuse(IN mitarbeiternr INT)
BEGIN
  DELETE b FROM dokument_in_bearbeitung b WHERE b.mitarbeiternr = mitarbeiternr;
END$$

-- The id under which a scanned document is stored (column 0).
DROP PROCEDURE IF EXISTS sp_get_canonid$$
CREATE PROCEDURE sp_get_canonid(IN dokumentid VARCHAR(255))
BEGIN
  SELECT d.dokumentid AS canondokumentid FROM dokument d WHERE d.dokumentid = dokumentid;
END$$

-- The physical archive of a document's type (one row, empty texts when there is none).
DROP PROCEDURE IF EXISTS sp_get_archivinfo$$
CREATE PROCEDURE sp_get_archivinfo(IN dokumentid VARCHAR(22))
BEGIN
  SELECT COALESCE(MAX(a.bezeichnung), '') AS Archiv, COALESCE(MAX(a.beschreibung), '') AS ArchivKZ
  FROM dokument d JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  JOIN physischesarchiv a ON a.physischesarchivnr = t.physisches_archiv
  WHERE d.dokumentid = dokumentid;
END$$

-- The active reasons of a kind (frmLoeschgrund: Grund shown, grundnr value).
DROP PROCEDURE IF EXISTS sp_get_grund$$
CREATE PROCEDURE sp_get_grund(IN grundtyp INT)
BEGIN
  SELECT g.grundnr, g.grund, g.grundtyp, g.erstellt_am, g.mutiert_am, g.mutierer, g.aktiv, g.mandantnr FROM grund g
  WHERE g.grundtyp = grundtyp AND COALESCE(g.aktiv, 1) = 1 ORDER BY g.grundnr;
END$$

-- ---------------------------------------------------------------------------------------------------------------
-- Archive (clsarchivfnkt)
-- ---------------------------------------------------------------------------------------------------------------
-- istarchiviert 1 when the document is archived; bdrarchiviert 1 when its conditional-return document is;
-- blarchiviert 1 when it is archived in the bank-retained dossier. bldelete (asked for a deletion) changes nothing.
DROP PROCEDURE IF EXISTS sp_dokument_bereits_archiviert$$
CREATE PROCEDURE sp_dokument_bereits_archiviert(IN dokumentid VARCHAR(22), INOUT istarchiviert INT, INOUT bdrarchiviert INT,
  INOUT blarchiviert INT, IN bldelete INT)
BEGIN
  SET istarchiviert = IF(EXISTS (SELECT 1 FROM dokument d WHERE d.dokumentid = dokumentid
    AND (COALESCE(d.ausgangsarchiviert, 0) = 1 OR COALESCE(d.eingangsarchiviert, 0) = 1)), 1, 0);
  SET bdrarchiviert = IF(EXISTS (SELECT 1 FROM dokument d JOIN dokument r ON r.dokumentid = d.bedrdokumentid
    WHERE d.dokumentid = dokumentid AND (COALESCE(r.ausgangsarchiviert, 0) = 1 OR COALESCE(r.eingangsarchiviert, 0) = 1)), 1, 0);
  SET blarchiviert = IF(istarchiviert = 1 AND EXISTS (SELECT 1 FROM dokument d WHERE d.dokumentid = dokumentid
    AND COALESCE(d.bldossier, 0) = 1), 1, 0);
END$$

-- An archived document gets a new key: the document and everything kept under its key move to dokumentidneu.
DROP PROCEDURE IF EXISTS sp_change_dokumentid$$
CREATE PROCEDURE sp_change_dokumentid(IN dokumentidalt VARCHAR(22), IN dokumentidneu VARCHAR(22))
BEGIN
  UPDATE dokument d SET d.dokumentid = dokumentidneu WHERE d.dokumentid = dokumentidalt;
  UPDATE doks k SET k.DokumentID = dokumentidneu WHERE k.DokumentID = dokumentidalt;
  UPDATE dokumentcoldindexwert c SET c.dokumentid = dokumentidneu WHERE c.dokumentid = dokumentidalt;
  UPDATE dokumentinfo_wert w SET w.dokumentid = dokumentidneu WHERE w.dokumentid = dokumentidalt;
  UPDATE statushistory s SET s.dokumentid = dokumentidneu WHERE s.dokumentid = dokumentidalt;
  UPDATE notizen n SET n.dokumentid = dokumentidneu WHERE n.dokumentid = dokumentidalt;
  UPDATE dokumentfunktionsgruppe g SET g.dokumentid = dokumentidneu WHERE g.dokumentid = dokumentidalt;
  UPDATE dokumentzuordnungen z SET z.dokumentid = dokumentidneu WHERE z.dokumentid = dokumentidalt;
  UPDATE barcodeetikette b SET b.dokumentid = dokumentidneu WHERE b.dokumentid = dokumentidalt;
  UPDATE dokument_in_bearbeitung i SET i.dokumentid = dokumentidneu WHERE i.dokumentid = dokumentidalt;
END$$

-- The COLD index values of a document, before they are written again.
DROP PROCEDURE IF EXISTS sp_delete_dokumentcoldindexwert$$
CREATE PROCEDURE sp_delete_dokumentcoldindexwert(IN dokumentid VARCHAR(22))
BEGIN
  DELETE c FROM dokumentcoldindexwert c WHERE c.dokumentid = dokumentid;
END$$

-- A COLD index field (feldname) of COLD document colddokumentid changes from alterwert to neuerwert.
DROP PROCEDURE IF EXISTS sp_insert_coldupdate$$
CREATE PROCEDURE sp_insert_coldupdate(IN feldname VARCHAR(255), IN colddokumentid VARCHAR(255), IN dokumentid VARCHAR(255),
  IN alterwert VARCHAR(255), IN neuerwert VARCHAR(255))
BEGIN
  INSERT INTO coldupdate (feldname, colddokumentid, dokumentid, alterwert, neuerwert, erstellt_am, verarbeitet)
  VALUES (feldname, colddokumentid, dokumentid, alterwert, neuerwert, NOW(3), 0);
END$$

DELIMITER ;
