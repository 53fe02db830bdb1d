' Maps one rolle_sysadminfunktion row onto stored-procedure calls. The class holds the row's
' column values in SqlTypes fields. Each command method copies the fields it needs into
' parameters, runs one dbo.pr_rolle_sysadminfunktion_* procedure and checks its @iErrorCode
' output. Callers set properties and then call Insert, Update, Delete or an UpdateAll method;
' SelectOne works the other way, loading the fields from the first returned row, while the
' SelectAll variants only return a DataTable. Every method shares one connection pattern: it opens
' and closes the connection itself when it was created locally, otherwise it joins the provider's
' pending transaction.
Imports ElneVex.UtilityLibrary

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

	''' <summary>
	''' One instance stands for one row; the SqlTypes fields keep database NULL apart from zero or
	''' False, so a field that was never set stays Null and goes to the procedure as NULL.
	''' </summary>
	Public Class clsRolle_sysadminfunktion
		Inherits clsDBInteractionBase

		''' <summary>
		''' Column values of the row: SelectOne overwrites them from the database, while Insert and
		''' Update send them exactly as they stand.
		''' </summary>
		Private m_bAktiv As SqlBoolean
		Private m_daMutiert_am As SqlDateTime
		Private m_daErstellt_am As SqlDateTime

		''' <summary>
		''' The Old fields are used only by the UpdateAll methods, which send them next to the
		''' current value; no select fills them and Insert, Update and Delete don't send them.
		''' </summary>
		Private m_iRollenr As SqlInt32
		Private m_iRollenrOld As SqlInt32
		Private m_iMandant As SqlInt32
		Private m_iSysadminfnktnr As SqlInt32
		Private m_iSysadminfnktnrOld As SqlInt32

		''' <summary>
		''' Key of the row: Insert, Update, Delete and SelectOne all send it, and its property
		''' setter refuses Null.
		''' </summary>
		Private m_iRolle_sysadminfnktnr As SqlInt32
		Private m_iMutierer As SqlInt32

