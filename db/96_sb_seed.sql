-- Serial-letter seed: the permission "Serienbriefe" for the roles of the user who runs the program (@edoka_user), the
-- rules of the serial-letter standard fields (numbers as frmtextmarken reads them: 10 address, 20 salutation,
-- 89 name, 111 first name, 98 street, 96 postcode, 93 place), a serial-letter template (document type "Serienbrief
-- Kundeninformation" of the standard status type, owned by the user, a Word file whose bookmarks hold address and
-- salutation, stored one byte longer as the program reads it), and two partners with an address block for a partner list.

INSERT INTO berechtigung (berechtigungnr, bezeichnung, beschreibung, sysadminfunktion, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT COALESCE(MAX(b.berechtigungnr), 0) + 1, 'Serienbriefe', 'Serienbriefe und Partnerlisten', 0, 1, 1, NOW(3), NOW(3), 0
FROM berechtigung b HAVING NOT EXISTS (SELECT 1 FROM berechtigung x WHERE x.bezeichnung = 'Serienbriefe');
INSERT INTO rolleberechtigung (rolleberechtigungnr, berechtigungnr, rollenr, beschreibung, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT (SELECT COALESCE(MAX(x.rolleberechtigungnr), 0) FROM rolleberechtigung x) + ROW_NUMBER() OVER (ORDER BY mr.rollenr),
  b.berechtigungnr, mr.rollenr, 'Serienbriefe', 1, 1, NOW(3), NOW(3), 0
FROM mitarbeiter m JOIN mitarbeiterrolle mr ON mr.mitarbeiternr = m.mitarbeiternr
JOIN berechtigung b ON b.bezeichnung = 'Serienbriefe'
WHERE m.tgnummer = @edoka_user AND NOT EXISTS (SELECT 1 FROM rolleberechtigung x WHERE x.rollenr = mr.rollenr AND x.berechtigungnr = b.berechtigungnr);

INSERT INTO vorlagenfeldregel (vorlagenfeldregelnr, bezeichnung, beschreibung, datenherkunft, feldtyp, zwingend, cold_indexfeld,
  eingabeformat, validierungsregel, readonly, userinterface, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT v.nr, v.bez, 'Serienbrief', '', 'Text', 0, 0, '', '', 1, 0, 1, 1, NOW(3), NOW(3), 0 FROM (
  SELECT 10 AS nr, 'Zustelladresse' AS bez UNION ALL SELECT 20, 'Briefanrede' UNION ALL SELECT 89, 'Name'
  UNION ALL SELECT 111, 'Vorname' UNION ALL SELECT 98, 'Strasse' UNION ALL SELECT 96, 'PLZ' UNION ALL SELECT 93, 'Ort') v
WHERE NOT EXISTS (SELECT 1 FROM vorlagenfeldregel r WHERE r.vorlagenfeldregelnr = v.nr);

CREATE TEMPORARY TABLE sb_seed AS
SELECT (SELECT COALESCE(MAX(o.office_vorlagenr), 0) + 1 FROM office_vorlage o) AS ovnr,
  (SELECT COALESCE(MAX(t.dokumenttypnr), 0) + 1 FROM dokumenttyp t) AS dtnr,
  (SELECT COALESCE(MAX(f.vorlagenfeldnr), 0) FROM vorlagenfeld f) AS vfnr
FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM dokumenttyp t WHERE t.bezeichnung = 'Serienbrief Kundeninformation');

INSERT INTO office_vorlage (office_vorlagenr, bezeichnung, beschreibung, vorlagename, prefix_dokumentname, idv_vorlage, office_vorlage,
  absender_ersteller, idv_nativ, dokument_geschuetzt, kopfzeile_generieren, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, anwendungnr)
SELECT s.ovnr, 'Serienbrief', 'Serienbrief Kundeninformation', 'Serienbrief.docx', 'SB', 0, 'Serienbrief.docx', 0, 0, 0, 0, 1, 1,
  NOW(3), NOW(3), 0, 4 FROM sb_seed s;
INSERT INTO office2010_vorlage_datei (office_vorlage_dateinr, datei, anwendungnr, erstellt_am, mutiert_am, mutierer, mandantnr, aktiv,
  bemerkung, dateiname)
SELECT s.ovnr, 0x504B03041400000008009B748E5D683B0804F900000030020000130000005B436F6E74656E745F54797065735D2E786D6CAD91CB4EC33014447FC5F2B64A1C5820849274C163092CCA075CD9378955BFE4EB96F6EFB9E96B810A6C58DA33676664B7CB9D77628B996C0C9DBCA91B2930E8686C183BF9B17AA9EEA5A002C1808B013BB94792CBBE5DED139260365027A752D28352A427F440754C18581962F650F898479540AF614475DB34774AC7503094AACC19B26F9F70808D2BE279C7D7C71D191D49F17834CE5D9D84949CD5505857DB60BEB554A7869AC98387269B68C106A9AE36CCCACF0527EE8D1F265B83E21D727905CF2EF519B35126EA8D67B2FE3DE6CACE380C56E3859FD3528E1A89F8C5BDAB2F8A071B167FED202C8539FAFF1DE7E4F30475F8F1FE0B504B03041400000008009B748E5D9BFD37EAAD000000290100000B0000005F72656C732F2E72656C738DCF3B0EC2300C06E0AB44DE695A068450D32E08A92B2A07B01237AD681E4AC2A3B7270303450C8CB67F7F96EBF6696676A7102767055445098CAC746AB25AC0A53F6DF6C06242AB707696042C14A16DEA33CD98F24A1C271F59366C1430A6E40F9C473992C158384F364F06170CA65C06CD3DCA2B6AE2DBB2DCF1F069C0DA649D12103A5501EB174FFFD86E18264947276F866CFA71E22B91650C9A9280870B8AAB77BBC82CF0A6E6AB179B17504B03041400000008009B748E5DA11EC18E99010000EF03000011000000776F72642F646F63756D656E742E786D6C9D53CD6EDB300C7E1542E72C4A76280A234ED1226D5AF432201D06ECA6584C2CC4A2044AAED73DCF9E61A7DDF262A39362EB8AA5097AA12490FC7E086A72F1CD37F0889C5CA0528D8723054855B08ED6A5FAFC70F3E15C41CA86AC690261A99E30A98BE9A42B6CA85A8F94410028155DA9EA9C63A175AA6AF4260D434492DC2AB037599EBCD65D601B39549892E0FB467F1C8DCEB4378E540FB90CF6A93FE3FE1136DEF066910D67E80A674B25E2BA828C171D0FF3EBD9FDD736656C1A63591051E9BE8FFBB05355A4682A298D92457E4435BDDC174EB4544CFBC82F99AEC9FEE1D1BB747C5673F4FA36ED026B86354ACC87B85FBA1CBF7279C50E578618ED091661268D04AD78B94566A4A366C7C74107FF80BC67045F1CC38AB1DD494B03B8AB49AEDEE5EF6D46D7200DC09A94A0933A2940469839A4941B7429B7B4966AE40E5D4699536D9648C343A2DE563247268425B2C982D9F32D1C82137847E821CA57D8FEA4C6C91613CC3145DEFEA8EA836427F3DE887BB23B5C98F3F6D7EB3D3C19E8AE96E15C19DAFCB73D61953FF17E7DF7FF49FFFDABD3DF504B03041400000008009B748E5DB932BD71AB0000001E0100001C000000776F72642F5F72656C732F646F63756D656E742E786D6C2E72656C738DCFC10AC2300C06E05729B9BB6E1E4464DD2E22EC2AF3014A9B6DC5AD2D4D14F7F6F62238F0E03109FF17FEBA7D2DB378622217BC82AA2841A037C13A3F2AB8F597DD1104B1F656CFC1A3821509DAA6BEE2AC394768729144363C299898E3494A32132E9A8A10D1E7CB10D2A2398F6994519BBB1E51EECBF220D3B7015B53745641EA6C05A25F23FE6387617006CFC13C16F4FCE3852464CEBD289B3A8DC80A3E9B225B209B5A6E7A356F504B03041400000008009B748E5D0578D8C67A0000008B00000011000000776F72642F73657474696E67732E786D6C0D8C410EC2201045AF42666F4117C690D2EE7A023D0081B12581998621A2B797E5CF7BEFCFEBB764F5C12A89C9C17532A09002C744BB83D773BB3C4049F3147D6642073F145897B95BC1D686246A1C90D8EEE068EDB45A4B38B07899F8441AECCDB5F83666DD75E71ACFCA0145465AB2BE1973D7C52702BDFC01504B010214031400000008009B748E5D683B0804F9000000300200001300000000000000000000008001000000005B436F6E74656E745F54797065735D2E786D6C504B010214031400000008009B748E5D9BFD37EAAD000000290100000B000000000000000000000080012A0100005F72656C732F2E72656C73504B010214031400000008009B748E5DA11EC18E99010000EF030000110000000000000000000000800100020000776F72642F646F63756D656E742E786D6C504B010214031400000008009B748E5DB932BD71AB0000001E0100001C00000000000000000000008001C8030000776F72642F5F72656C732F646F63756D656E742E786D6C2E72656C73504B010214031400000008009B748E5D0578D8C67A0000008B0000001100000000000000000000008001AD040000776F72642F73657474696E67732E786D6C504B050600000000050005004201000056050000000000, 4, NOW(3), NOW(3), 0, 1, 1, 'Serienbrief', 'Serienbrief.docx' FROM sb_seed s;
INSERT INTO dokumenttyp (dokumenttypnr, bezeichnung, beschreibung, zu_vercolden, zu_retournieren, eingang_ersetzt_ausgang,
  wird_importiert, anzahl_tage, dbearbeitungszeit, tage_mutation, partnersaldierung_statusalt, wird_nicht_geloescht,
  vertrauliches_dokument, unterschrift_links, unterschrift_rechts, monate_bis_zur_archivierung, aufbewahrungsfrist_elektronisch,
  aufbewahrungsfrist_physisch, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, office_vorlagenr, amsdokument, hostdokument,
  Dokument_wird_erstellt, Dokument_wird_retourniert, nurnative, dokumentart_kundendossier, anzeigezurdokumenterstellung,
  funktionen_zuweisen, cold_ersetzen, bezeichnungmut, intern, kundendokument, vertrag, dokumentart_neuerstellung,
  dokumentart_retournierung, dokumentart_coldausgang, dokumentart_coldeingang, dokumentart_host, dokumentart_weitere,
  dokumentart_nativ, prozessnr, prozessnr1, hostdokumenttyp, cold_folder, physisches_archiv, dokumentstatus, email_versand,
  dokumentstatus_barcode, Owner, objektbezeichnungnr, eldokimport)
SELECT s.dtnr, 'Serienbrief Kundeninformation', 'Serienbrief Kundeninformation', 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 10, 10, 1, 1,
  NOW(3), NOW(3), 0, s.ovnr, 0, 0, 1, 0, 0, 9401, 1, 0, 0, 1, 0, 1, 0, 9401, 0, 0, 0, 0, 0, 0, 0, 0, '', 1, 1, 1, 0, 0,
  (SELECT m.mitarbeiternr FROM mitarbeiter m WHERE m.tgnummer = @edoka_user ORDER BY m.mitarbeiternr LIMIT 1), 0, 0 FROM sb_seed s;
INSERT INTO vorlagenfeld (vorlagenfeldnr, dokumenttypnr, vorlagenfeldregelnr, feldname, beginntextmarke, endetextmarke, ausstiegsmakro,
  einstiegsmakro, testdaten, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer)
SELECT s.vfnr + v.i, s.dtnr, v.nr, v.bez, v.tm, '', 0, 0, '', 1, 1, NOW(3), NOW(3), 0 FROM sb_seed s JOIN (
  SELECT 1 AS i, 10 AS nr, 'Zustelladresse' AS bez, 'TGEDKZustelladresse' AS tm UNION ALL SELECT 2, 20, 'Briefanrede', 'TGEDKBriefanrede'
  UNION ALL SELECT 3, 89, 'Name', 'TGEDKName' UNION ALL SELECT 4, 111, 'Vorname', 'TGEDKVorname'
  UNION ALL SELECT 5, 98, 'Strasse', 'TGEDKStrasse' UNION ALL SELECT 6, 96, 'PLZ', 'TGEDKPLZ' UNION ALL SELECT 7, 93, 'Ort', 'TGEDKOrt') v;
DROP TEMPORARY TABLE sb_seed;

INSERT INTO partner (NRPAR00, BKPAR00, NRPARAD, saldiert, CDVIG00, AZEPL00, CDVSA00)
SELECT v.nr, v.bez, CAST(v.nr AS CHAR), 0, 'N', 0, 0 FROM (SELECT 880001 AS nr, 'Muster Hans, Frauenfeld' AS bez UNION ALL SELECT 880002, 'Beispiel Anna, Weinfelden') v
WHERE NOT EXISTS (SELECT 1 FROM partner p WHERE p.NRPAR00 = v.nr);
INSERT INTO partnerperson (nrpar00, person_nrpar00)
SELECT 880001, 100000001 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM partnerperson pp WHERE pp.nrpar00 = 880001);
INSERT INTO edoka_adressen (nrpar00, adresszeile1, adresszeile2, adresszeile3, adresszeile4, adresszeile5, adresszeile6,
  adresszeile7)
SELECT v.nr, v.a1, v.a2, v.a3, v.a4, '', '', '' FROM (
  SELECT 880001 AS nr, 'Herr' AS a1, 'Hans Muster' AS a2, 'Bahnhofstrasse 1' AS a3, '8500 Frauenfeld' AS a4
  UNION ALL SELECT 880002, 'Frau', 'Anna Beispiel', 'Marktgasse 5', '8570 Weinfelden') v
WHERE NOT EXISTS (SELECT 1 FROM edoka_adressen a WHERE a.nrpar00 = v.nr);
