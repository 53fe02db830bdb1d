-- The main window (EDOKAMain) and its start-up dialogs: the saved-search and document-package menus, the
-- serial-letter permission, the tenant choice (Selektion_Mandant) and the login as another employee (frmLogin).
-- Parameters are named like the client's SqlParameters without "@"; columns are always qualified.
DELIMITER //
-- The employee's saved document searches (EDOKAMain.MenuItem45).
DROP PROCEDURE IF EXISTS sp_get_suchprofile//
CREATE PROCEDURE sp_get_suchprofile(IN mitarbeiternr INT)
BEGIN
  SELECT s.suchprofilnr, s.profilname FROM suchprofil s
  WHERE s.mitarbeiternr = mitarbeiternr ORDER BY s.profilname;
END//

-- The active document packages of the tenant: the employee's own individual ones first, then the common ones
-- (EDOKAMain.MenuItem62, at most ten are shown).
DROP PROCEDURE IF EXISTS sp_get_dokumentpakete_menu//
CREATE PROCEDURE sp_get_dokumentpakete_menu(IN mitarbeiternr INT, IN mandantnr INT)
BEGIN
  SELECT d.dokumentpaketnr, d.bezeichnung, IFNULL(d.individuelles_dp, 0) AS individuelles_dp FROM edex_dokumentpaket d
  WHERE IFNULL(d.aktiv, 1) = 1 AND d.mandantnr = mandantnr
    AND (IFNULL(d.individuelles_dp, 0) = 0 OR d.owner = mitarbeiternr)
  ORDER BY IFNULL(d.individuelles_dp, 0) DESC, d.sort, d.bezeichnung
  LIMIT 10;
END//

-- 1 when one of the employee's active roles holds the active permission "Serienbriefe" (serial letters and their
-- partner lists, EDOKAMain.Check_show_sb).
DROP PROCEDURE IF EXISTS sp_berechtigung_serienbriefe//
CREATE PROCEDURE sp_berechtigung_serienbriefe(IN mitarbeiternr INT, INOUT berechtigt INT)
BEGIN
  SET berechtigt = IF(EXISTS(
    SELECT 1 FROM mitarbeiterrolle mr
    JOIN rolleberechtigung rb ON rb.rollenr = mr.rollenr AND IFNULL(rb.aktiv, 1) = 1
    JOIN berechtigung b ON b.berechtigungnr = rb.berechtigungnr AND IFNULL(b.aktiv, 1) = 1
    WHERE mr.mitarbeiternr = mitarbeiternr AND IFNULL(mr.aktiv, 1) = 1 AND b.bezeichnung = 'Serienbriefe'), 1, 0);
END//

-- The active tenants (Selektion_Mandant).
DROP PROCEDURE IF EXISTS sp_mandant_SelectAll//
CREATE PROCEDURE sp_mandant_SelectAll(INOUT iErrorCode INT)
BEGIN
  SELECT m.* FROM mandant m WHERE IFNULL(m.aktiv, 1) = 1 ORDER BY m.bezeichnung;
  SET iErrorCode = 0;
END//

-- The active employees of a tenant (frmLogin).
DROP PROCEDURE IF EXISTS sp_mandantmitarbeiter_Select//
CREATE PROCEDURE sp_mandantmitarbeiter_Select(IN mandantnr INT, INOUT iErrorCode INT)
BEGIN
  SELECT m.* FROM mitarbeiter m
  WHERE IFNULL(m.aktiv, 1) = 1 AND (m.mandantnr = mandantnr OR m.fuermandant = mandantnr OR m.fuermandant = 0)
  ORDER BY m.name, m.vorname;
  SET iErrorCode = 0;
END//
DELIMITER ;
