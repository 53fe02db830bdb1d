' Maps one row of the dokumentfavoriten_struktur table onto typed fields and moves it to and from
' SQL Server through five stored procedures: Insert, Update, Delete, SelectOne and SelectAll. Each
' method follows the same path. It builds a stored-procedure command from the fields, runs it on
' the connection inherited from clsDBInteractionBase, and checks the procedure's @iErrorCode
' output. Insert writes the new key back into the object, and SelectOne loads the first returned
' row into the fields. Update, Delete and SelectOne therefore expect iDokumentfavoritennr to be
' set first, by the property, by Insert or by an earlier SelectOne.
Option Strict Off
Option Explicit On 

Namespace edokadb
''' <summary>
''' The connection, the flag saying whether that connection was created locally, the connection
''' provider and m_iErrorCode all come from clsDBInteractionBase and are shared by every method
''' below.
''' </summary>
Public Class clsDokumentfavoriten_struktur
	Inherits clsDBInteractionBase
	
	''' <summary>
	''' One field per table column. SqlTypes structures start out Null, so any field never assigned
	''' is passed to the procedures as Null.
	''' </summary>
	Private m_bAktiv As SqlTypes.SqlBoolean
	Private m_daErstellt_am As SqlTypes.SqlDateTime
	Private m_daMutiert_am As SqlTypes.SqlDateTime
	Private m_iMandantnr As SqlTypes.SqlInt32
	Private m_iSprache As SqlTypes.SqlInt32
	Private m_iMutierer As SqlTypes.SqlInt32
	Private m_iImageindexopen As SqlTypes.SqlInt32
	Private m_iParentid As SqlTypes.SqlInt32
	Private m_iMitarbeiternr As SqlTypes.SqlInt32
	''' <summary>
	''' Row key: filled from the Insert output parameter or from SelectOne, and used as the only
	''' input by Delete and SelectOne.
	''' </summary>
	Private m_iDokumentfavoritennr As SqlTypes.SqlInt32
	Private m_iImageindex As SqlTypes.SqlInt32
	Private m_iSort As SqlTypes.SqlInt32
	Private m_sBeschreibung As SqlTypes.SqlString
	Private m_sBezeichnung As SqlTypes.SqlString
	
	''' <summary>
	''' No setup is done here; the connection state the methods rely on must come from the base
	''' class.
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Returns True only when the procedure reports error code 0; every other outcome ends in an
	''' exception. On success m_iDokumentfavoritennr holds the key reported back by the procedure.
	''' </summary>
	Overrides Function Insert() As Boolean
		Dim scmCommand As New SqlClient.SqlCommand
		Dim scpParameter As SqlClient.SqlParameter
		scmCommand.CommandText = "dbo.[pr_dokumentfavoriten_struktur_Insert]"
		scmCommand.CommandType = CommandType.StoredProcedure
		scmCommand.Connection = Me.m_scoMainConnection
		
		Try
			' The SqlParameter arguments are name, type, size, direction, isNullable, precision,
			' scale, source column, row version and value. isNullable False here matches the
			' setters that reject Null for mitarbeiternr, mandantnr and sprache.
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iMitarbeiternr))
			' Declared as VarChar of size 50; SqlClient cuts longer input text to that size when
			' it is sent.
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, Me.m_sBezeichnung))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iparentid", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iParentid))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iSort))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iImageindex))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iimageindexopen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iImageindexopen))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, Me.m_sBeschreibung))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iMandantnr))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iSprache))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, Me.m_bAktiv))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daErstellt_am))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daMutiert_am))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iMutierer))
			' Output parameter: its initial value is whatever the key field held before, and the
			' procedure supplies the new value.
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@idokumentfavoritennr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentfavoritennr))
			' Every procedure in this class reports its status through this output; only 0 counts
			' as success.
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))
			
			' If the base class created the connection, this method opens it and the Finally block
			' closes it. Otherwise the connection belongs to the provider, and the command joins
			' the provider's open transaction so it commits or rolls back with the other work.
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Open()
			Else
				' With a provider but no pending transaction, the command runs on the provider's
				' connection without a transaction, so the connection must already be open.
				If Me.m_cpMainConnectionProvider.bIsTransactionPending Then
					scmCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			scmCommand.ExecuteNonQuery()
			' The output value must be read after ExecuteNonQuery, because only then does it hold
			' what the procedure set. The cast expects a SqlInt32, the type the parameter was
			' created with.
			Me.m_iDokumentfavoritennr = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@idokumentfavoritennr").Value, SqlTypes.SqlInt32))
			Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			' This throw sits inside the Try, so the Catch below wraps it. For example, error code
			' 5 reaches the caller as an outer exception whose inner exception carries "reported
			' the ErrorCode: 5".
			If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_dokumentfavoriten_struktur_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			
			Return True
			
		Catch ex As Exception
			' Unlike the other methods, this message appends the inner message directly after
			' "occured." with no separator, so the text reads "...Insert::Error occured.Stored
			' Procedure ..." in the error-code case.
			Throw New Exception("clsDokumentfavoriten_struktur::Insert::Error occured." & ex.Message, ex)
		Finally
			' Runs on success and on failure, so a locally created connection is never left open.
			' A provider-owned connection is left to its owner.
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Close()
			End If
			
			scmCommand.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Writes every field back to the row identified by m_iDokumentfavoritennr. Fields still Null
	''' are sent as Null, so SelectOne is usually needed first to avoid blanking columns.
	''' </summary>
	Overrides Function Update() As Boolean
		Dim scmCommand As New SqlClient.SqlCommand
		Dim scpParameter As SqlClient.SqlParameter
		
		scmCommand.CommandText = "dbo.[pr_dokumentfavoriten_struktur_Update]"
		scmCommand.CommandType = CommandType.StoredProcedure
		scmCommand.Connection = Me.m_scoMainConnection
		
		Try
			' Here the key is an input and selects the row; Update sends no key output back.
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@idokumentfavoritennr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentfavoritennr))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iMitarbeiternr))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, Me.m_sBezeichnung))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iparentid", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iParentid))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iSort))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iImageindex))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iimageindexopen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iImageindexopen))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, Me.m_sBeschreibung))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iMandantnr))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iSprache))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, Me.m_bAktiv))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daErstellt_am))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daMutiert_am))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iMutierer))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))
			
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Open()
			Else
				If Me.m_cpMainConnectionProvider.bIsTransactionPending Then
					scmCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Afterwards only the error code is read; the object's fields are not refreshed from
			' the database.
			scmCommand.ExecuteNonQuery()
			Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_dokumentfavoriten_struktur_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			
			Return True
			
		Catch ex As Exception
			' The wrapped message holds only the method name, so callers must look at the inner
			' exception for the cause.
			Throw New Exception("clsDokumentfavoriten_struktur::Update::Error occured.", ex)
		Finally
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Close()
			End If
			
			scmCommand.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Needs only m_iDokumentfavoritennr; the other fields are neither sent nor cleared after the
	''' delete.
	''' </summary>
	Overrides Function Delete() As Boolean
		Dim scmCommand As New SqlClient.SqlCommand
		Dim scpParameter As SqlClient.SqlParameter
		scmCommand.CommandText = "dbo.[pr_dokumentfavoriten_struktur_Delete]"
		scmCommand.CommandType = CommandType.StoredProcedure
		scmCommand.Connection = Me.m_scoMainConnection
		
		Try
			' The key field must already be set. Left unset, it is a Null SqlInt32 even though the
			' parameter is declared non-nullable.
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@idokumentfavoritennr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentfavoritennr))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))
			
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Open()
			Else
				If Me.m_cpMainConnectionProvider.bIsTransactionPending Then
					scmCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			scmCommand.ExecuteNonQuery()
			Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_dokumentfavoriten_struktur_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			
			Return True
			
		Catch ex As Exception
			Throw New Exception("clsDokumentfavoriten_struktur::Delete::Error occured.", ex)
		Finally
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Close()
			End If
			
			scmCommand.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Runs the select for the current key. It returns the result table and also copies the first
	''' row into the fields, so the object can be edited and passed to Update.
	''' </summary>
	Overrides Function SelectOne() As DataTable
		Dim scmCommand As New SqlClient.SqlCommand
		Dim scpParameter As SqlClient.SqlParameter
		
		scmCommand.CommandText = "dbo.[pr_dokumentfavoriten_struktur_SelectOne]"
		scmCommand.CommandType = CommandType.StoredProcedure
		Dim dtReturnDataTable As New DataTable("dokumentfavoriten_struktur")
		' The adapter wraps this same command object, so the connection and transaction set on
		' scmCommand below also apply to Fill.
		Dim sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
		scmCommand.Connection = Me.m_scoMainConnection
		
		Try
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@idokumentfavoritennr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentfavoritennr))
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))
			
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Open()
			Else
				If Me.m_cpMainConnectionProvider.bIsTransactionPending Then
					scmCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Fill reads the whole result before the output parameter is read, so @iErrorCode
			' holds the procedure's final value at the next line.
			sdaDataAdapter.Fill(dtReturnDataTable)
			Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_dokumentfavoriten_struktur_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			
			' If no row matches, the fields keep their previous values and an empty table is
			' returned. Callers must check the row count rather than the fields to detect a
			' missing row.
			If dtReturnDataTable.Rows.Count > 0 Then
				' The key, mitarbeiternr, mandantnr and sprache are converted without a DBNull
				' check. A DBNull there would fail in CInt and surface as the wrapped SelectOne
				' exception.
				Me.m_iDokumentfavoritennr = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("dokumentfavoritennr")))
				Me.m_iMitarbeiternr = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("mitarbeiternr")))
				' Nullable columns follow this pattern: DBNull becomes the SqlTypes Null, and any
				' other value is converted. For example, a parentid of DBNull gives SqlInt32.Null,
				' while a parentid of 12 gives SqlInt32(12).
				If dtReturnDataTable.Rows(0)("bezeichnung") Is System.DBNull.Value Then
					Me.m_sBezeichnung = System.Data.SqlTypes.SqlString.Null
				Else
					Me.m_sBezeichnung = New SqlTypes.SqlString(CStr(dtReturnDataTable.Rows(0)("bezeichnung")))
				End If
				If dtReturnDataTable.Rows(0)("parentid") Is System.DBNull.Value Then
					Me.m_iParentid = System.Data.SqlTypes.SqlInt32.Null
				Else
					Me.m_iParentid = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("parentid")))
				End If
				If dtReturnDataTable.Rows(0)("sort") Is System.DBNull.Value Then
					Me.m_iSort = System.Data.SqlTypes.SqlInt32.Null
				Else
					Me.m_iSort = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("sort")))
				End If
				If dtReturnDataTable.Rows(0)("imageindex") Is System.DBNull.Value Then
					Me.m_iImageindex = System.Data.SqlTypes.SqlInt32.Null
				Else
					Me.m_iImageindex = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("imageindex")))
				End If
				If dtReturnDataTable.Rows(0)("imageindexopen") Is System.DBNull.Value Then
					Me.m_iImageindexopen = System.Data.SqlTypes.SqlInt32.Null
				Else
					Me.m_iImageindexopen = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("imageindexopen")))
				End If
				If dtReturnDataTable.Rows(0)("beschreibung") Is System.DBNull.Value Then
					Me.m_sBeschreibung = System.Data.SqlTypes.SqlString.Null
				Else
					Me.m_sBeschreibung = New SqlTypes.SqlString(CStr(dtReturnDataTable.Rows(0)("beschreibung")))
				End If
				Me.m_iMandantnr = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("mandantnr")))
				Me.m_iSprache = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("sprache")))
				If dtReturnDataTable.Rows(0)("aktiv") Is System.DBNull.Value Then
					Me.m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
				Else
					Me.m_bAktiv = New SqlTypes.SqlBoolean(CBool(dtReturnDataTable.Rows(0)("aktiv")))
				End If
				If dtReturnDataTable.Rows(0)("erstellt_am") Is System.DBNull.Value Then
					Me.m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
				Else
					Me.m_daErstellt_am = New SqlTypes.SqlDateTime(CDate(dtReturnDataTable.Rows(0)("erstellt_am")))
				End If
				If dtReturnDataTable.Rows(0)("mutiert_am") Is System.DBNull.Value Then
					Me.m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
				Else
					Me.m_daMutiert_am = New SqlTypes.SqlDateTime(CDate(dtReturnDataTable.Rows(0)("mutiert_am")))
				End If
				If dtReturnDataTable.Rows(0)("mutierer") Is System.DBNull.Value Then
					Me.m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
				Else
					Me.m_iMutierer = New SqlTypes.SqlInt32(CInt(dtReturnDataTable.Rows(0)("mutierer")))
				End If
				
			End If
			
			' The same table is returned whether or not it was copied into the fields; extra rows
			' beyond the first are only visible here.
			Return dtReturnDataTable
			
		Catch ex As Exception
			Throw New Exception("clsDokumentfavoriten_struktur::SelectOne::Error occured.", ex)
		Finally
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Close()
			End If
			
			scmCommand.Dispose()
			' The adapter is disposed along with the command; the returned DataTable stays usable
			' because it is not tied to either.
			sdaDataAdapter.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Returns every row the procedure yields and leaves all fields of this object untouched.
	''' </summary>
	Overrides Function SelectAll() As DataTable
		Dim scmCommand As New SqlClient.SqlCommand
		Dim scpParameter As SqlClient.SqlParameter
		
		scmCommand.CommandText = "dbo.[pr_dokumentfavoriten_struktur_SelectAll]"
		scmCommand.CommandType = CommandType.StoredProcedure
		Dim dtReturnDataTable As New DataTable("dokumentfavoriten_struktur")
		Dim sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
		scmCommand.Connection = Me.m_scoMainConnection
		
		Try
			' The only parameter is the error-code output; the procedure takes no filter.
			scpParameter = scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))
			
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Open()
			Else
				If Me.m_cpMainConnectionProvider.bIsTransactionPending Then
					scmCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			sdaDataAdapter.Fill(dtReturnDataTable)
			Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
				Throw New Exception("Stored Procedure 'pr_dokumentfavoriten_struktur_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			
			' Reached only after the error code check, so a returned table always comes with code
			' 0.
			Return dtReturnDataTable
			
		Catch ex As Exception
			Throw New Exception("clsDokumentfavoriten_struktur::SelectAll::Error occured.", ex)
		Finally
			If Me.m_bMainConnectionIsCreatedLocal = True Then
				Me.m_scoMainConnection.Close()
			End If
			
			scmCommand.Dispose()
			sdaDataAdapter.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Required column: the setter throws ArgumentOutOfRangeException on Null. Non-null values,
	''' including 0 or negatives, are stored as given.
	''' </summary>
	Public Property iDokumentfavoritennr() As SqlTypes.SqlInt32
		Get
			Return m_iDokumentfavoritennr
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull Then
				Throw New ArgumentOutOfRangeException("iDokumentfavoritennr", "iDokumentfavoritennr can't be NULL")
			Else
				Me.m_iDokumentfavoritennr = Value
			End If
		End Set
	End Property
	
	Public Property iMitarbeiternr() As SqlTypes.SqlInt32
		Get
			Return m_iMitarbeiternr
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull Then
				Throw New ArgumentOutOfRangeException("iMitarbeiternr", "iMitarbeiternr can't be NULL")
			Else
				Me.m_iMitarbeiternr = Value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable column: any value including Null is accepted, and no length check is done here even
	''' though the parameter holds only 50 characters.
	''' </summary>
	Public Property sBezeichnung() As SqlTypes.SqlString
		Get
			Return m_sBezeichnung
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			
			Me.m_sBezeichnung = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Accepts Null, which is passed to the procedures as a Null parentid.
	''' </summary>
	Public Property iParentid() As SqlTypes.SqlInt32
		Get
			Return m_iParentid
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			
			Me.m_iParentid = Value
			
		End Set
	End Property
	
	Public Property iSort() As SqlTypes.SqlInt32
		Get
			Return m_iSort
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			
			Me.m_iSort = Value
			
		End Set
	End Property
	
	Public Property iImageindex() As SqlTypes.SqlInt32
		Get
			Return m_iImageindex
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			
			Me.m_iImageindex = Value
			
		End Set
	End Property
	
	Public Property iImageindexopen() As SqlTypes.SqlInt32
		Get
			Return m_iImageindexopen
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			
			Me.m_iImageindexopen = Value
			
		End Set
	End Property
	
	Public Property sBeschreibung() As SqlTypes.SqlString
		Get
			Return m_sBeschreibung
		End Get
		Set(ByVal Value As SqlTypes.SqlString)
			
			Me.m_sBeschreibung = Value
			
		End Set
	End Property
	
	Public Property iMandantnr() As SqlTypes.SqlInt32
		Get
			Return m_iMandantnr
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull Then
				Throw New ArgumentOutOfRangeException("iMandantnr", "iMandantnr can't be NULL")
			Else
				Me.m_iMandantnr = Value
			End If
		End Set
	End Property
	
	Public Property iSprache() As SqlTypes.SqlInt32
		Get
			Return m_iSprache
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			If Value.IsNull Then
				Throw New ArgumentOutOfRangeException("iSprache", "iSprache can't be NULL")
			Else
				Me.m_iSprache = Value
			End If
		End Set
	End Property
	
	''' <summary>
	''' A Null here is sent as a Null bit, not as False.
	''' </summary>
	Public Property bAktiv() As SqlTypes.SqlBoolean
		Get
			Return m_bAktiv
		End Get
		Set(ByVal Value As SqlTypes.SqlBoolean)
			
			Me.m_bAktiv = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Stored as given; nothing in this class fills in the date automatically.
	''' </summary>
	Public Property daErstellt_am() As SqlTypes.SqlDateTime
		Get
			Return m_daErstellt_am
		End Get
		Set(ByVal Value As SqlTypes.SqlDateTime)
			
			Me.m_daErstellt_am = Value
			
		End Set
	End Property
	
	Public Property daMutiert_am() As SqlTypes.SqlDateTime
		Get
			Return m_daMutiert_am
		End Get
		Set(ByVal Value As SqlTypes.SqlDateTime)
			
			Me.m_daMutiert_am = Value
			
		End Set
	End Property
	
	''' <summary>
	''' Last of the unguarded setters; like the others, it only stores the value until Insert or
	''' Update sends it.
	''' </summary>
	Public Property iMutierer() As SqlTypes.SqlInt32
		Get
			Return m_iMutierer
		End Get
		Set(ByVal Value As SqlTypes.SqlInt32)
			
			Me.m_iMutierer = Value
			
		End Set
	End Property
	
End Class
End Namespace
