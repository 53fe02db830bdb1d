-- Editing documents (frmDokumentbearbeitung, BC, ED, frmDokumentInfoEdit and their dialogs): the lists these forms
-- show, the saving of a document's values, notes, assignments, replaced documents, information recipients and
-- permission restrictions, its COLD index and the index mutation. Parameters are named like the client's SqlParameters
-- without "@"; columns are always qualified, since a parameter hides a column of the same name. Lists whose flags the
-- grids filter or test as True/False are returned through a temporary table, so that they arrive as bit columns.

-- Tables that db/10 and db/20 do not hold (named after their Temp* copies in db/10 where there is one).
CREATE TABLE IF NOT EXISTS dokumentinfo_wert (
  inhalt VARCHAR(8000) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv1 TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  dokumentinformationnr INT NULL,
  dokumentid VARCHAR(22) NULL,
  vorlagenfeldnr INT NULL,
  dokumentinfonr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (dokumentinfonr)
);
CREATE TABLE IF NOT EXISTS dokumentzuordnungen (
  nreintrag INT NOT NULL AUTO_INCREMENT,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  untergeordnet TINYINT(1) NULL,
  zugeordnet TINYINT(1) NULL,
  dokumentid1 VARCHAR(22) NULL,
  dokumentid VARCHAR(255) NULL,
  dokumentid2 VARCHAR(22) NULL,
  zuordnungnr INT NULL,
  PRIMARY KEY (nreintrag)
);
CREATE TABLE IF NOT EXISTS dokumentinfomeldung (
  dokumentinfomeldungnr INT NOT NULL AUTO_INCREMENT,
  dokumentid VARCHAR(22) NULL,
  empfaenger INT NULL,
  meldungstext INT NULL,
  bemerkung VARCHAR(1024) NULL,
  beistatus INT NULL,
  typ INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (dokumentinfomeldungnr)
);
-- The information recipients a document type gives its new documents (edited in frmDomainDokumenttypDetail).
CREATE TABLE IF NOT EXISTS dokumenttypinfomeldung (
  dokumenttypinfomeldungnr INT NOT NULL AUTO_INCREMENT,
  dokumenttypnr INT NULL,
  empfaenger INT NULL,
  meldungstext INT NULL,
  bemerkung VARCHAR(1024) NULL,
  beistatus INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (dokumenttypinfomeldungnr)
);
-- Permission restrictions of a document: the function groups that may show, edit, delete or close it.
CREATE TABLE IF NOT EXISTS dokumentfunktionsgruppe (
  dokumentfunktiongruppenr INT NOT NULL AUTO_INCREMENT,
  dokumentid VARCHAR(22) NULL,
  funktionsgruppenr INT NULL,
  anzeigen TINYINT(1) NULL,
  bearbeiten TINYINT(1) NULL,
  loeschen TINYINT(1) NULL,
  abschliessen TINYINT(1) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (dokumentfunktiongruppenr)
);
-- The rule of a template field (vorlagenfeld.vorlagenfeldregelnr): where its value comes from and how it is entered.
CREATE TABLE IF NOT EXISTS vorlagenfeldregel (
  vorlagenfeldregelnr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  datenherkunft VARCHAR(255) NULL,
  feldtyp VARCHAR(50) NULL,
  zwingend TINYINT(1) NULL,
  cold_indexfeld INT NULL,
  eingabeformat VARCHAR(255) NULL,
  validierungsregel VARCHAR(255) NULL,
  readonly TINYINT(1) NULL,
  userinterface TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (vorlagenfeldregelnr)
);
-- SP_Dokument_Notizen stores the creator of a note.
ALTER TABLE notizen ADD COLUMN IF NOT EXISTS ersteller INT NULL;

