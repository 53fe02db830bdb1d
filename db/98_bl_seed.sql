-- Banklagernd seed: the delivery states, the periods, the BL parameters with the receipt's document type (a copy of
-- the first active document type that has an Office template), a BLV function group for the user who runs the program
-- (@edoka_user), the first partner as BL customer with the user as client adviser, "no attachment" for receipts, and the column titles of the BL grids.

INSERT INTO edex_bl_status (BLStatusnr, Bezeichnung, mandantnr, aktiv, erstellt_am, mutiert_ma, mutierer)
SELECT v.nr, v.bez, 1, 1, NOW(3), NOW(3), 0 FROM (
  SELECT 0 AS nr, 'Druckauftrag abgebrochen' AS bez UNION ALL SELECT 1, 'In Aufbereitung' UNION ALL SELECT 2, 'Bereit zum Druck'
  UNION ALL SELECT 3, 'Gedruckt, nicht bestätigt' UNION ALL SELECT 4, 'Gedruckt' UNION ALL SELECT 5, 'Archiviert') v
WHERE NOT EXISTS (SELECT 1 FROM edex_bl_status s WHERE s.BLStatusnr = v.nr);

INSERT INTO edex_bl_periode (periodenr, Periode, monate)
SELECT v.nr, v.bez, v.m FROM (
  SELECT 1 AS nr, 'wöchentlich' AS bez, 0 AS m UNION ALL SELECT 2, 'monatlich', 1 UNION ALL SELECT 3, 'zwei-monatlich', 2
  UNION ALL SELECT 4, 'viertel-jährlich', 3 UNION ALL SELECT 5, 'halb-jährlich', 6 UNION ALL SELECT 6, 'jährlich', 12) v
WHERE NOT EXISTS (SELECT 1 FROM edex_bl_periode p WHERE p.periodenr = v.nr);

INSERT INTO edex_bl_beilage (dokumenttypnr, standard) SELECT 0, 0 FROM DUAL
WHERE NOT EXISTS (SELECT 1 FROM edex_bl_beilage b WHERE b.dokumenttypnr = 0);

-- The receipt's document type.
CREATE TEMPORARY TABLE bl_doktyp AS
SELECT t.* FROM dokumenttyp t JOIN office_vorlage o ON o.office_vorlagenr = t.office_vorlagenr
WHERE IFNULL(t.aktiv, 1) = 1 AND NOT EXISTS (SELECT 1 FROM edex_bl_parameter p)
ORDER BY t.dokumenttypnr LIMIT 1;
UPDATE bl_doktyp SET dokumenttypnr = (SELECT COALESCE(MAX(t.dokumenttypnr), 0) + 1 FROM dokumenttyp t),
  bezeichnung = 'Aushändigungsquittung Banklagernd', beschreibung = 'Aushändigungsquittung Banklagernd', zu_retournieren = 0,
  anzahl_tage = COALESCE(anzahl_tage, 0), dbearbeitungszeit = COALESCE(dbearbeitungszeit, 0),
  tage_mutation = COALESCE(tage_mutation, 0), aufbewahrungsfrist_elektronisch = COALESCE(aufbewahrungsfrist_elektronisch, 10),
  aufbewahrungsfrist_physisch = COALESCE(aufbewahrungsfrist_physisch, 10);
INSERT INTO dokumenttyp SELECT * FROM bl_doktyp;

-- The BLV function group and the user in it.
INSERT INTO funktionsgruppe (funktionsgruppenr, bezeichnung, beschreibung, zugehoerigkeit, mandantnr, BLV, funktionszuweisung,
  barcodeetiketten, edokapartner, Dokumentreaktivierung, Partnerzusammenlegung, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT COALESCE(MAX(f.funktionsgruppenr), 0) + 1, 'Banklagernd-Verantwortliche', '', '', 1, 1, 0, 0, 0, 0, 0, 1, NOW(3), NOW(3), 0
FROM funktionsgruppe f
HAVING NOT EXISTS (SELECT 1 FROM funktionsgruppe x WHERE x.BLV = 1);
INSERT INTO mitarbeiter_funktionsgruppe (mitarbeiter_funktionsgruppenr, mitarbeiternr, funktionsgruppenr, aktiv, mandantnr,
  erstellt_am, mutiert_am, mutierer)
SELECT (SELECT COALESCE(MAX(mf.mitarbeiter_funktionsgruppenr), 0) + 1 FROM mitarbeiter_funktionsgruppe mf), m.mitarbeiternr,
  (SELECT MIN(f.funktionsgruppenr) FROM funktionsgruppe f WHERE f.BLV = 1), 1, m.mandantnr, NOW(3), NOW(3), 0
FROM mitarbeiter m WHERE m.tgnummer = @edoka_user
  AND NOT EXISTS (SELECT 1 FROM mitarbeiter_funktionsgruppe mf JOIN funktionsgruppe f ON f.funktionsgruppenr = mf.funktionsgruppenr
                  WHERE mf.mitarbeiternr = m.mitarbeiternr AND f.BLV = 1)
LIMIT 1;

INSERT INTO edex_bl_parameter (blvfunktion, blvdokumenttypnr, erstellt_am, mutiert_am, aktiv, mandantnr, mutierer,
  txtGrundlage1, txtGrundlage2, txtGrundlage3, txtGrundlage4, txtArt1, txtArt2, txtForm1, txtForm2, txtbeilage1, txtbeilage2,
  txtQuittung1, txtQuittung2)
SELECT (SELECT MIN(f.funktionsgruppenr) FROM funktionsgruppe f WHERE f.BLV = 1), (SELECT b.dokumenttypnr FROM bl_doktyp b),
  NOW(3), NOW(3), 1, 1, 0, 'Banklagernd-Erklärung vom', 'Einmalig schriftlicher Auftrag vom',
  'Periodische Zustellung gem. Auftrag vom', 'Einmalig telefonischer Auftrag vom', 'Persönlich', 'Zustellung per Post',
  'Nicht verschlossen', 'In verschlossenem Umschlag', 'Kopie des Auftrages', 'Andere',
  'Die aufgeführten Dokumente wurden ausgehändigt.', 'Unterschrift des Kunden'
FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM edex_bl_parameter p);
DROP TEMPORARY TABLE bl_doktyp;

