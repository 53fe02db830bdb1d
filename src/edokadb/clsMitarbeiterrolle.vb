Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
''' <summary>
''' Data access for one assignment of an employee to a role for a client. Each method sends the
''' current member values to one stored procedure and turns any nonzero error code from that
''' procedure into an exception.
''' </summary>
Public Class clsMitarbeiterrolle
	Inherits clsDBInteractionBase
	
    ''' <summary>
    ''' These members are the parameters sent to the procedures and also the values SelectOne loads
    ''' back. SqlTypes are used so a database NULL can be held here and sent back as NULL.
    ''' </summary>
    Private m_bAktiv As System.Data.SqlTypes.SqlBoolean
    Private m_daErstellt_am As System.Data.SqlTypes.SqlDateTime
    Private m_daMutiert_am As System.Data.SqlTypes.SqlDateTime
    Private m_iMutierer As System.Data.SqlTypes.SqlInt32
    Private m_iMitarbeiternr As System.Data.SqlTypes.SqlInt32
    ''' <summary>
    ''' The Old numbers are sent only by the two UpdateAll methods and are never loaded by
    ''' SelectOne, so they must be set before each such call.
    ''' </summary>
    Private m_iMitarbeiternrOld As System.Data.SqlTypes.SqlInt32
    Private m_iMitarbeiterrollenr As System.Data.SqlTypes.SqlInt32
    Private m_iMandantnr As System.Data.SqlTypes.SqlInt32
    Private m_iRollenr As System.Data.SqlTypes.SqlInt32
    Private m_iRollenrOld As System.Data.SqlTypes.SqlInt32


	''' <summary>
	''' Inserts one assignment from the current member values. Returns True or throws; it never
	''' returns False.
	''' </summary>
	Public Overrides Function Insert() As Boolean
		Dim CMD As System.Data.SqlClient.SqlCommand
		Dim s As String
		
		CMD = New System.Data.SqlClient.SqlCommand
		
		' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_Insert]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		CMD.Connection = m_scoMainConnection
		
		' Only the key parameter is declared not nullable; every other member goes in as NULL when
		' it holds Null.
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiterrollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiterrollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
			' The procedure reports failure through this output parameter rather than by raising
			' an error, so its value must be read after execution.
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				' A locally created connection is opened here and closed in Finally, so each call
				' opens and closes it exactly once.
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				' On a shared connection the command must carry the provider's pending
				' transaction, because SqlClient will not run a command without it while that
				' connection has an open transaction. A shared connection is never opened here and
				' must already be open.
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			CMD.ExecuteNonQuery()
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                ' A Null error code also ends up here, since SqlInt32.Equals treats Null and 0 as
                ' different.
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			Insert = True
			
		Catch excpt As System.Exception
            ' Every failure, including the error-code exception above, is wrapped again, so
            ' callers find the procedure's code in InnerException.
            Throw New Exception("clsMitarbeiterrolle::Insert::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				' Only a locally created connection is closed. A shared one stays open for the
				' rest of its transaction.
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Sends every member, Null ones included, for the row identified by iMitarbeiterrollenr. Same
	''' connection, transaction and error-code rules as Insert. Returns True or throws.
	''' </summary>
	Public Overrides Function Update() As Boolean
		Dim CMD As System.Data.SqlClient.SqlCommand
		Dim s As String
		
		CMD = New System.Data.SqlClient.SqlCommand
		
		' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_Update]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiterrollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiterrollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			CMD.ExecuteNonQuery()
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                ' A Null error code also ends up here, as in Insert.
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			Update = True
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::Update::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
		End Try
	End Function

	''' <summary>
	''' Sends the new employee number together with iMitarbeiternrOld, and nothing else. The key and
	''' the other members are ignored, so this can change many rows in one call.
	''' </summary>
	Public Function UpdateAllWmitarbeiternrLogic() As Boolean
		Dim CMD As System.Data.SqlClient.SqlCommand
		Dim s As String
		
		CMD = New System.Data.SqlClient.SqlCommand
		
		' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_UpdateAllWmitarbeiternrLogic]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternrOld))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			CMD.ExecuteNonQuery()
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_UpdateAllWmitarbeiternrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			UpdateAllWmitarbeiternrLogic = True
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::UpdateAllWmitarbeiternrLogic::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Sends the new role number together with iRollenrOld, and nothing else. The key and the other
	''' members are ignored, so this can change many rows in one call.
	''' </summary>
	Public Function UpdateAllWrollenrLogic() As Boolean
		Dim CMD As System.Data.SqlClient.SqlCommand
		Dim s As String
		
		CMD = New System.Data.SqlClient.SqlCommand
		
		' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_UpdateAllWrollenrLogic]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@irollenrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenrOld))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			CMD.ExecuteNonQuery()
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_UpdateAllWrollenrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			UpdateAllWrollenrLogic = True
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::UpdateAllWrollenrLogic::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Sends only the key; no other member is read. Returns True or throws.
	''' </summary>
	Public Overrides Function Delete() As Boolean
		Dim CMD As System.Data.SqlClient.SqlCommand
		Dim s As String
		
		CMD = New System.Data.SqlClient.SqlCommand
		

        ' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_Delete]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiterrollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiterrollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			CMD.ExecuteNonQuery()
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			Delete = True
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::Delete::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Loads the row for iMitarbeiterrollenr into the members and also returns the filled table. If
	''' no row comes back, the members keep their earlier values and the table is empty, so callers
	''' must check Rows.Count to tell a miss from a hit.
	''' </summary>
	Public Overrides Function SelectOne() As DataTable
		Dim CMD As System.Data.SqlClient.SqlCommand
        Dim DT As New DataTable("mitarbeiterrolle")
		Dim DA As System.Data.SqlClient.SqlDataAdapter
		Dim s As String
		
        CMD = New SqlCommand
       

        ' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_SelectOne]"

		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
        ' The adapter keeps a reference to CMD, so the connection set on the next line still
        ' applies when Fill runs.
        DA = New SqlDataAdapter(CMD)
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiterrollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiterrollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			DA.Fill(DT)
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                ' The members are only overwritten after the error code has passed. A failed call
                ' leaves them as they were.
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			'Post the returned value to our member variables/properties
			' When Data have been returned ( DataTabe DT has rows )
			If DT.Rows.Count > 0 Then
                ' The key column is cast without a DBNull check, so it must come back non-NULL,
                ' matching the setter that refuses Null.
                m_iMitarbeiterrollenr = New SqlInt32(CType(DT.Rows(0)("mitarbeiterrollenr"), Integer))
                ' Each nullable column maps DBNull to the matching SqlTypes Null, so a later
                ' Update sends NULL back rather than a default value.
                If DT.Rows(0)("mitarbeiternr") Is System.DBNull.Value Then
                    m_iMitarbeiternr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMitarbeiternr = New SqlInt32(CType(DT.Rows(0)("mitarbeiternr"), Integer))
                End If
                If DT.Rows(0)("rollenr") Is System.DBNull.Value Then
                    m_iRollenr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iRollenr = New SqlInt32(CType(DT.Rows(0)("rollenr"), Integer))
                End If
                If DT.Rows(0)("mandantnr") Is System.DBNull.Value Then
                    m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CType(DT.Rows(0)("mandantnr"), Integer))
                End If
                If DT.Rows(0)("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAktiv = New SqlBoolean(CType(DT.Rows(0)("aktiv"), Boolean))
                End If
                If DT.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = New SqlDateTime(CType(DT.Rows(0)("erstellt_am"), Date))
                End If
                If DT.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlDateTime(CType(DT.Rows(0)("mutiert_am"), Date))
                End If
                If DT.Rows(0)("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CType(DT.Rows(0)("mutierer"), Integer))
                End If
            End If
			
			' The same table that filled the members is returned, so callers can read columns not
			' held in members without running a second query.
			SelectOne = DT
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::SelectOne::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
			' The adapter is disposed together with the command, whether or not Fill succeeded.
			DA.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Returns every row. No member is read or changed, apart from the error code.
	''' </summary>
	Public Overrides Function SelectAll() As DataTable
		Dim CMD As System.Data.SqlClient.SqlCommand
        Dim DT As New DataTable("mitarbeiterrolle")
		Dim DA As System.Data.SqlClient.SqlDataAdapter
		Dim s As String

        CMD = New SqlCommand
     

        ' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_SelectAll]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		DA = New SqlDataAdapter(CMD)
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			DA.Fill(DT)
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			SelectAll = DT
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::SelectAll::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
			DA.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Returns the rows for iMitarbeiternr without changing any member. The parameter is nullable,
	''' so a Null number is sent as NULL rather than refused.
	''' </summary>
	Public Function SelectAllWmitarbeiternrLogic() As DataTable
		Dim CMD As System.Data.SqlClient.SqlCommand
        Dim DT As New DataTable("mitarbeiterrolle")
		Dim DA As System.Data.SqlClient.SqlDataAdapter
		Dim s As String

        CMD = New SqlCommand
      

        ' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_SelectAllWmitarbeiternrLogic]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		DA = New SqlDataAdapter(CMD)
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			DA.Fill(DT)
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_SelectAllWmitarbeiternrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			SelectAllWmitarbeiternrLogic = DT
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::SelectAllWmitarbeiternrLogic::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
			DA.Dispose()
		End Try
	End Function
	
	''' <summary>
	''' Returns the rows for iRollenr without changing any member. The parameter is nullable, so a
	''' Null number is sent as NULL rather than refused.
	''' </summary>
	Public Function SelectAllWrollenrLogic() As DataTable
		Dim CMD As System.Data.SqlClient.SqlCommand
        Dim DT As New DataTable("mitarbeiterrolle")
		Dim DA As System.Data.SqlClient.SqlDataAdapter
		Dim s As String


        CMD = New SqlCommand
       

        ' Setup the Command-String
        s = "dbo.[pr_mitarbeiterrolle_SelectAllWrollenrLogic]"
		
		'Setup the command object
		CMD.CommandText = s
		CMD.CommandType = CommandType.StoredProcedure
		DA = New SqlDataAdapter(CMD)
		CMD.Connection = m_scoMainConnection
		
		Try
			'Setup stored procedure parameters
			CMD.Parameters.Add(New SqlClient.SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iRollenr))
			CMD.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
			
			'Open the Connection if it is not created locally ( in this case we have a Transaction running with a matching connection to use )
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Open()
			Else 'When pending transaction: assign connection and transaction to the command object locally
				If m_cpMainConnectionProvider.bIsTransactionPending = True Then
					CMD.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
				End If
			End If
			
			' Execute the query
			DA.Fill(DT)
			
			'Setup return parameters
			m_iErrorCode = New SqlTypes.SqlInt32(CType(CMD.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
			
			'Test ErrorCode for Error - Report as Exception
			If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_mitarbeiterrolle_SelectAllWrollenrLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
			End If
			
			SelectAllWrollenrLogic = DT
			
		Catch excpt As System.Exception
            Throw New Exception("clsMitarbeiterrolle::SelectAllWrollenrLogic::Error occured.", excpt)
		Finally
			'Close the Connection if it is created locally
			If m_bMainConnectionIsCreatedLocal = True Then
				m_scoMainConnection.Close()
			End If
			
			'Clean up
			CMD.Dispose()
			DA.Dispose()
		End Try
	End Function
	
	Public Property iMitarbeiterrollenr() As System.Data.SqlTypes.SqlInt32
		Get
			Return m_iMitarbeiterrollenr
		End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            ' Null is refused because Update, Delete and SelectOne send this as their only
            ' identifying value and declare it not nullable. This only guards assignment: a new
            ' instance still holds the default Null until it is set or loaded.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iMitarbeiterrollenr", "iMitarbeiterrollenr can't be NULL")
            Else
                m_iMitarbeiterrollenr = Value
            End If
        End Set
	End Property
	
	''' <summary>
	''' Unlike the key, this accepts Null, which Insert and Update then send as NULL.
	''' </summary>
	Public Property iMitarbeiternr() As System.Data.SqlTypes.SqlInt32
		Get
			Return m_iMitarbeiternr
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
			m_iMitarbeiternr = Value
		End Set
	End Property
	
	''' <summary>
	''' Read only by UpdateAllWmitarbeiternrLogic.
	''' </summary>
	Public Property iMitarbeiternrOld() As System.Data.SqlTypes.SqlInt32
		Get
			Return m_iMitarbeiternrOld
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
			m_iMitarbeiternrOld = Value
		End Set
	End Property
	
	Public Property iRollenr() As System.Data.SqlTypes.SqlInt32
		Get
			Return m_iRollenr
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
			m_iRollenr = Value
		End Set
	End Property
	
	''' <summary>
	''' Read only by UpdateAllWrollenrLogic.
	''' </summary>
	Public Property iRollenrOld() As System.Data.SqlTypes.SqlInt32
		Get
			Return m_iRollenrOld
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
			m_iRollenrOld = Value
		End Set
	End Property
	
	Public Property iMandantnr() As System.Data.SqlTypes.SqlInt32
		Get
			Return m_iMandantnr
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
			m_iMandantnr = Value
		End Set
	End Property
	
	Public Property bAktiv() As System.Data.SqlTypes.SqlBoolean
		Get
			Return m_bAktiv
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlBoolean)
			m_bAktiv = Value
		End Set
	End Property
	
	Public Property daErstellt_am() As System.Data.SqlTypes.SqlDateTime
		Get
			Return m_daErstellt_am
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
			m_daErstellt_am = Value
		End Set
	End Property
	
	Public Property daMutiert_am() As System.Data.SqlTypes.SqlDateTime
		Get
			Return m_daMutiert_am
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
			m_daMutiert_am = Value
		End Set
	End Property
	
	Public Property iMutierer() As System.Data.SqlTypes.SqlInt32
		Get
			Return m_iMutierer
		End Get
		Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
			m_iMutierer = Value
		End Set
	End Property


End Class
End Namespace
