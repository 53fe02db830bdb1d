-- Document-creation seed: a team of the user who runs the program (@edoka_user; a document is created for a team),
-- and the document type "Kundenbrief", a Word template (the file of the serial-letter template of 96_sb_seed.sql)
-- whose bookmarks TGEDKBriefanrede and TGEDKZustelladresse take the partner's first two address lines. Every row is
-- added only when it is not there yet.

INSERT INTO team (teamnr, bezeichnung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT 9701, 'Kundenberatung', 1, 1, NOW(3), NOW(3), 0 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM team t WHERE t.teamnr = 9701);
INSERT INTO teammitarbeiter (teammitarbeiternr, teamnr, mitarbeiternr, anteil, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT 9701, 9701, m.mitarbeiternr, 100, 1, 1, NOW(3), NOW(3), 0 FROM mitarbeiter m
WHERE m.tgnummer = @edoka_user AND NOT EXISTS (SELECT 1 FROM teammitarbeiter tm WHERE tm.teammitarbeiternr = 9701)
ORDER BY m.mitarbeiternr LIMIT 1;

INSERT INTO vorlagenfeldregel (vorlagenfeldregelnr, bezeichnung, beschreibung, datenherkunft, feldtyp, zwingend, readonly,
  userinterface, cold_indexfeld, eingabeformat, validierungsregel, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT v.nr, v.bez, v.bez, v.herkunft, 'Text', 0, 1, 0, 0, '', '', 1, 1, NOW(3), NOW(3), 0 FROM (
  SELECT 9701 AS nr, 'Anrede' AS bez, '&Adresszeile1&' AS herkunft UNION ALL SELECT 9702, 'Adresszeile 2', '&Adresszeile2&') v
WHERE NOT EXISTS (SELECT 1 FROM vorlagenfeldregel r WHERE r.vorlagenfeldregelnr = v.nr);

INSERT INTO office_vorlage (office_vorlagenr, bezeichnung, beschreibung, vorlagename, prefix_dokumentname, idv_vorlage, office_vorlage,
  absender_ersteller, idv_nativ, dokument_geschuetzt, kopfzeile_generieren, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, anwendungnr)
SELECT 9701, 'Kundenbrief', 'Brief an den Kunden', 'Kundenbrief.docx', 'KB', 0, 'Kundenbrief.docx', 0, 0, 0, 0, 1, 1, NOW(3), NOW(3), 0, 4
FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM office_vorlage o WHERE o.office_vorlagenr = 9701);
INSERT INTO office2010_vorlage_datei (office_vorlage_dateinr, datei, anwendungnr, erstellt_am, mutiert_am, mutierer, mandantnr, aktiv,
  bemerkung, dateiname)
SELECT 9701, d.datei, 4, NOW(3), NOW(3), 0, 1, 1, 'Kundenbrief', 'Kundenbrief.docx' FROM office2010_vorlage_datei d
WHERE d.dateiname = 'Serienbrief.docx' AND NOT EXISTS (SELECT 1 FROM office2010_vorlage_datei x WHERE x.office_vorlage_dateinr = 9701)
LIMIT 1;

INSERT INTO dokumenttyp (dokumenttypnr, bezeichnung, beschreibung, zu_vercolden, zu_retournieren, eingang_ersetzt_ausgang,
  wird_importiert, anzahl_tage, dbearbeitungszeit, tage_mutation, partnersaldierung_statusalt, wird_nicht_geloescht,
  vertrauliches_dokument, unterschrift_links, unterschrift_rechts, monate_bis_zur_archivierung, aufbewahrungsfrist_elektronisch,
  aufbewahrungsfrist_physisch, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr, amsdokument, hostdokument,
  Dokument_wird_erstellt, Dokument_wird_retourniert, nurnative, cold_ersetzen, email_versand, funktionen_zuweisen, vertrag,
  bezeichnungmut, anzeigezurdokumenterstellung, eldokimport, intern, kundendokument, dokumentstatus, dokumentart_kundendossier,
  dokumentart_neuerstellung, dokumentart_retournierung, dokumentart_coldausgang, dokumentart_coldeingang, dokumentart_host,
  dokumentart_weitere, dokumentart_nativ, prozessnr, prozessnr1, hostdokumenttyp, cold_folder, physisches_archiv,
  dokumentstatus_barcode, Owner, objektbezeichnungnr)
SELECT 9701, 'Kundenbrief', 'Brief an den Kunden', 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 0, 10, 10, 1, 1, NOW(3), NOW(3), 0, 9701, 0, 0,
  1, 0, 0, 0, 0, 0, 0, 1, 1, 0, 0, 1, 1, 9401, 9401, 0, 0, 0, 0, 0, 0, 0, 0, '', 1, 1, 0,
  (SELECT m.mitarbeiternr FROM mitarbeiter m WHERE m.tgnummer = @edoka_user ORDER BY m.mitarbeiternr LIMIT 1), 0
FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM dokumenttyp t WHERE t.dokumenttypnr = 9701);
INSERT INTO vorlagenfeld (vorlagenfeldnr, dokumenttypnr, vorlagenfeldregelnr, feldname, beginntextmarke, endetextmarke, ausstiegsmakro,
  einstiegsmakro, testdaten, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT v.nr, 9701, v.regel, v.feld, v.marke, '', 0, 0, '', 1, 1, NOW(3), NOW(3), 0 FROM (
  SELECT 9701 AS nr, 9701 AS regel, 'Anrede' AS feld, 'TGEDKBriefanrede' AS marke
  UNION ALL SELECT 9702, 9702, 'Adresszeile2', 'TGEDKZustelladresse') v
WHERE NOT EXISTS (SELECT 1 FROM vorlagenfeld f WHERE f.vorlagenfeldnr = v.nr);

-- Reasons offered when documents are deleted (grundtyp 2, frmLoeschgrund), cancelled (4) or deleted together (99, frmMultiDelete).
INSERT INTO grund (grundnr, grund, grundtyp, erstellt_am, mutiert_am, mutierer, aktiv, mandantnr)
SELECT v.nr, v.txt, v.typ, NOW(3), NOW(3), 0, 1, 1 FROM (
  SELECT 9701 AS nr, 'Dokument fehlerhaft erstellt' AS txt, 2 AS typ UNION ALL SELECT 9702, 'Vertrag aufgelöst', 4
  UNION ALL SELECT 9703, 'Dokument doppelt erfasst', 99) v
WHERE NOT EXISTS (SELECT 1 FROM grund g WHERE g.grundnr = v.nr);
