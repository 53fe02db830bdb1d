Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table vorlagenfeld (key vorlagenfeldnr) through the procedures pr_vorlagenfeld_Insert.
    ''' </summary>
    Public Class clsVorlagenfeld
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Key of the field row; Insert sends it with the rest, and the class reads nothing back,
        ''' so no key the procedure might assign reaches this object.
        ''' </summary>
        Public Property iVorlagenfeldnr As SqlInt32
        ''' <summary>
        ''' Links the field to its document type and field rule by their numbers, which are sent as
        ''' set.
        ''' </summary>
        Public Property iDokumenttypnr As SqlInt32
        Public Property iVorlagenfeldregelnr As SqlInt32
        Public Property sFeldname As SqlString
        ''' <summary>
        ''' Begin and end text marks, the entry and exit macro flags and the test data are passed
        ''' through as given; the class does not interpret them.
        ''' </summary>
        Public Property sBeginntextmarke As SqlString
        Public Property sEndetextmarke As SqlString
        Public Property bAusstiegsmakro As SqlBoolean
        Public Property bEinstiegsmakro As SqlBoolean
        Public Property sTestdaten As SqlString
        Public Property iMandantnr As SqlInt32
        Public Property bAktiv As SqlBoolean
        Public Property daErstellt_am As SqlDateTime
        Public Property daMutiert_am As SqlDateTime
        Public Property iMutierer As SqlInt32

        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@ivorlagenfeldnr", iVorlagenfeldnr),
                New SqlParameter("@idokumenttypnr", iDokumenttypnr),
                New SqlParameter("@ivorlagenfeldregelnr", iVorlagenfeldregelnr),
                New SqlParameter("@sfeldname", sFeldname),
                New SqlParameter("@sbeginntextmarke", sBeginntextmarke),
                New SqlParameter("@sendetextmarke", sEndetextmarke),
                New SqlParameter("@bausstiegsmakro", bAusstiegsmakro),
                New SqlParameter("@beinstiegsmakro", bEinstiegsmakro),
                New SqlParameter("@stestdaten", sTestdaten),
                New SqlParameter("@imandantnr", iMandantnr),
                New SqlParameter("@baktiv", bAktiv),
                New SqlParameter("@daerstellt_am", daErstellt_am),
                New SqlParameter("@damutiert_am", daMutiert_am),
                New SqlParameter("@imutierer", iMutierer)}
        End Function

        ''' <summary>
        ''' The only write this class offers; it returns True whenever ExecProc returns, without
        ''' checking any result.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ExecProc("vorlagenfeld", "Insert", Params())
            Return True
        End Function
    End Class
End Namespace