-- The hint shown when the partner has a delivery address of its own (SP_Check_Other_Addr) and the texts offered to
-- information recipients (Beschreibung "Infomeldung", sp_infomeldung_meldungen); 88: where a barcode document's paper goes.
INSERT IGNORE INTO meldungstexte (meldungstextnr, sprache, inhalt, Beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
VALUES (88, 1, 'Das Dokument mit der Barcode-Etikette bitte im Archiv &Archiv& (&ArchivKZ&) ablegen.', 'Dokumentbearbeitung', 1, NOW(3), NOW(3), 0, 1),
       (612, 1, 'Der Partner hat eine abweichende Zustelladresse. Bitte die Zustelladresse prüfen.', 'Dokumentbearbeitung', 1, NOW(3), NOW(3), 0, 1),
       (70001, 1, 'Zur Information: Das Dokument wurde erstellt.', 'Infomeldung', 1, NOW(3), NOW(3), 0, 1),
       (70002, 1, 'Zur Information: Das Dokument hat den Status gewechselt.', 'Infomeldung', 1, NOW(3), NOW(3), 0, 1);

DELIMITER //

-- ---------------------------------------------------------------------------------------------------------------
-- Values of the document
-- ---------------------------------------------------------------------------------------------------------------

-- The template fields of the document type with their rule; CreateNew = 1: empty (a new document), else with the
-- document's stored values. Columns 0-2 are shown (name, mandatory, value), the others steer input and saving.
CREATE PROCEDURE SP_Dokumentbearbeitung_Dokumentwerte(IN Dokumentid VARCHAR(22), IN Dokumenttypnr INT, IN CreateNew INT)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_dokumentwerte;
  CREATE TEMPORARY TABLE tmp_dokumentwerte (
    bezeichnung VARCHAR(255), zwingend TINYINT(1), Feldwert VARCHAR(8000), vorlagenfeldnr INT, vorlagenfeldregelnr INT,
    feldtyp VARCHAR(50), datenherkunft VARCHAR(255), cold_indexfeld INT, eingabeformat VARCHAR(255),
    Validierungsregel VARCHAR(255), Readonly TINYINT(1), userinterface TINYINT(1), feldname VARCHAR(255));
  INSERT INTO tmp_dokumentwerte
  SELECT COALESCE((SELECT b.bezeichnung FROM vorlagenfeldbezeichnung b WHERE b.vorlagenfeld = f.vorlagenfeldnr
                   ORDER BY b.sprache LIMIT 1), r.bezeichnung, f.feldname),
         COALESCE(r.zwingend, 0),
         CASE WHEN CreateNew = 1 THEN NULL
              ELSE (SELECT w.inhalt FROM dokumentinfo_wert w WHERE w.dokumentid = Dokumentid
                    AND w.vorlagenfeldnr = f.vorlagenfeldnr ORDER BY w.dokumentinfonr DESC LIMIT 1) END,
         f.vorlagenfeldnr, f.vorlagenfeldregelnr, COALESCE(r.feldtyp, 'TEXT'), COALESCE(r.datenherkunft, ''),
         COALESCE(r.cold_indexfeld, 0), COALESCE(r.eingabeformat, ''), COALESCE(r.validierungsregel, ''),
         COALESCE(r.readonly, 0), COALESCE(r.userinterface, 1), f.feldname
  FROM vorlagenfeld f LEFT JOIN vorlagenfeldregel r ON r.vorlagenfeldregelnr = f.vorlagenfeldregelnr
  WHERE f.dokumenttypnr = Dokumenttypnr AND COALESCE(f.aktiv, 1) = 1
  ORDER BY f.vorlagenfeldnr;
  SELECT * FROM tmp_dokumentwerte;
  DROP TEMPORARY TABLE tmp_dokumentwerte;
END//

-- The stored values of the document (snapshot for WordLib.Restore).
CREATE PROCEDURE sp_dokumentbearbeitung_dokumentwerte_select(IN dokumentid VARCHAR(22))
BEGIN
  SELECT w.vorlagenfeldnr, w.inhalt AS feldwert FROM dokumentinfo_wert w WHERE w.dokumentid = dokumentid;
END//

-- Stores the value of a template field for the document.
CREATE PROCEDURE SP_Dokument_Information_Wert(IN dokumentid VARCHAR(22), IN vorlagenfeldnr INT, IN value VARCHAR(8000))
BEGIN
  IF EXISTS (SELECT 1 FROM dokumentinfo_wert w WHERE w.dokumentid = dokumentid AND w.vorlagenfeldnr = vorlagenfeldnr) THEN
    UPDATE dokumentinfo_wert w SET w.inhalt = value, w.mutiert_am = NOW(3)
    WHERE w.dokumentid = dokumentid AND w.vorlagenfeldnr = vorlagenfeldnr;
  ELSE
    INSERT INTO dokumentinfo_wert (inhalt, aktiv, mandantnr, erstellt_am, mutiert_am, dokumentid, vorlagenfeldnr)
    VALUES (value, 1, (SELECT d.mandantnr FROM dokumenttyp d JOIN dokument x ON x.dokumenttypnr = d.dokumenttypnr
                       WHERE x.dokumentid = dokumentid), NOW(3), NOW(3), dokumentid, vorlagenfeldnr);
  END IF;
END//

-- The values the document is filled with (WordLib): per template field its name, bookmark and value. A stored
-- value wins; without one, a rule (datenherkunft) naming a fact of the document gives it: &Partnernr&,
-- &Partnername&, &Adresszeile1& .. &Adresszeile7&, &Dokumentid&, &Dokumentdatum&, &Bezeichnung&,
-- &Verantwortlicher&, &Ersteller&.
CREATE PROCEDURE SP_Dokumentwerte(IN dokumentid VARCHAR(22), IN ierrorcode INT)
BEGIN
  SELECT f.feldname, f.beginntextmarke, f.endetextmarke, f.vorlagenfeldnr,
         COALESCE(NULLIF((SELECT w.inhalt FROM dokumentinfo_wert w WHERE w.dokumentid = d.dokumentid
                          AND w.vorlagenfeldnr = f.vorlagenfeldnr ORDER BY w.dokumentinfonr DESC LIMIT 1), ''),
           CASE r.datenherkunft
             WHEN '&Partnernr&' THEN CAST(d.nrpar00 AS CHAR)
             WHEN '&Partnername&' THEN p.BKPAR00
             WHEN '&Adresszeile1&' THEN a.adresszeile1
             WHEN '&Adresszeile2&' THEN a.adresszeile2
             WHEN '&Adresszeile3&' THEN a.adresszeile3
             WHEN '&Adresszeile4&' THEN a.adresszeile4
             WHEN '&Adresszeile5&' THEN a.adresszeile5
             WHEN '&Adresszeile6&' THEN a.adresszeile6
             WHEN '&Adresszeile7&' THEN a.adresszeile7
             WHEN '&Dokumentid&' THEN d.dokumentid
             WHEN '&Dokumentdatum&' THEN DATE_FORMAT(d.erstellungsdatum, '%d.%m.%Y')
             WHEN '&Bezeichnung&' THEN d.bezeichnung
             WHEN '&Verantwortlicher&' THEN (SELECT CONCAT(m.vorname, ' ', m.name) FROM mitarbeiter m WHERE m.mitarbeiternr = d.verantwortlich)
             WHEN '&Ersteller&' THEN (SELECT CONCAT(m.vorname, ' ', m.name) FROM mitarbeiter m WHERE m.mitarbeiternr = d.ersteller)
           END, '') AS xvalue
  FROM dokument d
  JOIN vorlagenfeld f ON f.dokumenttypnr = d.dokumenttypnr AND COALESCE(f.aktiv, 1) = 1
  LEFT JOIN vorlagenfeldregel r ON r.vorlagenfeldregelnr = f.vorlagenfeldregelnr
  LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
  LEFT JOIN edoka_adressen a ON a.nrpar00 = d.nrpar00
  WHERE d.dokumentid = dokumentid
  ORDER BY f.vorlagenfeldnr;
END//

-- Values offered for a rule (frmValueSelector): the first column is the value taken.
CREATE PROCEDURE SP_Dokumentbearbeitung_DokWertList(IN nrpar00 INT, IN regel VARCHAR(255))
BEGIN
  IF regel IN ('&PartnerVV&', '&SekPartnerVV&', '&TerPartnerVV&') THEN
    SELECT CAST(b.NRVVG00 AS CHAR) AS wert, b.SAREC00 FROM edoka_etbez0 b
    WHERE b.NRPAR00 = nrpar00 AND b.NRVVG00 IS NOT NULL ORDER BY b.NRVVG00;
  ELSEIF regel = '&AlleMitarbeiter&' THEN
    SELECT CONCAT(m.name, ' ', m.vorname) AS wert FROM mitarbeiter m WHERE COALESCE(m.aktiv, 1) = 1 ORDER BY m.name, m.vorname;
  ELSEIF regel = '&Adresse&' THEN
    SELECT CONCAT_WS(', ', a.adresszeile1, a.adresszeile2, a.adresszeile3, a.adresszeile4) AS wert
    FROM edoka_adressen a WHERE a.nrpar00 = nrpar00;
  ELSE
    SELECT CAST(NULL AS CHAR) AS wert FROM DUAL WHERE 1 = 0;
  END IF;
END//

-- All employees as a value list (mitarbeiternr, FullName): the dropdown of the notes' "mutierer".
CREATE PROCEDURE SP_ValueSelect(IN Datenherkunft VARCHAR(255))
BEGIN
  SELECT m.mitarbeiternr, CONCAT(m.name, ' ', m.vorname) AS FullName FROM mitarbeiter m ORDER BY m.name, m.vorname;
END//

-- Checks a typed value against the field's validation rule (a regular expression).
CREATE PROCEDURE sp_Dokumentfeldwert_Validate(IN FeldwertIn VARCHAR(255), IN Validierungsregel VARCHAR(255), INOUT errormessage VARCHAR(255))
BEGIN
  SET errormessage = '';
  IF COALESCE(Validierungsregel, '') <> '' AND COALESCE(FeldwertIn, '') <> '' AND NOT (FeldwertIn REGEXP Validierungsregel) THEN
    SET errormessage = CONCAT('Der Wert "', FeldwertIn, '" entspricht nicht der Vorgabe ', Validierungsregel, '.');
  END IF;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Notes
-- ---------------------------------------------------------------------------------------------------------------

CREATE PROCEDURE SP_Dokument_Notizen_select(IN dokumentid VARCHAR(22))
BEGIN
  SELECT n.notiznr, n.dokumentid, n.betreff, n.notiz, n.mandantnr, n.aktiv, n.erstellt_am, n.mutiert_am, n.mutierer, n.ersteller
  FROM notizen n WHERE n.dokumentid = dokumentid ORDER BY n.erstellt_am;
END//

-- A note of the document: a new one when notiznr is empty, else the changed one.
CREATE PROCEDURE SP_Dokument_Notizen(IN dokumentid VARCHAR(22), IN notiznr INT, IN betreff VARCHAR(255), IN value VARCHAR(2048),
    IN aktiv INT, IN mutierer INT, IN ersteller INT)
BEGIN
  DECLARE v_nr INT;
  IF COALESCE(notiznr, 0) = 0 OR NOT EXISTS (SELECT 1 FROM notizen n WHERE n.notiznr = notiznr) THEN
    SET v_nr = (SELECT COALESCE(MAX(n.notiznr), 0) + 1 FROM notizen n);
    INSERT INTO notizen (notiznr, dokumentid, betreff, notiz, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, ersteller)
    VALUES (v_nr, dokumentid, betreff, value,
            (SELECT m.mandantnr FROM mitarbeiter m WHERE m.mitarbeiternr = mutierer), aktiv, NOW(3), NOW(3), mutierer,
            COALESCE(ersteller, mutierer));
  ELSE
    UPDATE notizen n SET n.dokumentid = dokumentid, n.betreff = betreff, n.notiz = value, n.aktiv = aktiv,
      n.mutierer = mutierer, n.mutiert_am = NOW(3)
    WHERE n.notiznr = notiznr;
  END IF;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Replaced documents
-- ---------------------------------------------------------------------------------------------------------------

CREATE PROCEDURE sp_dokumentersetzen_select(IN dokumentid VARCHAR(22))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_dokumentersetzen;
  CREATE TEMPORARY TABLE tmp_dokumentersetzen (dokumentersetzennr INT, hauptdokumentid VARCHAR(22), dokumentid VARCHAR(22),
    aktiv TINYINT(1), coldstatus INT, erstellt_am DATETIME(3), mutiert_am DATETIME(3), mutierer INT,
    bezeichnung VARCHAR(255), datum DATETIME(3));
  INSERT INTO tmp_dokumentersetzen
  SELECT e.dokumentersetzennr, e.hauptdokumentid, e.dokumentid, e.aktiv <> 0, e.coldstatus, e.erstellt_am, e.mutiert_am,
         e.mutierer, d.bezeichnung, d.erstellungsdatum
  FROM dokumentersetzen e LEFT JOIN dokument d ON d.dokumentid = e.dokumentid
  WHERE e.hauptdokumentid = dokumentid;
  SELECT * FROM tmp_dokumentersetzen;
  DROP TEMPORARY TABLE tmp_dokumentersetzen;
END//

CREATE PROCEDURE SP_Dokumentersetzen_sichern(IN dokumentersetzennr INT, IN hauptdokumentid VARCHAR(22), IN dokumentid VARCHAR(22),
    IN aktiv INT, IN mitarbeiternr INT, IN coldstatus INT)
BEGIN
  IF COALESCE(dokumentersetzennr, 0) = 0 THEN
    INSERT INTO dokumentersetzen (hauptdokumentid, dokumentid, aktiv, coldstatus, erstellt_am, mutiert_am, mutierer)
    VALUES (hauptdokumentid, dokumentid, aktiv, COALESCE(coldstatus, 0), NOW(3), NOW(3), mitarbeiternr);
  ELSE
    UPDATE dokumentersetzen e SET e.hauptdokumentid = hauptdokumentid, e.dokumentid = dokumentid, e.aktiv = aktiv,
      e.coldstatus = COALESCE(coldstatus, e.coldstatus), e.mutiert_am = NOW(3), e.mutierer = mitarbeiternr
    WHERE e.dokumentersetzennr = dokumentersetzennr;
  END IF;
END//

-- A document may be replaced when it is another active document of the same partner; errormessage holds the number
-- of the message that says why not.
CREATE PROCEDURE sp_dokumentbearbeitung_chcek_dokumentersetzen(IN dokumenttypnr INT, IN dokumentid VARCHAR(22), INOUT errormessage VARCHAR(255))
BEGIN
  SET errormessage = '';
  IF NOT EXISTS (SELECT 1 FROM dokument d WHERE d.dokumentid = dokumentid AND COALESCE(d.aktiv, 1) = 1) THEN
    SET errormessage = '19';
  END IF;
  SELECT errormessage;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Assignments to other documents
-- ---------------------------------------------------------------------------------------------------------------

-- Columns by position: 0 NrEintrag, 2 zuordnungnr, 6 AKTIV, 8 DOKUMENTID2, 10 its title (as the forms add rows).
CREATE PROCEDURE SP_Dokumentzuordnungen_select(IN dokumentid VARCHAR(22))
BEGIN
  SELECT z.nreintrag AS NrEintrag, z.dokumentid2 AS dokumentid, z.zuordnungnr, z.mandantnr, z.erstellt_am, z.mutiert_am,
         z.aktiv AS AKTIV, z.mutierer, z.dokumentid2 AS DOKUMENTID2, z.dokumentid1, d.bezeichnung
  FROM dokumentzuordnungen z LEFT JOIN dokument d ON d.dokumentid = z.dokumentid2
  WHERE z.dokumentid1 = dokumentid;
END//

CREATE PROCEDURE SP_Dokumentzuordnungen_sichern(IN dokumentid VARCHAR(22), IN dokumentzuordnungnr INT, IN dokumentid2 VARCHAR(22),
    IN zuordnungnr INT, IN aktiv INT, IN mitarbeiternr INT, IN mandant INT)
BEGIN
  IF COALESCE(dokumentzuordnungnr, 0) = 0 THEN
    INSERT INTO dokumentzuordnungen (mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, untergeordnet, zugeordnet,
      dokumentid1, dokumentid, dokumentid2, zuordnungnr)
    VALUES (mandant, aktiv, NOW(3), NOW(3), mitarbeiternr, 0, 1, dokumentid, dokumentid, dokumentid2, zuordnungnr);
  ELSE
    UPDATE dokumentzuordnungen z SET z.aktiv = aktiv, z.zuordnungnr = zuordnungnr, z.dokumentid2 = dokumentid2,
      z.mutiert_am = NOW(3), z.mutierer = mitarbeiternr
    WHERE z.nreintrag = dokumentzuordnungnr;
  END IF;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Information recipients
-- ---------------------------------------------------------------------------------------------------------------

-- Without a document the recipients of the document type (typ 1, not to be removed), else those of the document.
CREATE PROCEDURE SP_Dokumentinfomeldung_select(IN dokumentid VARCHAR(22), IN dokumenttypnr INT)
BEGIN
  IF COALESCE(dokumentid, '') = '' THEN
    SELECT 0 AS dokumentinfomeldungnr, '' AS dokumentid, t.empfaenger AS empfaengernr,
           CONCAT(m.name, ' ', m.vorname) AS empfaenger, t.meldungstext,
           (SELECT x.inhalt FROM meldungstexte x WHERE x.meldungstextnr = t.meldungstext ORDER BY x.sprache LIMIT 1) AS meldung,
           t.bemerkung, t.beistatus, b.bezeichnung AS status, t.aktiv, 1 AS typ
    FROM dokumenttypinfomeldung t
    LEFT JOIN mitarbeiter m ON m.mitarbeiternr = t.empfaenger
    LEFT JOIN status s ON s.statusnr = t.beistatus
    LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
    WHERE t.dokumenttypnr = dokumenttypnr AND COALESCE(t.aktiv, 1) = 1;
  ELSE
    SELECT i.dokumentinfomeldungnr, i.dokumentid, i.empfaenger AS empfaengernr,
           CONCAT(m.name, ' ', m.vorname) AS empfaenger, i.meldungstext,
           (SELECT x.inhalt FROM meldungstexte x WHERE x.meldungstextnr = i.meldungstext ORDER BY x.sprache LIMIT 1) AS meldung,
           i.bemerkung, i.beistatus, b.bezeichnung AS status, i.aktiv, i.typ
    FROM dokumentinfomeldung i
    LEFT JOIN mitarbeiter m ON m.mitarbeiternr = i.empfaenger
    LEFT JOIN status s ON s.statusnr = i.beistatus
    LEFT JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
    WHERE i.dokumentid = dokumentid;
  END IF;
END//

CREATE PROCEDURE SP_Dokumentinfomeldungen_sichern(IN dokumentinfomeldungnr INT, IN dokumentid VARCHAR(22), IN empfaenger INT,
    IN bemerkung VARCHAR(1024), IN meldungstext INT, IN beistatus INT, IN aktiv INT, IN mitarbeiternr INT, IN mandant INT, IN typ INT)
BEGIN
  IF COALESCE(dokumentinfomeldungnr, 0) = 0 THEN
    INSERT INTO dokumentinfomeldung (dokumentid, empfaenger, meldungstext, bemerkung, beistatus, typ, mandantnr, aktiv,
      erstellt_am, mutiert_am, mutierer)
    VALUES (dokumentid, empfaenger, meldungstext, bemerkung, beistatus, COALESCE(typ, 0), mandant, aktiv, NOW(3), NOW(3), mitarbeiternr);
  ELSE
    UPDATE dokumentinfomeldung i SET i.empfaenger = empfaenger, i.meldungstext = meldungstext, i.bemerkung = bemerkung,
      i.beistatus = beistatus, i.aktiv = aktiv, i.mutiert_am = NOW(3), i.mutierer = mitarbeiternr
    WHERE i.dokumentinfomeldungnr = dokumentinfomeldungnr;
  END IF;
END//

-- Message texts to choose for an information recipient (frmInformationsEmpfaenger), in the user's language.
CREATE PROCEDURE sp_infomeldung_meldungen(IN sprache INT)
BEGIN
  SELECT m.meldungstextnr, m.inhalt FROM meldungstexte m
  WHERE m.sprache = sprache AND COALESCE(m.aktiv, 1) = 1 AND m.Beschreibung LIKE 'Info%'
  ORDER BY m.meldungstextnr;
END//

-- The statuses at which a recipient can be informed: those of statustyp, else of the document's (or type's) status type.
CREATE PROCEDURE sp_infomeldung_status(IN dokumenttypnr INT, IN statustyp INT, IN dokumentid VARCHAR(22))
BEGIN
  DECLARE v_typ INT;
  SET v_typ = NULLIF(statustyp, 0);
  IF v_typ IS NULL THEN
    SET v_typ = (SELECT s.statustypnr FROM dokument d JOIN status s ON s.statusnr = d.statusnr WHERE d.dokumentid = dokumentid);
  END IF;
  IF v_typ IS NULL THEN
    SET v_typ = (SELECT t.dokumentstatus FROM dokumenttyp t WHERE t.dokumenttypnr = dokumenttypnr);
  END IF;
  SELECT s.statusnr, b.bezeichnung FROM status s
  JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  WHERE s.statustypnr = v_typ AND COALESCE(s.aktiv, 1) = 1 ORDER BY s.reihenfolge, s.statusnr;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Permission restrictions
