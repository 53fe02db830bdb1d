' Maps one record of the EDEX_BL_BLKunde data onto SQL Server stored procedures. Insert and Update
' send all ten fields, Delete and SelectOne send only the m_iBlkundenr key, and SelectAll sends no
' key and returns every row. Each method runs the same sequence on the inherited main connection:
' build a stored-procedure command, add an @iErrorCode output parameter, either open the
' connection itself or join the provider's pending transaction, execute, then turn a non-zero
' error code into an exception. SelectOne also copies the first returned row back into the private
' fields, so a caller can set iBlkundenr, call SelectOne and then read the loaded values through
' the properties. Every failure reaches the caller as an Exception naming the class and method,
' with the original cause as its InnerException, and no method ever returns False.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlDbType

Namespace edokadb


    ''' <summary>
    ''' The private fields are the state shared by the properties and the database methods. Callers
    ''' assign them through the properties, Insert, Update and Delete read them into command
    ''' parameters, and SelectOne overwrites them from the result row. Because they are SqlTypes
    ''' values, each field can hold SQL NULL as well as a real value.
    ''' </summary>
    Public Class clsEDEX_BL_BLKunde
        Inherits clsDBInteractionBase


        ''' <summary>
        ''' An unassigned SqlTypes structure starts out as Null. Any field a caller never sets
        ''' therefore goes to the stored procedure as NULL, not as zero or an empty string.
        ''' </summary>
        Private m_sAktiv As SqlTypes.SqlString
        Private m_sPeriodische_auslieferung As SqlTypes.SqlString
        ''' <summary>
        ''' This is the only column that SelectOne accepts as DBNull from the database; in that case
        ''' the field becomes SqlDateTime.Null.
        ''' </summary>
        Private m_daBlerklaerung_vom As SqlTypes.SqlDateTime
        Private m_daMutiert_am As SqlTypes.SqlDateTime
        Private m_daErstellt_am As SqlTypes.SqlDateTime
        Private m_iPeriodizitaet As SqlTypes.SqlInt32
        ''' <summary>
        ''' This is the only field that Delete and SelectOne send, so it must be set before either
        ''' call. Insert and Update send it together with the other nine fields.
        ''' </summary>
        Private m_iBlkundenr As SqlTypes.SqlInt32
        ''' <summary>
        ''' Like the key and m_iMutierer, this field's property setter refuses Null. The field
        ''' itself is still Null until a value is assigned or loaded by SelectOne.
        ''' </summary>
        Private m_iNRAR00 As SqlTypes.SqlInt32
        Private m_iMandantnr As SqlTypes.SqlInt32
        Private m_iMutierer As SqlTypes.SqlInt32

        ''' <summary>
        ''' Sends all ten fields as input parameters and returns True once the procedure reports
        ''' error code 0. Any failure, including a non-zero code, is rethrown wrapped, so the False
        ''' branch of the Boolean result is never produced.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            ' CALLS STORED PROCEDURE dbo.pr_edex_bl_EDEX_BL_BLKunde_Insert
            ' 	@iblkundenr int,
            ' 	@iNRAR00 int,
            ' 	@imandantnr int,
            ' 	@saktiv char(1),
            ' 	@daerstellt_am datetime,
            ' 	@damutiert_am datetime,
            ' 	@imutierer int,
            ' 	@speriodische_auslieferung char(1),
            ' 	@iperiodizitaet int,
            ' 	@dablerklaerung_vom datetime,
            ' 	@iErrorCode int OUTPUT

            Dim scmINSERTBLKunde As New SqlCommand

            '----------------------------------------------------------------------
            '   Command for insert
            '----------------------------------------------------------------------
            scmINSERTBLKunde.CommandText = "dbo.[pr_edex_bl_EDEX_BL_BLKunde_Insert]"
            ' With StoredProcedure the command text is taken as a procedure name, and the
            ' parameters below are bound to the procedure by their names.
            scmINSERTBLKunde.CommandType = CommandType.StoredProcedure
            ' The command only borrows the inherited connection. Disposing the command in Finally
            ' leaves the connection object usable for later calls.
            scmINSERTBLKunde.Connection = m_scoMainConnection

            ' Everything from parameter setup to the error-code check sits inside the Try. This
            ' lets the Finally block close a locally opened connection and dispose the command
            ' whichever step fails.
            Try
                '----------------------------------------------------------------------
                '   Parameter for insert.
                '----------------------------------------------------------------------
                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@iblkundenr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iBlkundenr))

                ' The SqlParameter arguments are, in order: name, type, size, direction,
                ' nullability flag, precision, scale, source column, row version and value. Source
                ' column and row version are used only when a DataAdapter maps DataRows, which
                ' this direct execution does not do.
                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@iNRAR00", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iNRAR00))

                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@imandantnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iMandantnr))

                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@saktiv", _
                     SqlDbType.Char, _
                     1, _
                     ParameterDirection.Input, _
                     False, _
                     0, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_sAktiv))

                ' Precision 23 and scale 3 describe the SQL datetime type with its three
                ' fractional-second digits. SqlDateTime values are already held in that type's
                ' 1/300-second steps.
                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@daerstellt_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     False, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daErstellt_am))

                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@damutiert_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     False, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daMutiert_am))

                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@imutierer", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iMutierer))

                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@speriodische_auslieferung", _
                     SqlDbType.Char, _
                     1, _
                     ParameterDirection.Input, _
                     False, _
                     0, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_sPeriodische_auslieferung))

                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@iperiodizitaet", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iPeriodizitaet))

                ' This is the only input parameter flagged nullable, which matches SelectOne's
                ' DBNull check for this column and the missing Null guard on its setter. The flag
                ' itself does not stop NULL from being sent for the other parameters.
                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@dablerklaerung_vom", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     True, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daBlerklaerung_vom))

                ' Its initial value is whatever m_iErrorCode holds from an earlier call. The value
                ' the procedure assigns replaces it after execution.
                scmINSERTBLKunde.Parameters.Add(New SqlParameter _
                    ("@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                '----------------------------------------------------------------------
                '   Open MainConnection
                '----------------------------------------------------------------------
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    m_scoMainConnection.Open()
                Else
                    ' A provider-owned connection is not opened here, so it must already be open
                    ' when Insert is called. If the provider has a transaction pending on it,
                    ' SqlClient refuses to run a command whose Transaction property is unset,
                    ' which is why the command joins that transaction.
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' Enlist current stransaction
                        scmINSERTBLKunde.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                '----------------------------------------------------------------------
                '   Run SQL-Command Insert
                '----------------------------------------------------------------------
                scmINSERTBLKunde.ExecuteNonQuery()

                '----------------------------------------------------------------------
                '   Read OUTPUT-Parameters.
                '----------------------------------------------------------------------
                m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmINSERTBLKunde.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))

                ' Zero means success. For example, a returned code of 5 becomes an exception whose
                ' message ends in 5, and the Catch below wraps it as the InnerException.
                ' ExecuteNonQuery has already completed at this point, so this method undoes
                ' nothing the procedure did.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    ' Error reported.
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_BLKunde_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' This is the only normal exit.
                Return True
            Catch ex As Exception
                ' Catches the error-code exception above as well as SqlException, failures from
                ' Open and conversion errors. Callers therefore always see this outer message,
                ' with the real cause in InnerException. No rollback happens here, so a joined
                ' transaction is left for its owner to handle.
                Throw New Exception("clsEDEX_BL_BLKunde::Insert::Error occured.", ex)
            Finally
                ' Closing only a connection opened here keeps a provider-owned connection open for
                ' the rest of its transaction. Closing an already closed SqlConnection, as after a
                ' failed Open, raises no error.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    ' -> close opened connection
                    m_scoMainConnection.Close()
                End If

                ' Releases the command only; the shared connection object stays with the class.
                scmINSERTBLKunde.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Follows the same flow as Insert with the identical ten parameters. Only the procedure
        ''' name and the method name in the wrapping message differ, so any change to the parameter
        ''' list has to be made in both methods.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            ' CALLS STORED PROCEDURE dbo.pr_edex_bl_EDEX_BL_BLKunde_Update
            ' 	@iblkundenr int,
            ' 	@iNRAR00 int,
            ' 	@imandantnr int,
            ' 	@saktiv char(1),
            ' 	@daerstellt_am datetime,
            ' 	@damutiert_am datetime,
            ' 	@imutierer int,
            ' 	@speriodische_auslieferung char(1),
            ' 	@iperiodizitaet int,
            ' 	@dablerklaerung_vom datetime,
            ' 	@iErrorCode int OUTPUT

            Dim scmUPDATEBLKunde As New SqlCommand

            '----------------------------------------------------------------------
            '   Command for update
            '----------------------------------------------------------------------
            scmUPDATEBLKunde.CommandText = "dbo.[pr_edex_bl_EDEX_BL_BLKunde_Update]"
            scmUPDATEBLKunde.CommandType = CommandType.StoredProcedure
            ' Like Insert, the command borrows the inherited connection without owning it.
            scmUPDATEBLKunde.Connection = m_scoMainConnection

            Try
                '----------------------------------------------------------------------
                '   Parameter for update.
                '----------------------------------------------------------------------
                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@iblkundenr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iBlkundenr))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@iNRAR00", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iNRAR00))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@imandantnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iMandantnr))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@saktiv", _
                     SqlDbType.Char, _
                     1, _
                     ParameterDirection.Input, _
                     False, _
                     0, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_sAktiv))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@daerstellt_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     False, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daErstellt_am))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@damutiert_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     False, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daMutiert_am))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@imutierer", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iMutierer))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@speriodische_auslieferung", _
                     SqlDbType.Char, _
                     1, _
                     ParameterDirection.Input, _
                     False, _
                     0, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_sPeriodische_auslieferung))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@iperiodizitaet", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iPeriodizitaet))

                ' As in Insert, this is the only input flagged nullable, which lets a record
                ' loaded by SelectOne with a NULL date be written back unchanged.
                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@dablerklaerung_vom", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     True, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daBlerklaerung_vom))

                scmUPDATEBLKunde.Parameters.Add(New SqlParameter _
                    ("@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                '----------------------------------------------------------------------
                '   Open MainConnection
                '----------------------------------------------------------------------
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    m_scoMainConnection.Open()
                Else
                    ' Same connection rule as in Insert: a provider-owned connection must already
                    ' be open, and its pending transaction has to be attached before
                    ' ExecuteNonQuery runs.
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' Enlist current stransaction
                        scmUPDATEBLKunde.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                '----------------------------------------------------------------------
                '   Run SQL-Command Update
                '----------------------------------------------------------------------
                scmUPDATEBLKunde.ExecuteNonQuery()

                '----------------------------------------------------------------------
                '   Read OUTPUT-Parameters.
                '----------------------------------------------------------------------
                m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmUPDATEBLKunde.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))

                ' Any non-zero value, negative ones included, aborts with an exception after the
                ' procedure has already run.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    ' Error reported.
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_BLKunde_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True
            Catch ex As Exception
                ' Wraps every failure, so a non-zero error code and a SqlException both reach the
                ' caller as the same outer type.
                Throw New Exception("clsEDEX_BL_BLKunde::Update::Error occured.", ex)
            Finally
                ' The connection is closed only when this class opened it.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    ' -> close opened connection
                    m_scoMainConnection.Close()
                End If

                scmUPDATEBLKunde.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Sends only m_iBlkundenr, so the other nine fields are ignored and may hold anything. The
        ''' key must be assigned first, because an unassigned key is sent as NULL.
        ''' </summary>
        Public Overrides Function Delete() As Boolean
            ' CALLS STORED PROCEDURE dbo.pr_edex_bl_EDEX_BL_BLKunde_Delete
            ' 	@iblkundenr int,
            ' 	@iErrorCode int OUTPUT

            Dim scmDELETEBLKunde As New SqlCommand

            '----------------------------------------------------------------------
            '   Command for delete
            '----------------------------------------------------------------------
            scmDELETEBLKunde.CommandText = "dbo.[pr_edex_bl_EDEX_BL_BLKunde_Delete]"
            scmDELETEBLKunde.CommandType = CommandType.StoredProcedure
            scmDELETEBLKunde.Connection = m_scoMainConnection

            Try
                '----------------------------------------------------------------------
                '   Parameter for delete.
                '----------------------------------------------------------------------
                scmDELETEBLKunde.Parameters.Add(New SqlParameter _
                    ("@iblkundenr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iBlkundenr))

                scmDELETEBLKunde.Parameters.Add(New SqlParameter _
                    ("@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                '----------------------------------------------------------------------
                '   Open MainConnection
                '----------------------------------------------------------------------
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    m_scoMainConnection.Open()
                Else
                    ' A pending provider transaction is joined here too, so the delete commits or
                    ' rolls back with the caller's other work on that connection.
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' Enlist current stransaction
                        scmDELETEBLKunde.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                '----------------------------------------------------------------------
                '   Run SQL-Command Delete
                '----------------------------------------------------------------------
                scmDELETEBLKunde.ExecuteNonQuery()

                '----------------------------------------------------------------------
                '   Read OUTPUT-Parameters.
                '----------------------------------------------------------------------
                m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmDELETEBLKunde.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))

                ' A non-zero code turns into an exception after the procedure has run.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    ' Error reported.
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_BLKunde_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True
            Catch ex As Exception
                ' The wrapping message names Delete, so the source stays clear even though all
                ' five methods share the same error handling.
                Throw New Exception("clsEDEX_BL_BLKunde::Delete::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    ' -> close opened connection
                    m_scoMainConnection.Close()
                End If

                ' Only the command is disposed; the connection object is kept.
                scmDELETEBLKunde.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Runs the single-row select for m_iBlkundenr, checks the error code, then copies the
        ''' first row's columns into the fields so the properties reflect the database afterwards.
        ''' It still returns the whole DataTable, which may hold zero rows.
        ''' </summary>
        Public Overrides Function SelectOne() As System.Data.DataTable
            Dim scmSELECTBLKunde As New SqlCommand
            ' Declared without New because it is built from the command before the Try, so it is
            ' never Nothing when the Finally block disposes it.
            Dim odaSELECTBLKunde As SqlDataAdapter
            ' The name only labels the returned DataTable; Fill creates the columns from the
            ' result set.
            Dim datSELECTBLKunde As New DataTable("EDEX_BL_BLKunde")

            '----------------------------------------------------------------------
            '   Command for select
            '----------------------------------------------------------------------
            scmSELECTBLKunde.CommandText = "dbo.[pr_edex_bl_EDEX_BL_BLKunde_SelectOne]"
            scmSELECTBLKunde.CommandType = CommandType.StoredProcedure

            ' The adapter keeps a reference to this same command as its SelectCommand. The
            ' connection and parameters assigned to the command afterwards are therefore seen by
            ' Fill.
            odaSELECTBLKunde = New SqlDataAdapter _
                (scmSELECTBLKunde)

            scmSELECTBLKunde.Connection = m_scoMainConnection

            Try
                '----------------------------------------------------------------------
                '   Parameter for select.
                '----------------------------------------------------------------------
                scmSELECTBLKunde.Parameters.Add(New SqlParameter _
                    ("@iblkundenr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iBlkundenr))

                scmSELECTBLKunde.Parameters.Add(New SqlParameter _
                    ("@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                '----------------------------------------------------------------------
                '   Open MainConnection
                '----------------------------------------------------------------------
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    m_scoMainConnection.Open()
                Else
                    ' Fill leaves a connection in the state it found it. Because the connection is
                    ' already open here, it stays open until the Finally block.
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' Enlist current stransaction
                        scmSELECTBLKunde.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                '----------------------------------------------------------------------
                '   Run SQL-Command Select
                '----------------------------------------------------------------------
                odaSELECTBLKunde.Fill(datSELECTBLKunde)

                '----------------------------------------------------------------------
                '   Read OUTPUT-Parameters.
                '----------------------------------------------------------------------
                m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmSELECTBLKunde.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))

                ' Output parameters arrive only after the result set has been read to the end,
                ' which Fill has done by this point, so @iErrorCode is available here. On a
                ' non-zero code the fields are left untouched, because the copy step below is
                ' never reached.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    ' Error reported.
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_BLKunde_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                '----------------------------------------------------------------------
                '   Store values in variables
                '----------------------------------------------------------------------
                If datSELECTBLKunde.Rows.Count > 0 Then
                    ' Only row 0 is mapped. With zero rows the whole block is skipped and every
                    ' field keeps its previous value, including a key that matched nothing.
                    m_iBlkundenr = CInt(datSELECTBLKunde.Rows(0).Item("blkundenr"))
                    m_iNRAR00 = CInt(datSELECTBLKunde.Rows(0).Item("NRAR00"))
                    m_iMandantnr = CInt(datSELECTBLKunde.Rows(0).Item("mandantnr"))
                    ' CInt, CStr and CDate throw on DBNull, so a NULL in any of these columns
                    ' fails the call through the Catch below. Fields mapped before that column
                    ' have already been overwritten by then.
                    m_sAktiv = CStr(datSELECTBLKunde.Rows(0).Item("aktiv"))
                    m_daErstellt_am = CDate(datSELECTBLKunde.Rows(0).Item("erstellt_am"))
                    m_daMutiert_am = CDate(datSELECTBLKunde.Rows(0).Item("mutiert_am"))
                    m_iMutierer = CInt(datSELECTBLKunde.Rows(0).Item("mutierer"))
                    m_sPeriodische_auslieferung = CStr(datSELECTBLKunde.Rows(0).Item("periodische_auslieferung"))
                    m_iPeriodizitaet = CInt(datSELECTBLKunde.Rows(0).Item("periodizitaet"))
                    ' This column alone is checked for DBNull. SqlDateTime.Null lets the field
                    ' carry the absence of a date instead of failing the conversion.
                    If CType(datSELECTBLKunde.Rows(0).Item("blerklaerung_vom"), Object) Is DBNull.Value Then
                        m_daBlerklaerung_vom = SqlTypes.SqlDateTime.Null
                    Else
                        ' CDate yields a Date, which is widened implicitly into SqlDateTime.
                        m_daBlerklaerung_vom = CDate(datSELECTBLKunde.Rows(0).Item("blerklaerung_vom"))
                    End If

                End If
                ' The table is returned even when it is empty, so callers must test Rows.Count to
                ' detect a missing record; no exception signals that case.
                Return datSELECTBLKunde

            Catch ex As Exception
                Throw New Exception("clsEDEX_BL_BLKunde::SelectOne::Error occured.", ex)
            Finally
                ' A provider-owned connection stays open, so a caller inside a transaction can go
                ' on using it.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    ' -> close opened connection
                    m_scoMainConnection.Close()
                End If

                ' The command is disposed before the adapter that references it; both are released
                ' whether Fill succeeded or not.
                scmSELECTBLKunde.Dispose()
                odaSELECTBLKunde.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Runs the select-all procedure with only the error-code parameter and returns the filled
        ''' table. Unlike SelectOne it leaves every field untouched, so the property values do not
        ''' change.
        ''' </summary>
        Public Overrides Function SelectAll() As System.Data.DataTable
            Dim scmSELECTBLKunde As New SqlCommand
            Dim odaSELECTBLKunde As SqlDataAdapter
            ' Fill adds one DataRow per returned row and builds the columns from the result set.
            Dim datSELECTBLKunde As New DataTable("EDEX_BL_BLKunde")

            '----------------------------------------------------------------------
            '   Command for select
            '----------------------------------------------------------------------
            scmSELECTBLKunde.CommandText = "dbo.[pr_edex_bl_EDEX_BL_BLKunde_SelectAll]"
            scmSELECTBLKunde.CommandType = CommandType.StoredProcedure

            odaSELECTBLKunde = New SqlDataAdapter _
                (scmSELECTBLKunde)

            scmSELECTBLKunde.Connection = m_scoMainConnection

            Try
                '----------------------------------------------------------------------
                '   Parameter for select.
                '----------------------------------------------------------------------
                scmSELECTBLKunde.Parameters.Add(New SqlParameter _
                    ("@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                '----------------------------------------------------------------------
                '   Open MainConnection
                '----------------------------------------------------------------------
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    m_scoMainConnection.Open()
                Else
                    ' Joins a pending provider transaction, so the select runs inside the caller's
                    ' transaction.
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' Enlist current stransaction
                        scmSELECTBLKunde.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                '----------------------------------------------------------------------
                '   Run SQL-Command Select
                '----------------------------------------------------------------------
                odaSELECTBLKunde.Fill(datSELECTBLKunde)

                '----------------------------------------------------------------------
                '   Read OUTPUT-Parameters.
                '----------------------------------------------------------------------
                m_iErrorCode = New SqlTypes.SqlInt32(CInt(CType(scmSELECTBLKunde.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)))

                ' A non-zero code discards the already filled table, and the caller receives only
                ' the exception.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    ' Error reported.
                    Throw New Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_BLKunde_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' The table may be empty; an empty result is not treated as an error.
                Return datSELECTBLKunde

            Catch ex As Exception
                Throw New Exception("clsEDEX_BL_BLKunde::SelectAll::Error occured.", ex)
            Finally
                ' Closes only a connection this class opened itself.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Connection isn't handled by connection-provider.
                    ' -> close opened connection
                    m_scoMainConnection.Close()
                End If

                scmSELECTBLKunde.Dispose()
                odaSELECTBLKunde.Dispose()
            End Try
        End Function

#Region "Properties"
        ''' <summary>
        ''' Null is refused here, which matters because Delete and SelectOne send this value as
        ''' their only parameter. The null case is reported as ArgumentOutOfRangeException.
        ''' </summary>
        Public Property iBlkundenr() As SqlTypes.SqlInt32
            Get
                Return m_iBlkundenr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iBlkundenr", "iBlkundenr can't be NULL")
                End If

                m_iBlkundenr = Value
            End Set
        End Property

        ''' <summary>
        ''' Null is refused here as well. The private field can still be Null before any assignment
        ''' or load.
        ''' </summary>
        Public Property iNRAR00() As SqlTypes.SqlInt32
            Get
                Return m_iNRAR00
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iNRAR00", "iNRAR00 can't be NULL")
                End If

                m_iNRAR00 = Value
            End Set
        End Property

        ''' <summary>
        ''' There is no Null check, so a Null assigned here goes to Insert and Update as NULL.
        ''' </summary>
        Public Property iMandantnr() As SqlTypes.SqlInt32
            Get
                Return m_iMandantnr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iMandantnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Accepts any SqlString, including Null or a string longer than one character; the setter
        ''' checks no length.
        ''' </summary>
        Public Property sAktiv() As SqlTypes.SqlString
            Get
                Return m_sAktiv
            End Get
            Set(ByVal Value As SqlTypes.SqlString)

                m_sAktiv = Value
            End Set
        End Property

        ''' <summary>
        ''' Takes any SqlDateTime or Null without checks. Insert and Update send the value exactly
        ''' as stored.
        ''' </summary>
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

        ''' <summary>
        ''' One of the three properties that refuse Null; the other seven accept it.
        ''' </summary>
        Public Property iMutierer() As SqlTypes.SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iMutierer", "iMutierer can't be NULL")
                End If

                m_iMutierer = Value
            End Set
        End Property

        Public Property sPeriodische_auslieferung() As SqlTypes.SqlString
            Get
                Return m_sPeriodische_auslieferung
            End Get
            Set(ByVal Value As SqlTypes.SqlString)

                m_sPeriodische_auslieferung = Value
            End Set
        End Property

        ''' <summary>
        ''' There is no range check: any integer, including zero or a negative value, is stored and
        ''' sent unchanged.
        ''' </summary>
        Public Property iPeriodizitaet() As SqlTypes.SqlInt32
            Get
                Return m_iPeriodizitaet
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iPeriodizitaet = Value
            End Set
        End Property

        ''' <summary>
        ''' Accepts Null, which SelectOne also produces when the column is DBNull. A loaded record
        ''' can therefore be written back by Update without changing this value.
        ''' </summary>
        Public Property daBlerklaerung_vom() As SqlTypes.SqlDateTime
            Get
                Return m_daBlerklaerung_vom
            End Get
            Set(ByVal Value As SqlTypes.SqlDateTime)

                m_daBlerklaerung_vom = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
