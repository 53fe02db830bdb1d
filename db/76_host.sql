-- The host (the bank's core system) and its document archive are not here: table hostdokument stands in for the host's
-- documents of a partner (the owner's number and name as the host gives them, the valuta date as YYYYMMDD, the Valor
-- and ISIN of a securities document, the host's note). A host document's type is a document type marked hostdokument
-- (its host code in hostdokumenttyp), kept in its folder dokumentart_host below the structure root "Host-Dokumente"
-- (3). The hit list reads them (sp_trefferliste_getdata_new: the HOST node, its folders and their documents, the
-- Valor and ISIN search) and the BL dossier positions on them (sp_suchprofil_get_partner).
CREATE TABLE IF NOT EXISTS hostdokument (
  dokumentid VARCHAR(22) NOT NULL PRIMARY KEY,
  partnernr_inhaber VARCHAR(255) NULL,
  partnername_inhaber VARCHAR(255) NULL,
  dokumenttypnr INT NULL,
  valutadatum VARCHAR(50) NULL,
  valorennr VARCHAR(255) NULL,
  isinnr VARCHAR(255) NULL,
  notiz VARCHAR(1024) NULL
);

-- Seed: a host folder "Wertschriften" below "Host-Dokumente", its document type "Börsenabrechnung", securities
-- statements of the seeded partners 10000001 and 10000003 (one with a note of the host), and the titles of the host
-- columns in the hit list's grid.
INSERT INTO dokumentart (dokumentartnr, bezeichnung, parentid, sort, imageindex, imageindexopen, beschreibung, mandantnr, sprache,
  aktiv, erstellt_am, mutiert_am, mutierer)
SELECT 9301, 'Wertschriften', 3, 1, 1, 2, 'Wertschriften', 1, 1, 1, NOW(3), NOW(3), 0 FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM dokumentart a WHERE a.dokumentartnr = 9301);

INSERT INTO dokumenttyp (dokumenttypnr, bezeichnung, beschreibung, zu_vercolden, zu_retournieren, vertrauliches_dokument,
  wird_nicht_geloescht, aufbewahrungsfrist_elektronisch, aufbewahrungsfrist_physisch, mandantnr, aktiv, erstellt_am, mutiert_am,
  mutierer, hostdokument, hostdokumenttyp, dokumentart_host, Dokument_wird_erstellt, eingang_ersetzt_ausgang, wird_importiert,
  anzahl_tage, dbearbeitungszeit, tage_mutation, partnersaldierung_statusalt, unterschrift_links, unterschrift_rechts,
  monate_bis_zur_archivierung, office_vorlagenr, dokumentart_kundendossier, dokumentart_neuerstellung, dokumentart_retournierung,
  dokumentart_coldausgang, dokumentart_coldeingang, dokumentart_weitere, dokumentart_nativ, prozessnr, prozessnr1, amsdokument,
  cold_folder, physisches_archiv, dokumentstatus, Dokument_wird_retourniert, cold_ersetzen, email_versand, funktionen_zuweisen,
  dokumentstatus_barcode, nurnative, Owner, vertrag, objektbezeichnungnr, bezeichnungmut, anzeigezurdokumenterstellung,
  eldokimport, intern, kundendokument)
SELECT 9301, 'Börsenabrechnung', 'Börsenabrechnung', 0, 0, 0, 0, 10, 10, 1, 1, NOW(3), NOW(3), 0, 1, 'BA', 9301, 0, 0, 0, 0, 0,
  0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 0, 0, 0, 0, 0, 0, 1, 0, 0, 0, 0, 0, 0, 1 FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM dokumenttyp t WHERE t.dokumenttypnr = 9301);

INSERT INTO hostdokument (dokumentid, partnernr_inhaber, partnername_inhaber, dokumenttypnr, valutadatum, valorennr, isinnr, notiz)
SELECT v.id, v.partner, v.name, 9301, v.valuta, v.valor, v.isin, v.notiz FROM (
  SELECT 'HOST000000000000009301' AS id, '10000001' AS partner, 'Muster Hans, Privatkonto' AS name, '20230315' AS valuta,
         '1234567' AS valor, 'CH0012345678' AS isin, 'Kauf auf Weisung des Kunden vom 14.03.2023.' AS notiz
  UNION ALL SELECT 'HOST000000000000009302', '10000003', 'Beispiel AG, Geschäftskonto', '20230620', '7654321', 'CH0076543210', '') v
WHERE NOT EXISTS (SELECT 1 FROM hostdokument h WHERE h.dokumentid = v.id);

INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext, aktiv,
  erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 760000 + v.r, 'trefferliste', v.c, v.s, 1, 0, v.b, 20 + v.r, '', 1, NOW(3), NOW(3), 0, 1 FROM (
  SELECT 'valutadatum' AS c, 'Valuta' AS s, 80 AS b, 1 AS r UNION ALL SELECT 'partnername_inhaber', 'Name Inhaber', 160, 2
  UNION ALL SELECT 'valorennr', 'Valor', 80, 3 UNION ALL SELECT 'isinnr', 'ISIN', 110, 4) v
WHERE NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = 'trefferliste' AND s.tabellenspalte = v.c);