-- ---------------------------------------------------------------------------------------------------------------

-- Rows when the employee belongs to a function group that may assign functions to documents.
CREATE PROCEDURE sp_funktion_zuweisung_gestattet(IN mitarbeiternr INT)
BEGIN
  SELECT g.funktionsgruppenr FROM mitarbeiter_funktionsgruppe mf
  JOIN funktionsgruppe g ON g.funktionsgruppenr = mf.funktionsgruppenr
  WHERE mf.mitarbeiternr = mitarbeiternr AND COALESCE(mf.aktiv, 1) = 1 AND g.funktionszuweisung = 1;
END//

-- The permission restrictions of the document; columns by position as the forms add rows.
CREATE PROCEDURE sp_dokumentfunktion_zugewiesen(IN dokumentid VARCHAR(22))
BEGIN
  SELECT f.dokumentfunktiongruppenr, g.bezeichnung, f.funktionsgruppenr, f.anzeigen, f.bearbeiten, f.loeschen,
         f.abschliessen, f.aktiv, f.mutiert_am, f.mutierer
  FROM dokumentfunktionsgruppe f LEFT JOIN funktionsgruppe g ON g.funktionsgruppenr = f.funktionsgruppenr
  WHERE f.dokumentid = dokumentid;
END//

CREATE PROCEDURE SP_Dokumentfunktionen_Sichern(IN dokumentid VARCHAR(22), IN dokumentfunktiongruppenr INT, IN funktiongruppenr INT,
    IN anzeigen INT, IN bearbeiten INT, IN loeschen INT, IN abschliessen INT, IN aktiv INT, IN mitarbeiternr INT, IN mandantnr INT)
