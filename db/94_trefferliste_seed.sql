-- Hit-list seed: a status type with its statuses, the customer-dossier folders and three document types in them (made
-- from the Word template "Kundenbrief" of 97_dokument_seed.sql, in their folder also for new documents, owned by the user,
-- the other values as a new type gets), two persons with their business partners (one VV number), five documents with
-- their status history and a note, two profiles of the user who runs the program (@edoka_user), the column titles of the
-- hit list's grids and the texts the hit list shows. Every row is added only when it is not there yet.

SET @tl_ma = (SELECT m.mitarbeiternr FROM mitarbeiter m WHERE m.tgnummer = @edoka_user ORDER BY m.mitarbeiternr LIMIT 1);

INSERT INTO statustyp (statustypnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT 1, 'Standard', 'Erstellt, bearbeitet, kontrolliert, archiviert', '1', 1, NOW(3), NOW(3), 0 FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM statustyp s WHERE s.statustypnr = 1);

INSERT INTO status_bezeichnung (status_bezeichnungnr, aktiv, beschreibung, bezeichnung, erstellt_am, mandantnr, mutierer, mutiert_am)
SELECT v.nr, 1, v.bez, v.bez, NOW(3), 1, 0, NOW(3) FROM (
  SELECT 1 AS nr, 'erstellt' AS bez UNION ALL SELECT 2, 'in Bearbeitung' UNION ALL SELECT 3, 'zur Kontrolle'
  UNION ALL SELECT -2, 'archiviert' UNION ALL SELECT -3, 'aufgehoben') v
WHERE NOT EXISTS (SELECT 1 FROM status_bezeichnung b WHERE b.status_bezeichnungnr = v.nr);

INSERT INTO status (statusnr, statustypnr, status_bezeichnungnr, reihenfolge, folgestatus_durch_anderen_verantwortlichen,
  dokumentbearbeitung_moeglich, dokument_ausgangsarchivieren, dokument_bearbeitung_abgeschlossen, mandantnr, aktiv,
  erstellt_am, mutiert_am, mutierer, folgestatus_durch_andere_rolle, erledigung_ab)
SELECT v.nr, 1, v.bez, v.nr, 0, v.bearb, v.arch, v.ab, 1, 1, NOW(3), NOW(3), 0, 0, -1 FROM (
  SELECT 1 AS nr, 1 AS bez, 1 AS bearb, 0 AS arch, 0 AS ab UNION ALL SELECT 2, 2, 1, 0, 0 UNION ALL SELECT 3, 3, 1, 0, 0
  UNION ALL SELECT 4, -2, 0, 1, 1 UNION ALL SELECT 5, -3, 0, 0, 1) v
WHERE NOT EXISTS (SELECT 1 FROM status s WHERE s.statusnr = v.nr);

INSERT INTO dokumentart (dokumentartnr, bezeichnung, parentid, sort, imageindex, imageindexopen, beschreibung, mandantnr, sprache,
  aktiv, erstellt_am, mutiert_am, mutierer)
SELECT v.nr, v.bez, v.parent, v.sort, 1, 2, v.bez, 1, 1, 1, NOW(3), NOW(3), 0 FROM (
  SELECT 9400 AS nr, 'Kundendossier' AS bez, 0 AS parent, 1 AS sort UNION ALL SELECT 9401, 'Korrespondenz', 9400, 1
  UNION ALL SELECT 9402, 'Verträge', 9400, 2 UNION ALL SELECT 9403, 'Kredite', 9400, 3 UNION ALL SELECT 9404, 'Hypotheken', 9403, 1) v
WHERE NOT EXISTS (SELECT 1 FROM dokumentart a WHERE a.dokumentartnr = v.nr);

