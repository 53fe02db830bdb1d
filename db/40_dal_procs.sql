-- Row procedures pr_<table>_<Op> called by the DAL classes of 20_dal_tables.sql. Parameters are named like the
-- client's SqlParameters without "@"; iErrorCode (the client's output @iErrorCode) is 0 on success.
DELIMITER //
CREATE PROCEDURE pr_dokument_SelectOne(IN sdokumentid VARCHAR(22), INOUT iErrorCode INT)
BEGIN
  SELECT * FROM dokument WHERE dokumentid = sdokumentid;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_dokument_Insert(IN sdokumentid VARCHAR(22), IN imitarbeiternr INT, IN inrpar00 INT, IN sdokumentname VARCHAR(255),
    IN iersteller INT, IN ierstellerteam INT, IN daerstelltam DATETIME(3), IN imutierer INT,
    IN imutierertieam INT, IN damutiertam DATETIME(3), IN bgesperrt TINYINT(1), IN igesperrt_durch INT,
    IN dagesperrtam DATETIME(3), IN sbezeichnung VARCHAR(255), IN sbemerkung VARCHAR(255),
    IN bauserstuebernahme TINYINT(1), IN idokumenttypnr INT, IN bunvollstaendig TINYINT(1),
    IN bbereit_zur_archivierung TINYINT(1), IN bausgangsarchiviert TINYINT(1), IN ima_ausgangsarchivierung INT,
    IN bzu_retournieren TINYINT(1), IN beingangsarchiviert TINYINT(1), IN ima_eingangsarchivierung INT,
    IN istatus_edoka_batch_ausgang INT, IN icoldstatus INT, IN scolddokumentid VARCHAR(255),
    IN bamsdokument TINYINT(1), IN iverantwortlich INT, IN izustaendiger INT, IN iunterschriftlinks INT,
    IN iunterschriftrechts INT, IN ipostzustellung INT, IN baktiv TINYINT(1), IN istatusnr INT,
    IN bzustaendig_kube TINYINT(1), IN szustelladresse VARCHAR(255), IN bvertraulich TINYINT(1),
    IN daerstellungsdatum DATETIME(3), IN daarchivierungsdatum DATETIME(3), IN datermin DATETIME(3),
    IN imutiererteam INT, IN sanredezustelladresse VARCHAR(255), IN bbedrretourniert TINYINT(1),
    IN bbl_scan TINYINT(1), IN bbldossier TINYINT(1), IN daerinnerungam DATETIME(3), IN ianzeigestatus INT,
    IN iaufbewahrung_elektronisch INT, IN iaufbewahrung_phaysisch INT, IN ibck INT,
    IN ibearbeitung_nach_abschluss INT, IN ibearbeitungszeit_in_minuten INT, IN idokdurchkubeweitergegeben INT,
    IN imonierung_in_tagen INT, IN sbedrdokumentid VARCHAR(22), IN scoldfolder VARCHAR(255),
    IN scoldschema VARCHAR(255), IN sfanummer1 VARCHAR(255), IN sfanummer2 VARCHAR(255),
    IN sfanummer3 VARCHAR(255), INOUT iErrorCode INT)