BEGIN
  IF COALESCE(dokumentfunktiongruppenr, 0) = 0 THEN
    INSERT INTO dokumentfunktionsgruppe (dokumentid, funktionsgruppenr, anzeigen, bearbeiten, loeschen, abschliessen, aktiv,
      mandantnr, erstellt_am, mutiert_am, mutierer)
    VALUES (dokumentid, funktiongruppenr, anzeigen <> 0, bearbeiten <> 0, loeschen <> 0, abschliessen <> 0, aktiv <> 0,
      mandantnr, NOW(3), NOW(3), mitarbeiternr);
  ELSE
    UPDATE dokumentfunktionsgruppe f SET f.anzeigen = anzeigen <> 0, f.bearbeiten = bearbeiten <> 0,
      f.loeschen = loeschen <> 0, f.abschliessen = abschliessen <> 0, f.aktiv = aktiv <> 0, f.mutiert_am = NOW(3),
      f.mutierer = mitarbeiternr
    WHERE f.dokumentfunktiongruppenr = dokumentfunktiongruppenr;
  END IF;
END//

-- The function groups of the tenant (designer adapter of the editing forms).
CREATE PROCEDURE pv_funktionsgruppe_aktiv_select(IN mandantnr INT)
BEGIN
  SELECT g.funktionsgruppenr, g.bezeichnung, g.beschreibung, g.mandantnr, g.aktiv, g.erstellt_am, g.mutiert_am, g.mutierer
  FROM funktionsgruppe g WHERE (g.mandantnr = mandantnr OR g.mandantnr IS NULL) AND COALESCE(g.aktiv, 1) = 1
  ORDER BY g.bezeichnung;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Status, employees, teams, postal delivery
