-- Showing documents (DivFnkt.ShowDoc, ShowColdDoc, frmcoldview, frmcoldviewer): the COLD folder of a document or
-- document type, conditional-return documents, a document's hint message and the access journal. Parameters are
-- named like the client's SqlParameters without "@"; columns are always qualified.

-- A hint shown before a document is displayed (DivFnkt.check_show_hinweismeldung).
CREATE TABLE IF NOT EXISTS dokumenthinweis (
  dokumentid VARCHAR(22) NOT NULL PRIMARY KEY,
  meldung VARCHAR(1024) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL
);

-- Who showed or printed which document (DivFnkt.Journal_Dokumentzugriff).
CREATE TABLE IF NOT EXISTS journal_dokumentzugriff (
  journalnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dokumentid VARCHAR(22) NULL,
  mitarbeiternr INT NULL,
  zugriffsart VARCHAR(25) NULL,
  host INT NULL,
  partnernr VARCHAR(10) NULL,
  partnerkbez VARCHAR(35) NULL,
  dokumenttyp VARCHAR(128) NULL,
  erstellt_am DATETIME(3) NULL
);

DELIMITER //

-- The COLD folder (column 0: the document's own, else its document type's) and the COLD document id (column 1) of a
-- document; one row even for an unknown document.
DROP PROCEDURE IF EXISTS sp_get_coldfolder_by_documentid//
CREATE PROCEDURE sp_get_coldfolder_by_documentid(IN dokumentid VARCHAR(255))
BEGIN
  SELECT IFNULL(MAX(COALESCE(NULLIF(d.coldfolder, ''), f.bezeichnung)), '') AS coldfolder,
         IFNULL(MAX(d.colddokumentid), '') AS colddokumentid
  FROM dokument d
  LEFT JOIN dokumenttyp t ON t.dokumenttypnr = d.dokumenttypnr
  LEFT JOIN cold_folder f ON f.cold_foldernr = t.cold_folder
  WHERE d.dokumentid = dokumentid;
END//

-- The COLD folder of a document type.
DROP PROCEDURE IF EXISTS sp_get_coldfolder_by_documenttyp//
CREATE PROCEDURE sp_get_coldfolder_by_documenttyp(IN dokumenttyp VARCHAR(255))
BEGIN
  SELECT IFNULL(f.bezeichnung, '') AS coldfolder
  FROM dokumenttyp t LEFT JOIN cold_folder f ON f.cold_foldernr = t.cold_folder
  WHERE t.dokumenttypnr = dokumenttyp + 0;
END//

-- 1 for a conditionally returned document (bedingt retourniert), else 0.
DROP PROCEDURE IF EXISTS sp_check_bdr_dokument//
CREATE PROCEDURE sp_check_bdr_dokument(IN dokumentid VARCHAR(22), INOUT bdr INT)
BEGIN
  SET bdr = IFNULL((SELECT IF(IFNULL(d.bedrretourniert, 0) = 1, 1, 0) FROM dokument d WHERE d.dokumentid = dokumentid), 0);
END//

-- The active hint of a document, '' when there is none.
DROP PROCEDURE IF EXISTS sp_check_docmessage//
CREATE PROCEDURE sp_check_docmessage(IN dokumentid VARCHAR(255), INOUT meldung VARCHAR(1024))
BEGIN
  SET meldung = IFNULL((SELECT h.meldung FROM dokumenthinweis h WHERE h.dokumentid = dokumentid AND IFNULL(h.aktiv, 1) = 1), '');
END//

-- One line of the access journal.
DROP PROCEDURE IF EXISTS sp_journal_dokzugriffe//
CREATE PROCEDURE sp_journal_dokzugriffe(IN dokumentid VARCHAR(22), IN mitarbeiternr INT, IN zugriffsart VARCHAR(25), IN host INT,
  IN partnernr VARCHAR(10), IN partnerkbez VARCHAR(35), IN dokumenttyp VARCHAR(128))
BEGIN
  INSERT INTO journal_dokumentzugriff (dokumentid, mitarbeiternr, zugriffsart, host, partnernr, partnerkbez, dokumenttyp, erstellt_am)
  VALUES (dokumentid, mitarbeiternr, zugriffsart, host, partnernr, partnerkbez, dokumenttyp, NOW(3));
END//

DELIMITER ;
