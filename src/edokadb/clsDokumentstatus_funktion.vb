Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

    '********************************************************************************
    '** Class clsDokumentstatus_funktion handles all DB access to table "dokumentstatus_funktion"
    '******************************************************************************/

    Public Class clsDokumentstatus_funktion
        Inherits clsDBInteractionBase

#Region "Public Properties"
        ''' <summary>
        ''' These fields hold one row of dokumentstatus_funktion as SqlTypes so that NULL can be
        ''' kept apart from zero or False. m_iDokumentstatusnrOld is never filled by SelectOne and
        ''' is read only by UpdateAllWdokumentstatusnrLogic.
        ''' </summary>
        Private m_iDokumentstatus_funktionnr As SqlTypes.SqlInt32
        Private m_iDokumentstatusnr As SqlTypes.SqlInt32
        Private m_iDokumentstatusnrOld As SqlTypes.SqlInt32
        Private m_iFunktionnr As SqlTypes.SqlInt32
        Private m_bAktiv As SqlTypes.SqlBoolean
        Private m_iMandantnr As SqlTypes.SqlInt32
        Private m_daErstellt_am As SqlTypes.SqlDateTime
        Private m_daMutiert_am As SqlTypes.SqlDateTime
        Private m_iMutierer As SqlTypes.SqlInt32
#End Region

#Region "Public Methods"
        ''' <summary>
        '''  Constructor
        ''' </summary>
        Public Sub New()
            ' Every method branches on m_bMainConnectionIsCreatedLocal and
            ' m_cpMainConnectionProvider from clsDBInteractionBase to decide who opens and closes
            ' the connection.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Function to insert a Dokumentstatus_funktion into the Database. 
        ''' </summary>
        ''' <returns>True if OK</returns>
        Public Overrides Function Insert() As Boolean

            Dim theSqlCommand As New SqlCommand


            '********* stored procedure
            theSqlCommand.CommandText = "dbo.[pr_dokumentstatus_funktion_Insert]"
            theSqlCommand.CommandType = CommandType.StoredProcedure
            theSqlCommand.Connection = Me.m_scoMainConnection

            Try
                ' The key is sent as input only and nothing is read back into it, so the caller
                ' must set iDokumentstatus_funktionnr before Insert. A field never assigned is
                ' still the Null value of its SqlType, which is the structure's default, and goes
                ' to the procedure as NULL.
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatus_funktionnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatus_funktionnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatusnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatusnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@ifunktionnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iFunktionnr))
                ' A Null bAktiv is passed as NULL, not as False.
                theSqlCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, Me.m_bAktiv))
                theSqlCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iMandantnr))
                ' Nothing in this class stamps erstellt_am, mutiert_am or mutierer. They are sent
                ' exactly as the caller set them, or as NULL if never set.
                theSqlCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daErstellt_am))
                theSqlCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daMutiert_am))
                theSqlCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iMutierer))
                theSqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' With a local connection, it is opened here and must be closed when the call
                ' starts, because Open on an already open connection throws. With a
                ' clsConnectionProvider, nothing is opened here, so the provider must have opened
                ' the connection beforehand. When no transaction is pending, the command runs
                ' outside any transaction of the provider.
                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    Me.m_scoMainConnection.Open()
                Else
                    ' this class is operated by a clsConnectionProvider
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' share the current DB transaction of the clsConnectionProvider
                        theSqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    Else
                        ' a transaction normally just has a short lifespan; clsConnectionProvider is waiting for this method to finish
                    End If
                End If

                ' execute the SQL command
                theSqlCommand.ExecuteNonQuery()
                ' evaluate the error code of the SQL command
                Me.m_iErrorCode = New SqlInt32(CType(CType(theSqlCommand.Parameters("@iErrorCode").Value, SqlInt32), Integer))

                ' The value just read is converted from SqlInt32 to Integer. If the procedure
                ' leaves @iErrorCode NULL, that conversion throws, so the call fails even though
                ' the command itself ran. Any non-zero code is turned into an exception here. The
                ' Catch below wraps it again, so callers find the code in the inner exception's
                ' message.
                If (Not Me.m_iErrorCode.Equals(New SqlInt32(0))) Then
                    ' SQL command ended with an error; now handle that error
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_funktion_Insert' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
                End If

                ' This method never returns False. Every failure leaves as an exception, whether
                ' it comes from the connection, the command or a non-zero error code. If
                ' ExecuteNonQuery throws, m_iErrorCode keeps the value from the previous call.
                Return True
            Catch objExc As Exception
                Throw New Exception("clsDokumentstatus_funktion::Insert::Error occured.", objExc)
            Finally

                ' The Finally runs on success and on error alike, so a locally created connection
                ' is closed even after an exception. A provider's connection is left open for the
                ' provider to close.
                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    ' close the connection according to the action/position of this marker 'BLCKCMD_ACTION_CLOSE' in the translation file 
                    Me.m_scoMainConnection.Close()
                Else
                    ' this class is operated by a clsConnectionProvider
                    ' -> don't close the connection (will be done in CloseConnection by the clsConnectionProvider !)
                End If

                ' The command is disposed in the Finally, after the connection is handled, so it
                ' is released on every path, including errors.
                theSqlCommand.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Function to update a Dokumentstatus_funktion in the Database. 
        ''' </summary>
        ''' <returns>True if OK</returns>
        Public Overrides Function Update() As Boolean

            Dim theSqlCommand As New SqlCommand

            '********* stored procedure
            theSqlCommand.CommandText = "dbo.[pr_dokumentstatus_funktion_Update]"
            theSqlCommand.CommandType = CommandType.StoredProcedure
            theSqlCommand.Connection = Me.m_scoMainConnection

            Try
                ' Every column is sent, not just the changed ones. Any field not loaded through
                ' SelectOne or set by the caller is passed as NULL, so load the row first when
                ' only some fields change.
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatus_funktionnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatus_funktionnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatusnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatusnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@ifunktionnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iFunktionnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, Me.m_bAktiv))
                theSqlCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iMandantnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daErstellt_am))
                theSqlCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, Me.m_daMutiert_am))
                theSqlCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iMutierer))
                theSqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' The connection rules are the same as in Insert. Without a pending provider
                ' transaction, an Update here cannot be rolled back together with other calls.
                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    Me.m_scoMainConnection.Open()
                Else
                    ' this class is operated by a clsConnectionProvider
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' share the current DB transaction of the clsConnectionProvider
                        theSqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    Else
                        ' a transaction normally just has a short lifespan; clsConnectionProvider is waiting for this method to finish
                    End If
                End If

                ' execute the SQL command
                theSqlCommand.ExecuteNonQuery()
                ' evaluate the error code of the SQL command
                Me.m_iErrorCode = New SqlInt32(CType(CType(theSqlCommand.Parameters("@iErrorCode").Value, SqlInt32), Integer))

                ' The same error-code rule as in Insert applies. A non-zero code becomes an
                ' exception, and the method never returns False.
                If (Not Me.m_iErrorCode.Equals(New SqlInt32(0))) Then
                    ' SQL command ended with an error; now handle that error
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_funktion_Update' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
                End If

                Return True
            Catch objExc As Exception
                Throw New Exception("clsDokumentstatus_funktion::Update::Error occured.", objExc)
            Finally

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    ' close the connection according to the action/position of this marker 'BLCKCMD_ACTION_CLOSE' in the translation file 
                    Me.m_scoMainConnection.Close()
                Else
                    ' this class is operated by a clsConnectionProvider
                    ' -> don't close the connection (will be done in CloseConnection by the clsConnectionProvider !)
                End If

                theSqlCommand.Dispose()
            End Try
        End Function
        ''' <summary>
        ''' Function to update all Dokumentstatus_funktions of a Dokumentstatus in the Database. 
        ''' </summary>
        ''' <returns>True if OK</returns>
        Public Function UpdateAllWdokumentstatusnrLogic() As Boolean

            Dim theSqlCommand As New SqlCommand

            '********* stored procedure
            theSqlCommand.CommandText = "dbo.[pr_dokumentstatus_funktion_UpdateAllWdokumentstatusnrLogic]"
            theSqlCommand.CommandType = CommandType.StoredProcedure
            theSqlCommand.Connection = Me.m_scoMainConnection

            Try
                ' This is the only method that sends iDokumentstatusnrOld. Set both it and
                ' iDokumentstatusnr before calling. Fields such as funktionnr or aktiv are not
                ' passed here.
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatusnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatusnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatusnrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatusnrOld))
                theSqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    Me.m_scoMainConnection.Open()
                Else
                    ' this class is operated by a clsConnectionProvider
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' share the current DB transaction of the clsConnectionProvider
                        theSqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    Else
                        ' a transaction normally just has a short lifespan; clsConnectionProvider is waiting for this method to finish
                    End If
                End If

                ' execute the SQL command
                theSqlCommand.ExecuteNonQuery()
                ' evaluate the error code of the SQL command
                Me.m_iErrorCode = New SqlInt32(CType(CType(theSqlCommand.Parameters("@iErrorCode").Value, SqlInt32), Integer))

                ' A non-zero code means the procedure reported a failure for the group update.
                ' Which rows it may already have touched depends on the procedure and on whether a
                ' provider transaction is pending.
                If (Not Me.m_iErrorCode.Equals(New SqlInt32(0))) Then
                    ' SQL command ended with an error; now handle that error
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_funktion_UpdateAllWdokumentstatusnrLogic' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
                End If

                Return True
            Catch objExc As Exception
                Throw New Exception("clsDokumentstatus_funktion::UpdateAllWdokumentstatusnrLogic::Error occured.", objExc)
            Finally

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    ' close the connection according to the action/position of this marker 'BLCKCMD_ACTION_CLOSE' in the translation file 
                    Me.m_scoMainConnection.Close()
                Else
                    ' this class is operated by a clsConnectionProvider
                    ' -> don't close the connection (will be done in CloseConnection by the clsConnectionProvider !)
                End If

                theSqlCommand.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Function to delete a Dokumentstatus_funktion in the Database. 
        ''' </summary>
        ''' <returns>True if OK</returns>
        Public Overrides Function Delete() As Boolean

            Dim theSqlCommand As New SqlCommand


            '********* stored procedure
            theSqlCommand.CommandText = "dbo.[pr_dokumentstatus_funktion_Delete]"
            theSqlCommand.CommandType = CommandType.StoredProcedure
            theSqlCommand.Connection = Me.m_scoMainConnection

            Try
                ' Delete sends only the key. All other fields are ignored, and they keep their
                ' values after the row is gone.
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatus_funktionnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatus_funktionnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    Me.m_scoMainConnection.Open()
                Else
                    ' this class is operated by a clsConnectionProvider
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' share the current DB transaction of the clsConnectionProvider
                        theSqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    Else
                        ' a transaction normally just has a short lifespan; clsConnectionProvider is waiting for this method to finish
                    End If
                End If

                ' execute the SQL command
                theSqlCommand.ExecuteNonQuery()
                ' evaluate the error code of the SQL command
                Me.m_iErrorCode = New SqlInt32(CType(CType(theSqlCommand.Parameters("@iErrorCode").Value, SqlInt32), Integer))

                If (Not Me.m_iErrorCode.Equals(New SqlInt32(0))) Then
                    ' SQL command ended with an error; now handle that error
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_funktion_Delete' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
                End If

                Return True
            Catch objExc As Exception
                Throw New Exception("clsDokumentstatus_funktion::Delete::Error occured.", objExc)
            Finally

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    ' close the connection according to the action/position of this marker 'BLCKCMD_ACTION_CLOSE' in the translation file 
                    Me.m_scoMainConnection.Close()
                Else
                    ' this class is operated by a clsConnectionProvider
                    ' -> don't close the connection (will be done in CloseConnection by the clsConnectionProvider !)
                End If

                theSqlCommand.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Selects an Dokumentstatus_funktion from the Database.
        ''' </summary>	
        ''' <returns>Datatable containing the selected Dokumentstatus_funktion (empty if not found)</returns>
        Public Overrides Function SelectOne() As DataTable

            Dim theSqlCommand As New SqlCommand
            Dim theDataTable As DataTable = New DataTable("dokumentstatus_funktion")
            ' The adapter wraps theSqlCommand, so the text, parameters, connection and transaction
            ' set on the command below are what Fill uses.
            Dim theSqlAdapter As SqlDataAdapter = New SqlDataAdapter(theSqlCommand)

            '********* stored procedure
            theSqlCommand.CommandText = "dbo.[pr_dokumentstatus_funktion_SelectOne]"
            theSqlCommand.CommandType = CommandType.StoredProcedure
            theSqlCommand.Connection = Me.m_scoMainConnection

            Try
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatus_funktionnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatus_funktionnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' Fill opens and closes a closed connection by itself. Opening it here first keeps
                ' it open until the Finally. The output parameter is read only after Fill has
                ' finished with the result, because its value is not available earlier.
                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    Me.m_scoMainConnection.Open()
                Else
                    ' this class is operated by a clsConnectionProvider
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' share the current DB transaction of the clsConnectionProvider
                        theSqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    Else
                        ' a transaction normally just has a short lifespan; clsConnectionProvider is waiting for this method to finish
                    End If
                End If

                ' execute the SQL command
                theSqlAdapter.Fill(theDataTable)
                ' evaluate the error code of the SQL command
                Me.m_iErrorCode = New SqlInt32(CType(CType(theSqlCommand.Parameters("@iErrorCode").Value, SqlInt32), Integer))

                ' The error code is checked only after Fill has loaded the table. If the procedure
                ' reports an error, the partly filled table is discarded and the fields are not
                ' changed.
                If (Not Me.m_iErrorCode.Equals(New SqlInt32(0))) Then
                    ' SQL command ended with an error; now handle that error
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_funktion_SelectOne' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
                End If

                ' If no row comes back, the fields keep whatever they held before, including
                ' values from an earlier SelectOne. Only the empty table shows that nothing was
                ' found. When several rows come back, only the first is copied into the fields.
                If (theDataTable.Rows.Count > 0) Then
                    ' row was found
                    m_iDokumentstatus_funktionnr = CType(theDataTable.Rows(0)("dokumentstatus_funktionnr"), Integer)
                    If (theDataTable.Rows(0)("dokumentstatusnr") Is DBNull.Value) Then
                        m_iDokumentstatusnr = SqlInt32.Null
                    Else
                        m_iDokumentstatusnr = CType(theDataTable.Rows(0)("dokumentstatusnr"), Integer)
                    End If
                    If (theDataTable.Rows(0)("funktionnr") Is DBNull.Value) Then
                        m_iFunktionnr = SqlInt32.Null
                    Else
                        m_iFunktionnr = CType(theDataTable.Rows(0)("funktionnr"), Integer)
                    End If
                    If (theDataTable.Rows(0)("aktiv") Is DBNull.Value) Then
                        m_bAktiv = SqlBoolean.Null
                    Else
                        m_bAktiv = CType(theDataTable.Rows(0)("aktiv"), Boolean)
                    End If
                    If (theDataTable.Rows(0)("mandantnr") Is DBNull.Value) Then
                        m_iMandantnr = SqlInt32.Null
                    Else
                        m_iMandantnr = CType(theDataTable.Rows(0)("mandantnr"), Integer)
                    End If
                    If (theDataTable.Rows(0)("erstellt_am") Is DBNull.Value) Then
                        m_daErstellt_am = SqlDateTime.Null
                    Else
                        ' Date and DateTime are the same type in Visual Basic. This line and the
                        ' one for mutiert_am both store the value through the implicit conversion
                        ' to SqlDateTime.
                        m_daErstellt_am = CType(theDataTable.Rows(0)("erstellt_am"), Date)
                    End If
                    If (theDataTable.Rows(0)("mutiert_am") Is DBNull.Value) Then
                        m_daMutiert_am = SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(theDataTable.Rows(0)("mutiert_am"), DateTime)
                    End If
                    If (theDataTable.Rows(0)("mutierer") Is DBNull.Value) Then
                        m_iMutierer = SqlInt32.Null
                    Else
                        m_iMutierer = CType(theDataTable.Rows(0)("mutierer"), Integer)
                    End If
                End If
                ' returnt datatable immer (auch wenn leer)
                Return theDataTable

            Catch objExc As Exception
                Throw New Exception("clsDokumentstatus_funktion::SelectOne::Error occured.", objExc)
            Finally

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    ' close the connection according to the action/position of this marker 'BLCKCMD_ACTION_CLOSE' in the translation file 
                    Me.m_scoMainConnection.Close()
                Else
                    ' this class is operated by a clsConnectionProvider
                    ' -> don't close the connection (will be done in CloseConnection by the clsConnectionProvider !)
                End If

                theSqlCommand.Dispose()
                ' The adapter is disposed here as well. The returned table does not depend on it
                ' once Fill has completed.
                theSqlAdapter.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Selects all Dokumentstatus_funktions from the Database.
        ''' </summary>
        ''' <returns>Datatable containing the selected Dokumentstatus_funktions (empty of not found)</returns>
        Public Overrides Function SelectAll() As DataTable

            Dim theSqlCommand As New SqlCommand
            Dim theDataTable As DataTable = New DataTable("dokumentstatus_funktion")
            Dim theSqlAdapter As SqlDataAdapter = New SqlDataAdapter(theSqlCommand)

            '********* stored procedure
            theSqlCommand.CommandText = "dbo.[pr_dokumentstatus_funktion_SelectAll]"
            theSqlCommand.CommandType = CommandType.StoredProcedure
            theSqlCommand.Connection = Me.m_scoMainConnection

            Try
                theSqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    Me.m_scoMainConnection.Open()
                Else
                    ' this class is operated by a clsConnectionProvider
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' share the current DB transaction of the clsConnectionProvider
                        theSqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    Else
                        ' a transaction normally just has a short lifespan; clsConnectionProvider is waiting for this method to finish
                    End If
                End If

                ' execute the SQL command
                theSqlAdapter.Fill(theDataTable)
                ' evaluate the error code of the SQL command
                Me.m_iErrorCode = New SqlInt32(CType(CType(theSqlCommand.Parameters("@iErrorCode").Value, SqlInt32), Integer))

                If (Not Me.m_iErrorCode.Equals(New SqlInt32(0))) Then
                    ' SQL command ended with an error; now handle that error
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_funktion_SelectAll' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
                End If

                ' SelectAll leaves the fields of this object untouched. The rows exist only in the
                ' returned table.
                Return theDataTable

            Catch objExc As Exception
                Throw New Exception("clsDokumentstatus_funktion::SelectAll::Error occured.", objExc)
            Finally

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    ' close the connection according to the action/position of this marker 'BLCKCMD_ACTION_CLOSE' in the translation file 
                    Me.m_scoMainConnection.Close()
                Else
                    ' this class is operated by a clsConnectionProvider
                    ' -> don't close the connection (will be done in CloseConnection by the clsConnectionProvider !)
                End If

                theSqlCommand.Dispose()
                theSqlAdapter.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Selects all Dokumentstatus_funktions of a Dokumentstatus from the Database.
        ''' </summary>
        ''' <returns>Datatable containing the selected Dokumentstatus_funktions (empty of not found)</returns>
        Public Function SelectAllWdokumentstatusnrLogic() As DataTable

            Dim theSqlCommand As New SqlCommand
            Dim theDataTable As DataTable = New DataTable("dokumentstatus_funktion")
            Dim theSqlAdapter As SqlDataAdapter = New SqlDataAdapter(theSqlCommand)

            '********* stored procedure
            theSqlCommand.CommandText = "dbo.[pr_dokumentstatus_funktion_SelectAllWdokumentstatusnrLogic]"
            theSqlCommand.CommandType = CommandType.StoredProcedure
            theSqlCommand.Connection = Me.m_scoMainConnection

            Try
                ' A Null iDokumentstatusnr is passed as NULL. Which rows that returns is up to the
                ' procedure.
                theSqlCommand.Parameters.Add(New SqlParameter("@idokumentstatusnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iDokumentstatusnr))
                theSqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    Me.m_scoMainConnection.Open()
                Else
                    ' this class is operated by a clsConnectionProvider
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' share the current DB transaction of the clsConnectionProvider
                        theSqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    Else
                        ' a transaction normally just has a short lifespan; clsConnectionProvider is waiting for this method to finish
                    End If
                End If

                ' execute the SQL command
                theSqlAdapter.Fill(theDataTable)
                ' evaluate the error code of the SQL command
                Me.m_iErrorCode = New SqlInt32(CType(CType(theSqlCommand.Parameters("@iErrorCode").Value, SqlInt32), Integer))

                If (Not Me.m_iErrorCode.Equals(New SqlInt32(0))) Then
                    ' SQL command ended with an error; now handle that error
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_funktion_SelectAllWdokumentstatusnrLogic' reported the ErrorCode: " & Me.m_iErrorCode.ToString())
                End If

                ' Like SelectAll, this does not copy any row into the fields.
                Return theDataTable

            Catch objExc As Exception
                Throw New Exception("clsDokumentstatus_funktion::SelectAllWdokumentstatusnrLogic::Error occured.", objExc)
            Finally

                If (Me.m_bMainConnectionIsCreatedLocal) Then
                    ' simple case: this method is running in a single transaction context (only this method call)
                    ' close the connection according to the action/position of this marker 'BLCKCMD_ACTION_CLOSE' in the translation file 
                    Me.m_scoMainConnection.Close()
                Else
                    ' this class is operated by a clsConnectionProvider
                    ' -> don't close the connection (will be done in CloseConnection by the clsConnectionProvider !)
                End If

                theSqlCommand.Dispose()
                theSqlAdapter.Dispose()
            End Try
        End Function

#End Region

#Region "Public Properties Access"

        Public Property iDokumentstatus_funktionnr() As SqlTypes.SqlInt32
            Get
                Return m_iDokumentstatus_funktionnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                ' The setter rejects Null, but the field starts out Null. Methods called before
                ' the key is set therefore still send NULL.
                If (Value.IsNull) Then
                    Throw New ArgumentOutOfRangeException("iDokumentstatus_funktionnr", _
                                                          "iDokumentstatus_funktionnr can't be NULL")
                Else

                    m_iDokumentstatus_funktionnr = Value
                End If
            End Set
        End Property
        Public Property iDokumentstatusnr() As SqlTypes.SqlInt32
            Get
                Return m_iDokumentstatusnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iDokumentstatusnr = Value
            End Set
        End Property

        Public Property iDokumentstatusnrOld() As SqlTypes.SqlInt32
            Get
                Return m_iDokumentstatusnrOld
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iDokumentstatusnrOld = Value
            End Set
        End Property
        Public Property iFunktionnr() As SqlTypes.SqlInt32
            Get
                Return m_iFunktionnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iFunktionnr = Value
            End Set
        End Property
        Public Property bAktiv() As SqlTypes.SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlTypes.SqlBoolean)
                m_bAktiv = Value
            End Set
        End Property
        Public Property iMandantnr() As SqlTypes.SqlInt32
            Get
                Return m_iMandantnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iMandantnr = Value
            End Set
        End Property
        Public Property daErstellt_am() As SqlTypes.SqlDateTime
            Get
                Return m_daErstellt_am
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)
                m_daErstellt_am = Value
            End Set
        End Property
        Public Property daMutiert_am() As SqlTypes.SqlDateTime
            Get
                Return m_daMutiert_am
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)
                m_daMutiert_am = Value
            End Set
        End Property
        Public Property iMutierer() As SqlTypes.SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)
                m_iMutierer = Value
            End Set
        End Property
#End Region

    End Class
End Namespace
