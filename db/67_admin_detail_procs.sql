-- Employees with their teams and functions (frmDomainMitarbeiter), one document type (frmDomainDokumenttypDetail) and
-- role <-> document type (frmRolleDokumentTyp): the procedures of their adapters and classes that no other file holds.
-- Parameters are named like the client's SqlParameters without "@"; columns are qualified, since a parameter hides a
-- column of the same name. @Fokus 1 selects links by the left (first) key, 2 by the right one.

-- Document types allowed to be created empty (sp_dokument_leererstellung, the list's menu items 9/10).
CREATE TABLE IF NOT EXISTS dokumenttyp_leererstellung (
  dokumenttypnr INT NOT NULL,
  erstellt_am DATETIME(3) NULL,
  PRIMARY KEY (dokumenttypnr)
);

-- Column titles of the tables these forms show (a column without a spalten row is hidden).
INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext,
                     aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 670000 + ROW_NUMBER() OVER (ORDER BY c.TABLE_NAME, c.ORDINAL_POSITION), c.TABLE_NAME, c.COLUMN_NAME, c.COLUMN_NAME,
       IF(c.ORDINAL_POSITION = 1, 1, 0), IF(c.COLUMN_TYPE = 'tinyint(1)', 1, 0), 100, c.ORDINAL_POSITION, '', 1, NOW(3),
       NOW(3), 0, 1
FROM information_schema.COLUMNS c
WHERE c.TABLE_SCHEMA = DATABASE()
  AND c.TABLE_NAME IN ('mitarbeiter', 'team', 'teammitarbeiter', 'funktionsgruppe', 'mitarbeiter_funktionsgruppe',
                       'dokumenttyp', 'rolle_dokumenttyp', 'vorlagenfeld', 'vorlagenfeldbezeichnung', 'status',
                       'dokumentstatus_rolle', 'dokumentindexmutation', 'dokumentaufhebung')
  AND NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = c.TABLE_NAME AND s.tabellenspalte = c.COLUMN_NAME);

-- Closing the document type with an unsaved status assignment (frmDomainDokumenttypDetail.Check_Status).
INSERT IGNORE INTO meldungstexte (meldungstextnr, sprache, inhalt, Beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
VALUES (238, 1, 'Die Statuszuordnung des Dokumenttyps ist geändert, aber nicht gespeichert. Bitte speichern oder über "Schliessen" verwerfen.',
        'Dokumenttyp', 1, NOW(3), NOW(3), 0, 1);

-- The plainest entries the document type's lists and structure need: the structure roots (Mnu* of frmRolleDokumentTyp
-- ask for roots 1-4), a COLD folder with its index fields, a physical archive, an object name, a team and a function group.
-- An index field's bezeichnung names its column of dokumentcoldindexwert; the hit list fills 7 (status), 10 (COLD key)
-- and 11 (batch number) from the archived version.
INSERT IGNORE INTO dokumentart (dokumentartnr, bezeichnung, parentid, sort, imageindex, imageindexopen, beschreibung, mandantnr, sprache, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'Gesamtstruktur', 0, 1, 0, 0, '', 1, 1, 1, NOW(3), NOW(3), 0),
       (2, 'Kundendossier', 0, 2, 0, 0, '', 1, 1, 1, NOW(3), NOW(3), 0),
       (3, 'Host-Dokumente', 0, 3, 0, 0, '', 1, 1, 1, NOW(3), NOW(3), 0),
       (4, 'Neuerstellung', 0, 4, 0, 0, '', 1, 1, 1, NOW(3), NOW(3), 0),
       (5, 'Korrespondenz', 2, 1, 0, 0, '', 1, 1, 1, NOW(3), NOW(3), 0),
       (6, 'Verträge', 4, 1, 0, 0, '', 1, 1, 1, NOW(3), NOW(3), 0);
INSERT IGNORE INTO cold_folder (cold_foldernr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'Standard', '', 1, 1, NOW(3), NOW(3), 0);
INSERT IGNORE INTO cold_indexfeld (indexfeldnr, bezeichnung, beschreibung, format, durch_edoka_befuellt, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'NRPAR00', 'Partner-Nr', '', 1, 1, 1, NOW(3), NOW(3), 0), (2, 'BKPAR00', 'Partner', '', 1, 1, 1, NOW(3), NOW(3), 0),
       (3, 'NAVVG00', 'VV-Nr', '', 1, 1, 1, NOW(3), NOW(3), 0), (4, 'BEBEZ00', 'Bezeichnung', '', 1, 1, 1, NOW(3), NOW(3), 0),
       (5, 'DMSTA01', 'Statusdatum', '', 1, 1, 1, NOW(3), NOW(3), 0), (6, 'BEDAT00', 'Archivdatum', '', 1, 1, 1, NOW(3), NOW(3), 0),
       (7, 'BESTA00', 'Status', '', 1, 1, 1, NOW(3), NOW(3), 0), (8, 'BEORT00', 'Ablageort', '', 1, 1, 1, NOW(3), NOW(3), 0),
       (9, 'BEGSF00', 'Geschäftsfall', '', 1, 1, 1, NOW(3), NOW(3), 0), (10, 'NRDOC00', 'COLD-Dokument-Nr', '', 1, 1, 1, NOW(3), NOW(3), 0),
       (11, 'NRSTA00', 'Stapel-Nr', '', 1, 1, 1, NOW(3), NOW(3), 0), (12, 'BEUSR00', 'Benutzer', '', 1, 1, 1, NOW(3), NOW(3), 0),
       (13, 'BERES03', 'Reserve', '', 1, 1, 1, NOW(3), NOW(3), 0);
