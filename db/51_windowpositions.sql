-- The saved window positions per employee and form caption (WindowPositions.vb: fnkt 1 reads, 2 writes).
CREATE TABLE formularposition (
  mitarbeiternr INT NOT NULL,
  formular VARCHAR(255) NOT NULL,
  `top` INT NULL, `left` INT NULL, width INT NULL, height INT NULL,
  PRIMARY KEY (mitarbeiternr, formular)
);
DELIMITER $$
CREATE PROCEDURE sp_windowpositions(IN fnkt INT, IN mitarbeiternr INT, IN Formular VARCHAR(255),
  IN `top` INT, IN `left` INT, IN width INT, IN height INT)
BEGIN
  IF fnkt = 1 THEN
    SELECT f.`top`, f.`left`, f.width, f.height FROM formularposition f
     WHERE f.mitarbeiternr = mitarbeiternr AND f.formular = Formular;
  ELSE
    REPLACE INTO formularposition (mitarbeiternr, formular, `top`, `left`, width, height)
      VALUES (mitarbeiternr, Formular, `top`, `left`, width, height);
  END IF;
END$$
DELIMITER ;
