' Maps one row of the etparu table onto typed SQL fields and moves it to and from the database
' through five stored procedures: pr_etparu_Insert, pr_etparu_Update, pr_etparu_Delete,
' pr_etparu_SelectOne and pr_etparu_SelectAll. Callers set the fields through the properties, then
' call Insert or Update, which send every field. Delete and SelectOne send only iNRPAR00, so that
' value must be set first, and SelectOne copies the first returned row back into the fields. Each
' operation runs on the connection held by clsDBInteractionBase: it opens and closes that
' connection itself when the base marks it as created locally, and otherwise it joins any pending
' transaction of the connection provider. Every procedure reports through an @iErrorCode output,
' and a nonzero code or any other failure reaches the caller as a wrapping exception.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace edokadb
    ''' <summary>
    ''' Each field starts as the SQL null of its type, because that is the default value of every
    ''' SqlTypes structure. A column that is never assigned is therefore sent as a database NULL.
    ''' The setters of required columns reject null, but they cannot catch a field that was simply
    ''' never set.
    ''' </summary>
    Public Class clsEtparu
        Inherits clsDBInteractionBase

        'Schema for the etparu table.

        'Private Members

        Private m_sCDNOG01 As System.Data.SqlTypes.SqlString
        ''' <summary>
        ''' Seven fields may legitimately hold SQL null: the two CDNOG strings, CDBRA00, DMGRD00,
        ''' DMAFL00, DMHDR00 and AZBSC00. The same seven are the parameters flagged nullable, the
        ''' setters without a null check, and the columns SelectOne tests for DBNull; keep all four
        ''' places in step.
        ''' </summary>
        Private m_sCDNOG02 As System.Data.SqlTypes.SqlString
        Private m_sCDIPA00 As System.Data.SqlTypes.SqlString
        Private m_sCDSWI00 As System.Data.SqlTypes.SqlString
        Private m_sSAREC00 As System.Data.SqlTypes.SqlString
        Private m_sCDMUTER As System.Data.SqlTypes.SqlString
        Private m_daDMERF00 As System.Data.SqlTypes.SqlDateTime
        Private m_daTSMUT00 As System.Data.SqlTypes.SqlDateTime
        Private m_daDMHDR00 As System.Data.SqlTypes.SqlDateTime
        Private m_daDMAFL00 As System.Data.SqlTypes.SqlDateTime
        Private m_daDMGRD00 As System.Data.SqlTypes.SqlDateTime
        Private m_dcNRSIC00 As System.Data.SqlTypes.SqlDecimal
        Private m_dcAZBSC00 As System.Data.SqlTypes.SqlDecimal
        ''' <summary>
        ''' m_iNRPAR00 is the only value Delete and SelectOne pass to their procedures, so it
        ''' selects the row for those calls. Its setter refuses null.
        ''' </summary>
        Private m_iNRPAR00 As System.Data.SqlTypes.SqlInt32
        Private m_siNRVRN00 As System.Data.SqlTypes.SqlInt16
        Private m_siCDBRA00 As System.Data.SqlTypes.SqlInt16
        ''' <summary>
        ''' The two SmallInt fields above are required by their setters and read without a null
        ''' test, while the DateTime fields m_daDMAFL00 and m_daDMGRD00 next to them may be null.
        ''' </summary>
        Private m_siDMAFLJJ As System.Data.SqlTypes.SqlInt16
        Private m_siDMGRDJJ As System.Data.SqlTypes.SqlInt16

        ''' <summary>
        ''' Only runs the base constructor. The connection, the ownership flag and the provider used
        ''' by every database method come from clsDBInteractionBase and must be in place before any
        ''' call, since each command is bound to m_scoMainConnection as it stands.
        ''' </summary>
        Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Sends every field to pr_etparu_Insert and returns True on success. It never returns
        ''' False, because every failure path throws.
        ''' </summary>
        Public Overrides Function Insert() As Boolean

            'Insert Method Declaration
            Dim oCmdInsert As SqlCommand = New SqlCommand
            oCmdInsert.CommandText = "dbo.[pr_etparu_Insert]"
            oCmdInsert.CommandType = CommandType.StoredProcedure
            ' The command borrows the base class connection. It never disposes that connection and
            ' only closes it when the base class marks it as owned locally.
            oCmdInsert.Connection = m_scoMainConnection

            Try
                'Add Parameters to SPROC
                Call oCmdInsert.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
                ' Each SqlParameter is built from its name, type, size, direction, nullable flag,
                ' precision, scale, an empty source column and a row version. The last two only
                ' matter when a data adapter writes back a DataRow, so here only the field value
                ' passed last counts. For example, @iNRPAR00 above is a 4-byte Int with precision
                ' 10.
                Call oCmdInsert.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRVRN00))
                ' The True in fifth position marks a nullable parameter. A field holding
                ' SqlInt16.Null or another typed Null goes out as a database NULL.
                Call oCmdInsert.Parameters.Add(New SqlParameter("@siCDBRA00", SqlDbType.SmallInt, 2, ParameterDirection.Input, True, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siCDBRA00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@daDMGRD00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMGRD00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@siDMGRDJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMGRDJJ))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@daDMAFL00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMAFL00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@siDMAFLJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMAFLJJ))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@dcAZBSC00", SqlDbType.Decimal, 9, ParameterDirection.Input, True, CType(11, Byte), CType(1, Byte), "", DataRowVersion.Proposed, m_dcAZBSC00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@daDMHDR00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMHDR00))
                ' Char sizes fix the width declared for each text parameter: 1 for @sCDIPA00 and
                ' @sSAREC00, 11 for @sCDSWI00, 6 for both CDNOG parameters and 8 for @sCDMUTER.
                ' The setters do not check length.
                Call oCmdInsert.Parameters.Add(New SqlParameter("@sCDIPA00", SqlDbType.[Char], 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDIPA00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@sCDSWI00", SqlDbType.[Char], 11, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDSWI00))
                ' Precision 6 with scale 1 leaves five digits before the decimal point and one
                ' after, so 12345.6 is the largest value. @dcAZBSC00 uses precision 11, scale 1,
                ' which gives up to 9999999999.9.
                Call oCmdInsert.Parameters.Add(New SqlParameter("@dcNRSIC00", SqlDbType.Decimal, 5, ParameterDirection.Input, False, CType(6, Byte), CType(1, Byte), "", DataRowVersion.Proposed, m_dcNRSIC00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@sCDNOG01", SqlDbType.[Char], 6, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDNOG01))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@sCDNOG02", SqlDbType.[Char], 6, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDNOG02))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.[Char], 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDMUTER))
                ' DateTime parameters use size 8, precision 23 and scale 3, the shape of the SQL
                ' Server datetime type, which stores time in steps of about 3 milliseconds.
                Call oCmdInsert.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daTSMUT00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMERF00))
                Call oCmdInsert.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.[Char], 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sSAREC00))
                ' @iErrorCode is the only output parameter; its value is read back after the
                ' procedure has run.
                Call oCmdInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                'Set the Default Connection
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' When the base class owns the connection it is opened just for this call and
                    ' closed again in Finally. A connection already left open would make Open
                    ' throw InvalidOperationException.
                    Call m_scoMainConnection.Open()
                Else
                    'Is the connection pending for a transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' A provider-owned connection is not opened here, so it must already be
                        ' open for ExecuteNonQuery. A pending transaction must be attached,
                        ' because SqlClient refuses to run a command on a connection with an
                        ' active transaction unless the command carries that transaction.
                        oCmdInsert.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Call the SProc
                Call oCmdInsert.ExecuteNonQuery()
                ' Output parameters receive their values only once the procedure has finished, so
                ' this read must follow execution. The result is stored in the inherited
                ' m_iErrorCode, where it stays visible after the call.
                m_iErrorCode = CType(oCmdInsert.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

                'Evaluate Exceptions
                'if Error Code <> 0, raise an error
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    ' This throw is caught by the Catch below and wrapped, so callers see the
                    ' generic message with this one as InnerException. For example, a returned
                    ' code of 5 gives an inner message ending in "ErrorCode: 5". A NULL code also
                    ' ends in an exception, because it never equals 0.
                    Throw New System.Exception("Stored Procedure 'pr_etparu_Insert' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                'Return Success
                Return True

            Catch ex As System.Exception
                ' Every failure is wrapped in one exception naming class and method: connection
                ' errors, SQL errors, conversion errors and the nonzero code alike. The cause is
                ' kept as InnerException, so handlers must look there for details.
                Throw New System.Exception("clsEtparu::Insert::Error occured.", ex)
            Finally
                ' Finally runs after both success and failure, so a locally owned connection is
                ' closed even when the call throws. A provider-owned connection stays open for
                ' further calls in the same transaction.
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Close the connection if the connection is being handled locally.
                    Call m_scoMainConnection.Close()
                End If
                ' Only the command is disposed. The connection belongs to the base class and
                ' outlives this call.
                oCmdInsert.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Runs pr_etparu_Update with the same parameter list as Insert and the same connection,
        ''' error and cleanup handling. Every field is sent, so a caller changing one column should
        ''' load the others first, for example with SelectOne. Otherwise the unset ones go out as
        ''' NULL.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            'Update Method Declaration
            Dim oCmdUpdate As SqlCommand = New SqlCommand
            oCmdUpdate.CommandText = "dbo.[pr_etparu_Update]"
            oCmdUpdate.CommandType = CommandType.StoredProcedure
            oCmdUpdate.Connection = m_scoMainConnection

            Try
                'Add Parameters to SPROC
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
                ' Parameter names, types, sizes and nullable flags repeat Insert's exactly. A
                ' change to one list should be matched in the other, in the fields and in
                ' SelectOne's column reading.
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@siNRVRN00", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siNRVRN00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@siCDBRA00", SqlDbType.SmallInt, 2, ParameterDirection.Input, True, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siCDBRA00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@daDMGRD00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMGRD00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@siDMGRDJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMGRDJJ))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@daDMAFL00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMAFL00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@siDMAFLJJ", SqlDbType.SmallInt, 2, ParameterDirection.Input, False, CType(5, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_siDMAFLJJ))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@dcAZBSC00", SqlDbType.Decimal, 9, ParameterDirection.Input, True, CType(11, Byte), CType(1, Byte), "", DataRowVersion.Proposed, m_dcAZBSC00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@daDMHDR00", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMHDR00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@sCDIPA00", SqlDbType.[Char], 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDIPA00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@sCDSWI00", SqlDbType.[Char], 11, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDSWI00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@dcNRSIC00", SqlDbType.Decimal, 5, ParameterDirection.Input, False, CType(6, Byte), CType(1, Byte), "", DataRowVersion.Proposed, m_dcNRSIC00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@sCDNOG01", SqlDbType.[Char], 6, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDNOG01))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@sCDNOG02", SqlDbType.[Char], 6, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDNOG02))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@sCDMUTER", SqlDbType.[Char], 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sCDMUTER))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@daTSMUT00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daTSMUT00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@daDMERF00", SqlDbType.DateTime, 8, ParameterDirection.Input, False, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daDMERF00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@sSAREC00", SqlDbType.[Char], 1, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sSAREC00))
                Call oCmdUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                'Set the Default Connection
                If m_bMainConnectionIsCreatedLocal = True Then
                    Call m_scoMainConnection.Open()
                Else
                    'Is the connection pending for a transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' As in Insert, the command only joins the provider's transaction when one
                        ' is pending; otherwise it runs on its own.
                        oCmdUpdate.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Call the SProc
                Call oCmdUpdate.ExecuteNonQuery()
                ' m_iErrorCode is overwritten by every operation, so it reflects only the most
                ' recent procedure run.
                m_iErrorCode = CType(oCmdUpdate.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

                'Evaluate Exceptions
                'if Error Code <> 0, raise an error
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_etparu_Update' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                'Return Success
                Return True

            Catch ex As System.Exception
                Throw New System.Exception("clsEtparu::Update::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Close the connection if the connection is being handled locally.
                    Call m_scoMainConnection.Close()
                End If
                oCmdUpdate.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Removes the row matching m_iNRPAR00 through pr_etparu_Delete. No other field is sent,
        ''' and the fields keep their values after the delete. The row count from ExecuteNonQuery is
        ''' discarded, so whether a missing row counts as an error rests only on the code the
        ''' procedure returns.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            'Delete Method Declaration
            Dim oCmdDelete As SqlCommand = New SqlCommand
            oCmdDelete.CommandText = "dbo.[pr_etparu_Delete]"
            oCmdDelete.CommandType = CommandType.StoredProcedure
            oCmdDelete.Connection = m_scoMainConnection

            Try
                'Add Parameters to SPROC
                Call oCmdDelete.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
                ' Only the key and the error output are passed. An iNRPAR00 never set goes out as
                ' NULL.
                Call oCmdDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                'Set the Default Connection
                If m_bMainConnectionIsCreatedLocal = True Then
                    Call m_scoMainConnection.Open()
                Else
                    'Is the connection pending for a transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        oCmdDelete.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Call the SProc
                Call oCmdDelete.ExecuteNonQuery()
                ' The delete reports failure only through this output and through SQL exceptions,
                ' both of which end in the wrapper thrown by the Catch.
                m_iErrorCode = CType(oCmdDelete.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

                'Evaluate Exceptions
                'if Error Code <> 0, raise an error
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_etparu_Delete' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                'Return Success
                Return True

            Catch ex As System.Exception
                Throw New System.Exception("clsEtparu::Delete::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Close the connection if the connection is being handled locally.
                    Call m_scoMainConnection.Close()
                End If
                oCmdDelete.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Fetches the rows for m_iNRPAR00 into a DataTable named etparu, copies the first row into
        ''' the fields and returns the whole table. With no rows the fields keep their previous
        ''' values and an empty table comes back, which is the only sign that nothing matched.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            'SelectOne Method Declaration
            Dim oCmdSelectOne As New SqlCommand
            oCmdSelectOne.CommandText = "dbo.[pr_etparu_SelectOne]"
            oCmdSelectOne.CommandType = CommandType.StoredProcedure
            Dim oda As DataTable = New DataTable("etparu")
            ' Fill runs the procedure through this adapter. Given a closed connection, Fill opens
            ' it and closes it again on its own, so both select methods also work on a provider
            ' connection that is still closed, unlike the non-query methods.
            Dim adapter As SqlDataAdapter = New SqlDataAdapter(oCmdSelectOne)
            oCmdSelectOne.Connection = m_scoMainConnection

            Try
                'Add Parameters to SPROC
                Call oCmdSelectOne.Parameters.Add(New SqlParameter("@iNRPAR00", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNRPAR00))
                Call oCmdSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

                'Set the Default Connection
                If m_bMainConnectionIsCreatedLocal = True Then
                    Call m_scoMainConnection.Open()
                Else
                    'Is the connection pending for a transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' The transaction is set on the command itself, which the adapter uses as
                        ' its select command, so Fill runs inside it.
                        oCmdSelectOne.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Call the SProc
                Call adapter.Fill(oda)
                ' Read after Fill, which has already consumed and closed the result reader; output
                ' parameters are filled in only once that reader is closed.
                m_iErrorCode = CType(oCmdSelectOne.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

                'Evaluate Exceptions
                'if Error Code <> 0, raise an error
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_etparu_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If

                ' Only row 0 is copied. Any further rows remain only in the returned table.
                If oda.Rows.Count > 0 Then

                    ' Required columns are converted without a DBNull test. A NULL in one of them
                    ' makes CInt, CShort, CStr, CDec or CDate throw InvalidCastException, which
                    ' the Catch wraps.
                    m_iNRPAR00 = New SqlInt32(CInt(oda.Rows(0)("NRPAR00")))
                    ' Result columns carry no type prefix: field m_siNRVRN00 reads column NRVRN00,
                    ' m_sCDIPA00 reads CDIPA00, and so on.
                    m_siNRVRN00 = New SqlInt16(CShort(oda.Rows(0)("NRVRN00")))

                    'Column allows NULL values - test for DBNull and assign value
                    If oda.Rows(0)("CDBRA00") Is DBNull.Value Then
                        ' Nullable columns map DBNull to the typed Null, which keeps a missing
                        ' value distinct from zero or an empty string.
                        m_siCDBRA00 = SqlInt16.Null
                    Else
                        m_siCDBRA00 = New SqlInt16(CShort(oda.Rows(0)("CDBRA00")))
                    End If

                    'Column allows NULL values - test for DBNull and assign value
                    If oda.Rows(0)("DMGRD00") Is DBNull.Value Then
                        m_daDMGRD00 = SqlDateTime.Null
                    Else
                        m_daDMGRD00 = New SqlDateTime(CDate(oda.Rows(0)("DMGRD00")))
                    End If

                    ' DMGRDJJ is read unconditionally, although the DMGRD00 date read just above
                    ' may be null.
                    m_siDMGRDJJ = New SqlInt16(CShort(oda.Rows(0)("DMGRDJJ")))

                    'Column allows NULL values - test for DBNull and assign value
                    If oda.Rows(0)("DMAFL00") Is DBNull.Value Then
                        m_daDMAFL00 = SqlDateTime.Null
                    Else
                        m_daDMAFL00 = New SqlDateTime(CDate(oda.Rows(0)("DMAFL00")))
                    End If

                    m_siDMAFLJJ = New SqlInt16(CShort(oda.Rows(0)("DMAFLJJ")))

                    'Column allows NULL values - test for DBNull and assign value
                    If oda.Rows(0)("AZBSC00") Is DBNull.Value Then
                        m_dcAZBSC00 = SqlDecimal.Null
                    Else
                        ' CDec goes through System.Decimal, so the resulting SqlDecimal takes its
                        ' precision and scale from the value read, not from the 11 and 1 declared
                        ' on the parameter.
                        m_dcAZBSC00 = New SqlDecimal(CDec(oda.Rows(0)("AZBSC00")))
                    End If

                    'Column allows NULL values - test for DBNull and assign value
                    If oda.Rows(0)("DMHDR00") Is DBNull.Value Then
                        m_daDMHDR00 = SqlDateTime.Null
                    Else
                        m_daDMHDR00 = New SqlDateTime(CDate(oda.Rows(0)("DMHDR00")))
                    End If

                    ' From here to SAREC00, only the two CDNOG columns are tested for DBNull. The
                    ' other columns are required.
                    m_sCDIPA00 = New SqlString(CStr(oda.Rows(0)("CDIPA00")))
                    m_sCDSWI00 = New SqlString(CStr(oda.Rows(0)("CDSWI00")))
                    m_dcNRSIC00 = New SqlDecimal(CDec(oda.Rows(0)("NRSIC00")))

                    'Column allows NULL values - test for DBNull and assign value
                    If oda.Rows(0)("CDNOG01") Is DBNull.Value Then
                        m_sCDNOG01 = SqlString.Null
                    Else
                        m_sCDNOG01 = New SqlString(CStr(oda.Rows(0)("CDNOG01")))
                    End If

                    'Column allows NULL values - test for DBNull and assign value
                    If oda.Rows(0)("CDNOG02") Is DBNull.Value Then
                        m_sCDNOG02 = SqlString.Null
                    Else
                        m_sCDNOG02 = New SqlString(CStr(oda.Rows(0)("CDNOG02")))
                    End If

                    m_sCDMUTER = New SqlString(CStr(oda.Rows(0)("CDMUTER")))
                    ' TSMUT00 and DMERF00 are required DateTime columns, so they are converted
                    ' directly.
                    m_daTSMUT00 = New SqlDateTime(CDate(oda.Rows(0)("TSMUT00")))
                    m_daDMERF00 = New SqlDateTime(CDate(oda.Rows(0)("DMERF00")))
                    m_sSAREC00 = New SqlString(CStr(oda.Rows(0)("SAREC00")))
                End If

                'Return the result table from the Sproc
                Return oda

            Catch ex As System.Exception
                ' A nonzero error code raised above also ends here, and the partly filled table is
                ' then lost to the caller.
                Throw New System.Exception("clsEtparu::SelectOne::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Close the connection if the connection is being handled locally.
                    Call m_scoMainConnection.Close()
                End If
                ' The command and adapter are disposed, but the returned DataTable is disconnected
                ' from both and stays usable.
                oCmdSelectOne.Dispose()
                adapter.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Returns every row pr_etparu_SelectAll yields. No filter parameter is sent, and no field
        ''' changes except the inherited error code.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable

            'SelectAll Method Declaration
            Dim oCmdSelectAll As New SqlCommand
            oCmdSelectAll.CommandText = "dbo.[pr_etparu_SelectAll]"
            oCmdSelectAll.CommandType = CommandType.StoredProcedure
            Dim oda As DataTable = New DataTable("etparu")
            Dim adapter As SqlDataAdapter = New SqlDataAdapter(oCmdSelectAll)
            ' Same connection pattern as SelectOne: bound to the base connection and opened by
            ' Fill if closed and not owned locally.
            oCmdSelectAll.Connection = m_scoMainConnection
            Try
                'Add Parameters to SPROC
                Call oCmdSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
                'Set the Default Connection
                If m_bMainConnectionIsCreatedLocal = True Then
                    Call m_scoMainConnection.Open()
                Else
                    'Is the connection pending for a transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        oCmdSelectAll.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Call the SProc
                Call adapter.Fill(oda)
                ' As in SelectOne, the code is read after Fill. A nonzero value throws before the
                ' Return, so the caller never receives the filled table.
                m_iErrorCode = CType(oCmdSelectAll.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)
                'Evaluate Exceptions
                'if Error Code <> 0, raise an error
                If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                    Throw New System.Exception("Stored Procedure 'pr_etparu_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString)
                End If
                'Return the result table from the Sproc
                Return oda

            Catch ex As System.Exception
                Throw New System.Exception("clsEtparu::SelectAll::Error occured.", ex)
            Finally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Close the connection if the connection is being handled locally.
                    Call m_scoMainConnection.Close()
                End If
                oCmdSelectAll.Dispose()
                adapter.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' iNRPAR00 is the key used by Delete and SelectOne. Null is refused with
        ''' ArgumentOutOfRangeException, so once set the key can only change to another concrete
        ''' value.
        ''' </summary>
        Public Property iNRPAR00() As SqlInt32
            Get
                Return m_iNRPAR00
            End Get
            Set(ByVal Value As SqlInt32)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iNRPAR00", "iNRPAR00 can't be NULL")
                Else
                    m_iNRPAR00 = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Required column; any value including 0 is accepted, and only SqlInt16.Null is refused.
        ''' </summary>
        Public Property siNRVRN00() As SqlInt16
            Get
                Return m_siNRVRN00
            End Get
            Set(ByVal Value As SqlInt16)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("siNRVRN00", "siNRVRN00 can't be NULL")
                Else
                    m_siNRVRN00 = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' No null check: this column is nullable in the procedures and in SelectOne. SqlInt16.Null
        ''' is stored here and later sent as NULL.
        ''' </summary>
        Public Property siCDBRA00() As SqlInt16
            Get
                Return m_siCDBRA00
            End Get
            Set(ByVal Value As SqlInt16)
                m_siCDBRA00 = Value
            End Set
        End Property
        ''' <summary>
        ''' Nullable date; passing SqlDateTime.Null clears it, and it is then written as NULL by
        ''' Insert or Update.
        ''' </summary>
        Public Property daDMGRD00() As SqlDateTime
            Get
                Return m_daDMGRD00
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daDMGRD00 = Value
            End Set
        End Property
        ''' <summary>
        ''' Required, even though daDMGRD00 beside it accepts null. A value of 0 is allowed; only
        ''' SqlInt16.Null is refused.
        ''' </summary>
        Public Property siDMGRDJJ() As SqlInt16
            Get
                Return m_siDMGRDJJ
            End Get
            Set(ByVal Value As SqlInt16)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("siDMGRDJJ", "siDMGRDJJ can't be NULL")
                Else
                    m_siDMGRDJJ = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Nullable date with no check, paired with the required siDMAFLJJ below.
        ''' </summary>
        Public Property daDMAFL00() As SqlDateTime
            Get
                Return m_daDMAFL00
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daDMAFL00 = Value
            End Set
        End Property
        ''' <summary>
        ''' Required; only SqlInt16.Null is rejected, and neither sign nor range is checked.
        ''' </summary>
        Public Property siDMAFLJJ() As SqlInt16
            Get
                Return m_siDMAFLJJ
            End Get
            Set(ByVal Value As SqlInt16)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("siDMAFLJJ", "siDMAFLJJ can't be NULL")
                Else
                    m_siDMAFLJJ = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Accepts any SqlDecimal, including Null and values with more than one decimal place. The
        ''' value is stored unchanged, because the setter does not enforce the precision 11, scale 1
        ''' declared on the parameter.
        ''' </summary>
        Public Property dcAZBSC00() As SqlDecimal
            Get
                Return m_dcAZBSC00
            End Get
            Set(ByVal Value As SqlDecimal)
                m_dcAZBSC00 = Value
            End Set
        End Property
        ''' <summary>
        ''' Nullable date; stored as given.
        ''' </summary>
        Public Property daDMHDR00() As SqlDateTime
            Get
                Return m_daDMHDR00
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daDMHDR00 = Value
            End Set
        End Property
        ''' <summary>
        ''' Refuses only null. Neither an empty string nor one longer than the size-1 parameter is
        ''' rejected here.
        ''' </summary>
        Public Property sCDIPA00() As SqlString
            Get
                Return m_sCDIPA00
            End Get
            Set(ByVal Value As SqlString)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("sCDIPA00", "sCDIPA00 can't be NULL")
                Else
                    m_sCDIPA00 = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Required; the 11-character width of its parameter is not checked by this setter.
        ''' </summary>
        Public Property sCDSWI00() As SqlString
            Get
                Return m_sCDSWI00
            End Get
            Set(ByVal Value As SqlString)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("sCDSWI00", "sCDSWI00 can't be NULL")
                Else
                    m_sCDSWI00 = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Null is refused, but the precision 6, scale 1 range is not checked. A value such as
        ''' 123456.7 is accepted here, and the range is left to the database call.
        ''' </summary>
        Public Property dcNRSIC00() As SqlDecimal
            Get
                Return m_dcNRSIC00
            End Get
            Set(ByVal Value As SqlDecimal)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("dcNRSIC00", "dcNRSIC00 can't be NULL")
                Else
                    m_dcNRSIC00 = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Nullable like sCDNOG02: there is no check, so Null is stored and SelectOne maps DBNull
        ''' back to Null.
        ''' </summary>
        Public Property sCDNOG01() As SqlString
            Get
                Return m_sCDNOG01
            End Get
            Set(ByVal Value As SqlString)
                m_sCDNOG01 = Value
            End Set
        End Property
        Public Property sCDNOG02() As SqlString
            Get
                Return m_sCDNOG02
            End Get
            Set(ByVal Value As SqlString)
                m_sCDNOG02 = Value
            End Set
        End Property
        ''' <summary>
        ''' Required and must be set before Insert or Update; the width of 8 is not checked here.
        ''' </summary>
        Public Property sCDMUTER() As SqlString
            Get
                Return m_sCDMUTER
            End Get
            Set(ByVal Value As SqlString)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("sCDMUTER", "sCDMUTER can't be NULL")
                Else
                    m_sCDMUTER = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Required. A SqlDateTime already lies within the SQL Server datetime range, because its
        ''' constructor enforces it, so only null needs rejecting.
        ''' </summary>
        Public Property daTSMUT00() As SqlDateTime
            Get
                Return m_daTSMUT00
            End Get
            Set(ByVal Value As SqlDateTime)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("daTSMUT00", "daTSMUT00 can't be NULL")
                Else
                    m_daTSMUT00 = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Required like daTSMUT00 and read back without a null test in SelectOne.
        ''' </summary>
        Public Property daDMERF00() As SqlDateTime
            Get
                Return m_daDMERF00
            End Get
            Set(ByVal Value As SqlDateTime)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("daDMERF00", "daDMERF00 can't be NULL")
                Else
                    m_daDMERF00 = Value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Last of the eleven setters that refuse null; the other seven columns accept it, which
        ''' makes up all eighteen fields.
        ''' </summary>
        Public Property sSAREC00() As SqlString
            Get
                Return m_sSAREC00
            End Get
            Set(ByVal Value As SqlString)
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("sSAREC00", "sSAREC00 can't be NULL")
                Else
                    m_sSAREC00 = Value
                End If
            End Set
        End Property

    End Class
End Namespace
