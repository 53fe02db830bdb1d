' Reads and writes rows of the profil table through five stored procedures, and holds one row's
' columns in SqlTypes fields that the public properties expose. Insert and Update send every field
' as a named parameter. Delete and SelectOne send only m_iProfilnr, and SelectOne then copies the
' first returned row back into the fields. SelectAll returns a table and leaves the fields
' untouched. Each method runs on m_scoMainConnection: it opens and closes that connection itself
' only when m_bMainConnectionIsCreatedLocal is True, and otherwise joins the provider's pending
' transaction. Every procedure reports through the output parameter @iErrorCode, and a non-zero
' code or any other failure reaches the caller as a wrapping exception.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient


Namespace edokadb
''' <summary>
''' The fields split into two sets. Required fields have setters that reject Null, and SelectOne
''' reads their columns without a DBNull check. Optional fields, from m_bAktive onward in the
''' parameter lists, may be Null. Adding a column means changing the field, its property, the Insert
''' and Update parameter lists, and SelectOne's copy-back, all in step, because each of these names
''' the column separately.
''' </summary>
Public Class clsProfil
	Inherits clsDBInteractionBase

#Region "Attributes"

	''' <summary>
	''' SqlBoolean fields travel as Bit parameters, so True goes out as 1. A SqlBoolean that was
	''' never assigned is Null and is sent as a database NULL.
	''' </summary>
	Private m_bAktiv As SqlTypes.SqlBoolean
	Private m_bStandard As SqlTypes.SqlBoolean
	Private m_bInklalt As SqlTypes.SqlBoolean
	Private m_bAktive As SqlTypes.SqlBoolean
	Private m_bInkInaktVersant As SqlTypes.SqlBoolean
	Private m_bInklhostmavip As SqlTypes.SqlBoolean
	Private m_bInklmavip As SqlTypes.SqlBoolean
	''' <summary>
	''' SqlDateTime only covers the years 1753 to 9999 and keeps time in 1/300-second steps, so a
	''' DateTime with milliseconds comes back rounded after a round trip.
	''' </summary>
	Private m_daMutiert_am As SqlTypes.SqlDateTime
	Private m_daErstellt_am As SqlTypes.SqlDateTime
	Private m_iHw2 As SqlTypes.SqlInt32
	Private m_iHw5 As SqlTypes.SqlInt32
	Private m_iHw1 As SqlTypes.SqlInt32
	Private m_iHw3 As SqlTypes.SqlInt32
	Private m_iHw4 As SqlTypes.SqlInt32
	Private m_iHw6 As SqlTypes.SqlInt32
	Private m_iHw10 As SqlTypes.SqlInt32
	Private m_iHw11 As SqlTypes.SqlInt32
	Private m_iHw9 As SqlTypes.SqlInt32
	Private m_iHw7 As SqlTypes.SqlInt32
	Private m_iHw8 As SqlTypes.SqlInt32
	Private m_iMutierer As SqlTypes.SqlInt32
	''' <summary>
	''' m_iProfiltyp is the only optional integer; it is Null until assigned or until SelectOne
	''' finds a value in column profiltyp.
	''' </summary>
	Private m_iProfiltyp As SqlTypes.SqlInt32
	Private m_iTeam As SqlTypes.SqlInt32
	''' <summary>
	''' m_iProfilnr is the only input Delete and SelectOne send. It must hold the wanted row's
	''' number before those calls, and SelectOne overwrites it with the column value it reads.
	''' </summary>
	Private m_iProfilnr As SqlTypes.SqlInt32
	Private m_iMitarbeiternr As SqlTypes.SqlInt32
	Private m_iMandantnr As SqlTypes.SqlInt32
	Private m_iUnterschriftlinks As SqlTypes.SqlInt32
	Private m_iUnterschriftrechts As SqlTypes.SqlInt32
	''' <summary>
	''' String fields get their length limit from the parameter declarations, not from here. The
	''' limits are 50, 255 or 1024 characters, depending on which parameter the field feeds.
	''' </summary>
	Private m_sUvmdoktyp As SqlTypes.SqlString
	Private m_sUvmdatum2 As SqlTypes.SqlString
	Private m_sHostdatum3 As SqlTypes.SqlString
	Private m_sUvmdatum1 As SqlTypes.SqlString
	Private m_sUvmdatum4 As SqlTypes.SqlString
	Private m_sUvmauftragnr As SqlTypes.SqlString
	Private m_sUvmdatum3 As SqlTypes.SqlString
	Private m_sHostdokart As SqlTypes.SqlString
	Private m_sHostpartner As SqlTypes.SqlString
	Private m_sHosttag1 As SqlTypes.SqlString
	Private m_sHostdoktyp As SqlTypes.SqlString
	Private m_sHostdatum2 As SqlTypes.SqlString
	Private m_sHosttag3 As SqlTypes.SqlString
	Private m_sHostdatum1 As SqlTypes.SqlString
	Private m_sHosttag2 As SqlTypes.SqlString
	''' <summary>
	''' The Zv fields are all optional. Their limits are mixed: auftraggeber, zahlungsart, pcnr,
	''' clearingnr, kontobeg and swift allow 255 characters, and the rest allow 50.
	''' </summary>
	Private m_sZvposten As SqlTypes.SqlString
	Private m_sZvauftragnr As SqlTypes.SqlString
	Private m_sZvvvexter2 As SqlTypes.SqlString
	Private m_sZvbetrag As SqlTypes.SqlString
	Private m_sZvvvextern1 As SqlTypes.SqlString
	Private m_sZvdatum3 As SqlTypes.SqlString
	Private m_sZvdatum4 As SqlTypes.SqlString
	Private m_sZvdatum2 As SqlTypes.SqlString
	Private m_sZvarchivdatum As SqlTypes.SqlString
	Private m_sZvdatum1 As SqlTypes.SqlString
	Private m_sZviso As SqlTypes.SqlString
	Private m_sZvreferenznr As SqlTypes.SqlString
	Private m_sZvzahlungsart As SqlTypes.SqlString
	Private m_sZvverarbeitungsart As SqlTypes.SqlString
	Private m_sZvdokumenttyp As SqlTypes.SqlString
	Private m_sZvauftraggeber As SqlTypes.SqlString
	Private m_sZvswift As SqlTypes.SqlString
	Private m_sZvvaluta As SqlTypes.SqlString
	Private m_sZvkontobeg As SqlTypes.SqlString
	Private m_sZvpcnr As SqlTypes.SqlString
	Private m_sZvclearingnr As SqlTypes.SqlString
	''' <summary>
	''' The V, M and E groups each hold five required strings limited to 255 characters. SelectOne
	''' reads all fifteen without a DBNull check.
	''' </summary>
	Private m_sVteam As SqlTypes.SqlString
	Private m_sVma As SqlTypes.SqlString
	Private m_sVkost As SqlTypes.SqlString
	Private m_sVmb As SqlTypes.SqlString
	Private m_sVnl As SqlTypes.SqlString
	Private m_sMteam As SqlTypes.SqlString
	Private m_sMma As SqlTypes.SqlString
	Private m_sMkost As SqlTypes.SqlString
	Private m_sMmb As SqlTypes.SqlString
	Private m_sMnl As SqlTypes.SqlString
	Private m_sColor2 As SqlTypes.SqlString
	Private m_sColor3 As SqlTypes.SqlString
	Private m_sColor1 As SqlTypes.SqlString
	Private m_sBezeichnung As SqlTypes.SqlString
	Private m_sBeschreibung As SqlTypes.SqlString
	Private m_sColor7 As SqlTypes.SqlString
	Private m_sColor8 As SqlTypes.SqlString
	Private m_sColor6 As SqlTypes.SqlString
	Private m_sColor4 As SqlTypes.SqlString
	Private m_sColor5 As SqlTypes.SqlString
	''' <summary>
	''' Datum1 to Datum8 are required strings limited to 50 characters, and they are stored as text,
	''' not as dates.
	''' </summary>
	Private m_sDatum6 As SqlTypes.SqlString
	Private m_sDatum7 As SqlTypes.SqlString
	Private m_sDatum5 As SqlTypes.SqlString
	Private m_sDatum3 As SqlTypes.SqlString
	Private m_sDatum4 As SqlTypes.SqlString
	''' <summary>
	''' m_sSort is the only field sent with a 1024-character limit.
	''' </summary>
	Private m_sSort As SqlTypes.SqlString
	Private m_sDoktyp As SqlTypes.SqlString
	Private m_sMutaelterasl As SqlTypes.SqlString
	Private m_sDatum8 As SqlTypes.SqlString
	Private m_sErstaelterals As SqlTypes.SqlString
	Private m_sEteam As SqlTypes.SqlString
	Private m_sEma As SqlTypes.SqlString
	Private m_sEkost As SqlTypes.SqlString
	Private m_sEmb As SqlTypes.SqlString
	Private m_sEnl As SqlTypes.SqlString
	Private m_sDatum1 As SqlTypes.SqlString
	Private m_sDatum2 As SqlTypes.SqlString
	Private m_sDdokstatus As SqlTypes.SqlString
	Private m_sDpartner As SqlTypes.SqlString
	Private m_sDdokart As SqlTypes.SqlString

