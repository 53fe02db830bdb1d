' Loads rows from two stored procedures, each keyed by a document type number, into DataTables
' named "vorlagenfeld". Both use the connection, transaction and error-code state inherited from
' clsVorlagenfeld. Each function follows the same order: build a stored-procedure command, bind
' the number and an output error code, open the connection only if this object created it, enlist
' any pending provider transaction, fill the table, then treat a non-zero error code as failure.
' Failures reach the caller wrapped in a new Exception whose InnerException holds the cause.
Imports system
Imports System.data
Imports System.data.sqlclient
Imports ElneVex.EdokaDB

Namespace edokadb
Public Class clsMyDokumentDaten
    Inherits clsVorlagenfeld

    ''' <summary>
    ''' Calls dbo.[temp_sp_vorlagenfeld_Select] for one document type; dokumenttypnr is sent as a
    ''' 32-bit int, so it must lie within the Int32 range.
    ''' </summary>
    Public Function SelectTestdata(ByVal dokumenttypnr As Long) As DataTable
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("vorlagenfeld")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)

        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[temp_sp_vorlagenfeld_Select]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try
            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Only a connection this object created is opened here and closed in Finally;
            ' otherwise the provider's connection is used, and if it has a pending transaction the
            ' command must be enlisted in it or SqlClient refuses to run it.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            mySqlDataAdapter.Fill(myDataTable)

            'Read output parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(mySqlCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' Fill has closed its reader, so the output code is readable; any value other than 0,
            ' including a SQL null, counts as failure, and this Throw is caught below and wrapped
            ' once more.
            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_vorlagenfeld_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return myDataTable
        Catch e As Exception
            Throw New Exception("clsVorlagenfeld::SelectAll::Error occured.", e)
        Finally
            'Close Connection 
            If m_bMainConnectionIsCreatedLocal Then
                ' Runs on every exit path, including after the Return above, so a locally opened
                ' connection is closed before control leaves.
                m_scoMainConnection.Close()
            End If

            'Release resources.
            mySqlCommand.Dispose()
            mySqlDataAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as SelectTestdata, but against dbo.[sp_idvmakros_Select]; the wrapping message
    ''' here also appends the inner exception's text.
    ''' </summary>
    Public Function Select_IDVMakros(ByVal dokumenttypnr As Long) As DataTable
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("vorlagenfeld")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)

        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_idvmakros_Select]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try
            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            mySqlDataAdapter.Fill(myDataTable)

            'Read output parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(mySqlCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'sp_idvmakros_select' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return myDataTable
        Catch e As Exception
            Throw New Exception("sp_idvmakros_select::SelectAll::Error occured." & e.Message, e)
        Finally
            'Close Connection 
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            'Release resources.
            mySqlCommand.Dispose()
            mySqlDataAdapter.Dispose()
        End Try
    End Function

End Class
End Namespace
