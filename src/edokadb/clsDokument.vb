Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table dokument (key dokumentid) through the procedures pr_dokument_SelectOne/Insert/Update/Delete.
    ''' </summary>
    Public Class clsDokument
        Inherits clsDBInteractionBase

        Public Property sDokumentid As SqlString
        ''' <summary>
        ''' Each SqlTypes property has its own null state, and its default value is null, so any
        ''' property that was never set or loaded is sent as null by Insert and Update. Each
        ''' property maps to one @-parameter in Params and one column in SelectOne.
        ''' </summary>
        Public Property iMitarbeiternr As SqlInt32
        Public Property iNrpar00 As SqlInt32
        Public Property sDokumentname As SqlString
        Public Property iErsteller As SqlInt32
        Public Property iErstellerteam As SqlInt32
        ''' <summary>
        ''' The da... properties are SqlDateTime, whose range is narrower than that of a .NET Date.
        ''' Converting a Date outside that range into one of these properties throws before any
        ''' procedure is called.
        ''' </summary>
        Public Property daErstelltam As SqlDateTime
        Public Property iMutierer As SqlInt32
        Public Property iMutierertieam As SqlInt32
        Public Property daMutiertam As SqlDateTime
        ''' <summary>
        ''' bGesperrt, iGesperrt_durch and daGesperrtam are read and written as three independent
        ''' values. Nothing in this class keeps them consistent with one another, so that is left to
        ''' the caller or to the procedure.
        ''' </summary>
        Public Property bGesperrt As SqlBoolean
        Public Property iGesperrt_durch As SqlInt32
        Public Property daGesperrtam As SqlDateTime
        Public Property sBezeichnung As SqlString
        Public Property sBemerkung As SqlString
        Public Property bAuserstuebernahme As SqlBoolean
        Public Property iDokumenttypnr As SqlInt32
        Public Property bUnvollstaendig As SqlBoolean
        Public Property bBereit_zur_archivierung As SqlBoolean
        Public Property bAusgangsarchiviert As SqlBoolean
        Public Property iMa_ausgangsarchivierung As SqlInt32
        Public Property bZu_retournieren As SqlBoolean
        Public Property bEingangsarchiviert As SqlBoolean
        Public Property iMa_eingangsarchivierung As SqlInt32
        Public Property iStatus_edoka_batch_ausgang As SqlInt32
        Public Property iColdstatus As SqlInt32
        Public Property sColddokumentid As SqlString
        Public Property bAmsdokument As SqlBoolean
        Public Property iVerantwortlich As SqlInt32
        Public Property iZustaendiger As SqlInt32
        Public Property iUnterschriftlinks As SqlInt32
        Public Property iUnterschriftrechts As SqlInt32
        Public Property iPostzustellung As SqlInt32
        Public Property bAktiv As SqlBoolean
        Public Property iStatusnr As SqlInt32
        Public Property bZustaendig_kube As SqlBoolean
        Public Property sZustelladresse As SqlString
        Public Property bVertraulich As SqlBoolean
        Public Property daErstellungsdatum As SqlDateTime
        Public Property daArchivierungsdatum As SqlDateTime
        Public Property daTermin As SqlDateTime
        Public Property iMutiererteam As SqlInt32
        Public Property sAnredezustelladresse As SqlString
        Public Property bBedRRetourniert As SqlBoolean
        Public Property bBl_scan As SqlBoolean
        Public Property bBldossier As SqlBoolean
        Public Property daErinnerungam As SqlDateTime
        Public Property iAnzeigeStatus As SqlInt32
        Public Property iAufbewahrung_elektronisch As SqlInt32
        Public Property iAufbewahrung_phaysisch As SqlInt32
        Public Property iBck As SqlInt32
        Public Property iBearbeitung_nach_abschluss As SqlInt32
        Public Property iBearbeitungszeit_in_minuten As SqlInt32
        Public Property iDokdurchkubeweitergegeben As SqlInt32
        Public Property iMonierung_in_tagen As SqlInt32
        Public Property sBedRDokumentid As SqlString
        Public Property sColdfolder As SqlString
        Public Property sColdschema As SqlString
        Public Property sFANummer1 As SqlString
        Public Property sFANummer2 As SqlString
        Public Property sFANummer3 As SqlString

        Private Function Params() As SqlParameter()
            ' The parameter names keep the property's type prefix (@s, @i, @b, @da), while
            ' SelectOne reads columns without it. For example, @imitarbeiternr is sent here and
            ' r("mitarbeiternr") is read there, so a rename has to be made in both places.
            Return New SqlParameter() {
                New SqlParameter("@sdokumentid", sDokumentid),
                New SqlParameter("@imitarbeiternr", iMitarbeiternr),
                New SqlParameter("@inrpar00", iNrpar00),
                New SqlParameter("@sdokumentname", sDokumentname),
                New SqlParameter("@iersteller", iErsteller),
                New SqlParameter("@ierstellerteam", iErstellerteam),
                New SqlParameter("@daerstelltam", daErstelltam),
                New SqlParameter("@imutierer", iMutierer),
                New SqlParameter("@imutierertieam", iMutierertieam),
                New SqlParameter("@damutiertam", daMutiertam),
                New SqlParameter("@bgesperrt", bGesperrt),
                New SqlParameter("@igesperrt_durch", iGesperrt_durch),
                New SqlParameter("@dagesperrtam", daGesperrtam),
                New SqlParameter("@sbezeichnung", sBezeichnung),
                New SqlParameter("@sbemerkung", sBemerkung),
                New SqlParameter("@bauserstuebernahme", bAuserstuebernahme),
                New SqlParameter("@idokumenttypnr", iDokumenttypnr),
                New SqlParameter("@bunvollstaendig", bUnvollstaendig),
                New SqlParameter("@bbereit_zur_archivierung", bBereit_zur_archivierung),
                New SqlParameter("@bausgangsarchiviert", bAusgangsarchiviert),
                New SqlParameter("@ima_ausgangsarchivierung", iMa_ausgangsarchivierung),
                New SqlParameter("@bzu_retournieren", bZu_retournieren),
                New SqlParameter("@beingangsarchiviert", bEingangsarchiviert),
                New SqlParameter("@ima_eingangsarchivierung", iMa_eingangsarchivierung),
                New SqlParameter("@istatus_edoka_batch_ausgang", iStatus_edoka_batch_ausgang),
                New SqlParameter("@icoldstatus", iColdstatus),
                New SqlParameter("@scolddokumentid", sColddokumentid),
                New SqlParameter("@bamsdokument", bAmsdokument),
                New SqlParameter("@iverantwortlich", iVerantwortlich),
                New SqlParameter("@izustaendiger", iZustaendiger),
                New SqlParameter("@iunterschriftlinks", iUnterschriftlinks),
                New SqlParameter("@iunterschriftrechts", iUnterschriftrechts),
                New SqlParameter("@ipostzustellung", iPostzustellung),
                New SqlParameter("@baktiv", bAktiv),
                New SqlParameter("@istatusnr", iStatusnr),
                New SqlParameter("@bzustaendig_kube", bZustaendig_kube),
                New SqlParameter("@szustelladresse", sZustelladresse),
                New SqlParameter("@bvertraulich", bVertraulich),
                New SqlParameter("@daerstellungsdatum", daErstellungsdatum),
                New SqlParameter("@daarchivierungsdatum", daArchivierungsdatum),
                New SqlParameter("@datermin", daTermin),
                New SqlParameter("@imutiererteam", iMutiererteam),
                New SqlParameter("@sanredezustelladresse", sAnredezustelladresse),
                New SqlParameter("@bbedrretourniert", bBedRRetourniert),
                New SqlParameter("@bbl_scan", bBl_scan),
                New SqlParameter("@bbldossier", bBldossier),
                New SqlParameter("@daerinnerungam", daErinnerungam),
                New SqlParameter("@ianzeigestatus", iAnzeigeStatus),
                New SqlParameter("@iaufbewahrung_elektronisch", iAufbewahrung_elektronisch),
                New SqlParameter("@iaufbewahrung_phaysisch", iAufbewahrung_phaysisch),
                New SqlParameter("@ibck", iBck),
                New SqlParameter("@ibearbeitung_nach_abschluss", iBearbeitung_nach_abschluss),
                New SqlParameter("@ibearbeitungszeit_in_minuten", iBearbeitungszeit_in_minuten),
                New SqlParameter("@idokdurchkubeweitergegeben", iDokdurchkubeweitergegeben),
                New SqlParameter("@imonierung_in_tagen", iMonierung_in_tagen),
                New SqlParameter("@sbedrdokumentid", sBedRDokumentid),
                New SqlParameter("@scoldfolder", sColdfolder),
                New SqlParameter("@scoldschema", sColdschema),
                New SqlParameter("@sfanummer1", sFANummer1),
                New SqlParameter("@sfanummer2", sFANummer2),
                New SqlParameter("@sfanummer3", sFANummer3)}
        End Function

        ''' <summary>
        ''' Loads one row by sDokumentid. ExecProc runs the dokument SelectOne procedure with the
        ''' key as its only parameter, and the first returned row is copied into every property. The
        ''' whole DataTable is returned, so the caller can test Rows.Count to see whether the key
        ''' was found.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim dtSelectOne As DataTable = ExecProc("dokument", "SelectOne",
                New SqlParameter("@sdokumentid", sDokumentid))
            ' If the result has no row, no property is touched, so values from an earlier load or
            ' assignment stay in place. If it has several rows, only Rows(0) is copied; a result
            ' of 2 rows loads the first and ignores the second.
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                ' Each column is converted by the ToSql... helper that matches the property's
                ' type. A column name missing from the result makes the DataRow indexer throw, so
                ' the procedure has to return every column named in this block.
                sDokumentid = ToSqlString(r("dokumentid"))
                iMitarbeiternr = ToSqlInt32(r("mitarbeiternr"))
                iNrpar00 = ToSqlInt32(r("nrpar00"))
                sDokumentname = ToSqlString(r("dokumentname"))
                iErsteller = ToSqlInt32(r("ersteller"))
                iErstellerteam = ToSqlInt32(r("erstellerteam"))
                daErstelltam = ToSqlDateTime(r("erstelltam"))
                iMutierer = ToSqlInt32(r("mutierer"))
                ' Column mutierertieam goes into iMutierertieam here, while column mutiererteam is
                ' read into iMutiererteam further down.
                iMutierertieam = ToSqlInt32(r("mutierertieam"))
                daMutiertam = ToSqlDateTime(r("mutiertam"))
                bGesperrt = ToSqlBoolean(r("gesperrt"))
                iGesperrt_durch = ToSqlInt32(r("gesperrt_durch"))
                daGesperrtam = ToSqlDateTime(r("gesperrtam"))
                sBezeichnung = ToSqlString(r("bezeichnung"))
                sBemerkung = ToSqlString(r("bemerkung"))
                bAuserstuebernahme = ToSqlBoolean(r("auserstuebernahme"))
                iDokumenttypnr = ToSqlInt32(r("dokumenttypnr"))
                bUnvollstaendig = ToSqlBoolean(r("unvollstaendig"))
                bBereit_zur_archivierung = ToSqlBoolean(r("bereit_zur_archivierung"))
                bAusgangsarchiviert = ToSqlBoolean(r("ausgangsarchiviert"))
                iMa_ausgangsarchivierung = ToSqlInt32(r("ma_ausgangsarchivierung"))
                bZu_retournieren = ToSqlBoolean(r("zu_retournieren"))
                bEingangsarchiviert = ToSqlBoolean(r("eingangsarchiviert"))
                iMa_eingangsarchivierung = ToSqlInt32(r("ma_eingangsarchivierung"))
                iStatus_edoka_batch_ausgang = ToSqlInt32(r("status_edoka_batch_ausgang"))
                iColdstatus = ToSqlInt32(r("coldstatus"))
                sColddokumentid = ToSqlString(r("colddokumentid"))
                bAmsdokument = ToSqlBoolean(r("amsdokument"))
                iVerantwortlich = ToSqlInt32(r("verantwortlich"))
                iZustaendiger = ToSqlInt32(r("zustaendiger"))
                iUnterschriftlinks = ToSqlInt32(r("unterschriftlinks"))
                iUnterschriftrechts = ToSqlInt32(r("unterschriftrechts"))
                iPostzustellung = ToSqlInt32(r("postzustellung"))
                bAktiv = ToSqlBoolean(r("aktiv"))
                iStatusnr = ToSqlInt32(r("statusnr"))
                bZustaendig_kube = ToSqlBoolean(r("zustaendig_kube"))
                sZustelladresse = ToSqlString(r("zustelladresse"))
                bVertraulich = ToSqlBoolean(r("vertraulich"))
                daErstellungsdatum = ToSqlDateTime(r("erstellungsdatum"))
                daArchivierungsdatum = ToSqlDateTime(r("archivierungsdatum"))
                daTermin = ToSqlDateTime(r("termin"))
                iMutiererteam = ToSqlInt32(r("mutiererteam"))
                sAnredezustelladresse = ToSqlString(r("anredezustelladresse"))
                bBedRRetourniert = ToSqlBoolean(r("bedrretourniert"))
                bBl_scan = ToSqlBoolean(r("bl_scan"))
                bBldossier = ToSqlBoolean(r("bldossier"))
                daErinnerungam = ToSqlDateTime(r("erinnerungam"))
                iAnzeigeStatus = ToSqlInt32(r("anzeigestatus"))
                iAufbewahrung_elektronisch = ToSqlInt32(r("aufbewahrung_elektronisch"))
                iAufbewahrung_phaysisch = ToSqlInt32(r("aufbewahrung_phaysisch"))
                iBck = ToSqlInt32(r("bck"))
                iBearbeitung_nach_abschluss = ToSqlInt32(r("bearbeitung_nach_abschluss"))
                iBearbeitungszeit_in_minuten = ToSqlInt32(r("bearbeitungszeit_in_minuten"))
                iDokdurchkubeweitergegeben = ToSqlInt32(r("dokdurchkubeweitergegeben"))
                iMonierung_in_tagen = ToSqlInt32(r("monierung_in_tagen"))
                sBedRDokumentid = ToSqlString(r("bedrdokumentid"))
                sColdfolder = ToSqlString(r("coldfolder"))
                sColdschema = ToSqlString(r("coldschema"))
                sFANummer1 = ToSqlString(r("fanummer1"))
                sFANummer2 = ToSqlString(r("fanummer2"))
                sFANummer3 = ToSqlString(r("fanummer3"))
            End If
            ' The table is returned even when it is empty, and it is the same table whose first
            ' row filled the properties.
            Return dtSelectOne
        End Function

        ''' <summary>
        ''' Sends every property through Params to the Insert procedure. The result of ExecProc is
        ''' discarded and True is returned in every case, so the return value says nothing about
        ''' what was written.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ExecProc("dokument", "Insert", Params())
            Return True
        End Function

        ''' <summary>
        ''' Uses the same full parameter list as Insert, so every column is sent, and properties
        ''' that were neither loaded nor set go out as null. Calling SelectOne first carries the
        ''' stored values over when only some properties change. True is returned whatever the
        ''' procedure did.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            ExecProc("dokument", "Update", Params())
            Return True
        End Function

        Public Overrides Function [Delete]() As Boolean
            ExecProc("dokument", "Delete",
                New SqlParameter("@sdokumentid", sDokumentid))
            Return True
        End Function
    End Class
End Namespace
