Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table mitarbeiter_funktionsgruppe (key mitarbeiter_funktionsgruppenr) through the procedures pr_mitarbeiter_funktionsgruppe_Insert.
    ''' </summary>
    Public Class clsMitarbeiter_funktionsgruppe
        Inherits clsDBInteractionBase

        Public Property iMitarbeiter_funktionsgruppenr As SqlInt32
        Public Property iMitarbeiternr As SqlInt32
        Public Property iFunktionsgruppenr As SqlInt32
        Public Property bAktiv As SqlBoolean
        Public Property iMandantnr As SqlInt32
        ''' <summary>
        ''' Nothing in this class fills the creation and change dates or iMutierer; whatever the
        ''' caller set is sent as it stands.
        ''' </summary>
        Public Property daErstellt_am As SqlDateTime
        Public Property daMutiert_am As SqlDateTime
        Public Property iMutierer As SqlInt32

        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@imitarbeiter_funktionsgruppenr", iMitarbeiter_funktionsgruppenr),
                New SqlParameter("@imitarbeiternr", iMitarbeiternr),
                New SqlParameter("@ifunktionsgruppenr", iFunktionsgruppenr),
                New SqlParameter("@baktiv", bAktiv),
                New SqlParameter("@imandantnr", iMandantnr),
                New SqlParameter("@daerstellt_am", daErstellt_am),
                New SqlParameter("@damutiert_am", daMutiert_am),
                New SqlParameter("@imutierer", iMutierer)}
        End Function

        ''' <summary>
        ''' Returns True whenever ExecProc returns; no value or row count is read back from the
        ''' procedure.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ExecProc("mitarbeiter_funktionsgruppe", "Insert", Params())
            Return True
        End Function
    End Class
End Namespace
