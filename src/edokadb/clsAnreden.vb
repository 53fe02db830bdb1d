Namespace edokadb
''' <summary>
''' Maps one salutation row (key nrard00, text caprs00) onto stored procedures. Every public method
''' either succeeds or throws, and each failure reaches the caller wrapped as
''' "clsAnreden::&lt;method&gt;::Error occured." with the real cause as InnerException.
''' </summary>
Public Class clsAnreden
    Inherits clsDBInteractionBase
    ''''
    ' Private member-variables to store the table's column values
    ''''
    Private m_iNrard00 As SqlTypes.SqlInt32
    Private m_sCaprs00 As SqlTypes.SqlString

#Region "Public data access methods"

    ''''
    ' Inserts a new row representing this object to the database
    ''''
    Public Overrides Function Insert() As Boolean

        Dim scmCommand As New SqlClient.SqlCommand
        scmCommand.CommandText = "dbo.[pr_anreden_Insert]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            ' Set the command parameters based on our internal state
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@inrard00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNrard00))
            ' Null in m_sCaprs00 is sent as database NULL. The parameter size is 50, so longer
            ' strings are cut to 50 characters before they reach the procedure.
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@scaprs00", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCaprs00))
            ' Declared as Output, so the value passed in from m_iErrorCode is not sent. Only the
            ' procedure's returned code matters.
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Open the database connection
            If m_bMainConnectionIsCreatedLocal Then
                ' Only a locally created connection is opened here. A provider's connection is
                ' expected to be open already and is never opened or closed by this class.
                m_scoMainConnection.Open()
            Else
                ' When the connection comes from the provider and that provider has an open
                ' transaction, the command must enlist in it. SqlClient refuses to execute a
                ' command without Transaction set on a connection that has a pending local
                ' transaction.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute the sql statement
            scmCommand.ExecuteNonQuery

            ' Return any output or transformed parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' Return false if the stored procedure reported an error
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                ' This exception is caught by the Catch below and wrapped again, so callers see
                ' the procedure's error code only in InnerException. Insert never returns False.
                Throw New Exception("Stored Procedure 'pr_anreden_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Reached only when @iErrorCode came back as 0.
            Return True
        Catch Ex As Exception
            Throw New Exception("clsAnreden::Insert::Error occured.", Ex)
        Finally
            ' A shared provider connection stays open so that later commands in the same
            ' transaction can still use it.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            ' Runs after the return value or exception is decided, so the command is disposed on
            ' every path.
            scmCommand.Dispose
            scmCommand = Nothing
        End Try

    End Function
#Enable Warning


    ''''
    ' Updates an existing row in the database based on this object's state
    ''''
    Public Overrides Function Update() As Boolean

        Dim scmCommand As New SqlClient.SqlCommand
        scmCommand.CommandText = "dbo.[pr_anreden_Update]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            ' Set the command parameters based on our internal state
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@inrard00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNrard00))
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@scaprs00", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sCaprs00))
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Open the database connection
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute the sql statement
            scmCommand.ExecuteNonQuery

            ' Return any output or transformed parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' Return false if the stored procedure reported an error
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                ' Same wrapping as in Insert: the error code appears only in InnerException.
                Throw New Exception("Stored Procedure 'pr_anreden_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch Ex As Exception
            Throw New Exception("clsAnreden::Update::Error occured.", Ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose
            scmCommand = Nothing
        End Try

    End Function
#Enable Warning


    ''''
    ' Deletes this object from the database based on the primary key.  Make sure
    ' to set the primary key before calling
    ''''
    Public Overrides Function Delete() As Boolean

        ' Delete sends only the key. iNrard00 must be set first, because the field otherwise holds
        ' the default SqlInt32, which is Null.
        Dim scmCommand As New SqlClient.SqlCommand
        scmCommand.CommandText = "dbo.[pr_anreden_Delete]"
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.Connection = m_scoMainConnection

        Try
            ' Set the command parameters based on our internal state
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@inrard00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNrard00))
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Open the database connection
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute the sql statement
            scmCommand.ExecuteNonQuery

            ' Return any output or transformed parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' Return false if the stored procedure reported an error
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_anreden_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch Ex As Exception
            Throw New Exception("clsAnreden::Delete::Error occured.", Ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose
            scmCommand = Nothing
        End Try

    End Function
#Enable Warning


    ''''
    ' Select a single row from the database by primary key.  Returns the result
    ' in a datatable
    ''''
    Public Overrides Function SelectOne() As DataTable

        Dim scmCommand As New SqlClient.SqlCommand
        scmCommand.CommandText = "dbo.[pr_anreden_SelectOne]"
        scmCommand.CommandType = CommandType.StoredProcedure
        Dim dtSelectOne As DataTable = New DataTable("anreden")
        ' The adapter keeps a reference to scmCommand, so assigning the connection afterwards
        ' still applies to Fill.
        Dim sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
        scmCommand.Connection = m_scoMainConnection

        Try
            ' Set the command parameters based on our internal state
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@inrard00", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNrard00))
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Open the database connection
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute the stored proc and save it to the DataAdapter
            sdaDataAdapter.Fill(dtSelectOne)

            ' Return any output or transformed parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' Throw an exception if the stored procedure reported an error
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                ' Fill has already loaded rows at this point, but they are discarded, because the
                ' table is never returned when the code is non-zero.
                Throw New Exception("Stored Procedure 'pr_anreden_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Retrieve the values from the datatable
            If dtSelectOne.Rows.Count > 0 Then
                ' CInt assumes nrard00 is never DBNull in the result. A DBNull here would throw
                ' and be wrapped as a SelectOne error.
                m_iNrard00 = New SqlTypes.SqlInt32(CInt(dtSelectOne.Rows(0)("nrard00")))

                If dtSelectOne.Rows(0)("caprs00") Is DBNull.Value Then
                    ' DBNull becomes SqlString.Null, so a NULL caprs00 round-trips unchanged
                    ' through a later Update.
                    m_sCaprs00 = SqlTypes.SqlString.Null
                Else
                    m_sCaprs00 = New SqlTypes.SqlString(CStr(dtSelectOne.Rows(0)("caprs00")))
                End If

            End If

            Return dtSelectOne
        Catch Ex As Exception
            Throw New Exception("clsAnreden::SelectOne::Error occured.", Ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose
            scmCommand = Nothing

            sdaDataAdapter.Dispose
            sdaDataAdapter = Nothing
        End Try

    End Function
#Enable Warning


    ''''
    ' Select all rows from the database.  Returns the result in a datatable
    ''''
    Public Overrides Function SelectAll() As DataTable

        ' SelectAll takes no key and leaves m_iNrard00 and m_sCaprs00 untouched. Only the returned
        ' table carries the data.
        Dim scmCommand As New SqlClient.SqlCommand
        scmCommand.CommandText = "dbo.[pr_anreden_SelectAll]"
        scmCommand.CommandType = CommandType.StoredProcedure
        Dim dtSelectAll As DataTable = New DataTable("anreden")
        Dim sdaDataAdapter As New SqlClient.SqlDataAdapter(scmCommand)
        scmCommand.Connection = m_scoMainConnection

        Try
            ' Set the command parameters based on our internal state
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Open the database connection
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Execute the stored proc and save it to the DataAdapter
            sdaDataAdapter.Fill(dtSelectAll)

            ' Return any output or transformed parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' Throw an exception if the stored procedure reported an error
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_anreden_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return dtSelectAll
        Catch Ex As Exception
            Throw New Exception("clsAnreden::SelectAll::Error occured.", Ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            scmCommand.Dispose
            scmCommand = Nothing

            sdaDataAdapter.Dispose
            sdaDataAdapter = Nothing
        End Try

    End Function
#Enable Warning

#End Region

#Region "Public properties"

    Public Property iNrard00() As SqlTypes.SqlInt32
        Get
            Return m_iNrard00
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            ' The key parameter is declared non-nullable, so Null is rejected here rather than at
            ' the database.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iNrard00", "iNrard00 can't be NULL")
            End If
            m_iNrard00 = Value
        End Set
    End Property

    Public Property sCaprs00() As SqlTypes.SqlString
        Get
            Return m_sCaprs00
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            ' No check is made here. Null is allowed and length is limited only by the
            ' 50-character parameter size.
            m_sCaprs00 = Value
        End Set
    End Property

#End Region

End Class
End Namespace
