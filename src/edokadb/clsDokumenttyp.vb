Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table dokumenttyp (key dokumenttypnr) through the procedures pr_dokumenttyp_SelectOne/Insert.
    ''' </summary>
    Public Class clsDokumenttyp
        Inherits clsDBInteractionBase

        Public Property iDokumenttypnr As SqlInt32
        Public Property sBezeichnung As SqlString
        Public Property sBeschreibung As SqlString
        Public Property bZu_vercolden As SqlBoolean
        Public Property bZu_retournieren As SqlBoolean
        Public Property bEingang_ersetzt_ausgang As SqlBoolean
        Public Property bWird_importiert As SqlBoolean
        Public Property iAnzahl_tage As SqlInt32
        Public Property iDbearbeitungszeit As SqlInt32
        Public Property iTage_mutation As SqlInt32
        Public Property bPartnersaldierung_statusalt As SqlBoolean
        Public Property bWird_nicht_geloescht As SqlBoolean
        Public Property bVertrauliches_dokument As SqlBoolean
        Public Property bUnterschrift_links As SqlBoolean
        Public Property bUnterschrift_rechts As SqlBoolean
        Public Property iMonate_bis_zur_archivierung As SqlInt32
        Public Property iAufbewahrungsfrist_elektronisch As SqlInt32
        Public Property iAufbewahrungsfrist_physisch As SqlInt32
        ''' <summary>
        ''' iMandantnr, bAktiv, daErstellt_am, daMutiert_am and iMutierer are plain properties like
        ''' the rest. Nothing in this class fills the dates or iMutierer, so Insert and Update send
        ''' whatever the caller has set, or null if it was never set.
        ''' </summary>
        Public Property iMandantnr As SqlInt32
        Public Property bAktiv As SqlBoolean
        Public Property daErstellt_am As SqlDateTime
        Public Property daMutiert_am As SqlDateTime
        Public Property iMutierer As SqlInt32
        Public Property iOffice_vorlagenr As SqlInt32
        ''' <summary>
        ''' The eight iDokumentart_... values are independent integers, each sent and read under its
        ''' own name. The class sets no relation between them.
        ''' </summary>
        Public Property iDokumentart_kundendossier As SqlInt32
        Public Property iDokumentart_neuerstellung As SqlInt32
        Public Property iDokumentart_retournierung As SqlInt32
        Public Property iDokumentart_coldausgang As SqlInt32
        Public Property iDokumentart_coldeingang As SqlInt32
        Public Property iDokumentart_host As SqlInt32
        Public Property iDokumentart_weitere As SqlInt32
        Public Property iDokumentart_nativ As SqlInt32
        Public Property iProzessnr As SqlInt32
        Public Property iProzessnr1 As SqlInt32
        Public Property bAmsdokument As SqlBoolean
        Public Property bHostdokument As SqlBoolean
        Public Property sHostdokumenttyp As SqlString
        Public Property iCold_folder As SqlInt32
        Public Property iPhysisches_archiv As SqlInt32
        ''' <summary>
        ''' iDokumentstatus and iDokumentstatus_barcode are two separate integers. Each one is read
        ''' and sent on its own, with no check between them.
        ''' </summary>
        Public Property iDokumentstatus As SqlInt32
        Public Property bDokument_wird_erstellt As SqlBoolean
        Public Property bDokument_wird_retourniert As SqlBoolean
        Public Property bCold_ersetzen As SqlBoolean
        Public Property bEmail_versand As SqlBoolean
        Public Property bFunktionen_zuweisen As SqlBoolean
        Public Property iDokumentstatus_barcode As SqlInt32
        Public Property bNurnative As SqlBoolean
        Public Property iOwner As SqlInt32
        Public Property bVertrag As SqlBoolean
        Public Property iObjektbezeichnungnr As SqlInt32
        Public Property bBezeichnungmut As SqlBoolean
        Public Property bAnzeigeZurDokumenterstellung As SqlBoolean
        Public Property bElDokImport As SqlBoolean
        Public Property bIntern As SqlBoolean
        Public Property bKundenDokument As SqlBoolean

        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@idokumenttypnr", iDokumenttypnr),
                New SqlParameter("@sbezeichnung", sBezeichnung),
                New SqlParameter("@sbeschreibung", sBeschreibung),
                New SqlParameter("@bzu_vercolden", bZu_vercolden),
                New SqlParameter("@bzu_retournieren", bZu_retournieren),
                New SqlParameter("@beingang_ersetzt_ausgang", bEingang_ersetzt_ausgang),
                New SqlParameter("@bwird_importiert", bWird_importiert),
                New SqlParameter("@ianzahl_tage", iAnzahl_tage),
                New SqlParameter("@idbearbeitungszeit", iDbearbeitungszeit),
                New SqlParameter("@itage_mutation", iTage_mutation),
                New SqlParameter("@bpartnersaldierung_statusalt", bPartnersaldierung_statusalt),
                New SqlParameter("@bwird_nicht_geloescht", bWird_nicht_geloescht),
                New SqlParameter("@bvertrauliches_dokument", bVertrauliches_dokument),
                New SqlParameter("@bunterschrift_links", bUnterschrift_links),
                New SqlParameter("@bunterschrift_rechts", bUnterschrift_rechts),
                New SqlParameter("@imonate_bis_zur_archivierung", iMonate_bis_zur_archivierung),
                New SqlParameter("@iaufbewahrungsfrist_elektronisch", iAufbewahrungsfrist_elektronisch),
                New SqlParameter("@iaufbewahrungsfrist_physisch", iAufbewahrungsfrist_physisch),
                New SqlParameter("@imandantnr", iMandantnr),
                New SqlParameter("@baktiv", bAktiv),
                New SqlParameter("@daerstellt_am", daErstellt_am),
                New SqlParameter("@damutiert_am", daMutiert_am),
                New SqlParameter("@imutierer", iMutierer),
                New SqlParameter("@ioffice_vorlagenr", iOffice_vorlagenr),
                New SqlParameter("@idokumentart_kundendossier", iDokumentart_kundendossier),
                New SqlParameter("@idokumentart_neuerstellung", iDokumentart_neuerstellung),
                New SqlParameter("@idokumentart_retournierung", iDokumentart_retournierung),
                New SqlParameter("@idokumentart_coldausgang", iDokumentart_coldausgang),
                New SqlParameter("@idokumentart_coldeingang", iDokumentart_coldeingang),
                New SqlParameter("@idokumentart_host", iDokumentart_host),
                New SqlParameter("@idokumentart_weitere", iDokumentart_weitere),
                New SqlParameter("@idokumentart_nativ", iDokumentart_nativ),
                New SqlParameter("@iprozessnr", iProzessnr),
                New SqlParameter("@iprozessnr1", iProzessnr1),
                New SqlParameter("@bamsdokument", bAmsdokument),
                New SqlParameter("@bhostdokument", bHostdokument),
                New SqlParameter("@shostdokumenttyp", sHostdokumenttyp),
                New SqlParameter("@icold_folder", iCold_folder),
                New SqlParameter("@iphysisches_archiv", iPhysisches_archiv),
                New SqlParameter("@idokumentstatus", iDokumentstatus),
                New SqlParameter("@bdokument_wird_erstellt", bDokument_wird_erstellt),
                New SqlParameter("@bdokument_wird_retourniert", bDokument_wird_retourniert),
                New SqlParameter("@bcold_ersetzen", bCold_ersetzen),
                New SqlParameter("@bemail_versand", bEmail_versand),
                New SqlParameter("@bfunktionen_zuweisen", bFunktionen_zuweisen),
                New SqlParameter("@idokumentstatus_barcode", iDokumentstatus_barcode),
                New SqlParameter("@bnurnative", bNurnative),
                New SqlParameter("@iowner", iOwner),
                New SqlParameter("@bvertrag", bVertrag),
                New SqlParameter("@iobjektbezeichnungnr", iObjektbezeichnungnr),
                New SqlParameter("@bbezeichnungmut", bBezeichnungmut),
                New SqlParameter("@banzeigezurdokumenterstellung", bAnzeigeZurDokumenterstellung),
                New SqlParameter("@beldokimport", bElDokImport),
                New SqlParameter("@bintern", bIntern),
                New SqlParameter("@bkundendokument", bKundenDokument)}
        End Function

        ''' <summary>
        ''' Loads the type row for iDokumenttypnr. The SelectOne procedure gets only the key, the
        ''' first row returned fills every property, and the whole table is returned, so Rows.Count
        ''' tells the caller whether the key exists.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim dtSelectOne As DataTable = ExecProc("dokumenttyp", "SelectOne",
                New SqlParameter("@idokumenttypnr", iDokumenttypnr))
            ' If the result is empty, the properties keep their previous values, including
            ' iDokumenttypnr. If it has several rows, only the first one is used.
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                ' Columns are read by name through the ToSql... converters that match each
                ' property's type. A name missing from the result makes the DataRow indexer throw,
                ' so the procedure has to return all 55 columns listed here.
                iDokumenttypnr = ToSqlInt32(r("dokumenttypnr"))
                sBezeichnung = ToSqlString(r("bezeichnung"))
                sBeschreibung = ToSqlString(r("beschreibung"))
                bZu_vercolden = ToSqlBoolean(r("zu_vercolden"))
                bZu_retournieren = ToSqlBoolean(r("zu_retournieren"))
                bEingang_ersetzt_ausgang = ToSqlBoolean(r("eingang_ersetzt_ausgang"))
                bWird_importiert = ToSqlBoolean(r("wird_importiert"))
                iAnzahl_tage = ToSqlInt32(r("anzahl_tage"))
                iDbearbeitungszeit = ToSqlInt32(r("dbearbeitungszeit"))
                iTage_mutation = ToSqlInt32(r("tage_mutation"))
                bPartnersaldierung_statusalt = ToSqlBoolean(r("partnersaldierung_statusalt"))
                bWird_nicht_geloescht = ToSqlBoolean(r("wird_nicht_geloescht"))
                bVertrauliches_dokument = ToSqlBoolean(r("vertrauliches_dokument"))
                bUnterschrift_links = ToSqlBoolean(r("unterschrift_links"))
                bUnterschrift_rechts = ToSqlBoolean(r("unterschrift_rechts"))
                iMonate_bis_zur_archivierung = ToSqlInt32(r("monate_bis_zur_archivierung"))
                iAufbewahrungsfrist_elektronisch = ToSqlInt32(r("aufbewahrungsfrist_elektronisch"))
                iAufbewahrungsfrist_physisch = ToSqlInt32(r("aufbewahrungsfrist_physisch"))
                iMandantnr = ToSqlInt32(r("mandantnr"))
                bAktiv = ToSqlBoolean(r("aktiv"))
                daErstellt_am = ToSqlDateTime(r("erstellt_am"))
                daMutiert_am = ToSqlDateTime(r("mutiert_am"))
                iMutierer = ToSqlInt32(r("mutierer"))
                iOffice_vorlagenr = ToSqlInt32(r("office_vorlagenr"))
                iDokumentart_kundendossier = ToSqlInt32(r("dokumentart_kundendossier"))
                iDokumentart_neuerstellung = ToSqlInt32(r("dokumentart_neuerstellung"))
                iDokumentart_retournierung = ToSqlInt32(r("dokumentart_retournierung"))
                iDokumentart_coldausgang = ToSqlInt32(r("dokumentart_coldausgang"))
                iDokumentart_coldeingang = ToSqlInt32(r("dokumentart_coldeingang"))
                iDokumentart_host = ToSqlInt32(r("dokumentart_host"))
                iDokumentart_weitere = ToSqlInt32(r("dokumentart_weitere"))
                iDokumentart_nativ = ToSqlInt32(r("dokumentart_nativ"))
                iProzessnr = ToSqlInt32(r("prozessnr"))
                iProzessnr1 = ToSqlInt32(r("prozessnr1"))
                bAmsdokument = ToSqlBoolean(r("amsdokument"))
                bHostdokument = ToSqlBoolean(r("hostdokument"))
                sHostdokumenttyp = ToSqlString(r("hostdokumenttyp"))
                iCold_folder = ToSqlInt32(r("cold_folder"))
                iPhysisches_archiv = ToSqlInt32(r("physisches_archiv"))
                iDokumentstatus = ToSqlInt32(r("dokumentstatus"))
                ' Some names here are mixed case, such as Dokument_wird_erstellt and, further
                ' down, Owner. DataRow lookup by name falls back to a case-insensitive match when
                ' no column has the exact case, so these still find their columns.
                bDokument_wird_erstellt = ToSqlBoolean(r("Dokument_wird_erstellt"))
                bDokument_wird_retourniert = ToSqlBoolean(r("Dokument_wird_retourniert"))
                bCold_ersetzen = ToSqlBoolean(r("cold_ersetzen"))
                bEmail_versand = ToSqlBoolean(r("email_versand"))
                bFunktionen_zuweisen = ToSqlBoolean(r("funktionen_zuweisen"))
                iDokumentstatus_barcode = ToSqlInt32(r("dokumentstatus_barcode"))
                bNurnative = ToSqlBoolean(r("nurnative"))
                iOwner = ToSqlInt32(r("Owner"))
                bVertrag = ToSqlBoolean(r("vertrag"))
                iObjektbezeichnungnr = ToSqlInt32(r("objektbezeichnungnr"))
                bBezeichnungmut = ToSqlBoolean(r("bezeichnungmut"))
                bAnzeigeZurDokumenterstellung = ToSqlBoolean(r("anzeigezurdokumenterstellung"))
                bElDokImport = ToSqlBoolean(r("eldokimport"))
                bIntern = ToSqlBoolean(r("intern"))
                bKundenDokument = ToSqlBoolean(r("kundendokument"))
            End If
            ' The same table is returned whether or not it had a row.
            Return dtSelectOne
        End Function

        ''' <summary>
        ''' Sends every property through Params to the Insert procedure. The result of ExecProc is
        ''' dropped and True is returned in every case, so the return value reports nothing about
        ''' the outcome.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ExecProc("dokumenttyp", "Insert", Params())
            Return True
        End Function

        ''' <summary>
        ''' Uses the same full parameter list as Insert, so all 55 values are sent, and properties
        ''' that were never loaded or set go out as null. Calling SelectOne first keeps the stored
        ''' values when only a few properties change. True is returned whatever the procedure did.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            ExecProc("dokumenttyp", "Update", Params())
            Return True
        End Function
    End Class
End Namespace
