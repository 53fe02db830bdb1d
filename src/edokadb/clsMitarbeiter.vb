Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table mitarbeiter (key mitarbeiternr) through the procedures pr_mitarbeiter_SelectOne/Update.
    ''' </summary>
    Public Class clsMitarbeiter
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Key of the row; SelectOne sends only this value and then overwrites it with the key
        ''' column of the row it finds.
        ''' </summary>
        Public Property iMitarbeiternr As SqlInt32
        Public Property sVorname As SqlString
        Public Property sName As SqlString
        Public Property sTgnummer As SqlString
        Public Property bShowtip As SqlBoolean

        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@imitarbeiternr", iMitarbeiternr),
                New SqlParameter("@svorname", sVorname),
                New SqlParameter("@sname", sName),
                New SqlParameter("@stgnummer", sTgnummer),
                New SqlParameter("@bshowtip", bShowtip)}
        End Function

        Public Overrides Function SelectOne() As DataTable
            Dim dtSelectOne As DataTable = ExecProc("mitarbeiter", "SelectOne",
                New SqlParameter("@imitarbeiternr", iMitarbeiternr))
            ' When no row matches, the properties keep their earlier values, so callers must check
            ' the returned table's row count, not the properties.
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                iMitarbeiternr = ToSqlInt32(r("mitarbeiternr"))
                sVorname = ToSqlString(r("vorname"))
                sName = ToSqlString(r("name"))
                sTgnummer = ToSqlString(r("tgnummer"))
                bShowtip = ToSqlBoolean(r("showtip"))
            End If
            Return dtSelectOne
        End Function

        ''' <summary>
        ''' Returns True whenever ExecProc returns; the table it gives back is dropped.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            ExecProc("mitarbeiter", "Update", Params())
            Return True
        End Function
    End Class
End Namespace