BEGIN
  INSERT INTO dokument (dokumentid, mitarbeiternr, nrpar00, dokumentname, ersteller, erstellerteam,
    erstelltam, mutierer, mutierertieam, mutiertam, gesperrt, gesperrt_durch, gesperrtam, bezeichnung,
    bemerkung, auserstuebernahme, dokumenttypnr, unvollstaendig, bereit_zur_archivierung, ausgangsarchiviert,
    ma_ausgangsarchivierung, zu_retournieren, eingangsarchiviert, ma_eingangsarchivierung,
    status_edoka_batch_ausgang, coldstatus, colddokumentid, amsdokument, verantwortlich, zustaendiger,
    unterschriftlinks, unterschriftrechts, postzustellung, aktiv, statusnr, zustaendig_kube, zustelladresse,
    vertraulich, erstellungsdatum, archivierungsdatum, termin, mutiererteam, anredezustelladresse,
    bedrretourniert, bl_scan, bldossier, erinnerungam, anzeigestatus, aufbewahrung_elektronisch,
    aufbewahrung_phaysisch, bck, bearbeitung_nach_abschluss, bearbeitungszeit_in_minuten,
    dokdurchkubeweitergegeben, monierung_in_tagen, bedrdokumentid, coldfolder, coldschema, fanummer1, fanummer2,
    fanummer3)
  VALUES (sdokumentid, imitarbeiternr, inrpar00, sdokumentname, iersteller, ierstellerteam, daerstelltam,
    imutierer, imutierertieam, damutiertam, bgesperrt, igesperrt_durch, dagesperrtam, sbezeichnung, sbemerkung,
    bauserstuebernahme, idokumenttypnr, bunvollstaendig, bbereit_zur_archivierung, bausgangsarchiviert,
    ima_ausgangsarchivierung, bzu_retournieren, beingangsarchiviert, ima_eingangsarchivierung,
    istatus_edoka_batch_ausgang, icoldstatus, scolddokumentid, bamsdokument, iverantwortlich, izustaendiger,
    iunterschriftlinks, iunterschriftrechts, ipostzustellung, baktiv, istatusnr, bzustaendig_kube,
    szustelladresse, bvertraulich, daerstellungsdatum, daarchivierungsdatum, datermin, imutiererteam,
    sanredezustelladresse, bbedrretourniert, bbl_scan, bbldossier, daerinnerungam, ianzeigestatus,
    iaufbewahrung_elektronisch, iaufbewahrung_phaysisch, ibck, ibearbeitung_nach_abschluss,
    ibearbeitungszeit_in_minuten, idokdurchkubeweitergegeben, imonierung_in_tagen, sbedrdokumentid, scoldfolder,
    scoldschema, sfanummer1, sfanummer2, sfanummer3);
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_dokument_Update(IN sdokumentid VARCHAR(22), IN imitarbeiternr INT, IN inrpar00 INT, IN sdokumentname VARCHAR(255),
    IN iersteller INT, IN ierstellerteam INT, IN daerstelltam DATETIME(3), IN imutierer INT,
    IN imutierertieam INT, IN damutiertam DATETIME(3), IN bgesperrt TINYINT(1), IN igesperrt_durch INT,
    IN dagesperrtam DATETIME(3), IN sbezeichnung VARCHAR(255), IN sbemerkung VARCHAR(255),
    IN bauserstuebernahme TINYINT(1), IN idokumenttypnr INT, IN bunvollstaendig TINYINT(1),
    IN bbereit_zur_archivierung TINYINT(1), IN bausgangsarchiviert TINYINT(1), IN ima_ausgangsarchivierung INT,
    IN bzu_retournieren TINYINT(1), IN beingangsarchiviert TINYINT(1), IN ima_eingangsarchivierung INT,
    IN istatus_edoka_batch_ausgang INT, IN icoldstatus INT, IN scolddokumentid VARCHAR(255),
    IN bamsdokument TINYINT(1), IN iverantwortlich INT, IN izustaendiger INT, IN iunterschriftlinks INT,
    IN iunterschriftrechts INT, IN ipostzustellung INT, IN baktiv TINYINT(1), IN istatusnr INT,
    IN bzustaendig_kube TINYINT(1), IN szustelladresse VARCHAR(255), IN bvertraulich TINYINT(1),
    IN daerstellungsdatum DATETIME(3), IN daarchivierungsdatum DATETIME(3), IN datermin DATETIME(3),
    IN imutiererteam INT, IN sanredezustelladresse VARCHAR(255), IN bbedrretourniert TINYINT(1),
    IN bbl_scan TINYINT(1), IN bbldossier TINYINT(1), IN daerinnerungam DATETIME(3), IN ianzeigestatus INT,
    IN iaufbewahrung_elektronisch INT, IN iaufbewahrung_phaysisch INT, IN ibck INT,
    IN ibearbeitung_nach_abschluss INT, IN ibearbeitungszeit_in_minuten INT, IN idokdurchkubeweitergegeben INT,
    IN imonierung_in_tagen INT, IN sbedrdokumentid VARCHAR(22), IN scoldfolder VARCHAR(255),
    IN scoldschema VARCHAR(255), IN sfanummer1 VARCHAR(255), IN sfanummer2 VARCHAR(255),
    IN sfanummer3 VARCHAR(255), INOUT iErrorCode INT)
