Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table dokumentcoldindexwert (key dokumentid, indextyp) through the procedures pr_dokumentcoldindexwert_Insert.
    ''' </summary>
    Public Class clsDokumentcoldindexwert
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Together with iIndextyp this forms the key. Both are sent in Params with every other
        ''' property, because Insert is the only operation this class offers.
        ''' </summary>
        Public Property sDokumentid As SqlString
        Public Property iIndextyp As SqlInt32
        Public Property sNRPAR00 As SqlString
        Public Property sBKPAR00 As SqlString
        Public Property sNAVVG00 As SqlString
        Public Property sBEBEZ00 As SqlString
        Public Property sDMSTA01 As SqlString
        Public Property sBEDAT00 As SqlString
        Public Property sBESTA00 As SqlString
        Public Property sBEORT00 As SqlString
        Public Property sNRDOC00 As SqlString
        Public Property sNRSTA00 As SqlString
        Public Property sBEGSF00 As SqlString
        Public Property sBEUSR00 As SqlString
        Public Property sBERES03 As SqlString
        Public Property iMandantnr As SqlInt32
        Public Property bAktiv As SqlBoolean
        Public Property daErstellt_am As SqlDateTime
        Public Property daMutiert_am As SqlDateTime
        Public Property iMutierer As SqlInt32

        ''' <summary>
        ''' Builds a new parameter array from the current property values on each call. Insert is
        ''' its only user, and nothing here reads a row back, so the properties hold only what the
        ''' caller assigned.
        ''' </summary>
        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@sdokumentid", sDokumentid),
                New SqlParameter("@iindextyp", iIndextyp),
                New SqlParameter("@snrpar00", sNRPAR00),
                New SqlParameter("@sbkpar00", sBKPAR00),
                New SqlParameter("@snavvg00", sNAVVG00),
                New SqlParameter("@sbebez00", sBEBEZ00),
                New SqlParameter("@sdmsta01", sDMSTA01),
                New SqlParameter("@sbedat00", sBEDAT00),
                New SqlParameter("@sbesta00", sBESTA00),
                New SqlParameter("@sbeort00", sBEORT00),
                New SqlParameter("@snrdoc00", sNRDOC00),
                New SqlParameter("@snrsta00", sNRSTA00),
                New SqlParameter("@sbegsf00", sBEGSF00),
                New SqlParameter("@sbeusr00", sBEUSR00),
                New SqlParameter("@sberes03", sBERES03),
                New SqlParameter("@imandantnr", iMandantnr),
                New SqlParameter("@baktiv", bAktiv),
                New SqlParameter("@daerstellt_am", daErstellt_am),
                New SqlParameter("@damutiert_am", daMutiert_am),
                New SqlParameter("@imutierer", iMutierer)}
        End Function

        ''' <summary>
        ''' Inserts one row built from all twenty properties. The result of ExecProc is ignored and
        ''' True is returned in every case, so the return value says nothing about the outcome.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ExecProc("dokumentcoldindexwert", "Insert", Params())
            Return True
        End Function
    End Class
End Namespace
