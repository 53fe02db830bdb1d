Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table barcodeetikette (key barcodenr) through the procedures pr_barcodeetikette_SelectOne/Update.
    ''' </summary>
    Public Class clsBarcodeetikette
        Inherits clsDBInteractionBase

        Public Property iBarcodenr As SqlInt32
        Public Property sDokumentid As SqlString
        Public Property daMutiert_am As SqlDateTime
        Public Property iMutierer As SqlInt32

        ''' <summary>
        ''' Update sends these four values, named after the procedure's parameters; a Null property
        ''' goes to the database as SQL NULL.
        ''' </summary>
        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@ibarcodenr", iBarcodenr),
                New SqlParameter("@sdokumentid", sDokumentid),
                New SqlParameter("@damutiert_am", daMutiert_am),
                New SqlParameter("@imutierer", iMutierer)}
        End Function

        Public Overrides Function SelectOne() As DataTable
            ' Only the key is sent, to dbo.[pr_barcodeetikette_SelectOne] as ExecProc builds the
            ' name.
            Dim dtSelectOne As DataTable = ExecProc("barcodeetikette", "SelectOne",
                New SqlParameter("@ibarcodenr", iBarcodenr))
            ' When no row matches, the properties keep their earlier values and the empty table is
            ' returned, so callers must check Rows.Count.
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                iBarcodenr = ToSqlInt32(r("barcodenr"))
                sDokumentid = ToSqlString(r("dokumentid"))
                daMutiert_am = ToSqlDateTime(r("mutiert_am"))
                iMutierer = ToSqlInt32(r("mutierer"))
            End If
            Return dtSelectOne
        End Function

        Public Overrides Function Update() As Boolean
            ' True comes back whenever ExecProc does not throw; a non-zero error code arrives as
            ' an exception instead.
            ExecProc("barcodeetikette", "Update", Params())
            Return True
        End Function
    End Class
End Namespace