BEGIN
  UPDATE dokument SET mitarbeiternr = imitarbeiternr, nrpar00 = inrpar00, dokumentname = sdokumentname,
    ersteller = iersteller, erstellerteam = ierstellerteam, erstelltam = daerstelltam, mutierer = imutierer,
    mutierertieam = imutierertieam, mutiertam = damutiertam, gesperrt = bgesperrt,
    gesperrt_durch = igesperrt_durch, gesperrtam = dagesperrtam, bezeichnung = sbezeichnung,
    bemerkung = sbemerkung, auserstuebernahme = bauserstuebernahme, dokumenttypnr = idokumenttypnr,
    unvollstaendig = bunvollstaendig, bereit_zur_archivierung = bbereit_zur_archivierung,
    ausgangsarchiviert = bausgangsarchiviert, ma_ausgangsarchivierung = ima_ausgangsarchivierung,
    zu_retournieren = bzu_retournieren, eingangsarchiviert = beingangsarchiviert,
    ma_eingangsarchivierung = ima_eingangsarchivierung,
    status_edoka_batch_ausgang = istatus_edoka_batch_ausgang, coldstatus = icoldstatus,
    colddokumentid = scolddokumentid, amsdokument = bamsdokument, verantwortlich = iverantwortlich,
    zustaendiger = izustaendiger, unterschriftlinks = iunterschriftlinks,
    unterschriftrechts = iunterschriftrechts, postzustellung = ipostzustellung, aktiv = baktiv,
    statusnr = istatusnr, zustaendig_kube = bzustaendig_kube, zustelladresse = szustelladresse,
    vertraulich = bvertraulich, erstellungsdatum = daerstellungsdatum,
    archivierungsdatum = daarchivierungsdatum, termin = datermin, mutiererteam = imutiererteam,
    anredezustelladresse = sanredezustelladresse, bedrretourniert = bbedrretourniert, bl_scan = bbl_scan,
    bldossier = bbldossier, erinnerungam = daerinnerungam, anzeigestatus = ianzeigestatus,
    aufbewahrung_elektronisch = iaufbewahrung_elektronisch, aufbewahrung_phaysisch = iaufbewahrung_phaysisch,
    bck = ibck, bearbeitung_nach_abschluss = ibearbeitung_nach_abschluss,
    bearbeitungszeit_in_minuten = ibearbeitungszeit_in_minuten,
    dokdurchkubeweitergegeben = idokdurchkubeweitergegeben, monierung_in_tagen = imonierung_in_tagen,
    bedrdokumentid = sbedrdokumentid, coldfolder = scoldfolder, coldschema = scoldschema,
    fanummer1 = sfanummer1, fanummer2 = sfanummer2, fanummer3 = sfanummer3
  WHERE dokumentid = sdokumentid;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_dokument_Delete(IN sdokumentid VARCHAR(22), INOUT iErrorCode INT)
BEGIN
  DELETE FROM dokument WHERE dokumentid = sdokumentid;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_dokumenttyp_SelectOne(IN idokumenttypnr INT, INOUT iErrorCode INT)
BEGIN
  SELECT * FROM dokumenttyp WHERE dokumenttypnr = idokumenttypnr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_dokumenttyp_Insert(IN idokumenttypnr INT, IN sbezeichnung VARCHAR(255), IN sbeschreibung VARCHAR(255),
    IN bzu_vercolden TINYINT(1), IN bzu_retournieren TINYINT(1), IN beingang_ersetzt_ausgang TINYINT(1),
    IN bwird_importiert TINYINT(1), IN ianzahl_tage INT, IN idbearbeitungszeit INT, IN itage_mutation INT,
    IN bpartnersaldierung_statusalt TINYINT(1), IN bwird_nicht_geloescht TINYINT(1),
    IN bvertrauliches_dokument TINYINT(1), IN bunterschrift_links TINYINT(1),
    IN bunterschrift_rechts TINYINT(1), IN imonate_bis_zur_archivierung INT,
    IN iaufbewahrungsfrist_elektronisch INT, IN iaufbewahrungsfrist_physisch INT, IN imandantnr INT,
    IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT,
    IN ioffice_vorlagenr INT, IN idokumentart_kundendossier INT, IN idokumentart_neuerstellung INT,
    IN idokumentart_retournierung INT, IN idokumentart_coldausgang INT, IN idokumentart_coldeingang INT,
    IN idokumentart_host INT, IN idokumentart_weitere INT, IN idokumentart_nativ INT, IN iprozessnr INT,
    IN iprozessnr1 INT, IN bamsdokument TINYINT(1), IN bhostdokument TINYINT(1),
    IN shostdokumenttyp VARCHAR(50), IN icold_folder INT, IN iphysisches_archiv INT, IN idokumentstatus INT,
    IN bdokument_wird_erstellt TINYINT(1), IN bdokument_wird_retourniert TINYINT(1),
    IN bcold_ersetzen TINYINT(1), IN bemail_versand TINYINT(1), IN bfunktionen_zuweisen TINYINT(1),
    IN idokumentstatus_barcode INT, IN bnurnative TINYINT(1), IN iowner INT, IN bvertrag TINYINT(1),
    IN iobjektbezeichnungnr INT, IN bbezeichnungmut TINYINT(1), IN banzeigezurdokumenterstellung TINYINT(1),
    IN beldokimport TINYINT(1), IN bintern TINYINT(1), IN bkundendokument TINYINT(1), INOUT iErrorCode INT)
