' Maps a single document row, a string ID plus binary content, onto five stored procedures for
' insert, update, delete, select-one and select-all. Every method follows the same path: it builds
' a stored-procedure command on the inherited main connection, and opens that connection only when
' it was created locally. Otherwise it joins the connection provider's pending transaction, runs
' the command, reads the @iErrorCode output and throws on any nonzero value. SelectOne also copies
' the first returned row back into the fields, so callers set sDokumentID first and then read
' biDokument.
Option Strict On
Option Explicit On 

Imports ElneVex.edokadb

Namespace edokadb
    Public Class clsDoks
        Inherits clsDBInteractionBase

        Private m_biDokument As SqlTypes.SqlBinary
        ''' <summary>
        ''' Key used by every procedure except SelectAll. The property setter refuses Null, but
        ''' SelectOne may overwrite it from the returned row.
        ''' </summary>
        Private m_sDokumentID As SqlTypes.SqlString

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Returns True only when the procedure reports error code 0. Every other outcome surfaces
        ''' as an exception rather than a False result.
        ''' </summary>
        Public Overrides Function Insert() As Boolean

            Dim cmdInsert As New SqlClient.SqlCommand

            cmdInsert.CommandText = "dbo.[pr_Doks_Insert]"
            cmdInsert.CommandType = CommandType.StoredProcedure
            cmdInsert.Connection = m_scoMainConnection

            Try
                ' The ID goes as VarChar of size 22 and is marked non-nullable. The last
                ' constructor argument supplies the value, taken from the field at call time.
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@sDokumentID", SqlDbType.VarChar, 22, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sDokumentID))
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@biDokument", SqlDbType.Binary, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_biDokument))
                ' The current m_iErrorCode is passed only to fill the constructor. The Output
                ' direction means the procedure's value replaces it after execution.
                cmdInsert.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                ' A locally created connection is opened here and closed in Finally. A shared
                ' connection is assumed already open and is enlisted in the provider's transaction
                ' only when one is pending.
                If (m_bMainConnectionIsCreatedLocal = True) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then cmdInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If

                cmdInsert.ExecuteNonQuery()
                ' The output value is cast to SqlInt32, then to Integer and wrapped again. The
                ' field therefore holds the code the procedure returned.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdInsert.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                ' For example, a returned code of 3 raises "...reported the ErrorCode: 3". The
                ' Catch below then wraps that exception as its inner exception.
                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then Throw New System.Exception("Stored Procedure 'pr_Doks_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)

                Return True

            Catch exc As Exception
                ' Any failure, including the error-code exception above, is rethrown with the
                ' method name in the message and the cause kept as InnerException.
                Throw New System.Exception("clsDoks::Insert::Error occured.", exc)
            Finally
                ' Only a connection this object opened is closed, so a shared connection stays
                ' open for the provider and its transaction.
                If (m_bMainConnectionIsCreatedLocal = True) Then m_scoMainConnection.Close()
                cmdInsert.Dispose()
            End Try
        End Function
        ''' <summary>
        ''' Same flow as Insert against pr_Doks_Update, with the same parameters. The procedure
        ''' receives both the key and the new content.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim cmdUpdate As New SqlClient.SqlCommand

            cmdUpdate.CommandText = "dbo.[pr_Doks_Update]"
            cmdUpdate.CommandType = CommandType.StoredProcedure
            cmdUpdate.Connection = m_scoMainConnection

            Try
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@sDokumentID", SqlDbType.VarChar, 22, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sDokumentID))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@biDokument", SqlDbType.Binary, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_biDokument))
                cmdUpdate.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal = True) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then cmdUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If

                cmdUpdate.ExecuteNonQuery()
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdUpdate.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then Throw New System.Exception("Stored Procedure 'pr_Doks_Update' reported the ErrorCode: " & m_iErrorCode.ToString)

                Return True

            Catch exc As Exception
                Throw New System.Exception("clsDoks::Update::Error occured.", exc)
            Finally
                If (m_bMainConnectionIsCreatedLocal = True) Then m_scoMainConnection.Close()
                cmdUpdate.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Sends only the key. biDokument plays no part and is left unchanged in memory after
        ''' deletion.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim cmdDelete As New SqlClient.SqlCommand

            cmdDelete.CommandText = "dbo.[pr_Doks_Delete]"
            cmdDelete.CommandType = CommandType.StoredProcedure
            cmdDelete.Connection = m_scoMainConnection

            Try
                cmdDelete.Parameters.Add(New SqlClient.SqlParameter("@sDokumentID", SqlDbType.VarChar, 22, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sDokumentID))
                cmdDelete.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal = True) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then cmdDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If

                cmdDelete.ExecuteNonQuery()
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdDelete.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then Throw New System.Exception("Stored Procedure 'pr_Doks_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)

                Return True

            Catch exc As Exception
                Throw New System.Exception("clsDoks::Delete::Error occured.", exc)
            Finally
                If (m_bMainConnectionIsCreatedLocal = True) Then m_scoMainConnection.Close()
                cmdDelete.Dispose()
            End Try
        End Function
        ''' <summary>
        ''' Fills a table named "Doks" and reads the error code after the fill completes. When a row
        ''' comes back, it reloads both fields from the first row.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            Dim cmdSelectOne As New SqlClient.SqlCommand

            cmdSelectOne.CommandText = "dbo.[pr_Doks_SelectOne]"
            cmdSelectOne.CommandType = CommandType.StoredProcedure
            Dim tblDoks As New DataTable("Doks")
            ' The adapter reuses this command, so the parameters and transaction set below apply
            ' to its Fill.
            Dim adptDoks As New SqlClient.SqlDataAdapter(cmdSelectOne)
            cmdSelectOne.Connection = m_scoMainConnection

            Try
                cmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@sDokumentID", SqlDbType.VarChar, 22, ParameterDirection.Input, False, 0, 0, "", DataRowVersion.Proposed, m_sDokumentID))
                cmdSelectOne.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal = True) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then cmdSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If

                ' The connection is already open here, so Fill leaves it open and the Finally
                ' block decides whether to close it.
                adptDoks.Fill(tblDoks)
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdSelectOne.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then Throw New System.Exception("Stored Procedure 'pr_Doks_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)

                ' With no matching row, both fields keep their previous values and an empty table
                ' is returned. Callers must check Rows.Count to detect a miss.
                If (tblDoks.Rows.Count > 0) Then
                    m_sDokumentID = New SqlTypes.SqlString(CType(tblDoks.Rows(0)("DokumentID"), String))
                    ' DBNull is mapped to SqlBinary.Null instead of being cast, since DirectCast
                    ' to Byte() would fail on DBNull.
                    If tblDoks.Rows(0)("Dokument") Is System.DBNull.Value Then
                        m_biDokument = System.Data.SqlTypes.SqlBinary.Null
                    Else
                        m_biDokument = New SqlTypes.SqlBinary(DirectCast(tblDoks.Rows(0)("Dokument"), Byte()))
                    End If
                End If

                Return tblDoks

            Catch exc As Exception
                Throw New System.Exception("clsDoks::SelectOne::Error occured.", exc)
            Finally
                If (m_bMainConnectionIsCreatedLocal = True) Then m_scoMainConnection.Close()
                cmdSelectOne.Dispose()
                adptDoks.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Returns every row with the same error-code check. Unlike SelectOne, it never touches the
        ''' instance fields.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable

            Dim cmdSelectAll As New SqlClient.SqlCommand

            cmdSelectAll.CommandText = "dbo.[pr_Doks_SelectAll]"
            cmdSelectAll.CommandType = CommandType.StoredProcedure
            Dim tblDoks As New DataTable("Doks")
            Dim adptDoks As New SqlClient.SqlDataAdapter(cmdSelectAll)
            cmdSelectAll.Connection = m_scoMainConnection

            Try
                cmdSelectAll.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal = True) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then cmdSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If

                adptDoks.Fill(tblDoks)
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(cmdSelectAll.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then Throw New System.Exception("Stored Procedure 'pr_Doks_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)

                Return tblDoks

            Catch exc As Exception
                Throw New System.Exception("clsDoks::SelectAll::Error occured.", exc)
            Finally
                If (m_bMainConnectionIsCreatedLocal = True) Then m_scoMainConnection.Close()
                cmdSelectAll.Dispose()
                adptDoks.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Key for Insert, Update, Delete and SelectOne.
        ''' </summary>
        Public Property sDokumentID() As SqlTypes.SqlString
            Get
                Return m_sDokumentID
            End Get
            Set(ByVal Value As SqlTypes.SqlString)
                ' Null is rejected because the @sDokumentID parameter is declared non-nullable and
                ' identifies the row.
                If (Value.IsNull) Then Throw New ArgumentOutOfRangeException("sDokumentID", "sDokumentID can't be NULL")
                m_sDokumentID = Value
            End Set
        End Property
        Public Property biDokument() As SqlTypes.SqlBinary
            Get
                Return m_biDokument
            End Get
            Set(ByVal Value As SqlTypes.SqlBinary)
                m_biDokument = Value
            End Set
        End Property

    End Class
End Namespace
