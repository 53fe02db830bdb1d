-- The permissions a role gets on a document type (frmRolleDokumentTyp, frmDokumentberechtigung): numbers 1 to 5 stand
-- for the columns anzeigen, erstellen, bearbeiten, loeschen and abschliessen, in that order; the forms list them from
-- pv_berechtigung_aktiv_select. They come before 96_sb_seed.sql, whose permission "Serienbriefe" takes the next number.

INSERT INTO berechtigung (berechtigungnr, bezeichnung, beschreibung, sysadminfunktion, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT b.nr, b.bez, b.bez, 0, 1, 1, NOW(3), NOW(3), 0 FROM (
  SELECT 1 AS nr, 'Anzeigen' AS bez UNION ALL SELECT 2, 'Erstellen' UNION ALL SELECT 3, 'Bearbeiten'
  UNION ALL SELECT 4, 'Löschen' UNION ALL SELECT 5, 'Abschliessen') b
WHERE NOT EXISTS (SELECT 1 FROM berechtigung x WHERE x.berechtigungnr = b.nr);
