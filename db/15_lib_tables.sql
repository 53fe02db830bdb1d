-- Rows of table parameter (created in 10_tables.sql) that the maker's libraries read at start:
-- EDOKALib.BusinessFacade.Config.GetParameter(bezeichnung) and AktuellerBenutzer. Trace levels are
-- System.Diagnostics.TraceLevel (0 Off, 1 Error, 2 Warning, 3 Info, 4 Verbose); tracing goes to table
-- errorlog, and for the employees listed in Journalisierung (Mitarbeiternr separated by ";") also to LogFilePath.
INSERT INTO parameter (bezeichnung, wert, beschreibung, aktiv) VALUES
  ('LogLevel', '3', 'Trace-Level aller Benutzer', 1),
  ('LogLevelUserJournal', '4', 'Trace-Level journalisierter Benutzer', 1),
  ('LogToFile', 'True', 'Journalisierte Benutzer schreiben auch in LogFilePath', 1),
  ('LogFilePath', CONCAT(@edoka_dir, '/edoka_trace.log'), 'Trace-Datei', 1),
  ('Journalisierung', '', 'Journalisierte Mitarbeiternr, durch ; getrennt', 1);