BEGIN
  INSERT INTO dokumenttyp (dokumenttypnr, bezeichnung, beschreibung, zu_vercolden, zu_retournieren,
    eingang_ersetzt_ausgang, wird_importiert, anzahl_tage, dbearbeitungszeit, tage_mutation,
    partnersaldierung_statusalt, wird_nicht_geloescht, vertrauliches_dokument, unterschrift_links,
    unterschrift_rechts, monate_bis_zur_archivierung, aufbewahrungsfrist_elektronisch,
    aufbewahrungsfrist_physisch, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr,
    dokumentart_kundendossier, dokumentart_neuerstellung, dokumentart_retournierung, dokumentart_coldausgang,
    dokumentart_coldeingang, dokumentart_host, dokumentart_weitere, dokumentart_nativ, prozessnr, prozessnr1,
    amsdokument, hostdokument, hostdokumenttyp, cold_folder, physisches_archiv, dokumentstatus,
    Dokument_wird_erstellt, Dokument_wird_retourniert, cold_ersetzen, email_versand, funktionen_zuweisen,
    dokumentstatus_barcode, nurnative, Owner, vertrag, objektbezeichnungnr, bezeichnungmut,
    anzeigezurdokumenterstellung, eldokimport, intern, kundendokument)
  VALUES (idokumenttypnr, sbezeichnung, sbeschreibung, bzu_vercolden, bzu_retournieren,
    beingang_ersetzt_ausgang, bwird_importiert, ianzahl_tage, idbearbeitungszeit, itage_mutation,
    bpartnersaldierung_statusalt, bwird_nicht_geloescht, bvertrauliches_dokument, bunterschrift_links,
    bunterschrift_rechts, imonate_bis_zur_archivierung, iaufbewahrungsfrist_elektronisch,
    iaufbewahrungsfrist_physisch, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer, ioffice_vorlagenr,
    idokumentart_kundendossier, idokumentart_neuerstellung, idokumentart_retournierung,
    idokumentart_coldausgang, idokumentart_coldeingang, idokumentart_host, idokumentart_weitere,
    idokumentart_nativ, iprozessnr, iprozessnr1, bamsdokument, bhostdokument, shostdokumenttyp, icold_folder,
    iphysisches_archiv, idokumentstatus, bdokument_wird_erstellt, bdokument_wird_retourniert, bcold_ersetzen,
    bemail_versand, bfunktionen_zuweisen, idokumentstatus_barcode, bnurnative, iowner, bvertrag,
    iobjektbezeichnungnr, bbezeichnungmut, banzeigezurdokumenterstellung, beldokimport, bintern,
    bkundendokument);
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_mitarbeiter_SelectOne(IN imitarbeiternr INT, INOUT iErrorCode INT)
BEGIN
  SELECT * FROM mitarbeiter WHERE mitarbeiternr = imitarbeiternr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_mitarbeiter_Update(IN imitarbeiternr INT, IN svorname VARCHAR(50), IN sname VARCHAR(50), IN stgnummer VARCHAR(50),
    IN bshowtip TINYINT(1), INOUT iErrorCode INT)