INSERT INTO dokumenttyp (dokumenttypnr, bezeichnung, beschreibung, zu_vercolden, zu_retournieren, vertrauliches_dokument,
  wird_nicht_geloescht, aufbewahrungsfrist_elektronisch, aufbewahrungsfrist_physisch, mandantnr, aktiv, erstellt_am, mutiert_am,
  mutierer, dokumentart_kundendossier, dokumentstatus, funktionen_zuweisen, unterschrift_links, unterschrift_rechts, cold_ersetzen,
  bezeichnungmut, kundendokument, intern, vertrag, anzahl_tage, dbearbeitungszeit, tage_mutation, office_vorlagenr,
  eingang_ersetzt_ausgang, wird_importiert, partnersaldierung_statusalt, monate_bis_zur_archivierung, dokumentart_neuerstellung,
  dokumentart_retournierung, dokumentart_coldausgang, dokumentart_coldeingang, dokumentart_host, dokumentart_weitere,
  dokumentart_nativ, prozessnr, prozessnr1, amsdokument, hostdokument, hostdokumenttyp, cold_folder, physisches_archiv,
  Dokument_wird_erstellt, Dokument_wird_retourniert, email_versand, dokumentstatus_barcode, nurnative, Owner, objektbezeichnungnr,
  anzeigezurdokumenterstellung, eldokimport)
SELECT v.nr, v.bez, v.bez, 0, v.ret, 0, 0, 10, 10, 1, 1, NOW(3), NOW(3), 0, v.art, 1, 0, 1, 1, 0, 1, 1, 0, v.ret, 0, 0, 0,
  9701, 0, 0, 0, 0, v.art, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', 1, 1, 1, 0, 0, 0, 0, @tl_ma, 0, 1, 0 FROM (
  SELECT 9401 AS nr, 'Brief an Kunde' AS bez, 0 AS ret, 9401 AS art UNION ALL SELECT 9402, 'Kontovertrag', 1, 9402
  UNION ALL SELECT 9403, 'Hypothekarvertrag', 1, 9404) v
WHERE NOT EXISTS (SELECT 1 FROM dokumenttyp t WHERE t.dokumenttypnr = v.nr);

INSERT INTO anreden (nrard00, caprs00)
SELECT v.nr, v.bez FROM (SELECT 1 AS nr, 'Herr' AS bez UNION ALL SELECT 2, 'Frau' UNION ALL SELECT 3, 'Firma') v
WHERE NOT EXISTS (SELECT 1 FROM anreden a WHERE a.nrard00 = v.nr);

INSERT INTO partner (NRPAR00, BKPAR00, NRPARAD, saldiert, CDVIG00, AZEPL00, CDVSA00)
SELECT v.nr, v.bez, CAST(v.nr AS CHAR), 0, 'N', 0, 0 FROM (
  SELECT 100000001 AS nr, 'Muster Hans' AS bez UNION ALL SELECT 10000001, 'Muster Hans, Privatkonto'
  UNION ALL SELECT 10000002, 'Muster Hans, Sparkonto' UNION ALL SELECT 100000002, 'Beispiel AG'
  UNION ALL SELECT 10000003, 'Beispiel AG, Geschäftskonto') v
WHERE NOT EXISTS (SELECT 1 FROM partner p WHERE p.NRPAR00 = v.nr);

INSERT INTO partnerperson (nrpar00, person_nrpar00)
SELECT v.nr, v.person FROM (SELECT 10000001 AS nr, 100000001 AS person UNION ALL SELECT 10000002, 100000001
  UNION ALL SELECT 10000003, 100000002) v
WHERE NOT EXISTS (SELECT 1 FROM partnerperson pp WHERE pp.nrpar00 = v.nr);

