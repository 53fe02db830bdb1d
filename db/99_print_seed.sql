-- Printing: the documents of the hit-list seed get a stored file (doks, the Kundenbrief template plus the one byte
-- that DocMgmt.Save_To_DB adds), so that a multiple print (frmMD) for partners 10000001 and 10000002 has Office
-- documents to print.
INSERT INTO doks (DokumentID, Dokument)
SELECT d.dokumentid, CONCAT(v.datei, 0x00) FROM dokument d
JOIN office2010_vorlage_datei v ON v.office_vorlage_dateinr = 9701
WHERE d.dokumentid IN ('OFFEDK0002020000009401', 'OFFEDK0002020000009402', 'OFFEDK0002020000009403', 'OFFEDK0002020000009404')
  AND NOT EXISTS (SELECT 1 FROM doks k WHERE k.DokumentID = d.dokumentid);

-- The hint that frmDokumentbearbeitungED shows before it creates a document (hint 3 of the profile, OK/Cancel).
INSERT INTO meldungstexte (meldungstextnr, sprache, inhalt, Beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 96, 1, 'Das Dokument wird jetzt erstellt. Mit OK fortfahren, mit Abbrechen zurück.', 'Dokumentbearbeitung', 1, NOW(3), NOW(3), 0, 1
WHERE NOT EXISTS (SELECT 1 FROM meldungstexte t WHERE t.meldungstextnr = 96);
