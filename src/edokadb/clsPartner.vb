Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table partner (key NRPAR00) through the procedures pr_partner_SelectOne.
    ''' </summary>
    Public Class clsPartner
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Partner key, the only value SelectOne sends; on a hit it is overwritten from column
        ''' NRPAR00.
        ''' </summary>
        Public Property iNRPAR00 As SqlInt32
        Public Property sBKPAR00 As SqlString
        Public Property sNRPARAD As SqlString
        Public Property bSaldiert As SqlBoolean
        Public Property sCDVIG00 As SqlString
        Public Property iAZEPL00 As SqlInt32
        Public Property bCDVSA00 As SqlBoolean

        ''' <summary>
        ''' Copies the first returned row's seven columns into the properties; the column names keep
        ''' the table's upper-case spelling, except saldiert.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            Dim dtSelectOne As DataTable = ExecProc("partner", "SelectOne",
                New SqlParameter("@inrpar00", iNRPAR00))
            ' With no rows the properties keep their earlier values, so a caller that reuses the
            ' object must check the returned table.
            If dtSelectOne.Rows.Count > 0 Then
                Dim r As DataRow = dtSelectOne.Rows(0)
                iNRPAR00 = ToSqlInt32(r("NRPAR00"))
                sBKPAR00 = ToSqlString(r("BKPAR00"))
                sNRPARAD = ToSqlString(r("NRPARAD"))
                bSaldiert = ToSqlBoolean(r("saldiert"))
                sCDVIG00 = ToSqlString(r("CDVIG00"))
                iAZEPL00 = ToSqlInt32(r("AZEPL00"))
                bCDVSA00 = ToSqlBoolean(r("CDVSA00"))
            End If
            Return dtSelectOne
        End Function
    End Class
End Namespace
