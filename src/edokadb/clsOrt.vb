' Maps one table of places to stored procedures (pr_ort_Insert, Update, Delete, SelectOne,
' SelectAll), with the four columns held in the private Sql-typed fields below. Callers set fields
' through the properties, then call a command method. Alternatively they call SelectOne, which
' loads the first returned row back into the fields. Each method builds its own SqlCommand on the
' inherited main connection and reads the procedure's @iErrorCode output. The connection is opened
' and closed only when m_bMainConnectionIsCreatedLocal is set; otherwise it is left to the
' provider and joins its pending transaction.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace edokadb
Public Class clsOrt
    Inherits clsDBInteractionBase

    Private m_iOrtnr As SqlInt32
    ''' <summary>
    ''' The Sql types let these columns carry database NULL, which SelectOne writes back as
    ''' SqlString.Null when a column is DBNull.
    ''' </summary>
    Private m_sKz As SqlString
    Private m_sOrt As SqlString
    Private m_sPlz As SqlString

    ''' <summary>
    ''' Sends all four fields to pr_ort_Insert. Any failure ends in an exception, so True is the
    ''' only value ever returned.
    ''' </summary>
    Public Overrides Function Insert() As Boolean

        Dim scmCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_ort_Insert]"
        scmCommand.CommandType = CommandType.StoredProcedure

        scmCommand.Connection = m_scoMainConnection
        Try
            ' The Sql-typed field goes in as the parameter value, so a SqlNull field reaches the
            ' procedure as NULL. @iortnr is declared non-nullable while the three string
            ' parameters are nullable.
            scmCommand.Parameters.Add(New SqlParameter("@iortnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iOrtnr))
            ' Declared sizes are 10, 50 and 4 characters for plz, ort and kz.
            scmCommand.Parameters.Add(New SqlParameter("@splz", SqlDbType.VarChar, 10, ParameterDirection.Input, True, CType(0, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_sPlz))
            scmCommand.Parameters.Add(New SqlParameter("@sort", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_sOrt))
            scmCommand.Parameters.Add(New SqlParameter("@skz", SqlDbType.VarChar, 4, ParameterDirection.Input, True, CType(0, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_sKz))
            ' Output only, so the m_iErrorCode value passed here is not sent. The procedure's
            ' result is read back after execution.
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened and closed per call. Otherwise the connection
            ' is assumed already open, and the command is enlisted in the provider's transaction
            ' only when one is pending.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            ' A code of 0 means success. Any other value raises an exception inside the Try, so
            ' the Catch below wraps it again.
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ort_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
        
            Return True
        Catch ex As Exception
            ' Callers always receive this outer exception; the procedure's error code or the
            ' SqlClient error is in InnerException.
            Throw New Exception("clsOrt::Insert::Error occured.", ex)
        Finally
            ' The connection is closed only if this object created it, so a shared connection
            ' stays open for the rest of the provider's transaction.
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            scmCommand.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same steps as Insert, but with pr_ort_Update. All four current field values are sent, so
    ''' fields not loaded or set beforehand go in with whatever they currently hold.
    ''' </summary>
    Public Overrides Function Update() As Boolean

        Dim scmCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_ort_Update]"
        scmCommand.CommandType = CommandType.StoredProcedure

        scmCommand.Connection = m_scoMainConnection
        Try
            scmCommand.Parameters.Add(New SqlParameter("@iortnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iOrtnr))
            scmCommand.Parameters.Add(New SqlParameter("@splz", SqlDbType.VarChar, 10, ParameterDirection.Input, True, CType(0, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_sPlz))
            scmCommand.Parameters.Add(New SqlParameter("@sort", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_sOrt))
            scmCommand.Parameters.Add(New SqlParameter("@skz", SqlDbType.VarChar, 4, ParameterDirection.Input, True, CType(0, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_sKz))
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            ' For example, if the procedure returns 3, the exception message ends with ": 3", and
            ' that exception becomes the inner exception of the clsOrt::Update error.
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ort_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
        
            Return True
        Catch ex As Exception
            Throw New Exception("clsOrt::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            scmCommand.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Sends only the key to pr_ort_Delete. The other fields are neither sent nor cleared
    ''' afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean

        Dim scmCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_ort_Delete]"
        scmCommand.CommandType = CommandType.StoredProcedure

        scmCommand.Connection = m_scoMainConnection
        Try
            scmCommand.Parameters.Add(New SqlParameter("@iortnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iOrtnr))
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmCommand.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ort_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
        
            Return True
        Catch ex As Exception
            Throw New Exception("clsOrt::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            scmCommand.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs pr_ort_SelectOne for the current key and returns the filled table. As a side effect, it
    ''' copies the first row into the fields.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable

        Dim scmCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_ort_SelectOne]"
        scmCommand.CommandType = CommandType.StoredProcedure

        Dim tblReturn As DataTable = New DataTable("ort")
        ' The adapter wraps this same command, so the parameters added below and the transaction
        ' set below apply to its Fill.
        Dim adpSelect As New SqlClient.SqlDataAdapter(scmCommand)

        scmCommand.Connection = m_scoMainConnection
        Try
            scmCommand.Parameters.Add(New SqlParameter("@iortnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iOrtnr))
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            adpSelect.Fill(tblReturn)

            ' The output parameter is read only after Fill has consumed the result set.
            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ort_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' With no rows, the fields keep their previous values and an empty table is returned.
            ' With several rows, only the first is copied.
            If tblReturn.Rows.Count > 0 Then
                ' ortnr is cast without a DBNull check, matching the rule that the key is never
                ' NULL.
                m_iOrtnr = CType(tblReturn.Rows(0)("ortnr"), System.Int32)
                ' Each nullable column is checked against DBNull first, because casting DBNull to
                ' String would fail. A NULL plz therefore becomes SqlString.Null rather than an
                ' empty string.
                If tblReturn.Rows(0)("plz") Is System.DBNull.Value Then
                    m_sPlz = SqlString.Null
                Else
                    m_sPlz = CType(tblReturn.Rows(0)("plz"), System.String)
                End If
                If tblReturn.Rows(0)("ort") Is System.DBNull.Value Then
                    m_sOrt = SqlString.Null
                Else
                    m_sOrt = CType(tblReturn.Rows(0)("ort"), System.String)
                End If
                If tblReturn.Rows(0)("kz") Is System.DBNull.Value Then
                    m_sKz = SqlString.Null
                Else
                    m_sKz = CType(tblReturn.Rows(0)("kz"), System.String)
                End If
            End If
            Return tblReturn
        Catch ex As Exception
            Throw New Exception("clsOrt::SelectOne::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            scmCommand.Dispose()
            ' The adapter is disposed after the command; both were created per call.
            adpSelect.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Returns every row from pr_ort_SelectAll in a table named "ort". The instance fields are
    ''' neither used nor changed.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable

        Dim scmCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand

        scmCommand.CommandText = "dbo.[pr_ort_SelectAll]"
        scmCommand.CommandType = CommandType.StoredProcedure

        Dim tblReturn As DataTable = New DataTable("ort")
        Dim adpSelect As New SqlClient.SqlDataAdapter(scmCommand)

        scmCommand.Connection = m_scoMainConnection
        Try

            ' The only parameter is the error-code output, since the procedure takes no key.
            scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, [Byte]), CType(0, [Byte]), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If


            ' The table is filled before the error code is checked. A nonzero code therefore
            ' discards the filled table and throws.
            adpSelect.Fill(tblReturn)

            m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_ort_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return tblReturn
        Catch ex As Exception
            Throw New Exception("clsOrt::SelectAll::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            scmCommand.Dispose()
            adpSelect.Dispose()

        End Try

    End Function

    Public Property iOrtnr() As SqlInt32
        Get
            Return m_iOrtnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' Rejecting null here keeps m_iOrtnr usable for the non-nullable @iortnr parameter.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iOrtnr", "iOrtnr can't be NULL")
            End If
            m_iOrtnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Postal-code column, at most 10 characters on the parameter. SqlString.Null is accepted and
    ''' sent as database NULL.
    ''' </summary>
    Public Property sPlz() As SqlString
        Get
            Return m_sPlz
        End Get
        Set(ByVal Value As SqlString)
            m_sPlz = Value
        End Set
    End Property

    ''' <summary>
    ''' Place-name column, at most 50 characters on the parameter. Null is allowed.
    ''' </summary>
    Public Property sOrt() As SqlString
        Get
            Return m_sOrt
        End Get
        Set(ByVal Value As SqlString)
            m_sOrt = Value
        End Set
    End Property

    ''' <summary>
    ''' kz column, at most 4 characters on the parameter. Null is allowed.
    ''' </summary>
    Public Property sKz() As SqlString
        Get
            Return m_sKz
        End Get
        Set(ByVal Value As SqlString)
            m_sKz = Value
        End Set
    End Property

End Class
End Namespace