INSERT INTO partner_hauptadresse (NRPAR00, NRARD00, BEVNM01, BENNM01, BESTR00, NRHAU00, CDPLZ00, BEORTPT)
SELECT v.nr, v.anrede, v.vorname, v.name, v.strasse, v.hausnr, v.plz, v.ort FROM (
  SELECT 100000001 AS nr, 1 AS anrede, 'Hans' AS vorname, 'Muster' AS name, 'Bahnhofstrasse' AS strasse, '1' AS hausnr,
         '8500' AS plz, 'Frauenfeld' AS ort
  UNION ALL SELECT 10000001, 1, 'Hans', 'Muster', 'Bahnhofstrasse', '1', '8500', 'Frauenfeld'
  UNION ALL SELECT 10000002, 1, 'Hans', 'Muster', 'Bahnhofstrasse', '1', '8500', 'Frauenfeld'
  UNION ALL SELECT 100000002, 3, '', 'Beispiel AG', 'Industriestrasse', '12', '8570', 'Weinfelden'
  UNION ALL SELECT 10000003, 3, '', 'Beispiel AG', 'Industriestrasse', '12', '8570', 'Weinfelden') v
WHERE NOT EXISTS (SELECT 1 FROM partner_hauptadresse a WHERE a.NRPAR00 = v.nr);

INSERT INTO edoka_adressen (nrpar00, adresszeile1, adresszeile2, adresszeile3, adresszeile4, adresszeile5, adresszeile6,
  adresszeile7)
SELECT v.nr, v.z1, v.z2, v.z3, '', '', '', '' FROM (
  SELECT 10000001 AS nr, 'Herr' AS z1, 'Hans Muster' AS z2, 'Bahnhofstrasse 1, 8500 Frauenfeld' AS z3
  UNION ALL SELECT 10000002, 'Herr', 'Hans Muster', 'Bahnhofstrasse 1, 8500 Frauenfeld'
  UNION ALL SELECT 10000003, 'Firma', 'Beispiel AG', 'Industriestrasse 12, 8570 Weinfelden'
  UNION ALL SELECT 100000001, 'Herr', 'Hans Muster', 'Bahnhofstrasse 1, 8500 Frauenfeld'
  UNION ALL SELECT 100000002, 'Firma', 'Beispiel AG', 'Industriestrasse 12, 8570 Weinfelden') v
WHERE NOT EXISTS (SELECT 1 FROM edoka_adressen a WHERE a.nrpar00 = v.nr);

INSERT INTO edoka_etpar0 (NRPAR00, BKPAR00, DMPAREO, NRBEU01)
SELECT v.nr, v.bez, '2010-04-01', @tl_ma FROM (
  SELECT 10000001 AS nr, 'Muster Hans, Privatkonto' AS bez UNION ALL SELECT 10000002, 'Muster Hans, Sparkonto'
  UNION ALL SELECT 10000003, 'Beispiel AG, Geschäftskonto') v
WHERE NOT EXISTS (SELECT 1 FROM edoka_etpar0 e WHERE e.NRPAR00 = v.nr);

INSERT INTO edoka_etbez0 (NRBEZ00, NRPAR00, NRVVG00)
SELECT 9401, 10000001, 4711 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM edoka_etbez0 b WHERE b.NRBEZ00 = 9401);

-- The documents carry what frmDokumentbearbeitung writes for a new document: the user's team (9701,
-- 97_dokument_seed.sql), the user as the one in charge, post delivery 0, "no date" 01.01.1900 and the type's periods.
INSERT INTO dokument (dokumentid, nrpar00, dokumentname, ersteller, erstelltam, mutierer, mutiertam, gesperrt, bezeichnung, bemerkung,
  dokumenttypnr, verantwortlich, unterschriftlinks, aktiv, statusnr, vertraulich, erstellungsdatum, termin, anzeigestatus,
  fanummer3, mitarbeiternr, erstellerteam, mutierertieam, mutiererteam, gesperrt_durch, auserstuebernahme, unvollstaendig,
  bereit_zur_archivierung, ausgangsarchiviert, ma_ausgangsarchivierung, zu_retournieren, eingangsarchiviert, ma_eingangsarchivierung,
  coldstatus, colddokumentid, amsdokument, zustaendiger, unterschriftrechts, postzustellung, zustaendig_kube, zustelladresse,
  archivierungsdatum, anredezustelladresse, bl_scan, bldossier, aufbewahrung_elektronisch, aufbewahrung_phaysisch, bck,
  bearbeitung_nach_abschluss, bearbeitungszeit_in_minuten, dokdurchkubeweitergegeben, monierung_in_tagen, bedrdokumentid,
  coldfolder, coldschema)
