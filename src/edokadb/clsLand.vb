' Maps one row of the Land table onto typed fields and moves it to and from SQL Server through
' five stored procedures (insert, update, delete, select one by key, select all). Insert and
' Update send every field as a parameter, Delete and SelectOne send only the NRLND00 key, and
' SelectOne copies the first returned row back into the fields. Every call follows the same
' sequence: open the connection only when it is created locally, or else join the provider's
' pending transaction; run the procedure; read the @iErrorCode output; throw on any nonzero code;
' and close the local connection and dispose in Finally. State is shared through the instance
' fields, so callers set properties before Insert, Update or Delete and read properties after
' SelectOne.
Option Strict On
Option Explicit On 

Imports System.Data.SqlClient

Namespace edokadb
    ''' <summary>
    ''' One instance holds one record's values, with NRLND00 as the key that Update, Delete and
    ''' SelectOne pass to identify the row. Callers must set fNRLND00 before those three calls,
    ''' because the key field is sent as-is whether or not it was assigned.
    ''' </summary>
    Public Class clsLand
        Inherits clsDBInteractionBase

#Region "Constructor"

        ''' <summary>
        ''' Sets none of the column fields, so each keeps its type's default until a property setter
        ''' or SelectOne assigns it.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

#End Region

#Region "Methods Implementation for clsDBInteractionBase"

        ''' <summary>
        ''' Performs an insert in the database table Land
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ' The command is created before Try so that Finally can always dispose it, even when
            ' adding a parameter or opening the connection throws.
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            cmdToExecute.CommandText = "dbo.[pr_Land_Insert]"
            cmdToExecute.CommandType = CommandType.StoredProcedure
            ' m_scoMainConnection is used for both connection modes; the only difference is who
            ' opens and closes it, decided by m_bMainConnectionIsCreatedLocal below.
            cmdToExecute.Connection = m_scoMainConnection
            Try
                ' SqlParameter arguments are name, type, size, direction, isNullable, precision,
                ' scale, source column, row version and value. Only name, type, size, direction
                ' and value matter for a direct procedure call, because the command is not used by
                ' an adapter update. A SqlDouble.Null value reaches the procedure as SQL NULL.
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRSPR00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRSPR00))
                ' The key is the only input built with isNullable False, matching the fNRLND00
                ' setter, which refuses Null.
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRLND00", SqlDbType.Float, 8, ParameterDirection.Input, False, 38, 0, "", DataRowVersion.Proposed, m_fNRLND00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRVRN00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRVRN00))
                ' Every string parameter has size 255, and an input value longer than the declared
                ' size is cut to that size by SqlClient. For example, a 300-character value
                ' arrives at the procedure as its first 255 characters, with no error raised.
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLND03", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLND03))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLND02", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLND02))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDAB", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDAB))
                cmdToExecute.Parameters.Add(New SqlParameter("@sBELND00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBELND00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRPAR00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRPAR00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fCDADRFO", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fCDADRFO))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSAADRVF", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSAADRVF))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSADOMVF", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSADOMVF))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSANATVF", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSANATVF))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSANATKE", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSANATKE))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSADOMKE", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSADOMKE))
                cmdToExecute.Parameters.Add(New SqlParameter("@sNRLNDSQ", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sNRLNDSQ))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDBU", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDBU))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDGR", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDGR))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDWP", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDWP))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDDM", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDDM))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDNL", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDNL))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDPSP00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDPSP00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRLNG00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRLNG00))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDSQ", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDSQ))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDOECZU", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDOECZU))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLRT00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLRT00))
                ' SQL Server smalldatetime covers 1900-01-01 through 2079-06-06 with minute
                ' precision, so seconds are rounded. A date outside that range makes the call
                ' fail, and that failure is wrapped like any other.
                cmdToExecute.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, True, 16, 0, "", DataRowVersion.Proposed, m_daDMERF00))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSAREC00))
                ' Output direction means the value passed here (the current m_iErrorCode) is not
                ' what the procedure sees. It only fixes the parameter type, and the real code is
                ' read back after execution.
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                ' A locally created connection is opened and closed by this method. A
                ' provider-owned connection is assumed to be open already and is left open
                ' afterwards.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        ' When the shared connection has an active transaction, SqlClient refuses
                        ' to run a command unless its Transaction is set to that same transaction,
                        ' so the insert joins the caller's unit of work and commits or rolls back
                        ' with it.
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' The procedure's row count is ignored, and success is judged only by the
                ' @iErrorCode output read next.
                cmdToExecute.ExecuteNonQuery()
                ' The output value is unboxed to SqlInt32 and then converted to Integer. If the
                ' procedure leaves @iErrorCode NULL, that conversion throws, and the exception
                ' ends up wrapped by the Catch below.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                ' SqlInt32.Equals compares by value, so only code 0 passes. If the code is 5, the
                ' message reads "Stored Procedure 'pr_Land_Insert' reported the ErrorCode: 5".
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Land_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
                ' Every other path throws, so a normal return from Insert is always True. Callers
                ' learn of failure only through exceptions.
                Insert = True
            Catch ex As System.Exception
                ' Everything thrown inside Try is rewrapped, including the error-code exception
                ' above, so callers get this message with the original exception as
                ' InnerException.
                Throw New System.Exception("clsLand::Insert::Error occured.", ex)
            Finally
                ' The close happens only for the local connection; a provider-owned connection
                ' must stay open for the rest of its transaction. Closing an already closed
                ' SqlConnection does nothing, so this is harmless when Open failed.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                ' Disposing the command does not touch the connection, which is handled by the
                ' step above.
                cmdToExecute.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Performs an update of a record in the database table Land
        ''' </summary>
        Public Overrides Function Update() As Boolean
            ' Uses the same connection handling, error-code check and wrapping as Insert, but
            ' calls pr_Land_Update.
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            cmdToExecute.CommandText = "dbo.[pr_Land_Update]"
            cmdToExecute.CommandType = CommandType.StoredProcedure
            cmdToExecute.Connection = m_scoMainConnection
            Try
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRSPR00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRSPR00))
                ' The key is sent alongside all other fields, so every column value held by this
                ' instance goes to the procedure, including Nulls for fields never set or loaded.
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRLND00", SqlDbType.Float, 8, ParameterDirection.Input, False, 38, 0, "", DataRowVersion.Proposed, m_fNRLND00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRVRN00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRVRN00))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLND03", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLND03))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLND02", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLND02))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDAB", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDAB))
                cmdToExecute.Parameters.Add(New SqlParameter("@sBELND00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBELND00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRPAR00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRPAR00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fCDADRFO", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fCDADRFO))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSAADRVF", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSAADRVF))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSADOMVF", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSADOMVF))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSANATVF", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSANATVF))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSANATKE", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSANATKE))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSADOMKE", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSADOMKE))
                cmdToExecute.Parameters.Add(New SqlParameter("@sNRLNDSQ", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sNRLNDSQ))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDBU", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDBU))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDGR", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDGR))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDWP", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDWP))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDDM", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDDM))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDNL", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDNL))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDPSP00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDPSP00))
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRLNG00", SqlDbType.Float, 8, ParameterDirection.Input, True, 38, 0, "", DataRowVersion.Proposed, m_fNRLNG00))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLNDSQ", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLNDSQ))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDOECZU", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDOECZU))
                cmdToExecute.Parameters.Add(New SqlParameter("@sCDLRT00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCDLRT00))
                cmdToExecute.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.SmallDateTime, 4, ParameterDirection.Input, True, 16, 0, "", DataRowVersion.Proposed, m_daDMERF00))
                cmdToExecute.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.NVarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sSAREC00))
                ' Same output-only error code as in Insert; its value is ignored on the way in.
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                ' Opens the locally created connection, or otherwise joins the provider's pending
                ' transaction if one exists, exactly as Insert does.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' Success is decided by @iErrorCode, not by affected rows, so updating a key that
                ' matches no row is reported only if the procedure sets a nonzero code.
                cmdToExecute.ExecuteNonQuery()
                ' A NULL error code makes the Integer conversion throw, just as in Insert.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Land_Update' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
                ' As with Insert, a normal return is always True.
                Update = True
            Catch ex As System.Exception
                ' The wrapper names Update, so the InnerException holds either the procedure's
                ' error code message or the SqlClient failure.
                Throw New System.Exception("clsLand::Update::Error occured.", ex)
            Finally
                ' Only a connection this method opened is closed, leaving provider-owned
                ' connections and their transactions intact.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Performs a deletion of a record in the database table Land
        ''' </summary>
        Public Overrides Function Delete() As Boolean
            ' Sends only the key and reuses the same connection, transaction and error-code
            ' sequence as Insert.
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            cmdToExecute.CommandText = "dbo.[pr_Land_Delete]"
            cmdToExecute.CommandType = CommandType.StoredProcedure
            cmdToExecute.Connection = m_scoMainConnection
            Try
                ' The instance's other fields are not sent and are left unchanged after the
                ' delete, so they still hold the removed row's values.
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRLND00", SqlDbType.Float, 8, ParameterDirection.Input, False, 38, 0, "", DataRowVersion.Proposed, m_fNRLND00))
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' The number of deleted rows is not checked here, so a missing key is only an
                ' error if the procedure reports one through @iErrorCode.
                cmdToExecute.ExecuteNonQuery()
                ' The error code is converted the same way as in Insert; a NULL code throws during
                ' conversion.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Land_Delete' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
                ' Like the other write methods, Delete returns True or throws.
                Delete = True
            Catch ex As System.Exception
                ' The wrapped exception keeps the original failure as InnerException.
                Throw New System.Exception("clsLand::Delete::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Returns a search result for a given key from the database table Land
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            ' Loads one row by key into a new table and, if a row is found, copies its columns
            ' into this instance's fields, so a later Update sends back what was read.
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            cmdToExecute.CommandText = "dbo.[pr_Land_SelectOne]"
            cmdToExecute.CommandType = CommandType.StoredProcedure
            ' The result table is named Land and is created before Try, so even a failed call
            ' starts from a fresh table. The Catch rethrows, however, so the caller never receives
            ' a partly filled table.
            SelectOne = New DataTable("Land")
            ' The adapter wraps the same command object, so the parameters and Transaction set
            ' below apply to the query that Fill runs.
            Dim adthis As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            cmdToExecute.Connection = m_scoMainConnection
            Try
                ' The only input is the key; callers must set fNRLND00 first.
                cmdToExecute.Parameters.Add(New SqlParameter("@fNRLND00", SqlDbType.Float, 8, ParameterDirection.Input, False, 38, 0, "", DataRowVersion.Proposed, m_fNRLND00))
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                ' Opening the local connection before Fill means Fill finds it open and leaves it
                ' open, and the Finally block closes it.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' Fill reads the whole result and closes its reader. Output parameters such as
                ' @iErrorCode are filled in only after that, which is why the code is read after
                ' Fill and not before.
                adthis.Fill(SelectOne)
                ' A nonzero or NULL error code here leads to an exception before any field is
                ' overwritten, because the copy below has not run yet.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Land_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
                ' With no rows the fields keep their previous values and an empty table is
                ' returned. With several rows only row 0 is copied, though all of them stay in the
                ' returned table.
                If SelectOne.Rows.Count > 0 Then
                    ' Each nullable column maps DBNull to the matching SqlTypes Null, and
                    ' otherwise casts to the CLR type that the SqlTypes field accepts by implicit
                    ' conversion.
                    If SelectOne.Rows(0).Item("NRSPR00") Is DBNull.Value Then
                        m_fNRSPR00 = SqlTypes.SqlDouble.Null
                    Else
                        m_fNRSPR00 = CType(SelectOne.Rows(0).Item("NRSPR00"), Double)
                    End If
                    ' The key column is the only one copied without a DBNull check; a NULL key
                    ' would make the Double cast throw, and that failure is wrapped by the Catch.
                    m_fNRLND00 = CType(SelectOne.Rows(0).Item("NRLND00"), Double)
                    If SelectOne.Rows(0).Item("NRVRN00") Is DBNull.Value Then
                        m_fNRVRN00 = SqlTypes.SqlDouble.Null
                    Else
                        m_fNRVRN00 = CType(SelectOne.Rows(0).Item("NRVRN00"), Double)
                    End If
                    If SelectOne.Rows(0).Item("CDLND03") Is DBNull.Value Then
                        m_sCDLND03 = SqlTypes.SqlString.Null
                    Else
                        m_sCDLND03 = CType(SelectOne.Rows(0).Item("CDLND03"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLND02") Is DBNull.Value Then
                        m_sCDLND02 = SqlTypes.SqlString.Null
                    Else
                        m_sCDLND02 = CType(SelectOne.Rows(0).Item("CDLND02"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLNDAB") Is DBNull.Value Then
                        m_sCDLNDAB = SqlTypes.SqlString.Null
                    Else
                        m_sCDLNDAB = CType(SelectOne.Rows(0).Item("CDLNDAB"), String)
                    End If
                    If SelectOne.Rows(0).Item("BELND00") Is DBNull.Value Then
                        m_sBELND00 = SqlTypes.SqlString.Null
                    Else
                        m_sBELND00 = CType(SelectOne.Rows(0).Item("BELND00"), String)
                    End If
                    If SelectOne.Rows(0).Item("NRPAR00") Is DBNull.Value Then
                        m_fNRPAR00 = SqlTypes.SqlDouble.Null
                    Else
                        m_fNRPAR00 = CType(SelectOne.Rows(0).Item("NRPAR00"), Double)
                    End If
                    If SelectOne.Rows(0).Item("CDADRFO") Is DBNull.Value Then
                        m_fCDADRFO = SqlTypes.SqlDouble.Null
                    Else
                        m_fCDADRFO = CType(SelectOne.Rows(0).Item("CDADRFO"), Double)
                    End If
                    If SelectOne.Rows(0).Item("SAADRVF") Is DBNull.Value Then
                        m_sSAADRVF = SqlTypes.SqlString.Null
                    Else
                        m_sSAADRVF = CType(SelectOne.Rows(0).Item("SAADRVF"), String)
                    End If
                    If SelectOne.Rows(0).Item("SADOMVF") Is DBNull.Value Then
                        m_sSADOMVF = SqlTypes.SqlString.Null
                    Else
                        m_sSADOMVF = CType(SelectOne.Rows(0).Item("SADOMVF"), String)
                    End If
                    If SelectOne.Rows(0).Item("SANATVF") Is DBNull.Value Then
                        m_sSANATVF = SqlTypes.SqlString.Null
                    Else
                        m_sSANATVF = CType(SelectOne.Rows(0).Item("SANATVF"), String)
                    End If
                    If SelectOne.Rows(0).Item("SANATKE") Is DBNull.Value Then
                        m_sSANATKE = SqlTypes.SqlString.Null
                    Else
                        m_sSANATKE = CType(SelectOne.Rows(0).Item("SANATKE"), String)
                    End If
                    If SelectOne.Rows(0).Item("SADOMKE") Is DBNull.Value Then
                        m_sSADOMKE = SqlTypes.SqlString.Null
                    Else
                        m_sSADOMKE = CType(SelectOne.Rows(0).Item("SADOMKE"), String)
                    End If
                    If SelectOne.Rows(0).Item("NRLNDSQ") Is DBNull.Value Then
                        m_sNRLNDSQ = SqlTypes.SqlString.Null
                    Else
                        m_sNRLNDSQ = CType(SelectOne.Rows(0).Item("NRLNDSQ"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLNDBU") Is DBNull.Value Then
                        m_sCDLNDBU = SqlTypes.SqlString.Null
                    Else
                        m_sCDLNDBU = CType(SelectOne.Rows(0).Item("CDLNDBU"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLNDGR") Is DBNull.Value Then
                        m_sCDLNDGR = SqlTypes.SqlString.Null
                    Else
                        m_sCDLNDGR = CType(SelectOne.Rows(0).Item("CDLNDGR"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLNDWP") Is DBNull.Value Then
                        m_sCDLNDWP = SqlTypes.SqlString.Null
                    Else
                        m_sCDLNDWP = CType(SelectOne.Rows(0).Item("CDLNDWP"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLNDDM") Is DBNull.Value Then
                        m_sCDLNDDM = SqlTypes.SqlString.Null
                    Else
                        m_sCDLNDDM = CType(SelectOne.Rows(0).Item("CDLNDDM"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLNDNL") Is DBNull.Value Then
                        m_sCDLNDNL = SqlTypes.SqlString.Null
                    Else
                        m_sCDLNDNL = CType(SelectOne.Rows(0).Item("CDLNDNL"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDPSP00") Is DBNull.Value Then
                        m_sCDPSP00 = SqlTypes.SqlString.Null
                    Else
                        m_sCDPSP00 = CType(SelectOne.Rows(0).Item("CDPSP00"), String)
                    End If
                    If SelectOne.Rows(0).Item("NRLNG00") Is DBNull.Value Then
                        m_fNRLNG00 = SqlTypes.SqlDouble.Null
                    Else
                        m_fNRLNG00 = CType(SelectOne.Rows(0).Item("NRLNG00"), Double)
                    End If
                    If SelectOne.Rows(0).Item("CDLNDSQ") Is DBNull.Value Then
                        m_sCDLNDSQ = SqlTypes.SqlString.Null
                    Else
                        m_sCDLNDSQ = CType(SelectOne.Rows(0).Item("CDLNDSQ"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDOECZU") Is DBNull.Value Then
                        m_sCDOECZU = SqlTypes.SqlString.Null
                    Else
                        m_sCDOECZU = CType(SelectOne.Rows(0).Item("CDOECZU"), String)
                    End If
                    If SelectOne.Rows(0).Item("CDLRT00") Is DBNull.Value Then
                        m_sCDLRT00 = SqlTypes.SqlString.Null
                    Else
                        m_sCDLRT00 = CType(SelectOne.Rows(0).Item("CDLRT00"), String)
                    End If
                    ' The date column converts to SqlDateTime, whose range is wider than
                    ' smalldatetime, so any value read here fits the field.
                    If SelectOne.Rows(0).Item("DMERF00") Is DBNull.Value Then
                        m_daDMERF00 = SqlTypes.SqlDateTime.Null
                    Else
                        m_daDMERF00 = CType(SelectOne.Rows(0).Item("DMERF00"), DateTime)
                    End If
                    If SelectOne.Rows(0).Item("SAREC00") Is DBNull.Value Then
                        m_sSAREC00 = SqlTypes.SqlString.Null
                    Else
                        m_sSAREC00 = CType(SelectOne.Rows(0).Item("SAREC00"), String)
                    End If
                End If
            Catch ex As System.Exception
                ' A failure partway through the copy leaves earlier fields already overwritten and
                ' later ones unchanged, since fields are assigned one by one.
                Throw New System.Exception("clsLand::SelectOne::Error occured.", ex)
            Finally
                ' Only a connection this method opened is closed.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                ' The adapter is created before Try and disposed here, so it is released on both
                ' success and failure.
                adthis.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Returns the complete database table Land
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable
            ' Returns every row the procedure yields as a table and, unlike SelectOne, leaves the
            ' column fields untouched; only m_iErrorCode changes.
            Dim cmdToExecute As SqlCommand
            cmdToExecute = New SqlCommand
            cmdToExecute.CommandText = "dbo.[pr_Land_SelectAll]"
            cmdToExecute.CommandType = CommandType.StoredProcedure
            ' The returned table is always named Land, and its columns come from the procedure's
            ' result set.
            SelectAll = New DataTable("Land")
            Dim adthis As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
            cmdToExecute.Connection = m_scoMainConnection
            Try
                ' The error code is the only parameter; there is no filter.
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' As in SelectOne, the output code becomes readable only after Fill has consumed
                ' the result.
                adthis.Fill(SelectAll)
                ' A nonzero or NULL code throws, so the filled table is discarded and never
                ' returned.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New System.Exception("Stored Procedure 'pr_Land_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())
                End If
            Catch ex As System.Exception
                ' Wrapped with the method name, just as in the other four methods.
                Throw New System.Exception("clsLand::SelectAll::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                ' The command and adapter are both disposed on every path; the returned table does
                ' not depend on either of them.
                adthis.Dispose()
            End Try
        End Function

#End Region

#Region "Class Property Declarations"

        ''' <summary>
        ''' Like most setters in this class, it stores any value, including SqlDouble.Null, which
        ''' Insert and Update then send as NULL.
        ''' </summary>
        Public Property fNRSPR00() As SqlTypes.SqlDouble
            Get
                Return m_fNRSPR00
            End Get
            Set(ByVal Value As SqlTypes.SqlDouble)
                m_fNRSPR00 = Value
            End Set
        End Property

        ''' <summary>
        ''' The key property used by Update, Delete and SelectOne to find the row.
        ''' </summary>
        Public Property fNRLND00() As SqlTypes.SqlDouble
            Get
                Return m_fNRLND00
            End Get
            Set(ByVal fNRLND00Value As SqlTypes.SqlDouble)
                ' Null is rejected here, so a key set through this property always has a value.
                ' The check guards only the setter; SelectOne assigns the field directly.
                If fNRLND00Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("fNRLND00", "fNRLND00 can't be NULL")
                Else
                    m_fNRLND00 = fNRLND00Value
                End If

            End Set
        End Property

        ''' <summary>
        ''' No validation; SelectOne writes the field directly and does not go through this setter.
        ''' </summary>
        Public Property fNRVRN00() As SqlTypes.SqlDouble
            Get
                Return m_fNRVRN00
            End Get
            Set(ByVal Value As SqlTypes.SqlDouble)
                m_fNRVRN00 = Value
            End Set
        End Property

        ''' <summary>
        ''' String setters do not check length; anything past 255 characters is cut when the value
        ''' is sent as a parameter.
        ''' </summary>
        Public Property sCDLND03() As SqlTypes.SqlString
            Get
                Return m_sCDLND03
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLND03 = Value
            End Set
        End Property

        Public Property sCDLND02() As SqlTypes.SqlString
            Get
                Return m_sCDLND02
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLND02 = Value
            End Set
        End Property

        Public Property sCDLNDAB() As SqlTypes.SqlString
            Get
                Return m_sCDLNDAB
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLNDAB = Value
            End Set
        End Property

        Public Property sBELND00() As SqlTypes.SqlString
            Get
                Return m_sBELND00
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sBELND00 = Value
            End Set
        End Property

        Public Property fNRPAR00() As SqlTypes.SqlDouble
            Get
                Return m_fNRPAR00
            End Get
            Set(ByVal Value As SqlTypes.SqlDouble)
                m_fNRPAR00 = Value
            End Set
        End Property

        Public Property fCDADRFO() As SqlTypes.SqlDouble
            Get
                Return m_fCDADRFO
            End Get
            Set(ByVal Value As SqlTypes.SqlDouble)
                m_fCDADRFO = Value
            End Set
        End Property

        Public Property sSAADRVF() As SqlTypes.SqlString
            Get
                Return m_sSAADRVF
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sSAADRVF = Value
            End Set
        End Property

        Public Property sSADOMVF() As SqlTypes.SqlString
            Get
                Return m_sSADOMVF
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sSADOMVF = Value
            End Set
        End Property

        Public Property sSANATVF() As SqlTypes.SqlString
            Get
                Return m_sSANATVF
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sSANATVF = Value
            End Set
        End Property

        Public Property sSANATKE() As SqlTypes.SqlString
            Get
                Return m_sSANATKE
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sSANATKE = Value
            End Set
        End Property

        Public Property sSADOMKE() As SqlTypes.SqlString
            Get
                Return m_sSADOMKE
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sSADOMKE = Value
            End Set
        End Property

        Public Property sNRLNDSQ() As SqlTypes.SqlString
            Get
                Return m_sNRLNDSQ
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sNRLNDSQ = Value
            End Set
        End Property

        Public Property sCDLNDBU() As SqlTypes.SqlString
            Get
                Return m_sCDLNDBU
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLNDBU = Value
            End Set
        End Property

        Public Property sCDLNDGR() As SqlTypes.SqlString
            Get
                Return m_sCDLNDGR
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLNDGR = Value
            End Set
        End Property

        Public Property sCDLNDWP() As SqlTypes.SqlString
            Get
                Return m_sCDLNDWP
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLNDWP = Value
            End Set
        End Property

        Public Property sCDLNDDM() As SqlTypes.SqlString
            Get
                Return m_sCDLNDDM
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLNDDM = Value
            End Set
        End Property

        Public Property sCDLNDNL() As SqlTypes.SqlString
            Get
                Return m_sCDLNDNL
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLNDNL = Value
            End Set
        End Property

        Public Property sCDPSP00() As SqlTypes.SqlString
            Get
                Return m_sCDPSP00
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDPSP00 = Value
            End Set
        End Property

        Public Property fNRLNG00() As SqlTypes.SqlDouble
            Get
                Return m_fNRLNG00
            End Get
            Set(ByVal Value As SqlTypes.SqlDouble)
                m_fNRLNG00 = Value
            End Set
        End Property

        Public Property sCDLNDSQ() As SqlTypes.SqlString
            Get
                Return m_sCDLNDSQ
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLNDSQ = Value
            End Set
        End Property

        Public Property sCDOECZU() As SqlTypes.SqlString
            Get
                Return m_sCDOECZU
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDOECZU = Value
            End Set
        End Property

        Public Property sCDLRT00() As SqlTypes.SqlString
            Get
                Return m_sCDLRT00
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sCDLRT00 = Value
            End Set
        End Property

        ''' <summary>
        ''' Any SqlDateTime value is accepted, but the smalldatetime parameter limits which values
        ''' Insert and Update can store without failing.
        ''' </summary>
        Public Property daDMERF00() As SqlTypes.SqlDateTime
            Get
                Return m_daDMERF00
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)
                m_daDMERF00 = Value
            End Set
        End Property

        ''' <summary>
        ''' The last column that SelectOne reads and that Insert and Update send, following the same
        ''' null handling as the other strings.
        ''' </summary>
        Public Property sSAREC00() As SqlTypes.SqlString
            Get
                Return m_sSAREC00
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                m_sSAREC00 = Value
            End Set
        End Property

#End Region

#Region "Class Member Declarations"
        ''' <summary>
        ''' The fields hold one record's column values between calls. They are written by the
        ''' setters and by SelectOne, and read by Insert, Update and the getters.
        ''' </summary>
        Private m_fNRPAR00 As SqlTypes.SqlDouble
        Private m_fCDADRFO As SqlTypes.SqlDouble
        ''' <summary>
        ''' m_fNRLND00 is the key field that Delete and SelectOne send on its own.
        ''' </summary>
        Private m_fNRLNG00, m_fNRVRN00, m_fNRLND00, m_fNRSPR00 As SqlTypes.SqlDouble
        ''' <summary>
        ''' String columns use SqlString so that NULL can be held apart from an empty string; they
        ''' are sent as NVarChar(255).
        ''' </summary>
        Private m_sCDLNDDM, m_sCDLNDNL, m_sCDLNDGR, m_sCDLNDWP, m_sCDPSP00, m_sCDOECZU, m_sCDLNDSQ, m_sSAREC00, m_sCDLRT00, m_sCDLNDBU, m_sBELND00, m_sSAADRVF As SqlTypes.SqlString
        Private m_sCDLNDAB, m_sCDLND03, m_sCDLND02, m_sSADOMKE, m_sNRLNDSQ, m_sSANATKE, m_sSADOMVF, m_sSANATVF As SqlTypes.SqlString
        ''' <summary>
        ''' The only date column, sent as smalldatetime.
        ''' </summary>
        Private m_daDMERF00 As SqlTypes.SqlDateTime
#End Region

    End Class
End Namespace
