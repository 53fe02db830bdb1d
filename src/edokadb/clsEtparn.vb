' Maps one row of the etparn table onto private SqlTypes fields and moves it to and from SQL
' Server through the pr_etparn_* stored procedures for insert, update, delete, select-one and
' select-all. Callers set the fields through the properties, whose setters refuse Null except for
' the two dates DMGEB00 and DMTOD00, and then call a command method. Insert and Update send every
' field, while Delete and SelectOne send only iNRPAR00 as the key. Each command method uses the
' base class's connection. It opens and closes that connection only when the base marks it as
' created locally, and otherwise joins the provider's pending transaction. Every procedure returns
' an @iErrorCode output, which is stored in the base m_iErrorCode; any nonzero code becomes an
' exception, which is then wrapped with the class and method name.
Option Strict Off
Option Explicit On 
Imports System.Data.SqlTypes

Namespace edokadb
	''' <summary>
	''' Overrides the base class's Insert, Update, Delete, SelectOne and SelectAll; the connection,
	''' connection provider, local-connection flag and error code that these methods read and write
	''' are all members of clsDBInteractionBase.
	''' </summary>
	Public Class clsEtparn
		Inherits clsDBInteractionBase
		
		
		''' <summary>
		''' The string fields go out as fixed-length char parameters of 35, 35, 8, 1, 11, 1 and 35
		''' characters, in the order they are declared here. Any field never assigned keeps the
		''' SqlTypes default, which is Null, and is passed to the procedure as a database null.
		''' </summary>
		Private m_sBEGEB00 As SqlString
		Private m_sBEBGO00 As SqlString
		Private m_sCDMUTER As SqlString
		Private m_sCDIPA00 As SqlString
		Private m_sCDAHV00 As SqlString
		Private m_sSAREC00 As SqlString
		Private m_sBEBERAL As SqlString
		''' <summary>
		''' Of these four dates, only DMGEB00 and DMTOD00 may hold Null. Their setters accept it,
		''' SelectOne tests their columns for DBNull, and their parameters carry the nullable flag.
		''' TSMUT00 and DMERF00 are guarded like the non-date fields.
		''' </summary>
		Private m_daTSMUT00 As SqlDateTime
		Private m_daDMGEB00 As SqlDateTime
		Private m_daDMERF00 As SqlDateTime
		Private m_daDMTOD00 As SqlDateTime
		''' <summary>
		''' The int fields go out as SqlDbType.Int with precision 10 and scale 0; NRPAR00 is the
		''' key, and it is the only field Delete and SelectOne send.
		''' </summary>
		Private m_iNRBER01 As SqlInt32
		Private m_iNRPAR00 As SqlInt32
		Private m_iNRBER02 As SqlInt32
		''' <summary>
		''' The smallint fields go out with precision 5; SelectOne reads them back by casting each
		''' column directly to Short.
		''' </summary>
		Private m_siNRABE00 As SqlInt16
		Private m_siNRBVG00 As SqlInt16
		Private m_siDMTODJJ As SqlInt16
		Private m_siNRSEX00 As SqlInt16
		Private m_siNRVRN00 As SqlInt16
		Private m_siDMGEBJJ As SqlInt16
		Private m_siNRABD00 As SqlInt16
		Private m_siNRERW00 As SqlInt16
		Private m_siNRZVS00 As SqlInt16
		Private m_siNRGST00 As SqlInt16
		
		''' <summary>
		''' Adds nothing to the base constructor, so every field stays Null until it is set through
		''' its property or loaded by SelectOne.
		''' </summary>
		Public Sub New()
			
			MyBase.New()
			
		End Sub
		
		Public Overrides Function Insert() As Boolean
			
			' A new command is built on each call and disposed in Finally, so no command outlives
			' the call.
			Dim cmdInsertParameters As New SqlClient.SqlCommand
			
			' With CommandType.StoredProcedure the parameters are bound by their @ names, so the
			' order of the Add calls does not matter, but every name must match the procedure's
			' own.
			cmdInsertParameters.CommandText = "dbo.[pr_etparn_Insert]"
			cmdInsertParameters.CommandType = CommandType.StoredProcedure
			cmdInsertParameters.Connection = MyBase.m_scoMainConnection
			
			
			Try
				
				' The arguments are name, type, size, direction, nullable flag, precision, scale,
				' source column and row version, followed by the field as the value. The empty
				' source column and DataRowVersion.Proposed only matter to a data adapter update,
				' which this method does not use.
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRVRN00))
				' This is one of only two input parameters flagged nullable, which matches the
				' daDMGEB00 setter accepting Null.
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@daDMGEB00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMGEB00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siDMGEBJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMGEBJJ))
				' This is a char of 35. The setter does not check length, so the string's length
				' is not checked before the value reaches the command.
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@sBEGEB00", SqlDbType.Char, 35, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBEGEB00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@sBEBGO00", SqlDbType.Char, 35, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBEBGO00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@daDMTOD00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMTOD00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siDMTODJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMTODJJ))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRSEX00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRSEX00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRZVS00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRZVS00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRGST00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRGST00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRABD00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRABD00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@sBEBERAL", SqlDbType.Char, 35, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBEBERAL))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRBER01", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRBER01))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRBER02", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRBER02))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRERW00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRERW00))
				' This is the only parameter with char length 11; the setter for sCDAHV00 checks
				' only for Null, not for length.
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@sCDAHV00", SqlDbType.Char, 11, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDAHV00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRBVG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRBVG00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRABE00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRABE00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@sCDIPA00", SqlDbType.Char, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDIPA00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@sCDMUTER", SqlDbType.Char, 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDMUTER))
				' This DateTime has the same precision 23 and scale 3 as the other dates but is
				' not flagged nullable, and the daTSMUT00 setter refuses Null to match.
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daTSMUT00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMERF00))
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@sSAREC00", SqlDbType.Char, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sSAREC00))
				
				' This is the slot for the procedure's status. The current base m_iErrorCode is
				' passed only as an initial value and is replaced by the value read after the
				' call.
				cmdInsertParameters.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MyBase.m_iErrorCode))
				
				
				' A locally created connection is opened here and closed in Finally. A shared
				' connection from the provider is left as it is and must already be open, because
				' ADO.NET will not run a command on a closed connection. The command joins the
				' provider's transaction only when one is pending, so its work commits or rolls
				' back with that transaction.
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending() Then
						cmdInsertParameters.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				
				' Any row count the procedure returns is discarded; success is judged only by
				' @iErrorCode.
				cmdInsertParameters.ExecuteNonQuery()
				
				' The code is stored in the base before it is tested, so a nonzero code can still
				' be read from the base after the exception below has been thrown.
				MyBase.m_iErrorCode = New SqlInt32(CType(cmdInsertParameters.Parameters("@iErrorCode").Value, SqlInt32))
				
				' For example, a code of 0 returns True, while a code of 5 throws "reported the
				' ErrorCode: 5", and the Catch below wraps that exception again.
				If Not (MyBase.m_iErrorCode.Equals(New SqlInt32(0))) Then
					
					Throw New System.Exception("Stored Procedure 'pr_etparn_Insert' reported the ErrorCode: " & MyBase.m_iErrorCode.ToString)
					
				Else
					Return True
				End If
				
			Catch ex As System.Exception
				' Every failure, including the error-code exception thrown just above, is
				' re-wrapped, so callers always see this message and find the real cause in
				' InnerException.
				Throw New System.Exception("clsEtparn::Insert::Error occured.", ex)
			Finally
				' This runs on success and on failure alike, so the method never leaves a local
				' connection open, while a shared connection stays open for its owner.
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If
				
				cmdInsertParameters.Dispose()
			End Try
			
		End Function
		
		''' <summary>
		''' Follows the same flow as Insert against pr_etparn_Update and sends the same full set of
		''' parameters, including the key iNRPAR00. To change some columns only, load the row with
		''' SelectOne first, so the untouched fields carry the values that were read rather than
		''' Null.
		''' </summary>
		Public Overrides Function Update() As Boolean
			
			
			Dim cmdUpdateParameters As New SqlClient.SqlCommand
			
			
			
			cmdUpdateParameters.CommandText = "dbo.[pr_etparn_Update]"
			cmdUpdateParameters.CommandType = CommandType.StoredProcedure
			cmdUpdateParameters.Connection = MyBase.m_scoMainConnection
			
			
			Try
				
				
				' This parameter list mirrors Insert's name for name and size for size. A new
				' column has to be added here, in Insert, and to SelectOne's copy of the first
				' row.
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRVRN00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@daDMGEB00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMGEB00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siDMGEBJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMGEBJJ))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@sBEGEB00", SqlDbType.Char, 35, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBEGEB00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@sBEBGO00", SqlDbType.Char, 35, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBEBGO00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@daDMTOD00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMTOD00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siDMTODJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMTODJJ))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRSEX00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRSEX00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRZVS00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRZVS00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRGST00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRGST00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRABD00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRABD00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@sBEBERAL", SqlDbType.Char, 35, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBEBERAL))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRBER01", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRBER01))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRBER02", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRBER02))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRERW00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRERW00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@sCDAHV00", SqlDbType.Char, 11, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDAHV00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRBVG00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRBVG00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@siNRABE00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRABE00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@sCDIPA00", SqlDbType.Char, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDIPA00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@sCDMUTER", SqlDbType.Char, 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDMUTER))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daTSMUT00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMERF00))
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@sSAREC00", SqlDbType.Char, 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sSAREC00))
				
				cmdUpdateParameters.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MyBase.m_iErrorCode))
				
				
				' Uses the same connection rule as Insert: open and close the connection only if
				' it is local, otherwise join the provider's pending transaction.
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending() Then
						cmdUpdateParameters.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				
				cmdUpdateParameters.ExecuteNonQuery()
				
				' As in Insert, the code is stored in the base before the check, so a nonzero code
				' stays readable after the exception.
				MyBase.m_iErrorCode = New SqlInt32(CType(cmdUpdateParameters.Parameters("@iErrorCode").Value, SqlInt32))
				
				If Not (MyBase.m_iErrorCode.Equals(New SqlInt32(0))) Then
					
					Throw New System.Exception("Stored Procedure 'pr_etparn_Update' reported the ErrorCode: " & MyBase.m_iErrorCode.ToString)
					
				Else
					Return True
				End If
				
			Catch ex As System.Exception
				' The exception is re-wrapped with the Update method name; the error-code message
				' or ADO.NET error is kept as InnerException.
				Throw New System.Exception("clsEtparn::Update::Error occured.", ex)
			Finally
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If
				
				cmdUpdateParameters.Dispose()
			End Try
			
		End Function
		
		Public Overrides Function Delete() As Boolean
			
            Dim cmdDeleteParameters As New SqlClient.SqlCommand
			
			cmdDeleteParameters.CommandText = "dbo.[pr_etparn_Delete]"
			cmdDeleteParameters.CommandType = CommandType.StoredProcedure
			cmdDeleteParameters.Connection = MyBase.m_scoMainConnection
			
			Try
				
				' The key field is read directly. If it was never set, it is still Null and is
				' sent to the procedure as a null key.
				cmdDeleteParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
				
				cmdDeleteParameters.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MyBase.m_iErrorCode))
				
				
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending() Then
						cmdDeleteParameters.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				
				' Whatever the procedure does for a key that matches no row, only a nonzero
				' @iErrorCode turns that outcome into an exception here.
				cmdDeleteParameters.ExecuteNonQuery()
				
				MyBase.m_iErrorCode = New SqlInt32(CType(cmdDeleteParameters.Parameters("@iErrorCode").Value, SqlInt32))
				
				If Not (MyBase.m_iErrorCode.Equals(New SqlInt32(0))) Then
					
					Throw New System.Exception("Stored Procedure 'pr_etparn_Delete' reported the ErrorCode: " & MyBase.m_iErrorCode.ToString)
					
				Else
					Return True
				End If
				
			Catch ex As System.Exception
				' The exception is re-wrapped with the Delete method name, and the original error
				' is kept as InnerException.
				Throw New System.Exception("clsEtparn::Delete::Error occured.", ex)
			Finally
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If
				
				cmdDeleteParameters.Dispose()
			End Try
			
		End Function
		
		''' <summary>
		''' Runs pr_etparn_SelectOne for the key in iNRPAR00 and returns the result table. When at
		''' least one row comes back, it also copies the first row into the fields, so the
		''' properties then reflect the stored record.
		''' </summary>
		Public Overrides Function SelectOne() As System.Data.DataTable
            Dim cmdSelectParameters As New SqlClient.SqlCommand
            cmdSelectParameters.CommandText = "dbo.[pr_etparn_SelectOne]"
            cmdSelectParameters.CommandType = CommandType.StoredProcedure
            ' The table is named etparn. The adapter wraps the command so that Fill can open a
            ' reader and load every returned row.
            Dim dtbResult As New DataTable("etparn")
            Dim adpAdapter As New SqlClient.SqlDataAdapter(cmdSelectParameters)
            cmdSelectParameters.Connection = MyBase.m_scoMainConnection

            Try
                cmdSelectParameters.Parameters.Add(New SqlClient.SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
                cmdSelectParameters.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MyBase.m_iErrorCode))

                If MyBase.m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending() Then
                        cmdSelectParameters.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill consumes the whole result set before @iErrorCode is read below. SQL Server
                ' delivers output parameter values only after the results have been read, so the
                ' code cannot be read any earlier.
                adpAdapter.Fill(dtbResult)

                MyBase.m_iErrorCode = New SqlInt32(CType(cmdSelectParameters.Parameters("@iErrorCode").Value, SqlInt32))

                If Not (MyBase.m_iErrorCode.Equals(New SqlInt32(0))) Then

                    Throw New System.Exception("Stored Procedure 'pr_etparn_SelectOne' reported the ErrorCode: " & MyBase.m_iErrorCode.ToString)

                Else
                    ' With zero rows, the fields keep whatever they held before and an empty table
                    ' is returned, so test Rows.Count rather than the fields to learn whether the
                    ' key exists. With two rows, only Rows(0) is copied.
                    If dtbResult.Rows.Count > 0 Then
                        ' The fields are assigned directly rather than through the setters, so the
                        ' setters' Null checks do not run here. Each column is cast to the field's
                        ' CLR type and then wrapped in its SqlTypes structure.
                        Me.m_iNRPAR00 = New SqlInt32(CType(dtbResult.Rows(0).Item("NRPAR00"), Integer))
                        Me.m_siNRVRN00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRVRN00"), Short))
                        ' Only DMGEB00 and DMTOD00 are tested for DBNull, matching the two dates
                        ' allowed to be Null elsewhere; every other column is cast without a test.
                        If dtbResult.Rows(0).Item("DMGEB00") Is System.DBNull.Value Then
                            Me.m_daDMGEB00 = SqlDateTime.Null
                        Else
                            Me.m_daDMGEB00 = New SqlDateTime(CType(dtbResult.Rows(0).Item("DMGEB00"), Date))
                        End If
                        Me.m_siDMGEBJJ = New SqlInt16(CType(dtbResult.Rows(0).Item("DMGEBJJ"), Short))
                        Me.m_sBEGEB00 = New SqlString(CType(dtbResult.Rows(0).Item("BEGEB00"), String))
                        Me.m_sBEBGO00 = New SqlString(CType(dtbResult.Rows(0).Item("BEBGO00"), String))
                        If dtbResult.Rows(0).Item("DMTOD00") Is System.DBNull.Value Then
                            Me.m_daDMTOD00 = SqlDateTime.Null
                        Else
                            Me.m_daDMTOD00 = New SqlDateTime(CType(dtbResult.Rows(0).Item("DMTOD00"), Date))
                        End If
                        Me.m_siDMTODJJ = New SqlInt16(CType(dtbResult.Rows(0).Item("DMTODJJ"), Short))
                        Me.m_siNRSEX00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRSEX00"), Short))
                        Me.m_siNRZVS00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRZVS00"), Short))
                        Me.m_siNRGST00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRGST00"), Short))
                        Me.m_siNRABD00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRABD00"), Short))
                        Me.m_sBEBERAL = New SqlString(CType(dtbResult.Rows(0).Item("BEBERAL"), String))
                        Me.m_iNRBER01 = New SqlInt32(CType(dtbResult.Rows(0).Item("NRBER01"), Integer))
                        Me.m_iNRBER02 = New SqlInt32(CType(dtbResult.Rows(0).Item("NRBER02"), Integer))
                        Me.m_siNRERW00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRERW00"), Short))
                        Me.m_sCDAHV00 = New SqlString(CType(dtbResult.Rows(0).Item("CDAHV00"), String))
                        Me.m_siNRBVG00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRBVG00"), Short))
                        Me.m_siNRABE00 = New SqlInt16(CType(dtbResult.Rows(0).Item("NRABE00"), Short))
                        Me.m_sCDIPA00 = New SqlString(CType(dtbResult.Rows(0).Item("CDIPA00"), String))
                        Me.m_sCDMUTER = New SqlString(CType(dtbResult.Rows(0).Item("CDMUTER"), String))
                        ' SqlDateTime only holds dates from 1753 through 9999, so any Date outside
                        ' that range fails at this conversion.
                        Me.m_daTSMUT00 = New SqlDateTime(CType(dtbResult.Rows(0).Item("TSMUT00"), Date))
                        Me.m_daDMERF00 = New SqlDateTime(CType(dtbResult.Rows(0).Item("DMERF00"), Date))
                        Me.m_sSAREC00 = New SqlString(CType(dtbResult.Rows(0).Item("SAREC00"), String))
                    End If
                    ' The table is returned whether or not a row was found, and it is the caller's
                    ' to keep once the command and adapter are disposed.
                    Return dtbResult

                End If

            Catch ex As System.Exception
                ' This wrap also covers a failed cast while copying the row, so any such error
                ' reaches the caller as InnerException under this message.
                Throw New System.Exception("clsEtparn::SelectOne::Error occured.", ex)
            Finally
                If MyBase.m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                ' Both the command and the adapter are disposed on every path; the filled
                ' DataTable does not depend on either of them.
                cmdSelectParameters.Dispose()
                adpAdapter.Dispose()
            End Try

        End Function
		
		''' <summary>
		''' Runs pr_etparn_SelectAll with no input values and returns every row the procedure yields
		''' in a table named etparn. Unlike SelectOne, it leaves the fields untouched.
		''' </summary>
		Public Overrides Function SelectAll() As System.Data.DataTable
			
            Dim cmdSelectParameters As New SqlClient.SqlCommand
			cmdSelectParameters.CommandText = "dbo.[pr_etparn_SelectAll]"
			cmdSelectParameters.CommandType = CommandType.StoredProcedure
            Dim dtbResult As New DataTable("etparn")
            Dim adpAdapter As New SqlClient.SqlDataAdapter(cmdSelectParameters)
			cmdSelectParameters.Connection = MyBase.m_scoMainConnection
			
			Try
				
				' The only parameter is the @iErrorCode output, because this procedure takes no
				' key.
				cmdSelectParameters.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MyBase.m_iErrorCode))
				
				
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Open()
				Else
					If m_cpMainConnectionProvider.bIsTransactionPending() Then
						cmdSelectParameters.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
					End If
				End If
				
				' As in SelectOne, Fill reads every row before the output code becomes available,
				' so the order of these two steps matters.
				adpAdapter.Fill(dtbResult)
				
				MyBase.m_iErrorCode = New SqlInt32(CType(cmdSelectParameters.Parameters("@iErrorCode").Value, SqlInt32))
				
				If Not (MyBase.m_iErrorCode.Equals(New SqlInt32(0))) Then
					
					Throw New System.Exception("Stored Procedure 'pr_etparn_SelectAll' reported the ErrorCode: " & MyBase.m_iErrorCode.ToString)
					
				Else
					' An empty table is a valid result when the procedure reports code 0.
					Return dtbResult
				End If
				
			Catch ex As System.Exception
				' The exception is re-wrapped with the SelectAll method name, and the cause is
				' kept as InnerException.
				Throw New System.Exception("clsEtparn::SelectAll::Error occured.", ex)
			Finally
				If MyBase.m_bMainConnectionIsCreatedLocal Then
					m_scoMainConnection.Close()
				End If
				
				cmdSelectParameters.Dispose()
				adpAdapter.Dispose()
			End Try
			
		End Function
		
		
		''' <summary>
		''' This is the key that Delete and SelectOne send. Its setter rejects Null with an
		''' ArgumentOutOfRangeException, so once the key is set it cannot be cleared through the
		''' property.
		''' </summary>
		Public Property iNRPAR00() As SqlInt32
            Get
                Return m_iNRPAR00
            End Get
            Set(ByVal Value As SqlInt32)
                ' The copy into siValue only serves the IsNull test; the incoming Value is what
                ' gets stored.
                Dim siValue As SqlInt32
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("iNRPAR00", "iNRPAR00 can't be NULL")
                End If

                m_iNRPAR00 = Value
            End Set
        End Property
		
		''' <summary>
		''' Uses the same Null guard as iNRPAR00. The guard runs only here, never when SelectOne
		''' fills the field.
		''' </summary>
		Public Property siNRVRN00() As SqlInt16
            Get
                Return m_siNRVRN00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRVRN00", "siNRVRN00 can't be NULL")
                End If

                m_siNRVRN00 = Value
            End Set
        End Property
		
		''' <summary>
		''' No Null check here, so Null is a legal value; it goes out through the parameter flagged
		''' nullable in Insert and Update.
		''' </summary>
		Public Property daDMGEB00() As SqlDateTime
            Get
                Return m_daDMGEB00
            End Get
            Set(ByVal Value As SqlDateTime)

                m_daDMGEB00 = Value
            End Set
        End Property
		
		''' <summary>
		''' Setting Null throws before the field is touched, so the previous value survives a
		''' rejected assignment.
		''' </summary>
		Public Property siDMGEBJJ() As SqlInt16
            Get
                Return m_siDMGEBJJ
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siDMGEBJJ", "siDMGEBJJ can't be NULL")
                End If

                m_siDMGEBJJ = Value
            End Set
        End Property
		
		''' <summary>
		''' Only Null is refused; an empty string passes this setter, and the parameter declares a
		''' char length of 35.
		''' </summary>
		Public Property sBEGEB00() As SqlString
            Get
                Return m_sBEGEB00
            End Get
            Set(ByVal Value As SqlString)
                Dim siValue As SqlString
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("sBEGEB00", "sBEGEB00 can't be NULL")
                End If

                m_sBEGEB00 = Value
            End Set
        End Property
		
		Public Property sBEBGO00() As SqlString
            Get
                Return m_sBEBGO00
            End Get
            Set(ByVal Value As SqlString)
                Dim siValue As SqlString
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("sBEBGO00", "sBEBGO00 can't be NULL")
                End If

                m_sBEBGO00 = Value
            End Set
        End Property
		
		''' <summary>
		''' Like daDMGEB00, this date accepts Null, which SelectOne also produces when the column
		''' holds DBNull.
		''' </summary>
		Public Property daDMTOD00() As SqlDateTime
            Get
                Return m_daDMTOD00
            End Get
            Set(ByVal Value As SqlDateTime)

                m_daDMTOD00 = Value
            End Set
        End Property
		
		Public Property siDMTODJJ() As SqlInt16
            Get
                Return m_siDMTODJJ
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siDMTODJJ", "siDMTODJJ can't be NULL")
                End If

                m_siDMTODJJ = Value
            End Set
        End Property
		
		''' <summary>
		''' The value is stored as given, because the setter checks only for Null and applies no
		''' range check.
		''' </summary>
		Public Property siNRSEX00() As SqlInt16
            Get
                Return m_siNRSEX00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRSEX00", "siNRSEX00 can't be NULL")
                End If

                m_siNRSEX00 = Value
            End Set
        End Property
		
		Public Property siNRZVS00() As SqlInt16
            Get
                Return m_siNRZVS00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRZVS00", "siNRZVS00 can't be NULL")
                End If

                m_siNRZVS00 = Value
            End Set
        End Property
		
		Public Property siNRGST00() As SqlInt16
            Get
                Return m_siNRGST00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRGST00", "siNRGST00 can't be NULL")
                End If

                m_siNRGST00 = Value
            End Set
        End Property
		
		Public Property siNRABD00() As SqlInt16
            Get
                Return m_siNRABD00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRABD00", "siNRABD00 can't be NULL")
                End If

                m_siNRABD00 = Value
            End Set
        End Property
		
		''' <summary>
		''' A string field with the same char length of 35 as sBEGEB00 and sBEBGO00; the setter
		''' enforces only non-Null.
		''' </summary>
		Public Property sBEBERAL() As SqlString
            Get
                Return m_sBEBERAL
            End Get
            Set(ByVal Value As SqlString)
                Dim siValue As SqlString
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("sBEBERAL", "sBEBERAL can't be NULL")
                End If

                m_sBEBERAL = Value
            End Set
        End Property
		
		''' <summary>
		''' Unlike iNRPAR00, this int field is not sent by Delete or SelectOne, only by Insert and
		''' Update.
		''' </summary>
		Public Property iNRBER01() As SqlInt32
            Get
                Return m_iNRBER01
            End Get
            Set(ByVal Value As SqlInt32)
                Dim siValue As SqlInt32
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("iNRBER01", "iNRBER01 can't be NULL")
                End If

                m_iNRBER01 = Value
            End Set
        End Property
		
		Public Property iNRBER02() As SqlInt32
            Get
                Return m_iNRBER02
            End Get
            Set(ByVal Value As SqlInt32)
                Dim siValue As SqlInt32
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("iNRBER02", "iNRBER02 can't be NULL")
                End If

                m_iNRBER02 = Value
            End Set
        End Property
		
		Public Property siNRERW00() As SqlInt16
            Get
                Return m_siNRERW00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRERW00", "siNRERW00 can't be NULL")
                End If

                m_siNRERW00 = Value
            End Set
        End Property
		
		''' <summary>
		''' The parameter length for this field is 11 characters; the setter checks only for Null,
		''' not for length.
		''' </summary>
		Public Property sCDAHV00() As SqlString
            Get
                Return m_sCDAHV00
            End Get
            Set(ByVal Value As SqlString)
                Dim siValue As SqlString
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("sCDAHV00", "sCDAHV00 can't be NULL")
                End If

                m_sCDAHV00 = Value
            End Set
        End Property
		
		Public Property siNRBVG00() As SqlInt16
            Get
                Return m_siNRBVG00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRBVG00", "siNRBVG00 can't be NULL")
                End If

                m_siNRBVG00 = Value
            End Set
        End Property
		
		
		Public Property siNRABE00() As SqlInt16
            Get
                Return m_siNRABE00
            End Get
            Set(ByVal Value As SqlInt16)
                Dim siValue As SqlInt16
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRABE00", "siNRABE00 can't be NULL")
                End If

                m_siNRABE00 = Value
            End Set
        End Property
		
		''' <summary>
		''' The parameter declares a single character; the setter does not enforce that length, only
		''' non-Null.
		''' </summary>
		Public Property sCDIPA00() As SqlString
            Get
                Return m_sCDIPA00
            End Get
            Set(ByVal Value As SqlString)
                Dim siValue As SqlString
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("sCDIPA00", "sCDIPA00 can't be NULL")
                End If

                m_sCDIPA00 = Value
            End Set
        End Property
		
		Public Property sCDMUTER() As SqlString
            Get
                Return m_sCDMUTER
            End Get
            Set(ByVal Value As SqlString)
                Dim siValue As SqlString
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("sCDMUTER", "sCDMUTER can't be NULL")
                End If

                m_sCDMUTER = Value
            End Set
        End Property
		
		''' <summary>
		''' This date refuses Null, unlike daDMGEB00 and daDMTOD00. SelectOne likewise reads its
		''' column without a DBNull test.
		''' </summary>
		Public Property daTSMUT00() As SqlDateTime
            Get
                Return m_daTSMUT00
            End Get
            Set(ByVal Value As SqlDateTime)
                Dim siValue As SqlDateTime
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("daTSMUT00", "daTSMUT00 can't be NULL")
                End If

                m_daTSMUT00 = Value
            End Set
        End Property
		
		''' <summary>
		''' This date has the same rules as daTSMUT00: Null is rejected here and is not tested for
		''' when the field is loaded.
		''' </summary>
		Public Property daDMERF00() As SqlDateTime
            Get
                Return m_daDMERF00
            End Get
            Set(ByVal Value As SqlDateTime)
                Dim siValue As SqlDateTime
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("daDMERF00", "daDMERF00 can't be NULL")
                End If

                m_daDMERF00 = Value
            End Set
        End Property
		
		''' <summary>
		''' This last field also goes out as a one-character parameter, and the setter likewise
		''' enforces only non-Null.
		''' </summary>
		Public Property sSAREC00() As SqlString
            Get
                Return m_sSAREC00
            End Get
            Set(ByVal Value As SqlString)
                Dim siValue As SqlString
                siValue = Value
                If siValue.IsNull Then
                    Throw New ArgumentOutOfRangeException("sSAREC00", "sSAREC00 can't be NULL")
                End If

                m_sSAREC00 = Value
            End Set
        End Property
		
	End Class
End Namespace
