Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table edex_sb_serienbrief (key serienbriefnr) through the procedures pr_edex_sb_serienbrief_SelectOne/Update.
    ''' </summary>
    Public Class clsEdex_sb_serienbrief
        Inherits clsDBInteractionBase

        Public Property iSerienbriefnr As SqlInt32
        Public Property sBezeichnung As SqlString
        Public Property iDokumenttypnr As SqlInt32
        Public Property iStatus As SqlInt32
        ''' <summary>
        ''' iAusgeloest through iBestaetigt are seven separate integers, each read from its own
        ''' column and sent as its own parameter. Nothing here sums them or checks them against
        ''' iStatus.
        ''' </summary>
        Public Property iAusgeloest As SqlInt32
        Public Property iErstellt As SqlInt32
        Public Property iGedruckt As SqlInt32
        Public Property iFehlerhaft As SqlInt32
        Public Property iInBearbeitung As SqlInt32
        Public Property iBldossier As SqlInt32
        Public Property iBestaetigt As SqlInt32

        ''' <summary>
        ''' Used only by Update. It builds a new array from the current values on each call.
        ''' </summary>
        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@iserienbriefnr", iSerienbriefnr),
                New SqlParameter("@sbezeichnung", sBezeichnung),
                New SqlParameter("@idokumenttypnr", iDokumenttypnr),
                New SqlParameter("@istatus", iStatus),
                New SqlParameter("@iausgeloest", iAusgeloest),
                New SqlParameter("@ierstellt", iErstellt),
                New SqlParameter("@igedruckt", iGedruckt),
                New SqlParameter("@ifehlerhaft", iFehlerhaft),
                New SqlParameter("@iinbearbeitung", iInBearbeitung),
                New SqlParameter("@ibldossier", iBldossier),
                New SqlParameter("@ibestaetigt", iBestaetigt)}
        End Function

        ''' <summary>
        ''' Fills every property from the first row returned and then returns the table. With no
        ''' row, the properties keep their earlier values, and Update would send those as they are.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim dtSelectOne As DataTable = ExecProc("edex_sb_serienbrief", "SelectOne",
                New SqlParameter("@iserienbriefnr", iSerienbriefnr))
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                iSerienbriefnr = ToSqlInt32(r("serienbriefnr"))
                sBezeichnung = ToSqlString(r("bezeichnung"))
                iDokumenttypnr = ToSqlInt32(r("dokumenttypnr"))
                iStatus = ToSqlInt32(r("status"))
                iAusgeloest = ToSqlInt32(r("ausgeloest"))
                iErstellt = ToSqlInt32(r("erstellt"))
                iGedruckt = ToSqlInt32(r("gedruckt"))
                iFehlerhaft = ToSqlInt32(r("fehlerhaft"))
                iInBearbeitung = ToSqlInt32(r("inbearbeitung"))
                iBldossier = ToSqlInt32(r("bldossier"))
                iBestaetigt = ToSqlInt32(r("bestaetigt"))
            End If
            Return dtSelectOne
        End Function

        ''' <summary>
        ''' Sends all eleven values to the Update procedure, and properties never set go out as
        ''' null. True is returned regardless of the result of ExecProc.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            ExecProc("edex_sb_serienbrief", "Update", Params())
            Return True
        End Function
    End Class
End Namespace
