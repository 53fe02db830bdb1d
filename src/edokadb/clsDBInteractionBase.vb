Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
    ''' <summary>
    ''' Base of the generated DAL classes: each object works on a connection of its own, or on the
    ''' provider's shared connection once cpMainConnectionProvider is set.
    ''' </summary>
    Public MustInherit Class clsDBInteractionBase
        Implements ICommonDBAccess, IDisposable

        ''' <summary>
        ''' This is either a connection the object built from Globals.sConnectionString or the
        ''' provider's; m_bMainConnectionIsCreatedLocal says which, and so who opens, closes and
        ''' disposes it.
        ''' </summary>
        Protected m_scoMainConnection As SqlConnection
        Protected m_iErrorCode As SqlInt32
        Protected m_bMainConnectionIsCreatedLocal As Boolean
        Protected m_cpMainConnectionProvider As clsConnectionProvider

        Public Sub New()
            m_scoMainConnection = New SqlConnection(Global.ElneVex.Globals.sConnectionString)
            m_bMainConnectionIsCreatedLocal = True
            m_iErrorCode = New SqlInt32(LLBLError.AllOk)
        End Sub

        Public WriteOnly Property cpMainConnectionProvider() As clsConnectionProvider
            Set(ByVal Value As clsConnectionProvider)
                ' The object's own connection is disposed before it is replaced; Value must not be
                ' Nothing, because its connection is read at once.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Dispose()
                End If
                m_cpMainConnectionProvider = Value
                m_scoMainConnection = Value.scoDBConnection
                ' From here on ExecProc neither opens nor closes the connection, so the provider
                ' must have opened it first.
                m_bMainConnectionIsCreatedLocal = False
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            ' A borrowed connection is left untouched, because it belongs to the provider.
            If m_bMainConnectionIsCreatedLocal AndAlso m_scoMainConnection IsNot Nothing Then
                m_scoMainConnection.Close()
                m_scoMainConnection.Dispose()
                m_scoMainConnection = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Runs dbo.[pr_&lt;sTable&gt;_&lt;sOp&gt;] with aParams and @iErrorCode on this object's connection,
        ''' enlisted in the provider's pending transaction. A Select returns its rows; a non-zero error
        ''' code or any failure is thrown as "&lt;class&gt;::&lt;sOp&gt;::Error occured." with the cause inside.
        ''' </summary>
        Protected Function ExecProc(ByVal sTable As String, ByVal sOp As String, ByVal ParamArray aParams() As SqlParameter) As DataTable
            ' For example, sTable "barcodeetikette" and sOp "SelectOne" give
            ' dbo.[pr_barcodeetikette_SelectOne].
            Dim sProc As String = "pr_" & sTable & "_" & sOp
            Dim scmCommand As New SqlCommand("dbo.[" & sProc & "]", m_scoMainConnection)
            scmCommand.CommandType = CommandType.StoredProcedure
            Dim dtResult As New DataTable(sTable)
            Dim sdaDataAdapter As New SqlDataAdapter(scmCommand)
            Try
                scmCommand.Parameters.AddRange(aParams)
                ' The output parameter is added after the caller's parameters, and its starting
                ' value is the previous error code.
                scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                ' An own connection is opened here and closed in Finally; a borrowed one gets a
                ' transaction only when one is pending, and runs without one otherwise.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                ElseIf m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
                ' Any sOp starting with "Select" (SelectOne, SelectAll) fills the table; other
                ' operations return the empty named table.
                If sOp.StartsWith("Select") Then
                    sdaDataAdapter.Fill(dtResult)
                Else
                    scmCommand.ExecuteNonQuery()
                End If
                m_iErrorCode = New SqlInt32(CType(scmCommand.Parameters("@iErrorCode").Value, SqlInt32))
                ' Zero means success; any other code becomes an exception, which the Catch below
                ' wraps once more.
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure '" & sProc & "' reported the ErrorCode: " & m_iErrorCode.ToString())
                End If
                Return dtResult
            Catch ex As Exception
                ' Every failure reaches callers as this wrapper, including the error-code
                ' exception and a failed Open, for example "clsBarcodeetikette::Update::Error
                ' occured."; the cause is in InnerException.
                Throw New Exception(Me.GetType().Name & "::" & sOp & "::Error occured.", ex)
            Finally
                ' Because this close also runs after a failure, an own connection stays closed
                ' between calls.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                scmCommand.Dispose()
                sdaDataAdapter.Dispose()
            End Try
        End Function

        ' A selected row's column value as SqlType; DBNull becomes Null.
        Protected Shared Function ToSqlInt32(ByVal o As Object) As SqlInt32
            ' CInt rounds half to even, so a value of 2.5 becomes 2 and 3.5 becomes 4.
            Return If(IsDBNull(o), SqlInt32.Null, New SqlInt32(CInt(o)))
        End Function

        Protected Shared Function ToSqlString(ByVal o As Object) As SqlString
            Return If(IsDBNull(o), SqlString.Null, New SqlString(CStr(o)))
        End Function

        Protected Shared Function ToSqlBoolean(ByVal o As Object) As SqlBoolean
            Return If(IsDBNull(o), SqlBoolean.Null, New SqlBoolean(CBool(o)))
        End Function

        Protected Shared Function ToSqlDateTime(ByVal o As Object) As SqlDateTime
            Return If(IsDBNull(o), SqlDateTime.Null, New SqlDateTime(CDate(o)))
        End Function

        ''' <summary>
        ''' Subclasses override only the operations they supply, and the rest throw;
        ''' clsBarcodeetikette, for example, overrides only SelectOne and Update.
        ''' </summary>
        Public Overridable Function Insert() As Boolean Implements ICommonDBAccess.Insert
            Throw New NotImplementedException()
        End Function

        Public Overridable Function Update() As Boolean Implements ICommonDBAccess.Update
            Throw New NotImplementedException()
        End Function

        Public Overridable Function [Delete]() As Boolean Implements ICommonDBAccess.Delete
            Throw New NotImplementedException()
        End Function

        Public Overridable Function SelectOne() As DataTable Implements ICommonDBAccess.SelectOne
            Throw New NotImplementedException()
        End Function

        Public Overridable Function SelectAll() As DataTable Implements ICommonDBAccess.SelectAll
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