BEGIN
  UPDATE mitarbeiter SET vorname = svorname, name = sname, tgnummer = stgnummer, showtip = bshowtip
  WHERE mitarbeiternr = imitarbeiternr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_dokumentcoldindexwert_Insert(IN sdokumentid VARCHAR(22), IN iindextyp INT, IN snrpar00 VARCHAR(255), IN sbkpar00 VARCHAR(255),
    IN snavvg00 VARCHAR(255), IN sbebez00 VARCHAR(255), IN sdmsta01 VARCHAR(255), IN sbedat00 VARCHAR(255),
    IN sbesta00 VARCHAR(255), IN sbeort00 VARCHAR(255), IN snrdoc00 VARCHAR(255), IN snrsta00 VARCHAR(255),
    IN sbegsf00 VARCHAR(255), IN sbeusr00 VARCHAR(255), IN sberes03 VARCHAR(255), IN imandantnr INT,
    IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT,
    INOUT iErrorCode INT)
BEGIN
  INSERT INTO dokumentcoldindexwert (dokumentid, indextyp, NRPAR00, BKPAR00, NAVVG00, BEBEZ00, DMSTA01,
    BEDAT00, BESTA00, BEORT00, NRDOC00, NRSTA00, BEGSF00, BEUSR00, BERES03, mandantnr, aktiv, erstellt_am,
    mutiert_am, mutierer)
  VALUES (sdokumentid, iindextyp, snrpar00, sbkpar00, snavvg00, sbebez00, sdmsta01, sbedat00, sbesta00,
    sbeort00, snrdoc00, snrsta00, sbegsf00, sbeusr00, sberes03, imandantnr, baktiv, daerstellt_am, damutiert_am,
    imutierer);
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_sysadminfunktion_SelectOne(IN isysadminfnktnr INT, INOUT iErrorCode INT)
BEGIN
  SELECT * FROM sysadminfunktion WHERE sysadminfnktnr = isysadminfnktnr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_sysadminfunktion_Insert(IN isysadminfnktnr INT, IN sbezeichnung VARCHAR(255), IN iparentid INT, IN isort INT, IN iimageindex INT,
    IN iimageindexopen INT, IN iftop INT, IN ifleft INT, IN ifwidth INT, IN ifheight INT,
    IN sbeschreibung VARCHAR(255), IN imandantnr INT, IN isprache INT, IN baktiv TINYINT(1),
    IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO sysadminfunktion (sysadminfnktnr, bezeichnung, ParentID, Sort, ImageIndex, ImageIndexOpen, ftop,
    fleft, fwidth, fheight, beschreibung, mandantnr, sprache, aktiv, erstellt_am, mutiert_am, mutierer)
  VALUES (isysadminfnktnr, sbezeichnung, iparentid, isort, iimageindex, iimageindexopen, iftop, ifleft,
    ifwidth, ifheight, sbeschreibung, imandantnr, isprache, baktiv, daerstellt_am, damutiert_am, imutierer);
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_sysadminfunktion_Update(IN isysadminfnktnr INT, IN sbezeichnung VARCHAR(255), IN iparentid INT, IN isort INT, IN iimageindex INT,
    IN iimageindexopen INT, IN iftop INT, IN ifleft INT, IN ifwidth INT, IN ifheight INT,
    IN sbeschreibung VARCHAR(255), IN imandantnr INT, IN isprache INT, IN baktiv TINYINT(1),
    IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  UPDATE sysadminfunktion SET bezeichnung = sbezeichnung, ParentID = iparentid, Sort = isort,
    ImageIndex = iimageindex, ImageIndexOpen = iimageindexopen, ftop = iftop, fleft = ifleft, fwidth = ifwidth,
    fheight = ifheight, beschreibung = sbeschreibung, mandantnr = imandantnr, sprache = isprache,
    aktiv = baktiv, erstellt_am = daerstellt_am, mutiert_am = damutiert_am, mutierer = imutierer
  WHERE sysadminfnktnr = isysadminfnktnr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_sysadminfunktion_Delete(IN isysadminfnktnr INT, INOUT iErrorCode INT)
BEGIN
  DELETE FROM sysadminfunktion WHERE sysadminfnktnr = isysadminfnktnr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_vorlagenfeld_Insert(IN ivorlagenfeldnr INT, IN idokumenttypnr INT, IN ivorlagenfeldregelnr INT, IN sfeldname VARCHAR(255),
    IN sbeginntextmarke VARCHAR(255), IN sendetextmarke VARCHAR(255), IN bausstiegsmakro TINYINT(1),
    IN beinstiegsmakro TINYINT(1), IN stestdaten VARCHAR(255), IN imandantnr INT, IN baktiv TINYINT(1),
    IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO vorlagenfeld (vorlagenfeldnr, dokumenttypnr, vorlagenfeldregelnr, feldname, beginntextmarke,
    endetextmarke, ausstiegsmakro, einstiegsmakro, testdaten, mandantnr, aktiv, erstellt_am, mutiert_am,
    mutierer)
  VALUES (ivorlagenfeldnr, idokumenttypnr, ivorlagenfeldregelnr, sfeldname, sbeginntextmarke, sendetextmarke,
    bausstiegsmakro, beinstiegsmakro, stestdaten, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer);
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_edex_sb_serienbrief_SelectOne(IN iserienbriefnr INT, INOUT iErrorCode INT)
BEGIN
  SELECT * FROM edex_sb_serienbrief WHERE serienbriefnr = iserienbriefnr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_edex_sb_serienbrief_Update(IN iserienbriefnr INT, IN sbezeichnung VARCHAR(255), IN idokumenttypnr INT, IN istatus INT,
    IN iausgeloest INT, IN ierstellt INT, IN igedruckt INT, IN ifehlerhaft INT, IN iinbearbeitung INT,
    IN ibldossier INT, IN ibestaetigt INT, INOUT iErrorCode INT)
BEGIN
  UPDATE edex_sb_serienbrief SET bezeichnung = sbezeichnung, dokumenttypnr = idokumenttypnr, status = istatus,
    ausgeloest = iausgeloest, erstellt = ierstellt, gedruckt = igedruckt, fehlerhaft = ifehlerhaft,
    inbearbeitung = iinbearbeitung, bldossier = ibldossier, bestaetigt = ibestaetigt
  WHERE serienbriefnr = iserienbriefnr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_office_vorlage_SelectOne(IN ioffice_vorlagenr INT, INOUT iErrorCode INT)
BEGIN
  SELECT * FROM office_vorlage WHERE office_vorlagenr = ioffice_vorlagenr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_partner_SelectOne(IN inrpar00 INT, INOUT iErrorCode INT)
BEGIN
  SELECT * FROM partner WHERE NRPAR00 = inrpar00;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_funktionsgruppe_rolle_Insert(IN ifunktionsgrupperollenr INT, IN ifunktionsgruppenr INT, IN irollenr INT, IN imandantnr INT,
    IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT,
    INOUT iErrorCode INT)
BEGIN
  INSERT INTO funktionsgruppe_rolle (Funktionsgrupperollenr, funktionsgruppenr, rollenr, mandantnr, aktiv,
    erstellt_am, mutiert_am, mutierer)
  VALUES (ifunktionsgrupperollenr, ifunktionsgruppenr, irollenr, imandantnr, baktiv, daerstellt_am,
    damutiert_am, imutierer);
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_mitarbeiter_funktionsgruppe_Insert(IN imitarbeiter_funktionsgruppenr INT, IN imitarbeiternr INT, IN ifunktionsgruppenr INT,
    IN baktiv TINYINT(1), IN imandantnr INT, IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
    IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  INSERT INTO mitarbeiter_funktionsgruppe (mitarbeiter_funktionsgruppenr, mitarbeiternr, funktionsgruppenr,
    aktiv, mandantnr, erstellt_am, mutiert_am, mutierer)
  VALUES (imitarbeiter_funktionsgruppenr, imitarbeiternr, ifunktionsgruppenr, baktiv, imandantnr,
    daerstellt_am, damutiert_am, imutierer);
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_barcodeetikette_SelectOne(IN ibarcodenr INT, INOUT iErrorCode INT)
BEGIN
  SELECT * FROM barcodeetikette WHERE barcodenr = ibarcodenr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_barcodeetikette_Update(IN ibarcodenr INT, IN sdokumentid VARCHAR(22), IN damutiert_am DATETIME(3), IN imutierer INT,
    INOUT iErrorCode INT)
BEGIN
  UPDATE barcodeetikette SET dokumentid = sdokumentid, mutiert_am = damutiert_am, mutierer = imutierer
  WHERE barcodenr = ibarcodenr;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_spalten_SelectAll(INOUT iErrorCode INT)
BEGIN
  SELECT * FROM spalten;
  SET iErrorCode = 0;
END//
CREATE PROCEDURE pr_meldungstexte_SelectAll(INOUT iErrorCode INT)
BEGIN
  SELECT * FROM meldungstexte;
  SET iErrorCode = 0;
END//
DELIMITER ;