#End Region

	''' <summary>
	''' Inserts a row in the profil table. 
	''' </summary>
	Public Overrides Function Insert() As Boolean

		' A new command is built on each call and disposed in Finally, so no parameter from one
		' call carries into the next.
		Dim objSqlInsertCommand As New SqlClient.SqlCommand

		' With CommandType.StoredProcedure, SqlClient calls the procedure directly and binds the
		' parameters below by name, so their order in the collection need not match the
		' procedure's declaration.
		objSqlInsertCommand.CommandText = "dbo.[pr_profil_Insert]"
		objSqlInsertCommand.CommandType = CommandType.StoredProcedure

		' The command only borrows m_scoMainConnection; disposing the command in Finally does not
		' close the connection.
		objSqlInsertCommand.Connection = m_scoMainConnection

		Try
			' The constructor arguments are name, type, size, direction, isNullable, precision,
			' scale, source column, row version and value. The empty source column and the
			' Proposed version only matter to a DataAdapter update and play no part in this direct
			' call.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iProfilnr))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMitarbeiternr))
			' A VarChar size caps what SqlClient sends: a 300-character description goes out as
			' its first 255 characters and raises no error.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sBezeichnung))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sBeschreibung))
			' A Bit parameter with precision 1 carries the SqlBoolean as 0 or 1; a Null SqlBoolean
			' becomes NULL.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@bstandard", SqlDbType.Bit, 1, ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bStandard))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMandantnr))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAktiv))
			' Precision 23 and scale 3 describe SQL datetime, so 23:59:59.999 is stored as
			' 00:00:00.000 of the next day.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daErstellt_am))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daMutiert_am))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMutierer))
			' The colour strings are limited to 50 characters, so a 60-character value is cut to
			' its first 50.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor3))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor4))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor5))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor6))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor7))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor8))
			' The two Unterschrift integers are required and go out as Int; they are declared with
			' the same precision 10 as every Int here.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iunterschriftlinks", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iUnterschriftlinks))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iunterschriftrechts", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iUnterschriftrechts))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw1", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw2", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw3", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw3))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw4", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw4))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw5", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw5))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw6", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw6))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw7", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw7))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw8", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw8))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw9", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw9))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw10", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw10))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw11", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw11))
			' This begins the fifteen V, M and E strings, each VarChar(255) and required, followed
			' by the three D strings with the same limit.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@svmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVmb))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@svnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVnl))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@svkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVkost))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@svteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVteam))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@svma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVma))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@smmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMmb))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@smnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMnl))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@smkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMkost))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@smteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMteam))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@smma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMma))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@semb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEmb))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@senl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEnl))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sekost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEkost))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@seteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEteam))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sema", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEma))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDpartner))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sddokart", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDdokart))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sddokstatus", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDdokstatus))
			' The Datum strings and the two "aelter" strings go out as VarChar(50).
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum3))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum4))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum5))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum6))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum7))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum8))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@serstaelterals", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sErstaelterals))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@smutaelterasl", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMutaelterasl))
			' @iteam sits among the strings, which is harmless because binding is by name.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iteam", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iTeam))
			' This parameter is the largest here at 1024 characters, and it is the last one
			' declared with isNullable False.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@ssort", SqlDbType.VarChar, 1024, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sSort))
			' From here on, isNullable is True, matching the properties whose setters accept Null
			' and the columns SelectOne checks for DBNull. The flag is only metadata and does not
			' itself block or allow a Null value.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@baktive", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAktive))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iprofiltyp", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iProfiltyp))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDoktyp))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@binklmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInklmavip))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@binklalt", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInklalt))
			' The host strings all allow 255 characters. Null fields go out as NULL, and the
			' procedure decides what that means.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shostpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostpartner))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdokart", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdokart))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdoktyp))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shosttag1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHosttag1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdatum1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdatum1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shosttag2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHosttag2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdatum2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdatum2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shosttag3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHosttag3))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdatum3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdatum3))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@binklhostmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInklhostmavip))
			' The Uvm strings all go out as VarChar(50).
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdoktyp", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdoktyp))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum3))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum4))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmauftragnr", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmauftragnr))
			' The Zv parameters mix limits of 50 and 255, so check each size here before widening
			' a column.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdokumenttyp", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdokumenttyp))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvauftraggeber", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvauftraggeber))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvverarbeitungsart", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvverarbeitungsart))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvreferenznr", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvreferenznr))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvzahlungsart", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvzahlungsart))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvpcnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvpcnr))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvclearingnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvclearingnr))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvkontobeg", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvkontobeg))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvswift", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvswift))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvvaluta", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvvaluta))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szviso", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZviso))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvbetrag", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvbetrag))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvvvextern1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvvvextern1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvvvexter2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvvvexter2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvposten", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvposten))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvauftragnr", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvauftragnr))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvarchivdatum", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvarchivdatum))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum1))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum2))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum3))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum4))
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@binkInaktVersant", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInkInaktVersant))
			' This is the procedure's status slot. Its direction is Output, and its value is read
			' back by name after execution.
			objSqlInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

			' The connection is opened here only when this object created it; Finally closes it
			' again.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Open()
			Else
				' On a shared connection with a transaction under way, SqlClient refuses a command
				' whose Transaction is unset, so the command joins stCurrentTransaction. In this
				' branch the connection is not opened, so the provider must have opened it
				' already.
				If (m_cpMainConnectionProvider.bIsTransactionPending) Then
					objSqlInsertCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			' The affected-row count is discarded; the outcome is judged only by @iErrorCode.
			objSqlInsertCommand.ExecuteNonQuery()

			' The output value is available once execution has returned. It is unboxed as SqlInt32
			' and converted to Int32, so a NULL status throws here, and the Catch wraps that too.
			Me.m_iErrorCode = CType(CType(objSqlInsertCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), System.Int32)

			' Zero means success. Any other code, for example 5, raises "Stored Procedure
			' 'pr_profil_Insert' reported the ErrorCode: 5", which the Catch below then wraps.
			If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
				Throw (New Exception("Stored Procedure 'pr_profil_Insert' reported the ErrorCode: " & m_iErrorCode.ToString))
			End If

			' This line is reached only when no exception occurred. Failures never return False,
			' so callers must catch exceptions rather than test the result.
			Return True

		Catch ex As Exception
			' Every failure, including the error-code exception above, is rethrown as a plain
			' Exception naming the class and method. The original, for example a SqlException, is
			' reachable only through InnerException.
			Throw (New Exception("clsProfil::Insert::Error occured.", ex))
		Finally
			' Only a connection this object opened is closed. A provider's connection stays open
			' for later calls that share its transaction.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Close()
			End If
			' The command is disposed after the connection handling, whether the call succeeded or
			' threw.
			objSqlInsertCommand.Dispose()
		End Try

	End Function

	''' <summary>
	''' Updates a row in the profil table. 
	''' </summary>
	Public Overrides Function Update() As Boolean

		' The command is built exactly as in Insert, and only the procedure name differs. The two
		' parameter lists are identical, so a column added to one must be added to the other.
		Dim objSqlUpdateCommand As New SqlClient.SqlCommand

		objSqlUpdateCommand.CommandText = "dbo.[pr_profil_Update]"
		objSqlUpdateCommand.CommandType = CommandType.StoredProcedure

		objSqlUpdateCommand.Connection = m_scoMainConnection

		Try
			' Every field is sent, not only changed ones, so a field never assigned and still Null
			' goes out as NULL and overwrites whatever the procedure writes with it.
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iProfilnr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMitarbeiternr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sBezeichnung))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sBeschreibung))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@bstandard", SqlDbType.Bit, 1, ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bStandard))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMandantnr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, False, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAktiv))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daErstellt_am))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daMutiert_am))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMutierer))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor3))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor4))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor5))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor6))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor7))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@scolor8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sColor8))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@iunterschriftlinks", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iUnterschriftlinks))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@iunterschriftrechts", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iUnterschriftrechts))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw1", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw2", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw3", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw3))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw4", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw4))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw5", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw5))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw6", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw6))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw7", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw7))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw8", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw8))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw9", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw9))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw10", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw10))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ihw11", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iHw11))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@svmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVmb))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@svnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVnl))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@svkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVkost))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@svteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVteam))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@svma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sVma))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@smmb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMmb))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@smnl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMnl))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@smkost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMkost))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@smteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMteam))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@smma", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMma))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@semb", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEmb))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@senl", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEnl))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sekost", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEkost))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@seteam", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEteam))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sema", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sEma))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDpartner))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sddokart", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDdokart))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sddokstatus", SqlDbType.VarChar, 255, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDdokstatus))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum3))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum4))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum5", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum5))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum6", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum6))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum7", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum7))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdatum8", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDatum8))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@serstaelterals", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sErstaelterals))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@smutaelterasl", SqlDbType.VarChar, 50, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sMutaelterasl))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@iteam", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iTeam))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@ssort", SqlDbType.VarChar, 1024, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sSort))
			' From here on, the optional parameters allow Null, as they do in Insert.
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@baktive", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAktive))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@iprofiltyp", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iProfiltyp))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sDoktyp))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@binklmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInklmavip))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@binklalt", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInklalt))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shostpartner", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostpartner))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdokart", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdokart))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdoktyp", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdoktyp))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shosttag1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHosttag1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdatum1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdatum1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shosttag2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHosttag2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdatum2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdatum2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shosttag3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHosttag3))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@shostdatum3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sHostdatum3))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@binklhostmavip", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInklhostmavip))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdoktyp", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdoktyp))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum3))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmdatum4))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@suvmauftragnr", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sUvmauftragnr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdokumenttyp", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdokumenttyp))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvauftraggeber", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvauftraggeber))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvverarbeitungsart", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvverarbeitungsart))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvreferenznr", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvreferenznr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvzahlungsart", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvzahlungsart))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvpcnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvpcnr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvclearingnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvclearingnr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvkontobeg", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvkontobeg))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvswift", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvswift))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvvaluta", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvvaluta))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szviso", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZviso))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvbetrag", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvbetrag))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvvvextern1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvvvextern1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvvvexter2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvvvexter2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvposten", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvposten))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvauftragnr", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvauftragnr))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvarchivdatum", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvarchivdatum))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum1", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum1))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum2", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum2))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum3", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum3))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@szvdatum4", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_sZvdatum4))
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@binkInaktVersant", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bInkInaktVersant))
			' This output slot is read after execution to decide success, as in Insert.
			objSqlUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

			' The connection is opened here only when it belongs to this object, and it is closed
			' again in Finally.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Open()
			Else
				' This joins the provider's pending transaction, because SqlClient rejects
				' commands without one while a transaction is open on the connection.
				If (m_cpMainConnectionProvider.bIsTransactionPending) Then
					objSqlUpdateCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			' The row count is ignored, so an Update that matches no row counts as success unless
			' the procedure sets a non-zero code.
			objSqlUpdateCommand.ExecuteNonQuery()

			' The status is read by name from the output parameter and converted from SqlInt32 to
			' Int32.
			Me.m_iErrorCode = CType(CType(objSqlUpdateCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), System.Int32)

			' A non-zero status becomes an exception naming pr_profil_Update and the code, which
			' the Catch below wraps.
			If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
				Throw (New Exception("Stored Procedure 'pr_profil_Update' reported the ErrorCode: " & m_iErrorCode.ToString))
			End If

			Return True

		Catch ex As Exception
			' As in Insert, the caller sees a generic Exception whose InnerException holds the
			' real cause.
			Throw (New Exception("clsProfil::Update::Error occured.", ex))
		Finally
			' A provider-owned connection is left open here, so the transaction can continue.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Close()
			End If
			objSqlUpdateCommand.Dispose()
		End Try

	End Function

	''' <summary>
	''' Deletes a row from the profil table. 
	''' </summary>
	Public Overrides Function Delete() As Boolean

		' This follows the same open, execute, check and close sequence as Insert, but with a
		' two-parameter list.
		Dim objSqlDeleteCommand As New SqlClient.SqlCommand

		objSqlDeleteCommand.CommandText = "dbo.[pr_profil_Delete]"
		objSqlDeleteCommand.CommandType = CommandType.StoredProcedure

		objSqlDeleteCommand.Connection = m_scoMainConnection

		Try
			' Only the key is sent. The other fields are ignored and keep their values after the
			' row is gone, so the object can be passed to Insert again unchanged.
			objSqlDeleteCommand.Parameters.Add(New SqlClient.SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iProfilnr))
			' The status slot is the only other parameter; the procedure fills it, and the value
			' is read back after execution.
			objSqlDeleteCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

			' The connection is opened only when it is local; otherwise the provider's open
			' connection and any pending transaction are used.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Open()
			Else
				If (m_cpMainConnectionProvider.bIsTransactionPending) Then
					objSqlDeleteCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			' The affected-row count is dropped, so deleting a number with no row still succeeds
			' unless the procedure reports a non-zero code.
			objSqlDeleteCommand.ExecuteNonQuery()

			' The status is converted to Int32 and kept in m_iErrorCode, where it stays visible
			' after the call.
			Me.m_iErrorCode = CType(CType(objSqlDeleteCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), System.Int32)

			' A non-zero code becomes an exception that names pr_profil_Delete.
			If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
				Throw (New Exception("Stored Procedure 'pr_profil_Delete' reported the ErrorCode: " & m_iErrorCode.ToString))
			End If

			' This line is reached only when the status was zero; every other path leaves by
			' exception.
			Return True

		Catch ex As Exception
			' The Catch wraps every failure the same way, keeping the cause in InnerException.
			Throw (New Exception("clsProfil::Delete::Error occured.", ex))
		Finally
			' A locally created connection is closed here; a shared one is left to its provider.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Close()
			End If
			objSqlDeleteCommand.Dispose()
		End Try

	End Function

	''' <summary>
	''' Selects a single row from the profil table. 
	''' </summary>
	Public Overrides Function SelectOne() As DataTable

		' The command is created first, so the adapter below can be built around it.
		Dim objSqlSelectCommand As New SqlClient.SqlCommand

		objSqlSelectCommand.CommandText = "dbo.[pr_profil_SelectOne]"
		objSqlSelectCommand.CommandType = CommandType.StoredProcedure

		' The table is named profil. Its columns come from the procedure's result set, so the
		' column names read below must match that result set exactly.
		Dim objDataTable As New DataTable("profil")
		' The adapter wraps this same command object, so the parameters added later in Try are the
		' ones Fill uses.
		Dim objDataAdapter As New SqlDataAdapter(objSqlSelectCommand)

		' The connection is set before Try, as in the other methods.
		objSqlSelectCommand.Connection = m_scoMainConnection

		Try
			' The only input is the key, so m_iProfilnr must be set before calling.
			objSqlSelectCommand.Parameters.Add(New SqlClient.SqlParameter("@iprofilnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iProfilnr))
			objSqlSelectCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

			' The connection is opened for local connections; Fill then finds it open and leaves
			' it open for Finally to close.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Open()
			Else
				' On a shared connection inside a transaction, the select joins that transaction
				' and so sees its uncommitted changes.
				If (m_cpMainConnectionProvider.bIsTransactionPending) Then
					objSqlSelectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			' Fill runs the procedure and loads every row it returns into objDataTable.
			objDataAdapter.Fill(objDataTable)

			' This is read after Fill because output parameters are set only once the result set
			' has been read and the reader closed.
			Me.m_iErrorCode = CType(CType(objSqlSelectCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), System.Int32)

			If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
				' A non-zero status throws even when rows were loaded; both the rows and any field
				' updates are then lost to the caller.
				Throw (New Exception("Stored Procedure 'pr_profil_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString))
			End If

			' With no row, the fields keep their previous values and an empty table is returned,
			' so callers should check Rows.Count rather than the fields.
			If (objDataTable.Rows.Count > 0) Then

				' Only the first row is copied. Required columns are cast directly, so a DBNull in
				' any of them throws InvalidCastException. Fields assigned before that column then
				' hold new values, and later fields keep old ones.
				Me.m_iProfilnr = CType(objDataTable.Rows(0).Item("profilnr"), System.Int32)
				Me.m_iMitarbeiternr = CType(objDataTable.Rows(0).Item("mitarbeiternr"), System.Int32)
				Me.m_sBezeichnung = CType(objDataTable.Rows(0).Item("bezeichnung"), System.String)
				Me.m_sBeschreibung = CType(objDataTable.Rows(0).Item("beschreibung"), System.String)
				' The cast to Boolean widens into SqlBoolean implicitly; a NULL in column standard
				' fails the cast.
				Me.m_bStandard = CType(objDataTable.Rows(0).Item("standard"), System.Boolean)
				Me.m_iMandantnr = CType(objDataTable.Rows(0).Item("mandantnr"), System.Int32)
				Me.m_bAktiv = CType(objDataTable.Rows(0).Item("aktiv"), System.Boolean)
				' The DateTime value widens to SqlDateTime. Values from the database already lie
				' in SqlDateTime's range.
				Me.m_daErstellt_am = CType(objDataTable.Rows(0).Item("erstellt_am"), System.DateTime)
				Me.m_daMutiert_am = CType(objDataTable.Rows(0).Item("mutiert_am"), System.DateTime)
				Me.m_iMutierer = CType(objDataTable.Rows(0).Item("mutierer"), System.Int32)
				' The eight colour columns are read as plain strings and wrapped as SqlString with
				' no length check.
				Me.m_sColor1 = CType(objDataTable.Rows(0).Item("color1"), System.String)
				Me.m_sColor2 = CType(objDataTable.Rows(0).Item("color2"), System.String)
				Me.m_sColor3 = CType(objDataTable.Rows(0).Item("color3"), System.String)
				Me.m_sColor4 = CType(objDataTable.Rows(0).Item("color4"), System.String)
				Me.m_sColor5 = CType(objDataTable.Rows(0).Item("color5"), System.String)
				Me.m_sColor6 = CType(objDataTable.Rows(0).Item("color6"), System.String)
				Me.m_sColor7 = CType(objDataTable.Rows(0).Item("color7"), System.String)
				Me.m_sColor8 = CType(objDataTable.Rows(0).Item("color8"), System.String)
				Me.m_iUnterschriftlinks = CType(objDataTable.Rows(0).Item("unterschriftlinks"), System.Int32)
				Me.m_iUnterschriftrechts = CType(objDataTable.Rows(0).Item("unterschriftrechts"), System.Int32)
				' The eleven hw columns are read in order as Int32; any NULL among them ends the
				' load with an exception.
				Me.m_iHw1 = CType(objDataTable.Rows(0).Item("hw1"), System.Int32)
				Me.m_iHw2 = CType(objDataTable.Rows(0).Item("hw2"), System.Int32)
				Me.m_iHw3 = CType(objDataTable.Rows(0).Item("hw3"), System.Int32)
				Me.m_iHw4 = CType(objDataTable.Rows(0).Item("hw4"), System.Int32)
				Me.m_iHw5 = CType(objDataTable.Rows(0).Item("hw5"), System.Int32)
				Me.m_iHw6 = CType(objDataTable.Rows(0).Item("hw6"), System.Int32)
				Me.m_iHw7 = CType(objDataTable.Rows(0).Item("hw7"), System.Int32)
				Me.m_iHw8 = CType(objDataTable.Rows(0).Item("hw8"), System.Int32)
				Me.m_iHw9 = CType(objDataTable.Rows(0).Item("hw9"), System.Int32)
				Me.m_iHw10 = CType(objDataTable.Rows(0).Item("hw10"), System.Int32)
				Me.m_iHw11 = CType(objDataTable.Rows(0).Item("hw11"), System.Int32)
				' The V, M and E string groups follow the same order as in the parameter lists.
				Me.m_sVmb = CType(objDataTable.Rows(0).Item("vmb"), System.String)
				Me.m_sVnl = CType(objDataTable.Rows(0).Item("vnl"), System.String)
				Me.m_sVkost = CType(objDataTable.Rows(0).Item("vkost"), System.String)
				Me.m_sVteam = CType(objDataTable.Rows(0).Item("vteam"), System.String)
				Me.m_sVma = CType(objDataTable.Rows(0).Item("vma"), System.String)
				Me.m_sMmb = CType(objDataTable.Rows(0).Item("mmb"), System.String)
				Me.m_sMnl = CType(objDataTable.Rows(0).Item("mnl"), System.String)
				Me.m_sMkost = CType(objDataTable.Rows(0).Item("mkost"), System.String)
				Me.m_sMteam = CType(objDataTable.Rows(0).Item("mteam"), System.String)
				Me.m_sMma = CType(objDataTable.Rows(0).Item("mma"), System.String)
				Me.m_sEmb = CType(objDataTable.Rows(0).Item("emb"), System.String)
				Me.m_sEnl = CType(objDataTable.Rows(0).Item("enl"), System.String)
				Me.m_sEkost = CType(objDataTable.Rows(0).Item("ekost"), System.String)
				Me.m_sEteam = CType(objDataTable.Rows(0).Item("eteam"), System.String)
				Me.m_sEma = CType(objDataTable.Rows(0).Item("ema"), System.String)
				Me.m_sDpartner = CType(objDataTable.Rows(0).Item("dpartner"), System.String)
				Me.m_sDdokart = CType(objDataTable.Rows(0).Item("ddokart"), System.String)
				Me.m_sDdokstatus = CType(objDataTable.Rows(0).Item("ddokstatus"), System.String)
				Me.m_sDatum1 = CType(objDataTable.Rows(0).Item("datum1"), System.String)
				Me.m_sDatum2 = CType(objDataTable.Rows(0).Item("datum2"), System.String)
				Me.m_sDatum3 = CType(objDataTable.Rows(0).Item("datum3"), System.String)
				Me.m_sDatum4 = CType(objDataTable.Rows(0).Item("datum4"), System.String)
				Me.m_sDatum5 = CType(objDataTable.Rows(0).Item("datum5"), System.String)
				Me.m_sDatum6 = CType(objDataTable.Rows(0).Item("datum6"), System.String)
				Me.m_sDatum7 = CType(objDataTable.Rows(0).Item("datum7"), System.String)
				Me.m_sDatum8 = CType(objDataTable.Rows(0).Item("datum8"), System.String)
				Me.m_sErstaelterals = CType(objDataTable.Rows(0).Item("erstaelterals"), System.String)
				Me.m_sMutaelterasl = CType(objDataTable.Rows(0).Item("mutaelterasl"), System.String)
				' team is read as Int32 among the string columns, matching its position in the
				' parameter list.
				Me.m_iTeam = CType(objDataTable.Rows(0).Item("team"), System.Int32)
				' sort is the last required column. Every column after it is checked for DBNull
				' before assignment.
				Me.m_sSort = CType(objDataTable.Rows(0).Item("sort"), System.String)

				' Optional columns are tested for DBNull first and stored as the type's Null,
				' which keeps NULL apart from values such as False or 0.
				If (objDataTable.Rows(0).Item("aktive") Is DBNull.Value) Then
					Me.m_bAktive = SqlBoolean.Null
				Else
					Me.m_bAktive = CType(objDataTable.Rows(0).Item("aktive"), System.Boolean)
				End If

				' A NULL profiltyp becomes SqlInt32.Null rather than 0.
				If (objDataTable.Rows(0).Item("profiltyp") Is DBNull.Value) Then
					Me.m_iProfiltyp = SqlInt32.Null
				Else
					Me.m_iProfiltyp = CType(objDataTable.Rows(0).Item("profiltyp"), System.Int32)
				End If

				' A NULL doktyp becomes SqlString.Null, which is distinct from an empty string.
				If (objDataTable.Rows(0).Item("doktyp") Is DBNull.Value) Then
					Me.m_sDoktyp = SqlString.Null
				Else
					Me.m_sDoktyp = CType(objDataTable.Rows(0).Item("doktyp"), System.String)
				End If

				If (objDataTable.Rows(0).Item("inklmavip") Is DBNull.Value) Then
					Me.m_bInklmavip = SqlBoolean.Null
				Else
					Me.m_bInklmavip = CType(objDataTable.Rows(0).Item("inklmavip"), System.Boolean)
				End If

				If (objDataTable.Rows(0).Item("inklalt") Is DBNull.Value) Then
					Me.m_bInklalt = SqlBoolean.Null
				Else
					Me.m_bInklalt = CType(objDataTable.Rows(0).Item("inklalt"), System.Boolean)
				End If

				' Each host column repeats the DBNull test and stores SqlString.Null when the
				' column is empty in the database.
				If (objDataTable.Rows(0).Item("hostpartner") Is DBNull.Value) Then
					Me.m_sHostpartner = SqlString.Null
				Else
					Me.m_sHostpartner = CType(objDataTable.Rows(0).Item("hostpartner"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hostdokart") Is DBNull.Value) Then
					Me.m_sHostdokart = SqlString.Null
				Else
					Me.m_sHostdokart = CType(objDataTable.Rows(0).Item("hostdokart"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hostdoktyp") Is DBNull.Value) Then
					Me.m_sHostdoktyp = SqlString.Null
				Else
					Me.m_sHostdoktyp = CType(objDataTable.Rows(0).Item("hostdoktyp"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hosttag1") Is DBNull.Value) Then
					Me.m_sHosttag1 = SqlString.Null
				Else
					Me.m_sHosttag1 = CType(objDataTable.Rows(0).Item("hosttag1"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hostdatum1") Is DBNull.Value) Then
					Me.m_sHostdatum1 = SqlString.Null
				Else
					Me.m_sHostdatum1 = CType(objDataTable.Rows(0).Item("hostdatum1"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hosttag2") Is DBNull.Value) Then
					Me.m_sHosttag2 = SqlString.Null
				Else
					Me.m_sHosttag2 = CType(objDataTable.Rows(0).Item("hosttag2"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hostdatum2") Is DBNull.Value) Then
					Me.m_sHostdatum2 = SqlString.Null
				Else
					Me.m_sHostdatum2 = CType(objDataTable.Rows(0).Item("hostdatum2"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hosttag3") Is DBNull.Value) Then
					Me.m_sHosttag3 = SqlString.Null
				Else
					Me.m_sHosttag3 = CType(objDataTable.Rows(0).Item("hosttag3"), System.String)
				End If

				If (objDataTable.Rows(0).Item("hostdatum3") Is DBNull.Value) Then
					Me.m_sHostdatum3 = SqlString.Null
				Else
					Me.m_sHostdatum3 = CType(objDataTable.Rows(0).Item("hostdatum3"), System.String)
				End If

				If (objDataTable.Rows(0).Item("inklhostmavip") Is DBNull.Value) Then
					Me.m_bInklhostmavip = SqlBoolean.Null
				Else
					Me.m_bInklhostmavip = CType(objDataTable.Rows(0).Item("inklhostmavip"), System.Boolean)
				End If

				' The uvm columns follow the same pattern, one If block per column, and the column
				' name repeats in both branches.
				If (objDataTable.Rows(0).Item("uvmdoktyp") Is DBNull.Value) Then
					Me.m_sUvmdoktyp = SqlString.Null
				Else
					Me.m_sUvmdoktyp = CType(objDataTable.Rows(0).Item("uvmdoktyp"), System.String)
				End If

				If (objDataTable.Rows(0).Item("uvmdatum1") Is DBNull.Value) Then
					Me.m_sUvmdatum1 = SqlString.Null
				Else
					Me.m_sUvmdatum1 = CType(objDataTable.Rows(0).Item("uvmdatum1"), System.String)
				End If

				If (objDataTable.Rows(0).Item("uvmdatum2") Is DBNull.Value) Then
					Me.m_sUvmdatum2 = SqlString.Null
				Else
					Me.m_sUvmdatum2 = CType(objDataTable.Rows(0).Item("uvmdatum2"), System.String)
				End If

				If (objDataTable.Rows(0).Item("uvmdatum3") Is DBNull.Value) Then
					Me.m_sUvmdatum3 = SqlString.Null
				Else
					Me.m_sUvmdatum3 = CType(objDataTable.Rows(0).Item("uvmdatum3"), System.String)
				End If

				If (objDataTable.Rows(0).Item("uvmdatum4") Is DBNull.Value) Then
					Me.m_sUvmdatum4 = SqlString.Null
				Else
					Me.m_sUvmdatum4 = CType(objDataTable.Rows(0).Item("uvmdatum4"), System.String)
				End If

				If (objDataTable.Rows(0).Item("uvmauftragnr") Is DBNull.Value) Then
					Me.m_sUvmauftragnr = SqlString.Null
				Else
					Me.m_sUvmauftragnr = CType(objDataTable.Rows(0).Item("uvmauftragnr"), System.String)
				End If

				' The zv columns continue the pattern down to zvdatum4; a new optional column
				' needs a block like these.
				If (objDataTable.Rows(0).Item("zvdokumenttyp") Is DBNull.Value) Then
					Me.m_sZvdokumenttyp = SqlString.Null
				Else
					Me.m_sZvdokumenttyp = CType(objDataTable.Rows(0).Item("zvdokumenttyp"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvauftraggeber") Is DBNull.Value) Then
					Me.m_sZvauftraggeber = SqlString.Null
				Else
					Me.m_sZvauftraggeber = CType(objDataTable.Rows(0).Item("zvauftraggeber"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvverarbeitungsart") Is DBNull.Value) Then
					Me.m_sZvverarbeitungsart = SqlString.Null
				Else
					Me.m_sZvverarbeitungsart = CType(objDataTable.Rows(0).Item("zvverarbeitungsart"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvreferenznr") Is DBNull.Value) Then
					Me.m_sZvreferenznr = SqlString.Null
				Else
					Me.m_sZvreferenznr = CType(objDataTable.Rows(0).Item("zvreferenznr"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvzahlungsart") Is DBNull.Value) Then
					Me.m_sZvzahlungsart = SqlString.Null
				Else
					Me.m_sZvzahlungsart = CType(objDataTable.Rows(0).Item("zvzahlungsart"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvpcnr") Is DBNull.Value) Then
					Me.m_sZvpcnr = SqlString.Null
				Else
					Me.m_sZvpcnr = CType(objDataTable.Rows(0).Item("zvpcnr"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvclearingnr") Is DBNull.Value) Then
					Me.m_sZvclearingnr = SqlString.Null
				Else
					Me.m_sZvclearingnr = CType(objDataTable.Rows(0).Item("zvclearingnr"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvkontobeg") Is DBNull.Value) Then
					Me.m_sZvkontobeg = SqlString.Null
				Else
					Me.m_sZvkontobeg = CType(objDataTable.Rows(0).Item("zvkontobeg"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvswift") Is DBNull.Value) Then
					Me.m_sZvswift = SqlString.Null
				Else
					Me.m_sZvswift = CType(objDataTable.Rows(0).Item("zvswift"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvvaluta") Is DBNull.Value) Then
					Me.m_sZvvaluta = SqlString.Null
				Else
					Me.m_sZvvaluta = CType(objDataTable.Rows(0).Item("zvvaluta"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zviso") Is DBNull.Value) Then
					Me.m_sZviso = SqlString.Null
				Else
					Me.m_sZviso = CType(objDataTable.Rows(0).Item("zviso"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvbetrag") Is DBNull.Value) Then
					Me.m_sZvbetrag = SqlString.Null
				Else
					Me.m_sZvbetrag = CType(objDataTable.Rows(0).Item("zvbetrag"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvvvextern1") Is DBNull.Value) Then
					Me.m_sZvvvextern1 = SqlString.Null
				Else
					Me.m_sZvvvextern1 = CType(objDataTable.Rows(0).Item("zvvvextern1"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvvvexter2") Is DBNull.Value) Then
					Me.m_sZvvvexter2 = SqlString.Null
				Else
					Me.m_sZvvvexter2 = CType(objDataTable.Rows(0).Item("zvvvexter2"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvposten") Is DBNull.Value) Then
					Me.m_sZvposten = SqlString.Null
				Else
					Me.m_sZvposten = CType(objDataTable.Rows(0).Item("zvposten"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvauftragnr") Is DBNull.Value) Then
					Me.m_sZvauftragnr = SqlString.Null
				Else
					Me.m_sZvauftragnr = CType(objDataTable.Rows(0).Item("zvauftragnr"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvarchivdatum") Is DBNull.Value) Then
					Me.m_sZvarchivdatum = SqlString.Null
				Else
					Me.m_sZvarchivdatum = CType(objDataTable.Rows(0).Item("zvarchivdatum"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvdatum1") Is DBNull.Value) Then
					Me.m_sZvdatum1 = SqlString.Null
				Else
					Me.m_sZvdatum1 = CType(objDataTable.Rows(0).Item("zvdatum1"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvdatum2") Is DBNull.Value) Then
					Me.m_sZvdatum2 = SqlString.Null
				Else
					Me.m_sZvdatum2 = CType(objDataTable.Rows(0).Item("zvdatum2"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvdatum3") Is DBNull.Value) Then
					Me.m_sZvdatum3 = SqlString.Null
				Else
					Me.m_sZvdatum3 = CType(objDataTable.Rows(0).Item("zvdatum3"), System.String)
				End If

				If (objDataTable.Rows(0).Item("zvdatum4") Is DBNull.Value) Then
					Me.m_sZvdatum4 = SqlString.Null
				Else
					Me.m_sZvdatum4 = CType(objDataTable.Rows(0).Item("zvdatum4"), System.String)
				End If

				' The column is named inkInaktVersant in mixed case. DataTable lookup by name
				' falls back to case-insensitive matching, so a differently cased result column
				' still resolves.
				If (objDataTable.Rows(0).Item("inkInaktVersant") Is DBNull.Value) Then
					Me.m_bInkInaktVersant = SqlBoolean.Null
				Else
					Me.m_bInkInaktVersant = CType(objDataTable.Rows(0).Item("inkInaktVersant"), System.Boolean)
				End If

			End If

			' The same table is returned, so the caller receives the raw row as well as the
			' populated fields.
			Return objDataTable

		Catch ex As Exception
			' Failures are wrapped as in the other methods; the cause stays in InnerException.
			Throw (New Exception("clsProfil::SelectOne::Error occured.", ex))
		Finally
			' A locally created connection is closed; the adapter and command are disposed below,
			' whatever the outcome.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Close()
			End If
			objSqlSelectCommand.Dispose()
			' Disposing the adapter does not close the connection; the check above handles that.
			objDataAdapter.Dispose()

		End Try

	End Function

	''' <summary>
	''' Selects all rows from the profil table. 
	''' </summary>
	Public Overrides Function SelectAll() As DataTable

		' This follows the same sequence as SelectOne, but without an input parameter and without
		' copying into fields.
		Dim objSqlSelectCommand As New SqlClient.SqlCommand

		' pr_profil_SelectAll is called with only the status parameter, so the procedure alone
		' decides which rows come back.
		objSqlSelectCommand.CommandText = "dbo.[pr_profil_SelectAll]"
		objSqlSelectCommand.CommandType = CommandType.StoredProcedure

		' The table is named profil, like the one from SelectOne, so callers can treat both
		' results alike.
		Dim objDataTable As New DataTable("profil")
		Dim objDataAdapter As New SqlDataAdapter(objSqlSelectCommand)

		objSqlSelectCommand.Connection = m_scoMainConnection

		Try
			' The status output is the only parameter and is read back after Fill.
			objSqlSelectCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

			' The connection is opened only when local; a shared connection is expected to be open
			' already.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Open()
			Else
				' Inside a provider transaction, the select joins it, so rows inserted in the same
				' transaction appear.
				If (m_cpMainConnectionProvider.bIsTransactionPending) Then
					objSqlSelectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			' Fill loads every returned row; the object's fields are not touched.
			objDataAdapter.Fill(objDataTable)

			' The status is read only after Fill, because it is not set until the result set has
			' been consumed.
			Me.m_iErrorCode = CType(CType(objSqlSelectCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), System.Int32)

			If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
				' A non-zero code discards the loaded table and throws instead.
				Throw (New Exception("Stored Procedure 'pr_profil_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString))
			End If

			' The table returns to the caller; with no rows it is empty, not Nothing.
			Return objDataTable

		Catch ex As Exception
			' The same wrapping as elsewhere: a generic Exception with the cause inside.
			Throw (New Exception("clsProfil::SelectAll::Error occured.", ex))
		Finally
			' Only a connection this object created is closed here.
			If (m_bMainConnectionIsCreatedLocal = True) Then
				m_scoMainConnection.Close()
			End If
			objSqlSelectCommand.Dispose()
			objDataAdapter.Dispose()

		End Try

	End Function

#Region "Properties"

	Public Property iProfilnr() As SqlTypes.SqlInt32
		Get
			Return m_iProfilnr
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			' This guard is shared by all required setters. IsNull is tested on the incoming
			' value, so a refused assignment leaves the field unchanged.
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iProfilnr", "iProfilnr can't be NULL"))
			Else
				m_iProfilnr = Value
			End If
		End Set
	End Property

	Public Property iMitarbeiternr() As SqlTypes.SqlInt32
		Get
			Return m_iMitarbeiternr
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iMitarbeiternr", "iMitarbeiternr can't be NULL"))
			Else
				m_iMitarbeiternr = Value
			End If
		End Set
	End Property

	Public Property sBezeichnung() As SqlTypes.SqlString
		Get
			Return m_sBezeichnung
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sBezeichnung", "sBezeichnung can't be NULL"))
			Else
				m_sBezeichnung = Value
			End If
		End Set
	End Property

	Public Property sBeschreibung() As SqlTypes.SqlString
		Get
			Return m_sBeschreibung
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sBeschreibung", "sBeschreibung can't be NULL"))
			Else
				m_sBeschreibung = Value
			End If
		End Set
	End Property

	Public Property bStandard() As SqlTypes.SqlBoolean
		Get
			Return m_bStandard
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("bStandard", "bStandard can't be NULL"))
			Else
				m_bStandard = Value
			End If
		End Set
	End Property

	Public Property iMandantnr() As SqlTypes.SqlInt32
		Get
			Return m_iMandantnr
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iMandantnr", "iMandantnr can't be NULL"))
			Else
				m_iMandantnr = Value
			End If
		End Set
	End Property

	Public Property bAktiv() As SqlTypes.SqlBoolean
		Get
			Return m_bAktiv
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("bAktiv", "bAktiv can't be NULL"))
			Else
				m_bAktiv = Value
			End If
		End Set
	End Property

	''' <summary>
	''' Required. A SqlDateTime before 1753 cannot be built at all, so such a value fails before
	''' this setter runs.
	''' </summary>
	Public Property daErstellt_am() As SqlTypes.SqlDateTime
		Get
			Return m_daErstellt_am
		End Get
		Set(ByVal Value As SqlTypes.SqlDateTime)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("daErstellt_am", "daErstellt_am can't be NULL"))
			Else
				m_daErstellt_am = Value
			End If
		End Set
	End Property

	''' <summary>
	''' Required. Insert and Update send whatever the caller set; neither method stamps the time
	''' itself.
	''' </summary>
	Public Property daMutiert_am() As SqlTypes.SqlDateTime
		Get
			Return m_daMutiert_am
		End Get
		Set(ByVal Value As SqlTypes.SqlDateTime)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("daMutiert_am", "daMutiert_am can't be NULL"))
			Else
				m_daMutiert_am = Value
			End If
		End Set
	End Property

	Public Property iMutierer() As SqlTypes.SqlInt32
		Get
			Return m_iMutierer
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iMutierer", "iMutierer can't be NULL"))
			Else
				m_iMutierer = Value
			End If
		End Set
	End Property

	Public Property sColor1() As SqlTypes.SqlString
		Get
			Return m_sColor1
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor1", "sColor1 can't be NULL"))
			Else
				m_sColor1 = Value
			End If
		End Set
	End Property

	Public Property sColor2() As SqlTypes.SqlString
		Get
			Return m_sColor2
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor2", "sColor2 can't be NULL"))
			Else
				m_sColor2 = Value
			End If
		End Set
	End Property

	Public Property sColor3() As SqlTypes.SqlString
		Get
			Return m_sColor3
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor3", "sColor3 can't be NULL"))
			Else
				m_sColor3 = Value
			End If
		End Set
	End Property

	Public Property sColor4() As SqlTypes.SqlString
		Get
			Return m_sColor4
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor4", "sColor4 can't be NULL"))
			Else
				m_sColor4 = Value
			End If
		End Set
	End Property

	Public Property sColor5() As SqlTypes.SqlString
		Get
			Return m_sColor5
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor5", "sColor5 can't be NULL"))
			Else
				m_sColor5 = Value
			End If
		End Set
	End Property

	Public Property sColor6() As SqlTypes.SqlString
		Get
			Return m_sColor6
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor6", "sColor6 can't be NULL"))
			Else
				m_sColor6 = Value
			End If
		End Set
	End Property

	Public Property sColor7() As SqlTypes.SqlString
		Get
			Return m_sColor7
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor7", "sColor7 can't be NULL"))
			Else
				m_sColor7 = Value
			End If
		End Set
	End Property

	Public Property sColor8() As SqlTypes.SqlString
		Get
			Return m_sColor8
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sColor8", "sColor8 can't be NULL"))
			Else
				m_sColor8 = Value
			End If
		End Set
	End Property

	Public Property iUnterschriftlinks() As SqlTypes.SqlInt32
		Get
			Return m_iUnterschriftlinks
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iUnterschriftlinks", "iUnterschriftlinks can't be NULL"))
			Else
				m_iUnterschriftlinks = Value
			End If
		End Set
	End Property

	Public Property iUnterschriftrechts() As SqlTypes.SqlInt32
		Get
			Return m_iUnterschriftrechts
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iUnterschriftrechts", "iUnterschriftrechts can't be NULL"))
			Else
				m_iUnterschriftrechts = Value
			End If
		End Set
	End Property

	Public Property iHw1() As SqlTypes.SqlInt32
		Get
			Return m_iHw1
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw1", "iHw1 can't be NULL"))
			Else
				m_iHw1 = Value
			End If
		End Set
	End Property

	Public Property iHw2() As SqlTypes.SqlInt32
		Get
			Return m_iHw2
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw2", "iHw2 can't be NULL"))
			Else
				m_iHw2 = Value
			End If
		End Set
	End Property

	Public Property iHw3() As SqlTypes.SqlInt32
		Get
			Return m_iHw3
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw3", "iHw3 can't be NULL"))
			Else
				m_iHw3 = Value
			End If
		End Set
	End Property

	Public Property iHw4() As SqlTypes.SqlInt32
		Get
			Return m_iHw4
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw4", "iHw4 can't be NULL"))
			Else
				m_iHw4 = Value
			End If
		End Set
	End Property

	Public Property iHw5() As SqlTypes.SqlInt32
		Get
			Return m_iHw5
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw5", "iHw5 can't be NULL"))
			Else
				m_iHw5 = Value
			End If
		End Set
	End Property

	Public Property iHw6() As SqlTypes.SqlInt32
		Get
			Return m_iHw6
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw6", "iHw6 can't be NULL"))
			Else
				m_iHw6 = Value
			End If
		End Set
	End Property

	Public Property iHw7() As SqlTypes.SqlInt32
		Get
			Return m_iHw7
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw7", "iHw7 can't be NULL"))
			Else
				m_iHw7 = Value
			End If
		End Set
	End Property

	Public Property iHw8() As SqlTypes.SqlInt32
		Get
			Return m_iHw8
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw8", "iHw8 can't be NULL"))
			Else
				m_iHw8 = Value
			End If
		End Set
	End Property

	Public Property iHw9() As SqlTypes.SqlInt32
		Get
			Return m_iHw9
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw9", "iHw9 can't be NULL"))
			Else
				m_iHw9 = Value
			End If
		End Set
	End Property

	Public Property iHw10() As SqlTypes.SqlInt32
		Get
			Return m_iHw10
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw10", "iHw10 can't be NULL"))
			Else
				m_iHw10 = Value
			End If
		End Set
	End Property

	Public Property iHw11() As SqlTypes.SqlInt32
		Get
			Return m_iHw11
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iHw11", "iHw11 can't be NULL"))
			Else
				m_iHw11 = Value
			End If
		End Set
	End Property

	Public Property sVmb() As SqlTypes.SqlString
		Get
			Return m_sVmb
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sVmb", "sVmb can't be NULL"))
			Else
				m_sVmb = Value
			End If
		End Set
	End Property

	Public Property sVnl() As SqlTypes.SqlString
		Get
			Return m_sVnl
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sVnl", "sVnl can't be NULL"))
			Else
				m_sVnl = Value
			End If
		End Set
	End Property

	Public Property sVkost() As SqlTypes.SqlString
		Get
			Return m_sVkost
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sVkost", "sVkost can't be NULL"))
			Else
				m_sVkost = Value
			End If
		End Set
	End Property

	Public Property sVteam() As SqlTypes.SqlString
		Get
			Return m_sVteam
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sVteam", "sVteam can't be NULL"))
			Else
				m_sVteam = Value
			End If
		End Set
	End Property

	Public Property sVma() As SqlTypes.SqlString
		Get
			Return m_sVma
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sVma", "sVma can't be NULL"))
			Else
				m_sVma = Value
			End If
		End Set
	End Property

	Public Property sMmb() As SqlTypes.SqlString
		Get
			Return m_sMmb
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sMmb", "sMmb can't be NULL"))
			Else
				m_sMmb = Value
			End If
		End Set
	End Property

	Public Property sMnl() As SqlTypes.SqlString
		Get
			Return m_sMnl
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sMnl", "sMnl can't be NULL"))
			Else
				m_sMnl = Value
			End If
		End Set
	End Property

	Public Property sMkost() As SqlTypes.SqlString
		Get
			Return m_sMkost
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sMkost", "sMkost can't be NULL"))
			Else
				m_sMkost = Value
			End If
		End Set
	End Property

	Public Property sMteam() As SqlTypes.SqlString
		Get
			Return m_sMteam
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sMteam", "sMteam can't be NULL"))
			Else
				m_sMteam = Value
			End If
		End Set
	End Property

	Public Property sMma() As SqlTypes.SqlString
		Get
			Return m_sMma
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sMma", "sMma can't be NULL"))
			Else
				m_sMma = Value
			End If
		End Set
	End Property

	Public Property sEmb() As SqlTypes.SqlString
		Get
			Return m_sEmb
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sEmb", "sEmb can't be NULL"))
			Else
				m_sEmb = Value
			End If
		End Set
	End Property

	Public Property sEnl() As SqlTypes.SqlString
		Get
			Return m_sEnl
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sEnl", "sEnl can't be NULL"))
			Else
				m_sEnl = Value
			End If
		End Set
	End Property

	Public Property sEkost() As SqlTypes.SqlString
		Get
			Return m_sEkost
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sEkost", "sEkost can't be NULL"))
			Else
				m_sEkost = Value
			End If
		End Set
	End Property

	Public Property sEteam() As SqlTypes.SqlString
		Get
			Return m_sEteam
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sEteam", "sEteam can't be NULL"))
			Else
				m_sEteam = Value
			End If
		End Set
	End Property

	Public Property sEma() As SqlTypes.SqlString
		Get
			Return m_sEma
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sEma", "sEma can't be NULL"))
			Else
				m_sEma = Value
			End If
		End Set
	End Property

	Public Property sDpartner() As SqlTypes.SqlString
		Get
			Return m_sDpartner
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDpartner", "sDpartner can't be NULL"))
			Else
				m_sDpartner = Value
			End If
		End Set
	End Property

	Public Property sDdokart() As SqlTypes.SqlString
		Get
			Return m_sDdokart
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDdokart", "sDdokart can't be NULL"))
			Else
				m_sDdokart = Value
			End If
		End Set
	End Property

	Public Property sDdokstatus() As SqlTypes.SqlString
		Get
			Return m_sDdokstatus
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDdokstatus", "sDdokstatus can't be NULL"))
			Else
				m_sDdokstatus = Value
			End If
		End Set
	End Property

	Public Property sDatum1() As SqlTypes.SqlString
		Get
			Return m_sDatum1
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum1", "sDatum1 can't be NULL"))
			Else
				m_sDatum1 = Value
			End If
		End Set
	End Property

	Public Property sDatum2() As SqlTypes.SqlString
		Get
			Return m_sDatum2
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum2", "sDatum2 can't be NULL"))
			Else
				m_sDatum2 = Value
			End If
		End Set
	End Property

	Public Property sDatum3() As SqlTypes.SqlString
		Get
			Return m_sDatum3
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum3", "sDatum3 can't be NULL"))
			Else
				m_sDatum3 = Value
			End If
		End Set
	End Property

	Public Property sDatum4() As SqlTypes.SqlString
		Get
			Return m_sDatum4
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum4", "sDatum4 can't be NULL"))
			Else
				m_sDatum4 = Value
			End If
		End Set
	End Property

	Public Property sDatum5() As SqlTypes.SqlString
		Get
			Return m_sDatum5
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum5", "sDatum5 can't be NULL"))
			Else
				m_sDatum5 = Value
			End If
		End Set
	End Property

	Public Property sDatum6() As SqlTypes.SqlString
		Get
			Return m_sDatum6
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum6", "sDatum6 can't be NULL"))
			Else
				m_sDatum6 = Value
			End If
		End Set
	End Property

	Public Property sDatum7() As SqlTypes.SqlString
		Get
			Return m_sDatum7
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum7", "sDatum7 can't be NULL"))
			Else
				m_sDatum7 = Value
			End If
		End Set
	End Property

	Public Property sDatum8() As SqlTypes.SqlString
		Get
			Return m_sDatum8
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sDatum8", "sDatum8 can't be NULL"))
			Else
				m_sDatum8 = Value
			End If
		End Set
	End Property

	Public Property sErstaelterals() As SqlTypes.SqlString
		Get
			Return m_sErstaelterals
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sErstaelterals", "sErstaelterals can't be NULL"))
			Else
				m_sErstaelterals = Value
			End If
		End Set
	End Property

	Public Property sMutaelterasl() As SqlTypes.SqlString
		Get
			Return m_sMutaelterasl
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sMutaelterasl", "sMutaelterasl can't be NULL"))
			Else
				m_sMutaelterasl = Value
			End If
		End Set
	End Property

	Public Property iTeam() As SqlTypes.SqlInt32
		Get
			Return m_iTeam
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("iTeam", "iTeam can't be NULL"))
			Else
				m_iTeam = Value
			End If
		End Set
	End Property

	Public Property sSort() As SqlTypes.SqlString
		Get
			Return m_sSort
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			If Value.IsNull = True Then
				Throw (New ArgumentOutOfRangeException("sSort", "sSort can't be NULL"))
			Else
				m_sSort = Value
			End If
		End Set
	End Property

	''' <summary>
	''' This is the first optional property, so its setter has no Null guard and SqlBoolean.Null is
	''' stored as is and sent as NULL.
	''' </summary>
	Public Property bAktive() As SqlTypes.SqlBoolean
		Get
			Return m_bAktive
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			m_bAktive = Value
		End Set
	End Property

	Public Property iProfiltyp() As SqlTypes.SqlInt32
		Get
			Return m_iProfiltyp
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			m_iProfiltyp = Value
		End Set
	End Property

	Public Property sDoktyp() As SqlTypes.SqlString
		Get
			Return m_sDoktyp
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sDoktyp = Value
		End Set
	End Property

	Public Property bInklmavip() As SqlTypes.SqlBoolean
		Get
			Return m_bInklmavip
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			m_bInklmavip = Value
		End Set
	End Property

	Public Property bInklalt() As SqlTypes.SqlBoolean
		Get
			Return m_bInklalt
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			m_bInklalt = Value
		End Set
	End Property

	Public Property sHostpartner() As SqlTypes.SqlString
		Get
			Return m_sHostpartner
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHostpartner = Value
		End Set
	End Property

	Public Property sHostdokart() As SqlTypes.SqlString
		Get
			Return m_sHostdokart
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHostdokart = Value
		End Set
	End Property

	Public Property sHostdoktyp() As SqlTypes.SqlString
		Get
			Return m_sHostdoktyp
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHostdoktyp = Value
		End Set
	End Property

	Public Property sHosttag1() As SqlTypes.SqlString
		Get
			Return m_sHosttag1
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHosttag1 = Value
		End Set
	End Property

	Public Property sHostdatum1() As SqlTypes.SqlString
		Get
			Return m_sHostdatum1
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHostdatum1 = Value
		End Set
	End Property

	Public Property sHosttag2() As SqlTypes.SqlString
		Get
			Return m_sHosttag2
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHosttag2 = Value
		End Set
	End Property

	Public Property sHostdatum2() As SqlTypes.SqlString
		Get
			Return m_sHostdatum2
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHostdatum2 = Value
		End Set
	End Property

	Public Property sHosttag3() As SqlTypes.SqlString
		Get
			Return m_sHosttag3
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHosttag3 = Value
		End Set
	End Property

	Public Property sHostdatum3() As SqlTypes.SqlString
		Get
			Return m_sHostdatum3
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sHostdatum3 = Value
		End Set
	End Property

	Public Property bInklhostmavip() As SqlTypes.SqlBoolean
		Get
			Return m_bInklhostmavip
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			m_bInklhostmavip = Value
		End Set
	End Property

	Public Property sUvmdoktyp() As SqlTypes.SqlString
		Get
			Return m_sUvmdoktyp
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sUvmdoktyp = Value
		End Set
	End Property

	Public Property sUvmdatum1() As SqlTypes.SqlString
		Get
			Return m_sUvmdatum1
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sUvmdatum1 = Value
		End Set
	End Property

	Public Property sUvmdatum2() As SqlTypes.SqlString
		Get
			Return m_sUvmdatum2
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sUvmdatum2 = Value
		End Set
	End Property

	Public Property sUvmdatum3() As SqlTypes.SqlString
		Get
			Return m_sUvmdatum3
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sUvmdatum3 = Value
		End Set
	End Property

	Public Property sUvmdatum4() As SqlTypes.SqlString
		Get
			Return m_sUvmdatum4
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sUvmdatum4 = Value
		End Set
	End Property

	Public Property sUvmauftragnr() As SqlTypes.SqlString
		Get
			Return m_sUvmauftragnr
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sUvmauftragnr = Value
		End Set
	End Property

	Public Property sZvdokumenttyp() As SqlTypes.SqlString
		Get
			Return m_sZvdokumenttyp
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvdokumenttyp = Value
		End Set
	End Property

	Public Property sZvauftraggeber() As SqlTypes.SqlString
		Get
			Return m_sZvauftraggeber
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvauftraggeber = Value
		End Set
	End Property

	Public Property sZvverarbeitungsart() As SqlTypes.SqlString
		Get
			Return m_sZvverarbeitungsart
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvverarbeitungsart = Value
		End Set
	End Property

	Public Property sZvreferenznr() As SqlTypes.SqlString
		Get
			Return m_sZvreferenznr
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvreferenznr = Value
		End Set
	End Property

	Public Property sZvzahlungsart() As SqlTypes.SqlString
		Get
			Return m_sZvzahlungsart
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvzahlungsart = Value
		End Set
	End Property

	Public Property sZvpcnr() As SqlTypes.SqlString
		Get
			Return m_sZvpcnr
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvpcnr = Value
		End Set
	End Property

	Public Property sZvclearingnr() As SqlTypes.SqlString
		Get
			Return m_sZvclearingnr
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvclearingnr = Value
		End Set
	End Property

	Public Property sZvkontobeg() As SqlTypes.SqlString
		Get
			Return m_sZvkontobeg
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvkontobeg = Value
		End Set
	End Property

	Public Property sZvswift() As SqlTypes.SqlString
		Get
			Return m_sZvswift
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvswift = Value
		End Set
	End Property

	Public Property sZvvaluta() As SqlTypes.SqlString
		Get
			Return m_sZvvaluta
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvvaluta = Value
		End Set
	End Property

	Public Property sZviso() As SqlTypes.SqlString
		Get
			Return m_sZviso
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZviso = Value
		End Set
	End Property

	Public Property sZvbetrag() As SqlTypes.SqlString
		Get
			Return m_sZvbetrag
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvbetrag = Value
		End Set
	End Property

	Public Property sZvvvextern1() As SqlTypes.SqlString
		Get
			Return m_sZvvvextern1
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvvvextern1 = Value
		End Set
	End Property

	''' <summary>
	''' Optional, 50 characters; the name is spelled szvvvexter2 in the field, the parameter and the
	''' column.
	''' </summary>
	Public Property sZvvvexter2() As SqlTypes.SqlString
		Get
			Return m_sZvvvexter2
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvvvexter2 = Value
		End Set
	End Property

	Public Property sZvposten() As SqlTypes.SqlString
		Get
			Return m_sZvposten
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvposten = Value
		End Set
	End Property

	Public Property sZvauftragnr() As SqlTypes.SqlString
		Get
			Return m_sZvauftragnr
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvauftragnr = Value
		End Set
	End Property

	Public Property sZvarchivdatum() As SqlTypes.SqlString
		Get
			Return m_sZvarchivdatum
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvarchivdatum = Value
		End Set
	End Property

	Public Property sZvdatum1() As SqlTypes.SqlString
		Get
			Return m_sZvdatum1
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvdatum1 = Value
		End Set
	End Property

	Public Property sZvdatum2() As SqlTypes.SqlString
		Get
			Return m_sZvdatum2
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvdatum2 = Value
		End Set
	End Property

	Public Property sZvdatum3() As SqlTypes.SqlString
		Get
			Return m_sZvdatum3
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvdatum3 = Value
		End Set
	End Property

	Public Property sZvdatum4() As SqlTypes.SqlString
		Get
			Return m_sZvdatum4
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			m_sZvdatum4 = Value
		End Set
	End Property

	Public Property bInkInaktVersant() As SqlTypes.SqlBoolean
		Get
			Return m_bInkInaktVersant
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			m_bInkInaktVersant = Value
		End Set
	End Property


#End Region

End Class
End Namespace