SELECT v.id, v.partner, CONCAT(v.id, '.docx'), @tl_ma, v.datum, @tl_ma, v.datum, 0, v.bez, '', v.typ, @tl_ma, @tl_ma, 1, NULL, 0,
       v.datum, COALESCE(v.termin, '1900-01-01'), 0, v.fall, @tl_ma, 9701, 9701, 9701, 0, 0, 0, 0, 0, 0, v.typ <> 9401, 0, 0, 0, '',
       0, @tl_ma, @tl_ma, 0, 0, '', v.datum, '', 0, 0, 10, 10, 1, 0, 0, 0, 0, '', '', ''
FROM (
  SELECT 'OFFEDK0002020000009401' AS id, 10000001 AS partner, 9401 AS typ, 'Begrüssungsbrief' AS bez,
         '2020-03-02 09:15' AS datum, NULL AS termin, 'GF-100' AS fall
  UNION ALL SELECT 'OFFEDK0002020000009402', 10000001, 9402, 'Kontovertrag Privatkonto', '2020-03-02 09:30', '2020-04-01', 'GF-100'
  UNION ALL SELECT 'OFFEDK0002020000009403', 10000001, 9403, 'Hypothekarvertrag Bahnhofstrasse', '2021-06-15 14:00', NULL, ''
  UNION ALL SELECT 'OFFEDK0002020000009404', 10000002, 9402, 'Kontovertrag Sparkonto', '2020-05-11 10:00', NULL, ''
  UNION ALL SELECT 'OFFEDK0002020000009405', 10000003, 9401, 'Brief Zinsanpassung', '2022-01-10 08:00', NULL, '') v
WHERE @tl_ma IS NOT NULL AND NOT EXISTS (SELECT 1 FROM dokument d WHERE d.dokumentid = v.id);

