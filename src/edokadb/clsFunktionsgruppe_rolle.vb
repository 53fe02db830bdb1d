Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' One row of table funktionsgruppe_rolle (key Funktionsgrupperollenr) through the procedures pr_funktionsgruppe_rolle_Insert.
    ''' </summary>
    Public Class clsFunktionsgruppe_rolle
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' Sent to the Insert procedure together with the other properties, so whatever value it
        ''' holds goes along, which is null if it was never set.
        ''' </summary>
        Public Property iFunktionsgrupperollenr As SqlInt32
        Public Property iFunktionsgruppenr As SqlInt32
        Public Property iRollenr As SqlInt32
        Public Property iMandantnr As SqlInt32
        Public Property bAktiv As SqlBoolean
        Public Property daErstellt_am As SqlDateTime
        Public Property daMutiert_am As SqlDateTime
        Public Property iMutierer As SqlInt32

        ''' <summary>
        ''' Built fresh on each call from the current property values. Insert is its only user.
        ''' </summary>
        Private Function Params() As SqlParameter()
            Return New SqlParameter() {
                New SqlParameter("@ifunktionsgrupperollenr", iFunktionsgrupperollenr),
                New SqlParameter("@ifunktionsgruppenr", iFunktionsgruppenr),
                New SqlParameter("@irollenr", iRollenr),
                New SqlParameter("@imandantnr", iMandantnr),
                New SqlParameter("@baktiv", bAktiv),
                New SqlParameter("@daerstellt_am", daErstellt_am),
                New SqlParameter("@damutiert_am", daMutiert_am),
                New SqlParameter("@imutierer", iMutierer)}
        End Function

        ''' <summary>
        ''' Inserts one row built from all eight properties. The result of ExecProc is ignored and
        ''' True is returned in every case.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ExecProc("funktionsgruppe_rolle", "Insert", Params())
            Return True
        End Function
    End Class
End Namespace
