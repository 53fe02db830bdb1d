Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table office_vorlage (key office_vorlagenr) through the procedures pr_office_vorlage_SelectOne.
    ''' </summary>
    Public Class clsOffice_vorlage
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Key used to look up the template row; SelectOne replaces it with the key column from the
        ''' row it finds.
        ''' </summary>
        Public Property iOffice_vorlagenr As SqlInt32
        Public Property sPrefix_dokumentname As SqlString
        Public Property bKopfzeile_generieren As SqlBoolean
        Public Property iAnwendungnr As SqlInt32

        ''' <summary>
        ''' Read-only mapping: it sends only the key and copies prefix_dokumentname,
        ''' kopfzeile_generieren and anwendungnr from the first returned row.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim dtSelectOne As DataTable = ExecProc("office_vorlage", "SelectOne",
                New SqlParameter("@ioffice_vorlagenr", iOffice_vorlagenr))
            ' No match leaves every property as it was; check the returned table's Rows.Count to
            ' tell a hit from a miss.
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                iOffice_vorlagenr = ToSqlInt32(r("office_vorlagenr"))
                sPrefix_dokumentname = ToSqlString(r("prefix_dokumentname"))
                bKopfzeile_generieren = ToSqlBoolean(r("kopfzeile_generieren"))
                iAnwendungnr = ToSqlInt32(r("anwendungnr"))
            End If
            Return dtSelectOne
        End Function
    End Class
End Namespace