INSERT IGNORE INTO coldindex (coldindexnr, bezeichnung, beschreibung, zwingend, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, cold_indexfeldnr, cold_foldernr)
SELECT f.indexfeldnr, f.beschreibung, '', 0, 1, 1, NOW(3), NOW(3), 0, f.indexfeldnr, 1 FROM cold_indexfeld f;
INSERT IGNORE INTO physischesarchiv (physischesarchivnr, bezeichnung, beschreibung, sprache, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'Zentralarchiv', 'ZA', '1', '1', 1, NOW(3), NOW(3), 0);
INSERT IGNORE INTO objektbezeichnung (objektbezeichnungnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'Dokument', '', 1, 1, NOW(3), NOW(3), 0);
INSERT IGNORE INTO team (teamnr, bezeichnung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'Team 1', 1, 1, NOW(3), NOW(3), 0);
INSERT IGNORE INTO funktionsgruppe (funktionsgruppenr, bezeichnung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
VALUES (1, 'Sachbearbeitung', 1, 1, NOW(3), NOW(3), 0);

DELIMITER //

-- ---------------------------------------------------------------------------------------------------------------
-- Employees (frmDomainMitarbeiter)
-- ---------------------------------------------------------------------------------------------------------------
CREATE PROCEDURE pv_mitarbeiter_insert(IN mitarbeiternr INT, IN vorname VARCHAR(50), IN name VARCHAR(50),
    IN tgnummer VARCHAR(50), IN email VARCHAR(50), IN fax VARCHAR(50), IN telefon VARCHAR(50),
    IN unterschrift_text VARCHAR(50), IN kostenstellenr INT, IN teamnr INT, IN funktionnr INT, IN sprache INT,
    IN fuermandant INT, IN showtip TINYINT(1), IN partnernr INT, IN mandantnr INT, IN aktiv TINYINT(1),
    IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO mitarbeiter (mitarbeiternr, vorname, name, tgnummer, email, fax, telefon, unterschrift_text, kostenstellenr,
    teamnr, funktionnr, sprache, fuermandant, showtip, partnernr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
  VALUES (mitarbeiternr, vorname, name, tgnummer, email, fax, telefon, unterschrift_text, kostenstellenr, teamnr,
    funktionnr, sprache, fuermandant, showtip, partnernr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM mitarbeiter t WHERE t.mitarbeiternr = mitarbeiternr;
END//

CREATE PROCEDURE pv_mitarbeiter_update(IN mitarbeiternr INT, IN vorname VARCHAR(50), IN name VARCHAR(50),
    IN tgnummer VARCHAR(50), IN email VARCHAR(50), IN fax VARCHAR(50), IN telefon VARCHAR(50),
    IN unterschrift_text VARCHAR(50), IN kostenstellenr INT, IN teamnr INT, IN funktionnr INT, IN sprache INT,
    IN fuermandant INT, IN showtip TINYINT(1), IN partnernr INT, IN mandantnr INT, IN aktiv TINYINT(1),
    IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_mitarbeiternr INT)
BEGIN
  UPDATE mitarbeiter m SET m.mitarbeiternr = mitarbeiternr, m.vorname = vorname, m.name = name, m.tgnummer = tgnummer,
    m.email = email, m.fax = fax, m.telefon = telefon, m.unterschrift_text = unterschrift_text,
    m.kostenstellenr = kostenstellenr, m.teamnr = teamnr, m.funktionnr = funktionnr, m.sprache = sprache,
    m.fuermandant = fuermandant, m.showtip = showtip, m.partnernr = partnernr, m.mandantnr = mandantnr, m.aktiv = aktiv,
    m.erstellt_am = erstellt_am, m.mutiert_am = mutiert_am, m.mutierer = mutierer
  WHERE m.mitarbeiternr = Original_mitarbeiternr;
END//

CREATE PROCEDURE pv_mitarbeiter_delete(IN Original_mitarbeiternr INT)
BEGIN
  DELETE FROM mitarbeiter WHERE mitarbeiter.mitarbeiternr = Original_mitarbeiternr;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Employees: teams (teammitarbeiter)
-- ---------------------------------------------------------------------------------------------------------------
CREATE PROCEDURE pv_team_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM team t WHERE t.mandantnr = mandantnr OR t.mandantnr IS NULL ORDER BY t.bezeichnung;
END//

CREATE PROCEDURE sp_teammitarbeiter_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT tm.* FROM teammitarbeiter tm
  WHERE (Fokus = 1 AND tm.mitarbeiternr = `Key`) OR (Fokus = 2 AND tm.teamnr = `Key`)
  ORDER BY tm.teammitarbeiternr;
END//

CREATE PROCEDURE pv_teammitarbeiter_insert(IN teammitarbeiternr INT, IN teamnr INT, IN mitarbeiternr INT, IN anteil INT,
    IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO teammitarbeiter (teammitarbeiternr, teamnr, mitarbeiternr, anteil, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
  VALUES (teammitarbeiternr, teamnr, mitarbeiternr, anteil, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM teammitarbeiter t WHERE t.teammitarbeiternr = teammitarbeiternr;
END//

CREATE PROCEDURE pv_teammitarbeiter_update(IN teammitarbeiternr INT, IN teamnr INT, IN mitarbeiternr INT, IN anteil INT,
    IN aktiv TINYINT(1), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  UPDATE teammitarbeiter tm SET tm.teamnr = teamnr, tm.mitarbeiternr = mitarbeiternr, tm.anteil = anteil, tm.aktiv = aktiv,
    tm.mutiert_am = mutiert_am, tm.mutierer = mutierer
  WHERE tm.teammitarbeiternr = teammitarbeiternr;
END//

CREATE PROCEDURE pv_teammitarbeiter_delete(IN Original_teammitarbeiternr INT)
BEGIN
  DELETE FROM teammitarbeiter WHERE teammitarbeiter.teammitarbeiternr = Original_teammitarbeiternr;
END//

CREATE PROCEDURE sp_mitarbeiter_funktionsgruppe_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT mf.* FROM mitarbeiter_funktionsgruppe mf
  WHERE (Fokus = 1 AND mf.mitarbeiternr = `Key`) OR (Fokus = 2 AND mf.funktionsgruppenr = `Key`)
  ORDER BY mf.mitarbeiter_funktionsgruppenr;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Role <-> document type (frmRolleDokumentTyp)
-- ---------------------------------------------------------------------------------------------------------------
CREATE PROCEDURE sp_rolle_dokumenttyp_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT rd.* FROM rolle_dokumenttyp rd
  WHERE (Fokus = 1 AND rd.rollenr = `Key`) OR (Fokus = 2 AND rd.dokumenttypnr = `Key`)
  ORDER BY rd.rolle_dokumenttyp_nr;
END//

CREATE PROCEDURE pv_rolle_dokumenttyp_update(IN rolle_dokumenttyp_nr INT, IN anzeigen TINYINT(1), IN erstellen TINYINT(1),
    IN bearbeiten TINYINT(1), IN loeschen TINYINT(1), IN abschliessen TINYINT(1), IN aktiv TINYINT(1),
    IN ausschluss TINYINT(1), IN normal TINYINT(1), IN vertraulich_gestattet TINYINT(1), IN mitarbeiter_gestattet TINYINT(1),
    IN chiffre_gestattet TINYINT(1), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  UPDATE rolle_dokumenttyp rd SET rd.anzeigen = anzeigen, rd.erstellen = erstellen, rd.bearbeiten = bearbeiten,
    rd.loeschen = loeschen, rd.abschliessen = abschliessen, rd.aktiv = aktiv, rd.ausschluss = ausschluss, rd.normal = normal,
    rd.vertraulich_gestattet = vertraulich_gestattet, rd.mitarbeiter_gestattet = mitarbeiter_gestattet,
    rd.chiffre_gestattet = chiffre_gestattet, rd.mutiert_am = mutiert_am, rd.mutierer = mutierer
  WHERE rd.rolle_dokumenttyp_nr = rolle_dokumenttyp_nr;
END//

CREATE PROCEDURE pv_rolle_dokumenttyp_delete(IN Original_rolle_dokumenttyp_nr INT)
BEGIN
  DELETE FROM rolle_dokumenttyp WHERE rolle_dokumenttyp.rolle_dokumenttyp_nr = Original_rolle_dokumenttyp_nr;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Document-kind structure (clsMyDokumentart): the whole tree, parents before their children; the tree below a root
-- (the root shown as top node); the document types assigned somewhere below a root.
-- ---------------------------------------------------------------------------------------------------------------
CREATE PROCEDURE sp_dokumentart_hierarchie(IN isprache INT, IN imandant INT, INOUT iErrorCode INT)
BEGIN
  WITH RECURSIVE baum AS (
    SELECT d.dokumentartnr, 0 AS ebene FROM dokumentart d WHERE COALESCE(d.parentid, 0) = 0 AND COALESCE(d.aktiv, 1) = 1
    UNION ALL
    SELECT d.dokumentartnr, b.ebene + 1 FROM dokumentart d JOIN baum b ON d.parentid = b.dokumentartnr
    WHERE COALESCE(d.aktiv, 1) = 1 AND b.ebene < 50)
  SELECT d.dokumentartnr, d.bezeichnung, COALESCE(d.parentid, 0) AS ParentID, COALESCE(d.sort, 0) AS Sort,
         COALESCE(d.imageindex, 0) AS ImageIndex, COALESCE(d.imageindexopen, 0) AS ImageIndexOpen, d.beschreibung
  FROM baum b JOIN dokumentart d ON d.dokumentartnr = b.dokumentartnr
  WHERE (d.mandantnr = imandant OR d.mandantnr IS NULL) AND (d.sprache = isprache OR COALESCE(d.sprache, 0) = 0)
  ORDER BY b.ebene, d.sort, d.bezeichnung;
  SET iErrorCode = 0;
END//

CREATE PROCEDURE sp_get_dokart_tree(IN isprache INT, IN imandant INT, IN iRoot INT, INOUT iErrorCode INT)
BEGIN
  WITH RECURSIVE baum AS (
    SELECT d.dokumentartnr, 0 AS ebene FROM dokumentart d WHERE d.dokumentartnr = iRoot
    UNION ALL
    SELECT d.dokumentartnr, b.ebene + 1 FROM dokumentart d JOIN baum b ON d.parentid = b.dokumentartnr
    WHERE COALESCE(d.aktiv, 1) = 1 AND b.ebene < 50)
  SELECT d.dokumentartnr, d.bezeichnung, IF(b.ebene = 0, 0, d.parentid) AS ParentID, COALESCE(d.sort, 0) AS Sort,
         COALESCE(d.imageindex, 0) AS ImageIndex, COALESCE(d.imageindexopen, 0) AS ImageIndexOpen, d.beschreibung
  FROM baum b JOIN dokumentart d ON d.dokumentartnr = b.dokumentartnr
  ORDER BY b.ebene, d.sort, d.bezeichnung;
  SET iErrorCode = 0;
END//

CREATE PROCEDURE sp_get_dokart_tree_parametrisierung(IN isprache INT, IN imandant INT, IN iRoot INT, INOUT iErrorCode INT)
BEGIN
  WITH RECURSIVE baum AS (
    SELECT d.dokumentartnr, 0 AS ebene FROM dokumentart d WHERE d.dokumentartnr = iRoot
    UNION ALL
    SELECT d.dokumentartnr, b.ebene + 1 FROM dokumentart d JOIN baum b ON d.parentid = b.dokumentartnr WHERE b.ebene < 50)
  SELECT t.dokumenttypnr, t.bezeichnung, t.beschreibung, MIN(d.bezeichnung) AS dokumentart
  FROM dokumenttyp t
  JOIN dokumentart d ON d.dokumentartnr IN (t.dokumentart_kundendossier, t.dokumentart_neuerstellung, t.dokumentart_host,
                                            t.dokumentart_retournierung, t.dokumentart_weitere, t.dokumentart_nativ)
  JOIN baum b ON b.dokumentartnr = d.dokumentartnr
  WHERE (t.mandantnr = imandant OR t.mandantnr IS NULL) AND COALESCE(t.aktiv, 1) = 1
  GROUP BY t.dokumenttypnr, t.bezeichnung, t.beschreibung
  ORDER BY t.bezeichnung;
  SET iErrorCode = 0;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Document types of the client (frmDomainDokumenttyp and the lists that offer them), empty creation and the
-- sysadmin checks of the list's menu, the statuses of a status type (@Fokus 1) or of a status name (2).
-- ---------------------------------------------------------------------------------------------------------------
CREATE PROCEDURE sp_dokumenttyp_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM dokumenttyp t WHERE t.mandantnr = mandantnr OR t.mandantnr IS NULL ORDER BY t.bezeichnung;
END//

-- fnkt 1 allows a document type to be created empty, 2 prevents it, 3 asks (leererstellung 1 when allowed).
CREATE PROCEDURE sp_dokument_leererstellung(IN fnkt INT, IN dokumenttypnr INT, INOUT leererstellung INT)
BEGIN
  IF fnkt = 1 THEN
    INSERT IGNORE INTO dokumenttyp_leererstellung (dokumenttypnr, erstellt_am) VALUES (dokumenttypnr, NOW(3));
  ELSEIF fnkt = 2 THEN
    DELETE FROM dokumenttyp_leererstellung WHERE dokumenttyp_leererstellung.dokumenttypnr = dokumenttypnr;
  END IF;
  SET leererstellung = (SELECT COUNT(*) FROM dokumenttyp_leererstellung l WHERE l.dokumenttypnr = dokumenttypnr);
END//

-- An employee is a system administrator through an active role marked sysadminrolle.
CREATE PROCEDURE sp_check_sysadmin(IN mitarbeiternr INT, INOUT issysadmin INT)
BEGIN
  SET issysadmin = (SELECT COUNT(*) FROM mitarbeiterrolle mr JOIN rolle r ON r.rollenr = mr.rollenr
                    WHERE mr.mitarbeiternr = mitarbeiternr AND COALESCE(mr.aktiv, 1) = 1 AND COALESCE(r.aktiv, 1) = 1
                      AND COALESCE(r.sysadminrolle, 0) = 1);
END//

-- The employee may act for vertretener when he is entered as his deputy.
CREATE PROCEDURE sp_check_sysadmin_stv(IN vertretener INT, IN mitarbeiternr INT, INOUT berechtigt INT)
BEGIN
  SET berechtigt = IF(EXISTS (SELECT 1 FROM stellvertretung s WHERE s.mitarbeiternr = vertretener
                              AND s.stellvertreter = mitarbeiternr AND COALESCE(s.aktiv, 1) = 1), 1, 0);
END//

CREATE PROCEDURE sp_status_select(IN Fokus INT, IN `Key` INT)
BEGIN
  SELECT s.* FROM status s
  WHERE (Fokus = 1 AND s.statustypnr = `Key`) OR (Fokus = 2 AND s.status_bezeichnungnr = `Key`)
  ORDER BY s.reihenfolge, s.statusnr;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- One document type (frmDomainDokumenttypDetail)
-- ---------------------------------------------------------------------------------------------------------------
CREATE PROCEDURE pr_dokumenttyp_Update(IN idokumenttypnr INT, IN sbezeichnung VARCHAR(255), IN sbeschreibung VARCHAR(255),
    IN bzu_vercolden TINYINT(1), IN bzu_retournieren TINYINT(1), IN beingang_ersetzt_ausgang TINYINT(1),
    IN bwird_importiert TINYINT(1), IN ianzahl_tage INT, IN idbearbeitungszeit INT, IN itage_mutation INT,
    IN bpartnersaldierung_statusalt TINYINT(1), IN bwird_nicht_geloescht TINYINT(1),
    IN bvertrauliches_dokument TINYINT(1), IN bunterschrift_links TINYINT(1),
    IN bunterschrift_rechts TINYINT(1), IN imonate_bis_zur_archivierung INT,
    IN iaufbewahrungsfrist_elektronisch INT, IN iaufbewahrungsfrist_physisch INT, IN imandantnr INT,
    IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT,
    IN ioffice_vorlagenr INT, IN idokumentart_kundendossier INT, IN idokumentart_neuerstellung INT,
    IN idokumentart_retournierung INT, IN idokumentart_coldausgang INT, IN idokumentart_coldeingang INT,
    IN idokumentart_host INT, IN idokumentart_weitere INT, IN idokumentart_nativ INT, IN iprozessnr INT,
    IN iprozessnr1 INT, IN bamsdokument TINYINT(1), IN bhostdokument TINYINT(1),
    IN shostdokumenttyp VARCHAR(50), IN icold_folder INT, IN iphysisches_archiv INT, IN idokumentstatus INT,
    IN bdokument_wird_erstellt TINYINT(1), IN bdokument_wird_retourniert TINYINT(1),
    IN bcold_ersetzen TINYINT(1), IN bemail_versand TINYINT(1), IN bfunktionen_zuweisen TINYINT(1),
    IN idokumentstatus_barcode INT, IN bnurnative TINYINT(1), IN iowner INT, IN bvertrag TINYINT(1),
    IN iobjektbezeichnungnr INT, IN bbezeichnungmut TINYINT(1), IN banzeigezurdokumenterstellung TINYINT(1),
    IN beldokimport TINYINT(1), IN bintern TINYINT(1), IN bkundendokument TINYINT(1), INOUT iErrorCode INT)
BEGIN
  UPDATE dokumenttyp SET bezeichnung = sbezeichnung, beschreibung = sbeschreibung, zu_vercolden = bzu_vercolden,
    zu_retournieren = bzu_retournieren, eingang_ersetzt_ausgang = beingang_ersetzt_ausgang,
    wird_importiert = bwird_importiert, anzahl_tage = ianzahl_tage, dbearbeitungszeit = idbearbeitungszeit,
    tage_mutation = itage_mutation, partnersaldierung_statusalt = bpartnersaldierung_statusalt,
    wird_nicht_geloescht = bwird_nicht_geloescht, vertrauliches_dokument = bvertrauliches_dokument,
    unterschrift_links = bunterschrift_links, unterschrift_rechts = bunterschrift_rechts,
    monate_bis_zur_archivierung = imonate_bis_zur_archivierung,
    aufbewahrungsfrist_elektronisch = iaufbewahrungsfrist_elektronisch,
    aufbewahrungsfrist_physisch = iaufbewahrungsfrist_physisch, mandantnr = imandantnr, aktiv = baktiv,
    erstellt_am = daerstellt_am, mutiert_am = damutiert_am, mutierer = imutierer, office_vorlagenr = ioffice_vorlagenr,
    dokumentart_kundendossier = idokumentart_kundendossier, dokumentart_neuerstellung = idokumentart_neuerstellung,
    dokumentart_retournierung = idokumentart_retournierung, dokumentart_coldausgang = idokumentart_coldausgang,
    dokumentart_coldeingang = idokumentart_coldeingang, dokumentart_host = idokumentart_host,
    dokumentart_weitere = idokumentart_weitere, dokumentart_nativ = idokumentart_nativ, prozessnr = iprozessnr,
    prozessnr1 = iprozessnr1, amsdokument = bamsdokument, hostdokument = bhostdokument,
    hostdokumenttyp = shostdokumenttyp, cold_folder = icold_folder, physisches_archiv = iphysisches_archiv,
    dokumentstatus = idokumentstatus, Dokument_wird_erstellt = bdokument_wird_erstellt,
    Dokument_wird_retourniert = bdokument_wird_retourniert, cold_ersetzen = bcold_ersetzen,
    email_versand = bemail_versand, funktionen_zuweisen = bfunktionen_zuweisen,
    dokumentstatus_barcode = idokumentstatus_barcode, nurnative = bnurnative, Owner = iowner, vertrag = bvertrag,
    objektbezeichnungnr = iobjektbezeichnungnr, bezeichnungmut = bbezeichnungmut,
    anzeigezurdokumenterstellung = banzeigezurdokumenterstellung, eldokimport = beldokimport, intern = bintern,
    kundendokument = bkundendokument
  WHERE dokumenttypnr = idokumenttypnr;
  SET iErrorCode = 0;
END//

-- The status types of a document type (statustyp 1: standard, 2: label); statustypnr 0 removes all of the type.
CREATE PROCEDURE sp_dokumentstatus_Delete(IN dokumenttypnr INT, IN statustypnr INT, INOUT iErrorCode INT)
BEGIN
  DELETE FROM dokumentstatus WHERE dokumentstatus.dokumenttypnr = dokumenttypnr
    AND (statustypnr = 0 OR dokumentstatus.statustypnr = statustypnr);
  SET iErrorCode = 0;
END//

CREATE PROCEDURE sp_dokumentstatus_insert(IN dokumenttypnr INT, IN statustypnr INT, IN mitarbeiternr INT,
    IN mandantnr INT, IN statustyp INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO dokumentstatus (dokumenttypnr, statustypnr, statustyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
  VALUES (dokumenttypnr, statustypnr, statustyp, mandantnr, 1, NOW(3), NOW(3), mitarbeiternr);
  SET iErrorCode = 0;
END//

-- Information recipients of the type, in the column order of the grid (frmDomainDokumenttypDetail.MenuItem7).
CREATE PROCEDURE SP_Dokumenttypinfomeldung_select(IN dokumenttypnr INT)
BEGIN
  SELECT t.dokumenttypinfomeldungnr, t.empfaenger AS empfaengernr, CONCAT(m.name, ' ', m.vorname) AS empfaenger,
         t.meldungstext,
         (SELECT x.inhalt FROM meldungstexte x WHERE x.meldungstextnr = t.meldungstext ORDER BY x.sprache LIMIT 1) AS meldung,
         t.bemerkung, t.beistatus, b.bezeichnung AS status, t.aktiv
  FROM dokumenttypinfomeldung t
  LEFT JOIN mitarbeiter m ON m.mitarbeiternr = t.empfaenger
  LEFT JOIN status s ON s.statusnr = t.beistatus
  LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  WHERE t.dokumenttypnr = dokumenttypnr AND COALESCE(t.aktiv, 1) = 1
  ORDER BY t.dokumenttypinfomeldungnr;
END//

-- A row without number is new (written once); the others are updated, aktiv 0 removes a recipient.
CREATE PROCEDURE SP_Dokumenttypinfomeldungen_sichern(IN dokumentinfomeldungnr INT, IN dokumentid INT, IN empfaenger INT,
    IN bemerkung VARCHAR(1024), IN meldungstext INT, IN beistatus INT, IN aktiv INT, IN mitarbeiternr INT, IN mandant INT)
BEGIN
  IF COALESCE(dokumentinfomeldungnr, 0) = 0 THEN
    INSERT INTO dokumenttypinfomeldung (dokumenttypnr, empfaenger, meldungstext, bemerkung, beistatus, mandantnr, aktiv,
      erstellt_am, mutiert_am, mutierer)
    SELECT dokumentid, empfaenger, meldungstext, bemerkung, beistatus, mandant, aktiv, NOW(3), NOW(3), mitarbeiternr
    FROM DUAL WHERE COALESCE(aktiv, 0) <> 0;
  ELSE
    UPDATE dokumenttypinfomeldung t SET t.empfaenger = empfaenger, t.meldungstext = meldungstext, t.bemerkung = bemerkung,
      t.beistatus = beistatus, t.aktiv = aktiv, t.mutiert_am = NOW(3), t.mutierer = mitarbeiternr
    WHERE t.dokumenttypinfomeldungnr = dokumentinfomeldungnr;
  END IF;
END//

-- Template fields of the type with the rule's userinterface flag (frmDomainDokumenttypDetail.vorlagenfeldlist).
CREATE PROCEDURE sp_dokumenttyp_vorlagenfeld_select(IN dokumenttypnr INT)
BEGIN
  SELECT f.vorlagenfeldnr, f.feldname, f.beginntextmarke, f.endetextmarke, f.testdaten, f.einstiegsmakro,
         f.ausstiegsmakro, f.aktiv, f.vorlagenfeldregelnr, f.dokumenttypnr, f.mandantnr, f.erstellt_am, f.mutiert_am,
         f.mutierer, r.userinterface
  FROM vorlagenfeld f LEFT JOIN vorlagenfeldregel r ON r.vorlagenfeldregelnr = f.vorlagenfeldregelnr
  WHERE f.dokumenttypnr = dokumenttypnr
  ORDER BY f.vorlagenfeldnr;
END//

CREATE PROCEDURE pv_vorlagenfeld_update(IN vorlagenfeldnr INT, IN feldname VARCHAR(255), IN beginntextmarke VARCHAR(255),
    IN endetextmarke VARCHAR(255), IN ausstiegsmakro TINYINT(1), IN einstiegsmakro TINYINT(1), IN testdaten VARCHAR(255),
    IN aktiv TINYINT(1), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  UPDATE vorlagenfeld f SET f.feldname = feldname, f.beginntextmarke = beginntextmarke, f.endetextmarke = endetextmarke,
    f.ausstiegsmakro = ausstiegsmakro, f.einstiegsmakro = einstiegsmakro, f.testdaten = testdaten, f.aktiv = aktiv,
    f.mutiert_am = mutiert_am, f.mutierer = mutierer
  WHERE f.vorlagenfeldnr = vorlagenfeldnr;
END//

-- A removed field takes its labels along.
CREATE PROCEDURE pv_vorlagenfeld_delete(IN Original_vorlagenfeldnr INT)
BEGIN
  DELETE FROM vorlagenfeldbezeichnung WHERE vorlagenfeldbezeichnung.vorlagenfeld = Original_vorlagenfeldnr;
  DELETE FROM vorlagenfeld WHERE vorlagenfeld.vorlagenfeldnr = Original_vorlagenfeldnr;
END//

-- A field of the type from a template-field rule (once per rule): named and bookmarked after the rule.
CREATE PROCEDURE sp_vorlagenfeld_insert(IN dokumenttypnr INT, IN vorlagenfeldregelnr INT, IN mitarbeiternr INT,
    IN mandantnr INT, INOUT iErrorCode INT)
BEGIN
  DECLARE v_key INT;
  DECLARE v_err INT;
  IF NOT EXISTS (SELECT 1 FROM vorlagenfeld f WHERE f.dokumenttypnr = dokumenttypnr AND f.vorlagenfeldregelnr = vorlagenfeldregelnr)
     AND EXISTS (SELECT 1 FROM vorlagenfeldregel r WHERE r.vorlagenfeldregelnr = vorlagenfeldregelnr) THEN
    CALL sp_get_dbkey('vorlagenfeld', v_key, v_err);
    INSERT INTO vorlagenfeld (vorlagenfeldnr, dokumenttypnr, vorlagenfeldregelnr, feldname, beginntextmarke, endetextmarke,
      ausstiegsmakro, einstiegsmakro, testdaten, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
    SELECT v_key, dokumenttypnr, r.vorlagenfeldregelnr, r.bezeichnung, REPLACE(r.bezeichnung, ' ', '_'), '', 0, 0, NULL,
      mandantnr, 1, NOW(3), NOW(3), mitarbeiternr
    FROM vorlagenfeldregel r WHERE r.vorlagenfeldregelnr = vorlagenfeldregelnr;
  END IF;
  SET iErrorCode = 0;
END//

-- The standard fields: every active mandatory rule.
CREATE PROCEDURE sp_vorlagenfeld_standards_insert(IN dokumenttypnr INT, IN mitarbeiternr INT, IN mandantnr INT,
    INOUT iErrorCode INT)
BEGIN
  DECLARE v_regel INT;
  DECLARE v_fertig INT DEFAULT 0;
  DECLARE v_err INT;
  DECLARE c CURSOR FOR SELECT r.vorlagenfeldregelnr FROM vorlagenfeldregel r
    WHERE COALESCE(r.zwingend, 0) = 1 AND COALESCE(r.aktiv, 1) = 1 ORDER BY r.vorlagenfeldregelnr;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_fertig = 1;
  OPEN c;
  weiter: LOOP
    FETCH c INTO v_regel;
    IF v_fertig = 1 THEN LEAVE weiter; END IF;
    CALL sp_vorlagenfeld_insert(dokumenttypnr, v_regel, mitarbeiternr, mandantnr, v_err);
  END LOOP;
  CLOSE c;
  SET iErrorCode = 0;
END//

CREATE PROCEDURE pv_vorlagenfeldbezeichnung_select(IN vorlagenfeld INT)
BEGIN
  SELECT b.* FROM vorlagenfeldbezeichnung b WHERE b.vorlagenfeld = vorlagenfeld ORDER BY b.sprache;
END//

CREATE PROCEDURE pv_vorlagenfeldbezeichnung_update(IN vorlagenfeldbezeichnungnr INT, IN sprache INT,
    IN bezeichnung VARCHAR(255), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  UPDATE vorlagenfeldbezeichnung b SET b.sprache = sprache, b.bezeichnung = bezeichnung, b.mutiert_am = mutiert_am,
    b.mutierer = mutierer
  WHERE b.vorlagenfeldbezeichnungnr = vorlagenfeldbezeichnungnr;
END//

CREATE PROCEDURE pv_vorlagenfeldbezeichnung_delete(IN Original_vorlagenfeldbezeichnungnr INT)
BEGIN
  DELETE FROM vorlagenfeldbezeichnung WHERE vorlagenfeldbezeichnung.vorlagenfeldbezeichnungnr = Original_vorlagenfeldbezeichnungnr;
END//

-- Roles that may set a status (dokumentstatusnr is the status number).
CREATE PROCEDURE sp_dokumentstatus_rolle_select(IN dokumentstatusnr INT)
BEGIN
  SELECT sr.* FROM dokumentstatus_rolle sr WHERE sr.dokumentstatusnr = dokumentstatusnr ORDER BY sr.dokumentstatus_rollenr;
END//

CREATE PROCEDURE pv_dokumentstatus_rolle_insert(IN dokumentstatus_rollenr INT, IN dokumentstatusnr INT, IN rollenr INT,
    IN aktiv TINYINT(1), IN mandantnr INT, IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO dokumentstatus_rolle (dokumentstatus_rollenr, dokumentstatusnr, rollenr, aktiv, mandantnr, erstellt_am,
    mutiert_am, mutierer)
  VALUES (dokumentstatus_rollenr, dokumentstatusnr, rollenr, aktiv, mandantnr, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM dokumentstatus_rolle t WHERE t.dokumentstatus_rollenr = dokumentstatus_rollenr;
END//

CREATE PROCEDURE pv_dokumentstatus_rolle_update(IN dokumentstatus_rollenr INT, IN rollenr INT, IN aktiv TINYINT(1),
    IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  UPDATE dokumentstatus_rolle sr SET sr.rollenr = rollenr, sr.aktiv = aktiv, sr.mutiert_am = mutiert_am, sr.mutierer = mutierer
  WHERE sr.dokumentstatus_rollenr = dokumentstatus_rollenr;
END//

CREATE PROCEDURE pv_dokumentstatus_rolle_delete(IN Original_dokumentstatus_rollenr INT)
BEGIN
  DELETE FROM dokumentstatus_rolle WHERE dokumentstatus_rolle.dokumentstatus_rollenr = Original_dokumentstatus_rollenr;
END//

-- Function groups that may mutate the index (dokumentindexmutation) or delete (dokumentaufhebung) after completion.
CREATE PROCEDURE sp_dokumentindexmutation_select(IN dokumenttypnr INT)
BEGIN
  SELECT x.* FROM dokumentindexmutation x WHERE x.dokumenttypnr = dokumenttypnr ORDER BY x.indexmutationnr;
END//

CREATE PROCEDURE pv_dokumentindexmutation_update(IN indexmutationnr INT, IN funktionnr INT, IN aktiv TINYINT(1),
    IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  UPDATE dokumentindexmutation x SET x.funktionnr = funktionnr, x.aktiv = aktiv, x.mutiert_am = mutiert_am, x.mutierer = mutierer
  WHERE x.indexmutationnr = indexmutationnr;
END//

CREATE PROCEDURE pv_dokumentindexmutation_delete(IN Original_indexmutationnr INT)
BEGIN
  DELETE FROM dokumentindexmutation WHERE dokumentindexmutation.indexmutationnr = Original_indexmutationnr;
END//

CREATE PROCEDURE sp_dokumentaufhebung_select(IN dokumenttypnr INT)
BEGIN
  SELECT a.* FROM dokumentaufhebung a WHERE a.dokumenttypnr = dokumenttypnr ORDER BY a.aufhebungnr;
END//

CREATE PROCEDURE pv_dokumentaufhebung_update(IN aufhebungnr INT, IN funktionnr INT, IN aktiv TINYINT(1),
    IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  UPDATE dokumentaufhebung a SET a.funktionnr = funktionnr, a.aktiv = aktiv, a.mutiert_am = mutiert_am, a.mutierer = mutierer
  WHERE a.aufhebungnr = aufhebungnr;
END//

CREATE PROCEDURE pv_dokumentaufhebung_delete(IN Original_aufhebungnr INT)
BEGIN
  DELETE FROM dokumentaufhebung WHERE dokumentaufhebung.aufhebungnr = Original_aufhebungnr;
END//

DELIMITER ;
