' Maps one row of a document-package table onto typed fields and moves it to and from SQL Server
' through five stored procedures: insert, update, delete, single-row select and full select.
' Callers set the properties and then call a method. Insert and Update send every field, Delete
' and SelectOne send only the key, and SelectOne copies the first returned row back into the
' fields. Each method uses the inherited connection, opening and closing it only when the base
' class marks it as locally created, and otherwise joining the provider's transaction when one is
' pending. Each procedure reports through an @iErrorCode output, and a nonzero code or any ADO.NET
' failure reaches the caller as a wrapped exception.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.SqlTypes
Imports EDOKALib.Common.DBUtility

Namespace edokadb
''' <summary>
''' Holds one package record in SqlTypes fields so that database NULL stays distinct from zero,
''' false or empty. The connection, its provider and the last error code are inherited from the base
''' class and shared by all five database methods.
''' </summary>
Public Class clsEdex_dokumentpaket
		Inherits clsDBInteractionBase


		#Region "Class Member Declarations"
			''' <summary>
			''' Bit flags. SqlBoolean.Null stands for a NULL column and goes out as NULL in Insert
			''' and Update.
			''' </summary>
			Private m_bAktiv,m_bIndividuelles_dp As SqlBoolean
			Private m_daErstellt_am,m_daMutiert_am As SqlDateTime
			''' <summary>
			''' Binary payload sent as an Image parameter. Its length sets that parameter's size in
			''' Insert and Update.
			''' </summary>
			Private m_blobDpbeschreibung As SqlBinary
			''' <summary>
			''' m_iDokumentpaketnr is the key that every procedure except SelectAll receives. Until
			''' it is set, it holds the SqlInt32 default, which is NULL.
			''' </summary>
			Private m_iSort,m_iMutierer,m_iMandantnr,m_iDokumentpaketnr,m_iOwner,m_iDokumentartnr As SqlInt32
			''' <summary>
			''' Text columns, sent as VarChar parameters of size 50, 50 and 1024 respectively.
			''' </summary>
			Private m_sWichtigehinweise,m_sBeschreibung,m_sBezeichnung As SqlString
		#End Region


		#Region "Constructor"

			''' <summary>
			''' Only runs the base constructor. Every field keeps its SqlTypes default, which is
			''' NULL, until a property setter or SelectOne assigns it.
			''' </summary>
			Public Sub New()
				MyBase.New()
			End Sub

		#End Region


		#Region "Insert Method"

			''' <summary>
			''' Sends all fourteen fields plus the error-code output to the insert procedure and
			''' returns True when the procedure reports code 0. The key travels as an ordinary
			''' input, so the caller must set iDokumentpaketnr before calling.
			''' </summary>
			Public Overrides Function Insert() As Boolean
				Dim cmdToExecute As SqlCommand = New SqlCommand

				cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaket_Insert]"
				cmdToExecute.CommandType = CommandType.StoredProcedure
				cmdToExecute.Connection = m_scoMainConnection

				Try
					' The key parameter is declared non-nullable through the False argument,
					' unlike every other input in this method.
					cmdToExecute.Parameters.Add(New SqlParameter("@idokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketnr))
					cmdToExecute.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
					cmdToExecute.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
					cmdToExecute.Parameters.Add(New SqlParameter("@iowner", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iOwner))
					cmdToExecute.Parameters.Add(New SqlParameter("@bindividuelles_dp", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bIndividuelles_dp))
					' The Image parameter's size follows the payload. For example, a 3-byte blob
					' gives size 3, while a NULL blob gives 0 and is sent as NULL.
					Dim iDpbeschreibung As Integer = 0
					If m_blobDpbeschreibung.IsNull = False Then
						iDpbeschreibung = m_blobDpbeschreibung.Length
					End If
					cmdToExecute.Parameters.Add(New SqlParameter("@blobdpbeschreibung", SqlDbType.Image, iDpbeschreibung, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobDpbeschreibung))
					cmdToExecute.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumentartnr))
					cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
					cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
					cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
					cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
					cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
					cmdToExecute.Parameters.Add(New SqlParameter("@swichtigehinweise", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sWichtigehinweise))
					cmdToExecute.Parameters.Add(New SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iSort))
					' Output slot for the procedure's status. The current m_iErrorCode is only its
					' starting value and is replaced after execution.
					cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

					' A locally created connection is opened here and closed in Finally. A
					' provider's connection is left as the provider manages it, and the command
					' joins the provider's transaction only when one is pending, so calls made
					' between begin and commit run inside that transaction.
					If m_bMainConnectionIsCreatedLocal = True Then
						m_scoMainConnection.Open()
					Else
						If m_cpMainConnectionProvider.bIsTransactionPending = True Then
							cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
						End If
					End If

					cmdToExecute.ExecuteNonQuery()

					' Copying the output back into the inherited field lets callers read the last
					' code even after the exception below is thrown.
					Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
					' Any nonzero code, for example 5, raises an exception whose message ends in
					' 5. The Catch below wraps it, so callers see the method-tagged message with
					' this one as InnerException.
					If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
						Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaket_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
					End If

					Return True

				Catch objException As Exception
					' some error occured. Bubble it to caller and encapsulate Exception object
					Throw New Exception("clsEdex_dokumentpaket::Insert::Error occured.", objException)
				Finally
					' Close connection.
					If m_bMainConnectionIsCreatedLocal = True Then
						' Runs on both success and failure, so a locally opened connection does
						' not stay open after the call.
						m_scoMainConnection.Close()
					End If
					' Disposing the command leaves a provider-owned connection and its transaction
					' untouched.
					cmdToExecute.Dispose()
				End Try

			End Function

		#End Region


		#Region "Update Method"

			''' <summary>
			''' Uses the same parameter set and flow as Insert, aimed at the update procedure. The
			''' key selects the row, and every other field is written exactly as currently held, so
			''' fields never set go out as NULL.
			''' </summary>
			Public Overrides Function Update() As Boolean
				Dim cmdToExecute As SqlCommand = New SqlCommand

				cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaket_Update]"
				cmdToExecute.CommandType = CommandType.StoredProcedure
				' Use base class' connection object.
				cmdToExecute.Connection = m_scoMainConnection

				Try

					' The key is non-nullable here as well, and its property setter rejects NULL
					' before it can reach this point.
					cmdToExecute.Parameters.Add(New SqlParameter("@idokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketnr))
					cmdToExecute.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
					cmdToExecute.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
					cmdToExecute.Parameters.Add(New SqlParameter("@iowner", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iOwner))
					cmdToExecute.Parameters.Add(New SqlParameter("@bindividuelles_dp", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bIndividuelles_dp))
					' Sizes the Image parameter as in Insert: the blob's byte count, or 0 when the
					' blob is NULL.
					Dim iDpbeschreibung As Integer = 0
					If m_blobDpbeschreibung.IsNull = False Then
						iDpbeschreibung = m_blobDpbeschreibung.Length
					End If
					cmdToExecute.Parameters.Add(New SqlParameter("@blobdpbeschreibung", SqlDbType.Image, iDpbeschreibung, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_blobDpbeschreibung))
					cmdToExecute.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumentartnr))
					cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
					cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
					cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
					cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
					cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
					cmdToExecute.Parameters.Add(New SqlParameter("@swichtigehinweise", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sWichtigehinweise))
					cmdToExecute.Parameters.Add(New SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iSort))
					cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

					' Uses the same connection rule as Insert. Opening happens only after all
					' parameters are bound, so a failure while building them never leaves a local
					' connection open.
					If m_bMainConnectionIsCreatedLocal = True Then
						m_scoMainConnection.Open()
					Else
						If m_cpMainConnectionProvider.bIsTransactionPending = True Then
							cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
						End If
					End If

					cmdToExecute.ExecuteNonQuery()

					' The status is read only after ExecuteNonQuery returns, because output
					' parameter values are filled in once execution completes.
					Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
					If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
						Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaket_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
					End If

					Return True

				Catch objException As Exception
					' some error occured. Bubble it to caller and encapsulate Exception object
					Throw New Exception("clsEdex_dokumentpaket::Update::Error occured.", objException)
				Finally
					' Closes only what this method opened. A provider's connection stays open for
					' the provider's later calls.
					If m_bMainConnectionIsCreatedLocal = True Then
						m_scoMainConnection.Close()
					End If
					cmdToExecute.Dispose()
				End Try

			End Function

		#End Region


		#Region "Delete Method"

			''' <summary>
			''' Sends only the key. The other fields are neither read nor cleared, so the object
			''' still holds the deleted row's values afterwards.
			''' </summary>
			Public Overrides Function Delete() As Boolean
				Dim cmdToExecute As SqlCommand = New SqlCommand

				cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaket_Delete]"
				cmdToExecute.CommandType = CommandType.StoredProcedure
				cmdToExecute.Connection = m_scoMainConnection

				Try

					' Only iDokumentpaketnr matters for this call, so the other properties may
					' hold anything.
					cmdToExecute.Parameters.Add(New SqlParameter("@idokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketnr))
					cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

					If m_bMainConnectionIsCreatedLocal = True Then
						m_scoMainConnection.Open()
					Else
						If m_cpMainConnectionProvider.bIsTransactionPending = True Then
							cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
						End If
					End If

					cmdToExecute.ExecuteNonQuery()

					' A nonzero code surfaces as an exception wrapped by the Catch below, the same
					' as in Insert and Update.
					Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
					If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
						Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaket_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
					End If

					Return True

				Catch objException As Exception
					' some error occured. Bubble it to caller and encapsulate Exception object
					Throw New Exception("clsEdex_dokumentpaket::Delete::Error occured.", objException)
				Finally
					If m_bMainConnectionIsCreatedLocal = True Then
						m_scoMainConnection.Close()
					End If
					cmdToExecute.Dispose()
				End Try

			End Function

		#End Region


		#Region "SelectOne Method"

		''' <summary>
		''' Fetches the row for the current key into a DataTable, copies the first row into the
		''' fields, and returns the table so callers also get the raw columns.
		''' </summary>
		Public Overrides Function SelectOne() As DataTable
			Dim cmdToExecute As SqlCommand = New SqlCommand
			cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaket_SelectOne]"
			cmdToExecute.CommandType = CommandType.StoredProcedure

			' The adapter wraps the command object itself, so parameters added afterwards are
			' still used when Fill runs.
			Dim resultTable As DataTable = New DataTable("edex_dokumentpaket")
			Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
			cmdToExecute.Connection = m_scoMainConnection
			Try
				' Here the key is the only input. A NULL key is sent as NULL and simply matches
				' what the procedure does with it.
				cmdToExecute.Parameters.Add(New SqlParameter("@idokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentpaketnr))
				cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' Fill opens a closed connection itself and reads the whole result set before
				' returning. Only after that does the @iErrorCode output hold its value.
				adapter.Fill(resultTable)

				Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaket_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
				End If

				' With zero rows, the fields keep their previous values and an empty table comes
				' back, so callers check Rows.Count to detect a missing key.
				If resultTable.Rows.Count > 0 Then
					' The key column is cast without a DBNull check. Every column below maps
					' DBNull to the matching SqlTypes Null and otherwise converts the raw value
					' implicitly into the SqlTypes field.
					m_iDokumentpaketnr = CType(resultTable.Rows(0)("dokumentpaketnr"), Integer)
					If resultTable.Rows(0)("bezeichnung") Is DBNull.Value Then
						m_sBezeichnung = SqlString.Null
					Else
						m_sBezeichnung = CType(resultTable.Rows(0)("bezeichnung"), String)
					End If
					If resultTable.Rows(0)("beschreibung") Is DBNull.Value Then
						m_sBeschreibung = SqlString.Null
					Else
						m_sBeschreibung = CType(resultTable.Rows(0)("beschreibung"), String)
					End If
					If resultTable.Rows(0)("owner") Is DBNull.Value Then
						m_iOwner = SqlInt32.Null
					Else
						m_iOwner = CType(resultTable.Rows(0)("owner"), Integer)
					End If
					If resultTable.Rows(0)("individuelles_dp") Is DBNull.Value Then
						m_bIndividuelles_dp = SqlBoolean.Null
					Else
						m_bIndividuelles_dp = CType(resultTable.Rows(0)("individuelles_dp"), Boolean)
					End If
					If resultTable.Rows(0)("dpbeschreibung") Is DBNull.Value Then
						m_blobDpbeschreibung = SqlBinary.Null
					Else
						' The byte array becomes the SqlBinary field, so a later Insert or Update
						' sends the same payload length back.
						m_blobDpbeschreibung = CType(resultTable.Rows(0)("dpbeschreibung"), Byte())
					End If
					If resultTable.Rows(0)("dokumentartnr") Is DBNull.Value Then
						m_iDokumentartnr = SqlInt32.Null
					Else
						m_iDokumentartnr = CType(resultTable.Rows(0)("dokumentartnr"), Integer)
					End If
					If resultTable.Rows(0)("erstellt_am") Is DBNull.Value Then
						m_daErstellt_am = SqlDateTime.Null
					Else
						m_daErstellt_am = CType(resultTable.Rows(0)("erstellt_am"), DateTime)
					End If
					If resultTable.Rows(0)("mutiert_am") Is DBNull.Value Then
						m_daMutiert_am = SqlDateTime.Null
					Else
						m_daMutiert_am = CType(resultTable.Rows(0)("mutiert_am"), DateTime)
					End If
					If resultTable.Rows(0)("mandantnr") Is DBNull.Value Then
						m_iMandantnr = SqlInt32.Null
					Else
						m_iMandantnr = CType(resultTable.Rows(0)("mandantnr"), Integer)
					End If
					If resultTable.Rows(0)("aktiv") Is DBNull.Value Then
						m_bAktiv = SqlBoolean.Null
					Else
						m_bAktiv = CType(resultTable.Rows(0)("aktiv"), Boolean)
					End If
					If resultTable.Rows(0)("mutierer") Is DBNull.Value Then
						m_iMutierer = SqlInt32.Null
					Else
						m_iMutierer = CType(resultTable.Rows(0)("mutierer"), Integer)
					End If
					If resultTable.Rows(0)("wichtigehinweise") Is DBNull.Value Then
						m_sWichtigehinweise = SqlString.Null
					Else
						m_sWichtigehinweise = CType(resultTable.Rows(0)("wichtigehinweise"), String)
					End If
					If resultTable.Rows(0)("sort") Is DBNull.Value Then
						m_iSort = SqlInt32.Null
					Else
						m_iSort = CType(resultTable.Rows(0)("sort"), Integer)
					End If
				End If
				' Callers get the filled table even though the fields have already been loaded
				' from its first row.
				Return resultTable
			Catch objException As Exception
				' some error occured. Bubble it to caller and encapsulate Exception object
				Throw New Exception("clsEdex_dokumentpaket::SelectOne::Error occured.", objException)
			Finally
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Close()
				End If
				cmdToExecute.Dispose()
				' The adapter is disposed after the command. Neither affects the returned
				' DataTable, which holds its own copy of the rows.
				adapter.Dispose()
			End Try
		End Function

		#End Region


		#Region "SelectAll Method"

		''' <summary>
		''' Returns every row the procedure yields without touching any field, including the key.
		''' Connection, transaction and error-code handling match SelectOne.
		''' </summary>
		Public Overrides Function SelectAll() As DataTable
			Dim cmdToExecute As SqlCommand = New SqlCommand
			cmdToExecute.CommandText = "dbo.[edex_pr_edex_dokumentpaket_SelectAll]"
			cmdToExecute.CommandType = CommandType.StoredProcedure

			Dim resultTable As DataTable = New DataTable("edex_dokumentpaket")
			Dim adapter As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
			cmdToExecute.Connection = m_scoMainConnection
			Try
				' The error code is the only parameter. The procedure takes no filter from this
				' object.
				cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' Fill consumes the result set first, which is required before the output
				' parameter below can be read.
				adapter.Fill(resultTable)

				' A nonzero status discards the filled table and throws instead, with the same
				' wrapping as the other methods.
				Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))
				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'edex_pr_edex_dokumentpaket_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
				End If

				Return resultTable
			Catch objException As Exception
				' some error occured. Bubble it to caller and encapsulate Exception object
				Throw New Exception("clsEdex_dokumentpaket::SelectAll::Error occured.", objException)
			Finally
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Close()
				End If
				cmdToExecute.Dispose()
				' Disposal happens in Finally, so it also runs when the error-code check throws.
				adapter.Dispose()
			End Try
		End Function

		#End Region


		#Region "Public Properties"

			''' <summary>
			''' The only property that rejects NULL, since the procedures use this value as the key.
			''' For example, setting SqlInt32.Null throws ArgumentOutOfRangeException and leaves the
			''' previous key in place.
			''' </summary>
			Public Property iDokumentpaketnr() As SqlInt32
				Get
					Return m_iDokumentpaketnr
				End Get
				Set
					If (value.IsNull = True) Then
						Throw New ArgumentOutOfRangeException("iDokumentpaketnr", "iDokumentpaketnr can't be NULL")
					Else
						m_iDokumentpaketnr = value
					End If
				End Set
			End Property

			''' <summary>
			''' This setter and every one below store the given value without checks, NULL included.
			''' Insert and Update then send it as is.
			''' </summary>
			Public Property sBezeichnung() As SqlString
				Get
					Return m_sBezeichnung
				End Get
				Set
					m_sBezeichnung = value
				End Set
			End Property

			Public Property sBeschreibung() As SqlString
				Get
					Return m_sBeschreibung
				End Get
				Set
					m_sBeschreibung = value
				End Set
			End Property

			''' <summary>
			''' Owner number, read back by SelectOne from the owner column, with NULL kept as
			''' SqlInt32.Null.
			''' </summary>
			Public Property iOwner() As SqlInt32
				Get
					Return m_iOwner
				End Get
				Set
					m_iOwner = value
				End Set
			End Property

			Public Property bIndividuelles_dp() As SqlBoolean
				Get
					Return m_bIndividuelles_dp
				End Get
				Set
					m_bIndividuelles_dp = value
				End Set
			End Property

			''' <summary>
			''' Setting NULL makes Insert and Update send a NULL Image parameter of size 0. Any
			''' other value sets the size to its byte count.
			''' </summary>
			Public Property blobDpbeschreibung() As SqlBinary
				Get
					Return m_blobDpbeschreibung
				End Get
				Set
					m_blobDpbeschreibung = value
				End Set
			End Property

			Public Property iDokumentartnr() As SqlInt32
				Get
					Return m_iDokumentartnr
				End Get
				Set
					m_iDokumentartnr = value
				End Set
			End Property

			''' <summary>
			''' Not filled automatically. Insert and Update send whatever the caller set, so leaving
			''' it unset writes NULL.
			''' </summary>
			Public Property daErstellt_am() As SqlDateTime
				Get
					Return m_daErstellt_am
				End Get
				Set
					m_daErstellt_am = value
				End Set
			End Property

			''' <summary>
			''' Like daErstellt_am, this is never stamped by this class. The caller supplies it
			''' before Update.
			''' </summary>
			Public Property daMutiert_am() As SqlDateTime
				Get
					Return m_daMutiert_am
				End Get
				Set
					m_daMutiert_am = value
				End Set
			End Property

			''' <summary>
			''' Mandant number, stored unchecked and sent as an Int parameter by Insert and Update.
			''' </summary>
			Public Property iMandantnr() As SqlInt32
				Get
					Return m_iMandantnr
				End Get
				Set
					m_iMandantnr = value
				End Set
			End Property

			''' <summary>
			''' Active flag. A NULL value here is distinct from False and is sent as NULL.
			''' </summary>
			Public Property bAktiv() As SqlBoolean
				Get
					Return m_bAktiv
				End Get
				Set
					m_bAktiv = value
				End Set
			End Property

			''' <summary>
			''' Mutierer number, kept alongside daMutiert_am and likewise set only by the caller or
			''' by SelectOne.
			''' </summary>
			Public Property iMutierer() As SqlInt32
				Get
					Return m_iMutierer
				End Get
				Set
					m_iMutierer = value
				End Set
			End Property

			''' <summary>
			''' Backs the 1024-size VarChar parameter, the widest text field in this class.
			''' </summary>
			Public Property sWichtigehinweise() As SqlString
				Get
					Return m_sWichtigehinweise
				End Get
				Set
					m_sWichtigehinweise = value
				End Set
			End Property

			''' <summary>
			''' Sort value, stored and sent like the other integers, with NULL allowed.
			''' </summary>
			Public Property iSort() As SqlInt32
				Get
					Return m_iSort
				End Get
				Set
					m_iSort = value
				End Set
			End Property

		#End Region

	End Class
End Namespace
