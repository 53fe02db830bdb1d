-- EDOKA tables (MariaDB, sql_mode MSSQL). Column order follows the code: the DAL classes' Insert
-- parameters, the designer adapters' SourceColumns; inline SQL reads some tables by position.
-- Table names are lower case; the server needs lower_case_table_names=1 for the code's mixed-case inline SQL.
-- Types: Int INT, SmallInt SMALLINT, Bit TINYINT(1), VarChar(n) VARCHAR(n) (database charset latin1 = cp1252),
-- NVarChar(n) VARCHAR(n) utf8mb4, Char(n) CHAR(n), DateTime DATETIME(3), Float DOUBLE, Decimal DECIMAL(p,s),
-- Image/Binary LONGBLOB, Text and VarChar over 8000 LONGTEXT; identity keys AUTO_INCREMENT; others NULL.

CREATE TABLE anreden (
  nrard00 INT NOT NULL,
  caprs00 VARCHAR(50) NULL,
  PRIMARY KEY (nrard00)
);
CREATE TABLE anwendung (
  anwendungnr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (anwendungnr)
);
CREATE TABLE avq_doktype (
  eintrag INT NOT NULL AUTO_INCREMENT,
  mailingproduct VARCHAR(50) NULL,
  ordertype VARCHAR(50) NULL,
  doktype VARCHAR(50) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  korrigiert_am DATETIME(3) NULL,
  PRIMARY KEY (eintrag)
);
CREATE TABLE bankinformation (
  bankinformationnr INT NOT NULL AUTO_INCREMENT,
  bankname VARCHAR(255) NULL,
  adresszeile1 VARCHAR(255) NULL,
  adresszeile2 VARCHAR(255) NULL,
  plz VARCHAR(255) NULL,
  ort VARCHAR(255) NULL,
  telefon VARCHAR(255) NULL,
  telefax VARCHAR(255) NULL,
  email VARCHAR(255) NULL,
  internet VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (bankinformationnr)
);
CREATE TABLE berechtigung (
  berechtigungnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  sysadminfunktion TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (berechtigungnr)
);
CREATE TABLE blkunde (
  blkundenr INT NOT NULL,
  NRPAR00 INT NULL,
  partnertyp INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  banklagernd_erklaerung TINYINT(1) NULL,
  banklagernd_erklaerung_vom DATETIME(3) NULL,
  bl_periodische_auslieferung TINYINT(1) NULL,
  PRIMARY KEY (blkundenr)
);
CREATE TABLE blkundema (
  blkundenr INT NOT NULL,
  NRPAR00 INT NULL,
  partnertyp INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  banklagernd_erklaerung TINYINT(1) NULL,
  banklagernd_erklaerung_vom DATETIME(3) NULL,
  bl_periodische_auslieferung TINYINT(1) NULL,
  PRIMARY KEY (blkundenr)
);
CREATE TABLE blkundevip (
  blkundenr INT NOT NULL,
  NRPAR00 INT NULL,
  partnertyp INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  banklagernd_erklaerung TINYINT(1) NULL,
  banklagernd_erklaerung_vom DATETIME(3) NULL,
  bl_periodische_auslieferung TINYINT(1) NULL,
  PRIMARY KEY (blkundenr)
);
CREATE TABLE cold_folder (
  cold_foldernr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  batch_parameter VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (cold_foldernr)
);
CREATE TABLE cold_indexfeld (
  indexfeldnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  format VARCHAR(255) NULL,
  durch_edoka_befuellt TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (indexfeldnr)
);
CREATE TABLE coldindex (
  coldindexnr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  zwingend TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  cold_indexfeldnr INT NULL,
  cold_foldernr INT NULL,
  PRIMARY KEY (coldindexnr)
);
CREATE TABLE doks (
  DokumentID VARCHAR(22) NOT NULL,
  Dokument LONGBLOB NULL,
  PRIMARY KEY (DokumentID)
);
CREATE TABLE dokumentart (
  dokumentartnr INT NOT NULL,
  bezeichnung VARCHAR(50) NULL,
  parentid INT NULL,
  sort INT NULL,
  imageindex INT NULL,
  imageindexopen INT NULL,
  beschreibung VARCHAR(50) NULL,
  mandantnr INT NULL,
  sprache INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (dokumentartnr)
);
CREATE TABLE dokumentaufhebung (
  aufhebungnr INT NOT NULL,
  dokumenttypnr INT NULL,
  funktionnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  aktiv TINYINT(1) NULL,
  PRIMARY KEY (aufhebungnr)
);
CREATE TABLE dokumentfavoriten (
  dokumentfavoritenstrukturnr INT NULL,
  dokumenttypnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  dokumentfavoritnr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (dokumentfavoritnr)
);
CREATE TABLE dokumentfavoriten_struktur (
  mitarbeiternr INT NULL,
  bezeichnung VARCHAR(50) NULL,
  parentid INT NULL,
  sort INT NULL,
  imageindex INT NULL,
  imageindexopen INT NULL,
  beschreibung VARCHAR(50) NULL,
  mandantnr INT NULL,
  sprache INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  dokumentfavoritennr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (dokumentfavoritennr)
);
CREATE TABLE dokumentfavorithierarchie (
  dokumentfavorithierarchinr INT NULL,
  bezeichnung VARCHAR(50) NULL,
  parentid INT NULL,
  sort INT NULL,
  imageindex INT NULL,
  imageindexopen INT NULL,
  beschreibung VARCHAR(50) NULL,
  mitarbeiternr INT NULL,
  mandantnr INT NULL,
  sprache INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
CREATE TABLE dokumentindexmutation (
  indexmutationnr INT NOT NULL,
  dokumenttypnr INT NULL,
  funktionnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  aktiv TINYINT(1) NULL,
  PRIMARY KEY (indexmutationnr)
);
CREATE TABLE dokumentstatus_funktion (
  dokumentstatus_funktionnr INT NOT NULL,
  dokumentstatusnr INT NULL,
  funktionnr INT NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (dokumentstatus_funktionnr)
);
CREATE TABLE dokumentstatus_rolle (
  dokumentstatus_rollenr INT NOT NULL,
  dokumentstatusnr INT NULL,
  rollenr INT NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (dokumentstatus_rollenr)
);
CREATE TABLE edex_bl_auslieferung (
  bezeichnung VARCHAR(255) NULL,
  dokumentid_quittung VARCHAR(22) NULL,
  quittungsflag VARCHAR(50) NULL,
  nrpar00 INT NULL,
  status INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  aktiv TINYINT(1) NULL,
  Grundlage1 TINYINT(1) NULL,
  Grundlage1_Datum DATETIME(3) NULL,
  Grundlage2 TINYINT(1) NULL,
  Grundlage2_Datum DATETIME(3) NULL,
  Grundlage3 TINYINT(1) NULL,
  Grundlage3_Datum DATETIME(3) NULL,
  Grundlage4 TINYINT(1) NULL,
  Grundlage4_Datum DATETIME(3) NULL,
  Aushaendigung_blv TINYINT(1) NULL,
  blv INT NULL,
  Aushaendigung_kube TINYINT(1) NULL,
  kube INT NULL,
  Aushaendigungsart_persoenlich TINYINT(1) NULL,
  aushaendigungsart_post TINYINT(1) NULL,
  Aushaendigung_verschlossen TINYINT(1) NULL,
  Aushaendigung_nicht_verschlossen TINYINT(1) NULL,
  Beilage_zur_Quittung1 TINYINT(1) NULL,
  Beilage_zur_Quittung2 TINYINT(1) NULL,
  Beilage_zur_Quittung3 TINYINT(1) NULL,
  Beilage_zur_Quittung_text VARCHAR(255) NULL,
  Bemerkung VARCHAR(1024) NULL,
  dokumenteab DATETIME(3) NULL,
  dokumentebis DATETIME(3) NULL,
  auslieferungnr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (auslieferungnr)
);
CREATE TABLE edex_bl_blkunde (
  blkundenr INT NOT NULL,
  NRAR00 INT NULL,
  mandantnr INT NULL,
  aktiv CHAR(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  periodische_auslieferung CHAR(1) NULL,
  periodizitaet INT NULL,
  blerklaerung_vom DATETIME(3) NULL,
  PRIMARY KEY (blkundenr)
);
CREATE TABLE edex_bl_druckjob (
  druckjobnr INT NOT NULL,
  auslieferungnr INT NULL,
  tgnummer VARCHAR(255) NULL,
  anzahl_dokument INT NULL,
  aufbereitet_am DATETIME(3) NULL,
  gedruckt_am DATETIME(3) NULL,
  status INT NULL,
  bemerkung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  pdfdokument LONGBLOB NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL,
  PRIMARY KEY (druckjobnr)
);
CREATE TABLE edex_bl_hostdokument (
  partnernr_inhaber VARCHAR(255) NULL,
  partnernr_zusteller VARCHAR(255) NULL,
  partnername_inhaber VARCHAR(255) NULL,
  partnername_zusteller VARCHAR(255) NULL,
  referenzzeile1 VARCHAR(255) NULL,
  referenzzeile2 VARCHAR(255) NULL,
  valutadatum VARCHAR(50) NULL,
  valutadatum1 VARCHAR(50) NULL,
  valorennr VARCHAR(255) NULL,
  isinnr VARCHAR(255) NULL,
  dokumentid VARCHAR(255) NULL,
  anzahlseiten VARCHAR(50) NULL,
  nachvollziehbarkeit VARCHAR(255) NULL,
  archivdatum VARCHAR(50) NULL,
  vvextern1 VARCHAR(255) NULL,
  vvextern2 VARCHAR(255) NULL,
  ex VARCHAR(255) NULL,
  standamdatum VARCHAR(50) NULL,
  dokumenttypnr VARCHAR(255) NULL,
  loadid VARCHAR(255) NULL,
  inserttimestamp DATETIME(3) NULL,
  bl_status INT NULL,
  res1 VARCHAR(255) NULL,
  res2 VARCHAR(255) NULL,
  res3 VARCHAR(255) NULL,
  auslieferungnr INT NULL
);
CREATE TABLE edex_bl_parameter (
  blvfunktion INT NULL,
  blvdokumenttypnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutierer INT NULL,
  txtGrundlage1 VARCHAR(255) NULL,
  txtGrundlage2 VARCHAR(255) NULL,
  txtGrundlage3 VARCHAR(255) NULL,
  txtGrundlage4 VARCHAR(255) NULL,
  txtArt1 VARCHAR(255) NULL,
  txtArt2 VARCHAR(255) NULL,
  txtForm1 VARCHAR(255) NULL,
  txtForm2 VARCHAR(255) NULL,
  txtbeilage1 VARCHAR(255) NULL,
  txtbeilage2 VARCHAR(255) NULL,
  txtQuittung1 VARCHAR(255) NULL,
  txtQuittung2 VARCHAR(255) NULL,
  blvparamnr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (blvparamnr)
);
CREATE TABLE edex_bl_status (
  BLStatusnr INT NOT NULL,
  Bezeichnung VARCHAR(50) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_ma DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (BLStatusnr)
);
CREATE TABLE edex_dokumentpaket (
  dokumentpaketnr INT NOT NULL,
  bezeichnung VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  owner INT NULL,
  individuelles_dp TINYINT(1) NULL,
  dpbeschreibung LONGBLOB NULL,
  dokumentartnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  mutierer INT NULL,
  wichtigehinweise VARCHAR(1024) NULL,
  sort INT NULL,
  PRIMARY KEY (dokumentpaketnr)
);
CREATE TABLE edex_dokumentpaketvorlage (
  dokumentpaketnr INT NULL,
  dokumenttypnr INT NULL,
  zwingend INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  sort INT NULL,
  imageindex INT NULL,
  dokumentpaketvorlagenr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (dokumentpaketvorlagenr)
);
CREATE TABLE edex_dpinstanz (
  mitarbeiternr INT NULL,
  dokumentpaketnummern VARCHAR(255) NULL,
  hacken VARCHAR(255) NULL,
  nrpar00 INT NULL,
  erstellt_am DATETIME(3) NULL,
  Dokumentpaketnr INT NULL,
  IndividuellesDP TINYINT(1) NULL,
  Profilnr INT NULL,
  nreintrag INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (nreintrag)
);
CREATE TABLE edex_favoriten (
  bezeichnung VARCHAR(50) NULL,
  parentid INT NULL,
  sort INT NULL,
  imageindex INT NULL,
  imageindexopen INT NULL,
  dtnr_dpnr INT NULL,
  dp TINYINT(1) NULL,
  stddp TINYINT(1) NULL,
  mitarbeiternr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  sprache INT NULL,
  mandantnr INT NULL,
  strukturelement TINYINT(1) NULL,
  nreintrag INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (nreintrag)
);
CREATE TABLE edex_sb_notizen (
  serienbriefnr INT NULL,
  betreff VARCHAR(255) NULL,
  notiz VARCHAR(2048) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  notiznr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (notiznr)
);
CREATE TABLE edex_sb_partnerliste (
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(1024) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  aktiv TINYINT(1) NULL,
  verwendung INT NULL,
  verwendungcd INT NULL,
  empfaenger LONGBLOB NULL,
  partnerlistenr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (partnerlistenr)
);
CREATE TABLE edoka_adressen (
  nrpar00 INT NOT NULL,
  adresszeile1 VARCHAR(50) NULL,
  adresszeile2 VARCHAR(50) NULL,
  adresszeile3 VARCHAR(50) NULL,
  adresszeile4 VARCHAR(50) NULL,
  adresszeile5 VARCHAR(50) NULL,
  adresszeile6 VARCHAR(50) NULL,
  adresszeile7 VARCHAR(50) NULL,
  PRIMARY KEY (nrpar00)
);
CREATE TABLE edoka_etbez0 (
  NRBEZ00 INT NOT NULL,
  NRVRN00 SMALLINT NULL,
  NRBEU01 INT NULL,
  NRBEU02 INT NULL,
  NRBEO00 SMALLINT NULL,
  NRPAR00 INT NULL,
  NRVVG00 INT NULL,
  NRPDM00 SMALLINT NULL,
  CDMUTER CHAR(8) NULL,
  TSMUT00 DATETIME(3) NULL,
  DMERF00 DATETIME(3) NULL,
  SAREC00 CHAR(1) NULL,
  PRIMARY KEY (NRBEZ00)
);
CREATE TABLE edoka_etpar0 (
  NRPAR00 INT NOT NULL,
  NRVRN00 SMALLINT NULL,
  CDPAW00 CHAR(1) NULL,
  BKPAR00 VARCHAR(255) NULL,
  DMPAREO DATETIME(3) NULL,
  NRERF00 SMALLINT NULL,
  DMPARVN DATETIME(3) NULL,
  DMPARBI DATETIME(3) NULL,
  NRAFG00 SMALLINT NULL,
  DMPARZZ DATETIME(3) NULL,
  NRRST00 SMALLINT NULL,
  NRSPA00 SMALLINT NULL,
  NRGSR00 SMALLINT NULL,
  NRBON00 SMALLINT NULL,
  NRBBG00 SMALLINT NULL,
  NRDOMGE SMALLINT NULL,
  CDDOMKT CHAR(2) NULL,
  NRDOM00 SMALLINT NULL,
  NRDOMRI SMALLINT NULL,
  NRNAT01 SMALLINT NULL,
  NRNAT02 SMALLINT NULL,
  SAWBG00 CHAR(1) NULL,
  NRBEE00 INT NULL,
  SAINT00 CHAR(1) NULL,
  NRBEU01 INT NULL,
  NRBEU02 INT NULL,
  BKPARSQ VARCHAR(255) NULL,
  CDPARSQ VARCHAR(255) NULL,
  CDMUTER CHAR(8) NULL,
  TSMUT00 DATETIME(3) NULL,
  DMERF00 DATETIME(3) NULL,
  SAREC00 CHAR(1) NULL,
  DMKTRNA DATETIME(3) NULL,
  CDKTRNA CHAR(8) NULL,
  SAKTRNA CHAR(1) NULL,
  validto DATETIME(3) NULL,
  PRIMARY KEY (NRPAR00)
);
CREATE TABLE etparn (
  NRPAR00 INT NOT NULL,
  NRVRN00 SMALLINT NULL,
  DMGEB00 DATETIME(3) NULL,
  DMGEBJJ SMALLINT NULL,
  BEGEB00 CHAR(35) NULL,
  BEBGO00 CHAR(35) NULL,
  DMTOD00 DATETIME(3) NULL,
  DMTODJJ SMALLINT NULL,
  NRSEX00 SMALLINT NULL,
  NRZVS00 SMALLINT NULL,
  NRGST00 SMALLINT NULL,
  NRABD00 SMALLINT NULL,
  BEBERAL CHAR(35) NULL,
  NRBER01 INT NULL,
  NRBER02 INT NULL,
  NRERW00 SMALLINT NULL,
  CDAHV00 CHAR(11) NULL,
  NRBVG00 SMALLINT NULL,
  NRABE00 SMALLINT NULL,
  CDIPA00 CHAR(1) NULL,
  CDMUTER CHAR(8) NULL,
  TSMUT00 DATETIME(3) NULL,
  DMERF00 DATETIME(3) NULL,
  SAREC00 CHAR(1) NULL,
  PRIMARY KEY (NRPAR00)
);
CREATE TABLE etparu (
  NRPAR00 INT NOT NULL,
  NRVRN00 SMALLINT NULL,
  CDBRA00 SMALLINT NULL,
  DMGRD00 DATETIME(3) NULL,
  DMGRDJJ SMALLINT NULL,
  DMAFL00 DATETIME(3) NULL,
  DMAFLJJ SMALLINT NULL,
  AZBSC00 DECIMAL(11,1) NULL,
  DMHDR00 DATETIME(3) NULL,
  CDIPA00 CHAR(1) NULL,
  CDSWI00 CHAR(11) NULL,
  NRSIC00 DECIMAL(6,1) NULL,
  CDNOG01 CHAR(6) NULL,
  CDNOG02 CHAR(6) NULL,
  CDMUTER CHAR(8) NULL,
  TSMUT00 DATETIME(3) NULL,
  DMERF00 DATETIME(3) NULL,
  SAREC00 CHAR(1) NULL,
  PRIMARY KEY (NRPAR00)
);
CREATE TABLE faappl (
  Bezeichnung VARCHAR(50) NULL,
  EDOKA_Mitarbeiter INT NULL,
  Log_erstellung INT NULL,
  Mail_Empfaneger VARCHAR(255) NULL,
  Mail_Periodizitaet INT NULL,
  Verarbeitungsart INT NULL,
  OutputFormat VARCHAR(50) NULL,
  DTO_Parameter VARCHAR(1024) NULL,
  Reserve_1 VARCHAR(50) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  ApplNr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (ApplNr)
);
CREATE TABLE feldtyp (
  feldtypNr INT NOT NULL AUTO_INCREMENT,
  feldtyp VARCHAR(50) NULL,
  format VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (feldtypNr)
);
CREATE TABLE funktion (
  funktionnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (funktionnr)
);
CREATE TABLE funktionsgruppe (
  funktionsgruppenr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  zugehoerigkeit VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  funktionszuweisung TINYINT(1) NULL,
  barcodeetiketten TINYINT(1) NULL,
  edokapartner TINYINT(1) NULL,
  Dokumentreaktivierung TINYINT(1) NULL,
  Partnerzusammenlegung TINYINT(1) NULL,
  BLV TINYINT(1) NULL,
  PRIMARY KEY (funktionsgruppenr)
);
CREATE TABLE funktionsgruppe_reportgruppe (
  FunktionsgruppeReportgruppeNr INT NOT NULL,
  funktionsgruppeNr INT NULL,
  reportgruppeNr INT NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (FunktionsgruppeReportgruppeNr)
);
CREATE TABLE grund (
  grundnr INT NOT NULL AUTO_INCREMENT,
  grund VARCHAR(255) NULL,
  grundtyp INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  PRIMARY KEY (grundnr)
);
CREATE TABLE idvmakro_office_vorlage (
  idvmakroofficevorlagenr INT NOT NULL,
  reihenfolge INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  office_vorlagenr INT NULL,
  idvmakronr INT NULL,
  office_vorlagenrOld INT NULL,
  idvmakronrOld INT NULL,
  PRIMARY KEY (idvmakroofficevorlagenr)
);
CREATE TABLE idvmakros (
  idvmakronr INT NOT NULL AUTO_INCREMENT,
  makro VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  ist_in_dll TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (idvmakronr)
);
CREATE TABLE kostenstelle (
  kostenstellenr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  kostenstellenummer INT NULL,
  dokument_kopfzeile VARCHAR(255) NULL,
  marktbereichnr INT NULL,
  niederlassungnr INT NULL,
  bankinformationnr INT NULL,
  mandantnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  aktiv TINYINT(1) NULL,
  PRIMARY KEY (kostenstellenr)
);
CREATE TABLE land (
  NRSPR00 DOUBLE NULL,
  NRLND00 DOUBLE NOT NULL,
  NRVRN00 DOUBLE NULL,
  CDLND03 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLND02 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLNDAB VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BELND00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRPAR00 DOUBLE NULL,
  CDADRFO DOUBLE NULL,
  SAADRVF VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  SADOMVF VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  SANATVF VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  SANATKE VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  SADOMKE VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRLNDSQ VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLNDBU VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLNDGR VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLNDWP VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLNDDM VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLNDNL VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDPSP00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRLNG00 DOUBLE NULL,
  CDLNDSQ VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDOECZU VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDLRT00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  DMERF00 DATETIME(3) NULL,
  SAREC00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  PRIMARY KEY (NRLND00)
);
CREATE TABLE loeschgrund (
  loeschgrundnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer VARCHAR(10) NULL,
  PRIMARY KEY (loeschgrundnr)
);
CREATE TABLE mailtexte (
  mailtextnr INT NOT NULL AUTO_INCREMENT,
  beschreibung VARCHAR(50) NULL,
  sprache INT NULL,
  betreff VARCHAR(1024) NULL,
  inhalt VARCHAR(1024) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL,
  PRIMARY KEY (mailtextnr)
);
CREATE TABLE mandant (
  mandantnr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr1 INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (mandantnr)
);
CREATE TABLE marktbereich (
  marktbereichnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (marktbereichnr)
);
CREATE TABLE mitarbeiterrolle (
  mitarbeiterrollenr INT NOT NULL,
  mitarbeiternr INT NULL,
  rollenr INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (mitarbeiterrollenr)
);
CREATE TABLE niederlassung (
  niederlassungnr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  nlnummer INT NULL,
  nltyp VARCHAR(255) NULL,
  edoka_dokumenterstellung TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (niederlassungnr)
);
CREATE TABLE nldokumenttyp (
  nldokumenttypnr INT NOT NULL,
  niederlassungnr INT NULL,
  dokumenttypnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (nldokumenttypnr)
);
CREATE TABLE notizen (
  notiznr INT NOT NULL,
  dokumentid VARCHAR(22) NULL,
  betreff VARCHAR(50) NULL,
  notiz VARCHAR(2048) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (notiznr)
);
CREATE TABLE objektbezeichnung (
  objektbezeichnungnr INT NOT NULL AUTO_INCREMENT,
  bezeichnunung VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  bezeichnung VARCHAR(50) NULL,
  PRIMARY KEY (objektbezeichnungnr)
);
CREATE TABLE ort (
  ortnr INT NOT NULL,
  plz VARCHAR(10) NULL,
  ort VARCHAR(50) NULL,
  kz VARCHAR(4) NULL,
  PRIMARY KEY (ortnr)
);
CREATE TABLE parametersetlist (
  ParameterSetListID INT NOT NULL,
  ParameterSetNameID INT NULL,
  ReportReportfeldregelNr INT NULL,
  ParameterDisplayValue VARCHAR(255) NULL,
  datenherkunft VARCHAR(2048) NULL,
  reihenfolge INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  ParameterNavigationValue VARCHAR(255) NULL,
  mandantnr INT NULL,
  PRIMARY KEY (ParameterSetListID)
);
CREATE TABLE parametersetname (
  ParameterSetNameID INT NOT NULL,
  bezeichnung VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  mitarbeiternr INT NULL,
  reportNr INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (ParameterSetNameID)
);
CREATE TABLE partner_hauptadresse (
  NRPAR00 INT NOT NULL,
  NRADR00 SMALLINT NULL,
  NRVRN00 SMALLINT NULL,
  NRAAT00 SMALLINT NULL,
  NRPARVO VARCHAR(16) CHARACTER SET utf8mb4 NULL,
  NRVAZ00 SMALLINT NULL,
  NRARD00 SMALLINT NULL,
  NRTTV00 SMALLINT NULL,
  BEVNM01 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BEVNM02 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BEVNM03 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BEVNM04 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRTTZ00 SMALLINT NULL,
  BENNM01 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BETRZNN VARCHAR(1) CHARACTER SET utf8mb4 NULL,
  BENNM02 VARCHAR(35) CHARACTER SET utf8mb4 NULL,
  NRNZU00 SMALLINT NULL,
  BETTN00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BENAM01 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BENAM02 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BENAM03 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BECOT01 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BECOT02 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRZHK00 SMALLINT NULL,
  NRARDZH SMALLINT NULL,
  NRTTVZH SMALLINT NULL,
  BEVNMZH VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRTTZZH SMALLINT NULL,
  BENNMZ1 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BETRZZH VARCHAR(1) CHARACTER SET utf8mb4 NULL,
  BENNMZ2 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRNZUZH SMALLINT NULL,
  BEORTZS VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BEWEI00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BEFCHPT VARCHAR(16) CHARACTER SET utf8mb4 NULL,
  NRFCHPT VARCHAR(10) CHARACTER SET utf8mb4 NULL,
  BESTR00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  NRHAU00 VARCHAR(6) CHARACTER SET utf8mb4 NULL,
  NRSTC00 VARCHAR(10) CHARACTER SET utf8mb4 NULL,
  NRLND00 SMALLINT NULL,
  CDPLZ00 VARCHAR(10) CHARACTER SET utf8mb4 NULL,
  BEORTPT VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  BEDIS00 VARCHAR(255) CHARACTER SET utf8mb4 NULL,
  CDORTPT INT NULL,
  CDSTRPT INT NULL,
  SAVRS00 VARCHAR(1) CHARACTER SET utf8mb4 NULL,
  NRUZG00 SMALLINT NULL,
  NRNGR00 SMALLINT NULL,
  NRFOG01 SMALLINT NULL,
  BEBAN01 VARCHAR(150) CHARACTER SET utf8mb4 NULL,
  NRFOG02 SMALLINT NULL,
  BEBAN02 VARCHAR(150) CHARACTER SET utf8mb4 NULL,
  NRVRNRI SMALLINT NULL,
  CDMUTER VARCHAR(8) CHARACTER SET utf8mb4 NULL,
  TSMUT00 DATETIME(3) NULL,
  AZVRNHI DECIMAL(5,1) NULL,
  DMERF00 DATETIME(3) NULL,
  SAREC00 VARCHAR(1) CHARACTER SET utf8mb4 NULL,
  DMKTRNA DATETIME(3) NULL,
  CDKTRNA VARCHAR(8) CHARACTER SET utf8mb4 NULL,
  SAKTRNA VARCHAR(1) CHARACTER SET utf8mb4 NULL,
  CDPAW00 VARCHAR(1) CHARACTER SET utf8mb4 NULL,
  SAREC01 VARCHAR(1) CHARACTER SET utf8mb4 NULL,
  validto DATETIME(3) NULL,
  PRIMARY KEY (NRPAR00)
);
CREATE TABLE physischesarchiv (
  physischesarchivnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  sprache LONGBLOB NULL,
  mandantnr VARCHAR(10) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (physischesarchivnr)
);
CREATE TABLE postzustellung (
  sprache INT NULL,
  bezeichnung VARCHAR(50) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  nreintrag INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (nreintrag)
);
CREATE TABLE profil (
  profilnr INT NOT NULL,
  mitarbeiternr INT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  standard TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  color1 VARCHAR(50) NULL,
  color2 VARCHAR(50) NULL,
  color3 VARCHAR(50) NULL,
  color4 VARCHAR(50) NULL,
  color5 VARCHAR(50) NULL,
  color6 VARCHAR(50) NULL,
  color7 VARCHAR(50) NULL,
  color8 VARCHAR(50) NULL,
  unterschriftlinks INT NULL,
  unterschriftrechts INT NULL,
  hw1 INT NULL,
  hw2 INT NULL,
  hw3 INT NULL,
  hw4 INT NULL,
  hw5 INT NULL,
  hw6 INT NULL,
  hw7 INT NULL,
  hw8 INT NULL,
  hw9 INT NULL,
  hw10 INT NULL,
  hw11 INT NULL,
  vmb VARCHAR(255) NULL,
  vnl VARCHAR(255) NULL,
  vkost VARCHAR(255) NULL,
  vteam VARCHAR(255) NULL,
  vma VARCHAR(255) NULL,
  mmb VARCHAR(255) NULL,
  mnl VARCHAR(255) NULL,
  mkost VARCHAR(255) NULL,
  mteam VARCHAR(255) NULL,
  mma VARCHAR(255) NULL,
  emb VARCHAR(255) NULL,
  enl VARCHAR(255) NULL,
  ekost VARCHAR(255) NULL,
  eteam VARCHAR(255) NULL,
  ema VARCHAR(255) NULL,
  dpartner VARCHAR(255) NULL,
  ddokart VARCHAR(255) NULL,
  ddokstatus VARCHAR(255) NULL,
  datum1 VARCHAR(50) NULL,
  datum2 VARCHAR(50) NULL,
  datum3 VARCHAR(50) NULL,
  datum4 VARCHAR(50) NULL,
  datum5 VARCHAR(50) NULL,
  datum6 VARCHAR(50) NULL,
  datum7 VARCHAR(50) NULL,
  datum8 VARCHAR(50) NULL,
  erstaelterals VARCHAR(50) NULL,
  mutaelterasl VARCHAR(50) NULL,
  team INT NULL,
  sort VARCHAR(1024) NULL,
  aktive TINYINT(1) NULL,
  profiltyp INT NULL,
  doktyp VARCHAR(255) NULL,
  inklmavip TINYINT(1) NULL,
  inklalt TINYINT(1) NULL,
  hostpartner VARCHAR(255) NULL,
  hostdokart VARCHAR(255) NULL,
  hostdoktyp VARCHAR(255) NULL,
  hosttag1 VARCHAR(255) NULL,
  hostdatum1 VARCHAR(255) NULL,
  hosttag2 VARCHAR(255) NULL,
  hostdatum2 VARCHAR(255) NULL,
  hosttag3 VARCHAR(255) NULL,
  hostdatum3 VARCHAR(255) NULL,
  inklhostmavip TINYINT(1) NULL,
  uvmdoktyp VARCHAR(50) NULL,
  uvmdatum1 VARCHAR(50) NULL,
  uvmdatum2 VARCHAR(50) NULL,
  uvmdatum3 VARCHAR(50) NULL,
  uvmdatum4 VARCHAR(50) NULL,
  uvmauftragnr VARCHAR(50) NULL,
  zvdokumenttyp VARCHAR(50) NULL,
  zvauftraggeber VARCHAR(255) NULL,
  zvverarbeitungsart VARCHAR(50) NULL,
  zvreferenznr VARCHAR(50) NULL,
  zvzahlungsart VARCHAR(255) NULL,
  zvpcnr VARCHAR(255) NULL,
  zvclearingnr VARCHAR(255) NULL,
  zvkontobeg VARCHAR(255) NULL,
  zvswift VARCHAR(255) NULL,
  zvvaluta VARCHAR(50) NULL,
  zviso VARCHAR(50) NULL,
  zvbetrag VARCHAR(50) NULL,
  zvvvextern1 VARCHAR(50) NULL,
  zvvvexter2 VARCHAR(50) NULL,
  zvposten VARCHAR(50) NULL,
  zvauftragnr VARCHAR(50) NULL,
  zvarchivdatum VARCHAR(50) NULL,
  zvdatum1 VARCHAR(50) NULL,
  zvdatum2 VARCHAR(50) NULL,
  zvdatum3 VARCHAR(50) NULL,
  zvdatum4 VARCHAR(50) NULL,
  inkInaktVersant TINYINT(1) NULL,
  PRIMARY KEY (profilnr)
);
CREATE TABLE profildokauswertung (
  profilnr INT NOT NULL,
  mitarbeiternr INT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  standard TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  color1 VARCHAR(50) NULL,
  color2 VARCHAR(50) NULL,
  color3 VARCHAR(50) NULL,
  color4 VARCHAR(50) NULL,
  color5 VARCHAR(50) NULL,
  color6 VARCHAR(50) NULL,
  color7 VARCHAR(50) NULL,
  color8 VARCHAR(50) NULL,
  unterschriftlinks INT NULL,
  unterschriftrechts INT NULL,
  hw1 INT NULL,
  hw2 INT NULL,
  hw3 INT NULL,
  hw4 INT NULL,
  hw5 INT NULL,
  hw6 INT NULL,
  hw7 INT NULL,
  hw8 INT NULL,
  hw9 INT NULL,
  hw10 INT NULL,
  hw11 INT NULL,
  vmb VARCHAR(255) NULL,
  vnl VARCHAR(255) NULL,
  vkost VARCHAR(255) NULL,
  vteam VARCHAR(255) NULL,
  vma VARCHAR(255) NULL,
  mmb VARCHAR(255) NULL,
  mnl VARCHAR(255) NULL,
  mkost VARCHAR(255) NULL,
  mteam VARCHAR(255) NULL,
  mma VARCHAR(255) NULL,
  emb VARCHAR(255) NULL,
  enl VARCHAR(255) NULL,
  ekost VARCHAR(255) NULL,
  eteam VARCHAR(255) NULL,
  ema VARCHAR(255) NULL,
  dpartner VARCHAR(255) NULL,
  ddokart VARCHAR(255) NULL,
  ddokstatus VARCHAR(255) NULL,
  datum1 VARCHAR(50) NULL,
  datum2 VARCHAR(50) NULL,
  datum3 VARCHAR(50) NULL,
  datum4 VARCHAR(50) NULL,
  datum5 VARCHAR(50) NULL,
  datum6 VARCHAR(50) NULL,
  datum7 VARCHAR(50) NULL,
  datum8 VARCHAR(50) NULL,
  erstaelterals VARCHAR(50) NULL,
  mutaelterasl VARCHAR(50) NULL,
  team INT NULL,
  sort VARCHAR(1024) NULL,
  aktive TINYINT(1) NULL,
  profiltyp INT NULL,
  doktyp VARCHAR(255) NULL,
  inklmavip TINYINT(1) NULL,
  inklalt TINYINT(1) NULL,
  hostpartner VARCHAR(255) NULL,
  hostdokart VARCHAR(255) NULL,
  hostdoktyp VARCHAR(255) NULL,
  hosttag1 VARCHAR(255) NULL,
  hostdatum1 VARCHAR(255) NULL,
  hosttag2 VARCHAR(255) NULL,
  hostdatum2 VARCHAR(255) NULL,
  hosttag3 VARCHAR(255) NULL,
  hostdatum3 VARCHAR(255) NULL,
  inklhostmavip TINYINT(1) NULL,
  PRIMARY KEY (profilnr)
);
CREATE TABLE prozess (
  prozessnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  erstellung TINYINT(1) NULL,
  verwendung TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (prozessnr)
);
CREATE TABLE report (
  reportNr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(1024) NULL,
  dateiname VARCHAR(50) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  reportfile LONGBLOB NULL,
  odbc TINYINT(1) NULL,
  oledb TINYINT(1) NULL,
  sqlclient TINYINT(1) NULL,
  PRIMARY KEY (reportNr)
);
CREATE TABLE report_reportfeldregel (
  ReportReportfeldregelNr INT NOT NULL,
  reportNr INT NULL,
  ReportFeldRegelNr INT NULL,
  Reihenfolge INT NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  eingabe_zwingend TINYINT(1) NULL,
  aktiv TINYINT(1) NULL,
  PRIMARY KEY (ReportReportfeldregelNr)
);
CREATE TABLE report_reportgruppe (
  report_reportgruppenr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  reportnr INT NULL,
  report_gruppenr INT NULL,
  PRIMARY KEY (report_reportgruppenr)
);
CREATE TABLE reportfeld (
  reportfeld_nr INT NOT NULL,
  reportfeldregelnr INT NULL,
  reportnr INT NULL,
  reihenfolge INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (reportfeld_nr)
);
CREATE TABLE reportfeldregel (
  reportfeldregelNr INT NOT NULL,
  bezeichnung VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  feldtypNr INT NULL,
  feldsteuerungNr INT NULL,
  datenherkunft VARCHAR(2048) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  feldtyp VARCHAR(50) NULL,
  darstellung VARCHAR(50) NULL,
  multiselect VARCHAR(1024) NULL,
  PRIMARY KEY (reportfeldregelNr)
);
CREATE TABLE reportgruppe (
  reportgruppeNr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (reportgruppeNr)
);
CREATE TABLE reportgruppe_report (
  ReportgruppeReportNr INT NOT NULL,
  reportgruppeNr INT NULL,
  reportNr INT NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (ReportgruppeReportNr)
);
CREATE TABLE reportingsortorderuser (
  ID INT NOT NULL,
  ReportingSortOrderID INT NULL,
  ReportID INT NOT NULL,
  DisplayFieldName VARCHAR(1024) NULL,
  ReportFieldName VARCHAR(1024) NULL,
  Aufsteigend TINYINT(1) NULL,
  mitarbeiternr INT NOT NULL,
  SortOrder INT NULL,
  Aktiv TINYINT(1) NULL,
  Erstellt_Am DATETIME(3) NULL,
  Mutiert_Am DATETIME(3) NULL,
  Mutierer INT NULL,
  Loeschen TINYINT(1) NULL,
  Mandant_Nr INT NULL,
  PRIMARY KEY (ID, ReportID, mitarbeiternr)
);
CREATE TABLE rolle (
  rollenr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  rollelevel INT NULL,
  sysadminrolle TINYINT(1) NULL,
  PRIMARY KEY (rollenr)
);
CREATE TABLE rolle_dokumentart (
  rolledokumentartnr INT NOT NULL,
  rollenr INT NULL,
  dokumentartnr INT NULL,
  ausschluss TINYINT(1) NULL,
  normal TINYINT(1) NULL,
  vertraulich_gestattet TINYINT(1) NULL,
  mitarbeiter_gestattet TINYINT(1) NULL,
  chiffre_gestattet TINYINT(1) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  anzeigen TINYINT(1) NULL,
  erstellen TINYINT(1) NULL,
  bearbeiten TINYINT(1) NULL,
  loeschen TINYINT(1) NULL,
  abschliessen TINYINT(1) NULL,
  PRIMARY KEY (rolledokumentartnr)
);
CREATE TABLE rolle_dokumenttyp (
  rolle_dokumenttyp_nr INT NOT NULL,
  rollenr INT NULL,
  dokumenttypnr INT NULL,
  berechtigungnr INT NULL,
  ausschluss TINYINT(1) NULL,
  normal TINYINT(1) NULL,
  vertraulich_gestattet TINYINT(1) NULL,
  mitarbeiter_gestattet TINYINT(1) NULL,
  chiffre_gestattet TINYINT(1) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  anzeigen TINYINT(1) NULL,
  erstellen TINYINT(1) NULL,
  bearbeiten TINYINT(1) NULL,
  loeschen TINYINT(1) NULL,
  abschliessen TINYINT(1) NULL,
  PRIMARY KEY (rolle_dokumenttyp_nr)
);
CREATE TABLE rolle_report_gruppe (
  rolle_report_gruppe_nr INT NOT NULL,
  rollenr INT NULL,
  report_gruppenr INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (rolle_report_gruppe_nr)
);
CREATE TABLE rolle_sysadminfunktion (
  rolle_sysadminfnktnr INT NOT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  sysadminfnktnr INT NULL,
  rollenr INT NULL,
  mandant INT NULL,
  PRIMARY KEY (rolle_sysadminfnktnr)
);
CREATE TABLE rolleberechtigung (
  rolleberechtigungnr INT NOT NULL,
  berechtigungnr INT NULL,
  rollenr INT NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (rolleberechtigungnr)
);
CREATE TABLE services (
  nreintrag INT NOT NULL,
  beschreigung VARCHAR(255) NULL,
  inhalt VARCHAR(255) NULL,
  URL VARCHAR(255) NULL,
  RequestName VARCHAR(255) NULL,
  ResultsetContent VARCHAR(255) NULL,
  ResultObject VARCHAR(255) NULL,
  PRIMARY KEY (nreintrag)
);
CREATE TABLE sqlqueries (
  querynr INT NOT NULL AUTO_INCREMENT,
  query VARCHAR(8000) NULL,
  beschreibung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL,
  PRIMARY KEY (querynr)
);
CREATE TABLE status (
  statusnr INT NOT NULL,
  statustypnr INT NULL,
  status_bezeichnungnr INT NULL,
  reihenfolge INT NULL,
  folgestatus_durch_anderen_verantwortlichen TINYINT(1) NULL,
  folgestatus_durch_andere_rolle INT NULL,
  dokumentbearbeitung_moeglich TINYINT(1) NULL,
  erledigung_ab INT NULL,
  dokument_ausgangsarchivieren TINYINT(1) NULL,
  dokument_bearbeitung_abgeschlossen TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (statusnr)
);
CREATE TABLE status_bezeichnung (
  status_bezeichnungnr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (status_bezeichnungnr)
);
CREATE TABLE statustyp (
  statustypnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(50) NULL,
  beschreibung VARCHAR(255) NULL,
  mandantnr CHAR(10) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (statustypnr)
);
CREATE TABLE steuerbefehl (
  feldsteuerungNr INT NOT NULL AUTO_INCREMENT,
  steuerung VARCHAR(50) NULL,
  bezeichnung VARCHAR(50) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  mutiert_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (feldsteuerungNr)
);
CREATE TABLE suchdaten (
  id INT NULL,
  suchprofilnr INT NULL,
  nodenr INT NULL,
  mitarbeiternr INT NULL,
  andor VARCHAR(50) NULL,
  op1 VARCHAR(50) NULL,
  daten1 VARCHAR(50) NULL,
  op2 VARCHAR(50) NULL,
  daten2 VARCHAR(50) NULL
);
CREATE TABLE suchprofil (
  mitarbeiternr INT NULL,
  profilname VARCHAR(50) NULL,
  suchprofilnr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (suchprofilnr)
);
CREATE TABLE team (
  teamnr INT NOT NULL,
  bezeichnung VARCHAR(255) NULL,
  kostenstellenr INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (teamnr)
);
CREATE TABLE teammitarbeiter (
  teammitarbeiternr INT NOT NULL,
  teamnr INT NULL,
  mitarbeiternr INT NULL,
  anteil INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (teammitarbeiternr)
);
CREATE TABLE tempdokumentcoldindexwert (
  wert VARCHAR(255) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  dokumentid VARCHAR(22) NULL,
  cold_indexfeldnr INT NULL,
  coldindexwertnr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (coldindexwertnr)
);
CREATE TABLE tempdokumentinfo_wert (
  inhalt VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  aktiv1 TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  dokumentinformationnr INT NULL,
  dokumentid VARCHAR(22) NULL,
  vorlagenfeldnr INT NULL,
  dokumentinfonr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (dokumentinfonr)
);
CREATE TABLE tempdokumentmutation_cold (
  nreintrag INT NOT NULL,
  mutationsdatum DATETIME(3) NULL,
  status INT NULL,
  statusdatum DATETIME(3) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  dokumentid VARCHAR(20) NULL,
  PRIMARY KEY (nreintrag)
);
CREATE TABLE tempdokumentzuordnungen (
  nreintrag INT NOT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  untergeordnet TINYINT(1) NULL,
  zugeordnet TINYINT(1) NULL,
  dokumentid1 VARCHAR(20) NULL,
  dokumentid VARCHAR(255) NULL,
  dokumentid2 VARCHAR(20) NULL,
  PRIMARY KEY (nreintrag)
);
CREATE TABLE tempnotizen (
  dokumentid VARCHAR(22) NULL,
  betreff VARCHAR(50) NULL,
  notiz VARCHAR(2048) NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  notiznr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (notiznr)
);
CREATE TABLE tempstatushistory (
  statushistorynr INT NOT NULL,
  status INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  dokumentid VARCHAR(22) NULL,
  PRIMARY KEY (statushistorynr)
);
CREATE TABLE tiptexte (
  tiptextnr INT NOT NULL AUTO_INCREMENT,
  sprache INT NULL,
  inhalt VARCHAR(1024) NULL,
  forciert TINYINT(1) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL,
  PRIMARY KEY (tiptextnr)
);
CREATE TABLE vorlagenfeldbezeichnung (
  vorlagenfeldbezeichnungnr INT NOT NULL,
  vorlagenfeld INT NULL,
  sprache INT NULL,
  bezeichnung VARCHAR(255) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (vorlagenfeldbezeichnungnr)
);
CREATE TABLE windowpositions (
  mitarbeiternr INT NULL,
  window VARCHAR(255) NULL,
  topleft INT NULL,
  width INT NULL,
  height INT NULL,
  eintragnr INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (eintragnr)
);
CREATE TABLE zuordnung (
  zuordnungnr INT NOT NULL AUTO_INCREMENT,
  bezeichnung VARCHAR(50) NULL,
  beschreibung VARCHAR(50) NULL,
  aktiv TINYINT(1) NULL,
  mandantnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  PRIMARY KEY (zuordnungnr)
);

-- Tables read by inline SQL (select * ... read by column position: keep the order)
CREATE TABLE dokumentartfolder_externalfile (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ordnernr INT NULL,
  beschreibung VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  erfasst_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  erfasser INT NULL,
  dokumentdaten LONGBLOB NULL,
  erweiterung VARCHAR(50) NULL,
  mutierer INT NULL
);
CREATE TABLE dokumentersetzen (
  dokumentersetzennr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  hauptdokumentid VARCHAR(22) NULL,
  dokumentid VARCHAR(22) NULL,
  aktiv INT NULL,
  coldstatus INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
CREATE TABLE dokumenterstellung_bc_normal_uebersteuerung (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dokumenttypnr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
CREATE TABLE dokumenttypbeschreibung (
  dokumenttypbeschreibungnr INT NOT NULL PRIMARY KEY,
  beschreibung LONGBLOB NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
CREATE TABLE edex_dpinstanz_avqwerte (
  edex_dp_instanznr INT NOT NULL PRIMARY KEY,
  avqwerte LONGBLOB NULL
);
CREATE TABLE edex_sb_druckjob (
  druckjobnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  serienbriefnr INT NULL,
  tgnummer VARCHAR(255) NULL,
  anzahl_dokumente INT NULL,
  aufbereitet_am DATETIME(3) NULL,
  gedruckt_am DATETIME(3) NULL,
  pdfdokument LONGBLOB NULL,
  status INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
CREATE TABLE edex_sb_empfaenger (
  empfaengernr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  serienbriefnr INT NULL,
  empfaenger LONGBLOB NULL
);
CREATE TABLE edex_sb_vorlage (
  serienbriefnr INT NOT NULL PRIMARY KEY,
  vorlage LONGBLOB NULL,
  erweiterung VARCHAR(50) NULL
);
CREATE TABLE edk_log (
  rowid INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  status INT NULL,
  mitarbeiternr INT NULL,
  verarbeitet TINYINT(1) NULL,
  verarbeitet_am DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL,
  datei LONGBLOB NULL,
  dateiname VARCHAR(1024) NULL
);
CREATE TABLE edokaupdate (
  datei1 LONGBLOB NULL,
  datei2 LONGBLOB NULL,
  filetorun VARCHAR(255) NULL,
  edokaupdatenr INT NOT NULL PRIMARY KEY
);
CREATE TABLE elektr_dossier_zip (
  elektr_dossier_zipnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dateiname VARCHAR(255) NULL,
  zipdatei LONGBLOB NULL,
  erstellt_am DATETIME(3) NULL,
  mutierer INT NULL
);
CREATE TABLE office2010_vorlage_datei (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  office_vorlage_dateinr INT NULL,
  datei LONGBLOB NULL,
  anwendungnr INT NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL,
  mandantnr INT NULL,
  aktiv TINYINT(1) NULL,
  bemerkung VARCHAR(255) NULL,
  dateiname VARCHAR(255) NULL
);
CREATE TABLE office_2010_params (
  nreintrag INT NOT NULL PRIMARY KEY,
  param VARCHAR(1024) NULL,
  binfile LONGBLOB NULL
);
CREATE TABLE office_2016_windownames (
  nreintrag INT NOT NULL PRIMARY KEY,
  applikation VARCHAR(50) NULL,
  windowname VARCHAR(255) NULL
);
CREATE TABLE plugin (
  pluginnr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(1024) NULL,
  aktiv TINYINT(1) NULL
);
CREATE TABLE pluginberechtigung (
  pluginberechtigungnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  pluginnr INT NULL,
  aktiv TINYINT(1) NULL
);
CREATE TABLE pluginparameter (
  pluginparamnr INT NOT NULL PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL,
  beschreibung VARCHAR(1024) NULL
);
CREATE TABLE profillayout (
  profilnr INT NOT NULL PRIMARY KEY,
  layout LONGBLOB NULL,
  layout_t LONGBLOB NULL,
  layout_m LONGBLOB NULL,
  layout_v LONGBLOB NULL
);
CREATE TABLE suchprofillayout (
  suchprofilnr INT NOT NULL PRIMARY KEY,
  layout LONGBLOB NULL,
  layout_t LONGBLOB NULL,
  layout_m LONGBLOB NULL,
  layout_v LONGBLOB NULL
);
CREATE TABLE snp_parameter (
  nreintrag INT NOT NULL PRIMARY KEY,
  inhalt VARCHAR(1024) NULL
);
CREATE TABLE tmpdok (
  tmpkey VARCHAR(255) NOT NULL PRIMARY KEY,
  dokument LONGBLOB NULL
);

-- Start-up: application data (sp_get_applikationsdaten), parameters (EDOKALib.BusinessFacade.Config),
-- trace (QUAVARELLib Tracer.StartLoggingToDatabase), and the tables of the start-up sp_ procedures
CREATE TABLE applikationsdaten (
  applikationsnr INT NOT NULL,
  mandantnr INT NOT NULL,
  version VARCHAR(4) NULL,
  CutoverDate DATETIME(3) NULL,
  SpoolerDir VARCHAR(255) NULL,
  SpoolerTempDir VARCHAR(255) NULL,
  DeleteSpoolerFiles TINYINT(1) NULL,
  XSD_File LONGBLOB NULL,
  showlogin TINYINT(1) NULL,
  Zeitintervall_in_minuten INT NULL,
  relNotes LONGBLOB NULL,
  pfad_temporaer_dokumente VARCHAR(255) NULL,
  pfad_dokumente VARCHAR(255) NULL,
  pfad_reportdateien VARCHAR(255) NULL,
  logisches_Laufwerk VARCHAR(50) NULL,
  net_use VARCHAR(255) NULL,
  coldsystem VARCHAR(255) NULL,
  colduser VARCHAR(255) NULL,
  coldpassword VARCHAR(255) NULL,
  coldgui VARCHAR(255) NULL,
  coldstart VARCHAR(255) NULL,
  Anzahl_COLD_Viewer INT NULL,
  report_server VARCHAR(255) NULL,
  report_db VARCHAR(255) NULL,
  user_report VARCHAR(255) NULL,
  passwort_report VARCHAR(255) NULL,
  aktiv TINYINT(1) NULL,
  PRIMARY KEY (applikationsnr, mandantnr)
);
CREATE TABLE parameter (
  parameternr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  bezeichnung VARCHAR(255) NULL,
  wert VARCHAR(1024) NULL,
  beschreibung VARCHAR(1024) NULL,
  aktiv TINYINT(1) NULL
);
CREATE TABLE errorlog (
  errorlognr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  datum DATETIME(3) NULL,
  mitarbeiternr VARCHAR(50) NULL,
  level INT NULL,
  quelle VARCHAR(255) NULL,
  meldung LONGTEXT NULL
);
CREATE TABLE performance (
  performancenr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  meldung VARCHAR(1024) NULL,
  zeit DATETIME(3) NULL,
  erstellt_am DATETIME(3) NULL
);
CREATE TABLE mitarbeiterlogin (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
CREATE TABLE mitarbeiter_doksa_dokmd (
  eintragnr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mitarbeiternr INT NULL,
  doksa TINYINT(1) NULL,
  dokmd TINYINT(1) NULL,
  aktiv TINYINT(1) NULL,
  erstellt_am DATETIME(3) NULL,
  mutiert_am DATETIME(3) NULL,
  mutierer INT NULL
);
