-- The bank's mail program that "Link versenden" in the hit list starts (pluginparameter 2, read by
-- DivFnkt.EDOKA2Mail_Get_Path_To_Exec): its stand-in beside the program.
INSERT INTO pluginparameter (pluginparamnr, bezeichnung, beschreibung) VALUES (2, 'EDOKA2Mail', CONCAT(@edoka_program, '/EDOKA2Mail.exe'));
