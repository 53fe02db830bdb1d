' Reads and writes rows of the table edex_dokumentpaketvorlage through stored procedures, keeping
' one row's columns in SqlTypes fields between calls. Insert and Update send every field as a
' parameter. Delete and SelectOne send only the key. SelectAll sends no column at all. All five
' methods read back an @iErrorCode output and throw if it is not zero. Insert writes the generated
' key back into its field, and SelectOne copies the first returned row into the fields, so an
' instance can be loaded, changed with the properties and written again. Each method connects in
' the same way: a connection flagged as created locally is opened and closed around the call, and
' a shared one is left open and joins the provider's pending transaction.
Option Strict Off
Option Explicit On

Imports EDOKALib

Namespace edokadb

	''' <summary>
	''' Overrides the base class's data methods, using the inherited connection, provider,
	''' local-connection flag and error-code field.
	''' </summary>
	Public Class clsEdex_dokumentpaketvorlage
		Inherits clsDBInteractionBase


		'declare variable for each column
		Dim m_bAktiv As SqlTypes.SqlBoolean
		''' <summary>
		''' A SqlTypes field that was never assigned holds Null, so it is sent to the procedures as
		''' a database NULL.
		''' </summary>
		Dim m_daErstellt_am As SqlTypes.SqlDateTime
		Dim m_daMutiert_am As SqlTypes.SqlDateTime
		''' <summary>
		''' Primary key. Insert fills it from an output parameter, and Update, Delete and SelectOne
		''' use it as their only lookup input.
		''' </summary>
		Dim m_iDokumentpaketvorlagenr As SqlTypes.SqlInt32
		Dim m_iSort As SqlTypes.SqlInt32
		Dim m_iImageindex As SqlTypes.SqlInt32
		Dim m_iMandantnr As SqlTypes.SqlInt32
		Dim m_iZwingend As SqlTypes.SqlInt32
		Dim m_iDokumenttypnr As SqlTypes.SqlInt32
		Dim m_iDokumentpaketnr As SqlTypes.SqlInt32


		''' <summary>
		''' Assigns nothing, so every column field starts as Null until a property is set or
		''' SelectOne loads a row.
		''' </summary>
		Public Sub New()

		End Sub

		''' <summary>Inserts a row into the table edex_dokumentpaketvorlage </summary>
		''' <remarks>The columns idokumentpaketvorlagenr will be updated with the new key </remarks>	
		Public Overrides Function Insert() As Boolean

			' Each method builds a fresh command and disposes it in its Finally block, so no
			' command state carries over between calls.
			Dim cmdToExecute As SqlClient.SqlCommand

			cmdToExecute = New SqlClient.SqlCommand

			cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaketvorlage_Insert]"

			cmdToExecute.CommandType = CommandType.StoredProcedure

			cmdToExecute.Connection = m_scoMainConnection

			Try
				' The arguments are size, direction, nullability, precision 10 and scale 0 for
				' int, an empty source column, the row version and then the field's value. Passing
				' the SqlInt32 field sends Null as NULL.
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketnr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumenttypnr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@izwingend", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iZwingend))
				' DateTime parameters use size 8, precision 23 and scale 3, matching SQL Server
				' datetime.
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iSort))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iImageindex))
				' Output only: the stored procedure supplies the new key, which is read back after
				' execution.
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumentpaketvorlagenr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketvorlagenr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				'execute the insert
				If m_bMainConnectionIsCreatedLocal Then
					' A connection created locally is opened here and closed in Finally, so it is
					' only open for this one call.
					m_scoMainConnection.Open()
				Else
					' A shared connection is not opened here, so whoever supplies it must have
					' opened it. Joining the pending transaction makes the insert commit or roll
					' back together with the caller's other work.
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' Output parameters hold their values only after execution, so both reads below
				' must come after this line.
				cmdToExecute.ExecuteNonQuery()


				' The key is stored before the error code is checked, so the field is already
				' overwritten even if the throw below follows.
				m_iDokumentpaketvorlagenr = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@idokumentpaketvorlagenr").Value, SqlTypes.SqlInt32))


				'handle error code
				m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
				' Any nonzero code, for example 1, throws. The Catch below wraps that exception,
				' so the caller sees the generic message with this one as its InnerException.
				If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
					Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaketvorlage_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
				End If


				'everything when right
				Insert = True

			Catch e As Exception
				' Every failure ends here, so Insert never returns False: it either returns True
				' or throws.
				Throw New Exception("clsEdex_dokumentpaketvorlage::Insert::Error occured.", e)

			Finally
				' Only a connection opened by this method is closed. A shared connection stays
				' open for its provider.
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

				cmdToExecute.Dispose()

			End Try
		End Function

		''' <summary>Update a row in the table edex_dokumentpaketvorlage </summary>
		Public Overrides Function Update() As Boolean

			Dim cmdToExecute As SqlClient.SqlCommand

			cmdToExecute = New SqlClient.SqlCommand

			cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaketvorlage_Update]"

			cmdToExecute.CommandType = CommandType.StoredProcedure

			cmdToExecute.Connection = m_scoMainConnection

			Try
				' The key is the row selector and is declared non-nullable, so it must be set, for
				' example by SelectOne or Insert, before calling Update.
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumentpaketvorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketvorlagenr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketnr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumenttypnr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@izwingend", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iZwingend))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iSort))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iImageindex))
				' The nine other columns are all overwritten, so a field still Null writes NULL
				' into that column.
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				'execute the update
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' No row count is checked, so a key that matches no row only fails if the
				' procedure reports a nonzero code.
				cmdToExecute.ExecuteNonQuery()


				'handle error code
				m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
				If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
					' The Catch below catches this and rethrows it wrapped, with this message kept
					' as the InnerException.
					Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaketvorlage_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
				End If


				'everything when right
				Update = True

			Catch e As Exception
				' As in Insert, the function returns True or throws and never returns False.
				Throw New Exception("clsEdex_dokumentpaketvorlage::Update::Error occured.", e)

			Finally
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

				cmdToExecute.Dispose()

			End Try
		End Function

		''' <summary>Delete a row in the table edex_dokumentpaketvorlage </summary>
		Public Overrides Function Delete() As Boolean

			Dim cmdToExecute As SqlClient.SqlCommand

			cmdToExecute = New SqlClient.SqlCommand

			cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaketvorlage_Delete]"

			cmdToExecute.CommandType = CommandType.StoredProcedure

			cmdToExecute.Connection = m_scoMainConnection

			Try
				' Only the key is sent. The object's other fields keep their values after the row
				' is deleted.
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumentpaketvorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketvorlagenr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				'execute the delete
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' The error code below is readable only after this call completes.
				cmdToExecute.ExecuteNonQuery()


				'handle error code
				m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
				If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
					' A nonzero code is thrown here, then wrapped by the Catch below.
					Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaketvorlage_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
				End If


				'everything when right
				Delete = True

			Catch e As Exception
				Throw New Exception("clsEdex_dokumentpaketvorlage::Delete::Error occured.", e)

			Finally
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

				cmdToExecute.Dispose()

			End Try
		End Function

		''' <summary>Select one row from the table edex_dokumentpaketvorlage </summary>
		Public Overrides Function SelectOne() As DataTable

			Dim cmdToExecute As SqlClient.SqlCommand
			Dim resultTable As DataTable
			Dim fillAdapter As SqlClient.SqlDataAdapter

			cmdToExecute = New SqlClient.SqlCommand

			cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaketvorlage_SelectOne]"

			cmdToExecute.CommandType = CommandType.StoredProcedure

			' The table is named after the database table and is returned to the caller, not
			' disposed in Finally.
			resultTable = New DataTable("edex_dokumentpaketvorlage")

			' The adapter holds this same command object, so the connection, parameters and
			' transaction set later still apply when it fills.
			fillAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

			cmdToExecute.Connection = m_scoMainConnection

			Try
				'fill the command object with parameters
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@idokumentpaketvorlagenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketvorlagenr))
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))


				'execute the SQL and fill the result table
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' A connection that is already open is left open by Fill, so the Finally block
				' stays responsible for closing a local one.
				fillAdapter.Fill(resultTable)

				'handle error code
				m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
				If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
					Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaketvorlage_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
				End If

				' If no row is found, no exception is raised: the fields keep their earlier values
				' and an empty table is returned.
				If resultTable.Rows.Count > 0 Then
					' The key column is converted without a DBNull check, unlike the columns
					' below.
					m_iDokumentpaketvorlagenr = New SqlTypes.SqlInt32(CInt(resultTable.Rows(0)("dokumentpaketvorlagenr")))
					' Each nullable column maps DBNull to the field's Null and any other value to
					' a converted SqlType. For example, a zwingend value of 1 becomes SqlInt32(1),
					' and DBNull becomes SqlInt32.Null.
					If resultTable.Rows(0)("dokumentpaketnr") Is DBNull.Value Then
						m_iDokumentpaketnr = SqlTypes.SqlInt32.Null
					Else
						m_iDokumentpaketnr = New SqlTypes.SqlInt32(CInt(resultTable.Rows(0)("dokumentpaketnr")))
					End If
					If resultTable.Rows(0)("dokumenttypnr") Is DBNull.Value Then
						m_iDokumenttypnr = SqlTypes.SqlInt32.Null
					Else
						m_iDokumenttypnr = New SqlTypes.SqlInt32(CInt(resultTable.Rows(0)("dokumenttypnr")))
					End If
					If resultTable.Rows(0)("zwingend") Is DBNull.Value Then
						m_iZwingend = SqlTypes.SqlInt32.Null
					Else
						m_iZwingend = New SqlTypes.SqlInt32(CInt(resultTable.Rows(0)("zwingend")))
					End If
					If resultTable.Rows(0)("erstellt_am") Is DBNull.Value Then
						m_daErstellt_am = SqlTypes.SqlDateTime.Null
					Else
						' CDate converts the boxed datetime value before it is wrapped as a
						' SqlDateTime.
						m_daErstellt_am = New SqlTypes.SqlDateTime(CDate(resultTable.Rows(0)("erstellt_am")))
					End If
					If resultTable.Rows(0)("mutiert_am") Is DBNull.Value Then
						m_daMutiert_am = SqlTypes.SqlDateTime.Null
					Else
						m_daMutiert_am = New SqlTypes.SqlDateTime(CDate(resultTable.Rows(0)("mutiert_am")))
					End If
					If resultTable.Rows(0)("mandantnr") Is DBNull.Value Then
						m_iMandantnr = SqlTypes.SqlInt32.Null
					Else
						m_iMandantnr = New SqlTypes.SqlInt32(CInt(resultTable.Rows(0)("mandantnr")))
					End If
					If resultTable.Rows(0)("aktiv") Is DBNull.Value Then
						m_bAktiv = SqlTypes.SqlBoolean.Null
					Else
						' CBool converts the bit column to a Boolean before it is wrapped.
						m_bAktiv = New SqlTypes.SqlBoolean(CBool(resultTable.Rows(0)("aktiv")))
					End If
					If resultTable.Rows(0)("sort") Is DBNull.Value Then
						m_iSort = SqlTypes.SqlInt32.Null
					Else
						m_iSort = New SqlTypes.SqlInt32(CInt(resultTable.Rows(0)("sort")))
					End If
					If resultTable.Rows(0)("imageindex") Is DBNull.Value Then
						m_iImageindex = SqlTypes.SqlInt32.Null
					Else
						m_iImageindex = New SqlTypes.SqlInt32(CInt(resultTable.Rows(0)("imageindex")))
					End If

				End If


				' The whole table is returned, but only row 0 is copied into the fields if there
				' are more.
				SelectOne = resultTable

			Catch e As Exception
				Throw New Exception("clsEdex_dokumentpaketvorlage::SelectOne::Error occured.", e)

			Finally
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

				cmdToExecute.Dispose()
				' The adapter is disposed along with the command. The returned table stays usable.
				fillAdapter.Dispose()

			End Try
		End Function

		''' <summary>Select all rows from the table edex_dokumentpaketvorlage </summary>
		Public Overrides Function SelectAll() As DataTable

			Dim cmdToExecute As SqlClient.SqlCommand
			Dim resultTable As DataTable
			Dim fillAdapter As SqlClient.SqlDataAdapter

			cmdToExecute = New SqlClient.SqlCommand

			' Reads all rows without changing any of the instance's column fields.
			cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaketvorlage_SelectAll]"

			cmdToExecute.CommandType = CommandType.StoredProcedure

			resultTable = New DataTable("edex_dokumentpaketvorlage")

			fillAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

			cmdToExecute.Connection = m_scoMainConnection

			Try

				'fill the command object with parameters
				cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))


				'execute the SQL and fill the result table
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending Then
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' As in SelectOne, a connection opened beforehand is left open by Fill and closed
				' in Finally.
				fillAdapter.Fill(resultTable)


				'handle error code
				m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
				If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
					' The message is raised here, and the caller receives it as the InnerException
					' of the wrapper thrown below.
					Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaketvorlage_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
				End If


				' Rows are returned only as a table. No row is copied into the fields.
				SelectAll = resultTable

			Catch e As Exception
				Throw New Exception("clsEdex_dokumentpaketvorlage::SelectAll::Error occured.", e)

			Finally
				If m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If

				cmdToExecute.Dispose()
				fillAdapter.Dispose()

			End Try
		End Function


		''' <summary>
		''' This is the only setter that rejects Null, throwing ArgumentOutOfRangeException. Once a
		''' key is set it cannot be cleared through this property.
		''' </summary>
		Public Property iDokumentpaketvorlagenr() As SqlTypes.SqlInt32
			Get
				iDokumentpaketvorlagenr = m_iDokumentpaketvorlagenr
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				If Value.IsNull Then
					Throw New ArgumentOutOfRangeException("iDokumentpaketvorlagenr", "iDokumentpaketvorlagenr can't be NULL")
				Else
					m_iDokumentpaketvorlagenr = Value
				End If
			End Set
		End Property
		''' <summary>
		''' The other setters accept Null, which Insert and Update then send as a database NULL.
		''' </summary>
		Public Property iDokumentpaketnr() As SqlTypes.SqlInt32
			Get
				iDokumentpaketnr = m_iDokumentpaketnr
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				m_iDokumentpaketnr = Value
			End Set
		End Property
		Public Property iDokumenttypnr() As SqlTypes.SqlInt32
			Get
				iDokumenttypnr = m_iDokumenttypnr
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				m_iDokumenttypnr = Value
			End Set
		End Property
		Public Property iZwingend() As SqlTypes.SqlInt32
			Get
				iZwingend = m_iZwingend
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				m_iZwingend = Value
			End Set
		End Property
		''' <summary>
		''' No date is filled in automatically here: what is set is what Insert or Update sends.
		''' </summary>
		Public Property daErstellt_am() As SqlTypes.SqlDateTime
			Get
				daErstellt_am = m_daErstellt_am
			End Get
			Set(ByVal Value As SqlTypes.SqlDateTime)
				m_daErstellt_am = Value
			End Set
		End Property
		Public Property daMutiert_am() As SqlTypes.SqlDateTime
			Get
				daMutiert_am = m_daMutiert_am
			End Get
			Set(ByVal Value As SqlTypes.SqlDateTime)
				m_daMutiert_am = Value
			End Set
		End Property
		Public Property iMandantnr() As SqlTypes.SqlInt32
			Get
				iMandantnr = m_iMandantnr
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				m_iMandantnr = Value
			End Set
		End Property
		''' <summary>
		''' Holds the bit column. SelectOne loads a database NULL here as SqlBoolean.Null, not as
		''' False.
		''' </summary>
		Public Property bAktiv() As SqlTypes.SqlBoolean
			Get
				bAktiv = m_bAktiv
			End Get
			Set(ByVal Value As SqlTypes.SqlBoolean)
				m_bAktiv = Value
			End Set
		End Property
		Public Property iSort() As SqlTypes.SqlInt32
			Get
				iSort = m_iSort
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				m_iSort = Value
			End Set
		End Property
		''' <summary>
		''' Like the other column properties, this only stores the value. It reaches the database on
		''' the next Insert or Update.
		''' </summary>
		Public Property iImageindex() As SqlTypes.SqlInt32
			Get
				iImageindex = m_iImageindex
			End Get
			Set(ByVal Value As SqlTypes.SqlInt32)
				m_iImageindex = Value
			End Set
		End Property

	End Class


End Namespace