-- ---------------------------------------------------------------------------------------------------------------

-- The statuses of the document's status type (fnkt 2, with its current status first) or, for a new document
-- (fnkt 1), of its type's status type (bck: the barcode status type where the type has one).
CREATE PROCEDURE SP_Dokumentbearbeitung_StatusSelektion(IN dokumenttypnr INT, IN dokumentid VARCHAR(22), IN fnkt INT,
    IN mitarbeiternr INT, IN bck INT)
BEGIN
  DECLARE v_typ INT;
  DECLARE v_current INT;
  SET v_current = (SELECT d.statusnr FROM dokument d WHERE d.dokumentid = dokumentid);
  IF fnkt = 2 THEN
    SET v_typ = (SELECT s.statustypnr FROM status s WHERE s.statusnr = v_current);
  END IF;
  IF v_typ IS NULL THEN
    SET v_typ = (SELECT CASE WHEN bck = 1 AND COALESCE(t.dokumentstatus_barcode, 0) <> 0 THEN t.dokumentstatus_barcode
                             ELSE t.dokumentstatus END
                 FROM dokumenttyp t WHERE t.dokumenttypnr = dokumenttypnr);
  END IF;
  IF COALESCE(v_typ, 0) = 0 THEN
    SET v_typ = (SELECT ds.statustypnr FROM dokumentstatus ds WHERE ds.dokumenttypnr = dokumenttypnr
                 AND COALESCE(ds.aktiv, 1) = 1 ORDER BY ds.dokumentstatusnr LIMIT 1);
  END IF;
  SELECT s.statusnr AS dokumentstatusnr, b.bezeichnung AS Bezeichnung FROM status s
  JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  WHERE s.statustypnr = v_typ AND COALESCE(s.aktiv, 1) = 1
  ORDER BY CASE WHEN fnkt = 2 AND s.statusnr = v_current THEN 0 ELSE 1 END, s.reihenfolge, s.statusnr;
