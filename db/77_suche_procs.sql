-- The information of a host document (frmDokumentinformationen).
-- Parameters are named like the client's SqlParameters without "@"; columns are always qualified.

DELIMITER //

-- A host document of the Banklagernd dossier (frmDokumentinformationen, mode 1).
CREATE PROCEDURE sp_edex_bl_hostdokument_info(IN dokumentid VARCHAR(255))
BEGIN
  SELECT h.* FROM edex_bl_hostdokument h WHERE h.dokumentid = dokumentid;
END//

DELIMITER ;
