' Maps rows of the idvmakro_office_vorlage table onto one object and sends every read and write
' through a stored procedure named after that table. Callers set the column fields through the
' properties and then call a method. The method copies those fields into SqlParameters, runs the
' procedure and reads back an integer error code; SelectOne also copies the first returned row
' back into the fields. The connection, the flag saying whether it was created locally, the
' connection provider and the error-code field are inherited from clsDBInteractionBase and shared
' by every method. A method opens and closes the connection itself only when it was created
' locally; otherwise it joins the provider's pending transaction, if there is one.
Imports System
Imports System.Data.SqlTypes
Imports System.Data
Imports System.Data.SqlClient


Namespace edokadb

''' <summary>
''' An instance made with New() starts with every field as a default Sql value, which is Null, so a
''' field that is never set reaches the procedures as SQL NULL.
''' </summary>
Public Class clsIdvmakro_office_vorlage
	Inherits clsDBInteractionBase

	' Private members
	' data members of table: 'idvmakro_office_vorlage'
	Private m_bAktiv                  As SqlBoolean
	Private m_daErstellt_am           As SqlDateTime
	Private m_daMutiert_am            As SqlDateTime
	Private m_iMutierer               As SqlInt32
	Private m_iOffice_vorlagenr       As SqlInt32
	''' <summary>
	''' Earlier office_vorlagenr value, read only by UpdateAllWoffice_vorlagenrLogic, where it is
	''' sent beside the current value; SelectOne never fills it.
	''' </summary>
	Private m_iOffice_vorlagenrOld    As SqlInt32
	Private m_iIdvmakronr             As SqlInt32
	''' <summary>
	''' Earlier idvmakronr value, read only by UpdateAllWidvmakronrLogic beside the current value;
	''' SelectOne never fills it.
	''' </summary>
	Private m_iIdvmakronrOld          As SqlInt32
	Private m_iMandantnr              As SqlInt32
	Private m_iReihenfolge            As SqlInt32
	''' <summary>
	''' Row key. Delete and SelectOne send only this field, and Insert passes it as an input, so the
	''' caller supplies the key rather than receiving one back.
	''' </summary>
	Private m_iIdvmakroofficevorlagenr               As SqlInt32

	' Constructors
	Public Sub New()
	End Sub

	''' <summary>
	''' Sends all nine column fields to the insert procedure. The key, reihenfolge and mutierer,
	''' whose setters reject Null, are declared non-nullable; the other six may hold Null and are
	''' then sent as SQL NULL.
	''' </summary>
	Public Overloads Overrides Function Insert() As Boolean
		Dim cmdToExecute As SqlCommand = New SqlCommand()

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_Insert]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			' After the name, the arguments are type, size, direction, isNullable, precision,
			' scale, source column, row version and value; the source column and row version are
			' only used when a data adapter writes rows back, so here only the value matters.
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakroofficevorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakroofficevorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@ireihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iReihenfolge))
			cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, true, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
			cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, true, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
			' Size 8, precision 23 and scale 3 describe the SQL datetime type, which keeps
			' milliseconds to about 1/300 second.
			cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, true, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, true, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
			cmdToExecute.Parameters.Add(New SqlParameter("@ioffice_vorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, true, 10, 0, "", DataRowVersion.Proposed, m_iOffice_vorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakronr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakronr))
			' The procedure sets this output parameter; the value read back after execution, not
			' the one given here, decides success.
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			' A locally created connection is opened here and closed in Finally. Otherwise this
			' method neither opens nor closes it, so the provider must already have it open. The
			' command must also be attached to a pending transaction, because SqlClient refuses to
			' run a command on a connection with an active transaction unless the command is
			' enlisted in it.
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			' Output parameters are only populated once execution has finished, so the code is
			' read after ExecuteNonQuery.
			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			' Any nonzero code becomes an exception, for example code 3 gives "...reported the
			' ErrorCode: 3". The Catch below wraps it again, so callers get this message as the
			' InnerException.
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			Return True

		Catch ex As Exception
			' Insert appends the inner message to its own text; the other methods keep it only in
			' InnerException.
			Throw New Exception("clsIdvmakro_office_vorlage::Insert::Error occured." & ex.Message, ex)
		Finally
			' Runs after success and failure alike, so a connection opened by this method is
			' closed before the exception or result reaches the caller.
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
		End Try
	End Function

	''' <summary>
	''' Sends the same nine fields as Insert, key included, to the update procedure, with the same
	''' nullability declarations and the same connection and error handling.
	''' </summary>
	Public Overloads Overrides Function Update() As Boolean
		Dim cmdToExecute As SqlCommand = New SqlCommand()

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_Update]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakroofficevorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakroofficevorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@ireihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iReihenfolge))
			cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, true, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
			cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, true, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
			cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, true, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, true, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
			cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
			cmdToExecute.Parameters.Add(New SqlParameter("@ioffice_vorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, true, 10, 0, "", DataRowVersion.Proposed, m_iOffice_vorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakronr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakronr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			Return True

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::Update::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
		End Try
	End Function

	''' <summary>
	''' Sends only the current office_vorlagenr and its Old value, so both properties must be set
	''' before the call. The current value is declared non-nullable and the Old value nullable; no
	''' other field is read.
	''' </summary>
	Public Overloads function UpdateAllWoffice_vorlagenrLogic() As Boolean

		Dim cmdToExecute As SqlCommand = New SqlCommand()

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_UpdateAllWoffice_vorlagenrLogic]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@ioffice_vorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iOffice_vorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@ioffice_vorlagenrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iOffice_vorlagenrOld))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_UpdateAllWoffice_vorlagenrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			Return True

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::UpdateAllWoffice_vorlagenrLogic::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
		End Try
	End Function

	''' <summary>
	''' Sends only the current idvmakronr and its Old value, so both properties must be set before
	''' the call; the current value is declared non-nullable, the Old value nullable.
	''' </summary>
	Public Overloads function UpdateAllWidvmakronrLogic() As Boolean

		Dim cmdToExecute As SqlCommand = New SqlCommand()

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_UpdateAllWidvmakronrLogic]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakronr", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakronr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakronrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakronrOld))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_UpdateAllWidvmakronrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			Return True

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::UpdateAllWidvmakronrLogic::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
		End Try
	End Function

	''' <summary>
	''' Needs only the key field. The other fields are not sent and keep their values after the row
	''' is deleted.
	''' </summary>
	Public Overloads Overrides Function Delete() As Boolean
		Dim cmdToExecute As SqlCommand = New SqlCommand()

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_Delete]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakroofficevorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakroofficevorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			cmdToExecute.ExecuteNonQuery()

			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			Return True

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::Delete::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
		End Try
	End Function

	''' <summary>
	''' Looks up by the key field and returns the filled table. It also copies the first row into
	''' the fields, so the properties then mirror the stored row and a following Update sends those
	''' values back.
	''' </summary>
	Public Overloads Overrides Function SelectOne() As DataTable
		Dim cmdToExecute As SqlCommand = New SqlCommand()
		Dim ret As DataTable = New DataTable("idvmakro_office_vorlage")
		' The adapter wraps this same command, so the parameters and transaction set below also
		' apply when Fill runs it.
		Dim adp As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_SelectOne]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection


		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakroofficevorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, false, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakroofficevorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			' Fill runs the procedure and reads all result rows. Because a locally created
			' connection is already open at this point, Fill leaves it open and the Finally block
			' closes it.
			adp.Fill(ret)
			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If

			' With no row, every field keeps its earlier value and an empty table is returned. For
			' example, after a lookup of a missing key, iReihenfolge still returns whatever it
			' held before, so callers should check Rows.Count rather than the properties.
			If (ret.Rows.Count > 0) Then
				' The key, reihenfolge and mutierer columns are cast without a DBNull check,
				' matching the setters that reject Null for them; each other column maps DBNull to
				' the matching Sql Null value.
				m_iIdvmakroofficevorlagenr = CType(ret.Rows(0)("idvmakroofficevorlagenr"), Integer)
				m_iReihenfolge = CType(ret.Rows(0)("reihenfolge"), Integer)
				If ret.Rows(0)("mandantnr") Is DBNull.Value Then
					m_iMandantnr = SqlTypes.SqlInt32.Null
				Else
					m_iMandantnr = CType(ret.Rows(0)("mandantnr"), Integer)
				End If
				If ret.Rows(0)("aktiv") Is DBNull.Value Then
					m_bAktiv = SqlTypes.SqlBoolean.Null
				Else
					m_bAktiv = CType(ret.Rows(0)("aktiv"), Boolean)
				End If
				If ret.Rows(0)("erstellt_am") Is DBNull.Value Then
					m_daErstellt_am = SqlTypes.SqlDateTime.Null
				Else
					' The Date read from the row converts to SqlDateTime on assignment; the Null
					' branch above is needed because DBNull cannot be cast to Date.
					m_daErstellt_am = CType(ret.Rows(0)("erstellt_am"), Date)
				End If
				If ret.Rows(0)("mutiert_am") Is DBNull.Value Then
					m_daMutiert_am = SqlTypes.SqlDateTime.Null
				Else
					m_daMutiert_am = CType(ret.Rows(0)("mutiert_am"), Date)
				End If
				m_iMutierer = CType(ret.Rows(0)("mutierer"), Integer)
				If ret.Rows(0)("office_vorlagenr") Is DBNull.Value Then
					m_iOffice_vorlagenr = SqlTypes.SqlInt32.Null
				Else
					m_iOffice_vorlagenr = CType(ret.Rows(0)("office_vorlagenr"), Integer)
				End If
				If ret.Rows(0)("idvmakronr") Is DBNull.Value Then
					m_iIdvmakronr = SqlTypes.SqlInt32.Null
				Else
					m_iIdvmakronr = CType(ret.Rows(0)("idvmakronr"), Integer)
				End If
			End If
			return ret

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::SelectOne::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
			adp.Dispose()
		End Try	
	End Function

	''' <summary>
	''' Returns every row the procedure yields. No column field is read or changed; only the
	''' inherited error-code field is updated.
	''' </summary>
	Public Overloads Overrides Function SelectAll() As DataTable
		Dim cmdToExecute As SqlCommand = New SqlCommand()
		Dim ret As DataTable = New DataTable("idvmakro_office_vorlage")
		Dim adp As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_SelectAll]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			adp.Fill(ret)
			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			return ret

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::SelectAll::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
			adp.Dispose()
		End Try	
	End Function

	''' <summary>
	''' Filters by the current office_vorlagenr field, which may be Null because the parameter is
	''' declared nullable. The rows are returned but not copied into the fields, so the properties
	''' stay as they were.
	''' </summary>
	Public function SelectAllWoffice_vorlagenrLogic() As DataTable
		Dim cmdToExecute As SqlCommand = New SqlCommand()
		Dim ret As DataTable = New DataTable("idvmakro_office_vorlage")
		Dim adp As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_SelectAllWoffice_vorlagenrLogic]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@ioffice_vorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iOffice_vorlagenr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			adp.Fill(ret)
			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_SelectAllWoffice_vorlagenrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			return ret

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::SelectAllWoffice_vorlagenrLogic::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
			adp.Dispose()
		End Try	
	End function

	''' <summary>
	''' Filters by the current idvmakronr field, which is declared nullable. As with the other
	''' filtered select, the rows are only returned and no field is overwritten.
	''' </summary>
	Public function SelectAllWidvmakronrLogic() As DataTable
		Dim cmdToExecute As SqlCommand = New SqlCommand()
		Dim ret As DataTable = New DataTable("idvmakro_office_vorlage")
		Dim adp As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

		cmdToExecute.CommandText = _
			"dbo.[pr_idvmakro_office_vorlage_SelectAllWidvmakronrLogic]"

		cmdToExecute.CommandType = CommandType.StoredProcedure

		cmdToExecute.Connection = m_scoMainConnection

		Try
			cmdToExecute.Parameters.Add(New SqlParameter("@iidvmakronr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iIdvmakronr))
			cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else
				if (m_cpMainConnectionProvider.bIsTransactionPending = True) then
					cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If

			adp.Fill(ret)
			m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
				Throw New Exception("Stored Procedure 'pr_idvmakro_office_vorlage_SelectAllWidvmakronrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
			End If
			return ret

		Catch ex As Exception
			Throw New Exception("clsIdvmakro_office_vorlage::SelectAllWidvmakronrLogic::Error occured.", ex)
		Finally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			cmdToExecute.Dispose()
			adp.Dispose()
		End Try	
	End function

	' Public Properties
	Public Property iIdvmakroofficevorlagenr() As SqlTypes.SqlInt32
		Get 
			Return m_iIdvmakroofficevorlagenr 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			' Rejecting Null here keeps a key set through this property non-null for the methods
			' that send it. A key that was never set is still the default Null value and is sent
			' as such.
			If Value.IsNull = True Then
				Throw New ArgumentOutOfRangeException("iIdvmakroofficevorlagenr", "iIdvmakroofficevorlagenr can't be NULL")
			Else
				m_iIdvmakroofficevorlagenr = Value 
			End If
		End Set
	End Property

	Public Property iReihenfolge() As SqlTypes.SqlInt32
		Get 
			Return m_iReihenfolge 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			' Same rule as the key: reihenfolge is declared non-nullable in Insert and Update, so
			' Null is refused before any call is made.
			If Value.IsNull = True Then
				Throw New ArgumentOutOfRangeException("iReihenfolge", "iReihenfolge can't be NULL")
			Else
				m_iReihenfolge = Value 
			End If
		End Set
	End Property

	''' <summary>
	''' Nullable column: the setter accepts anything, and Null reaches Insert and Update as SQL
	''' NULL.
	''' </summary>
	Public Property iMandantnr() As SqlTypes.SqlInt32
		Get 
			Return m_iMandantnr 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			m_iMandantnr = Value 
		End Set
	End Property

	Public Property bAktiv() As SqlTypes.SqlBoolean
		Get 
			Return m_bAktiv 
		End Get
		Set (ByVal Value As SqlTypes.SqlBoolean)
			m_bAktiv = Value 
		End Set
	End Property

	Public Property daErstellt_am() As SqlTypes.SqlDateTime
		Get 
			Return m_daErstellt_am 
		End Get
		Set (ByVal Value As SqlTypes.SqlDateTime)
			m_daErstellt_am = Value 
		End Set
	End Property

	Public Property daMutiert_am() As SqlTypes.SqlDateTime
		Get 
			Return m_daMutiert_am 
		End Get
		Set (ByVal Value As SqlTypes.SqlDateTime)
			m_daMutiert_am = Value 
		End Set
	End Property

	Public Property iMutierer() As SqlTypes.SqlInt32
		Get 
			Return m_iMutierer 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			' mutierer is declared non-nullable in Insert and Update and is read without a DBNull
			' check in SelectOne, so Null is refused here.
			If Value.IsNull = True Then
				Throw New ArgumentOutOfRangeException("iMutierer", "iMutierer can't be NULL")
			Else
				m_iMutierer = Value 
			End If
		End Set
	End Property

	Public Property iOffice_vorlagenr() As SqlTypes.SqlInt32
		Get 
			Return m_iOffice_vorlagenr 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			m_iOffice_vorlagenr = Value 
		End Set
	End Property

	''' <summary>
	''' Must be set before UpdateAllWoffice_vorlagenrLogic; no other method reads it, and no method
	''' writes it.
	''' </summary>
	Public Property iOffice_vorlagenrOld() As SqlTypes.SqlInt32
		Get 
			Return m_iOffice_vorlagenrOld 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			m_iOffice_vorlagenrOld = Value 
		End Set
	End Property

	Public Property iIdvmakronr() As SqlTypes.SqlInt32
		Get 
			Return m_iIdvmakronr 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			m_iIdvmakronr = Value 
		End Set
	End Property

	''' <summary>
	''' Must be set before UpdateAllWidvmakronrLogic; no other method reads it, and no method writes
	''' it.
	''' </summary>
	Public Property iIdvmakronrOld() As SqlTypes.SqlInt32
		Get 
			Return m_iIdvmakronrOld 
		End Get
		Set (ByVal Value As SqlTypes.SqlInt32)
			m_iIdvmakronrOld = Value 
		End Set
	End Property

End Class
End Namespace