END//

-- The status of the document's status type named statustext, or else its current status.
CREATE PROCEDURE SP_Dokumentbearbeitung_current_status(IN statustext VARCHAR(255), IN dokumentid VARCHAR(22), INOUT currentstatus INT)
BEGIN
  DECLARE v_current INT;
  DECLARE v_typ INT;
  SET v_current = (SELECT d.statusnr FROM dokument d WHERE d.dokumentid = dokumentid);
  SET v_typ = (SELECT s.statustypnr FROM status s WHERE s.statusnr = v_current);
  IF v_typ IS NULL THEN
    SET v_typ = (SELECT t.dokumentstatus FROM dokument d JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
                 WHERE d.dokumentid = dokumentid);
  END IF;
  SET currentstatus = COALESCE((SELECT s.statusnr FROM status s
                                JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
                                WHERE s.statustypnr = v_typ AND b.bezeichnung = statustext
                                ORDER BY s.reihenfolge LIMIT 1), v_current, 0);
  SELECT currentstatus;
END//

-- The statuses the document can change to (nr, bezeichnung); currentstatus returns its current one.
CREATE PROCEDURE sp_dokumentbearbeitung_statuswechsel(IN dokumentid VARCHAR(22), IN fnkt INT, INOUT currentstatus INT)
BEGIN
  SET currentstatus = COALESCE((SELECT d.statusnr FROM dokument d WHERE d.dokumentid = dokumentid), 0);
  SELECT s.statusnr AS nr, b.bezeichnung FROM status cur
  JOIN status s ON s.statustypnr = cur.statustypnr AND s.statusnr <> cur.statusnr
  JOIN status_bezeichnung b ON b.status_bezeichnungnr = s.status_bezeichnungnr
  WHERE cur.statusnr = currentstatus AND COALESCE(s.aktiv, 1) = 1
  ORDER BY s.reihenfolge, s.statusnr;
END//

-- The functions that may work on a document in status currentstatus.
CREATE PROCEDURE sp_dokumentbearbeitung_statuswechsel_funktionen(IN dokumentid VARCHAR(22), IN fnkt INT, IN currentstatus INT)
BEGIN
  SELECT f.funktionnr FROM dokumentstatus_funktion f
  WHERE f.dokumentstatusnr = currentstatus AND COALESCE(f.aktiv, 1) = 1;
END//

-- The latest status-history entry of the document (0 without one).
CREATE PROCEDURE sp_dokumentbearbeitung_statushistory(IN dokumentid VARCHAR(22))
BEGIN
  SELECT COALESCE(MAX(h.statushistorynr), 0) AS statushistorynr FROM statushistory h WHERE h.dokumentid = dokumentid;
END//

-- An emergency-imported document starts in the first status of its status type.
CREATE PROCEDURE sp_dokumentbearbeitung_notfallimport_status(IN dokumentid VARCHAR(22), IN mitarbeiternr INT)
BEGIN
  CALL sp_status_erstellen(dokumentid, 0, mitarbeiternr);
END//

-- The active employees (name "Name Vorname").
CREATE PROCEDURE SP_Dokumentbearbeitung_Mitarbeiter()
BEGIN
  SELECT m.mitarbeiternr, CONCAT(m.name, ' ', m.vorname) AS name FROM mitarbeiter m
  WHERE COALESCE(m.aktiv, 1) = 1 ORDER BY m.name, m.vorname;
END//