INSERT INTO statushistory (dokumentid, status, mitarbeiternr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT d.dokumentid, 1, @tl_ma, 1, 1, d.erstellungsdatum, d.erstellungsdatum, @tl_ma FROM dokument d
WHERE d.dokumentid LIKE 'OFFEDK00020200000094%' AND d.statusnr IS NULL;
INSERT INTO statushistory (dokumentid, status, mitarbeiternr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT d.dokumentid, 2, @tl_ma, 1, 1, DATE_ADD(d.erstellungsdatum, INTERVAL 1 DAY), DATE_ADD(d.erstellungsdatum, INTERVAL 1 DAY), @tl_ma
FROM dokument d WHERE d.dokumentid IN ('OFFEDK0002020000009402', 'OFFEDK0002020000009403') AND d.statusnr IS NULL;
UPDATE dokument d SET d.statusnr = CASE WHEN d.dokumentid IN ('OFFEDK0002020000009402', 'OFFEDK0002020000009403') THEN 2 ELSE 1 END
WHERE d.dokumentid LIKE 'OFFEDK00020200000094%' AND d.statusnr IS NULL;

INSERT INTO notizen (notiznr, dokumentid, betreff, notiz, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, ersteller)
SELECT (SELECT COALESCE(MAX(n.notiznr), 0) + 1 FROM notizen n), 'OFFEDK0002020000009402', 'Unterschrift',
       'Vertrag vom Kunden unterschrieben zurück erwarten.', 1, 1, '2020-03-02 09:35', '2020-03-02 09:35', @tl_ma, @tl_ma FROM DUAL
WHERE @tl_ma IS NOT NULL AND NOT EXISTS (SELECT 1 FROM notizen n WHERE n.dokumentid = 'OFFEDK0002020000009402');

DELIMITER //
BEGIN NOT ATOMIC
  DECLARE v_nr INT DEFAULT 0;
  IF @tl_ma IS NOT NULL AND NOT EXISTS (SELECT 1 FROM profil p WHERE p.mitarbeiternr = @tl_ma) THEN
    CALL sp_trefferliste_profil_sichern(v_nr, @tl_ma, 1, 'Meine Dokumente', 'Dokumente, für die ich verantwortlich bin', 1,
                                        CAST(@tl_ma AS CHAR), '', '', 0);
    UPDATE profil p SET p.color2 = 'Blue', p.color5 = 'Red' WHERE p.profilnr = v_nr;
    SET v_nr = 0;
    CALL sp_trefferliste_profil_sichern(v_nr, @tl_ma, 1, 'Alle Dokumente', 'Alle aktiven Dokumente', 0, '', '', '', 0);
  END IF;
END//
DELIMITER ;

INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext, aktiv,
  erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 940000 + ROW_NUMBER() OVER (ORDER BY v.t, v.r), v.t, v.c, v.s, 1, v.h, v.b, v.r, '', 1, NOW(3), NOW(3), 0, 1 FROM (
  SELECT 'trefferliste' AS t, '  N' AS c, 'N' AS s, 20 AS b, 1 AS r, 0 AS h
  UNION ALL SELECT 'trefferliste', '  B', 'B', 20, 2, 0 UNION ALL SELECT 'trefferliste', '  T', 'T', 20, 3, 0
  UNION ALL SELECT 'trefferliste', '  Z', 'Z', 20, 4, 0 UNION ALL SELECT 'trefferliste', 'dokumentid', 'Dokument-ID', 160, 5, 0
  UNION ALL SELECT 'trefferliste', 'Bezeichnung', 'Bezeichnung', 220, 6, 0
  UNION ALL SELECT 'trefferliste', 'dokumenttyp', 'Dokumenttyp', 150, 7, 0
  UNION ALL SELECT 'trefferliste', 'Erstellungsdatum', 'Erstellt am', 120, 8, 0
  UNION ALL SELECT 'trefferliste', 'Status', 'Status', 110, 9, 0
  UNION ALL SELECT 'trefferliste', 'Verantwortlicher', 'Verantwortlicher', 130, 10, 0
  UNION ALL SELECT 'trefferliste', 'termin', 'Termin', 90, 11, 0
  UNION ALL SELECT 'trefferliste', 'Geschaeftsfall', 'Geschäftsfall', 90, 12, 0
  UNION ALL SELECT 'trefferliste', 'Partner', 'Partner', 160, 13, 0
  UNION ALL SELECT 'statusliste', 'Status', 'Status', 150, 1, 0
  UNION ALL SELECT 'statusliste', 'Verantwortlich', 'Verantwortlich', 150, 2, 0
  UNION ALL SELECT 'statusliste', 'Datum', 'Datum', 130, 3, 0 UNION ALL SELECT 'statusliste', 'Mutierer', 'Mutierer', 150, 4, 0
  UNION ALL SELECT 'colddokumente', 'dokumentbezeichnung', 'Bezeichnung', 200, 1, 0
  UNION ALL SELECT 'colddokumente', 'status', 'Status', 80, 2, 0
  UNION ALL SELECT 'colddokumente', 'archivdatum', 'Archiviert am', 90, 3, 0
  UNION ALL SELECT 'coldlist', 'Indexfeld', 'Indexfeld', 150, 1, 0 UNION ALL SELECT 'coldlist', 'IndexWert', 'Wert', 200, 2, 0
  UNION ALL SELECT 'notizen', 'betreff', 'Betreff', 150, 1, 0 UNION ALL SELECT 'notizen', 'notiz', 'Notiz', 300, 2, 0
  UNION ALL SELECT 'notizen', 'mutierer', 'Mutierer', 130, 3, 0 UNION ALL SELECT 'notizen', 'mutiert_am', 'Mutiert am', 120, 4, 0
  UNION ALL SELECT 'dokumentzuordnungen', 'DOKUMENTID2', 'Dokument-ID', 160, 1, 0
  UNION ALL SELECT 'dokumentzuordnungen', 'bezeichnung', 'Bezeichnung', 250, 2, 0
  UNION ALL SELECT 'dokumentzuordnungen', 'erstellt_am', 'Erstellt am', 120, 3, 0
  UNION ALL SELECT 'Dokumentinfomeldung', 'empfaenger', 'Empfänger', 150, 1, 0
  UNION ALL SELECT 'Dokumentinfomeldung', 'meldung', 'Meldung', 250, 2, 0
  UNION ALL SELECT 'Dokumentinfomeldung', 'status', 'Bei Status', 120, 3, 0
  UNION ALL SELECT 'Dokumentinfomeldung', 'bemerkung', 'Bemerkung', 200, 4, 0
  UNION ALL SELECT 'berechtigungseinschraenkung', 'bezeichnung', 'Funktionsgruppe', 200, 1, 0
  UNION ALL SELECT 'berechtigungseinschraenkung', 'anzeigen', 'Anzeigen', 70, 2, 1
  UNION ALL SELECT 'berechtigungseinschraenkung', 'bearbeiten', 'Bearbeiten', 70, 3, 1
  UNION ALL SELECT 'berechtigungseinschraenkung', 'loeschen', 'Löschen', 70, 4, 1
  UNION ALL SELECT 'berechtigungseinschraenkung', 'abschliessen', 'Abschliessen', 80, 5, 1
  UNION ALL SELECT 'dokumentersetzen', 'dokumentid', 'Dokument-ID', 160, 1, 0
  UNION ALL SELECT 'dokumentersetzen', 'bezeichnung', 'Bezeichnung', 250, 2, 0
  UNION ALL SELECT 'dokumentersetzen', 'datum', 'Datum', 120, 3, 0) v
WHERE NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = v.t AND s.tabellenspalte = v.c);

INSERT INTO meldungstexte (meldungstextnr, sprache, inhalt, Beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT v.nr, 1, v.txt, 'Trefferliste', 1, NOW(3), NOW(3), 0, 1 FROM (
  SELECT 22 AS nr, 'Bitte eine gültige Partnernummer eingeben.' AS txt
  UNION ALL SELECT 31, 'Das Dokument wird zurzeit bearbeitet und kann nicht geöffnet werden.'
  UNION ALL SELECT 50, 'Das Profil wurde geändert. Die Änderungen gelten beim nächsten Öffnen der Trefferliste.'
  UNION ALL SELECT 70, 'Soll das Dokument aufgehoben werden?'
  UNION ALL SELECT 85, 'Zu dieser Nummer wurde kein Dokument gefunden.'
  UNION ALL SELECT 271, 'Inaktive Dokumente #1' UNION ALL SELECT 272, 'Inaktive Versanddokumente #1'
  UNION ALL SELECT 273, 'werden angezeigt' UNION ALL SELECT 274, 'werden nicht angezeigt'
  UNION ALL SELECT 502, 'Das Dokument ist nicht mehr aktiv; der Partner wird trotzdem angezeigt.'
  UNION ALL SELECT 809, 'Sie haben keine Berechtigung, dieses Dokument anzuzeigen.'
  UNION ALL SELECT 22003, 'Dokumentliste aktualisieren' UNION ALL SELECT 22004, 'Partnersuche'
  UNION ALL SELECT 22005, 'Dokument-ID oder Barcode-Nummer eingeben und Enter drücken'
  UNION ALL SELECT 22006, 'Profil der Trefferliste wählen'
  UNION ALL SELECT 22009, 'Vertrauliches Dokument: keine Berechtigung zur Anzeige'
  UNION ALL SELECT 22100, 'Vorherige Seite' UNION ALL SELECT 22101, 'Erster Eintrag' UNION ALL SELECT 22102, 'Letzter Eintrag'
  UNION ALL SELECT 22103, 'Nächste Seite' UNION ALL SELECT 22104, 'Partnernummer eingeben und Enter drücken'
  UNION ALL SELECT 22105, 'Suchbegriff eingeben und Enter drücken') v
WHERE NOT EXISTS (SELECT 1 FROM meldungstexte t WHERE t.meldungstextnr = v.nr);