-- The first partner is a BL customer.
INSERT INTO blkunde (blkundenr, NRPAR00, aktiv, banklagernd_erklaerung, banklagernd_erklaerung_vom, bl_periodische_auslieferung,
  erstellt_am, mandantnr, mutierer, mutiert_am, partnertyp)
SELECT (SELECT COALESCE(MAX(k.blkundenr), 0) + 1 FROM blkunde k), p.NRPAR00, 1, 1, NOW(3), 0, NOW(3), 1, 0, NOW(3), 1
FROM partner p WHERE NOT EXISTS (SELECT 1 FROM blkunde k)
ORDER BY p.NRPAR00 LIMIT 1;

-- The user is the BL customer's client adviser, as for the hit list's partners (94_trefferliste_seed.sql): the receipt
-- frmBLDruck makes names the user as the client adviser in charge (zustaendig_kube).
INSERT INTO edoka_etpar0 (NRPAR00, BKPAR00, DMPAREO, NRBEU01)
SELECT k.NRPAR00, p.BKPAR00, '2010-04-01', m.mitarbeiternr FROM blkunde k JOIN partner p ON p.NRPAR00 = k.NRPAR00
JOIN mitarbeiter m ON m.tgnummer = @edoka_user
WHERE NOT EXISTS (SELECT 1 FROM edoka_etpar0 e WHERE e.NRPAR00 = k.NRPAR00)
ORDER BY m.mitarbeiternr LIMIT 1;

-- Column titles of the dossier, delivery, period and client-adviser function grids.
INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext, aktiv,
  erstellt_am, mutiert_am, mutierer, mandantnr)
SELECT 950000 + ROW_NUMBER() OVER (ORDER BY v.t, v.r), v.t, v.c, v.s, 1, 0, v.b, v.r, '', 1, NOW(3), NOW(3), 0, 1 FROM (
  SELECT 'bldossier' AS t, 'dokumentid' AS c, 'Dokument-ID' AS s, 150 AS b, 1 AS r
  UNION ALL SELECT 'bldossier', 'bezeichnung', 'Bezeichnung', 200, 2 UNION ALL SELECT 'bldossier', 'dokumentart', 'Dokumentart', 140, 3
  UNION ALL SELECT 'bldossier', 'dokumenttyp', 'Dokumenttyp', 160, 4 UNION ALL SELECT 'bldossier', 'erstelltam', 'Erstellt am', 120, 5
  UNION ALL SELECT 'bldossier', 'auslieferungnr', 'Aushändigung', 90, 6
  UNION ALL SELECT 'Aushaendigung', 'auslieferungnr', 'Nr', 50, 1 UNION ALL SELECT 'Aushaendigung', 'erstellt_am', 'Erstellt am', 120, 2
  UNION ALL SELECT 'Aushaendigung', 'Statusbezeichnung', 'Status', 150, 3
  UNION ALL SELECT 'Aushaendigung', 'blv', 'Aushändigung durch', 150, 4
  UNION ALL SELECT 'Aushaendigung', 'anzahl_dokumente', 'Dokumente', 70, 5
  UNION ALL SELECT 'Aushaendigung', 'dokumenteab', 'Dokumente ab', 100, 6
  UNION ALL SELECT 'Aushaendigung', 'dokumentebis', 'Dokumente bis', 100, 7
  UNION ALL SELECT 'Aushaendigung', 'Bemerkung', 'Bemerkung', 200, 8
  UNION ALL SELECT 'Aushaendigung', 'Dokumentid_Quittung', 'Quittung', 150, 9
  UNION ALL SELECT 'BLPeriode', 'Periodizitaet', 'Periodizität', 100, 1
  UNION ALL SELECT 'BLPeriode', 'auftragsdatum', 'Auftrag vom', 100, 2 UNION ALL SELECT 'BLPeriode', 'erstmals_am', 'Erstmals am', 100, 3
  UNION ALL SELECT 'BLPeriode', 'ende', 'Gültig bis', 100, 4 UNION ALL SELECT 'BLPeriode', 'naechstes_ereignis', 'Nächste Auslieferung', 120, 5
  UNION ALL SELECT 'edex_bl_kubefnkt', 'funktionsgruppenr', 'Nr', 50, 1
  UNION ALL SELECT 'edex_bl_kubefnkt', 'bezeichnung', 'Funktion', 200, 2) v
WHERE NOT EXISTS (SELECT 1 FROM spalten s WHERE s.tabelle = v.t AND s.tabellenspalte = v.c);
