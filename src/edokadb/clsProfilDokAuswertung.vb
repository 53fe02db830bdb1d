' Maps one row of a profile table, reached only through the stored procedures
' pr_ProfilDokAuswertung_Insert, _Update, _Delete, _SelectOne and _SelectAll, onto typed SqlTypes
' fields of a single object. The caller fills fields through the properties and then calls Insert
' or Update, which turn every field into a named stored-procedure parameter; SelectOne works the
' other way and copies the first returned row back into the fields. Every method shares the
' connection, the connection-ownership flag, the connection provider and m_iErrorCode with the
' base class. Each method opens and closes the connection itself only when the object owns it, and
' otherwise joins the provider's pending transaction. A non-zero @iErrorCode from any procedure
' becomes an exception.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient


Namespace edokaDB

''' <summary>
''' One instance holds one profile record keyed by m_iProfilnr. Fields that have a Null-rejecting
''' property setter are sent as non-nullable parameters and read back with plain casts. The
''' remaining optional fields accept Null in both directions.
''' </summary>
Public Class clsProfilDokAuswertung
Inherits clsDBInteractionBase

#Region "Variables"

    ''' <summary>
    ''' Optional flag. SelectOne sets it to SqlBoolean.Null when the column holds DBNull, and its
    ''' property accepts Null, so it can travel to the procedure as a NULL parameter.
    ''' </summary>
    Private m_bInklmavip As SqlBoolean
    ''' <summary>
    ''' Required flag. Its property refuses SqlBoolean.Null, and SelectOne reads the column with a
    ''' plain Boolean cast.
    ''' </summary>
    Private m_bStandard As SqlBoolean
    Private m_bInklalt As SqlBoolean
    Private m_bAktiv As SqlBoolean
    Private m_bAktive As SqlBoolean
    Private m_bInklhostmavip As SqlBoolean
    ''' <summary>
    ''' Both timestamps go out as DateTime parameters with precision 23 and scale 3. SelectOne
    ''' converts the column's DateTime implicitly into SqlDateTime.
    ''' </summary>
    Private m_daMutiert_am As SqlDateTime
    Private m_daErstellt_am As SqlDateTime
    ''' <summary>
    ''' The eleven Hw integers are declared out of numeric order. That has no effect, because each
    ''' is bound to its parameter and column by explicit name, never by position.
    ''' </summary>
    Private m_iHw5 As SqlInt32
    Private m_iHw6 As SqlInt32
    Private m_iHw7 As SqlInt32
    Private m_iHw2 As SqlInt32
    Private m_iHw3 As SqlInt32
    Private m_iHw4 As SqlInt32
    Private m_iHw11 As SqlInt32
    Private m_iTeam As SqlInt32
    ''' <summary>
    ''' Optional integer. A fresh instance leaves it as the SqlInt32 default, which is Null, and
    ''' that reaches the procedure as a NULL parameter unless a value is assigned.
    ''' </summary>
    Private m_iProfiltyp As SqlInt32
    Private m_iHw8 As SqlInt32
    Private m_iHw9 As SqlInt32
    Private m_iHw10 As SqlInt32
    Private m_iHw1 As SqlInt32
    Private m_iMitarbeiternr As SqlInt32
    Private m_iMutierer As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_iUnterschriftlinks As SqlInt32
    Private m_iUnterschriftrechts As SqlInt32
    ''' <summary>
    ''' Key of the record. It is the only input of Delete and SelectOne, and Update uses it to
    ''' identify which row to overwrite. SelectOne also writes it back from the row it reads.
    ''' </summary>
    Private m_iProfilnr As SqlInt32
    ''' <summary>
    ''' The Datum fields are strings, not dates. They are sent as VarChar(50), so any date
    ''' formatting is the caller's responsibility.
    ''' </summary>
    Private m_sDatum8 As SqlString
    Private m_sMutaelterasl As SqlString
    Private m_sErstaelterals As SqlString
    Private m_sDatum3 As SqlString
    Private m_sDatum2 As SqlString
    Private m_sDatum1 As SqlString
    Private m_sDatum4 As SqlString
    Private m_sDatum7 As SqlString
    Private m_sDatum6 As SqlString
    Private m_sDatum5 As SqlString
    ''' <summary>
    ''' The host* fields (partner, document type, tags and dates 1 to 3) are all optional
    ''' VarChar(255) values. They are the nullable parameters at the end of Insert and Update.
    ''' </summary>
    Private m_sHosttag1 As SqlString
    Private m_sHostdatum1 As SqlString
    Private m_sHostdoktyp As SqlString
    Private m_sHostpartner As SqlString
    Private m_sHostdokart As SqlString
    Private m_sHosttag2 As SqlString
    Private m_sHostdatum3 As SqlString
    ''' <summary>
    ''' Sent as VarChar(1024), the widest string parameter of the record. All other strings are
    ''' limited to 255 or 50.
    ''' </summary>
    Private m_sSort As SqlString
    Private m_sDoktyp As SqlString
    Private m_sHostdatum2 As SqlString
    Private m_sHosttag3 As SqlString
    Private m_sDdokstatus As SqlString
    ''' <summary>
    ''' The eight color strings are bound as VarChar(50).
    ''' </summary>
    Private m_sColor8 As SqlString
    Private m_sColor7 As SqlString
    Private m_sColor6 As SqlString
    ''' <summary>
    ''' The V, M and E groups (mb, nl, kost, team, ma) and the D fields are required VarChar(255)
    ''' strings. Each is sent in Insert and Update and read back by SelectOne under the matching
    ''' lower-case column name.
    ''' </summary>
    Private m_sVkost As SqlString
    Private m_sVnl As SqlString
    Private m_sVmb As SqlString
    Private m_sColor5 As SqlString
    Private m_sColor1 As SqlString
    Private m_sBeschreibung As SqlString
    Private m_sBezeichnung As SqlString
    Private m_sColor4 As SqlString
    Private m_sColor3 As SqlString
    Private m_sColor2 As SqlString
    Private m_sVteam As SqlString
    Private m_sEteam As SqlString
    Private m_sEkost As SqlString
    Private m_sEnl As SqlString
    Private m_sDdokart As SqlString
    Private m_sDpartner As SqlString
    Private m_sEma As SqlString
    Private m_sEmb As SqlString
    Private m_sMnl As SqlString
    Private m_sMmb As SqlString
    Private m_sVma As SqlString
    Private m_sMma As SqlString
    Private m_sMteam As SqlString
    Private m_sMkost As SqlString
#End Region


#Region "Methoden"

    ' Macht den INSERT-Code für clsProfilDokAuswertung
    Public Overrides Function Insert() As Boolean
        ' A new command is built on every call and disposed in Finally, so no parameter collection
        ' survives between calls.
        Dim cmdTemp As New SqlCommand()
        ' Executed as a stored procedure. The parameter names below must match the procedure's
        ' declared parameters exactly, because SqlClient binds stored-procedure parameters by
        ' name.
        cmdTemp.CommandText = "dbo.[pr_ProfilDokAuswertung_Insert]"
        cmdTemp.CommandType = CommandType.StoredProcedure
        ' m_scoMainConnection comes from the base class. Whether this method opens it is decided
        ' later by m_bMainConnectionIsCreatedLocal.
        cmdTemp.Connection = m_scoMainConnection

        ' All parameter setup and execution sits inside the Try, so a failure at any step reaches
        ' the single Catch and the Finally cleanup.
        Try

            ' The SqlParameter overload takes, in order: name, type, size, direction, IsNullable,
            ' precision, scale, source column, row version and value. Source column and row
            ' version matter only to data adapters, so here only the value is used: the current
            ' m_iProfilnr.
            cmdTemp.Parameters.Add(New SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iProfilnr))
            cmdTemp.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iMitarbeiternr))
            ' For variable-length types the Size caps what is transmitted. For example, a
            ' 300-character description would reach the procedure as its first 255 characters.
            cmdTemp.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sBezeichnung))
            cmdTemp.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sBeschreibung))
            ' A SqlBoolean field maps onto SQL bit with size 1. A true value arrives as 1 and a
            ' false value as 0.
            cmdTemp.Parameters.Add(New SqlParameter("@bstandard", SqlDbType.Bit, 1, ParameterDirection.Input, False, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bStandard))
            ' Integer parameters all use size 4 and precision 10, which is the width of SQL int.
            cmdTemp.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iMandantnr))
            cmdTemp.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, False, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bAktiv))
            ' DateTime parameters use size 8, precision 23 and scale 3, the layout of the SQL
            ' datetime type. The field's SqlDateTime is passed as is.
            cmdTemp.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, _
                                                    23, 3, "", _
                                                    DataRowVersion.Proposed, m_daErstellt_am))
            cmdTemp.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, _
                                                    23, 3, "", _
                                                    DataRowVersion.Proposed, m_daMutiert_am))
            cmdTemp.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iMutierer))
            ' The color strings are capped at 50 characters, so a longer value is cut at the 50th
            ' character when it is sent.
            cmdTemp.Parameters.Add(New SqlParameter("@scolor1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor1))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor2))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor3))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor4))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor5))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor6))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor7))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sColor8))
            ' Two integer settings are sent next; like every field before @baktive, their
            ' properties reject Null.
            cmdTemp.Parameters.Add(New SqlParameter("@iunterschriftlinks", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iUnterschriftlinks))
            cmdTemp.Parameters.Add(New SqlParameter("@iunterschriftrechts", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iUnterschriftrechts))
            ' Hw1 to Hw11 follow in ascending order here, even though the fields are declared
            ' unordered. Only the names link them to the procedure.
            cmdTemp.Parameters.Add(New SqlParameter("@ihw1", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw1))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw2", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw2))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw3", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw3))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw4", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw4))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw5", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw5))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw6", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw6))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw7", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw7))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw8", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw8))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw9", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw9))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw10", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw10))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw11", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iHw11))
            ' Start of the fifteen VarChar(255) strings in V, M, E order, followed by the D group.
            ' Each holds whatever string the caller set through the matching property.
            cmdTemp.Parameters.Add(New SqlParameter("@svmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sVmb))
            cmdTemp.Parameters.Add(New SqlParameter("@svnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sVnl))
            cmdTemp.Parameters.Add(New SqlParameter("@svkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sVkost))
            cmdTemp.Parameters.Add(New SqlParameter("@svteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sVteam))
            cmdTemp.Parameters.Add(New SqlParameter("@svma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sVma))
            cmdTemp.Parameters.Add(New SqlParameter("@smmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sMmb))
            cmdTemp.Parameters.Add(New SqlParameter("@smnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sMnl))
            cmdTemp.Parameters.Add(New SqlParameter("@smkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sMkost))
            cmdTemp.Parameters.Add(New SqlParameter("@smteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sMteam))
            cmdTemp.Parameters.Add(New SqlParameter("@smma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sMma))
            cmdTemp.Parameters.Add(New SqlParameter("@semb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sEmb))
            cmdTemp.Parameters.Add(New SqlParameter("@senl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sEnl))
            cmdTemp.Parameters.Add(New SqlParameter("@sekost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sEkost))
            cmdTemp.Parameters.Add(New SqlParameter("@seteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sEteam))
            cmdTemp.Parameters.Add(New SqlParameter("@sema", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sEma))
            ' The D-prefixed strings close the required string block before the Datum parameters.
            cmdTemp.Parameters.Add(New SqlParameter("@sdpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDpartner))
            cmdTemp.Parameters.Add(New SqlParameter("@sddokart", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDdokart))
            cmdTemp.Parameters.Add(New SqlParameter("@sddokstatus", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDdokstatus))
            ' The eight Datum values and the two age strings after them are sent as VarChar(50),
            ' not as date types.
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum1))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum2))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum3))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum4))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum5))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum6))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum7))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDatum8))
            cmdTemp.Parameters.Add(New SqlParameter("@serstaelterals", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sErstaelterals))
            ' The parameter name keeps the field's unusual spelling so that it matches the
            ' procedure's parameter name.
            cmdTemp.Parameters.Add(New SqlParameter("@smutaelterasl", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sMutaelterasl))
            ' The team number sits between the string blocks but is an ordinary required int
            ' parameter.
            cmdTemp.Parameters.Add(New SqlParameter("@iteam", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iTeam))
            ' Sort is the only VarChar(1024) parameter; strings longer than that are cut to 1024
            ' characters when sent.
            cmdTemp.Parameters.Add(New SqlParameter("@ssort", SqlDbType.VarChar, 1024, ParameterDirection.Input, False, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sSort))
            ' From here the parameters are built with IsNullable True. They correspond to the
            ' optional fields whose setters accept Null, so a field left unset goes to the
            ' procedure as NULL.
            cmdTemp.Parameters.Add(New SqlParameter("@baktive", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bAktive))
            ' Optional integer. A Null SqlInt32 here becomes a database NULL rather than 0.
            cmdTemp.Parameters.Add(New SqlParameter("@iprofiltyp", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iProfiltyp))
            cmdTemp.Parameters.Add(New SqlParameter("@sdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDoktyp))
            cmdTemp.Parameters.Add(New SqlParameter("@binklmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bInklmavip))
            cmdTemp.Parameters.Add(New SqlParameter("@binklalt", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bInklalt))
            ' The host* strings are optional VarChar(255) parameters, so each can be NULL
            ' independently of the others.
            cmdTemp.Parameters.Add(New SqlParameter("@shostpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostpartner))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdokart", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdokart))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdoktyp))
            cmdTemp.Parameters.Add(New SqlParameter("@shosttag1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHosttag1))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdatum1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdatum1))
            cmdTemp.Parameters.Add(New SqlParameter("@shosttag2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHosttag2))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdatum2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdatum2))
            cmdTemp.Parameters.Add(New SqlParameter("@shosttag3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHosttag3))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdatum3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdatum3))
            ' Last data parameter. Any new column must be added both to this list and to Update's
            ' list, and read in SelectOne.
            cmdTemp.Parameters.Add(New SqlParameter("@binklhostmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bInklhostmavip))

            ' Output parameter. The current m_iErrorCode is only a placeholder value; the
            ' procedure's result replaces it after execution.
            cmdTemp.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                                        10, 0, "", _
                                        DataRowVersion.Proposed, m_iErrorCode))

            ' When the object created its own connection it opens it here and closes it in
            ' Finally. Otherwise the connection belongs to the provider and must already be open,
            ' because ExecuteNonQuery does not open a closed connection.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                ' On a shared connection with a pending local transaction, SqlClient refuses to
                ' execute a command that is not attached to that transaction. Attaching it here
                ' also makes the insert commit or roll back together with the caller's other work.
                If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    cmdTemp.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The procedure returns no rows for this call. Its only result of interest is
            ' @iErrorCode.
            cmdTemp.ExecuteNonQuery()
            ' Because the parameter was given a SqlInt32, its output Value comes back as SqlInt32.
            ' It is unwrapped to Int32 and rewrapped, so a NULL error code makes the Int32
            ' conversion throw, and that exception is then wrapped by the Catch.
            Me.m_iErrorCode = New SqlInt32(CType(CType(cmdTemp.Parameters("@iErrorCode").Value, SqlInt32), Int32))

            ' Only zero counts as success. For example, a returned code of 3 throws with the
            ' message "...reported the ErrorCode: 3", and the Catch below wraps that exception
            ' too.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ProfilDokAuswertung_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Returning True is the only non-exceptional exit. Every failure leaves as an
            ' exception, so callers never receive False.
            Return True

        Catch Exc As Exception
            ' Every exception, including the error-code one thrown above, is rethrown with a
            ' class::method message. The original exception, with the procedure's code, is
            ' available as InnerException.
            Throw New Exception("clsProfilDokAuswertung::Insert::Error occured.", Exc)
        Finally
            ' Closing happens only for a connection this object opened. A provider-owned
            ' connection is left open for the caller's later commands and transaction.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            ' Disposed on success and on failure alike, because it runs in Finally after the
            ' return value or the exception has been set.
            cmdTemp.Dispose()
        End Try

    End Function

    ' Macht den UPDATE-Code für clsProfilDokAuswertung
    Public Overrides Function Update() As Boolean
        ' Same structure as Insert: a new command per call, the same connection rules and the same
        ' error-code handling. Only the procedure name differs.
        Dim cmdTemp As New SqlCommand()
        ' The update procedure receives the complete field set, so every column it writes is
        ' overwritten with the object's current values, not only the ones the caller changed.
        cmdTemp.CommandText = "dbo.[pr_ProfilDokAuswertung_Update]"
        cmdTemp.CommandType = CommandType.StoredProcedure
        cmdTemp.Connection = m_scoMainConnection

        Try

            ' @iprofilnr carries the key of the row to update. It must hold the value of an
            ' existing record, for example one loaded by SelectOne.
            cmdTemp.Parameters.Add(New SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iProfilnr))
            ' From here on the parameter list mirrors Insert name for name. A change to one list
            ' has to be repeated in the other.
            cmdTemp.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iMitarbeiternr))
            cmdTemp.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sBezeichnung))
            cmdTemp.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sBeschreibung))
            cmdTemp.Parameters.Add(New SqlParameter("@bstandard", SqlDbType.Bit, 1, ParameterDirection.Input, False, _
                                                        1, 0, "", _
                                                        DataRowVersion.Proposed, m_bStandard))
            cmdTemp.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iMandantnr))
            cmdTemp.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, False, _
                                                        1, 0, "", _
                                                        DataRowVersion.Proposed, m_bAktiv))
            ' Both dates are passed through unchanged. Any stamping of a new modification time has
            ' to happen in the caller or inside the procedure.
            cmdTemp.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, _
                                                        23, 3, "", _
                                                        DataRowVersion.Proposed, m_daErstellt_am))
            cmdTemp.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, _
                                                        23, 3, "", _
                                                        DataRowVersion.Proposed, m_daMutiert_am))
            cmdTemp.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iMutierer))
            ' Colors are VarChar(50) here as in Insert. A value longer than 50 characters is cut
            ' when it is sent.
            cmdTemp.Parameters.Add(New SqlParameter("@scolor1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor1))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor2))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor3))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor4))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor5))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor6))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor7))
            cmdTemp.Parameters.Add(New SqlParameter("@scolor8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sColor8))
            cmdTemp.Parameters.Add(New SqlParameter("@iunterschriftlinks", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iUnterschriftlinks))
            cmdTemp.Parameters.Add(New SqlParameter("@iunterschriftrechts", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iUnterschriftrechts))
            ' Integer settings Hw1 to Hw11 are sent exactly as in Insert.
            cmdTemp.Parameters.Add(New SqlParameter("@ihw1", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw1))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw2", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw2))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw3", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw3))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw4", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw4))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw5", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw5))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw6", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw6))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw7", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw7))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw8", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw8))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw9", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw9))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw10", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw10))
            cmdTemp.Parameters.Add(New SqlParameter("@ihw11", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iHw11))


            ' The V, M, E and D string groups, each VarChar(255), follow in the same order as
            ' Insert.
            cmdTemp.Parameters.Add(New SqlParameter("@svmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sVmb))
            cmdTemp.Parameters.Add(New SqlParameter("@svnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sVnl))
            cmdTemp.Parameters.Add(New SqlParameter("@svkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sVkost))
            cmdTemp.Parameters.Add(New SqlParameter("@svteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sVteam))
            cmdTemp.Parameters.Add(New SqlParameter("@svma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sVma))
            cmdTemp.Parameters.Add(New SqlParameter("@smmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sMmb))
            cmdTemp.Parameters.Add(New SqlParameter("@smnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sMnl))
            cmdTemp.Parameters.Add(New SqlParameter("@smkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sMkost))
            cmdTemp.Parameters.Add(New SqlParameter("@smteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sMteam))
            cmdTemp.Parameters.Add(New SqlParameter("@smma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sMma))
            cmdTemp.Parameters.Add(New SqlParameter("@semb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sEmb))
            cmdTemp.Parameters.Add(New SqlParameter("@senl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sEnl))
            cmdTemp.Parameters.Add(New SqlParameter("@sekost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sEkost))
            cmdTemp.Parameters.Add(New SqlParameter("@seteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sEteam))
            cmdTemp.Parameters.Add(New SqlParameter("@sema", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sEma))
            cmdTemp.Parameters.Add(New SqlParameter("@sdpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDpartner))
            cmdTemp.Parameters.Add(New SqlParameter("@sddokart", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDdokart))
            cmdTemp.Parameters.Add(New SqlParameter("@sddokstatus", SqlDbType.VarChar, 255, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDdokstatus))
            ' The Datum strings use VarChar(50).
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum1))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum2))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum3))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum4))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum5))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum6))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum7))
            cmdTemp.Parameters.Add(New SqlParameter("@sdatum8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sDatum8))

            ' Same width and spelling as in Insert, including @smutaelterasl.
            cmdTemp.Parameters.Add(New SqlParameter("@serstaelterals", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sErstaelterals))
            cmdTemp.Parameters.Add(New SqlParameter("@smutaelterasl", SqlDbType.VarChar, 50, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sMutaelterasl))
            cmdTemp.Parameters.Add(New SqlParameter("@iteam", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                        10, 0, "", _
                                                        DataRowVersion.Proposed, m_iTeam))
            ' Sort uses VarChar(1024).
            cmdTemp.Parameters.Add(New SqlParameter("@ssort", SqlDbType.VarChar, 1024, ParameterDirection.Input, False, _
                                                        0, 0, "", _
                                                        DataRowVersion.Proposed, m_sSort))
            ' From here the optional parameters use IsNullable True. A Null field clears the
            ' column to NULL instead of keeping its old value.
            cmdTemp.Parameters.Add(New SqlParameter("@baktive", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                        1, 0, "", _
                                        DataRowVersion.Proposed, m_bAktive))
            cmdTemp.Parameters.Add(New SqlParameter("@iprofiltyp", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iProfiltyp))
            cmdTemp.Parameters.Add(New SqlParameter("@sdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sDoktyp))
            cmdTemp.Parameters.Add(New SqlParameter("@binklmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bInklmavip))
            cmdTemp.Parameters.Add(New SqlParameter("@binklalt", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bInklalt))
            ' Host fields follow as optional VarChar(255) values, exactly as in Insert.
            cmdTemp.Parameters.Add(New SqlParameter("@shostpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostpartner))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdokart", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdokart))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdoktyp))
            cmdTemp.Parameters.Add(New SqlParameter("@shosttag1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHosttag1))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdatum1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdatum1))
            cmdTemp.Parameters.Add(New SqlParameter("@shosttag2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHosttag2))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdatum2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdatum2))
            cmdTemp.Parameters.Add(New SqlParameter("@shosttag3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHosttag3))
            cmdTemp.Parameters.Add(New SqlParameter("@shostdatum3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                                                    0, 0, "", _
                                                    DataRowVersion.Proposed, m_sHostdatum3))
            cmdTemp.Parameters.Add(New SqlParameter("@binklhostmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, _
                                                    1, 0, "", _
                                                    DataRowVersion.Proposed, m_bInklhostmavip))


            ' Output-only parameter. Its value is replaced by the procedure's status code after
            ' execution.
            cmdTemp.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iErrorCode))

            ' Opens only an owned connection. A provider-owned connection must already be open
            ' when Update runs.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                ' Joins the provider's transaction when one is pending. Otherwise SqlClient would
                ' reject the command on that connection.
                If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    cmdTemp.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' No rows are returned; success is judged only by the error code.
            cmdTemp.ExecuteNonQuery()
            ' The same SqlInt32-to-Int32 round trip as in Insert. A NULL code throws during
            ' conversion.
            Me.m_iErrorCode = New SqlInt32(CType(CType(cmdTemp.Parameters("@iErrorCode").Value, SqlInt32), Int32))

            ' Any code other than 0 is treated as failure and reported through a wrapped
            ' exception.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ProfilDokAuswertung_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Like Insert, Update returns True or throws; it never returns False.
            Return True

        Catch Exc As Exception
            ' Wraps every failure with a message naming Update, and keeps the cause as
            ' InnerException.
            Throw New Exception("clsProfilDokAuswertung::Update::Error occured.", Exc)
        Finally
            ' Only a connection this object opened is closed; a shared one stays open.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            ' The command is disposed in every outcome.
            cmdTemp.Dispose()
        End Try

    End Function

    ' Macht den DELETE-Code für clsProfilDokAuswertung
    Public Overrides Function Delete() As Boolean
        ' Removes the record identified by m_iProfilnr, using the same connection and error-code
        ' pattern as Insert and Update.
        Dim cmdTemp As New SqlCommand()
        cmdTemp.CommandText = "dbo.[pr_ProfilDokAuswertung_Delete]"
        cmdTemp.CommandType = CommandType.StoredProcedure
        cmdTemp.Connection = m_scoMainConnection

        Try

            ' The key is the only input; no other field affects which row the procedure targets.
            cmdTemp.Parameters.Add(New SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iProfilnr))

            ' Output status from the delete procedure, read after execution.
            cmdTemp.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                                        10, 0, "", _
                                        DataRowVersion.Proposed, m_iErrorCode))

            ' Opens the connection only if the object owns it. A provider-owned connection must
            ' already be open.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                ' Enlists in the provider's pending transaction, so a rollback there can undo the
                ' delete.
                If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    cmdTemp.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Nothing is read from the result set; only the output parameter matters.
            cmdTemp.ExecuteNonQuery()
            ' Reads the status back through the same SqlInt32 conversion used by Insert.
            Me.m_iErrorCode = New SqlInt32(CType(CType(cmdTemp.Parameters("@iErrorCode").Value, SqlInt32), Int32))

            ' A non-zero code becomes an exception, which the Catch wraps again.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ProfilDokAuswertung_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Returns True only after the procedure reported 0.
            Return True

        Catch Exc As Exception
            ' Rethrows every failure with a message naming Delete.
            Throw New Exception("clsProfilDokAuswertung::Delete::Error occured.", Exc)
        Finally
            ' Closes the connection only when this object opened it.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            ' Disposes the command whether the call succeeded or failed.
            cmdTemp.Dispose()
        End Try

    End Function

    ' Macht den SELECT-ONE-Code für clsProfilDokAuswertung
    Public Overrides Function SelectOne() As DataTable


        ' Reads one record by m_iProfilnr. It returns the raw DataTable and also copies the first
        ' row into the fields, so the properties show the loaded values afterwards.
        Dim cmdTemp As New SqlCommand()
        cmdTemp.CommandText = "dbo.[pr_ProfilDokAuswertung_SelectOne]"
        cmdTemp.CommandType = CommandType.StoredProcedure
        ' The table is named ProfilDokAuswertung. Its columns come from whatever the procedure
        ' selects.
        Dim dtTemp As New DataTable("ProfilDokAuswertung")
        ' The adapter is bound to cmdTemp as its SelectCommand. Parameters and a transaction
        ' attached to cmdTemp later are still used by Fill.
        Dim sdaTemp As New SqlDataAdapter(cmdTemp)
        ' The connection is assigned after the adapter is built; the adapter still reaches it
        ' through the same command object.
        cmdTemp.Connection = m_scoMainConnection

        'Execute the Stored Proc and return the DataTable
        Try

            ' The key selects the row, so m_iProfilnr must be set before the call.
            cmdTemp.Parameters.Add(New SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iProfilnr))
            ' Output status from the select procedure. SqlClient fills it only after Fill has read
            ' the result set.
            cmdTemp.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iErrorCode))

            ' Fill would open a closed connection by itself and close it afterwards. Opening it
            ' here keeps one open and close pair for an owned connection, managed in Finally.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                ' On a shared connection the command joins the provider's pending transaction, so
                ' the read sees that transaction's uncommitted changes and SqlClient accepts the
                ' command.
                If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    cmdTemp.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill reads all returned rows into dtTemp and finishes the result set, which is what
            ' makes the output parameter readable on the next step.
            sdaTemp.Fill(dtTemp)

            ' The SqlInt32 round trip is the same as in the write methods. A NULL status throws
            ' during conversion.
            Me.m_iErrorCode = New SqlInt32(CType(CType(cmdTemp.Parameters("@iErrorCode").Value, SqlInt32), Int32))

            ' A non-zero code throws before any field is changed, so the object keeps its previous
            ' values.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ProfilDokAuswertung_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' With no rows the fields stay untouched and the empty table is returned. With several
            ' rows only row 0 is copied.
            If dtTemp.Rows.Count > 0 Then
                ' Each required column is cast directly to its CLR type and widened implicitly
                ' into the SqlTypes field. A NULL in any of these columns makes the cast throw,
                ' and the Catch wraps that exception.
                Me.m_iProfilnr = CType(dtTemp.Rows(0)("profilnr"), Int32)
                Me.m_iMitarbeiternr = CType(dtTemp.Rows(0)("mitarbeiternr"), Int32)
                ' String columns go through CType to String. These casts have no DBNull check,
                ' unlike the optional columns further down.
                Me.m_sBezeichnung = CType(dtTemp.Rows(0)("bezeichnung"), String)
                Me.m_sBeschreibung = CType(dtTemp.Rows(0)("beschreibung"), String)
                ' Bit columns arrive as Boolean and become SqlBoolean true or false.
                Me.m_bStandard = CType(dtTemp.Rows(0)("standard"), Boolean)
                Me.m_iMandantnr = CType(dtTemp.Rows(0)("mandantnr"), Int32)
                Me.m_bAktiv = CType(dtTemp.Rows(0)("aktiv"), Boolean)
                ' The datetime columns become SqlDateTime through the implicit DateTime
                ' conversion.
                Me.m_daErstellt_am = CType(dtTemp.Rows(0)("erstellt_am"), DateTime)
                Me.m_daMutiert_am = CType(dtTemp.Rows(0)("mutiert_am"), DateTime)
                Me.m_iMutierer = CType(dtTemp.Rows(0)("mutierer"), Int32)
                Me.m_sColor1 = CType(dtTemp.Rows(0)("color1"), String)
                Me.m_sColor2 = CType(dtTemp.Rows(0)("color2"), String)
                Me.m_sColor3 = CType(dtTemp.Rows(0)("color3"), String)
                Me.m_sColor4 = CType(dtTemp.Rows(0)("color4"), String)
                Me.m_sColor5 = CType(dtTemp.Rows(0)("color5"), String)
                Me.m_sColor6 = CType(dtTemp.Rows(0)("color6"), String)
                Me.m_sColor7 = CType(dtTemp.Rows(0)("color7"), String)
                Me.m_sColor8 = CType(dtTemp.Rows(0)("color8"), String)
                ' The two integer columns are copied exactly like the key and the other required
                ' ints.
                Me.m_iUnterschriftlinks = CType(dtTemp.Rows(0)("unterschriftlinks"), Int32)
                Me.m_iUnterschriftrechts = CType(dtTemp.Rows(0)("unterschriftrechts"), Int32)
                ' Hw1 to Hw11 are read in numeric order under lower-case column names.
                Me.m_iHw1 = CType(dtTemp.Rows(0)("hw1"), Int32)
                Me.m_iHw2 = CType(dtTemp.Rows(0)("hw2"), Int32)
                Me.m_iHw3 = CType(dtTemp.Rows(0)("hw3"), Int32)
                Me.m_iHw4 = CType(dtTemp.Rows(0)("hw4"), Int32)
                Me.m_iHw5 = CType(dtTemp.Rows(0)("hw5"), Int32)
                Me.m_iHw6 = CType(dtTemp.Rows(0)("hw6"), Int32)
                Me.m_iHw7 = CType(dtTemp.Rows(0)("hw7"), Int32)
                Me.m_iHw8 = CType(dtTemp.Rows(0)("hw8"), Int32)
                Me.m_iHw9 = CType(dtTemp.Rows(0)("hw9"), Int32)
                Me.m_iHw10 = CType(dtTemp.Rows(0)("hw10"), Int32)
                Me.m_iHw11 = CType(dtTemp.Rows(0)("hw11"), Int32)
                ' The V, M, E and D string columns are read under their lower-case names. Each
                ' must exist in the result set, or the column lookup throws.
                Me.m_sVmb = CType(dtTemp.Rows(0)("vmb"), String)
                Me.m_sVnl = CType(dtTemp.Rows(0)("vnl"), String)
                Me.m_sVkost = CType(dtTemp.Rows(0)("vkost"), String)
                Me.m_sVteam = CType(dtTemp.Rows(0)("vteam"), String)
                Me.m_sVma = CType(dtTemp.Rows(0)("vma"), String)
                Me.m_sMmb = CType(dtTemp.Rows(0)("mmb"), String)
                Me.m_sMnl = CType(dtTemp.Rows(0)("mnl"), String)
                Me.m_sMkost = CType(dtTemp.Rows(0)("mkost"), String)
                Me.m_sMteam = CType(dtTemp.Rows(0)("mteam"), String)
                Me.m_sMma = CType(dtTemp.Rows(0)("mma"), String)
                Me.m_sEmb = CType(dtTemp.Rows(0)("emb"), String)
                Me.m_sEnl = CType(dtTemp.Rows(0)("enl"), String)
                Me.m_sEkost = CType(dtTemp.Rows(0)("ekost"), String)
                Me.m_sEteam = CType(dtTemp.Rows(0)("eteam"), String)
                Me.m_sEma = CType(dtTemp.Rows(0)("ema"), String)
                Me.m_sDpartner = CType(dtTemp.Rows(0)("dpartner"), String)
                Me.m_sDdokart = CType(dtTemp.Rows(0)("ddokart"), String)
                Me.m_sDdokstatus = CType(dtTemp.Rows(0)("ddokstatus"), String)
                ' The Datum columns come back as strings, matching how they were sent.
                Me.m_sDatum1 = CType(dtTemp.Rows(0)("datum1"), String)
                Me.m_sDatum2 = CType(dtTemp.Rows(0)("datum2"), String)
                Me.m_sDatum3 = CType(dtTemp.Rows(0)("datum3"), String)
                Me.m_sDatum4 = CType(dtTemp.Rows(0)("datum4"), String)
                Me.m_sDatum5 = CType(dtTemp.Rows(0)("datum5"), String)
                Me.m_sDatum6 = CType(dtTemp.Rows(0)("datum6"), String)
                Me.m_sDatum7 = CType(dtTemp.Rows(0)("datum7"), String)
                Me.m_sDatum8 = CType(dtTemp.Rows(0)("datum8"), String)
                Me.m_sErstaelterals = CType(dtTemp.Rows(0)("erstaelterals"), String)
                ' Reads the column under the same spelling used by the field and the parameter.
                Me.m_sMutaelterasl = CType(dtTemp.Rows(0)("mutaelterasl"), String)
                Me.m_iTeam = CType(dtTemp.Rows(0)("team"), Int32)
                ' Sort is the last required column. From here the columns may contain NULL and are
                ' checked before casting.
                Me.m_sSort = CType(dtTemp.Rows(0)("sort"), String)
                ' For an optional column, DBNull is turned into the SqlTypes Null instead of being
                ' cast. Field and database therefore agree, and a later Update sends NULL again
                ' rather than a default value.
                If (dtTemp.Rows(0)("aktive") Is DBNull.Value) Then
                    m_bAktive = SqlBoolean.Null
                Else
                    m_bAktive = CType(dtTemp.Rows(0)("aktive"), Boolean)
                End If
                ' Same null check for the optional integer. A NULL in the table becomes
                ' SqlInt32.Null, not 0.
                If (dtTemp.Rows(0)("profiltyp") Is DBNull.Value) Then
                    m_iProfiltyp = SqlInt32.Null
                Else
                    m_iProfiltyp = CType(dtTemp.Rows(0)("profiltyp"), Int32)
                End If
                ' Optional string. NULL becomes SqlString.Null, which is different from an empty
                ' string.
                If (dtTemp.Rows(0)("doktyp") Is DBNull.Value) Then
                    m_sDoktyp = SqlString.Null
                Else
                    m_sDoktyp = CType(dtTemp.Rows(0)("doktyp"), String)
                End If
                ' The optional flags use the same pattern. A NULL becomes SqlBoolean.Null, so a
                ' caller must test IsNull before reading Value.
                If (dtTemp.Rows(0)("inklmavip") Is DBNull.Value) Then
                    m_bInklmavip = SqlBoolean.Null
                Else
                    m_bInklmavip = CType(dtTemp.Rows(0)("inklmavip"), Boolean)
                End If
                If (dtTemp.Rows(0)("inklalt") Is DBNull.Value) Then
                    m_bInklalt = SqlBoolean.Null
                Else
                    m_bInklalt = CType(dtTemp.Rows(0)("inklalt"), Boolean)
                End If
                ' The host* strings are each checked on their own, so any subset of them may be
                ' NULL.
                If (dtTemp.Rows(0)("hostpartner") Is DBNull.Value) Then
                    m_sHostpartner = SqlString.Null
                Else
                    m_sHostpartner = CType(dtTemp.Rows(0)("hostpartner"), String)
                End If
                If (dtTemp.Rows(0)("hostdokart") Is DBNull.Value) Then
                    m_sHostdokart = SqlString.Null
                Else
                    m_sHostdokart = CType(dtTemp.Rows(0)("hostdokart"), String)
                End If
                If (dtTemp.Rows(0)("hostdoktyp") Is DBNull.Value) Then
                    m_sHostdoktyp = SqlString.Null
                Else
                    m_sHostdoktyp = CType(dtTemp.Rows(0)("hostdoktyp"), String)
                End If
                ' Tag and date pairs 1 to 3 alternate in the same order as the parameters in
                ' Insert and Update.
                If (dtTemp.Rows(0)("hosttag1") Is DBNull.Value) Then
                    m_sHosttag1 = SqlString.Null
                Else
                    m_sHosttag1 = CType(dtTemp.Rows(0)("hosttag1"), String)
                End If
                If (dtTemp.Rows(0)("hostdatum1") Is DBNull.Value) Then
                    m_sHostdatum1 = SqlString.Null
                Else
                    m_sHostdatum1 = CType(dtTemp.Rows(0)("hostdatum1"), String)
                End If
                If (dtTemp.Rows(0)("hosttag2") Is DBNull.Value) Then
                    m_sHosttag2 = SqlString.Null
                Else
                    m_sHosttag2 = CType(dtTemp.Rows(0)("hosttag2"), String)
                End If
                If (dtTemp.Rows(0)("hostdatum2") Is DBNull.Value) Then
                    m_sHostdatum2 = SqlString.Null
                Else
                    m_sHostdatum2 = CType(dtTemp.Rows(0)("hostdatum2"), String)
                End If
                If (dtTemp.Rows(0)("hosttag3") Is DBNull.Value) Then
                    m_sHosttag3 = SqlString.Null
                Else
                    m_sHosttag3 = CType(dtTemp.Rows(0)("hosttag3"), String)
                End If
                If (dtTemp.Rows(0)("hostdatum3") Is DBNull.Value) Then
                    m_sHostdatum3 = SqlString.Null
                Else
                    m_sHostdatum3 = CType(dtTemp.Rows(0)("hostdatum3"), String)
                End If
                ' Last optional column. Together with the blocks above, it keeps every nullable
                ' field in sync with the row.
                If (dtTemp.Rows(0)("inklhostmavip") Is DBNull.Value) Then
                    m_bInklhostmavip = SqlBoolean.Null
                Else
                    m_bInklhostmavip = CType(dtTemp.Rows(0)("inklhostmavip"), Boolean)
                End If
            End If

            ' The caller receives the full table, including any rows beyond the first that were
            ' not copied into fields.
            Return dtTemp

        Catch Exc As Exception
            ' Wraps every failure, including a failed cast while copying the row, with a message
            ' naming SelectOne.
            Throw New Exception("clsProfilDokAuswertung::SelectOne::Error occured.", Exc)
        Finally
            ' Closes only an owned connection, and only after Fill and the field copy are done.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdTemp.Dispose()
            ' The adapter is disposed along with the command. dtTemp is not disposed, because it
            ' is returned to the caller.
            sdaTemp.Dispose()
        End Try

    End Function

    ' Macht den SELECT-ALL-Code für clsProfilDokAuswertung
    Public Overrides Function SelectAll() As DataTable


        ' Returns every row the SelectAll procedure produces. Unlike SelectOne, it changes no
        ' fields other than m_iErrorCode.
        Dim cmdTemp As New SqlCommand()
        cmdTemp.CommandText = "dbo.[pr_ProfilDokAuswertung_SelectAll]"
        cmdTemp.CommandType = CommandType.StoredProcedure
        ' Uses the same table name as SelectOne, so callers can treat both results alike.
        Dim dtTemp As New DataTable("ProfilDokAuswertung")
        ' The adapter runs cmdTemp, including the output parameter and any transaction attached
        ' below.
        Dim sdaTemp As New SqlDataAdapter(cmdTemp)
        cmdTemp.Connection = m_scoMainConnection

        'Execute the Stored Proc and return the DataTable
        Try

            ' The only parameter is the output status; no filter is sent, so which rows come back
            ' is up to the procedure.
            cmdTemp.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                                                    10, 0, "", _
                                                    DataRowVersion.Proposed, m_iErrorCode))

            ' Opens an owned connection here. A closed provider connection would be opened and
            ' closed by Fill itself.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                ' Attaches the pending provider transaction so that SqlClient accepts the command
                ' on the shared connection.
                If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    cmdTemp.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Loads all rows and completes the result set, after which the output status can be
            ' read.
            sdaTemp.Fill(dtTemp)

            ' Converts the status like the other methods. A NULL code throws and is wrapped.
            Me.m_iErrorCode = New SqlInt32(CType(CType(cmdTemp.Parameters("@iErrorCode").Value, SqlInt32), Int32))

            ' A non-zero code discards the loaded table by throwing instead of returning it.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ProfilDokAuswertung_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' An empty result is a valid outcome: it returns a table with no rows, not an
            ' exception.
            Return dtTemp

        Catch Exc As Exception
            ' Every failure is rethrown with a message naming SelectAll and the cause as
            ' InnerException.
            Throw New Exception("clsProfilDokAuswertung::SelectAll::Error occured.", Exc)
        Finally
            ' Only a connection this object opened is closed here.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdTemp.Dispose()
            ' Disposes the adapter and the command. The returned table remains usable by the
            ' caller.
            sdaTemp.Dispose()
        End Try

    End Function

#End Region

#Region "Properties"

    ' Properties für clsProfilDokAuswertung


    Public Property iProfilnr() As SqlInt32
        Get
            ' Plain getter. Before SelectOne or a set, it returns the SqlInt32 default, which is
            ' Null.
            Return m_iProfilnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' Required fields reject Null at assignment time, so a Null can reach these parameters
            ' only from a field that was never set.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iProfilnr", "iProfilnr can't be NULL")
            End If
            m_iProfilnr = Value
        End Set
    End Property


    ''' <summary>
    ''' The required properties from here through sSort all follow the same pattern: a plain getter,
    ''' and a setter that throws ArgumentOutOfRangeException, naming the property, when given Null.
    ''' </summary>
    Public Property iMitarbeiternr() As SqlInt32
        Get
            Return m_iMitarbeiternr
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iMitarbeiternr", "iMitarbeiternr can't be NULL")
            End If
            m_iMitarbeiternr = Value
        End Set
    End Property


    ''' <summary>
    ''' A setter refuses Null but accepts an empty string. The length is checked only by the
    ''' parameter size when the value is sent.
    ''' </summary>
    Public Property sBezeichnung() As SqlString
        Get
            Return m_sBezeichnung
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sBezeichnung", "sBezeichnung can't be NULL")
            End If
            m_sBezeichnung = Value
        End Set
    End Property


    Public Property sBeschreibung() As SqlString
        Get
            Return m_sBeschreibung
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sBeschreibung", "sBeschreibung can't be NULL")
            End If
            m_sBeschreibung = Value
        End Set
    End Property


    ''' <summary>
    ''' Boolean required properties reject SqlBoolean.Null, so for them only true or false can be
    ''' assigned.
    ''' </summary>
    Public Property bStandard() As SqlBoolean
        Get
            Return m_bStandard
        End Get
        Set(ByVal Value As SqlBoolean)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("bStandard", "bStandard can't be NULL")
            End If
            m_bStandard = Value
        End Set
    End Property


    Public Property iMandantnr() As SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iMandantnr", "iMandantnr can't be NULL")
            End If
            m_iMandantnr = Value
        End Set
    End Property


    Public Property bAktiv() As SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlBoolean)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("bAktiv", "bAktiv can't be NULL")
            End If
            m_bAktiv = Value
        End Set
    End Property


    ''' <summary>
    ''' The date setters reject SqlDateTime.Null. Non-null values are already limited to the SQL
    ''' datetime range by SqlDateTime itself.
    ''' </summary>
    Public Property daErstellt_am() As SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As SqlDateTime)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("daErstellt_am", "daErstellt_am can't be NULL")
            End If
            m_daErstellt_am = Value
        End Set
    End Property


    ''' <summary>
    ''' Required like the creation date. The value is stored as given and sent unchanged by Insert
    ''' and Update.
    ''' </summary>
    Public Property daMutiert_am() As SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As SqlDateTime)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("daMutiert_am", "daMutiert_am can't be NULL")
            End If
            m_daMutiert_am = Value
        End Set
    End Property


    Public Property iMutierer() As SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iMutierer", "iMutierer can't be NULL")
            End If
            m_iMutierer = Value
        End Set
    End Property


    ''' <summary>
    ''' Color setters accept any non-null string. Only the first 50 characters will be sent.
    ''' </summary>
    Public Property sColor1() As SqlString
        Get
            Return m_sColor1
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor1", "sColor1 can't be NULL")
            End If
            m_sColor1 = Value
        End Set
    End Property


    Public Property sColor2() As SqlString
        Get
            Return m_sColor2
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor2", "sColor2 can't be NULL")
            End If
            m_sColor2 = Value
        End Set
    End Property


    Public Property sColor3() As SqlString
        Get
            Return m_sColor3
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor3", "sColor3 can't be NULL")
            End If
            m_sColor3 = Value
        End Set
    End Property


    Public Property sColor4() As SqlString
        Get
            Return m_sColor4
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor4", "sColor4 can't be NULL")
            End If
            m_sColor4 = Value
        End Set
    End Property


    Public Property sColor5() As SqlString
        Get
            Return m_sColor5
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor5", "sColor5 can't be NULL")
            End If
            m_sColor5 = Value
        End Set
    End Property


    Public Property sColor6() As SqlString
        Get
            Return m_sColor6
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor6", "sColor6 can't be NULL")
            End If
            m_sColor6 = Value
        End Set
    End Property


    Public Property sColor7() As SqlString
        Get
            Return m_sColor7
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor7", "sColor7 can't be NULL")
            End If
            m_sColor7 = Value
        End Set
    End Property


    Public Property sColor8() As SqlString
        Get
            Return m_sColor8
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sColor8", "sColor8 can't be NULL")
            End If
            m_sColor8 = Value
        End Set
    End Property


    ''' <summary>
    ''' Required integer; a Null assignment throws before the field changes, so the old value stays.
    ''' </summary>
    Public Property iUnterschriftlinks() As SqlInt32
        Get
            Return m_iUnterschriftlinks
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iUnterschriftlinks", "iUnterschriftlinks can't be NULL")
            End If
            m_iUnterschriftlinks = Value
        End Set
    End Property


    Public Property iUnterschriftrechts() As SqlInt32
        Get
            Return m_iUnterschriftrechts
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iUnterschriftrechts", "iUnterschriftrechts can't be NULL")
            End If
            m_iUnterschriftrechts = Value
        End Set
    End Property


    ''' <summary>
    ''' Each Hw property guards its own field; there is no check across the eleven values.
    ''' </summary>
    Public Property iHw1() As SqlInt32
        Get
            Return m_iHw1
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw1", "iHw1 can't be NULL")
            End If
            m_iHw1 = Value
        End Set
    End Property


    Public Property iHw2() As SqlInt32
        Get
            Return m_iHw2
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw2", "iHw2 can't be NULL")
            End If
            m_iHw2 = Value
        End Set
    End Property


    Public Property iHw3() As SqlInt32
        Get
            Return m_iHw3
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw3", "iHw3 can't be NULL")
            End If
            m_iHw3 = Value
        End Set
    End Property


    Public Property iHw4() As SqlInt32
        Get
            Return m_iHw4
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw4", "iHw4 can't be NULL")
            End If
            m_iHw4 = Value
        End Set
    End Property


    Public Property iHw5() As SqlInt32
        Get
            Return m_iHw5
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw5", "iHw5 can't be NULL")
            End If
            m_iHw5 = Value
        End Set
    End Property


    Public Property iHw6() As SqlInt32
        Get
            Return m_iHw6
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw6", "iHw6 can't be NULL")
            End If
            m_iHw6 = Value
        End Set
    End Property


    Public Property iHw7() As SqlInt32
        Get
            Return m_iHw7
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw7", "iHw7 can't be NULL")
            End If
            m_iHw7 = Value
        End Set
    End Property


    Public Property iHw8() As SqlInt32
        Get
            Return m_iHw8
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw8", "iHw8 can't be NULL")
            End If
            m_iHw8 = Value
        End Set
    End Property


    Public Property iHw9() As SqlInt32
        Get
            Return m_iHw9
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw9", "iHw9 can't be NULL")
            End If
            m_iHw9 = Value
        End Set
    End Property


    Public Property iHw10() As SqlInt32
        Get
            Return m_iHw10
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw10", "iHw10 can't be NULL")
            End If
            m_iHw10 = Value
        End Set
    End Property


    Public Property iHw11() As SqlInt32
        Get
            Return m_iHw11
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iHw11", "iHw11 can't be NULL")
            End If
            m_iHw11 = Value
        End Set
    End Property


    ''' <summary>
    ''' V, M, E and D string properties accept any non-null text; values over 255 characters are
    ''' shortened when sent.
    ''' </summary>
    Public Property sVmb() As SqlString
        Get
            Return m_sVmb
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sVmb", "sVmb can't be NULL")
            End If
            m_sVmb = Value
        End Set
    End Property


    Public Property sVnl() As SqlString
        Get
            Return m_sVnl
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sVnl", "sVnl can't be NULL")
            End If
            m_sVnl = Value
        End Set
    End Property


    Public Property sVkost() As SqlString
        Get
            Return m_sVkost
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sVkost", "sVkost can't be NULL")
            End If
            m_sVkost = Value
        End Set
    End Property


    Public Property sVteam() As SqlString
        Get
            Return m_sVteam
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sVteam", "sVteam can't be NULL")
            End If
            m_sVteam = Value
        End Set
    End Property


    Public Property sVma() As SqlString
        Get
            Return m_sVma
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sVma", "sVma can't be NULL")
            End If
            m_sVma = Value
        End Set
    End Property


    Public Property sMmb() As SqlString
        Get
            Return m_sMmb
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sMmb", "sMmb can't be NULL")
            End If
            m_sMmb = Value
        End Set
    End Property


    Public Property sMnl() As SqlString
        Get
            Return m_sMnl
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sMnl", "sMnl can't be NULL")
            End If
            m_sMnl = Value
        End Set
    End Property


    Public Property sMkost() As SqlString
        Get
            Return m_sMkost
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sMkost", "sMkost can't be NULL")
            End If
            m_sMkost = Value
        End Set
    End Property


    Public Property sMteam() As SqlString
        Get
            Return m_sMteam
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sMteam", "sMteam can't be NULL")
            End If
            m_sMteam = Value
        End Set
    End Property


    Public Property sMma() As SqlString
        Get
            Return m_sMma
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sMma", "sMma can't be NULL")
            End If
            m_sMma = Value
        End Set
    End Property


    Public Property sEmb() As SqlString
        Get
            Return m_sEmb
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sEmb", "sEmb can't be NULL")
            End If
            m_sEmb = Value
        End Set
    End Property


    Public Property sEnl() As SqlString
        Get
            Return m_sEnl
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sEnl", "sEnl can't be NULL")
            End If
            m_sEnl = Value
        End Set
    End Property


    Public Property sEkost() As SqlString
        Get
            Return m_sEkost
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sEkost", "sEkost can't be NULL")
            End If
            m_sEkost = Value
        End Set
    End Property


    Public Property sEteam() As SqlString
        Get
            Return m_sEteam
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sEteam", "sEteam can't be NULL")
            End If
            m_sEteam = Value
        End Set
    End Property


    Public Property sEma() As SqlString
        Get
            Return m_sEma
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sEma", "sEma can't be NULL")
            End If
            m_sEma = Value
        End Set
    End Property


    Public Property sDpartner() As SqlString
        Get
            Return m_sDpartner
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDpartner", "sDpartner can't be NULL")
            End If
            m_sDpartner = Value
        End Set
    End Property


    Public Property sDdokart() As SqlString
        Get
            Return m_sDdokart
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDdokart", "sDdokart can't be NULL")
            End If
            m_sDdokart = Value
        End Set
    End Property


    Public Property sDdokstatus() As SqlString
        Get
            Return m_sDdokstatus
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDdokstatus", "sDdokstatus can't be NULL")
            End If
            m_sDdokstatus = Value
        End Set
    End Property


    ''' <summary>
    ''' Datum properties take text, not dates, and the text is sent as VarChar(50).
    ''' </summary>
    Public Property sDatum1() As SqlString
        Get
            Return m_sDatum1
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum1", "sDatum1 can't be NULL")
            End If
            m_sDatum1 = Value
        End Set
    End Property


    Public Property sDatum2() As SqlString
        Get
            Return m_sDatum2
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum2", "sDatum2 can't be NULL")
            End If
            m_sDatum2 = Value
        End Set
    End Property


    Public Property sDatum3() As SqlString
        Get
            Return m_sDatum3
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum3", "sDatum3 can't be NULL")
            End If
            m_sDatum3 = Value
        End Set
    End Property


    Public Property sDatum4() As SqlString
        Get
            Return m_sDatum4
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum4", "sDatum4 can't be NULL")
            End If
            m_sDatum4 = Value
        End Set
    End Property


    Public Property sDatum5() As SqlString
        Get
            Return m_sDatum5
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum5", "sDatum5 can't be NULL")
            End If
            m_sDatum5 = Value
        End Set
    End Property


    Public Property sDatum6() As SqlString
        Get
            Return m_sDatum6
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum6", "sDatum6 can't be NULL")
            End If
            m_sDatum6 = Value
        End Set
    End Property


    Public Property sDatum7() As SqlString
        Get
            Return m_sDatum7
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum7", "sDatum7 can't be NULL")
            End If
            m_sDatum7 = Value
        End Set
    End Property


    Public Property sDatum8() As SqlString
        Get
            Return m_sDatum8
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sDatum8", "sDatum8 can't be NULL")
            End If
            m_sDatum8 = Value
        End Set
    End Property


    Public Property sErstaelterals() As SqlString
        Get
            Return m_sErstaelterals
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sErstaelterals", "sErstaelterals can't be NULL")
            End If
            m_sErstaelterals = Value
        End Set
    End Property


    ''' <summary>
    ''' The property keeps the field's spelling, so callers use sMutaelterasl.
    ''' </summary>
    Public Property sMutaelterasl() As SqlString
        Get
            Return m_sMutaelterasl
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sMutaelterasl", "sMutaelterasl can't be NULL")
            End If
            m_sMutaelterasl = Value
        End Set
    End Property


    Public Property iTeam() As SqlInt32
        Get
            Return m_iTeam
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iTeam", "iTeam can't be NULL")
            End If
            m_iTeam = Value
        End Set
    End Property


    ''' <summary>
    ''' Last Null-rejecting property. Text beyond 1024 characters is cut when sent.
    ''' </summary>
    Public Property sSort() As SqlString
        Get
            Return m_sSort
        End Get
        Set(ByVal Value As SqlString)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("sSort", "sSort can't be NULL")
            End If
            m_sSort = Value
        End Set
    End Property


    ''' <summary>
    ''' From here the setters have no Null check. These properties back the nullable parameters and
    ''' the DBNull-aware reads in SelectOne.
    ''' </summary>
    Public Property bAktive() As SqlBoolean
        Get
            Return m_bAktive
        End Get
        Set(ByVal Value As SqlBoolean)
            ' Null is stored as is and later sent to the procedure as a database NULL.
            m_bAktive = Value
        End Set
    End Property


    ''' <summary>
    ''' Accepts SqlInt32.Null, which is how a caller clears the column through Update.
    ''' </summary>
    Public Property iProfiltyp() As SqlInt32
        Get
            Return m_iProfiltyp
        End Get
        Set(ByVal Value As SqlInt32)
            m_iProfiltyp = Value
        End Set
    End Property


    ''' <summary>
    ''' Accepts Null. That is different from an empty string, which is sent as an empty value.
    ''' </summary>
    Public Property sDoktyp() As SqlString
        Get
            Return m_sDoktyp
        End Get
        Set(ByVal Value As SqlString)
            m_sDoktyp = Value
        End Set
    End Property


    ''' <summary>
    ''' The three optional flags allow Null, true or false.
    ''' </summary>
    Public Property bInklmavip() As SqlBoolean
        Get
            Return m_bInklmavip
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bInklmavip = Value
        End Set
    End Property


    Public Property bInklalt() As SqlBoolean
        Get
            Return m_bInklalt
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bInklalt = Value
        End Set
    End Property


    ''' <summary>
    ''' The host* string properties below store any value, including Null, without checks.
    ''' </summary>
    Public Property sHostpartner() As SqlString
        Get
            Return m_sHostpartner
        End Get
        Set(ByVal Value As SqlString)
            m_sHostpartner = Value
        End Set
    End Property


    Public Property sHostdokart() As SqlString
        Get
            Return m_sHostdokart
        End Get
        Set(ByVal Value As SqlString)
            m_sHostdokart = Value
        End Set
    End Property


    Public Property sHostdoktyp() As SqlString
        Get
            Return m_sHostdoktyp
        End Get
        Set(ByVal Value As SqlString)
            m_sHostdoktyp = Value
        End Set
    End Property


    ''' <summary>
    ''' The tag and date pairs for indexes 1 to 3 each use their own field; setting one does not
    ''' affect its partner.
    ''' </summary>
    Public Property sHosttag1() As SqlString
        Get
            Return m_sHosttag1
        End Get
        Set(ByVal Value As SqlString)
            m_sHosttag1 = Value
        End Set
    End Property


    Public Property sHostdatum1() As SqlString
        Get
            Return m_sHostdatum1
        End Get
        Set(ByVal Value As SqlString)
            m_sHostdatum1 = Value
        End Set
    End Property


    Public Property sHosttag2() As SqlString
        Get
            Return m_sHosttag2
        End Get
        Set(ByVal Value As SqlString)
            m_sHosttag2 = Value
        End Set
    End Property


    Public Property sHostdatum2() As SqlString
        Get
            Return m_sHostdatum2
        End Get
        Set(ByVal Value As SqlString)
            m_sHostdatum2 = Value
        End Set
    End Property


    Public Property sHosttag3() As SqlString
        Get
            Return m_sHosttag3
        End Get
        Set(ByVal Value As SqlString)
            m_sHosttag3 = Value
        End Set
    End Property


    Public Property sHostdatum3() As SqlString
        Get
            Return m_sHostdatum3
        End Get
        Set(ByVal Value As SqlString)
            m_sHostdatum3 = Value
        End Set
    End Property


    ''' <summary>
    ''' Last optional property. It mirrors the inklhostmavip column and parameter in the same way as
    ''' the other optional flags.
    ''' </summary>
    Public Property bInklhostmavip() As SqlBoolean
        Get
            Return m_bInklhostmavip
        End Get
        Set(ByVal Value As SqlBoolean)
            ' No validation is done; the value goes to @binklhostmavip on the next Insert or
            ' Update.
            m_bInklhostmavip = Value
        End Set
    End Property

#End Region

End Class

End Namespace