#Region "Constructor/Destructor"
		''' <summary>
		''' Leaves every field at its Null default until properties or SelectOne fill them.
		''' </summary>
		Sub New()
		End Sub
#End Region


#Region "Overrides"

		''' <summary>
		''' Sends every column field, key included, to the insert procedure; it returns True on
		''' success and throws otherwise, so the Boolean is never False. Example: with only iRollenr
		''' = 5 and iMandant = 1 set, the other six inputs go out as NULL.
		''' </summary>
		Overrides Function Insert() As Boolean

			Dim cmdInsert As SqlCommand = New SqlCommand

			cmdInsert.CommandText = "dbo.[pr_rolle_sysadminfunktion_Insert]"
			cmdInsert.CommandType = CommandType.StoredProcedure

			' The command uses the shared connection; it is opened below only when this object
			' owns it.
			cmdInsert.Connection = m_scoMainConnection

			Try
				' The arguments after the direction are nullability, precision, scale, source
				' column and row version; precision 10 and scale 0 match SQL int, and the last two
				' only matter to a DataAdapter update, not to a command run directly.
				cmdInsert.Parameters.Add(New SqlParameter("@irolle_sysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_sysadminfnktnr))
				cmdInsert.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
				' Precision 23 and scale 3 are the fixed values of SQL datetime, whose storage
				' size is 8 bytes.
				cmdInsert.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
				cmdInsert.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
				cmdInsert.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
				cmdInsert.Parameters.Add(New SqlParameter("@isysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSysadminfnktnr))
				cmdInsert.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
				cmdInsert.Parameters.Add(New SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandant))

				' Output slot for the procedure's status; its starting value is not sent, the
				' procedure supplies the value read back after execution.
				cmdInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				' When this object created the connection it must open it here; the Finally block
				' closes it again, so each call opens and closes exactly once.
				If m_bMainConnectionIsCreatedLocal = True Then
					m_scoMainConnection.Open()
				Else
					' On a provider-owned connection nothing opens it here, so it has to be open
					' already; and while a transaction is active, SqlClient refuses to run a
					' command that isn't enlisted in it.
					If m_cpMainConnectionProvider.bIsTransactionPending = True Then
						cmdInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				cmdInsert.ExecuteNonQuery()

				' The status is stored in the shared m_iErrorCode, so callers can still read the
				' last code after the call returns or throws.
				m_iErrorCode = New SqlInt32(CInt(CType(cmdInsert.Parameters("@iErrorCode").Value, SqlInt32)))

				' Any code other than 0 counts as failure; the exception thrown here is caught
				' just below and wrapped again, so the code ends up in the inner exception's
				' message.
				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (True)
			Catch ex As Exception
				' Every failure, from SqlClient or from a status code, is wrapped with the class
				' and method name, and the original is kept as InnerException.
				Throw New Exception("clsRolle_sysadminfunktion::Insert::Error occured." & ex.Message, ex)
			Finally
				' Runs on success and on failure alike, so a locally owned connection is never
				' left open; a provider-owned one stays open for the next command.
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdInsert.Dispose()
			End Try

		End Function

		Overrides Function Update() As Boolean

			Dim cmdUpdate As SqlCommand = New SqlCommand

			cmdUpdate.CommandText = "dbo.[pr_rolle_sysadminfunktion_Update]"
			cmdUpdate.CommandType = CommandType.StoredProcedure

			cmdUpdate.Connection = m_scoMainConnection

			Try
				' The same eight inputs as Insert, in the same order; a new column has to be added
				' here, in Insert and in the SelectOne mapping.
				cmdUpdate.Parameters.Add(New SqlParameter("@irolle_sysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_sysadminfnktnr))
				cmdUpdate.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
				cmdUpdate.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
				cmdUpdate.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
				cmdUpdate.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
				cmdUpdate.Parameters.Add(New SqlParameter("@isysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSysadminfnktnr))
				cmdUpdate.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
				cmdUpdate.Parameters.Add(New SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandant))

				cmdUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				cmdUpdate.ExecuteNonQuery()

				m_iErrorCode = New SqlInt32(CInt(CType(cmdUpdate.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_Update' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (True)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::Update::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdUpdate.Dispose()
			End Try

		End Function


		''' <summary>
		''' Unlike Update, sends no key and no other column, only the current and the Old
		''' sysadminfnktnr value, and leaves to the procedure which rows change. Set
		''' iSysadminfnktnrOld first, because nothing in this class fills it. Example:
		''' iSysadminfnktnr = 7 and iSysadminfnktnrOld = 3 send 7 and 3.
		''' </summary>
		Function UpdateAllWsysadminfnktnrLogic() As Boolean

			Dim cmdUpdateAllWsysadminfnktnrLogic As SqlCommand = New SqlCommand

			cmdUpdateAllWsysadminfnktnrLogic.CommandText = "dbo.[pr_rolle_sysadminfunktion_UpdateAllWsysadminfnktnrLogic]"
			cmdUpdateAllWsysadminfnktnrLogic.CommandType = CommandType.StoredProcedure

			cmdUpdateAllWsysadminfnktnrLogic.Connection = m_scoMainConnection

			Try
				cmdUpdateAllWsysadminfnktnrLogic.Parameters.Add(New SqlParameter("@isysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSysadminfnktnr))
				' A Null Old value is passed on as NULL; it is not replaced or checked here.
				cmdUpdateAllWsysadminfnktnrLogic.Parameters.Add(New SqlParameter("@isysadminfnktnrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSysadminfnktnrOld))

				cmdUpdateAllWsysadminfnktnrLogic.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdUpdateAllWsysadminfnktnrLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				cmdUpdateAllWsysadminfnktnrLogic.ExecuteNonQuery()

				m_iErrorCode = New SqlInt32(CInt(CType(cmdUpdateAllWsysadminfnktnrLogic.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_UpdateAllWsysadminfnktnrLogic' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (True)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::UpdateAllWsysadminfnktnrLogic::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdUpdateAllWsysadminfnktnrLogic.Dispose()
			End Try

		End Function

		''' <summary>
		''' Counterpart of UpdateAllWsysadminfnktnrLogic for rollenr: only iRollenr and iRollenrOld
		''' are sent. iRollenrOld must be set by the caller beforehand.
		''' </summary>
		Function UpdateAllWrollenrLogic() As Boolean

			Dim cmdUpdateAllWrollenrLogic As SqlCommand = New SqlCommand

			cmdUpdateAllWrollenrLogic.CommandText = "dbo.[pr_rolle_sysadminfunktion_UpdateAllWrollenrLogic]"
			cmdUpdateAllWrollenrLogic.CommandType = CommandType.StoredProcedure

			cmdUpdateAllWrollenrLogic.Connection = m_scoMainConnection

			Try
				cmdUpdateAllWrollenrLogic.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
				' As with the sysadminfnktnr variant, a Null Old value goes out as NULL.
				cmdUpdateAllWrollenrLogic.Parameters.Add(New SqlParameter("@irollenrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenrOld))

				cmdUpdateAllWrollenrLogic.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdUpdateAllWrollenrLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				cmdUpdateAllWrollenrLogic.ExecuteNonQuery()

				m_iErrorCode = New SqlInt32(CInt(CType(cmdUpdateAllWrollenrLogic.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_UpdateAllWrollenrLogic' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (True)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::UpdateAllWrollenrLogic::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdUpdateAllWrollenrLogic.Dispose()
			End Try

		End Function


		''' <summary>
		''' Only the key is sent; the other fields keep their values in this object after the call.
		''' </summary>
		Overrides Function Delete() As Boolean

			Dim cmdDelete As SqlCommand = New SqlCommand

			cmdDelete.CommandText = "dbo.[pr_rolle_sysadminfunktion_Delete]"
			cmdDelete.CommandType = CommandType.StoredProcedure

			cmdDelete.Connection = m_scoMainConnection

			Try
				' The key must be set beforehand, either through its property or by an earlier
				' SelectOne.
				cmdDelete.Parameters.Add(New SqlParameter("@irolle_sysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_sysadminfnktnr))

				cmdDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				cmdDelete.ExecuteNonQuery()

				m_iErrorCode = New SqlInt32(CInt(CType(cmdDelete.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_Delete' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (True)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::Delete::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdDelete.Dispose()
			End Try

		End Function

		''' <summary>
		''' Returns the table the procedure fills and also copies its first row into the fields, so
		''' the properties reflect the loaded row afterwards. With no rows, the fields keep their
		''' previous values and an empty table comes back.
		''' </summary>
		Overrides Function SelectOne() As DataTable

			Dim cmdSelectOne As SqlCommand = New SqlCommand
			Dim dtReturn As DataTable = New DataTable("rolle_sysadminfunktion")

			' The adapter wraps the command; Fill runs it and loads the result set into dtReturn.
			Dim adpt As SqlDataAdapter = New SqlDataAdapter(cmdSelectOne)

			cmdSelectOne.CommandText = "dbo.[pr_rolle_sysadminfunktion_SelectOne]"
			cmdSelectOne.CommandType = CommandType.StoredProcedure

			cmdSelectOne.Connection = m_scoMainConnection

			Try
				cmdSelectOne.Parameters.Add(New SqlParameter("@irolle_sysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRolle_sysadminfnktnr))

				cmdSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' Fill opens a closed connection itself and closes it again, but on the local path
				' it is already open and stays open until Finally. The output parameter can be
				' read only after the result set is consumed, which Fill does before it returns.
				adpt.Fill(dtReturn)

				m_iErrorCode = New SqlInt32(CInt(CType(cmdSelectOne.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				' Only the first row is copied into the fields; any further rows are available
				' only in the returned table.
				If (dtReturn.Rows.Count > 0) Then

					' The key column is read directly; each remaining column maps DBNull to the
					' matching SqlTypes Null, so database NULLs stay NULL when the row is later
					' sent back through Update.
					m_iRolle_sysadminfnktnr = New SqlInt32(CType(dtReturn.Rows(0)("rolle_sysadminfnktnr"), Integer))
					If dtReturn.Rows(0)("aktiv") Is System.DBNull.Value Then
						m_bAktiv = SqlBoolean.Null
					Else
						m_bAktiv = New SqlBoolean(CType(dtReturn.Rows(0)("aktiv"), Boolean))
					End If

					If dtReturn.Rows(0)("erstellt_am") Is System.DBNull.Value Then
						m_daErstellt_am = SqlDateTime.Null
					Else
						m_daErstellt_am = New SqlDateTime(CType(dtReturn.Rows(0)("erstellt_am"), Date))
					End If

					If dtReturn.Rows(0)("mutiert_am") Is System.DBNull.Value Then
						m_daMutiert_am = SqlDateTime.Null
					Else
						m_daMutiert_am = New SqlDateTime(CType(dtReturn.Rows(0)("mutiert_am"), Date))
					End If

					If dtReturn.Rows(0)("mutierer") Is System.DBNull.Value Then
						m_iMutierer = SqlInt32.Null
					Else
						m_iMutierer = New SqlInt32(CType(dtReturn.Rows(0)("mutierer"), Integer))
					End If

					If dtReturn.Rows(0)("sysadminfnktnr") Is System.DBNull.Value Then
						m_iSysadminfnktnr = SqlInt32.Null
					Else
						m_iSysadminfnktnr = New SqlInt32(CType(dtReturn.Rows(0)("sysadminfnktnr"), Integer))
					End If

					If dtReturn.Rows(0)("rollenr") Is System.DBNull.Value Then
						m_iRollenr = SqlInt32.Null
					Else
						m_iRollenr = New SqlInt32(CType(dtReturn.Rows(0)("rollenr"), Integer))
					End If

					If dtReturn.Rows(0)("mandant") Is System.DBNull.Value Then
						m_iMandant = SqlInt32.Null
					Else
						m_iMandant = New SqlInt32(CType(dtReturn.Rows(0)("mandant"), Integer))
					End If

				End If
				Return (dtReturn)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::SelectOne::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdSelectOne.Dispose()
				adpt.Dispose()
			End Try

		End Function

		''' <summary>
		''' Sends no filter and returns the full result as a DataTable; apart from m_iErrorCode, no
		''' field is changed.
		''' </summary>
		Overrides Function SelectAll() As DataTable

			Dim cmdSelectAll As SqlCommand = New SqlCommand
			Dim dtReturn As DataTable = New DataTable("rolle_sysadminfunktion")

			Dim adpt As SqlDataAdapter = New SqlDataAdapter(cmdSelectAll)

			cmdSelectAll.CommandText = "dbo.[pr_rolle_sysadminfunktion_SelectAll]"
			cmdSelectAll.CommandType = CommandType.StoredProcedure

			cmdSelectAll.Connection = m_scoMainConnection

			Try

				cmdSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				' Zero rows give an empty table rather than Nothing, so callers can always check
				' Rows.Count.
				adpt.Fill(dtReturn)

				m_iErrorCode = New SqlInt32(CInt(CType(cmdSelectAll.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (dtReturn)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::SelectAll::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdSelectAll.Dispose()
				adpt.Dispose()
			End Try

		End Function

		''' <summary>
		''' Filters by the current iSysadminfnktnr and returns the table only, leaving the fields
		''' unchanged; a Null iSysadminfnktnr is sent as NULL and the result then depends on the
		''' procedure.
		''' </summary>
		Function SelectAllWsysadminfnktnrLogic() As DataTable

			Dim cmdSelectAll As SqlCommand = New SqlCommand
			Dim dtReturn As DataTable = New DataTable("rolle_sysadminfunktion")

			Dim adpt As SqlDataAdapter = New SqlDataAdapter(cmdSelectAll)

			cmdSelectAll.CommandText = "dbo.[pr_rolle_sysadminfunktion_SelectAllWsysadminfnktnrLogic]"
			cmdSelectAll.CommandType = CommandType.StoredProcedure

			cmdSelectAll.Connection = m_scoMainConnection

			Try
				cmdSelectAll.Parameters.Add(New SqlParameter("@isysadminfnktnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSysadminfnktnr))
				cmdSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				adpt.Fill(dtReturn)

				m_iErrorCode = New SqlInt32(CInt(CType(cmdSelectAll.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_SelectAllWsysadminfnktnrLogic' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (dtReturn)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::SelectAllWsysadminfnktnrLogic::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdSelectAll.Dispose()
				adpt.Dispose()
			End Try

		End Function

		''' <summary>
		''' Same as SelectAllWsysadminfnktnrLogic, but the filter is the current iRollenr.
		''' </summary>
		Function SelectAllWrollenrLogic() As DataTable

			Dim cmdSelectAll As SqlCommand = New SqlCommand
			Dim dtReturn As DataTable = New DataTable("rolle_sysadminfunktion")

			Dim adpt As SqlDataAdapter = New SqlDataAdapter(cmdSelectAll)

			cmdSelectAll.CommandText = "dbo.[pr_rolle_sysadminfunktion_SelectAllWrollenrLogic]"
			cmdSelectAll.CommandType = CommandType.StoredProcedure

			cmdSelectAll.Connection = m_scoMainConnection

			Try
				cmdSelectAll.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
				cmdSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Open()
				Else
					If (m_cpMainConnectionProvider.bIsTransactionPending = True) Then
						cmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If

				adpt.Fill(dtReturn)

				m_iErrorCode = New SqlInt32(CInt(CType(cmdSelectAll.Parameters("@iErrorCode").Value, SqlInt32)))

				If (m_iErrorCode.Equals(New SqlInt32(0)) = False) Then
					Throw New Exception("Stored Procedure 'pr_rolle_sysadminfunktion_SelectAllWrollenrLogic' reported the ErrorCode: " + m_iErrorCode.ToString())
				End If

				Return (dtReturn)
			Catch ex As Exception
				Throw New Exception("clsRolle_sysadminfunktion::SelectAllWrollenrLogic::Error occured.", ex)
			Finally
				If (m_bMainConnectionIsCreatedLocal = True) Then
					m_scoMainConnection.Close()
				End If
				cmdSelectAll.Dispose()
				adpt.Dispose()
			End Try

		End Function

#End Region

		''' <summary>
		''' The only property that validates: the setter throws ArgumentOutOfRangeException for
		''' Null. The field itself can still be Null on a new object, since the setter is the only
		''' guard.
		''' </summary>
		Property iRolle_sysadminfnktnr() As SqlInt32
			Get
				Return m_iRolle_sysadminfnktnr
			End Get
			Set(ByVal Value As SqlInt32)
				If Value.IsNull Then
					Throw New System.ArgumentOutOfRangeException("iRolle_sysadminfnktnr", "iRolle_sysadminfnktnr can't be NULL")
				End If
				m_iRolle_sysadminfnktnr = Value
			End Set
		End Property

		''' <summary>
		''' Like every property below, this setter accepts Null, which the command methods pass on
		''' as database NULL.
		''' </summary>
		Property bAktiv() As SqlBoolean
			Get
				Return m_bAktiv
			End Get
			Set(ByVal Value As SqlBoolean)
				m_bAktiv = Value
			End Set
		End Property

		Property daErstellt_am() As SqlDateTime
			Get
				Return m_daErstellt_am
			End Get
			Set(ByVal Value As SqlDateTime)
				m_daErstellt_am = Value
			End Set
		End Property

		Property daMutiert_am() As SqlDateTime
			Get
				Return m_daMutiert_am
			End Get
			Set(ByVal Value As SqlDateTime)
				m_daMutiert_am = Value
			End Set
		End Property

		Property iMutierer() As SqlInt32
			Get
				Return m_iMutierer
			End Get
			Set(ByVal Value As SqlInt32)
				m_iMutierer = Value
			End Set
		End Property

		Property iSysadminfnktnr() As SqlInt32
			Get
				Return m_iSysadminfnktnr
			End Get
			Set(ByVal Value As SqlInt32)
				m_iSysadminfnktnr = Value
			End Set
		End Property

		Property iSysadminfnktnrOld() As SqlInt32
			Get
				Return m_iSysadminfnktnrOld
			End Get
			Set(ByVal Value As SqlInt32)
				m_iSysadminfnktnrOld = Value
			End Set
		End Property


		Property iRollenr() As SqlInt32
			Get
				Return m_iRollenr
			End Get
			Set(ByVal Value As SqlInt32)
				m_iRollenr = Value
			End Set
		End Property

		Property iRollenrOld() As SqlInt32
			Get
				Return m_iRollenrOld
			End Get
			Set(ByVal Value As SqlInt32)
				m_iRollenrOld = Value
			End Set
		End Property

		''' <summary>
		''' Sent by Insert and Update and filled by SelectOne; no method filters by it.
		''' </summary>
		Property iMandant() As SqlInt32
			Get
				Return m_iMandant
			End Get
			Set(ByVal Value As SqlInt32)
				m_iMandant = Value
			End Set
		End Property


	End Class

End Namespace
