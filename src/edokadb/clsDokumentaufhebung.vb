' Maps rows of the dokumentaufhebung table to and from the database through stored procedures
' named pr_dokumentaufhebung_Insert, _Update, _Delete, _SelectOne and _SelectAll. Callers set the
' properties, then call one method, which binds the private fields as parameters, runs the
' procedure and reads back an @iErrorCode output parameter. Every method either opens and closes a
' connection it owns or runs on the base class's provider connection, joining that provider's
' pending transaction. SelectOne is the only method that writes results back into the fields;
' SelectAll returns rows without touching them.
Imports System
Imports System.data
Imports System.data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

	''' <summary>
	''' Connection, provider and error-code state come from clsDBInteractionBase; this class adds
	''' only the column fields and the procedure calls.
	''' </summary>
	Public Class clsDokumentaufhebung
		Inherits ElneVex.edokadb.clsDBInteractionBase


		#Region " Private Member vars for Properties"
		''' <summary>
		''' Each field holds one column value and is sent as the matching procedure parameter; a
		''' Null field is passed as a database NULL.
		''' </summary>
		Private m_bAktiv As SqlBoolean
		Private m_daErstellt_am As SqlDateTime
		Private m_daMutiert_am As SqlDateTime
		Private m_iMutierer As SqlInt32
		''' <summary>
		''' Key of the row, sent by Insert and used to pick the row in Update, Delete and SelectOne,
		''' so it must be set before any of those calls.
		''' </summary>
		Private m_iAufhebungnr As SqlInt32
		Private m_iFunktionnr As SqlInt32
		Private m_iDokumenttypnr As SqlInt32
		#End Region

		#Region " Construktor"
		Public Sub New()
			MyBase.New()
		End Sub
		#End Region

		#Region " Insert"
		''' <summary>
		''' Returns True only when the procedure reports error code 0; any other outcome ends in an
		''' exception, so the False path is never reached.
		''' </summary>
		Public Overrides Function Insert() As Boolean
			Dim scmCommand As New SqlCommand
			scmCommand.CommandText = "dbo.[pr_dokumentaufhebung_Insert]"
			scmCommand.CommandType = CommandType.StoredProcedure
			scmCommand.Connection = m_scoMainConnection

			Try
				' The key parameter is marked non-nullable and is input-only, so Insert never
				' generates the key: the caller supplies it through iAufhebungnr.
				scmCommand.Parameters.Add(New SqlParameter("@iaufhebungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iAufhebungnr))
				scmCommand.Parameters.Add(New SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumenttypnr))
				scmCommand.Parameters.Add(New SqlParameter("@ifunktionnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionnr))
				scmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
				scmCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
				scmCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
				scmCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
				' The current m_iErrorCode is passed only as the starting value; the procedure's
				' output replaces it after execution.
				scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				' A locally created connection is opened here and closed in Finally. A provider
				' connection is not opened here, so it must already be open, and it joins the
				' provider's transaction only while one is pending.
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				scmCommand.ExecuteNonQuery()
				' Reading the output parameter after ExecuteNonQuery is what makes a
				' procedure-level failure visible; without this check a nonzero code would pass
				' silently.
				m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
				If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
					Throw New Exception("Stored Procedure 'pr_dokumentaufhebung_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
				End If

				Return True

			Catch ex As Exception
				' Errors thrown in the Try, including the error-code exception, are caught here
				' and wrapped. For error code 5 the caller sees
				' "clsDokumentaufhebung::Insert::Error occured." with an inner exception reading
				' "...reported the ErrorCode: 5".
				Throw New Exception("clsDokumentaufhebung::Insert::Error occured.", ex)
			Finally
				' Only a connection this object created is closed, so a shared provider connection
				' stays open for the caller's transaction.
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Close()
				End If
				scmCommand.Dispose()
				scmCommand = Nothing
			End Try

		End Function

		#End Region

		#Region " Update"
		''' <summary>
		''' Sends every column field, so a field left Null overwrites the stored column with NULL
		''' rather than keeping the old value; loading the row with SelectOne first preserves it.
		''' </summary>
		Public Overrides Function Update() As Boolean
			Dim scmCommand As New SqlCommand
			scmCommand.CommandText = "dbo.[pr_dokumentaufhebung_Update]"
			scmCommand.CommandType = CommandType.StoredProcedure
			scmCommand.Connection = m_scoMainConnection

			Try
				scmCommand.Parameters.Add(New SqlParameter("@iaufhebungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iAufhebungnr))
				scmCommand.Parameters.Add(New SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumenttypnr))
				scmCommand.Parameters.Add(New SqlParameter("@ifunktionnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iFunktionnr))
				scmCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
				scmCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
				scmCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
				scmCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
				scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				scmCommand.ExecuteNonQuery()
				m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
				If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
					Throw New Exception("Stored Procedure 'pr_dokumentaufhebung_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
				End If

				Return True

			Catch ex As Exception
				Throw New Exception("clsDokumentaufhebung::Update::Error occured.", ex)
			Finally
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Close()
				End If
				scmCommand.Dispose()
				scmCommand = Nothing
			End Try

		End Function

		#End Region

		#Region " Delete"
		''' <summary>
		''' Needs only the key; the other fields are ignored and keep their values after the delete.
		''' </summary>
		Public Overrides Function Delete() As Boolean
			Dim scmCommand As New SqlCommand
			scmCommand.CommandText = "dbo.[pr_dokumentaufhebung_Delete]"
			scmCommand.CommandType = CommandType.StoredProcedure
			scmCommand.Connection = m_scoMainConnection

			Try
				scmCommand.Parameters.Add(New SqlParameter("@iaufhebungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iAufhebungnr))
				scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				scmCommand.ExecuteNonQuery()
				m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
				If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
					Throw New Exception("Stored Procedure 'pr_dokumentaufhebung_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
				End If

				Return True

			Catch ex As Exception
				Throw New Exception("clsDokumentaufhebung::Delete::Error occured.", ex)
			Finally
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Close()
				End If
				scmCommand.Dispose()
				scmCommand = Nothing
			End Try

		End Function

		#End Region

		#Region " SelectOne"
		''' <summary>
		''' Fills a table with the row matching iAufhebungnr, checks the error code, then copies the
		''' first row into the fields and returns the table.
		''' </summary>
		Public Overrides Function SelectOne() As DataTable
			Dim scmCommand As New SqlCommand
			scmCommand.CommandText = "dbo.[pr_dokumentaufhebung_SelectOne]"
			scmCommand.CommandType = CommandType.StoredProcedure
			' The table is named after the entity, so callers can tell tables from this class
			' apart by name.
			Dim dt As New DataTable("dokumentaufhebung")
			Dim da As New SqlDataAdapter(scmCommand)
			scmCommand.Connection = m_scoMainConnection

			Try
				scmCommand.Parameters.Add(New SqlParameter("@iaufhebungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iAufhebungnr))
				scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' The output parameter is read only after Fill, because its value is available
				' once the procedure's results have been consumed.
				da.Fill(dt)
				m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
				If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
					Throw New Exception("Stored Procedure 'pr_dokumentaufhebung_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
				End If
				' With no matching row the table is returned empty and every field keeps whatever
				' value it had before the call.
				If dt.Rows.Count > 0 Then
					' The key column is converted without a DBNull check, so a NULL key in the
					' result would raise an exception, which is then wrapped like any other error.
					m_iAufhebungnr = CInt(dt.Rows(0)("aufhebungnr"))
					' Each nullable column maps DBNull to the SqlTypes Null value, so a NULL read
					' here is sent back as NULL by a later Update.
					If dt.Rows(0)("dokumenttypnr") Is System.DBNull.Value Then
						m_iDokumenttypnr = SqlInt32.Null
					Else
						m_iDokumenttypnr = CInt(dt.Rows(0)("dokumenttypnr"))
					End If
					If dt.Rows(0)("funktionnr") Is System.DBNull.Value Then
						m_iFunktionnr = SqlInt32.Null
					Else
						m_iFunktionnr = CInt(dt.Rows(0)("funktionnr"))
					End If
					If dt.Rows(0)("erstellt_am") Is System.DBNull.Value Then
						m_daErstellt_am = SqlDateTime.Null
					Else
						' The DateTime is converted to SqlDateTime when assigned to the field.
						m_daErstellt_am = CType(dt.Rows(0)("erstellt_am"), DateTime)
					End If
					If dt.Rows(0)("mutiert_am") Is System.DBNull.Value Then
						m_daMutiert_am = SqlDateTime.Null
					Else
						m_daMutiert_am = CType(dt.Rows(0)("mutiert_am"), DateTime)
					End If
					If dt.Rows(0)("mutierer") Is System.DBNull.Value Then
						m_iMutierer = SqlInt32.Null
					Else
						m_iMutierer = CInt(dt.Rows(0)("mutierer"))
					End If
					If dt.Rows(0)("aktiv") Is System.DBNull.Value Then
						m_bAktiv = SqlBoolean.Null
					Else
						m_bAktiv = CBool(dt.Rows(0)("aktiv"))
					End If
				End If
				' The table is returned even though the fields were already loaded, so callers can
				' use either.
				Return dt

			Catch ex As Exception
				Throw New Exception("clsDokumentaufhebung::SelectOne::Error occured.", ex)
			Finally
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Close()
				End If
				scmCommand.Dispose()
				scmCommand = Nothing
				da.Dispose()
				da = Nothing
			End Try

		End Function

		#End Region

		#Region " Select All"
		''' <summary>
		''' Returns all rows from the procedure; the column fields and the key are left unchanged.
		''' </summary>
		Public Overrides Function SelectAll() As DataTable
			Dim scmCommand As New SqlCommand
			scmCommand.CommandText = "dbo.[pr_dokumentaufhebung_SelectAll]"
			scmCommand.CommandType = CommandType.StoredProcedure
			Dim dt As New DataTable("dokumentaufhebung")
			Dim da As New SqlDataAdapter(scmCommand)
			scmCommand.Connection = m_scoMainConnection

			Try
				scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				' The error code is read after Fill; a nonzero code throws, and the filled table
				' is discarded.
				da.Fill(dt)
				m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
				If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
					Throw New Exception("Stored Procedure 'pr_dokumentaufhebung_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
				End If

				' An empty table is a valid result when the procedure finds no rows and reports
				' code 0.
				Return dt
			Catch ex As Exception
				Throw New Exception("clsDokumentaufhebung::SelectAll::Error occured.", ex)
			Finally
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Close()
				End If
				scmCommand.Dispose()
				scmCommand = Nothing
				da.Dispose()
				da = Nothing
			End Try
		End Function
		#End Region


		#Region " Properties"
		''' <summary>
		''' This is the only property that rejects Null, which keeps the non-nullable key parameter
		''' from receiving NULL through the property.
		''' </summary>
		Public Property iAufhebungnr() As SqlInt32
			Get
				Return m_iAufhebungnr
			End Get
			Set (ByVal Value As SqlInt32)
				' The ArgumentOutOfRangeException is thrown before assignment, so the field keeps
				' its previous value.
				If Value.IsNull = True Then
					Throw New ArgumentOutOfRangeException("iAufhebungnr", "iAufhebungnr can't be NULL")
				End If
				m_iAufhebungnr = Value
			End Set
		End Property

		''' <summary>
		''' Accepts Null, which Insert and Update then send as a database NULL for this column.
		''' </summary>
		Public Property iDokumenttypnr() As SqlInt32
			Get
				Return m_iDokumenttypnr
			End Get
			Set (ByVal Value As SqlInt32)
				m_iDokumenttypnr = Value
			End Set
		End Property

		Public Property iFunktionnr() As SqlInt32
			Get
				Return m_iFunktionnr
			End Get
			Set (ByVal Value As SqlInt32)
				m_iFunktionnr = Value
			End Set
		End Property

		Public Property daErstellt_am() As SqlDateTime
			Get
				Return m_daErstellt_am
			End Get
			Set (ByVal Value As SqlDateTime)
				m_daErstellt_am = Value
			End Set
		End Property

		Public Property daMutiert_am() As SqlDateTime
			Get
				Return m_daMutiert_am
			End Get
			Set (ByVal Value As SqlDateTime)
				m_daMutiert_am = Value
			End Set
		End Property

		Public Property iMutierer() As SqlInt32
			Get
				Return m_iMutierer
			End Get
			Set (ByVal Value As SqlInt32)
				m_iMutierer = Value
			End Set
		End Property

		''' <summary>
		''' Maps to a bit column; Null is kept distinct from False and sent as NULL.
		''' </summary>
		Public Property bAktiv() As SqlBoolean
			Get
				Return m_bAktiv
			End Get
			Set (ByVal Value As SqlBoolean)
				m_bAktiv = Value
			End Set
		End Property

		#End Region

	End Class
End Namespace