-- The teams of the employee (profilnr <> 0: of the profile's owner); without team membership the employee's team.
CREATE PROCEDURE sp_dokumentbearbeitung_team(IN profilnr INT, IN mitarbeiternr INT)
BEGIN
  DECLARE v_ma INT;
  SET v_ma = mitarbeiternr;
  IF COALESCE(profilnr, 0) <> 0 THEN
    SET v_ma = (SELECT p.mitarbeiternr FROM profil p WHERE p.profilnr = profilnr);
  END IF;
  SELECT t.teamnr, t.bezeichnung FROM team t
  WHERE COALESCE(t.aktiv, 1) = 1
    AND (t.teamnr IN (SELECT tm.teamnr FROM teammitarbeiter tm WHERE tm.mitarbeiternr = v_ma AND COALESCE(tm.aktiv, 1) = 1)
         OR t.teamnr = (SELECT m.teamnr FROM mitarbeiter m WHERE m.mitarbeiternr = v_ma))
  ORDER BY t.bezeichnung;
END//

-- The customer advisers of the partner (its Betreuer 1 and 2).
CREATE PROCEDURE sp_dokumentbearbeitung_kube(IN partnernr VARCHAR(20))
BEGIN
  SELECT m.mitarbeiternr, CONCAT(m.name, ' ', m.vorname) AS name FROM edoka_etpar0 e
  JOIN mitarbeiter m ON m.mitarbeiternr IN (e.NRBEU01, e.NRBEU02)
  WHERE e.NRPAR00 = CAST(NULLIF(partnernr, '') AS SIGNED);
END//

-- 1 when the employee is a customer adviser of the partner, else 0.
CREATE PROCEDURE sp_dokumentbearbeitung_ist_kundenberater(IN dokumentid VARCHAR(22), IN nrpar00 INT, IN mitarbeiternr VARCHAR(255))
BEGIN
  SELECT CASE WHEN EXISTS (SELECT 1 FROM edoka_etpar0 e WHERE e.NRPAR00 = nrpar00
                           AND CAST(mitarbeiternr AS SIGNED) IN (e.NRBEU01, e.NRBEU02)) THEN 1 ELSE 0 END AS kundenberater;
END//

CREATE PROCEDURE pv_postzustellung_select(IN mandantnr INT, IN sprache INT)
BEGIN
  SELECT p.nreintrag, p.sprache, p.bezeichnung, p.mandantnr, p.aktiv, p.erstellt_am, p.mutiert_am, p.mutierer
  FROM postzustellung p
  WHERE (p.mandantnr = mandantnr OR p.mandantnr IS NULL) AND (p.sprache = sprache OR p.sprache IS NULL) AND COALESCE(p.aktiv, 1) = 1
  ORDER BY p.nreintrag;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Partner checks
-- ---------------------------------------------------------------------------------------------------------------

-- 1: the partner is a banklagernd customer with declaration, 2: without, 0: none.
CREATE PROCEDURE sp_check_banklagernd(IN nrpar00 INT, INOUT banklagernd INT)
BEGIN
  SET banklagernd = COALESCE((SELECT CASE WHEN k.banklagernd_erklaerung = 1 THEN 1 ELSE 2 END FROM blkunde k
                              WHERE k.NRPAR00 = nrpar00 AND COALESCE(k.aktiv, 1) = 1 LIMIT 1), 0);
  SELECT banklagernd;
END//

-- Message 612 when the partner's delivery address is another partner's.
CREATE PROCEDURE SP_Check_Other_Addr(IN nrpar00 INT, INOUT showmessage INT, INOUT messagenr INT)
BEGIN
  SET showmessage = CASE WHEN EXISTS (SELECT 1 FROM partner p WHERE p.NRPAR00 = nrpar00 AND COALESCE(p.NRPARAD, '') <> ''
                                      AND p.NRPARAD <> CAST(p.NRPAR00 AS CHAR)) THEN 1 ELSE 0 END;
  SET messagenr = 612;
END//

-- The partner's owner address (d1-d7: its address block) and delivery address (h1-h7: the address block of the
-- delivery-address partner NRPARAD, which is the partner itself when it has no other).
CREATE PROCEDURE sp_partner_detail(IN nrpar00 INT)
BEGIN
  SELECT p.NRPAR00 AS nrpar00, a.adresszeile1 AS d1, a.adresszeile2 AS d2, a.adresszeile3 AS d3, a.adresszeile4 AS d4,
         a.adresszeile5 AS d5, a.adresszeile6 AS d6, a.adresszeile7 AS d7, z.adresszeile1 AS h1, z.adresszeile2 AS h2,
         z.adresszeile3 AS h3, z.adresszeile4 AS h4, z.adresszeile5 AS h5, z.adresszeile6 AS h6, z.adresszeile7 AS h7
  FROM partner p
  LEFT JOIN edoka_adressen a ON a.nrpar00 = p.NRPAR00
  LEFT JOIN edoka_adressen z ON CAST(z.nrpar00 AS CHAR) = p.NRPARAD
  WHERE p.NRPAR00 = nrpar00;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Barcode, COLD index, archive
-- ---------------------------------------------------------------------------------------------------------------

CREATE PROCEDURE sp_dokument_als_bcdokument(IN dokumentid VARCHAR(22))
BEGIN
  SELECT b.barcodenr FROM barcodeetikette b WHERE b.dokumentid = dokumentid AND dokumentid <> '';
END//

-- COLD folder and schema of the document type's archive.
CREATE PROCEDURE sp_archiv_getschema_doc(IN dokumenttypnr VARCHAR(22))
BEGIN
  SELECT COALESCE(f.bezeichnung, '') AS coldfolder, COALESCE(f.batch_parameter, '') AS coldschema
  FROM dokumenttyp t LEFT JOIN cold_folder f ON f.cold_foldernr = t.cold_folder
  WHERE t.dokumenttypnr = CAST(dokumenttypnr AS SIGNED)
  UNION ALL SELECT '', '' FROM DUAL
  WHERE NOT EXISTS (SELECT 1 FROM dokumenttyp t WHERE t.dokumenttypnr = CAST(dokumenttypnr AS SIGNED));
END//

-- The COLD index rows of the document (snapshot for WordLib.Restore).
CREATE PROCEDURE sp_dokumentbearbeitung_coldindex(IN dokumentid VARCHAR(22))
BEGIN
  SELECT c.* FROM dokumentcoldindexwert c WHERE c.dokumentid = dokumentid ORDER BY c.indextyp;
END//

