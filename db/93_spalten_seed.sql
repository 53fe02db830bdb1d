-- Column titles of the tables that the program's table editors show (_frmDomainEditor and its subclasses, the link
-- editors frmRelEditor, the employee and document-type editors): a grid hides every column without a spalten row.
-- Tabellenspalte finds a row by the table name the form gives (case included) and the column's name; each column
-- gets its German title, its width (0 hides it: files, a column that no procedure of the editor writes, and the
-- procedures' second copies of a key), its position as order, a check box for flags, and is read-only when it is a key
-- that the database or the program numbers, or the creation and mutation stamp. Rows that earlier scripts made for
-- these tables get the same values.

-- The tables as the forms name them (tabelle), their table in the database (tab), and whether the user gives the key
-- (benutzer_nr 1: the editor has no other source for it).
CREATE TEMPORARY TABLE sp_tabelle (tabelle VARCHAR(64) NOT NULL, tab VARCHAR(64) NOT NULL, benutzer_nr TINYINT NOT NULL);
INSERT INTO sp_tabelle VALUES
  ('applikationsdaten', 'applikationsdaten', 1), ('Mandant', 'mandant', 1), ('Meldungstexte', 'meldungstexte', 1),
  ('tiptexte', 'tiptexte', 0), ('Spalten', 'spalten', 0), ('sysadminfunktion', 'sysadminfunktion', 0),
  ('funktion', 'funktion', 0), ('anwendung', 'anwendung', 1), ('key_tabelle', 'key_tabelle', 0),
  ('bankinformation', 'bankinformation', 0), ('mailtexte', 'mailtexte', 0), ('Objektbezeichnung', 'objektbezeichnung', 0),
  ('Feldtyp', 'feldtyp', 0), ('Steuerbefehle', 'steuerbefehl', 0), ('status_bezeichnung', 'status_bezeichnung', 1),
  ('statustyp', 'statustyp', 0), ('status', 'status', 0), ('office_vorlage', 'office_vorlage', 1),
  ('dokumenttyp', 'dokumenttyp', 0), ('vorlagenfeldregel', 'vorlagenfeldregel', 1), ('idv_makros', 'idvmakros', 0),
  ('idvmakro_office_vorlage', 'idvmakro_office_vorlage', 0), ('dokumentart', 'dokumentart', 1),
  ('zuordnung', 'zuordnung', 0), ('niederlassung', 'niederlassung', 1), ('nldokumenttyp', 'nldokumenttyp', 0),
  ('grund', 'grund', 0), ('avq_doktype', 'avq_doktype', 0), ('rolle', 'rolle', 1),
  ('rolle_sysadminfunktion', 'rolle_sysadminfunktion', 0), ('team', 'team', 1), ('teammitarbeiter', 'teammitarbeiter', 0),
  ('marktbereich', 'marktbereich', 0), ('kostenstelle', 'kostenstelle', 1), ('mitarbeiter', 'mitarbeiter', 1),
  ('mitarbeiterrolle', 'mitarbeiterrolle', 0), ('reportgruppe', 'reportgruppe', 0),
  ('rolle_report_gruppe', 'rolle_report_gruppe', 0), ('rolle_dokumentart', 'rolle_dokumentart', 0),
  ('rolle_dokumenttyp', 'rolle_dokumenttyp', 0), ('berechtigung', 'berechtigung', 0),
  ('rolleberechtigung', 'rolleberechtigung', 0), ('funktionsgruppe', 'funktionsgruppe', 0),
  ('funktionsgruppe_rolle', 'funktionsgruppe_rolle', 0), ('mitarbeiter_funktionsgruppe', 'mitarbeiter_funktionsgruppe', 0),
  ('stellvertretung', 'stellvertretung', 0), ('partnermavip', 'partnermavip', 1), ('report', 'report', 0),
  ('reportfeldregel', 'reportfeldregel', 1), ('reportfeld', 'reportfeld', 0),
  ('report_reportfeldregel', 'report_reportfeldregel', 0), ('reportgruppe_report', 'reportgruppe_report', 0),
  ('report_reportgruppe', 'report_reportgruppe', 0), ('funktionsgruppe_reportgruppe', 'funktionsgruppe_reportgruppe', 0),
  ('physischesarchiv', 'physischesarchiv', 0), ('cold_folder', 'cold_folder', 0), ('cold_indexfeld', 'cold_indexfeld', 0),
  ('coldindex', 'coldindex', 0), ('fa_appl', 'faappl', 0), ('fa_dokumenttyp', 'fa_dokumenttyp', 1),
  ('fa_journal', 'fa_journal', 1), ('blkunde', 'blkunde', 0), ('sqlqueries', 'sqlqueries', 0),
  ('ParameterSetName', 'parametersetname', 0), ('loeschgrund', 'loeschgrund', 0), ('prozess', 'prozess', 0),
  ('dokumentstatus_rolle', 'dokumentstatus_rolle', 0), ('vorlagenfeld', 'vorlagenfeld', 0),
  ('vorlagenfeldbezeichnung', 'vorlagenfeldbezeichnung', 0), ('dokumentindexmutation', 'dokumentindexmutation', 0),
  ('dokumentaufhebung', 'dokumentaufhebung', 0);

-- Titles (and widths, NULL: by the column's type) of columns that mean the same in every table; a table's own key (a
-- one-column primary key) is "Nr".
CREATE TEMPORARY TABLE sp_titel (feld VARCHAR(64) NOT NULL PRIMARY KEY, titel VARCHAR(255) NOT NULL, breite INT NULL);
INSERT INTO sp_titel VALUES
  ('bezeichnung', 'Bezeichnung', 180), ('beschreibung', 'Beschreibung', 220), ('mandantnr', 'Mandant', 60),
  ('mandant', 'Mandant', 60), ('aktiv', 'Aktiv', 50), ('erstellt_am', 'Erstellt am', 120), ('mutiert_am', 'Mutiert am', 120),
  ('mutierer', 'Mutierer', 70), ('sprache', 'Sprache', 60), ('inhalt', 'Text', 350), ('reihenfolge', 'Reihenfolge', 70),
  ('rollenr', 'Rolle', 60), ('mitarbeiternr', 'Mitarbeiter', 80), ('dokumenttypnr', 'Dokumenttyp', 90),
  ('dokumentartnr', 'Dokumentart', 90), ('funktionsgruppenr', 'Funktionsgruppe', 100), ('reportnr', 'Report', 60),
  ('reportgruppenr', 'Reportgruppe', 90), ('report_gruppenr', 'Reportgruppe', 90), ('berechtigungnr', 'Berechtigung', 90),
  ('sysadminfnktnr', 'Sysadminfunktion', 100), ('niederlassungnr', 'Niederlassung', 90), ('teamnr', 'Team', 60),
  ('kostenstellenr', 'Kostenstelle', 80), ('marktbereichnr', 'Marktbereich', 90), ('bankinformationnr', 'Bank', 60),
  ('office_vorlagenr', 'Office-Vorlage', 90), ('idvmakronr', 'IDV-Makro', 80), ('statustypnr', 'Statustyp', 70),
  ('status_bezeichnungnr', 'Statusbezeichnung', 110), ('reportfeldregelnr', 'Reportfeldregel', 100),
  ('vorlagenfeldregelnr', 'Vorlagenfeldregel', 100), ('feldtypnr', 'Feldtyp', 70), ('feldsteuerungnr', 'Steuerbefehl', 80),
  ('funktionnr', 'Funktion', 70), ('cold_foldernr', 'COLD-Folder', 80), ('cold_indexfeldnr', 'COLD-Indexfeld', 90),
  ('applnr', 'Fremdanwendung', 100), ('nrpar00', 'Partner-Nr', 90), ('partnernr', 'Partner-Nr', 90),
  ('zwingend', 'Zwingend', 60), ('format', 'Format', 100), ('feldtyp', 'Feldtyp', 80), ('datenherkunft', 'Datenherkunft', 200),
  ('dateiname', 'Dateiname', 150), ('email', 'E-Mail', 150), ('telefon', 'Telefon', 100), ('fax', 'Fax', 100),
  ('anteil', 'Anteil %', 60), ('anzeigen', 'Anzeigen', 60), ('erstellen', 'Erstellen', 60), ('bearbeiten', 'Bearbeiten', 70),
  ('loeschen', 'Löschen', 60), ('abschliessen', 'Abschliessen', 80), ('ausschluss', 'Ausschluss', 70), ('normal', 'Normal', 60),
  ('vertraulich_gestattet', 'Vertraulich gestattet', 80), ('mitarbeiter_gestattet', 'Mitarbeiter gestattet', 80),
  ('chiffre_gestattet', 'Chiffre gestattet', 80), ('sort', 'Sortierung', 60), ('parentid', 'Übergeordnet', 80),
  ('imageindex', 'Bild', 50), ('imageindexopen', 'Bild offen', 60), ('bemerkung', 'Bemerkung', 200), ('status', 'Status', 60),
  ('dokumentid', 'Dokument-ID', 150), ('meldung', 'Meldung', 250);

-- Titles (and widths) of the other columns, by table.
CREATE TEMPORARY TABLE sp_spalte (tabelle VARCHAR(64) NOT NULL, feld VARCHAR(64) NOT NULL, titel VARCHAR(255) NOT NULL,
  breite INT NULL, PRIMARY KEY (tabelle, feld));
INSERT INTO sp_spalte VALUES
  ('applikationsdaten', 'applikationsnr', 'Applikation', 70), ('applikationsdaten', 'version', 'Version', 60),
  ('applikationsdaten', 'CutoverDate', 'Cutover-Datum', 120), ('applikationsdaten', 'SpoolerDir', 'Spooler-Ordner', NULL),
  ('applikationsdaten', 'SpoolerTempDir', 'Spooler-Temp-Ordner', NULL),
  ('applikationsdaten', 'DeleteSpoolerFiles', 'Spooler-Dateien löschen', 90), ('applikationsdaten', 'XSD_File', 'XSD-Datei', 0),
  ('applikationsdaten', 'showlogin', 'Login anzeigen', 70), ('applikationsdaten', 'Zeitintervall_in_minuten', 'Zeitintervall (Min.)', 90),
  ('applikationsdaten', 'relNotes', 'Release-Notes', 0), ('applikationsdaten', 'pfad_temporaer_dokumente', 'Pfad temporäre Dokumente', NULL),
  ('applikationsdaten', 'pfad_dokumente', 'Pfad Dokumente', NULL), ('applikationsdaten', 'pfad_reportdateien', 'Pfad Reportdateien', NULL),
  ('applikationsdaten', 'logisches_Laufwerk', 'Logisches Laufwerk', 90), ('applikationsdaten', 'net_use', 'Net Use', NULL),
  ('applikationsdaten', 'coldsystem', 'COLD-System', NULL), ('applikationsdaten', 'colduser', 'COLD-Benutzer', NULL),
  ('applikationsdaten', 'coldpassword', 'COLD-Passwort', NULL), ('applikationsdaten', 'coldgui', 'COLD-Oberfläche', NULL),
  ('applikationsdaten', 'coldstart', 'COLD-Startprogramm', NULL), ('applikationsdaten', 'Anzahl_COLD_Viewer', 'Anzahl COLD-Viewer', 90),
  ('applikationsdaten', 'report_server', 'Report-Server', NULL), ('applikationsdaten', 'report_db', 'Report-Datenbank', NULL),
  ('applikationsdaten', 'user_report', 'Report-Benutzer', NULL), ('applikationsdaten', 'passwort_report', 'Report-Passwort', NULL),
  ('Mandant', 'mandantnr', 'Nr', 50), ('Mandant', 'mandantnr1', 'Mandant-Nr.', 80),
  ('Meldungstexte', 'meldungstextnr', 'Nr', 60), ('Meldungstexte', 'inhalt', 'Meldungstext', 400),
  ('tiptexte', 'inhalt', 'Tiptext', 400), ('tiptexte', 'forciert', 'Immer zeigen', 80),
  ('Spalten', 'tabelle', 'Tabelle', 150), ('Spalten', 'tabellenspalte', 'Tabellenspalte', 150), ('Spalten', 'spalte', 'Titel', 150),
  ('Spalten', 'Readonly', 'Schreibgeschützt', 90), ('Spalten', 'alsHacken', 'Als Häkchen', 80), ('Spalten', 'Breite', 'Breite', 60),
  ('Spalten', 'tiptext', 'Tiptext', 150),
  ('sysadminfunktion', 'ParentID', 'Übergeordnet', 80), ('sysadminfunktion', 'Sort', 'Sortierung', 60),
  ('sysadminfunktion', 'ImageIndex', 'Bild', 50), ('sysadminfunktion', 'ImageIndexOpen', 'Bild offen', 60),
  ('sysadminfunktion', 'ftop', 'Oben', 50), ('sysadminfunktion', 'fleft', 'Links', 50), ('sysadminfunktion', 'fwidth', 'Breite', 50),
  ('sysadminfunktion', 'fheight', 'Höhe', 50),
  ('key_tabelle', 'beschreibung', 'Tabelle', 200), ('key_tabelle', 'key_wert', 'Letzter Schlüssel', 100),
  ('bankinformation', 'bankname', 'Bankname', 180), ('bankinformation', 'adresszeile1', 'Adresszeile 1', 150),
  ('bankinformation', 'adresszeile2', 'Adresszeile 2', 150), ('bankinformation', 'plz', 'PLZ', 60),
  ('bankinformation', 'ort', 'Ort', 120), ('bankinformation', 'telefax', 'Telefax', 100), ('bankinformation', 'internet', 'Internet', 150),
  ('mailtexte', 'betreff', 'Betreff', 250), ('mailtexte', 'inhalt', 'Mailtext', 350),
  ('Objektbezeichnung', 'bezeichnunung', 'Kurzbezeichnung', 0),
  ('Feldtyp', 'feldtyp', 'Feldtyp', 120), ('Steuerbefehle', 'steuerung', 'Steuerung', 150),
  ('status', 'statustypnr', 'Statustyp', 70), ('status', 'folgestatus_durch_anderen_verantwortlichen', 'Folgestatus durch anderen Verantwortlichen', 120),
  ('status', 'folgestatus_durch_andere_rolle', 'Folgestatus durch Rolle', 100), ('status', 'dokumentbearbeitung_moeglich', 'Bearbeitung möglich', 90),
  ('status', 'erledigung_ab', 'Erledigung ab', 80), ('status', 'dokument_ausgangsarchivieren', 'Ausgangsarchivierung', 100),
  ('status', 'dokument_bearbeitung_abgeschlossen', 'Bearbeitung abgeschlossen', 100),
  ('office_vorlage', 'vorlagename', 'Vorlagename', 150), ('office_vorlage', 'prefix_dokumentname', 'Präfix Dokumentname', 100),
  ('office_vorlage', 'idv_vorlage', 'IDV-Vorlage', 70), ('office_vorlage', 'idv_id', 'IDV-ID', 70),
  ('office_vorlage', 'office_vorlage', 'Vorlagedatei', 150), ('office_vorlage', 'absender_ersteller', 'Absender ist Ersteller', 90),
  ('office_vorlage', 'idv_nativ', 'IDV nativ', 60), ('office_vorlage', 'dokument_geschuetzt', 'Geschützt', 70),
  ('office_vorlage', 'kopfzeile_generieren', 'Kopfzeile generieren', 90), ('office_vorlage', 'klassifizierung', 'Klassifizierung', 80),
  ('office_vorlage', 'bcptl', 'Barcode-Position', 80), ('office_vorlage', 'bcw', 'Barcode-Breite', 80),
  ('office_vorlage', 'bch', 'Barcode-Höhe', 80), ('office_vorlage', 'anwendungnr', 'Anwendung', 70),
  ('dokumenttyp', 'zu_vercolden', 'Zu vercolden', 70), ('dokumenttyp', 'zu_retournieren', 'Zu retournieren', 80),
  ('dokumenttyp', 'eingang_ersetzt_ausgang', 'Eingang ersetzt Ausgang', 90), ('dokumenttyp', 'wird_importiert', 'Wird importiert', 80),
  ('dokumenttyp', 'anzahl_tage', 'Monierung nach Tagen', 90), ('dokumenttyp', 'dbearbeitungszeit', 'Bearbeitungszeit (Min.)', 90),
  ('dokumenttyp', 'tage_mutation', 'Mutation (Tage)', 80), ('dokumenttyp', 'partnersaldierung_statusalt', 'Partnersaldierung: Status alt', 100),
  ('dokumenttyp', 'wird_nicht_geloescht', 'Wird nicht gelöscht', 80), ('dokumenttyp', 'vertrauliches_dokument', 'Vertraulich', 70),
  ('dokumenttyp', 'unterschrift_links', 'Unterschrift links', 80), ('dokumenttyp', 'unterschrift_rechts', 'Unterschrift rechts', 80),
  ('dokumenttyp', 'monate_bis_zur_archivierung', 'Monate bis Archivierung', 90),
  ('dokumenttyp', 'aufbewahrungsfrist_elektronisch', 'Aufbewahrung elektronisch (Jahre)', 100),
  ('dokumenttyp', 'aufbewahrungsfrist_physisch', 'Aufbewahrung physisch (Jahre)', 100),
  ('dokumenttyp', 'dokumentart_kundendossier', 'Dokumentart Kundendossier', 100),
  ('dokumenttyp', 'dokumentart_neuerstellung', 'Dokumentart Neuerstellung', 100),
  ('dokumenttyp', 'dokumentart_retournierung', 'Dokumentart Retournierung', 100),
  ('dokumenttyp', 'dokumentart_coldausgang', 'Dokumentart COLD-Ausgang', 100),
  ('dokumenttyp', 'dokumentart_coldeingang', 'Dokumentart COLD-Eingang', 100), ('dokumenttyp', 'dokumentart_host', 'Dokumentart Host', 100),
  ('dokumenttyp', 'dokumentart_weitere', 'Dokumentart weitere', 100), ('dokumenttyp', 'dokumentart_nativ', 'Dokumentart nativ', 100),
  ('dokumenttyp', 'prozessnr', 'Prozess', 60), ('dokumenttyp', 'prozessnr1', 'Prozess 2', 60),
  ('dokumenttyp', 'amsdokument', 'AMS-Dokument', 70), ('dokumenttyp', 'hostdokument', 'Host-Dokument', 70),
  ('dokumenttyp', 'hostdokumenttyp', 'Host-Dokumenttyp', 100), ('dokumenttyp', 'cold_folder', 'COLD-Folder', 80),
  ('dokumenttyp', 'physisches_archiv', 'Physisches Archiv', 80), ('dokumenttyp', 'dokumentstatus', 'Statustyp', 70),
  ('dokumenttyp', 'Dokument_wird_erstellt', 'Wird erstellt', 70), ('dokumenttyp', 'Dokument_wird_retourniert', 'Wird retourniert', 80),
  ('dokumenttyp', 'cold_ersetzen', 'COLD ersetzen', 70), ('dokumenttyp', 'email_versand', 'E-Mail-Versand', 80),
  ('dokumenttyp', 'funktionen_zuweisen', 'Funktionen zuweisen', 90), ('dokumenttyp', 'dokumentstatus_barcode', 'Status Barcode', 80),
  ('dokumenttyp', 'nurnative', 'Nur nativ', 60), ('dokumenttyp', 'Owner', 'Owner', 60), ('dokumenttyp', 'vertrag', 'Vertrag', 60),
  ('dokumenttyp', 'objektbezeichnungnr', 'Objektbezeichnung', 100), ('dokumenttyp', 'bezeichnungmut', 'Bezeichnung änderbar', 90),
  ('dokumenttyp', 'anzeigezurdokumenterstellung', 'Zur Erstellung anzeigen', 90),
  ('dokumenttyp', 'eldokimport', 'Elektronischer Import', 90), ('dokumenttyp', 'intern', 'Intern', 60),
  ('dokumenttyp', 'kundendokument', 'Kundendokument', 80),
  ('vorlagenfeldregel', 'cold_indexfeld', 'COLD-Indexfeld', 90), ('vorlagenfeldregel', 'eingabeformat', 'Eingabeformat', 100),
  ('vorlagenfeldregel', 'validierungsregel', 'Validierungsregel', 120), ('vorlagenfeldregel', 'readonly', 'Schreibgeschützt', 90),
  ('vorlagenfeldregel', 'userinterface', 'Eingabe', 60),
  ('idv_makros', 'makro', 'Makro', 180), ('idv_makros', 'ist_in_dll', 'In DLL', 60),
  ('idvmakro_office_vorlage', 'office_vorlagenrOld', 'Office-Vorlage (alt)', 0), ('idvmakro_office_vorlage', 'idvmakronrOld', 'IDV-Makro (alt)', 0),
  ('niederlassung', 'nlnummer', 'NL-Nummer', 80), ('niederlassung', 'nltyp', 'NL-Typ', 80),
  ('niederlassung', 'edoka_dokumenterstellung', 'Dokumenterstellung in EDOKA', 100),
  ('grund', 'grund', 'Grund', 250), ('grund', 'grundtyp', 'Grundtyp', 70),
  ('avq_doktype', 'mailingproduct', 'Mailing-Produkt', 120), ('avq_doktype', 'ordertype', 'Auftragstyp', 120),
  ('avq_doktype', 'doktype', 'Dokumenttyp', 120), ('avq_doktype', 'korrigiert_am', 'Korrigiert am', 120),
  ('rolle', 'rollelevel', 'Rollenstufe', 70), ('rolle', 'sysadminrolle', 'Sysadmin-Rolle', 80),
  ('team', 'kostenstellenr', 'Kostenstelle', 80),
  ('kostenstelle', 'kostenstellenummer', 'Kostenstellen-Nummer', 90), ('kostenstelle', 'dokument_kopfzeile', 'Dokumentkopfzeile', 180),
  ('mitarbeiter', 'vorname', 'Vorname', 100), ('mitarbeiter', 'name', 'Name', 120), ('mitarbeiter', 'tgnummer', 'TG-Nummer', 90),
  ('mitarbeiter', 'unterschrift_text', 'Unterschriftstext', 150), ('mitarbeiter', 'fuermandant', 'Für Mandant', 70),
  ('mitarbeiter', 'showtip', 'Tips zeigen', 60), ('mitarbeiter', 'journalisierung', 'Journalisierung', 80),
  ('berechtigung', 'sysadminfunktion', 'Sysadminfunktion', 90),
  ('funktionsgruppe', 'zugehoerigkeit', 'Zugehörigkeit', 150), ('funktionsgruppe', 'funktionszuweisung', 'Funktionszuweisung', 90),
  ('funktionsgruppe', 'barcodeetiketten', 'Barcodeetiketten', 90), ('funktionsgruppe', 'edokapartner', 'EDOKA-Partner', 80),
  ('funktionsgruppe', 'Dokumentreaktivierung', 'Dokumentreaktivierung', 100),
  ('funktionsgruppe', 'Partnerzusammenlegung', 'Partnerzusammenlegung', 110), ('funktionsgruppe', 'BLV', 'BL-Verantwortliche', 90),
  ('stellvertretung', 'stellvertreter', 'Stellvertreter', 80),
  ('partnermavip', 'mitarbeiter', 'Mitarbeiter', 70), ('partnermavip', 'vip', 'VIP', 50),
  ('report', 'reportfile', 'Reportdatei', 0), ('report', 'odbc', 'ODBC', 50), ('report', 'oledb', 'OLE DB', 60),
  ('report', 'sqlclient', 'SqlClient', 60),
  ('reportfeldregel', 'darstellung', 'Darstellung', 100), ('reportfeldregel', 'multiselect', 'Mehrfachauswahl', 150),
  ('report_reportfeldregel', 'eingabe_zwingend', 'Eingabe zwingend', 90),
  ('physischesarchiv', 'sprache', 'Sprache', 0),
  ('cold_folder', 'batch_parameter', 'Batch-Parameter', 150), ('cold_indexfeld', 'durch_edoka_befuellt', 'Durch EDOKA befüllt', 100),
  ('fa_appl', 'EDOKA_Mitarbeiter', 'EDOKA-Mitarbeiter', 100), ('fa_appl', 'Log_erstellung', 'Journal', 70),
  ('fa_appl', 'Mail_Empfaneger', 'Mail-Empfänger', 150), ('fa_appl', 'Mail_Periodizitaet', 'Mail-Periodizität', 90),
  ('fa_appl', 'Verarbeitungsart', 'Verarbeitungsart', 90), ('fa_appl', 'OutputFormat', 'Ausgabeformat', 90),
  ('fa_appl', 'DTO_Parameter', 'DTO-Parameter', 200), ('fa_appl', 'Reserve_1', 'Reserve', 80),
  ('fa_dokumenttyp', 'fa_dokumenttyp', 'FA-Dokumenttyp', 120),
  ('blkunde', 'partnertyp', 'Partnertyp', 70), ('blkunde', 'banklagernd_erklaerung', 'BL-Erklärung', 80),
  ('blkunde', 'banklagernd_erklaerung_vom', 'BL-Erklärung vom', 120),
  ('blkunde', 'bl_periodische_auslieferung', 'Periodische Auslieferung', 100),
  ('sqlqueries', 'query', 'Abfrage', 400), ('prozess', 'erstellung', 'Erstellung', 70), ('prozess', 'verwendung', 'Verwendung', 70),
  ('dokumentstatus_rolle', 'dokumentstatusnr', 'Status', 60),
  ('vorlagenfeld', 'feldname', 'Feldname', 150), ('vorlagenfeld', 'beginntextmarke', 'Textmarke Beginn', 150),
  ('vorlagenfeld', 'endetextmarke', 'Textmarke Ende', 150), ('vorlagenfeld', 'ausstiegsmakro', 'Ausstiegsmakro', 90),
  ('vorlagenfeld', 'einstiegsmakro', 'Einstiegsmakro', 90), ('vorlagenfeld', 'testdaten', 'Testdaten', 120),
  ('vorlagenfeldbezeichnung', 'vorlagenfeld', 'Vorlagenfeld', 90);

-- One row per column of these tables, and the procedures' second copies of a key (hidden).
CREATE TEMPORARY TABLE sp_neu AS
SELECT t.tabelle, c.COLUMN_NAME AS feld,
       COALESCE(s.titel, IF(c.COLUMN_KEY = 'PRI' AND k.n = 1, 'Nr', g.titel), c.COLUMN_NAME) AS titel,
       IF(c.COLUMN_NAME IN ('erstellt_am', 'mutiert_am', 'mutierer') OR (c.COLUMN_KEY = 'PRI' AND t.benutzer_nr = 0), 1, 0) AS nur_lesen,
       IF(c.COLUMN_TYPE = 'tinyint(1)', 1, 0) AS haken,
       COALESCE(s.breite, IF(c.COLUMN_KEY = 'PRI' AND k.n = 1, 50, g.breite),
                CASE WHEN c.DATA_TYPE IN ('longblob', 'longtext') THEN 0 WHEN c.COLUMN_TYPE = 'tinyint(1)' THEN 60
                     WHEN c.DATA_TYPE = 'datetime' THEN 120 WHEN c.DATA_TYPE = 'int' THEN 70
                     ELSE LEAST(GREATEST(c.CHARACTER_MAXIMUM_LENGTH, 80), 250) END) AS breite,
       c.ORDINAL_POSITION AS reihenfolge
FROM sp_tabelle t
JOIN information_schema.COLUMNS c ON c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = t.tab
LEFT JOIN sp_spalte s ON BINARY s.tabelle = t.tabelle AND s.feld = c.COLUMN_NAME
LEFT JOIN sp_titel g ON g.feld = c.COLUMN_NAME
JOIN (SELECT x.TABLE_NAME, COUNT(*) AS n FROM information_schema.COLUMNS x
      WHERE x.TABLE_SCHEMA = DATABASE() AND x.COLUMN_KEY = 'PRI' GROUP BY x.TABLE_NAME) k ON k.TABLE_NAME = t.tab
UNION ALL SELECT 'cold_folder', 'Cold_Folder_Nr', 'Nr', 1, 0, 0, 10
UNION ALL SELECT 'reportgruppe', 'report_gruppenr', 'Nr', 1, 0, 0, 9;

UPDATE spalten x JOIN sp_neu n ON BINARY x.tabelle = n.tabelle AND BINARY x.tabellenspalte = n.feld
SET x.spalte = n.titel, x.Readonly = n.nur_lesen, x.alsHacken = n.haken, x.Breite = n.breite, x.Reihenfolge = n.reihenfolge;
INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext, aktiv,
  erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 930000 + ROW_NUMBER() OVER (ORDER BY n.tabelle, n.reihenfolge), n.tabelle, n.feld, n.titel, n.nur_lesen, n.haken, n.breite,
       n.reihenfolge, '', 1, NOW(3), NOW(3), 0, 1
FROM sp_neu n
WHERE NOT EXISTS (SELECT 1 FROM spalten x WHERE BINARY x.tabelle = n.tabelle AND BINARY x.tabellenspalte = n.feld);

DROP TEMPORARY TABLE sp_neu;
DROP TEMPORARY TABLE sp_spalte;
DROP TEMPORARY TABLE sp_titel;
DROP TEMPORARY TABLE sp_tabelle;
