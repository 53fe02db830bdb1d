	' Maps one row of a temporary status history table to fields and moves it to and from SQL
	' Server through stored procedures. A caller fills the properties and then calls Insert,
	' Update or Delete, or sets only the history number and calls SelectOne to load the rest of
	' the row into the fields. Every method builds a stored procedure command from the fields and
	' runs it on a connection that either this object opens and closes itself or a shared provider
	' owns, in which case the command joins the provider's pending transaction. Each procedure
	' returns an @iErrorCode output, and any value other than zero becomes an exception.
	Imports System
	Imports System.Data
	Imports System.Data.SqlTypes
	Imports System.Data.SqlClient

	Namespace edokadb

		''' <summary>
		''' The connection, provider, local-connection flag and error code used below are not
		''' declared in this class; the methods read and write them as state held with the base.
		''' </summary>
		Public Class clsTempstatushistory
			Inherits clsDBInteractionBase

			#Region "Members, Attributes, Etc..."
				''' <summary>
				''' Each field holds a System.Data.SqlTypes structure whose default is its Null
				''' value, so a field the caller never sets goes to the procedure as SQL NULL.
				''' </summary>
				Private m_bAktiv As SqlBoolean
				Private m_daErstellt_am As SqlDateTime
				Private m_daMutiert_am As SqlDateTime
				Private m_iStatus As SqlInt32
				Private m_iMutierer As SqlInt32
				''' <summary>
				''' Key of the row; Update, Delete and SelectOne locate the row by this value alone.
				''' </summary>
				Private m_iStatushistorynr As SqlInt32
				Private m_iMandantnr As SqlInt32
				Private m_sDokumentid As SqlString
			#End Region

			#Region "Methoden DB-Funktionen"
				''' <summary>
				''' Sends all eight fields to the insert procedure; it returns True on success and
				''' throws on any failure, so it never returns False.
				''' </summary>
				Public Overrides Function Insert() As Boolean
					Dim cmdToExecute As SqlCommand = New SqlCommand

					cmdToExecute.CommandText = "dbo.[pr_Tempstatushistory_Insert]"
					cmdToExecute.CommandType = CommandType.StoredProcedure
					cmdToExecute.Connection = m_scoMainConnection

					Try
						' The arguments are name, type, size, direction, nullable flag, precision,
						' scale, source column, row version and value; here the nullable flag is
						' False, matching the property setter that rejects Null.
						Dim prmstatushistorynr As SqlParameter = New SqlParameter("@istatushistorynr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatushistorynr)
						cmdToExecute.Parameters.Add(prmstatushistorynr)

						Dim prmstatus As SqlParameter = New SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatus)
						cmdToExecute.Parameters.Add(prmstatus)

						' From this parameter on, the nullable flag is True, and a Null field is
						' sent as a database NULL.
						Dim prmmandantnr As SqlParameter = New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr)
						cmdToExecute.Parameters.Add(prmmandantnr)

						Dim prmaktiv As SqlParameter = New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv)
						cmdToExecute.Parameters.Add(prmaktiv)

						Dim prmerstellt_am As SqlParameter = New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am)
						cmdToExecute.Parameters.Add(prmerstellt_am)

						Dim prmmutiert_am As SqlParameter = New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am)
						cmdToExecute.Parameters.Add(prmmutiert_am)

						Dim prmmutierer As SqlParameter = New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer)
						cmdToExecute.Parameters.Add(prmmutierer)

						' Declared as VarChar with size 22, so the document id is sized for at
						' most 22 characters.
						Dim prmdokumentid As SqlParameter = New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid)
						cmdToExecute.Parameters.Add(prmdokumentid)

						' Output only; the procedure writes its status here and it is read back
						' after execution.
						Dim prmErrorCode As SqlParameter = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode)
						cmdToExecute.Parameters.Add(prmErrorCode)

						' A locally created connection is opened here and closed in Finally; a
						' provider's connection is neither opened nor closed, so it must already
						' be open before ExecuteNonQuery runs.
						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Open()
						Else
							' Without a pending transaction, the command runs on the provider's
							' connection with no explicit transaction attached.
							If m_cpMainConnectionProvider.bIsTransactionPending Then
								cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
							End If
						End If

						cmdToExecute.ExecuteNonQuery()
						' The returned status is stored in the shared error code field, so it
						' stays readable after the call even when the call throws.
						m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
						' This throw lands in the Catch below and is wrapped again, so the caller
						' sees the method-tagged message and finds the procedure's code in the
						' inner exception.
						If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
							Throw New Exception("Stored Procedure 'pr_Tempstatushistory_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
						End If

						Return True

					Catch ex As Exception
						' Every failure, whether from ADO.NET or from a nonzero error code,
						' reaches the caller as a plain Exception with the original as
						' InnerException.
						Throw New Exception("clsTempstatushistory::Insert::Error occured.", ex)
					Finally
						' Only a connection this object opened is closed, so a provider's
						' connection and its transaction stay usable for later calls.
						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Close()
						End If
						cmdToExecute.Dispose()
					End Try
				End Function

				''' <summary>
				''' Sends the same eight parameters as Insert to the update procedure; the history
				''' number picks the row and the other seven fields supply its new values.
				''' </summary>
				Public Overrides Function Update() As Boolean
					Dim cmdToExecute As SqlCommand = New SqlCommand

					cmdToExecute.CommandText = "dbo.[pr_Tempstatushistory_Update]"
					cmdToExecute.CommandType = CommandType.StoredProcedure
					cmdToExecute.Connection = m_scoMainConnection

					Try
						Dim prmstatushistorynr As SqlParameter = New SqlParameter("@istatushistorynr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatushistorynr)
						cmdToExecute.Parameters.Add(prmstatushistorynr)

						Dim prmstatus As SqlParameter = New SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatus)
						cmdToExecute.Parameters.Add(prmstatus)

						Dim prmmandantnr As SqlParameter = New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr)
						cmdToExecute.Parameters.Add(prmmandantnr)

						Dim prmaktiv As SqlParameter = New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv)
						cmdToExecute.Parameters.Add(prmaktiv)

						Dim prmerstellt_am As SqlParameter = New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am)
						cmdToExecute.Parameters.Add(prmerstellt_am)

						Dim prmmutiert_am As SqlParameter = New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am)
						cmdToExecute.Parameters.Add(prmmutiert_am)

						Dim prmmutierer As SqlParameter = New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer)
						cmdToExecute.Parameters.Add(prmmutierer)

						Dim prmdokumentid As SqlParameter = New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid)
						cmdToExecute.Parameters.Add(prmdokumentid)

						Dim prmErrorCode As SqlParameter = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode)
						cmdToExecute.Parameters.Add(prmErrorCode)

						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Open()
						Else
							If m_cpMainConnectionProvider.bIsTransactionPending Then
								cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
							End If
						End If

						cmdToExecute.ExecuteNonQuery()
						m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
						If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
							Throw New Exception("Stored Procedure 'pr_Tempstatushistory_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
						End If

						Return True

					Catch ex As Exception
						Throw New Exception("clsTempstatushistory::Update::Error occured.", ex)
					Finally
						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Close()
						End If
						cmdToExecute.Dispose()
					End Try
				End Function

				''' <summary>
				''' Sends only the history number and the error code output, so the other fields may
				''' hold anything when it is called.
				''' </summary>
				Public Overrides Function Delete() As Boolean
					Dim cmdToExecute As SqlCommand = New SqlCommand

					cmdToExecute.CommandText = "dbo.[pr_Tempstatushistory_Delete]"
					cmdToExecute.CommandType = CommandType.StoredProcedure
					cmdToExecute.Connection = m_scoMainConnection

					Try
						Dim prmstatushistorynr As SqlParameter = New SqlParameter("@istatushistorynr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatushistorynr)
						cmdToExecute.Parameters.Add(prmstatushistorynr)

						Dim prmErrorCode As SqlParameter = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode)
						cmdToExecute.Parameters.Add(prmErrorCode)

						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Open()
						Else
							If m_cpMainConnectionProvider.bIsTransactionPending Then
								cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
							End If
						End If

						cmdToExecute.ExecuteNonQuery()
						m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
						If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
							Throw New Exception("Stored Procedure 'pr_Tempstatushistory_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
						End If

						Return True

					Catch ex As Exception
						Throw New Exception("clsTempstatushistory::Delete::Error occured.", ex)
					Finally
						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Close()
						End If
						cmdToExecute.Dispose()
					End Try
				End Function

				''' <summary>
				''' Fetches the row for the current history number, copies its first row into the
				''' fields and also returns the whole table.
				''' </summary>
				Public Overrides Function SelectOne() As DataTable
					Dim cmdToExecute As SqlCommand = New SqlCommand
					cmdToExecute.CommandText = "dbo.[pr_Tempstatushistory_SelectOne]"
					cmdToExecute.CommandType = CommandType.StoredProcedure

					Dim resTable As DataTable = New DataTable("Tempstatushistory")
					' The adapter wraps the same command object, so the parameters added below are
					' the ones Fill executes.
					Dim adapter As New SqlDataAdapter(cmdToExecute)
					cmdToExecute.Connection = m_scoMainConnection

					Try
						Dim prmstatushistorynr As SqlParameter = New SqlParameter("@istatushistorynr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatushistorynr)
						cmdToExecute.Parameters.Add(prmstatushistorynr)

						Dim prmErrorCode As SqlParameter = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode)
						cmdToExecute.Parameters.Add(prmErrorCode)

						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Open()
						Else
							If m_cpMainConnectionProvider.bIsTransactionPending Then
								cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
							End If
						End If

						' Fill reads the result set to its end before returning, and SqlClient
						' sets output parameters only after that, so the error code can be read on
						' the next line.
						adapter.Fill(resTable)
						m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
						If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
							Throw New Exception("Stored Procedure 'pr_Tempstatushistory_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
						End If

						' With zero rows the fields keep their earlier values and an empty table
						' is returned without an error; for example, an unknown history number
						' leaves iStatus unchanged.
						If resTable.Rows.Count > 0 Then
							' The key and the status are read without a DBNull check, so a NULL in
							' either column raises a cast exception that is wrapped like any other
							' failure.
							m_iStatushistorynr = CInt(resTable.Rows(0)("statushistorynr"))
							m_iStatus = CInt(resTable.Rows(0)("status"))
							' Each nullable column is tested for DBNull and mapped to the matching
							' Sql type's Null, so a later Update writes NULL back rather than a
							' zero or an empty value.
							If resTable.Rows(0)("mandantnr") Is System.DBNull.Value Then
								m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
							Else
								m_iMandantnr = CInt(resTable.Rows(0)("mandantnr"))
							End If
							If resTable.Rows(0)("aktiv") Is System.DBNull.Value Then
								m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
							Else
								m_bAktiv = CBool(resTable.Rows(0)("aktiv"))
							End If
							If resTable.Rows(0)("erstellt_am") Is System.DBNull.Value Then
								m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
							Else
								m_daErstellt_am = CDate(resTable.Rows(0)("erstellt_am"))
							End If
							If resTable.Rows(0)("mutiert_am") Is System.DBNull.Value Then
								m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
							Else
								m_daMutiert_am = CDate(resTable.Rows(0)("mutiert_am"))
							End If
							If resTable.Rows(0)("mutierer") Is System.DBNull.Value Then
								m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
							Else
								m_iMutierer = CInt(resTable.Rows(0)("mutierer"))
							End If
							If resTable.Rows(0)("dokumentid") Is System.DBNull.Value Then
								m_sDokumentid = System.Data.SqlTypes.SqlString.Null
							Else
								m_sDokumentid = CStr(resTable.Rows(0)("dokumentid"))
							End If
						End If

						' The table is returned even after the fields were loaded, so callers can
						' use either the fields or the raw row.
						Return resTable

					Catch ex As Exception
						Throw New Exception("clsTempstatushistory::SelectOne::Error occured.", ex)
					Finally
						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Close()
						End If
						cmdToExecute.Dispose()
						' The adapter holds the command and is disposed alongside it.
						adapter.Dispose()
					End Try
				End Function

				''' <summary>
				''' Takes no input values and returns every row the procedure yields as a table; the
				''' entity fields are left untouched.
				''' </summary>
				Public Overrides Function SelectAll() As DataTable
					Dim cmdToExecute As SqlCommand = New SqlCommand
					cmdToExecute.CommandText = "dbo.[pr_Tempstatushistory_SelectAll]"
					cmdToExecute.CommandType = CommandType.StoredProcedure

					Dim resTable As DataTable = New DataTable("Tempstatushistory")
					Dim adapter As New SqlDataAdapter(cmdToExecute)
					cmdToExecute.Connection = m_scoMainConnection

					Try
						Dim prmErrorCode As SqlParameter = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode)
						cmdToExecute.Parameters.Add(prmErrorCode)

						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Open()
						Else
							If m_cpMainConnectionProvider.bIsTransactionPending Then
								cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
							End If
						End If

						' The adapter opens a closed connection for the fill and closes it again,
						' but on the local path the connection was already opened above and is
						' closed in Finally.
						adapter.Fill(resTable)
						m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
						If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
							Throw New Exception("Stored Procedure 'pr_Tempstatushistory_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
						End If

						Return resTable

					Catch ex As Exception
						Throw New Exception("clsTempstatushistory::SelectAll::Error occured.", ex)
					Finally
						If (m_bMainConnectionIsCreatedLocal) Then
							m_scoMainConnection.Close()
						End If
						cmdToExecute.Dispose()
						adapter.Dispose()
					End Try
				End Function

			#End Region

			#Region "Properties"

				''' <summary>
				''' Required key; the setter refuses Null, so once a value is set, Null can no
				''' longer be assigned through this property.
				''' </summary>
				Public Property iStatushistorynr() As SqlInt32
					Get
						Return m_iStatushistorynr
					End Get
					Set(ByVal Value As SqlInt32)
						' Reports a Null value as ArgumentOutOfRangeException, naming the
						' property.
						If Value.IsNull Then
							Throw New ArgumentOutOfRangeException("iStatushistorynr", "iStatushistorynr can't be NULL")
						End If
						m_iStatushistorynr = Value
					End Set
				End Property

				''' <summary>
				''' Required like the key; SelectOne also assigns it straight from the row without a
				''' null check.
				''' </summary>
				Public Property iStatus() As SqlInt32
					Get
						Return m_iStatus
					End Get
					Set(ByVal Value As SqlInt32)
						If Value.IsNull Then
							Throw New ArgumentOutOfRangeException("iStatus", "iStatus can't be NULL")
						End If
						m_iStatus = Value
					End Set
				End Property

				''' <summary>
				''' This setter and the ones below accept Null without checks, which then reaches
				''' the procedures as a database NULL.
				''' </summary>
				Public Property iMandantnr() As SqlInt32
					Get
						Return m_iMandantnr
					End Get
					Set(ByVal Value As SqlInt32)
						m_iMandantnr = Value
					End Set
				End Property

				Public Property bAktiv() As SqlBoolean
					Get
						Return m_bAktiv
					End Get
					Set(ByVal Value As SqlBoolean)
						m_bAktiv = Value
					End Set
				End Property

				Public Property daErstellt_am() As SqlDateTime
					Get
						Return m_daErstellt_am
					End Get
					Set(ByVal Value As SqlDateTime)
						m_daErstellt_am = Value
					End Set
				End Property

				Public Property daMutiert_am() As SqlDateTime
					Get
						Return m_daMutiert_am
					End Get
					Set(ByVal Value As SqlDateTime)
						m_daMutiert_am = Value
					End Set
				End Property

				Public Property iMutierer() As SqlInt32
					Get
						Return m_iMutierer
					End Get
					Set(ByVal Value As SqlInt32)
						m_iMutierer = Value
					End Set
				End Property

				''' <summary>
				''' No length check is made here; the value is passed to the VarChar(22) parameter
				''' as it stands.
				''' </summary>
				Public Property sDokumentid() As SqlString
					Get
						Return m_sDokumentid
					End Get
					Set(ByVal Value As SqlString)
						m_sDokumentid = Value
					End Set
				End Property

			#End Region

		End Class

	End Namespace
