-- Row procedures: pr_ of the existing edokadb DAL classes (those the code calls) and pv_/pf_ of the
-- domain-editor adapters. Parameters are named like the client's parameters without "@". A pv_/pf_ insert ends with a
-- SELECT of the new row: the adapter reads it back into the grid's row (the key the database gave it).

DELIMITER $$
CREATE PROCEDURE pr_coldindex_Insert(IN icoldindexnr INT, IN sbezeichnung VARCHAR(255),
  IN sbeschreibung VARCHAR(255), IN bzwingend TINYINT(1), IN imandantnr INT, IN baktiv TINYINT(1),
  IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN icold_indexfeldnr INT,
  IN icold_foldernr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO coldindex (coldindexnr, bezeichnung, beschreibung, zwingend, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, cold_indexfeldnr, cold_foldernr) VALUES (icoldindexnr, sbezeichnung, sbeschreibung, bzwingend, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer, icold_indexfeldnr, icold_foldernr);
END$$

CREATE PROCEDURE pr_dokumentaufhebung_Insert(IN iaufhebungnr INT, IN idokumenttypnr INT, IN ifunktionnr INT,
  IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN baktiv TINYINT(1),
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO dokumentaufhebung (aufhebungnr, dokumenttypnr, funktionnr, erstellt_am, mutiert_am, mutierer, aktiv) VALUES (iaufhebungnr, idokumenttypnr, ifunktionnr, daerstellt_am, damutiert_am, imutierer, baktiv);
END$$

CREATE PROCEDURE pr_dokumentfavoriten_Update(IN idokumentfavoritnr INT, IN idokumentfavoritenstrukturnr INT,
  IN idokumenttypnr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
  IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  UPDATE dokumentfavoriten t SET t.dokumentfavoritenstrukturnr = idokumentfavoritenstrukturnr, t.dokumenttypnr = idokumenttypnr, t.aktiv = baktiv, t.erstellt_am = daerstellt_am, t.mutiert_am = damutiert_am, t.mutierer = imutierer WHERE t.dokumentfavoritnr = idokumentfavoritnr;
END$$

CREATE PROCEDURE pr_dokumentfavoriten_struktur_Insert(IN imitarbeiternr INT, IN sbezeichnung VARCHAR(50),
  IN iparentid INT, IN isort INT, IN iimageindex INT, IN iimageindexopen INT, IN sbeschreibung VARCHAR(50),
  IN imandantnr INT, IN isprache INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3),
  IN damutiert_am DATETIME(3), IN imutierer INT, INOUT idokumentfavoritennr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO dokumentfavoriten_struktur (mitarbeiternr, bezeichnung, parentid, sort, imageindex, imageindexopen, beschreibung, mandantnr, sprache, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (imitarbeiternr, sbezeichnung, iparentid, isort, iimageindex, iimageindexopen, sbeschreibung, imandantnr, isprache, baktiv, daerstellt_am, damutiert_am, imutierer);
  SET idokumentfavoritennr = LAST_INSERT_ID();
END$$

CREATE PROCEDURE pr_dokumentfavoriten_struktur_Delete(IN idokumentfavoritennr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  DELETE t FROM dokumentfavoriten_struktur t WHERE t.dokumentfavoritennr = idokumentfavoritennr;
END$$

CREATE PROCEDURE pr_dokumentindexmutation_Insert(IN iindexmutationnr INT, IN idokumenttypnr INT, IN ifunktionnr INT,
  IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN baktiv TINYINT(1),
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO dokumentindexmutation (indexmutationnr, dokumenttypnr, funktionnr, erstellt_am, mutiert_am, mutierer, aktiv) VALUES (iindexmutationnr, idokumenttypnr, ifunktionnr, daerstellt_am, damutiert_am, imutierer, baktiv);
END$$

CREATE PROCEDURE pr_edex_bl_EDEX_BL_Auslieferung_Delete(IN iauslieferungnr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  DELETE t FROM edex_bl_auslieferung t WHERE t.auslieferungnr = iauslieferungnr;
END$$

CREATE PROCEDURE pr_edex_bl_EDEX_BL_Auslieferung_SelectOne(IN iauslieferungnr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM edex_bl_auslieferung t WHERE t.auslieferungnr = iauslieferungnr;
END$$

CREATE PROCEDURE edex_pr_EDEX_Favoriten_Insert(IN sbezeichnung VARCHAR(50), IN iparentid INT, IN isort INT,
  IN iimageindex INT, IN iimageindexopen INT, IN idtnr_dpnr INT, IN bdp TINYINT(1), IN bstddp TINYINT(1),
  IN imitarbeiternr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
  IN imutierer INT, IN isprache INT, IN imandantnr INT, IN bstrukturelement TINYINT(1), INOUT inreintrag INT,
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO edex_favoriten (bezeichnung, parentid, sort, imageindex, imageindexopen, dtnr_dpnr, dp, stddp, mitarbeiternr, aktiv, erstellt_am, mutiert_am, mutierer, sprache, mandantnr, strukturelement) VALUES (sbezeichnung, iparentid, isort, iimageindex, iimageindexopen, idtnr_dpnr, bdp, bstddp, imitarbeiternr, baktiv, daerstellt_am, damutiert_am, imutierer, isprache, imandantnr, bstrukturelement);
  SET inreintrag = LAST_INSERT_ID();
END$$

CREATE PROCEDURE edex_pr_EDEX_Favoriten_Update(IN inreintrag INT, IN sbezeichnung VARCHAR(50), IN iparentid INT,
  IN isort INT, IN iimageindex INT, IN iimageindexopen INT, IN idtnr_dpnr INT, IN bdp TINYINT(1),
  IN bstddp TINYINT(1), IN imitarbeiternr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3),
  IN damutiert_am DATETIME(3), IN imutierer INT, IN isprache INT, IN imandantnr INT, IN bstrukturelement TINYINT(1),
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  UPDATE edex_favoriten t SET t.bezeichnung = sbezeichnung, t.parentid = iparentid, t.sort = isort, t.imageindex = iimageindex, t.imageindexopen = iimageindexopen, t.dtnr_dpnr = idtnr_dpnr, t.dp = bdp, t.stddp = bstddp, t.mitarbeiternr = imitarbeiternr, t.aktiv = baktiv, t.erstellt_am = daerstellt_am, t.mutiert_am = damutiert_am, t.mutierer = imutierer, t.sprache = isprache, t.mandantnr = imandantnr, t.strukturelement = bstrukturelement WHERE t.nreintrag = inreintrag;
END$$

CREATE PROCEDURE edex_pr_EDEX_Favoriten_Delete(IN inreintrag INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  DELETE t FROM edex_favoriten t WHERE t.nreintrag = inreintrag;
END$$

CREATE PROCEDURE edex_pr_EDEX_Favoriten_SelectOne(IN inreintrag INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM edex_favoriten t WHERE t.nreintrag = inreintrag;
END$$

CREATE PROCEDURE pr_edex_bl_edex_bl_parameter_Update(IN iblvparamnr INT, IN iblvfunktion INT,
  IN iblvdokumenttypnr INT, IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN baktiv TINYINT(1),
  IN imandantnr INT, IN imutierer INT, IN stxtGrundlage1 VARCHAR(255), IN stxtGrundlage2 VARCHAR(255),
  IN stxtGrundlage3 VARCHAR(255), IN stxtGrundlage4 VARCHAR(255), IN stxtArt1 VARCHAR(255), IN stxtArt2 VARCHAR(255),
  IN stxtForm1 VARCHAR(255), IN stxtForm2 VARCHAR(255), IN stxtbeilage1 VARCHAR(255), IN stxtbeilage2 VARCHAR(255),
  IN stxtQuittung1 VARCHAR(255), IN stxtQuittung2 VARCHAR(255), INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  UPDATE edex_bl_parameter t SET t.blvfunktion = iblvfunktion, t.blvdokumenttypnr = iblvdokumenttypnr, t.erstellt_am = daerstellt_am, t.mutiert_am = damutiert_am, t.aktiv = baktiv, t.mandantnr = imandantnr, t.mutierer = imutierer, t.txtGrundlage1 = stxtGrundlage1, t.txtGrundlage2 = stxtGrundlage2, t.txtGrundlage3 = stxtGrundlage3, t.txtGrundlage4 = stxtGrundlage4, t.txtArt1 = stxtArt1, t.txtArt2 = stxtArt2, t.txtForm1 = stxtForm1, t.txtForm2 = stxtForm2, t.txtbeilage1 = stxtbeilage1, t.txtbeilage2 = stxtbeilage2, t.txtQuittung1 = stxtQuittung1, t.txtQuittung2 = stxtQuittung2 WHERE t.blvparamnr = iblvparamnr;
END$$

CREATE PROCEDURE pr_edex_bl_edex_bl_parameter_SelectOne(IN iblvparamnr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM edex_bl_parameter t WHERE t.blvparamnr = iblvparamnr;
END$$

CREATE PROCEDURE edex_pr_edex_dokumentpaket_Insert(IN idokumentpaketnr INT, IN sbezeichnung VARCHAR(50),
  IN sbeschreibung VARCHAR(50), IN iowner INT, IN bindividuelles_dp TINYINT(1), IN blobdpbeschreibung LONGBLOB,
  IN idokumentartnr INT, IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imandantnr INT,
  IN baktiv TINYINT(1), IN imutierer INT, IN swichtigehinweise VARCHAR(1024), IN isort INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO edex_dokumentpaket (dokumentpaketnr, bezeichnung, beschreibung, owner, individuelles_dp, dpbeschreibung, dokumentartnr, erstellt_am, mutiert_am, mandantnr, aktiv, mutierer, wichtigehinweise, sort) VALUES (idokumentpaketnr, sbezeichnung, sbeschreibung, iowner, bindividuelles_dp, blobdpbeschreibung, idokumentartnr, daerstellt_am, damutiert_am, imandantnr, baktiv, imutierer, swichtigehinweise, isort);
END$$

CREATE PROCEDURE edex_pr_edex_dokumentpaket_Update(IN idokumentpaketnr INT, IN sbezeichnung VARCHAR(50),
  IN sbeschreibung VARCHAR(50), IN iowner INT, IN bindividuelles_dp TINYINT(1), IN blobdpbeschreibung LONGBLOB,
  IN idokumentartnr INT, IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imandantnr INT,
  IN baktiv TINYINT(1), IN imutierer INT, IN swichtigehinweise VARCHAR(1024), IN isort INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  UPDATE edex_dokumentpaket t SET t.bezeichnung = sbezeichnung, t.beschreibung = sbeschreibung, t.owner = iowner, t.individuelles_dp = bindividuelles_dp, t.dpbeschreibung = blobdpbeschreibung, t.dokumentartnr = idokumentartnr, t.erstellt_am = daerstellt_am, t.mutiert_am = damutiert_am, t.mandantnr = imandantnr, t.aktiv = baktiv, t.mutierer = imutierer, t.wichtigehinweise = swichtigehinweise, t.sort = isort WHERE t.dokumentpaketnr = idokumentpaketnr;
END$$

CREATE PROCEDURE edex_pr_edex_dokumentpaket_SelectOne(IN idokumentpaketnr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM edex_dokumentpaket t WHERE t.dokumentpaketnr = idokumentpaketnr;
END$$

CREATE PROCEDURE edex_pr_edex_dokumentpaketvorlage_Insert(IN idokumentpaketnr INT, IN idokumenttypnr INT,
  IN izwingend INT, IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imandantnr INT,
  IN baktiv TINYINT(1), IN isort INT, IN iimageindex INT, INOUT idokumentpaketvorlagenr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO edex_dokumentpaketvorlage (dokumentpaketnr, dokumenttypnr, zwingend, erstellt_am, mutiert_am, mandantnr, aktiv, sort, imageindex) VALUES (idokumentpaketnr, idokumenttypnr, izwingend, daerstellt_am, damutiert_am, imandantnr, baktiv, isort, iimageindex);
  SET idokumentpaketvorlagenr = LAST_INSERT_ID();
END$$

CREATE PROCEDURE pr_edoka_adressen_Insert(IN inrpar00 INT, IN sadresszeile1 VARCHAR(50),
  IN sadresszeile2 VARCHAR(50), IN sadresszeile3 VARCHAR(50), IN sadresszeile4 VARCHAR(50),
  IN sadresszeile5 VARCHAR(50), IN sadresszeile6 VARCHAR(50), IN sadresszeile7 VARCHAR(50), INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO edoka_adressen (nrpar00, adresszeile1, adresszeile2, adresszeile3, adresszeile4, adresszeile5, adresszeile6, adresszeile7) VALUES (inrpar00, sadresszeile1, sadresszeile2, sadresszeile3, sadresszeile4, sadresszeile5, sadresszeile6, sadresszeile7);
END$$

CREATE PROCEDURE pr_edoka_adressen_Update(IN inrpar00 INT, IN sadresszeile1 VARCHAR(50),
  IN sadresszeile2 VARCHAR(50), IN sadresszeile3 VARCHAR(50), IN sadresszeile4 VARCHAR(50),
  IN sadresszeile5 VARCHAR(50), IN sadresszeile6 VARCHAR(50), IN sadresszeile7 VARCHAR(50), INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  UPDATE edoka_adressen t SET t.adresszeile1 = sadresszeile1, t.adresszeile2 = sadresszeile2, t.adresszeile3 = sadresszeile3, t.adresszeile4 = sadresszeile4, t.adresszeile5 = sadresszeile5, t.adresszeile6 = sadresszeile6, t.adresszeile7 = sadresszeile7 WHERE t.nrpar00 = inrpar00;
END$$

CREATE PROCEDURE pr_edoka_adressen_SelectOne(IN inrpar00 INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM edoka_adressen t WHERE t.nrpar00 = inrpar00;
END$$

CREATE PROCEDURE pr_funktionsgruppe_reportgruppe_Insert(IN iFunktionsgruppeReportgruppeNr INT,
  IN ifunktionsgruppeNr INT, IN ireportgruppeNr INT, IN baktiv TINYINT(1), IN imandantnr INT,
  IN damutiert_am DATETIME(3), IN daerstellt_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO funktionsgruppe_reportgruppe (FunktionsgruppeReportgruppeNr, funktionsgruppeNr, reportgruppeNr, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer) VALUES (iFunktionsgruppeReportgruppeNr, ifunktionsgruppeNr, ireportgruppeNr, baktiv, imandantnr, damutiert_am, daerstellt_am, imutierer);
END$$

CREATE PROCEDURE pr_mandant_SelectOne(IN imandantnr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM mandant t WHERE t.mandantnr = imandantnr;
END$$

CREATE PROCEDURE pr_mandant_SelectAll(INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM mandant t;
END$$

CREATE PROCEDURE pr_mitarbeiterrolle_Insert(IN imitarbeiterrollenr INT, IN imitarbeiternr INT, IN irollenr INT,
  IN imandantnr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
  IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO mitarbeiterrolle (mitarbeiterrollenr, mitarbeiternr, rollenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (imitarbeiterrollenr, imitarbeiternr, irollenr, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer);
END$$

CREATE PROCEDURE pr_nldokumenttyp_Insert(IN inldokumenttypnr INT, IN iniederlassungnr INT, IN idokumenttypnr INT,
  IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT,
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO nldokumenttyp (nldokumenttypnr, niederlassungnr, dokumenttypnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (inldokumenttypnr, iniederlassungnr, idokumenttypnr, baktiv, daerstellt_am, damutiert_am, imutierer);
END$$

CREATE PROCEDURE pr_ParameterSetList_Insert(IN iParameterSetListID INT, IN iParameterSetNameID INT,
  IN iReportReportfeldregelNr INT, IN sParameterDisplayValue VARCHAR(255), IN sdatenherkunft VARCHAR(2048),
  IN ireihenfolge INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
  IN imutierer INT, IN sParameterNavigationValue VARCHAR(255), IN imandantnr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO parametersetlist (ParameterSetListID, ParameterSetNameID, ReportReportfeldregelNr, ParameterDisplayValue, datenherkunft, reihenfolge, aktiv, erstellt_am, mutiert_am, mutierer, ParameterNavigationValue, mandantnr) VALUES (iParameterSetListID, iParameterSetNameID, iReportReportfeldregelNr, sParameterDisplayValue, sdatenherkunft, ireihenfolge, baktiv, daerstellt_am, damutiert_am, imutierer, sParameterNavigationValue, imandantnr);
END$$

CREATE PROCEDURE pr_ParameterSetList_SelectAll(INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM parametersetlist t;
END$$

CREATE PROCEDURE pr_profil_Update(IN iprofilnr INT, IN imitarbeiternr INT, IN sbezeichnung VARCHAR(255),
  IN sbeschreibung VARCHAR(255), IN bstandard TINYINT(1), IN imandantnr INT, IN baktiv TINYINT(1),
  IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN scolor1 VARCHAR(50),
  IN scolor2 VARCHAR(50), IN scolor3 VARCHAR(50), IN scolor4 VARCHAR(50), IN scolor5 VARCHAR(50),
  IN scolor6 VARCHAR(50), IN scolor7 VARCHAR(50), IN scolor8 VARCHAR(50), IN iunterschriftlinks INT,
  IN iunterschriftrechts INT, IN ihw1 INT, IN ihw2 INT, IN ihw3 INT, IN ihw4 INT, IN ihw5 INT, IN ihw6 INT,
  IN ihw7 INT, IN ihw8 INT, IN ihw9 INT, IN ihw10 INT, IN ihw11 INT, IN svmb VARCHAR(255), IN svnl VARCHAR(255),
  IN svkost VARCHAR(255), IN svteam VARCHAR(255), IN svma VARCHAR(255), IN smmb VARCHAR(255), IN smnl VARCHAR(255),
  IN smkost VARCHAR(255), IN smteam VARCHAR(255), IN smma VARCHAR(255), IN semb VARCHAR(255), IN senl VARCHAR(255),
  IN sekost VARCHAR(255), IN seteam VARCHAR(255), IN sema VARCHAR(255), IN sdpartner VARCHAR(255),
  IN sddokart VARCHAR(255), IN sddokstatus VARCHAR(255), IN sdatum1 VARCHAR(50), IN sdatum2 VARCHAR(50),
  IN sdatum3 VARCHAR(50), IN sdatum4 VARCHAR(50), IN sdatum5 VARCHAR(50), IN sdatum6 VARCHAR(50),
  IN sdatum7 VARCHAR(50), IN sdatum8 VARCHAR(50), IN serstaelterals VARCHAR(50), IN smutaelterasl VARCHAR(50),
  IN iteam INT, IN ssort VARCHAR(1024), IN baktive TINYINT(1), IN iprofiltyp INT, IN sdoktyp VARCHAR(255),
  IN binklmavip TINYINT(1), IN binklalt TINYINT(1), IN shostpartner VARCHAR(255), IN shostdokart VARCHAR(255),
  IN shostdoktyp VARCHAR(255), IN shosttag1 VARCHAR(255), IN shostdatum1 VARCHAR(255), IN shosttag2 VARCHAR(255),
  IN shostdatum2 VARCHAR(255), IN shosttag3 VARCHAR(255), IN shostdatum3 VARCHAR(255), IN binklhostmavip TINYINT(1),
  IN suvmdoktyp VARCHAR(50), IN suvmdatum1 VARCHAR(50), IN suvmdatum2 VARCHAR(50), IN suvmdatum3 VARCHAR(50),
  IN suvmdatum4 VARCHAR(50), IN suvmauftragnr VARCHAR(50), IN szvdokumenttyp VARCHAR(50),
  IN szvauftraggeber VARCHAR(255), IN szvverarbeitungsart VARCHAR(50), IN szvreferenznr VARCHAR(50),
  IN szvzahlungsart VARCHAR(255), IN szvpcnr VARCHAR(255), IN szvclearingnr VARCHAR(255),
  IN szvkontobeg VARCHAR(255), IN szvswift VARCHAR(255), IN szvvaluta VARCHAR(50), IN szviso VARCHAR(50),
  IN szvbetrag VARCHAR(50), IN szvvvextern1 VARCHAR(50), IN szvvvexter2 VARCHAR(50), IN szvposten VARCHAR(50),
  IN szvauftragnr VARCHAR(50), IN szvarchivdatum VARCHAR(50), IN szvdatum1 VARCHAR(50), IN szvdatum2 VARCHAR(50),
  IN szvdatum3 VARCHAR(50), IN szvdatum4 VARCHAR(50), IN binkInaktVersant TINYINT(1), INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  UPDATE profil t SET t.mitarbeiternr = imitarbeiternr, t.bezeichnung = sbezeichnung, t.beschreibung = sbeschreibung, t.standard = bstandard, t.mandantnr = imandantnr, t.aktiv = baktiv, t.erstellt_am = daerstellt_am, t.mutiert_am = damutiert_am, t.mutierer = imutierer, t.color1 = scolor1, t.color2 = scolor2, t.color3 = scolor3, t.color4 = scolor4, t.color5 = scolor5, t.color6 = scolor6, t.color7 = scolor7, t.color8 = scolor8, t.unterschriftlinks = iunterschriftlinks, t.unterschriftrechts = iunterschriftrechts, t.hw1 = ihw1, t.hw2 = ihw2, t.hw3 = ihw3, t.hw4 = ihw4, t.hw5 = ihw5, t.hw6 = ihw6, t.hw7 = ihw7, t.hw8 = ihw8, t.hw9 = ihw9, t.hw10 = ihw10, t.hw11 = ihw11, t.vmb = svmb, t.vnl = svnl, t.vkost = svkost, t.vteam = svteam, t.vma = svma, t.mmb = smmb, t.mnl = smnl, t.mkost = smkost, t.mteam = smteam, t.mma = smma, t.emb = semb, t.enl = senl, t.ekost = sekost, t.eteam = seteam, t.ema = sema, t.dpartner = sdpartner, t.ddokart = sddokart, t.ddokstatus = sddokstatus, t.datum1 = sdatum1, t.datum2 = sdatum2, t.datum3 = sdatum3, t.datum4 = sdatum4, t.datum5 = sdatum5, t.datum6 = sdatum6, t.datum7 = sdatum7, t.datum8 = sdatum8, t.erstaelterals = serstaelterals, t.mutaelterasl = smutaelterasl, t.team = iteam, t.sort = ssort, t.aktive = baktive, t.profiltyp = iprofiltyp, t.doktyp = sdoktyp, t.inklmavip = binklmavip, t.inklalt = binklalt, t.hostpartner = shostpartner, t.hostdokart = shostdokart, t.hostdoktyp = shostdoktyp, t.hosttag1 = shosttag1, t.hostdatum1 = shostdatum1, t.hosttag2 = shosttag2, t.hostdatum2 = shostdatum2, t.hosttag3 = shosttag3, t.hostdatum3 = shostdatum3, t.inklhostmavip = binklhostmavip, t.uvmdoktyp = suvmdoktyp, t.uvmdatum1 = suvmdatum1, t.uvmdatum2 = suvmdatum2, t.uvmdatum3 = suvmdatum3, t.uvmdatum4 = suvmdatum4, t.uvmauftragnr = suvmauftragnr, t.zvdokumenttyp = szvdokumenttyp, t.zvauftraggeber = szvauftraggeber, t.zvverarbeitungsart = szvverarbeitungsart, t.zvreferenznr = szvreferenznr, t.zvzahlungsart = szvzahlungsart, t.zvpcnr = szvpcnr, t.zvclearingnr = szvclearingnr, t.zvkontobeg = szvkontobeg, t.zvswift = szvswift, t.zvvaluta = szvvaluta, t.zviso = szviso, t.zvbetrag = szvbetrag, t.zvvvextern1 = szvvvextern1, t.zvvvexter2 = szvvvexter2, t.zvposten = szvposten, t.zvauftragnr = szvauftragnr, t.zvarchivdatum = szvarchivdatum, t.zvdatum1 = szvdatum1, t.zvdatum2 = szvdatum2, t.zvdatum3 = szvdatum3, t.zvdatum4 = szvdatum4, t.inkInaktVersant = binkInaktVersant WHERE t.profilnr = iprofilnr;
END$$

CREATE PROCEDURE pr_profil_SelectOne(IN iprofilnr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  SELECT t.* FROM profil t WHERE t.profilnr = iprofilnr;
END$$

CREATE PROCEDURE pr_report_reportfeldregel_Insert(IN iReportReportfeldregelNr INT, IN ireportNr INT,
  IN iReportFeldRegelNr INT, IN iReihenfolge INT, IN imandantnr INT, IN damutiert_am DATETIME(3),
  IN daerstellt_am DATETIME(3), IN imutierer INT, IN beingabe_zwingend TINYINT(1), IN baktiv TINYINT(1),
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO report_reportfeldregel (ReportReportfeldregelNr, reportNr, ReportFeldRegelNr, Reihenfolge, mandantnr, mutiert_am, erstellt_am, mutierer, eingabe_zwingend, aktiv) VALUES (iReportReportfeldregelNr, ireportNr, iReportFeldRegelNr, iReihenfolge, imandantnr, damutiert_am, daerstellt_am, imutierer, beingabe_zwingend, baktiv);
END$$

CREATE PROCEDURE pr_report_reportgruppe_Insert(IN ireport_reportgruppenr INT, IN sbezeichnung VARCHAR(255),
  IN sbeschreibung VARCHAR(255), IN imandantnr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3),
  IN damutiert_am DATETIME(3), IN imutierer INT, IN ireportnr INT, IN ireport_gruppenr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO report_reportgruppe (report_reportgruppenr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, reportnr, report_gruppenr) VALUES (ireport_reportgruppenr, sbezeichnung, sbeschreibung, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer, ireportnr, ireport_gruppenr);
END$$

CREATE PROCEDURE pr_reportfeld_Insert(IN ireportfeld_nr INT, IN ireportfeldregelnr INT, IN ireportnr INT,
  IN ireihenfolge INT, IN imandantnr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3),
  IN damutiert_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO reportfeld (reportfeld_nr, reportfeldregelnr, reportnr, reihenfolge, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (ireportfeld_nr, ireportfeldregelnr, ireportnr, ireihenfolge, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer);
END$$

CREATE PROCEDURE pr_reportgruppe_report_Insert(IN iReportgruppeReportNr INT, IN ireportgruppeNr INT,
  IN ireportNr INT, IN baktiv TINYINT(1), IN imandantnr INT, IN damutiert_am DATETIME(3),
  IN daerstellt_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO reportgruppe_report (ReportgruppeReportNr, reportgruppeNr, reportNr, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer) VALUES (iReportgruppeReportNr, ireportgruppeNr, ireportNr, baktiv, imandantnr, damutiert_am, daerstellt_am, imutierer);
END$$

CREATE PROCEDURE pr_rolle_dokumenttyp_Insert(IN irolle_dokumenttyp_nr INT, IN irollenr INT, IN idokumenttypnr INT,
  IN iberechtigungnr INT, IN bausschluss TINYINT(1), IN bnormal TINYINT(1), IN bvertraulich_gestattet TINYINT(1),
  IN bmitarbeiter_gestattet TINYINT(1), IN bchiffre_gestattet TINYINT(1), IN baktiv TINYINT(1), IN imandantnr INT,
  IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN banzeigen TINYINT(1),
  IN berstellen TINYINT(1), IN bbearbeiten TINYINT(1), IN bloeschen TINYINT(1), IN babschliessen TINYINT(1),
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO rolle_dokumenttyp (rolle_dokumenttyp_nr, rollenr, dokumenttypnr, berechtigungnr, ausschluss, normal, vertraulich_gestattet, mitarbeiter_gestattet, chiffre_gestattet, aktiv, mandantnr, erstellt_am, mutiert_am, mutierer, anzeigen, erstellen, bearbeiten, loeschen, abschliessen) VALUES (irolle_dokumenttyp_nr, irollenr, idokumenttypnr, iberechtigungnr, bausschluss, bnormal, bvertraulich_gestattet, bmitarbeiter_gestattet, bchiffre_gestattet, baktiv, imandantnr, daerstellt_am, damutiert_am, imutierer, banzeigen, berstellen, bbearbeiten, bloeschen, babschliessen);
END$$

CREATE PROCEDURE pr_rolle_report_gruppe_Insert(IN irolle_report_gruppe_nr INT, IN irollenr INT,
  IN ireport_gruppenr INT, IN imandantnr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3),
  IN damutiert_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO rolle_report_gruppe (rolle_report_gruppe_nr, rollenr, report_gruppenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (irolle_report_gruppe_nr, irollenr, ireport_gruppenr, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer);
END$$

CREATE PROCEDURE pr_rolle_sysadminfunktion_Insert(IN irolle_sysadminfnktnr INT, IN baktiv TINYINT(1),
  IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT, IN isysadminfnktnr INT,
  IN irollenr INT, IN imandant INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO rolle_sysadminfunktion (rolle_sysadminfnktnr, aktiv, erstellt_am, mutiert_am, mutierer, sysadminfnktnr, rollenr, mandant) VALUES (irolle_sysadminfnktnr, baktiv, daerstellt_am, damutiert_am, imutierer, isysadminfnktnr, irollenr, imandant);
END$$

CREATE PROCEDURE pr_rolleberechtigung_Insert(IN irolleberechtigungnr INT, IN iberechtigungnr INT, IN irollenr INT,
  IN sbeschreibung VARCHAR(255), IN imandantnr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3),
  IN damutiert_am DATETIME(3), IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO rolleberechtigung (rolleberechtigungnr, berechtigungnr, rollenr, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (irolleberechtigungnr, iberechtigungnr, irollenr, sbeschreibung, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer);
END$$

CREATE PROCEDURE pr_status_Insert(IN istatusnr INT, IN istatustypnr INT, IN istatus_bezeichnungnr INT,
  IN ireihenfolge INT, IN bfolgestatus_durch_anderen_verantwortlichen TINYINT(1),
  IN ifolgestatus_durch_andere_rolle INT, IN bdokumentbearbeitung_moeglich TINYINT(1), IN ierledigung_ab INT,
  IN bdokument_ausgangsarchivieren TINYINT(1), IN bdokument_bearbeitung_abgeschlossen TINYINT(1), IN imandantnr INT,
  IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3), IN imutierer INT,
  INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO status (statusnr, statustypnr, status_bezeichnungnr, reihenfolge, folgestatus_durch_anderen_verantwortlichen, folgestatus_durch_andere_rolle, dokumentbearbeitung_moeglich, erledigung_ab, dokument_ausgangsarchivieren, dokument_bearbeitung_abgeschlossen, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (istatusnr, istatustypnr, istatus_bezeichnungnr, ireihenfolge, bfolgestatus_durch_anderen_verantwortlichen, ifolgestatus_durch_andere_rolle, bdokumentbearbeitung_moeglich, ierledigung_ab, bdokument_ausgangsarchivieren, bdokument_bearbeitung_abgeschlossen, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer);
END$$

CREATE PROCEDURE pr_idvmakro_office_vorlage_Insert(IN iidvmakroofficevorlagenr INT, IN ireihenfolge INT,
  IN imandantnr INT, IN baktiv TINYINT(1), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
  IN imutierer INT, IN ioffice_vorlagenr INT, IN iidvmakronr INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO idvmakro_office_vorlage (idvmakroofficevorlagenr, reihenfolge, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr, idvmakronr) VALUES (iidvmakroofficevorlagenr, ireihenfolge, imandantnr, baktiv, daerstellt_am, damutiert_am, imutierer, ioffice_vorlagenr, iidvmakronr);
END$$

CREATE PROCEDURE pr_vorlagenfeldbezeichnung_Insert(IN ivorlagenfeldbezeichnungnr INT, IN ivorlagenfeld INT,
  IN isprache INT, IN sbezeichnung VARCHAR(255), IN daerstellt_am DATETIME(3), IN damutiert_am DATETIME(3),
  IN imutierer INT, INOUT iErrorCode INT)
BEGIN
  SET iErrorCode = 0;
  INSERT INTO vorlagenfeldbezeichnung (vorlagenfeldbezeichnungnr, vorlagenfeld, sprache, bezeichnung, erstellt_am, mutiert_am, mutierer) VALUES (ivorlagenfeldbezeichnungnr, ivorlagenfeld, isprache, sbezeichnung, daerstellt_am, damutiert_am, imutierer);
END$$


CREATE PROCEDURE pf_sysadminfunktion_delete(IN Original_sysadminfnktnr INT, IN Original_ImageIndex INT,
  IN Original_ImageIndexOpen INT, IN Original_ParentID INT, IN Original_Sort INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_fheight INT, IN Original_fleft INT, IN Original_ftop INT, IN Original_fwidth INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_sprache INT)
BEGIN
  DELETE t FROM sysadminfunktion t WHERE t.sysadminfnktnr = Original_sysadminfnktnr;
END$$

-- A function added in the grid gets what the tree writes for a new node where the grid leaves it empty: the leaf icon
-- (3) and the positions 0 (the tree reads them back at "Menu Speichern").
CREATE PROCEDURE pf_sysadminfunktion_insert(IN sysadminfnktnr INT, IN bezeichnung VARCHAR(255), IN ParentID INT,
  IN Sort INT, IN ImageIndex INT, IN ImageIndexOpen INT, IN ftop INT, IN fleft INT, IN fwidth INT, IN fheight INT,
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN sprache INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO sysadminfunktion (sysadminfnktnr, bezeichnung, ParentID, Sort, ImageIndex, ImageIndexOpen, ftop, fleft, fwidth, fheight, beschreibung, mandantnr, sprache, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (sysadminfnktnr, bezeichnung, ParentID, Sort, COALESCE(ImageIndex, 3), COALESCE(ImageIndexOpen, 3), COALESCE(ftop, 0), COALESCE(fleft, 0), COALESCE(fwidth, 0), COALESCE(fheight, 0), beschreibung, mandantnr, sprache, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM sysadminfunktion t WHERE t.sysadminfnktnr = COALESCE(sysadminfnktnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pf_sysadminfunktion_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM sysadminfunktion t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pf_sysadminfunktion_update(IN sysadminfnktnr INT, IN bezeichnung VARCHAR(255), IN ParentID INT,
  IN Sort INT, IN ImageIndex INT, IN ImageIndexOpen INT, IN ftop INT, IN fleft INT, IN fwidth INT, IN fheight INT,
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN sprache INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_sysadminfnktnr INT, IN Original_ImageIndex INT,
  IN Original_ImageIndexOpen INT, IN Original_ParentID INT, IN Original_Sort INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_fheight INT, IN Original_fleft INT, IN Original_ftop INT, IN Original_fwidth INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_sprache INT)
BEGIN
  UPDATE sysadminfunktion t SET t.bezeichnung = bezeichnung, t.ParentID = ParentID, t.Sort = Sort, t.ImageIndex = ImageIndex, t.ImageIndexOpen = ImageIndexOpen, t.ftop = ftop, t.fleft = fleft, t.fwidth = fwidth, t.fheight = fheight, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.sprache = sprache, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.sysadminfnktnr = Original_sysadminfnktnr;
END$$

CREATE PROCEDURE pv_anwendung_delete(IN Original_anwendungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM anwendung t WHERE t.anwendungnr = Original_anwendungnr;
END$$

CREATE PROCEDURE pv_anwendung_insert(IN anwendungnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO anwendung (anwendungnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (anwendungnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM anwendung t WHERE t.anwendungnr = anwendungnr;
END$$

CREATE PROCEDURE pv_anwendung_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM anwendung t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_anwendung_update(IN anwendungnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_anwendungnr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE anwendung t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.anwendungnr = Original_anwendungnr;
END$$

CREATE PROCEDURE pv_avq_doktype_delete(IN Original_eintrag INT, IN Original_aktiv TINYINT(1),
  IN Original_doktype VARCHAR(50), IN Original_erstellt_am DATETIME(3), IN Original_korrigiert_am DATETIME(3),
  IN Original_mailingproduct VARCHAR(50), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_ordertype VARCHAR(50))
BEGIN
  DELETE t FROM avq_doktype t WHERE t.eintrag = Original_eintrag;
END$$

CREATE PROCEDURE pv_avq_doktype_insert(IN eintrag INT, IN mailingproduct VARCHAR(50), IN ordertype VARCHAR(50),
  IN doktype VARCHAR(50), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN korrigiert_am DATETIME(3))
BEGIN
  INSERT INTO avq_doktype (eintrag, mailingproduct, ordertype, doktype, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, korrigiert_am) VALUES (eintrag, mailingproduct, ordertype, doktype, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, korrigiert_am);
  SELECT t.* FROM avq_doktype t WHERE t.eintrag = COALESCE(eintrag, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_avq_doktype_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM avq_doktype t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_avq_doktype_update(IN eintrag INT, IN mailingproduct VARCHAR(50), IN ordertype VARCHAR(50),
  IN doktype VARCHAR(50), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN korrigiert_am DATETIME(3), IN Original_eintrag INT,
  IN Original_aktiv TINYINT(1), IN Original_doktype VARCHAR(50), IN Original_erstellt_am DATETIME(3),
  IN Original_korrigiert_am DATETIME(3), IN Original_mailingproduct VARCHAR(50), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_ordertype VARCHAR(50))
BEGIN
  UPDATE avq_doktype t SET t.mailingproduct = mailingproduct, t.ordertype = ordertype, t.doktype = doktype, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.korrigiert_am = korrigiert_am WHERE t.eintrag = Original_eintrag;
END$$

CREATE PROCEDURE pv_bankinformation_delete(IN Original_bankinformationnr INT, IN Original_adresszeile1 VARCHAR(255),
  IN Original_adresszeile2 VARCHAR(255), IN Original_aktiv TINYINT(1), IN Original_bankname VARCHAR(255),
  IN Original_email VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_internet VARCHAR(255),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_ort VARCHAR(255), IN Original_plz VARCHAR(255), IN Original_telefax VARCHAR(255),
  IN Original_telefon VARCHAR(255))
BEGIN
  DELETE t FROM bankinformation t WHERE t.bankinformationnr = Original_bankinformationnr;
END$$

CREATE PROCEDURE pv_bankinformation_insert(IN bankinformationnr INT, IN bankname VARCHAR(255),
  IN adresszeile1 VARCHAR(255), IN adresszeile2 VARCHAR(255), IN plz VARCHAR(255), IN ort VARCHAR(255),
  IN telefon VARCHAR(255), IN telefax VARCHAR(255), IN email VARCHAR(255), IN internet VARCHAR(255),
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO bankinformation (bankinformationnr, bankname, adresszeile1, adresszeile2, plz, ort, telefon, telefax, email, internet, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (bankinformationnr, bankname, adresszeile1, adresszeile2, plz, ort, telefon, telefax, email, internet, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM bankinformation t WHERE t.bankinformationnr = COALESCE(bankinformationnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_bankinformation_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM bankinformation t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_bankinformation_update(IN bankinformationnr INT, IN bankname VARCHAR(255),
  IN adresszeile1 VARCHAR(255), IN adresszeile2 VARCHAR(255), IN plz VARCHAR(255), IN ort VARCHAR(255),
  IN telefon VARCHAR(255), IN telefax VARCHAR(255), IN email VARCHAR(255), IN internet VARCHAR(255),
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_bankinformationnr INT, IN Original_adresszeile1 VARCHAR(255), IN Original_adresszeile2 VARCHAR(255),
  IN Original_aktiv TINYINT(1), IN Original_bankname VARCHAR(255), IN Original_email VARCHAR(255),
  IN Original_erstellt_am DATETIME(3), IN Original_internet VARCHAR(255), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_ort VARCHAR(255),
  IN Original_plz VARCHAR(255), IN Original_telefax VARCHAR(255), IN Original_telefon VARCHAR(255))
BEGIN
  UPDATE bankinformation t SET t.bankname = bankname, t.adresszeile1 = adresszeile1, t.adresszeile2 = adresszeile2, t.plz = plz, t.ort = ort, t.telefon = telefon, t.telefax = telefax, t.email = email, t.internet = internet, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.bankinformationnr = Original_bankinformationnr;
END$$

CREATE PROCEDURE pv_berechtigung_aktiv_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM berechtigung t WHERE t.mandantnr = mandantnr AND t.aktiv = 1;
END$$

CREATE PROCEDURE pv_berechtigung_delete(IN Original_berechtigungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_sysadminfunktion TINYINT(1))
BEGIN
  DELETE t FROM berechtigung t WHERE t.berechtigungnr = Original_berechtigungnr;
END$$

CREATE PROCEDURE pv_berechtigung_insert(IN berechtigungnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN sysadminfunktion TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO berechtigung (berechtigungnr, bezeichnung, beschreibung, sysadminfunktion, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (berechtigungnr, bezeichnung, beschreibung, sysadminfunktion, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM berechtigung t WHERE t.berechtigungnr = COALESCE(berechtigungnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_berechtigung_ohne_Dokumente_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM berechtigung t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_berechtigung_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM berechtigung t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_berechtigung_update(IN berechtigungnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN sysadminfunktion TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_berechtigungnr INT,
  IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_sysadminfunktion TINYINT(1), IN Param1 INT)
BEGIN
  UPDATE berechtigung t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.sysadminfunktion = sysadminfunktion, t.mandantnr = COALESCE(mandantnr, Param1), t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.berechtigungnr = Original_berechtigungnr;
END$$

CREATE PROCEDURE pv_blkunde_delete(IN Original_blkundenr INT, IN Original_NRPAR00 INT, IN Original_aktiv TINYINT(1),
  IN Original_banklagernd_erklaerung TINYINT(1), IN Original_banklagernd_erklaerung_vom DATETIME(3),
  IN Original_bl_periodische_auslieferung TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_partnertyp INT)
BEGIN
  DELETE t FROM blkunde t WHERE t.blkundenr = Original_blkundenr;
END$$

CREATE PROCEDURE pv_blkunde_insert(IN blkundenr INT, IN NRPAR00 INT, IN partnertyp INT, IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN banklagernd_erklaerung TINYINT(1), IN banklagernd_erklaerung_vom DATETIME(3),
  IN bl_periodische_auslieferung TINYINT(1))
BEGIN
  INSERT INTO blkunde (blkundenr, NRPAR00, partnertyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, banklagernd_erklaerung, banklagernd_erklaerung_vom, bl_periodische_auslieferung) VALUES (blkundenr, NRPAR00, partnertyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, banklagernd_erklaerung, banklagernd_erklaerung_vom, bl_periodische_auslieferung);
  SELECT t.* FROM blkunde t WHERE t.blkundenr = blkundenr;
END$$

CREATE PROCEDURE pv_blkunde_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM blkunde t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_blkunde_update(IN blkundenr INT, IN NRPAR00 INT, IN partnertyp INT, IN Param1 INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN banklagernd_erklaerung TINYINT(1), IN banklagernd_erklaerung_vom DATETIME(3),
  IN bl_periodische_auslieferung TINYINT(1), IN Original_blkundenr INT, IN Original_NRPAR00 INT,
  IN Original_aktiv TINYINT(1), IN Original_banklagernd_erklaerung TINYINT(1),
  IN Original_banklagernd_erklaerung_vom DATETIME(3), IN Original_bl_periodische_auslieferung TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_partnertyp INT)
BEGIN
  UPDATE blkunde t SET t.NRPAR00 = NRPAR00, t.partnertyp = partnertyp, t.mandantnr = Param1, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.banklagernd_erklaerung = banklagernd_erklaerung, t.banklagernd_erklaerung_vom = banklagernd_erklaerung_vom, t.bl_periodische_auslieferung = bl_periodische_auslieferung WHERE t.blkundenr = Original_blkundenr;
END$$

CREATE PROCEDURE pv_blkundema_delete(IN Original_blkundenr INT, IN Original_NRPAR00 INT,
  IN Original_aktiv TINYINT(1), IN Original_banklagernd_erklaerung TINYINT(1),
  IN Original_banklagernd_erklaerung_vom DATETIME(3), IN Original_bl_periodische_auslieferung TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_partnertyp INT)
BEGIN
  DELETE t FROM blkundema t WHERE t.blkundenr = Original_blkundenr;
END$$

CREATE PROCEDURE pv_blkundema_insert(IN blkundenr INT, IN NRPAR00 INT, IN partnertyp INT, IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN banklagernd_erklaerung TINYINT(1), IN banklagernd_erklaerung_vom DATETIME(3),
  IN bl_periodische_auslieferung TINYINT(1))
BEGIN
  INSERT INTO blkundema (blkundenr, NRPAR00, partnertyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, banklagernd_erklaerung, banklagernd_erklaerung_vom, bl_periodische_auslieferung) VALUES (blkundenr, NRPAR00, partnertyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, banklagernd_erklaerung, banklagernd_erklaerung_vom, bl_periodische_auslieferung);
  SELECT t.* FROM blkundema t WHERE t.blkundenr = blkundenr;
END$$

CREATE PROCEDURE pv_blkundema_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM blkundema t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_blkundema_update(IN blkundenr INT, IN NRPAR00 INT, IN partnertyp INT, IN Param1 INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN banklagernd_erklaerung TINYINT(1), IN banklagernd_erklaerung_vom DATETIME(3),
  IN bl_periodische_auslieferung TINYINT(1), IN Original_blkundenr INT, IN Original_NRPAR00 INT,
  IN Original_aktiv TINYINT(1), IN Original_banklagernd_erklaerung TINYINT(1),
  IN Original_banklagernd_erklaerung_vom DATETIME(3), IN Original_bl_periodische_auslieferung TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_partnertyp INT)
BEGIN
  UPDATE blkundema t SET t.NRPAR00 = NRPAR00, t.partnertyp = partnertyp, t.mandantnr = Param1, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.banklagernd_erklaerung = banklagernd_erklaerung, t.banklagernd_erklaerung_vom = banklagernd_erklaerung_vom, t.bl_periodische_auslieferung = bl_periodische_auslieferung WHERE t.blkundenr = Original_blkundenr;
END$$

CREATE PROCEDURE pv_blkundevip_delete(IN Original_blkundenr INT, IN Original_NRPAR00 INT,
  IN Original_aktiv TINYINT(1), IN Original_banklagernd_erklaerung TINYINT(1),
  IN Original_banklagernd_erklaerung_vom DATETIME(3), IN Original_bl_periodische_auslieferung TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_partnertyp INT)
BEGIN
  DELETE t FROM blkundevip t WHERE t.blkundenr = Original_blkundenr;
END$$

CREATE PROCEDURE pv_blkundevip_insert(IN blkundenr INT, IN NRPAR00 INT, IN partnertyp INT, IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN banklagernd_erklaerung TINYINT(1), IN banklagernd_erklaerung_vom DATETIME(3),
  IN bl_periodische_auslieferung TINYINT(1))
BEGIN
  INSERT INTO blkundevip (blkundenr, NRPAR00, partnertyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, banklagernd_erklaerung, banklagernd_erklaerung_vom, bl_periodische_auslieferung) VALUES (blkundenr, NRPAR00, partnertyp, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, banklagernd_erklaerung, banklagernd_erklaerung_vom, bl_periodische_auslieferung);
  SELECT t.* FROM blkundevip t WHERE t.blkundenr = blkundenr;
END$$

CREATE PROCEDURE pv_blkundevip_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM blkundevip t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_blkundevip_update(IN blkundenr INT, IN NRPAR00 INT, IN partnertyp INT, IN Param1 INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN banklagernd_erklaerung TINYINT(1), IN banklagernd_erklaerung_vom DATETIME(3),
  IN bl_periodische_auslieferung TINYINT(1), IN Original_blkundenr INT, IN Original_NRPAR00 INT,
  IN Original_aktiv TINYINT(1), IN Original_banklagernd_erklaerung TINYINT(1),
  IN Original_banklagernd_erklaerung_vom DATETIME(3), IN Original_bl_periodische_auslieferung TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_partnertyp INT)
BEGIN
  UPDATE blkundevip t SET t.NRPAR00 = NRPAR00, t.partnertyp = partnertyp, t.mandantnr = Param1, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.banklagernd_erklaerung = banklagernd_erklaerung, t.banklagernd_erklaerung_vom = banklagernd_erklaerung_vom, t.bl_periodische_auslieferung = bl_periodische_auslieferung WHERE t.blkundenr = Original_blkundenr;
END$$

CREATE PROCEDURE pv_cold_folder_delete(IN Original_cold_foldernr INT, IN Original_aktiv TINYINT(1),
  IN Original_batch_parameter VARCHAR(255), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_Cold_Folder_Nr INT)
BEGIN
  DELETE t FROM cold_folder t WHERE t.cold_foldernr = COALESCE(Original_cold_foldernr, Original_Cold_Folder_Nr);
END$$

CREATE PROCEDURE pv_cold_folder_insert(IN cold_foldernr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN batch_parameter VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Cold_Folder_Nr INT)
BEGIN
  INSERT INTO cold_folder (cold_foldernr, bezeichnung, beschreibung, batch_parameter, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (COALESCE(cold_foldernr, Cold_Folder_Nr), bezeichnung, beschreibung, batch_parameter, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM cold_folder t WHERE t.cold_foldernr = COALESCE(cold_foldernr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_cold_folder_select(IN mandantnr INT)
BEGIN
  SELECT t.*, t.cold_foldernr AS Cold_Folder_Nr FROM cold_folder t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_cold_folder_update(IN cold_foldernr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN batch_parameter VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_cold_foldernr INT,
  IN Original_aktiv TINYINT(1), IN Original_batch_parameter VARCHAR(255), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Cold_Folder_Nr INT, IN Original_Cold_Folder_Nr INT)
BEGIN
  UPDATE cold_folder t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.batch_parameter = batch_parameter, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.cold_foldernr = COALESCE(Original_cold_foldernr, Original_Cold_Folder_Nr);
END$$

CREATE PROCEDURE pv_cold_indexfeld_delete(IN Original_indexfeldnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255),
  IN Original_durch_edoka_befuellt TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_format VARCHAR(255),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM cold_indexfeld t WHERE t.indexfeldnr = Original_indexfeldnr;
END$$

CREATE PROCEDURE pv_cold_indexfeld_insert(IN indexfeldnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN format VARCHAR(255), IN durch_edoka_befuellt TINYINT(1), IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO cold_indexfeld (indexfeldnr, bezeichnung, beschreibung, format, durch_edoka_befuellt, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (indexfeldnr, bezeichnung, beschreibung, format, durch_edoka_befuellt, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM cold_indexfeld t WHERE t.indexfeldnr = COALESCE(indexfeldnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_cold_indexfeld_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM cold_indexfeld t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_cold_indexfeld_update(IN indexfeldnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN format VARCHAR(255), IN durch_edoka_befuellt TINYINT(1), IN Param1 INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_indexfeldnr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_durch_edoka_befuellt TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_format VARCHAR(255), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN mandantnr INT)
BEGIN
  UPDATE cold_indexfeld t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.format = format, t.durch_edoka_befuellt = durch_edoka_befuellt, t.mandantnr = COALESCE(Param1, mandantnr), t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.indexfeldnr = Original_indexfeldnr;
END$$

CREATE PROCEDURE pv_coldindex_delete(IN Original_coldindexnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_cold_foldernr INT,
  IN Original_cold_indexfeldnr INT, IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_zwingend TINYINT(1))
BEGIN
  DELETE t FROM coldindex t WHERE t.coldindexnr = Original_coldindexnr;
END$$

CREATE PROCEDURE pv_coldindex_insert(IN coldindexnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN zwingend TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN cold_indexfeldnr INT, IN cold_foldernr INT)
BEGIN
  INSERT INTO coldindex (coldindexnr, bezeichnung, beschreibung, zwingend, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, cold_indexfeldnr, cold_foldernr) VALUES (coldindexnr, bezeichnung, beschreibung, zwingend, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, cold_indexfeldnr, cold_foldernr);
  SELECT t.* FROM coldindex t WHERE t.coldindexnr = coldindexnr;
END$$

CREATE PROCEDURE pv_coldindex_update(IN coldindexnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN zwingend TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN cold_indexfeldnr INT, IN cold_foldernr INT,
  IN Original_coldindexnr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_cold_foldernr INT, IN Original_cold_indexfeldnr INT,
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_zwingend TINYINT(1))
BEGIN
  UPDATE coldindex t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.zwingend = zwingend, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.cold_indexfeldnr = cold_indexfeldnr, t.cold_foldernr = cold_foldernr WHERE t.coldindexnr = Original_coldindexnr;
END$$

CREATE PROCEDURE pv_dokument_delete(IN Original_dokumentid VARCHAR(22), IN Original_aktiv TINYINT(1),
  IN Original_amsdokument TINYINT(1), IN Original_anredezustelladresse VARCHAR(255),
  IN Original_archivierungsdatum DATETIME(3), IN Original_auserstuebernahme TINYINT(1),
  IN Original_ausgangsarchiviert TINYINT(1), IN Original_barcodenr INT, IN Original_bemerkung VARCHAR(255),
  IN Original_bemerkunguvm VARCHAR(255), IN Original_bereit_zur_archivierung TINYINT(1),
  IN Original_bezeichnung VARCHAR(255), IN Original_colddokumentid VARCHAR(255), IN Original_coldstatus INT,
  IN Original_datum_ausgangsarchivierung DATETIME(3), IN Original_datum_eingangsarchivierung DATETIME(3),
  IN Original_dokumentidn VARCHAR(20), IN Original_dokumentname VARCHAR(255), IN Original_dokumenttypnr INT,
  IN Original_eingangsarchiviert TINYINT(1), IN Original_ersteller INT, IN Original_erstellerteam INT,
  IN Original_erstelltam DATETIME(3), IN Original_erstellungsdatum DATETIME(3), IN Original_gesperrt TINYINT(1),
  IN Original_gesperrt_durch INT, IN Original_gesperrtam DATETIME(3), IN Original_loeschgrund VARCHAR(255),
  IN Original_ma_ausgangsarchivierung INT, IN Original_ma_eingangsarchivierung INT, IN Original_mitarbeiternr INT,
  IN Original_mitarbeiternr1 INT, IN Original_mutierer INT, IN Original_mutiererteam INT,
  IN Original_mutierertieam INT, IN Original_mutiertam DATETIME(3), IN Original_nrpar00 INT,
  IN Original_postzustellung INT, IN Original_speicherort VARCHAR(255), IN Original_status_edoka_batch_ausgang INT,
  IN Original_status_edoka_batch_eingang INT, IN Original_statusnr INT, IN Original_termin DATETIME(3),
  IN Original_unterschriftlinks INT, IN Original_unterschriftrechts INT, IN Original_unvollstaendig TINYINT(1),
  IN Original_verantwortlich INT, IN Original_versandadresse VARCHAR(1024), IN Original_vertraulich TINYINT(1),
  IN Original_zu_retournieren TINYINT(1), IN Original_zustaendig_kube TINYINT(1), IN Original_zustaendiger INT,
  IN Original_zustelladresse VARCHAR(255))
BEGIN
  DELETE t FROM dokument t WHERE t.dokumentid = Original_dokumentid;
END$$

CREATE PROCEDURE pv_dokument_insert(IN dokumentid VARCHAR(22), IN mitarbeiternr INT, IN mitarbeiternr1 INT,
  IN nrpar00 INT, IN dokumentidn VARCHAR(20), IN dokumentname VARCHAR(255), IN ersteller INT, IN erstellerteam INT,
  IN erstelltam DATETIME(3), IN mutierer INT, IN mutierertieam INT, IN mutiertam DATETIME(3),
  IN speicherort VARCHAR(255), IN gesperrt TINYINT(1), IN gesperrt_durch INT, IN gesperrtam DATETIME(3),
  IN bezeichnung VARCHAR(255), IN bemerkung VARCHAR(255), IN auserstuebernahme TINYINT(1), IN dokumenttypnr INT,
  IN unvollstaendig TINYINT(1), IN bemerkunguvm VARCHAR(255), IN bereit_zur_archivierung TINYINT(1),
  IN ausgangsarchiviert TINYINT(1), IN datum_ausgangsarchivierung DATETIME(3), IN ma_ausgangsarchivierung INT,
  IN zu_retournieren TINYINT(1), IN eingangsarchiviert TINYINT(1), IN datum_eingangsarchivierung DATETIME(3),
  IN ma_eingangsarchivierung INT, IN status_edoka_batch_ausgang INT, IN status_edoka_batch_eingang INT,
  IN loeschgrund VARCHAR(255), IN coldstatus INT, IN versandadresse VARCHAR(1024), IN barcodenr INT,
  IN colddokumentid VARCHAR(255), IN amsdokument TINYINT(1), IN verantwortlich INT, IN zustaendiger INT,
  IN unterschriftlinks INT, IN unterschriftrechts INT, IN postzustellung INT, IN aktiv TINYINT(1), IN statusnr INT,
  IN zustaendig_kube TINYINT(1), IN zustelladresse VARCHAR(255), IN vertraulich TINYINT(1),
  IN erstellungsdatum DATETIME(3), IN archivierungsdatum DATETIME(3), IN termin DATETIME(3), IN mutiererteam INT,
  IN anredezustelladresse VARCHAR(255))
BEGIN
  INSERT INTO dokument (dokumentid, mitarbeiternr, mitarbeiternr1, nrpar00, dokumentidn, dokumentname, ersteller, erstellerteam, erstelltam, mutierer, mutierertieam, mutiertam, speicherort, gesperrt, gesperrt_durch, gesperrtam, bezeichnung, bemerkung, auserstuebernahme, dokumenttypnr, unvollstaendig, bemerkunguvm, bereit_zur_archivierung, ausgangsarchiviert, datum_ausgangsarchivierung, ma_ausgangsarchivierung, zu_retournieren, eingangsarchiviert, datum_eingangsarchivierung, ma_eingangsarchivierung, status_edoka_batch_ausgang, status_edoka_batch_eingang, loeschgrund, coldstatus, versandadresse, barcodenr, colddokumentid, amsdokument, verantwortlich, zustaendiger, unterschriftlinks, unterschriftrechts, postzustellung, aktiv, statusnr, zustaendig_kube, zustelladresse, vertraulich, erstellungsdatum, archivierungsdatum, termin, mutiererteam, anredezustelladresse) VALUES (dokumentid, mitarbeiternr, mitarbeiternr1, nrpar00, dokumentidn, dokumentname, ersteller, erstellerteam, erstelltam, mutierer, mutierertieam, mutiertam, speicherort, gesperrt, gesperrt_durch, gesperrtam, bezeichnung, bemerkung, auserstuebernahme, dokumenttypnr, unvollstaendig, bemerkunguvm, bereit_zur_archivierung, ausgangsarchiviert, datum_ausgangsarchivierung, ma_ausgangsarchivierung, zu_retournieren, eingangsarchiviert, datum_eingangsarchivierung, ma_eingangsarchivierung, status_edoka_batch_ausgang, status_edoka_batch_eingang, loeschgrund, coldstatus, versandadresse, barcodenr, colddokumentid, amsdokument, verantwortlich, zustaendiger, unterschriftlinks, unterschriftrechts, postzustellung, aktiv, statusnr, zustaendig_kube, zustelladresse, vertraulich, erstellungsdatum, archivierungsdatum, termin, mutiererteam, anredezustelladresse);
  SELECT t.* FROM dokument t WHERE t.dokumentid = dokumentid;
END$$

CREATE PROCEDURE pv_dokument_select(IN dokumentid VARCHAR(22))
BEGIN
  SELECT t.* FROM dokument t WHERE t.dokumentid = dokumentid;
END$$

CREATE PROCEDURE pv_dokument_update(IN Param1 VARCHAR(22), IN mitarbeiternr INT, IN mitarbeiternr1 INT,
  IN nrpar00 INT, IN dokumentidn VARCHAR(20), IN dokumentname VARCHAR(255), IN ersteller INT, IN erstellerteam INT,
  IN erstelltam DATETIME(3), IN mutierer INT, IN mutierertieam INT, IN mutiertam DATETIME(3),
  IN speicherort VARCHAR(255), IN gesperrt TINYINT(1), IN gesperrt_durch INT, IN gesperrtam DATETIME(3),
  IN bezeichnung VARCHAR(255), IN bemerkung VARCHAR(255), IN auserstuebernahme TINYINT(1), IN dokumenttypnr INT,
  IN unvollstaendig TINYINT(1), IN bemerkunguvm VARCHAR(255), IN bereit_zur_archivierung TINYINT(1),
  IN ausgangsarchiviert TINYINT(1), IN datum_ausgangsarchivierung DATETIME(3), IN ma_ausgangsarchivierung INT,
  IN zu_retournieren TINYINT(1), IN eingangsarchiviert TINYINT(1), IN datum_eingangsarchivierung DATETIME(3),
  IN ma_eingangsarchivierung INT, IN status_edoka_batch_ausgang INT, IN status_edoka_batch_eingang INT,
  IN loeschgrund VARCHAR(255), IN coldstatus INT, IN versandadresse VARCHAR(1024), IN barcodenr INT,
  IN colddokumentid VARCHAR(255), IN amsdokument TINYINT(1), IN verantwortlich INT, IN zustaendiger INT,
  IN unterschriftlinks INT, IN unterschriftrechts INT, IN postzustellung INT, IN aktiv TINYINT(1), IN statusnr INT,
  IN zustaendig_kube TINYINT(1), IN zustelladresse VARCHAR(255), IN vertraulich TINYINT(1),
  IN erstellungsdatum DATETIME(3), IN archivierungsdatum DATETIME(3), IN termin DATETIME(3), IN mutiererteam INT,
  IN anredezustelladresse VARCHAR(255), IN Original_dokumentid VARCHAR(22), IN Original_aktiv TINYINT(1),
  IN Original_amsdokument TINYINT(1), IN Original_anredezustelladresse VARCHAR(255),
  IN Original_archivierungsdatum DATETIME(3), IN Original_auserstuebernahme TINYINT(1),
  IN Original_ausgangsarchiviert TINYINT(1), IN Original_barcodenr INT, IN Original_bemerkung VARCHAR(255),
  IN Original_bemerkunguvm VARCHAR(255), IN Original_bereit_zur_archivierung TINYINT(1),
  IN Original_bezeichnung VARCHAR(255), IN Original_colddokumentid VARCHAR(255), IN Original_coldstatus INT,
  IN Original_datum_ausgangsarchivierung DATETIME(3), IN Original_datum_eingangsarchivierung DATETIME(3),
  IN Original_dokumentidn VARCHAR(20), IN Original_dokumentname VARCHAR(255), IN Original_dokumenttypnr INT,
  IN Original_eingangsarchiviert TINYINT(1), IN Original_ersteller INT, IN Original_erstellerteam INT,
  IN Original_erstelltam DATETIME(3), IN Original_erstellungsdatum DATETIME(3), IN Original_gesperrt TINYINT(1),
  IN Original_gesperrt_durch INT, IN Original_gesperrtam DATETIME(3), IN Original_loeschgrund VARCHAR(255),
  IN Original_ma_ausgangsarchivierung INT, IN Original_ma_eingangsarchivierung INT, IN Original_mitarbeiternr INT,
  IN Original_mitarbeiternr1 INT, IN Original_mutierer INT, IN Original_mutiererteam INT,
  IN Original_mutierertieam INT, IN Original_mutiertam DATETIME(3), IN Original_nrpar00 INT,
  IN Original_postzustellung INT, IN Original_speicherort VARCHAR(255), IN Original_status_edoka_batch_ausgang INT,
  IN Original_status_edoka_batch_eingang INT, IN Original_statusnr INT, IN Original_termin DATETIME(3),
  IN Original_unterschriftlinks INT, IN Original_unterschriftrechts INT, IN Original_unvollstaendig TINYINT(1),
  IN Original_verantwortlich INT, IN Original_versandadresse VARCHAR(1024), IN Original_vertraulich TINYINT(1),
  IN Original_zu_retournieren TINYINT(1), IN Original_zustaendig_kube TINYINT(1), IN Original_zustaendiger INT,
  IN Original_zustelladresse VARCHAR(255), IN dokumentid VARCHAR(22))
BEGIN
  UPDATE dokument t SET t.mitarbeiternr = mitarbeiternr, t.mitarbeiternr1 = mitarbeiternr1, t.nrpar00 = nrpar00, t.dokumentidn = dokumentidn, t.dokumentname = dokumentname, t.ersteller = ersteller, t.erstellerteam = erstellerteam, t.erstelltam = erstelltam, t.mutierer = mutierer, t.mutierertieam = mutierertieam, t.mutiertam = mutiertam, t.speicherort = speicherort, t.gesperrt = gesperrt, t.gesperrt_durch = gesperrt_durch, t.gesperrtam = gesperrtam, t.bezeichnung = bezeichnung, t.bemerkung = bemerkung, t.auserstuebernahme = auserstuebernahme, t.dokumenttypnr = dokumenttypnr, t.unvollstaendig = unvollstaendig, t.bemerkunguvm = bemerkunguvm, t.bereit_zur_archivierung = bereit_zur_archivierung, t.ausgangsarchiviert = ausgangsarchiviert, t.datum_ausgangsarchivierung = datum_ausgangsarchivierung, t.ma_ausgangsarchivierung = ma_ausgangsarchivierung, t.zu_retournieren = zu_retournieren, t.eingangsarchiviert = eingangsarchiviert, t.datum_eingangsarchivierung = datum_eingangsarchivierung, t.ma_eingangsarchivierung = ma_eingangsarchivierung, t.status_edoka_batch_ausgang = status_edoka_batch_ausgang, t.status_edoka_batch_eingang = status_edoka_batch_eingang, t.loeschgrund = loeschgrund, t.coldstatus = coldstatus, t.versandadresse = versandadresse, t.barcodenr = barcodenr, t.colddokumentid = colddokumentid, t.amsdokument = amsdokument, t.verantwortlich = verantwortlich, t.zustaendiger = zustaendiger, t.unterschriftlinks = unterschriftlinks, t.unterschriftrechts = unterschriftrechts, t.postzustellung = postzustellung, t.aktiv = aktiv, t.statusnr = statusnr, t.zustaendig_kube = zustaendig_kube, t.zustelladresse = zustelladresse, t.vertraulich = vertraulich, t.erstellungsdatum = erstellungsdatum, t.archivierungsdatum = archivierungsdatum, t.termin = termin, t.mutiererteam = mutiererteam, t.anredezustelladresse = anredezustelladresse WHERE t.dokumentid = Original_dokumentid;
END$$

CREATE PROCEDURE pv_dokumenttyp_delete(IN Original_dokumenttypnr INT, IN Original_Dokument_wird_erstellt TINYINT(1),
  IN Original_Dokument_wird_retourniert TINYINT(1), IN Original_aktiv TINYINT(1), IN Original_amsdokument TINYINT(1),
  IN Original_anzahl_tage INT, IN Original_aufbewahrungsfrist_elektronisch INT,
  IN Original_aufbewahrungsfrist_physisch INT, IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_cold_folder INT, IN Original_dbearbeitungszeit INT,
  IN Original_dokumentart_coldausgang INT, IN Original_dokumentart_coldeingang INT, IN Original_dokumentart_host INT,
  IN Original_dokumentart_kundendossier INT, IN Original_dokumentart_neuerstellung INT,
  IN Original_dokumentart_retournierung INT, IN Original_dokumentart_weitere INT, IN Original_dokumentstatus INT,
  IN Original_eingang_ersetzt_ausgang TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_hostdokument TINYINT(1), IN Original_hostdokumenttyp VARCHAR(50), IN Original_mandantnr INT,
  IN Original_monate_bis_zur_archivierung INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_office_vorlagenr INT, IN Original_partnersaldierung_statusalt TINYINT(1),
  IN Original_physisches_archiv INT, IN Original_prozessnr INT, IN Original_prozessnr1 INT,
  IN Original_tage_mutation INT, IN Original_unterschrift_links TINYINT(1),
  IN Original_unterschrift_rechts TINYINT(1), IN Original_vertrauliches_dokument TINYINT(1),
  IN Original_wird_importiert TINYINT(1), IN Original_wird_nicht_geloescht TINYINT(1),
  IN Original_zu_retournieren TINYINT(1), IN Original_zu_vercolden TINYINT(1))
BEGIN
  DELETE t FROM dokumenttyp t WHERE t.dokumenttypnr = Original_dokumenttypnr;
END$$

CREATE PROCEDURE pv_dokumenttyp_insert(IN dokumenttypnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN zu_vercolden TINYINT(1), IN zu_retournieren TINYINT(1),
  IN eingang_ersetzt_ausgang TINYINT(1), IN wird_importiert TINYINT(1), IN anzahl_tage INT, IN dbearbeitungszeit INT,
  IN tage_mutation INT, IN partnersaldierung_statusalt TINYINT(1), IN wird_nicht_geloescht TINYINT(1),
  IN vertrauliches_dokument TINYINT(1), IN unterschrift_links TINYINT(1), IN unterschrift_rechts TINYINT(1),
  IN monate_bis_zur_archivierung INT, IN aufbewahrungsfrist_elektronisch INT, IN aufbewahrungsfrist_physisch INT,
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN office_vorlagenr INT, IN dokumentart_kundendossier INT, IN dokumentart_neuerstellung INT,
  IN dokumentart_retournierung INT, IN dokumentart_coldausgang INT, IN dokumentart_coldeingang INT,
  IN dokumentart_host INT, IN dokumentart_weitere INT, IN prozessnr INT, IN prozessnr1 INT,
  IN amsdokument TINYINT(1), IN hostdokument TINYINT(1), IN hostdokumenttyp VARCHAR(50), IN cold_folder INT,
  IN physisches_archiv INT, IN dokumentstatus INT, IN Dokument_wird_erstellt TINYINT(1),
  IN Dokument_wird_retourniert TINYINT(1))
BEGIN
  INSERT INTO dokumenttyp (dokumenttypnr, bezeichnung, beschreibung, zu_vercolden, zu_retournieren, eingang_ersetzt_ausgang, wird_importiert, anzahl_tage, dbearbeitungszeit, tage_mutation, partnersaldierung_statusalt, wird_nicht_geloescht, vertrauliches_dokument, unterschrift_links, unterschrift_rechts, monate_bis_zur_archivierung, aufbewahrungsfrist_elektronisch, aufbewahrungsfrist_physisch, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr, dokumentart_kundendossier, dokumentart_neuerstellung, dokumentart_retournierung, dokumentart_coldausgang, dokumentart_coldeingang, dokumentart_host, dokumentart_weitere, prozessnr, prozessnr1, amsdokument, hostdokument, hostdokumenttyp, cold_folder, physisches_archiv, dokumentstatus, Dokument_wird_erstellt, Dokument_wird_retourniert) VALUES (dokumenttypnr, bezeichnung, beschreibung, zu_vercolden, zu_retournieren, eingang_ersetzt_ausgang, wird_importiert, anzahl_tage, dbearbeitungszeit, tage_mutation, partnersaldierung_statusalt, wird_nicht_geloescht, vertrauliches_dokument, unterschrift_links, unterschrift_rechts, monate_bis_zur_archivierung, aufbewahrungsfrist_elektronisch, aufbewahrungsfrist_physisch, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr, dokumentart_kundendossier, dokumentart_neuerstellung, dokumentart_retournierung, dokumentart_coldausgang, dokumentart_coldeingang, dokumentart_host, dokumentart_weitere, prozessnr, prozessnr1, amsdokument, hostdokument, hostdokumenttyp, cold_folder, physisches_archiv, dokumentstatus, Dokument_wird_erstellt, Dokument_wird_retourniert);
  SELECT t.* FROM dokumenttyp t WHERE t.dokumenttypnr = dokumenttypnr;
END$$

CREATE PROCEDURE pv_dokumenttyp_nl_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM dokumenttyp t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_dokumenttyp_update(IN dokumenttypnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN zu_vercolden TINYINT(1), IN zu_retournieren TINYINT(1),
  IN eingang_ersetzt_ausgang TINYINT(1), IN wird_importiert TINYINT(1), IN anzahl_tage INT, IN dbearbeitungszeit INT,
  IN tage_mutation INT, IN partnersaldierung_statusalt TINYINT(1), IN wird_nicht_geloescht TINYINT(1),
  IN vertrauliches_dokument TINYINT(1), IN unterschrift_links TINYINT(1), IN unterschrift_rechts TINYINT(1),
  IN monate_bis_zur_archivierung INT, IN aufbewahrungsfrist_elektronisch INT, IN aufbewahrungsfrist_physisch INT,
  IN Param1 INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN office_vorlagenr INT, IN dokumentart_kundendossier INT, IN dokumentart_neuerstellung INT,
  IN dokumentart_retournierung INT, IN dokumentart_coldausgang INT, IN dokumentart_coldeingang INT,
  IN dokumentart_host INT, IN dokumentart_weitere INT, IN prozessnr INT, IN prozessnr1 INT,
  IN amsdokument TINYINT(1), IN hostdokument TINYINT(1), IN hostdokumenttyp VARCHAR(50), IN cold_folder INT,
  IN physisches_archiv INT, IN dokumentstatus INT, IN Dokument_wird_erstellt TINYINT(1),
  IN Dokument_wird_retourniert TINYINT(1), IN Original_dokumenttypnr INT,
  IN Original_Dokument_wird_erstellt TINYINT(1), IN Original_Dokument_wird_retourniert TINYINT(1),
  IN Original_aktiv TINYINT(1), IN Original_amsdokument TINYINT(1), IN Original_anzahl_tage INT,
  IN Original_aufbewahrungsfrist_elektronisch INT, IN Original_aufbewahrungsfrist_physisch INT,
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_cold_folder INT,
  IN Original_dbearbeitungszeit INT, IN Original_dokumentart_coldausgang INT,
  IN Original_dokumentart_coldeingang INT, IN Original_dokumentart_host INT,
  IN Original_dokumentart_kundendossier INT, IN Original_dokumentart_neuerstellung INT,
  IN Original_dokumentart_retournierung INT, IN Original_dokumentart_weitere INT, IN Original_dokumentstatus INT,
  IN Original_eingang_ersetzt_ausgang TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_hostdokument TINYINT(1), IN Original_hostdokumenttyp VARCHAR(50), IN Original_mandantnr INT,
  IN Original_monate_bis_zur_archivierung INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_office_vorlagenr INT, IN Original_partnersaldierung_statusalt TINYINT(1),
  IN Original_physisches_archiv INT, IN Original_prozessnr INT, IN Original_prozessnr1 INT,
  IN Original_tage_mutation INT, IN Original_unterschrift_links TINYINT(1),
  IN Original_unterschrift_rechts TINYINT(1), IN Original_vertrauliches_dokument TINYINT(1),
  IN Original_wird_importiert TINYINT(1), IN Original_wird_nicht_geloescht TINYINT(1),
  IN Original_zu_retournieren TINYINT(1), IN Original_zu_vercolden TINYINT(1))
BEGIN
  UPDATE dokumenttyp t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.zu_vercolden = zu_vercolden, t.zu_retournieren = zu_retournieren, t.eingang_ersetzt_ausgang = eingang_ersetzt_ausgang, t.wird_importiert = wird_importiert, t.anzahl_tage = anzahl_tage, t.dbearbeitungszeit = dbearbeitungszeit, t.tage_mutation = tage_mutation, t.partnersaldierung_statusalt = partnersaldierung_statusalt, t.wird_nicht_geloescht = wird_nicht_geloescht, t.vertrauliches_dokument = vertrauliches_dokument, t.unterschrift_links = unterschrift_links, t.unterschrift_rechts = unterschrift_rechts, t.monate_bis_zur_archivierung = monate_bis_zur_archivierung, t.aufbewahrungsfrist_elektronisch = aufbewahrungsfrist_elektronisch, t.aufbewahrungsfrist_physisch = aufbewahrungsfrist_physisch, t.mandantnr = Param1, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.office_vorlagenr = office_vorlagenr, t.dokumentart_kundendossier = dokumentart_kundendossier, t.dokumentart_neuerstellung = dokumentart_neuerstellung, t.dokumentart_retournierung = dokumentart_retournierung, t.dokumentart_coldausgang = dokumentart_coldausgang, t.dokumentart_coldeingang = dokumentart_coldeingang, t.dokumentart_host = dokumentart_host, t.dokumentart_weitere = dokumentart_weitere, t.prozessnr = prozessnr, t.prozessnr1 = prozessnr1, t.amsdokument = amsdokument, t.hostdokument = hostdokument, t.hostdokumenttyp = hostdokumenttyp, t.cold_folder = cold_folder, t.physisches_archiv = physisches_archiv, t.dokumentstatus = dokumentstatus, t.Dokument_wird_erstellt = Dokument_wird_erstellt, t.Dokument_wird_retourniert = Dokument_wird_retourniert WHERE t.dokumenttypnr = Original_dokumenttypnr;
END$$

CREATE PROCEDURE pv_faappl_delete(IN Original_ApplNr INT, IN Original_Bezeichnung VARCHAR(50),
  IN Original_DTO_Parameter VARCHAR(1024), IN Original_Reserve_1 VARCHAR(50), IN Original_EDOKA_Mitarbeiter INT,
  IN Original_Log_erstellung INT, IN Original_Mail_Empfaneger VARCHAR(255), IN Original_Mail_Periodizitaet INT,
  IN Original_OutputFormat VARCHAR(50), IN Original_Verarbeitungsart INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM faappl t WHERE t.ApplNr = Original_ApplNr;
END$$

CREATE PROCEDURE pv_faappl_insert(IN Bezeichnung VARCHAR(50), IN EDOKA_Mitarbeiter INT, IN Log_erstellung INT,
  IN Mail_Empfaneger VARCHAR(255), IN Mail_Periodizitaet INT, IN Verarbeitungsart INT, IN OutputFormat VARCHAR(50),
  IN DTO_Parameter VARCHAR(1024), IN Reserve_1 VARCHAR(50), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN aktiv TINYINT(1), IN mandantnr INT)
BEGIN
  INSERT INTO faappl (Bezeichnung, EDOKA_Mitarbeiter, Log_erstellung, Mail_Empfaneger, Mail_Periodizitaet, Verarbeitungsart, OutputFormat, DTO_Parameter, Reserve_1, erstellt_am, mutiert_am, mutierer, aktiv, mandantnr) VALUES (Bezeichnung, EDOKA_Mitarbeiter, Log_erstellung, Mail_Empfaneger, Mail_Periodizitaet, Verarbeitungsart, OutputFormat, DTO_Parameter, Reserve_1, erstellt_am, mutiert_am, mutierer, aktiv, mandantnr);
  SELECT t.* FROM faappl t WHERE t.ApplNr = LAST_INSERT_ID();
END$$

CREATE PROCEDURE pv_faappl_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM faappl t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_faappl_update(IN Bezeichnung VARCHAR(50), IN EDOKA_Mitarbeiter INT, IN Log_erstellung INT,
  IN Mail_Empfaneger VARCHAR(255), IN Mail_Periodizitaet INT, IN Verarbeitungsart INT, IN OutputFormat VARCHAR(50),
  IN DTO_Parameter VARCHAR(1024), IN Reserve_1 VARCHAR(50), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN aktiv TINYINT(1), IN Param1 INT, IN Original_ApplNr INT, IN Original_Bezeichnung VARCHAR(50),
  IN Original_DTO_Parameter VARCHAR(1024), IN Original_Reserve_1 VARCHAR(50), IN Original_EDOKA_Mitarbeiter INT,
  IN Original_Log_erstellung INT, IN Original_Mail_Empfaneger VARCHAR(255), IN Original_Mail_Periodizitaet INT,
  IN Original_OutputFormat VARCHAR(50), IN Original_Verarbeitungsart INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN ApplNr INT)
BEGIN
  UPDATE faappl t SET t.Bezeichnung = Bezeichnung, t.EDOKA_Mitarbeiter = EDOKA_Mitarbeiter, t.Log_erstellung = Log_erstellung, t.Mail_Empfaneger = Mail_Empfaneger, t.Mail_Periodizitaet = Mail_Periodizitaet, t.Verarbeitungsart = Verarbeitungsart, t.OutputFormat = OutputFormat, t.DTO_Parameter = DTO_Parameter, t.Reserve_1 = Reserve_1, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.aktiv = aktiv, t.mandantnr = Param1 WHERE t.ApplNr = Original_ApplNr;
END$$

CREATE PROCEDURE pv_feldtyp_delete(IN Original_feldtypNr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_erstellt_am DATETIME(3), IN Original_feldtyp VARCHAR(50),
  IN Original_format VARCHAR(50), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM feldtyp t WHERE t.feldtypNr = Original_feldtypNr;
END$$

CREATE PROCEDURE pv_feldtyp_insert(IN feldtypNr INT, IN feldtyp VARCHAR(50), IN format VARCHAR(50),
  IN beschreibung VARCHAR(50), IN aktiv TINYINT(1), IN mandantnr INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO feldtyp (feldtypNr, feldtyp, format, beschreibung, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer) VALUES (feldtypNr, feldtyp, format, beschreibung, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer);
  SELECT t.* FROM feldtyp t WHERE t.feldtypNr = COALESCE(feldtypNr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_feldtyp_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM feldtyp t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_feldtyp_update(IN feldtypNr INT, IN feldtyp VARCHAR(50), IN format VARCHAR(50),
  IN beschreibung VARCHAR(50), IN aktiv TINYINT(1), IN Param1 INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN Original_feldtypNr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_erstellt_am DATETIME(3), IN Original_feldtyp VARCHAR(50),
  IN Original_format VARCHAR(50), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE feldtyp t SET t.feldtyp = feldtyp, t.format = format, t.beschreibung = beschreibung, t.aktiv = aktiv, t.mandantnr = Param1, t.mutiert_am = mutiert_am, t.erstellt_am = erstellt_am, t.mutierer = mutierer WHERE t.feldtypNr = Original_feldtypNr;
END$$

CREATE PROCEDURE pv_funktion_delete(IN Original_funktionnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM funktion t WHERE t.funktionnr = Original_funktionnr;
END$$

CREATE PROCEDURE pv_funktion_insert(IN funktionnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO funktion (funktionnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (funktionnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM funktion t WHERE t.funktionnr = COALESCE(funktionnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_funktion_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM funktion t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_funktion_update(IN funktionnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_funktionnr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE funktion t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.funktionnr = Original_funktionnr;
END$$

CREATE PROCEDURE pv_funktionsgruppe_delete(IN Original_funktionsgruppenr INT, IN Original_BLV TINYINT(1),
  IN Original_Dokumentreaktivierung TINYINT(1), IN Original_Partnerzusammenlegung TINYINT(1),
  IN Original_aktiv TINYINT(1), IN Original_barcodeetiketten TINYINT(1), IN Original_beschreibung VARCHAR(50),
  IN Original_bezeichnung VARCHAR(50), IN Original_edokapartner TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_funktionszuweisung TINYINT(1), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_zugehoerigkeit VARCHAR(255))
BEGIN
  DELETE t FROM funktionsgruppe t WHERE t.funktionsgruppenr = Original_funktionsgruppenr;
END$$

CREATE PROCEDURE pv_funktionsgruppe_insert(IN funktionsgruppenr INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN zugehoerigkeit VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN funktionszuweisung TINYINT(1),
  IN barcodeetiketten TINYINT(1), IN edokapartner TINYINT(1), IN Dokumentreaktivierung TINYINT(1),
  IN Partnerzusammenlegung TINYINT(1), IN BLV TINYINT(1))
BEGIN
  INSERT INTO funktionsgruppe (funktionsgruppenr, bezeichnung, beschreibung, zugehoerigkeit, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, funktionszuweisung, barcodeetiketten, edokapartner, Dokumentreaktivierung, Partnerzusammenlegung, BLV) VALUES (funktionsgruppenr, bezeichnung, beschreibung, zugehoerigkeit, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, funktionszuweisung, barcodeetiketten, edokapartner, Dokumentreaktivierung, Partnerzusammenlegung, BLV);
  SELECT t.* FROM funktionsgruppe t WHERE t.funktionsgruppenr = COALESCE(funktionsgruppenr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_Funktionsgruppe_Reportgruppe_delete(IN Original_FunktionsgruppeReportgruppeNr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_funktionsgruppeNr INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_reportgruppeNr INT)
BEGIN
  DELETE t FROM funktionsgruppe_reportgruppe t WHERE t.FunktionsgruppeReportgruppeNr = Original_FunktionsgruppeReportgruppeNr;
END$$

CREATE PROCEDURE pv_Funktionsgruppe_Reportgruppe_insert(IN FunktionsgruppeReportgruppeNr INT,
  IN funktionsgruppeNr INT, IN reportgruppeNr INT, IN aktiv TINYINT(1), IN mandantnr INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO funktionsgruppe_reportgruppe (FunktionsgruppeReportgruppeNr, funktionsgruppeNr, reportgruppeNr, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer) VALUES (FunktionsgruppeReportgruppeNr, funktionsgruppeNr, reportgruppeNr, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer);
  SELECT t.* FROM funktionsgruppe_reportgruppe t WHERE t.FunktionsgruppeReportgruppeNr = FunktionsgruppeReportgruppeNr;
END$$

CREATE PROCEDURE pv_Funktionsgruppe_Reportgruppe_update(IN FunktionsgruppeReportgruppeNr INT,
  IN funktionsgruppeNr INT, IN reportgruppeNr INT, IN aktiv TINYINT(1), IN Param1 INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN Original_FunktionsgruppeReportgruppeNr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_funktionsgruppeNr INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_reportgruppeNr INT)
BEGIN
  UPDATE funktionsgruppe_reportgruppe t SET t.funktionsgruppeNr = funktionsgruppeNr, t.reportgruppeNr = reportgruppeNr, t.aktiv = aktiv, t.mandantnr = Param1, t.mutiert_am = mutiert_am, t.erstellt_am = erstellt_am, t.mutierer = mutierer WHERE t.FunktionsgruppeReportgruppeNr = Original_FunktionsgruppeReportgruppeNr;
END$$

CREATE PROCEDURE pv_funktionsgruppe_rolle_delete(IN Original_Funktionsgrupperollenr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_funktionsgruppenr INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT)
BEGIN
  DELETE t FROM funktionsgruppe_rolle t WHERE t.Funktionsgrupperollenr = Original_Funktionsgrupperollenr;
END$$

CREATE PROCEDURE pv_funktionsgruppe_rolle_insert(IN Funktionsgrupperollenr INT, IN funktionsgruppenr INT,
  IN rollenr INT, IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT)
BEGIN
  INSERT INTO funktionsgruppe_rolle (Funktionsgrupperollenr, funktionsgruppenr, rollenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (Funktionsgrupperollenr, funktionsgruppenr, rollenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM funktionsgruppe_rolle t WHERE t.Funktionsgrupperollenr = Funktionsgrupperollenr;
END$$

CREATE PROCEDURE pv_funktionsgruppe_rolle_update(IN Funktionsgrupperollenr INT, IN funktionsgruppenr INT,
  IN rollenr INT, IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN Original_Funktionsgrupperollenr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_funktionsgruppenr INT, IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT)
BEGIN
  UPDATE funktionsgruppe_rolle t SET t.funktionsgruppenr = funktionsgruppenr, t.rollenr = rollenr, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.Funktionsgrupperollenr = Original_Funktionsgrupperollenr;
END$$

CREATE PROCEDURE pv_funktionsgruppe_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM funktionsgruppe t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_funktionsgruppe_update(IN funktionsgruppenr INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN zugehoerigkeit VARCHAR(255), IN Param1 INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN funktionszuweisung TINYINT(1),
  IN barcodeetiketten TINYINT(1), IN edokapartner TINYINT(1), IN Dokumentreaktivierung TINYINT(1),
  IN Partnerzusammenlegung TINYINT(1), IN BLV TINYINT(1), IN Original_funktionsgruppenr INT,
  IN Original_BLV TINYINT(1), IN Original_Dokumentreaktivierung TINYINT(1),
  IN Original_Partnerzusammenlegung TINYINT(1), IN Original_aktiv TINYINT(1),
  IN Original_barcodeetiketten TINYINT(1), IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50),
  IN Original_edokapartner TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_funktionszuweisung TINYINT(1), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_zugehoerigkeit VARCHAR(255))
BEGIN
  UPDATE funktionsgruppe t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.zugehoerigkeit = zugehoerigkeit, t.mandantnr = Param1, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.funktionszuweisung = funktionszuweisung, t.barcodeetiketten = barcodeetiketten, t.edokapartner = edokapartner, t.Dokumentreaktivierung = Dokumentreaktivierung, t.Partnerzusammenlegung = Partnerzusammenlegung, t.BLV = BLV WHERE t.funktionsgruppenr = Original_funktionsgruppenr;
END$$

CREATE PROCEDURE pv_grund_delete(IN Original_grundnr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_grund VARCHAR(255), IN Original_grundtyp INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM grund t WHERE t.grundnr = Original_grundnr;
END$$

CREATE PROCEDURE pv_grund_insert(IN grundnr INT, IN grund VARCHAR(255), IN grundtyp INT, IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN aktiv TINYINT(1), IN mandantnr INT)
BEGIN
  INSERT INTO grund (grundnr, grund, grundtyp, erstellt_am, mutiert_am, mutierer, aktiv, mandantnr) VALUES (grundnr, grund, grundtyp, erstellt_am, mutiert_am, mutierer, aktiv, mandantnr);
  SELECT t.* FROM grund t WHERE t.grundnr = COALESCE(grundnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_grund_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM grund t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_grund_update(IN grundnr INT, IN grund VARCHAR(255), IN grundtyp INT, IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN aktiv TINYINT(1), IN Param1 INT, IN Original_grundnr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_grund VARCHAR(255),
  IN Original_grundtyp INT, IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE grund t SET t.grund = grund, t.grundtyp = grundtyp, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.aktiv = aktiv, t.mandantnr = Param1 WHERE t.grundnr = Original_grundnr;
END$$

CREATE PROCEDURE pv_idvmakros_delete(IN Original_idvmakronr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_ist_in_dll TINYINT(1),
  IN Original_makro VARCHAR(255), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM idvmakros t WHERE t.idvmakronr = Original_idvmakronr;
END$$

CREATE PROCEDURE pv_idvmakros_insert(IN idvmakronr INT, IN makro VARCHAR(255), IN beschreibung VARCHAR(255),
  IN ist_in_dll TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO idvmakros (idvmakronr, makro, beschreibung, ist_in_dll, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (idvmakronr, makro, beschreibung, ist_in_dll, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM idvmakros t WHERE t.idvmakronr = COALESCE(idvmakronr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_idvmakros_officevorlage_delete(IN Original_idvmakroofficevorlagenr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_idvmakronr INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_office_vorlagenr INT, IN Original_reihenfolge INT)
BEGIN
  DELETE t FROM idvmakro_office_vorlage t WHERE t.idvmakroofficevorlagenr = Original_idvmakroofficevorlagenr;
END$$

CREATE PROCEDURE pv_idvmakros_officevorlage_insert(IN idvmakroofficevorlagenr INT, IN reihenfolge INT,
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN office_vorlagenr INT, IN idvmakronr INT)
BEGIN
  INSERT INTO idvmakro_office_vorlage (idvmakroofficevorlagenr, reihenfolge, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr, idvmakronr) VALUES (idvmakroofficevorlagenr, reihenfolge, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr, idvmakronr);
  SELECT t.* FROM idvmakro_office_vorlage t WHERE t.idvmakroofficevorlagenr = idvmakroofficevorlagenr;
END$$

CREATE PROCEDURE pv_idvmakros_officevorlage_update(IN idvmakroofficevorlagenr INT, IN reihenfolge INT,
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN office_vorlagenr INT, IN idvmakronr INT, IN Original_idvmakroofficevorlagenr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_idvmakronr INT, IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_office_vorlagenr INT,
  IN Original_reihenfolge INT)
BEGIN
  UPDATE idvmakro_office_vorlage t SET t.reihenfolge = reihenfolge, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.office_vorlagenr = office_vorlagenr, t.idvmakronr = idvmakronr WHERE t.idvmakroofficevorlagenr = Original_idvmakroofficevorlagenr;
END$$

CREATE PROCEDURE pv_idvmakros_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM idvmakros t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_idvmakros_update(IN idvmakronr INT, IN makro VARCHAR(255), IN beschreibung VARCHAR(255),
  IN ist_in_dll TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_idvmakronr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_ist_in_dll TINYINT(1),
  IN Original_makro VARCHAR(255), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE idvmakros t SET t.makro = makro, t.beschreibung = beschreibung, t.ist_in_dll = ist_in_dll, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.idvmakronr = Original_idvmakronr;
END$$

CREATE PROCEDURE pv_key_tabelle_delete(IN Original_keynr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_key_wert INT,
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM key_tabelle t WHERE t.keynr = Original_keynr;
END$$

CREATE PROCEDURE pv_key_tabelle_insert(IN beschreibung VARCHAR(255), IN key_wert INT, IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO key_tabelle (beschreibung, key_wert, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (beschreibung, key_wert, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM key_tabelle t WHERE t.keynr = LAST_INSERT_ID();
END$$

CREATE PROCEDURE pv_key_tabelle_select()
BEGIN
  SELECT t.* FROM key_tabelle t;
END$$

CREATE PROCEDURE pv_key_tabelle_update(IN beschreibung VARCHAR(255), IN key_wert INT, IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_keynr INT,
  IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_key_wert INT, IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN keynr INT)
BEGIN
  UPDATE key_tabelle t SET t.beschreibung = beschreibung, t.key_wert = key_wert, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.keynr = Original_keynr;
END$$

CREATE PROCEDURE pv_loeschgrund_delete(IN Original_loeschgrundnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer VARCHAR(10), IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM loeschgrund t WHERE t.loeschgrundnr = Original_loeschgrundnr;
END$$

CREATE PROCEDURE pv_loeschgrund_insert(IN loeschgrundnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer VARCHAR(10))
BEGIN
  INSERT INTO loeschgrund (loeschgrundnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (loeschgrundnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM loeschgrund t WHERE t.loeschgrundnr = COALESCE(loeschgrundnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_loeschgrund_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM loeschgrund t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_loeschgrund_update(IN loeschgrundnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN Param1 INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer VARCHAR(10), IN Original_loeschgrundnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer VARCHAR(10), IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE loeschgrund t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = Param1, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.loeschgrundnr = Original_loeschgrundnr;
END$$

CREATE PROCEDURE pv_mailtexte_delete(IN Original_mailtextnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_betreff VARCHAR(1024), IN Original_erstellt_am DATETIME(3),
  IN Original_inhalt VARCHAR(1024), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_sprache INT)
BEGIN
  DELETE t FROM mailtexte t WHERE t.mailtextnr = Original_mailtextnr;
END$$

CREATE PROCEDURE pv_mailtexte_insert(IN mailtextnr INT, IN beschreibung VARCHAR(50), IN sprache INT,
  IN betreff VARCHAR(1024), IN inhalt VARCHAR(1024), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN mandantnr INT)
BEGIN
  INSERT INTO mailtexte (mailtextnr, beschreibung, sprache, betreff, inhalt, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr) VALUES (mailtextnr, beschreibung, sprache, betreff, inhalt, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr);
  SELECT t.* FROM mailtexte t WHERE t.mailtextnr = COALESCE(mailtextnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_mailtexte_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM mailtexte t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_mailtexte_update(IN mailtextnr INT, IN beschreibung VARCHAR(50), IN sprache INT,
  IN betreff VARCHAR(1024), IN inhalt VARCHAR(1024), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN mandantnr INT, IN Original_mailtextnr INT,
  IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(50), IN Original_betreff VARCHAR(1024),
  IN Original_erstellt_am DATETIME(3), IN Original_inhalt VARCHAR(1024), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_sprache INT)
BEGIN
  UPDATE mailtexte t SET t.beschreibung = beschreibung, t.sprache = sprache, t.betreff = betreff, t.inhalt = inhalt, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.mandantnr = mandantnr WHERE t.mailtextnr = Original_mailtextnr;
END$$

CREATE PROCEDURE pv_marktbereich_delete(IN Original_marktbereichnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM marktbereich t WHERE t.marktbereichnr = Original_marktbereichnr;
END$$

CREATE PROCEDURE pv_marktbereich_insert(IN marktbereichnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO marktbereich (marktbereichnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (marktbereichnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM marktbereich t WHERE t.marktbereichnr = COALESCE(marktbereichnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_marktbereich_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM marktbereich t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_marktbereich_update(IN marktbereichnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_marktbereichnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE marktbereich t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.marktbereichnr = Original_marktbereichnr;
END$$

CREATE PROCEDURE pv_meldungstexte_delete(IN Original_meldungstextnr INT, IN Original_Beschreibung VARCHAR(255),
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_inhalt VARCHAR(1024),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_sprache INT)
BEGIN
  DELETE t FROM meldungstexte t WHERE t.meldungstextnr = Original_meldungstextnr;
END$$

CREATE PROCEDURE pv_meldungstexte_insert(IN meldungstextnr INT, IN sprache INT, IN inhalt VARCHAR(1024),
  IN Beschreibung VARCHAR(255), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN mandantnr INT)
BEGIN
  INSERT INTO meldungstexte (meldungstextnr, sprache, inhalt, Beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr) VALUES (meldungstextnr, sprache, inhalt, Beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr);
  SELECT t.* FROM meldungstexte t WHERE t.meldungstextnr = meldungstextnr AND t.sprache = sprache;
END$$

CREATE PROCEDURE pv_meldungstexte_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM meldungstexte t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_meldungstexte_update(IN meldungstextnr INT, IN sprache INT, IN inhalt VARCHAR(1024),
  IN Beschreibung VARCHAR(255), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN mandantnr INT, IN Original_meldungstextnr INT, IN Original_Beschreibung VARCHAR(255),
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_inhalt VARCHAR(1024),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_sprache INT)
BEGIN
  UPDATE meldungstexte t SET t.sprache = sprache, t.inhalt = inhalt, t.Beschreibung = Beschreibung, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.mandantnr = mandantnr WHERE t.meldungstextnr = Original_meldungstextnr;
END$$

CREATE PROCEDURE pv_mitarbeiter_funktionsgruppe_delete(IN Original_mitarbeiter_funktionsgruppenr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_funktionsgruppenr INT,
  IN Original_mandantnr INT, IN Original_mitarbeiternr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM mitarbeiter_funktionsgruppe t WHERE t.mitarbeiter_funktionsgruppenr = Original_mitarbeiter_funktionsgruppenr;
END$$

CREATE PROCEDURE pv_mitarbeiter_funktionsgruppe_insert(IN mitarbeiter_funktionsgruppenr INT, IN mitarbeiternr INT,
  IN funktionsgruppenr INT, IN aktiv TINYINT(1), IN mandantnr INT, IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO mitarbeiter_funktionsgruppe (mitarbeiter_funktionsgruppenr, mitarbeiternr, funktionsgruppenr, aktiv, mandantnr, erstellt_am, mutiert_am, mutierer) VALUES (mitarbeiter_funktionsgruppenr, mitarbeiternr, funktionsgruppenr, aktiv, mandantnr, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM mitarbeiter_funktionsgruppe t WHERE t.mitarbeiter_funktionsgruppenr = mitarbeiter_funktionsgruppenr;
END$$

CREATE PROCEDURE pv_mitarbeiter_funktionsgruppe_update(IN mitarbeiter_funktionsgruppenr INT, IN mitarbeiternr INT,
  IN funktionsgruppenr INT, IN aktiv TINYINT(1), IN mandantnr INT, IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_mitarbeiter_funktionsgruppenr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_funktionsgruppenr INT,
  IN Original_mandantnr INT, IN Original_mitarbeiternr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE mitarbeiter_funktionsgruppe t SET t.mitarbeiternr = mitarbeiternr, t.funktionsgruppenr = funktionsgruppenr, t.aktiv = aktiv, t.mandantnr = mandantnr, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.mitarbeiter_funktionsgruppenr = Original_mitarbeiter_funktionsgruppenr;
END$$

CREATE PROCEDURE pv_mitarbeiter_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM mitarbeiter t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_mitarbeiterrolle_delete(IN Original_mitarbeiterrollenr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mitarbeiternr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT)
BEGIN
  DELETE t FROM mitarbeiterrolle t WHERE t.mitarbeiterrollenr = Original_mitarbeiterrollenr;
END$$

CREATE PROCEDURE pv_mitarbeiterrolle_insert(IN mitarbeiterrollenr INT, IN mitarbeiternr INT, IN rollenr INT,
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO mitarbeiterrolle (mitarbeiterrollenr, mitarbeiternr, rollenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (mitarbeiterrollenr, mitarbeiternr, rollenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM mitarbeiterrolle t WHERE t.mitarbeiterrollenr = mitarbeiterrollenr;
END$$

CREATE PROCEDURE pv_mitarbeiterrolle_update(IN mitarbeiterrollenr INT, IN mitarbeiternr INT, IN rollenr INT,
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_mitarbeiterrollenr INT, IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mitarbeiternr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT)
BEGIN
  UPDATE mitarbeiterrolle t SET t.mitarbeiternr = mitarbeiternr, t.rollenr = rollenr, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.mitarbeiterrollenr = Original_mitarbeiterrollenr;
END$$

CREATE PROCEDURE pv_niederlassung_dok_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM niederlassung t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_nldokumenttyp_delete(IN Original_nldokumenttypnr INT, IN Original_aktiv TINYINT(1),
  IN Original_dokumenttypnr INT, IN Original_erstellt_am DATETIME(3), IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_niederlassungnr INT)
BEGIN
  DELETE t FROM nldokumenttyp t WHERE t.nldokumenttypnr = Original_nldokumenttypnr;
END$$

CREATE PROCEDURE pv_nldokumenttyp_insert(IN nldokumenttypnr INT, IN niederlassungnr INT, IN dokumenttypnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO nldokumenttyp (nldokumenttypnr, niederlassungnr, dokumenttypnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (nldokumenttypnr, niederlassungnr, dokumenttypnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM nldokumenttyp t WHERE t.nldokumenttypnr = nldokumenttypnr;
END$$

CREATE PROCEDURE pv_nldokumenttyp_update(IN nldokumenttypnr INT, IN niederlassungnr INT, IN dokumenttypnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_nldokumenttypnr INT, IN Original_aktiv TINYINT(1), IN Original_dokumenttypnr INT,
  IN Original_erstellt_am DATETIME(3), IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_niederlassungnr INT)
BEGIN
  UPDATE nldokumenttyp t SET t.niederlassungnr = niederlassungnr, t.dokumenttypnr = dokumenttypnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.nldokumenttypnr = Original_nldokumenttypnr;
END$$

CREATE PROCEDURE pv_objektbezeichnung_delete(IN Original_objektbezeichnungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM objektbezeichnung t WHERE t.objektbezeichnungnr = Original_objektbezeichnungnr;
END$$

CREATE PROCEDURE pv_objektbezeichnung_insert(IN objektbezeichnungnr INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO objektbezeichnung (objektbezeichnungnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (objektbezeichnungnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM objektbezeichnung t WHERE t.objektbezeichnungnr = COALESCE(objektbezeichnungnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_objektbezeichnung_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM objektbezeichnung t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_objektbezeichnung_update(IN objektbezeichnungnr INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN Param1 INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_objektbezeichnungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE objektbezeichnung t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = Param1, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.objektbezeichnungnr = Original_objektbezeichnungnr;
END$$

CREATE PROCEDURE pv_office_vorlage_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM office_vorlage t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_ParameterSetName_delete(IN Original_ParameterSetNameID INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mitarbeiternr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_reportNr INT)
BEGIN
  DELETE t FROM parametersetname t WHERE t.ParameterSetNameID = Original_ParameterSetNameID;
END$$

CREATE PROCEDURE pv_ParameterSetName_insert(IN ParameterSetNameID INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN mitarbeiternr INT, IN reportNr INT, IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO parametersetname (ParameterSetNameID, bezeichnung, beschreibung, mitarbeiternr, reportNr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (ParameterSetNameID, bezeichnung, beschreibung, mitarbeiternr, reportNr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM parametersetname t WHERE t.ParameterSetNameID = ParameterSetNameID;
END$$

CREATE PROCEDURE pv_ParameterSetName_select(IN mitarbeiternr INT, IN reportnr INT)
BEGIN
  SELECT t.* FROM parametersetname t WHERE t.mitarbeiternr = mitarbeiternr AND t.reportNr = reportnr;
END$$

CREATE PROCEDURE pv_ParameterSetName_update(IN ParameterSetNameID INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN Param1 INT, IN Param2 INT, IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_ParameterSetNameID INT,
  IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mitarbeiternr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_reportNr INT)
BEGIN
  UPDATE parametersetname t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mitarbeiternr = Param1, t.reportNr = Param2, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.ParameterSetNameID = Original_ParameterSetNameID;
END$$

CREATE PROCEDURE pv_physischesarchiv_delete(IN Original_physischesarchivnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr VARCHAR(10), IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM physischesarchiv t WHERE t.physischesarchivnr = Original_physischesarchivnr;
END$$

CREATE PROCEDURE pv_physischesarchiv_insert(IN physischesarchivnr INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN sprache LONGBLOB, IN mandantnr VARCHAR(10), IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO physischesarchiv (physischesarchivnr, bezeichnung, beschreibung, sprache, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (physischesarchivnr, bezeichnung, beschreibung, sprache, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM physischesarchiv t WHERE t.physischesarchivnr = COALESCE(physischesarchivnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_physischesarchiv_select(IN mandantnr VARCHAR(10))
BEGIN
  SELECT t.* FROM physischesarchiv t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_physischesarchiv_update(IN physischesarchivnr INT, IN bezeichnung VARCHAR(50),
  IN beschreibung VARCHAR(50), IN sprache LONGBLOB, IN mandantnr VARCHAR(10), IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_physischesarchivnr INT,
  IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr VARCHAR(10), IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE physischesarchiv t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.sprache = sprache, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.physischesarchivnr = Original_physischesarchivnr;
END$$

CREATE PROCEDURE pv_profil_select(IN mitarbeiternr INT, IN mandantnr INT)
BEGIN
  SELECT t.* FROM profil t WHERE t.mitarbeiternr = mitarbeiternr AND t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_prozess_delete(IN Original_prozessnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_erstellung TINYINT(1), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_verwendung TINYINT(1))
BEGIN
  DELETE t FROM prozess t WHERE t.prozessnr = Original_prozessnr;
END$$

CREATE PROCEDURE pv_prozess_insert(IN prozessnr INT, IN beschreibung VARCHAR(255), IN bezeichnung VARCHAR(255),
  IN erstellung TINYINT(1), IN verwendung TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO prozess (prozessnr, beschreibung, bezeichnung, erstellung, verwendung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (prozessnr, beschreibung, bezeichnung, erstellung, verwendung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM prozess t WHERE t.prozessnr = COALESCE(prozessnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_prozess_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM prozess t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_prozess_update(IN prozessnr INT, IN beschreibung VARCHAR(255), IN bezeichnung VARCHAR(255),
  IN erstellung TINYINT(1), IN verwendung TINYINT(1), IN mandantnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_prozessnr INT,
  IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255),
  IN Original_erstellt_am DATETIME(3), IN Original_erstellung TINYINT(1), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_verwendung TINYINT(1))
BEGIN
  UPDATE prozess t SET t.beschreibung = beschreibung, t.bezeichnung = bezeichnung, t.erstellung = erstellung, t.verwendung = verwendung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.prozessnr = Original_prozessnr;
END$$

CREATE PROCEDURE pv_report_delete(IN Original_reportNr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(1024), IN Original_bezeichnung VARCHAR(255), IN Original_dateiname VARCHAR(50),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_odbc TINYINT(1), IN Original_oledb TINYINT(1),
  IN Original_sqlclient TINYINT(1))
BEGIN
  DELETE t FROM report t WHERE t.reportNr = Original_reportNr;
END$$

CREATE PROCEDURE pv_report_gruppe_select(IN mandantnr INT)
BEGIN
  SELECT t.*, t.reportgruppeNr AS report_gruppenr FROM reportgruppe t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_report_insert(IN reportNr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(1024),
  IN dateiname VARCHAR(50), IN aktiv TINYINT(1), IN mandantnr INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN reportfile LONGBLOB, IN odbc TINYINT(1), IN oledb TINYINT(1),
  IN sqlclient TINYINT(1))
BEGIN
  INSERT INTO report (reportNr, bezeichnung, beschreibung, dateiname, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer, reportfile, odbc, oledb, sqlclient) VALUES (reportNr, bezeichnung, beschreibung, dateiname, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer, reportfile, odbc, oledb, sqlclient);
  SELECT t.* FROM report t WHERE t.reportNr = COALESCE(reportNr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_report_reportfeldregel_delete(IN Original_ReportReportfeldregelNr INT,
  IN Original_Reihenfolge INT, IN Original_ReportFeldRegelNr INT, IN Original_aktiv TINYINT(1),
  IN Original_eingabe_zwingend TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_reportNr INT)
BEGIN
  DELETE t FROM report_reportfeldregel t WHERE t.ReportReportfeldregelNr = Original_ReportReportfeldregelNr;
END$$

CREATE PROCEDURE pv_report_reportfeldregel_insert(IN ReportReportfeldregelNr INT, IN reportNr INT,
  IN ReportFeldRegelNr INT, IN aktiv TINYINT(1), IN Reihenfolge INT, IN mandantnr INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN eingabe_zwingend TINYINT(1))
BEGIN
  INSERT INTO report_reportfeldregel (ReportReportfeldregelNr, reportNr, ReportFeldRegelNr, aktiv, Reihenfolge, mandantnr, mutiert_am, erstellt_am, mutierer, eingabe_zwingend) VALUES (ReportReportfeldregelNr, reportNr, ReportFeldRegelNr, aktiv, Reihenfolge, mandantnr, mutiert_am, erstellt_am, mutierer, eingabe_zwingend);
  SELECT t.* FROM report_reportfeldregel t WHERE t.ReportReportfeldregelNr = ReportReportfeldregelNr;
END$$

CREATE PROCEDURE pv_report_reportfeldregel_update(IN ReportReportfeldregelNr INT, IN reportNr INT,
  IN ReportFeldRegelNr INT, IN aktiv TINYINT(1), IN Reihenfolge INT, IN mandantnr INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN eingabe_zwingend TINYINT(1),
  IN Original_ReportReportfeldregelNr INT, IN Original_Reihenfolge INT, IN Original_ReportFeldRegelNr INT,
  IN Original_aktiv TINYINT(1), IN Original_eingabe_zwingend TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_reportNr INT)
BEGIN
  UPDATE report_reportfeldregel t SET t.reportNr = reportNr, t.ReportFeldRegelNr = ReportFeldRegelNr, t.aktiv = aktiv, t.Reihenfolge = Reihenfolge, t.mandantnr = mandantnr, t.mutiert_am = mutiert_am, t.erstellt_am = erstellt_am, t.mutierer = mutierer, t.eingabe_zwingend = eingabe_zwingend WHERE t.ReportReportfeldregelNr = Original_ReportReportfeldregelNr;
END$$

CREATE PROCEDURE pv_report_reportgruppe_insert(IN report_reportgruppenr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN reportnr INT, IN report_gruppenr INT)
BEGIN
  INSERT INTO report_reportgruppe (report_reportgruppenr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, reportnr, report_gruppenr) VALUES (report_reportgruppenr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, reportnr, report_gruppenr);
  SELECT t.* FROM report_reportgruppe t WHERE t.report_reportgruppenr = report_reportgruppenr;
END$$

CREATE PROCEDURE pv_report_reportgruppe_update(IN report_reportgruppenr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN reportnr INT, IN report_gruppenr INT,
  IN Original_report_reportgruppenr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_report_gruppenr INT,
  IN Original_reportnr INT)
BEGIN
  UPDATE report_reportgruppe t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.reportnr = reportnr, t.report_gruppenr = report_gruppenr WHERE t.report_reportgruppenr = Original_report_reportgruppenr;
END$$

CREATE PROCEDURE pv_report_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM report t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_report_update(IN reportNr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(1024),
  IN dateiname VARCHAR(50), IN aktiv TINYINT(1), IN Param1 INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN Original_reportNr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(1024), IN Original_bezeichnung VARCHAR(255), IN Original_dateiname VARCHAR(50),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN reportfile LONGBLOB, IN mandantnr INT, IN odbc TINYINT(1),
  IN oledb TINYINT(1), IN sqlclient TINYINT(1), IN Original_odbc TINYINT(1), IN Original_oledb TINYINT(1),
  IN Original_sqlclient TINYINT(1))
BEGIN
  UPDATE report t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.dateiname = dateiname, t.aktiv = aktiv, t.mandantnr = COALESCE(Param1, mandantnr), t.mutiert_am = mutiert_am, t.erstellt_am = erstellt_am, t.mutierer = mutierer, t.reportfile = reportfile, t.odbc = odbc, t.oledb = oledb, t.sqlclient = sqlclient WHERE t.reportNr = Original_reportNr;
END$$

CREATE PROCEDURE pv_reportfeld_delete(IN Original_reportfeld_nr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_reihenfolge INT, IN Original_reportfeldregelnr INT,
  IN Original_reportnr INT)
BEGIN
  DELETE t FROM reportfeld t WHERE t.reportfeld_nr = Original_reportfeld_nr;
END$$

CREATE PROCEDURE pv_reportfeld_insert(IN reportfeld_nr INT, IN reportfeldregelnr INT, IN reportnr INT,
  IN reihenfolge INT, IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT)
BEGIN
  INSERT INTO reportfeld (reportfeld_nr, reportfeldregelnr, reportnr, reihenfolge, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (reportfeld_nr, reportfeldregelnr, reportnr, reihenfolge, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM reportfeld t WHERE t.reportfeld_nr = reportfeld_nr;
END$$

CREATE PROCEDURE pv_reportfeld_update(IN reportfeld_nr INT, IN reportfeldregelnr INT, IN reportnr INT,
  IN reihenfolge INT, IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN Original_reportfeld_nr INT, IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_reihenfolge INT, IN Original_reportfeldregelnr INT, IN Original_reportnr INT)
BEGIN
  UPDATE reportfeld t SET t.reportfeldregelnr = reportfeldregelnr, t.reportnr = reportnr, t.reihenfolge = reihenfolge, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.reportfeld_nr = Original_reportfeld_nr;
END$$

CREATE PROCEDURE pv_reportfeldregel_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM reportfeldregel t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_reportgruppe_delete(IN Original_reportgruppeNr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_funktionsgruppenr INT, IN Original_report_gruppenr INT)
BEGIN
  DELETE t FROM reportgruppe t WHERE t.reportgruppeNr = COALESCE(Original_reportgruppeNr, Original_funktionsgruppenr, Original_report_gruppenr);
END$$

CREATE PROCEDURE pv_reportgruppe_insert(IN reportgruppeNr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN aktiv TINYINT(1), IN mandantnr INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN funktionsgruppenr INT, IN report_gruppenr INT)
BEGIN
  INSERT INTO reportgruppe (reportgruppeNr, bezeichnung, beschreibung, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer) VALUES (COALESCE(reportgruppeNr, funktionsgruppenr, report_gruppenr), bezeichnung, beschreibung, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer);
  SELECT t.* FROM reportgruppe t WHERE t.reportgruppeNr = COALESCE(reportgruppeNr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_reportgruppe_report_delete(IN Original_ReportgruppeReportNr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_reportNr INT, IN Original_reportgruppeNr INT)
BEGIN
  DELETE t FROM reportgruppe_report t WHERE t.ReportgruppeReportNr = Original_ReportgruppeReportNr;
END$$

CREATE PROCEDURE pv_reportgruppe_report_insert(IN ReportgruppeReportNr INT, IN reportgruppeNr INT, IN reportNr INT,
  IN aktiv TINYINT(1), IN mandantnr INT, IN mutiert_am DATETIME(3), IN erstellt_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO reportgruppe_report (ReportgruppeReportNr, reportgruppeNr, reportNr, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer) VALUES (ReportgruppeReportNr, reportgruppeNr, reportNr, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer);
  SELECT t.* FROM reportgruppe_report t WHERE t.ReportgruppeReportNr = ReportgruppeReportNr;
END$$

CREATE PROCEDURE pv_reportgruppe_report_update(IN ReportgruppeReportNr INT, IN reportgruppeNr INT, IN reportNr INT,
  IN aktiv TINYINT(1), IN Param1 INT, IN mutiert_am DATETIME(3), IN erstellt_am DATETIME(3), IN mutierer INT,
  IN Original_ReportgruppeReportNr INT, IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_reportNr INT,
  IN Original_reportgruppeNr INT)
BEGIN
  UPDATE reportgruppe_report t SET t.reportgruppeNr = reportgruppeNr, t.reportNr = reportNr, t.aktiv = aktiv, t.mandantnr = Param1, t.mutiert_am = mutiert_am, t.erstellt_am = erstellt_am, t.mutierer = mutierer WHERE t.ReportgruppeReportNr = Original_ReportgruppeReportNr;
END$$

CREATE PROCEDURE pv_reportgruppe_select(IN mandantnr INT)
BEGIN
  SELECT t.*, t.reportgruppeNr AS report_gruppenr FROM reportgruppe t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_reportgruppe_update(IN reportgruppeNr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN aktiv TINYINT(1), IN Param2 INT, IN mutiert_am DATETIME(3),
  IN erstellt_am DATETIME(3), IN mutierer INT, IN Original_reportgruppeNr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN funktionsgruppenr INT,
  IN Param1 INT, IN Original_funktionsgruppenr INT, IN report_gruppenr INT, IN mandantnr INT,
  IN Original_report_gruppenr INT)
BEGIN
  UPDATE reportgruppe t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.aktiv = aktiv, t.mandantnr = COALESCE(Param2, Param1, mandantnr), t.mutiert_am = mutiert_am, t.erstellt_am = erstellt_am, t.mutierer = mutierer WHERE t.reportgruppeNr = COALESCE(Original_reportgruppeNr, Original_funktionsgruppenr, Original_report_gruppenr);
END$$

CREATE PROCEDURE pv_reprt_reportgruppe_delete(IN Original_report_reportgruppenr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_report_gruppenr INT, IN Original_reportnr INT)
BEGIN
  DELETE t FROM report_reportgruppe t WHERE t.report_reportgruppenr = Original_report_reportgruppenr;
END$$

CREATE PROCEDURE pv_rolle_report_gruppe_delete(IN Original_rolle_report_gruppe_nr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_report_gruppenr INT, IN Original_rollenr INT)
BEGIN
  DELETE t FROM rolle_report_gruppe t WHERE t.rolle_report_gruppe_nr = Original_rolle_report_gruppe_nr;
END$$

CREATE PROCEDURE pv_rolle_report_gruppe_insert(IN rolle_report_gruppe_nr INT, IN rollenr INT, IN report_gruppenr INT,
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO rolle_report_gruppe (rolle_report_gruppe_nr, rollenr, report_gruppenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (rolle_report_gruppe_nr, rollenr, report_gruppenr, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM rolle_report_gruppe t WHERE t.rolle_report_gruppe_nr = rolle_report_gruppe_nr;
END$$

CREATE PROCEDURE pv_rolle_report_gruppe_update(IN rolle_report_gruppe_nr INT, IN rollenr INT, IN report_gruppenr INT,
  IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_rolle_report_gruppe_nr INT, IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3),
  IN Original_report_gruppenr INT, IN Original_rollenr INT)
BEGIN
  UPDATE rolle_report_gruppe t SET t.rollenr = rollenr, t.report_gruppenr = report_gruppenr, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.rolle_report_gruppe_nr = Original_rolle_report_gruppe_nr;
END$$

CREATE PROCEDURE pv_rolle_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM rolle t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_rolle_sysadminfunktion_delete(IN Original_rolle_sysadminfnktnr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandant INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT, IN Original_sysadminfnktnr INT)
BEGIN
  DELETE t FROM rolle_sysadminfunktion t WHERE t.rolle_sysadminfnktnr = Original_rolle_sysadminfnktnr;
END$$

CREATE PROCEDURE pv_rolle_sysadminfunktion_insert(IN rolle_sysadminfnktnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN sysadminfnktnr INT, IN rollenr INT,
  IN mandant INT)
BEGIN
  INSERT INTO rolle_sysadminfunktion (rolle_sysadminfnktnr, aktiv, erstellt_am, mutiert_am, mutierer, sysadminfnktnr, rollenr, mandant) VALUES (rolle_sysadminfnktnr, aktiv, erstellt_am, mutiert_am, mutierer, sysadminfnktnr, rollenr, mandant);
  SELECT t.* FROM rolle_sysadminfunktion t WHERE t.rolle_sysadminfnktnr = rolle_sysadminfnktnr;
END$$

CREATE PROCEDURE pv_rolle_sysadminfunktion_update(IN rolle_sysadminfnktnr INT, IN aktiv TINYINT(1),
  IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN sysadminfnktnr INT, IN rollenr INT,
  IN mandant INT, IN Original_rolle_sysadminfnktnr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandant INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT, IN Original_sysadminfnktnr INT)
BEGIN
  UPDATE rolle_sysadminfunktion t SET t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.sysadminfnktnr = sysadminfnktnr, t.rollenr = rollenr, t.mandant = mandant WHERE t.rolle_sysadminfnktnr = Original_rolle_sysadminfnktnr;
END$$

CREATE PROCEDURE pv_rolleberechtigung_delete(IN Original_rolleberechtigungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_berechtigungnr INT, IN Original_beschreibung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT)
BEGIN
  DELETE t FROM rolleberechtigung t WHERE t.rolleberechtigungnr = Original_rolleberechtigungnr;
END$$

CREATE PROCEDURE pv_rolleberechtigung_insert(IN rolleberechtigungnr INT, IN berechtigungnr INT, IN rollenr INT,
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO rolleberechtigung (rolleberechtigungnr, berechtigungnr, rollenr, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (rolleberechtigungnr, berechtigungnr, rollenr, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM rolleberechtigung t WHERE t.rolleberechtigungnr = rolleberechtigungnr;
END$$

CREATE PROCEDURE pv_rolleberechtigung_update(IN rolleberechtigungnr INT, IN berechtigungnr INT, IN rollenr INT,
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_rolleberechtigungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_berechtigungnr INT, IN Original_beschreibung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_rollenr INT)
BEGIN
  UPDATE rolleberechtigung t SET t.berechtigungnr = berechtigungnr, t.rollenr = rollenr, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.rolleberechtigungnr = Original_rolleberechtigungnr;
END$$

CREATE PROCEDURE pv_spalten_delete(IN Original_eintragnr INT, IN Original_Breite INT,
  IN Original_Readonly TINYINT(1), IN Original_Reihenfolge INT, IN Original_aktiv TINYINT(1),
  IN Original_alsHacken TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_spalte VARCHAR(255),
  IN Original_tabelle VARCHAR(255), IN Original_tabellenspalte VARCHAR(255), IN Original_tiptext VARCHAR(255))
BEGIN
  DELETE t FROM spalten t WHERE t.eintragnr = Original_eintragnr;
END$$

CREATE PROCEDURE pv_spalten_insert(IN eintragnr INT, IN tabelle VARCHAR(255), IN tabellenspalte VARCHAR(255),
  IN spalte VARCHAR(255), IN Readonly TINYINT(1), IN alsHacken TINYINT(1), IN Breite INT, IN Reihenfolge INT,
  IN tiptext VARCHAR(255), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN mandantnr INT)
BEGIN
  INSERT INTO spalten (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr) VALUES (eintragnr, tabelle, tabellenspalte, spalte, Readonly, alsHacken, Breite, Reihenfolge, tiptext, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr);
  SELECT t.* FROM spalten t WHERE t.eintragnr = COALESCE(eintragnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_spalten_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM spalten t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_spalten_update(IN eintragnr INT, IN tabelle VARCHAR(255), IN tabellenspalte VARCHAR(255),
  IN spalte VARCHAR(255), IN Readonly TINYINT(1), IN alsHacken TINYINT(1), IN Breite INT, IN Reihenfolge INT,
  IN tiptext VARCHAR(255), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN Param1 INT, IN Original_eintragnr INT, IN Original_Breite INT, IN Original_Readonly TINYINT(1),
  IN Original_Reihenfolge INT, IN Original_aktiv TINYINT(1), IN Original_alsHacken TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_spalte VARCHAR(255), IN Original_tabelle VARCHAR(255),
  IN Original_tabellenspalte VARCHAR(255), IN Original_tiptext VARCHAR(255))
BEGIN
  UPDATE spalten t SET t.tabelle = tabelle, t.tabellenspalte = tabellenspalte, t.spalte = spalte, t.Readonly = Readonly, t.alsHacken = alsHacken, t.Breite = Breite, t.Reihenfolge = Reihenfolge, t.tiptext = tiptext, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.mandantnr = Param1 WHERE t.eintragnr = Original_eintragnr;
END$$

CREATE PROCEDURE pv_sqlqueries_delete(IN Original_querynr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_query VARCHAR(8000))
BEGIN
  DELETE t FROM sqlqueries t WHERE t.querynr = Original_querynr;
END$$

CREATE PROCEDURE pv_sqlqueries_insert(IN querynr INT, IN query VARCHAR(8000), IN beschreibung VARCHAR(255),
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN mandantnr INT)
BEGIN
  INSERT INTO sqlqueries (querynr, query, beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr) VALUES (querynr, query, beschreibung, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr);
  SELECT t.* FROM sqlqueries t WHERE t.querynr = COALESCE(querynr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_sqlqueries_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM sqlqueries t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_sqlqueries_update(IN querynr INT, IN query VARCHAR(8000), IN beschreibung VARCHAR(255),
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT, IN Param1 INT,
  IN Original_querynr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_query VARCHAR(8000))
BEGIN
  UPDATE sqlqueries t SET t.query = query, t.beschreibung = beschreibung, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.mandantnr = Param1 WHERE t.querynr = Original_querynr;
END$$

CREATE PROCEDURE pv_status_bezeichnung_delete(IN Original_status_bezeichnungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM status_bezeichnung t WHERE t.status_bezeichnungnr = Original_status_bezeichnungnr;
END$$

CREATE PROCEDURE pv_status_bezeichnung_insert(IN status_bezeichnungnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO status_bezeichnung (status_bezeichnungnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (status_bezeichnungnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM status_bezeichnung t WHERE t.status_bezeichnungnr = status_bezeichnungnr;
END$$

CREATE PROCEDURE pv_status_bezeichnung_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM status_bezeichnung t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_status_bezeichnung_update(IN status_bezeichnungnr INT, IN bezeichnung VARCHAR(255),
  IN beschreibung VARCHAR(255), IN mandantnr INT, IN aktiv TINYINT(1), IN erstellt_am DATETIME(3),
  IN mutiert_am DATETIME(3), IN mutierer INT, IN Original_status_bezeichnungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE status_bezeichnung t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.status_bezeichnungnr = Original_status_bezeichnungnr;
END$$

CREATE PROCEDURE pv_status_delete(IN Original_statusnr INT, IN Original_aktiv TINYINT(1),
  IN Original_dokument_ausgangsarchivieren TINYINT(1), IN Original_dokument_bearbeitung_abgeschlossen TINYINT(1),
  IN Original_dokumentbearbeitung_moeglich TINYINT(1), IN Original_erledigung_ab INT,
  IN Original_erstellt_am DATETIME(3), IN Original_folgestatus_durch_andere_rolle INT,
  IN Original_folgestatus_durch_anderen_verantwortlichen TINYINT(1), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_reihenfolge INT,
  IN Original_status_bezeichnungnr INT, IN Original_statustypnr INT)
BEGIN
  DELETE t FROM status t WHERE t.statusnr = Original_statusnr;
END$$

CREATE PROCEDURE pv_status_insert(IN statusnr INT, IN statustypnr INT, IN status_bezeichnungnr INT,
  IN reihenfolge INT, IN folgestatus_durch_anderen_verantwortlichen TINYINT(1),
  IN folgestatus_durch_andere_rolle INT, IN dokumentbearbeitung_moeglich TINYINT(1), IN erledigung_ab INT,
  IN dokument_ausgangsarchivieren TINYINT(1), IN dokument_bearbeitung_abgeschlossen TINYINT(1), IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO status (statusnr, statustypnr, status_bezeichnungnr, reihenfolge, folgestatus_durch_anderen_verantwortlichen, folgestatus_durch_andere_rolle, dokumentbearbeitung_moeglich, erledigung_ab, dokument_ausgangsarchivieren, dokument_bearbeitung_abgeschlossen, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (statusnr, statustypnr, status_bezeichnungnr, reihenfolge, folgestatus_durch_anderen_verantwortlichen, folgestatus_durch_andere_rolle, dokumentbearbeitung_moeglich, erledigung_ab, dokument_ausgangsarchivieren, dokument_bearbeitung_abgeschlossen, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM status t WHERE t.statusnr = statusnr;
END$$

CREATE PROCEDURE pv_status_update(IN statusnr INT, IN statustypnr INT, IN status_bezeichnungnr INT,
  IN reihenfolge INT, IN folgestatus_durch_anderen_verantwortlichen TINYINT(1),
  IN folgestatus_durch_andere_rolle INT, IN dokumentbearbeitung_moeglich TINYINT(1), IN erledigung_ab INT,
  IN dokument_ausgangsarchivieren TINYINT(1), IN dokument_bearbeitung_abgeschlossen TINYINT(1), IN mandantnr INT,
  IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_statusnr INT, IN Original_aktiv TINYINT(1), IN Original_dokument_ausgangsarchivieren TINYINT(1),
  IN Original_dokument_bearbeitung_abgeschlossen TINYINT(1), IN Original_dokumentbearbeitung_moeglich TINYINT(1),
  IN Original_erledigung_ab INT, IN Original_erstellt_am DATETIME(3), IN Original_folgestatus_durch_andere_rolle INT,
  IN Original_folgestatus_durch_anderen_verantwortlichen TINYINT(1), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_reihenfolge INT,
  IN Original_status_bezeichnungnr INT, IN Original_statustypnr INT)
BEGIN
  UPDATE status t SET t.statustypnr = statustypnr, t.status_bezeichnungnr = status_bezeichnungnr, t.reihenfolge = reihenfolge, t.folgestatus_durch_anderen_verantwortlichen = folgestatus_durch_anderen_verantwortlichen, t.folgestatus_durch_andere_rolle = folgestatus_durch_andere_rolle, t.dokumentbearbeitung_moeglich = dokumentbearbeitung_moeglich, t.erledigung_ab = erledigung_ab, t.dokument_ausgangsarchivieren = dokument_ausgangsarchivieren, t.dokument_bearbeitung_abgeschlossen = dokument_bearbeitung_abgeschlossen, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.statusnr = Original_statusnr;
END$$

CREATE PROCEDURE pv_statustyp_delete(IN Original_statustypnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(255), IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr VARCHAR(10), IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM statustyp t WHERE t.statustypnr = Original_statustypnr;
END$$

CREATE PROCEDURE pv_statustyp_insert(IN statustypnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN mandantnr VARCHAR(10), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT)
BEGIN
  INSERT INTO statustyp (statustypnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer) VALUES (statustypnr, bezeichnung, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM statustyp t WHERE t.statustypnr = COALESCE(statustypnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_statustyp_select(IN mandantnr CHAR(10))
BEGIN
  SELECT t.* FROM statustyp t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_statustyp_update(IN statustypnr INT, IN bezeichnung VARCHAR(255), IN beschreibung VARCHAR(255),
  IN mandantnr VARCHAR(10), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN Original_statustypnr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(255),
  IN Original_bezeichnung VARCHAR(255), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr VARCHAR(10),
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE statustyp t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.mandantnr = mandantnr, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.statustypnr = Original_statustypnr;
END$$

CREATE PROCEDURE pv_Steuerbefehl_delete(IN Original_feldsteuerungNr INT, IN Original_aktiv TINYINT(1),
  IN Original_bezeichnung VARCHAR(50), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3), IN Original_steuerung VARCHAR(50))
BEGIN
  DELETE t FROM steuerbefehl t WHERE t.feldsteuerungNr = Original_feldsteuerungNr;
END$$

CREATE PROCEDURE pv_Steuerbefehl_insert(IN feldsteuerungNr INT, IN steuerung VARCHAR(50), IN bezeichnung VARCHAR(50),
  IN aktiv TINYINT(1), IN mandantnr INT, IN mutiert_am DATETIME(3), IN erstellt_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO steuerbefehl (feldsteuerungNr, steuerung, bezeichnung, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer) VALUES (feldsteuerungNr, steuerung, bezeichnung, aktiv, mandantnr, mutiert_am, erstellt_am, mutierer);
  SELECT t.* FROM steuerbefehl t WHERE t.feldsteuerungNr = COALESCE(feldsteuerungNr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_Steuerbefehl_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM steuerbefehl t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_Steuerbefehl_update(IN feldsteuerungNr INT, IN steuerung VARCHAR(50), IN bezeichnung VARCHAR(50),
  IN aktiv TINYINT(1), IN Param1 INT, IN mutiert_am DATETIME(3), IN erstellt_am DATETIME(3), IN mutierer INT,
  IN Original_feldsteuerungNr INT, IN Original_aktiv TINYINT(1), IN Original_bezeichnung VARCHAR(50),
  IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3), IN Original_steuerung VARCHAR(50))
BEGIN
  UPDATE steuerbefehl t SET t.steuerung = steuerung, t.bezeichnung = bezeichnung, t.aktiv = aktiv, t.mandantnr = Param1, t.mutiert_am = mutiert_am, t.erstellt_am = erstellt_am, t.mutierer = mutierer WHERE t.feldsteuerungNr = Original_feldsteuerungNr;
END$$

CREATE PROCEDURE pv_sysobjects_select()
BEGIN
  SELECT table_name AS name, 0 AS id, 'U' AS xtype, create_time AS crdate FROM information_schema.tables WHERE table_schema = DATABASE() ORDER BY table_name;
END$$

CREATE PROCEDURE pv_tiptexte_delete(IN Original_sprache INT, IN Original_tiptextnr INT, IN Original_aktiv TINYINT(1),
  IN Original_erstellt_am DATETIME(3), IN Original_forciert TINYINT(1), IN Original_inhalt VARCHAR(1024),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM tiptexte t WHERE t.tiptextnr = Original_tiptextnr;
END$$

CREATE PROCEDURE pv_tiptexte_insert(IN tiptextnr INT, IN sprache INT, IN inhalt VARCHAR(1024),
  IN forciert TINYINT(1), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN mandantnr INT)
BEGIN
  INSERT INTO tiptexte (tiptextnr, sprache, inhalt, forciert, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr) VALUES (tiptextnr, sprache, inhalt, forciert, aktiv, erstellt_am, mutiert_am, mutierer, mandantnr);
  SELECT t.* FROM tiptexte t WHERE t.tiptextnr = COALESCE(tiptextnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_tiptexte_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM tiptexte t WHERE t.mandantnr = mandantnr;
END$$

CREATE PROCEDURE pv_tiptexte_update(IN tiptextnr INT, IN sprache INT, IN inhalt VARCHAR(1024),
  IN forciert TINYINT(1), IN aktiv TINYINT(1), IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3),
  IN mutierer INT, IN mandantnr INT, IN Original_sprache INT, IN Original_tiptextnr INT,
  IN Original_aktiv TINYINT(1), IN Original_erstellt_am DATETIME(3), IN Original_forciert TINYINT(1),
  IN Original_inhalt VARCHAR(1024), IN Original_mandantnr INT, IN Original_mutierer INT,
  IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE tiptexte t SET t.sprache = sprache, t.inhalt = inhalt, t.forciert = forciert, t.aktiv = aktiv, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer, t.mandantnr = mandantnr WHERE t.tiptextnr = Original_tiptextnr;
END$$

CREATE PROCEDURE pv_zuordnung_delete(IN Original_zuordnungnr INT, IN Original_aktiv TINYINT(1),
  IN Original_beschreibung VARCHAR(50), IN Original_bezeichnung VARCHAR(50), IN Original_erstellt_am DATETIME(3),
  IN Original_mandantnr INT, IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  DELETE t FROM zuordnung t WHERE t.zuordnungnr = Original_zuordnungnr;
END$$

CREATE PROCEDURE pv_zuordnung_update(IN zuordnungnr INT, IN bezeichnung VARCHAR(50), IN beschreibung VARCHAR(50),
  IN aktiv TINYINT(1), IN Param1 INT, IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT,
  IN Original_zuordnungnr INT, IN Original_aktiv TINYINT(1), IN Original_beschreibung VARCHAR(50),
  IN Original_bezeichnung VARCHAR(50), IN Original_erstellt_am DATETIME(3), IN Original_mandantnr INT,
  IN Original_mutierer INT, IN Original_mutiert_am DATETIME(3))
BEGIN
  UPDATE zuordnung t SET t.bezeichnung = bezeichnung, t.beschreibung = beschreibung, t.aktiv = aktiv, t.mandantnr = Param1, t.erstellt_am = erstellt_am, t.mutiert_am = mutiert_am, t.mutierer = mutierer WHERE t.zuordnungnr = Original_zuordnungnr;
END$$

CREATE PROCEDURE pv_zuordung_insert(IN zuordnungnr INT, IN bezeichnung VARCHAR(50), IN beschreibung VARCHAR(50),
  IN aktiv TINYINT(1), IN mandantnr INT, IN erstellt_am DATETIME(3), IN mutiert_am DATETIME(3), IN mutierer INT)
BEGIN
  INSERT INTO zuordnung (zuordnungnr, bezeichnung, beschreibung, aktiv, mandantnr, erstellt_am, mutiert_am, mutierer) VALUES (zuordnungnr, bezeichnung, beschreibung, aktiv, mandantnr, erstellt_am, mutiert_am, mutierer);
  SELECT t.* FROM zuordnung t WHERE t.zuordnungnr = COALESCE(zuordnungnr, LAST_INSERT_ID());
END$$

CREATE PROCEDURE pv_zuordung_select(IN mandantnr INT)
BEGIN
  SELECT t.* FROM zuordnung t WHERE t.mandantnr = mandantnr;
END$$

DELIMITER ;