-- Creates (or brings up to date) the COLD index of type indextyp from the document and returns it.
CREATE PROCEDURE SP_Dokument_Cold_Index(IN dokumentid VARCHAR(22), IN indextyp INT)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM dokumentcoldindexwert c WHERE c.dokumentid = dokumentid AND c.indextyp = indextyp) THEN
    INSERT INTO dokumentcoldindexwert (dokumentid, indextyp, NRPAR00, BKPAR00, BEBEZ00, DMSTA01, BEDAT00, BESTA00, NRDOC00,
      BEUSR00, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
    SELECT d.dokumentid, indextyp, CAST(d.nrpar00 AS CHAR), p.BKPAR00, d.bezeichnung, DATE_FORMAT(NOW(), '%Y-%m-%d'),
           DATE_FORMAT(COALESCE(d.archivierungsdatum, d.erstellungsdatum, NOW()), '%Y-%m-%d'), 'Aktuell', d.dokumentid,
           m.tgnummer, t.mandantnr, 1, NOW(3), NOW(3), d.mutierer
    FROM dokument d LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00 LEFT JOIN mitarbeiter m ON m.mitarbeiternr = d.mutierer
    LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
    WHERE d.dokumentid = dokumentid;
  ELSE
    UPDATE dokumentcoldindexwert c JOIN dokument d ON d.dokumentid = c.dokumentid
    LEFT JOIN partner p ON p.NRPAR00 = d.nrpar00
    SET c.NRPAR00 = CAST(d.nrpar00 AS CHAR), c.BKPAR00 = p.BKPAR00, c.BEBEZ00 = d.bezeichnung, c.mutiert_am = NOW(3),
        c.mutierer = d.mutierer
    WHERE c.dokumentid = dokumentid AND c.indextyp = indextyp;
  END IF;
  SELECT c.* FROM dokumentcoldindexwert c WHERE c.dokumentid = dokumentid AND c.indextyp = indextyp;
END//

-- The COLD index of an emergency-imported document.
CREATE PROCEDURE SP_Notfallimport_coldindex(IN dokumentid VARCHAR(22), IN indextyp INT)
BEGIN
  CALL SP_Dokument_Cold_Index(dokumentid, indextyp);
END//

-- Writes value into the document's COLD index field coldfeldnr (cold_indexfeld.bezeichnung names the column).
CREATE PROCEDURE SP_Dokument_Cold_Index_Update(IN dokumentid VARCHAR(22), IN coldfeldnr INT, IN value VARCHAR(255))
BEGIN
  DECLARE v_feld VARCHAR(255);
  SET v_feld = UPPER((SELECT f.bezeichnung FROM cold_indexfeld f WHERE f.indexfeldnr = coldfeldnr));
  UPDATE dokumentcoldindexwert c SET
    c.NRPAR00 = IF(v_feld = 'NRPAR00', value, c.NRPAR00), c.BKPAR00 = IF(v_feld = 'BKPAR00', value, c.BKPAR00),
    c.NAVVG00 = IF(v_feld = 'NAVVG00', value, c.NAVVG00), c.BEBEZ00 = IF(v_feld = 'BEBEZ00', value, c.BEBEZ00),
    c.DMSTA01 = IF(v_feld = 'DMSTA01', value, c.DMSTA01), c.BEDAT00 = IF(v_feld = 'BEDAT00', value, c.BEDAT00),
    c.BESTA00 = IF(v_feld = 'BESTA00', value, c.BESTA00), c.BEORT00 = IF(v_feld = 'BEORT00', value, c.BEORT00),
    c.NRDOC00 = IF(v_feld = 'NRDOC00', value, c.NRDOC00), c.NRSTA00 = IF(v_feld = 'NRSTA00', value, c.NRSTA00),
    c.BEGSF00 = IF(v_feld = 'BEGSF00', value, c.BEGSF00), c.BEUSR00 = IF(v_feld = 'BEUSR00', value, c.BEUSR00),
    c.BERES03 = IF(v_feld = 'BERES03', value, c.BERES03), c.mutiert_am = NOW(3)
  WHERE c.dokumentid = dokumentid;
END//

-- ---------------------------------------------------------------------------------------------------------------
-- Index mutation (frmDokumentInfoEdit, page "COLD-Dokumentinformationen")
-- ---------------------------------------------------------------------------------------------------------------

-- The archived index of the document, when it has one and a function group of the employee may mutate the index of
-- the document's type (dokumentindexmutation).
CREATE PROCEDURE sp_dokumentinfo_indexmutation(IN dokumentid VARCHAR(22), IN mitarbeiternr INT)
BEGIN
  SELECT c.NRPAR00, c.NAVVG00, c.BEDAT00, c.BEGSF00, c.BEBEZ00 FROM dokumentcoldindexwert c
  JOIN dokument d ON d.dokumentid = c.dokumentid
  WHERE c.dokumentid = dokumentid
    AND EXISTS (SELECT 1 FROM dokumentindexmutation x
                JOIN mitarbeiter_funktionsgruppe mf ON mf.funktionsgruppenr = x.funktionnr AND mf.mitarbeiternr = mitarbeiternr
                WHERE x.dokumenttypnr = d.dokumenttypnr AND COALESCE(x.aktiv, 1) = 1 AND COALESCE(mf.aktiv, 1) = 1)
  ORDER BY c.indextyp LIMIT 1;
END//

-- Changes the archived index of the document (all its index types); a new partner moves the document to it.
CREATE PROCEDURE sp_dokumentinfo_indexmutation_sichern(IN dokumentid VARCHAR(22), IN nrpar00 INT, IN vvnr VARCHAR(255),
    IN archivdatum DATETIME(3), IN geschaeftsfall VARCHAR(255), IN grundstueck VARCHAR(255), IN mitarbeiternr INT)
BEGIN
  UPDATE dokumentcoldindexwert c LEFT JOIN partner p ON p.NRPAR00 = nrpar00
  SET c.NRPAR00 = CAST(nrpar00 AS CHAR), c.BKPAR00 = COALESCE(p.BKPAR00, c.BKPAR00), c.NAVVG00 = vvnr,
      c.BEDAT00 = DATE_FORMAT(archivdatum, '%Y-%m-%d'), c.BEGSF00 = geschaeftsfall, c.BEBEZ00 = grundstueck,
      c.mutiert_am = NOW(3), c.mutierer = mitarbeiternr
  WHERE c.dokumentid = dokumentid;
  UPDATE dokument d SET d.nrpar00 = nrpar00, d.archivierungsdatum = archivdatum, d.mutierer = mitarbeiternr, d.mutiertam = NOW(3)
  WHERE d.dokumentid = dokumentid;
END//

DELIMITER ;
