' Adds to clsDokumenttyp a query, SelectAll_HostDokumente, that fills a "dokumenttyp" DataTable
' from dbo.[sp_dokumenttyp_SelectAll_Hostdokumente], which takes no input and returns only an
' output error code. It uses the inherited connection, provider and m_iErrorCode state in the same
' open, enlist, fill, check and close order as the other data classes here.
Imports system
Imports System.data
Imports System.data.sqlclient
Imports ElneVex.EdokaDB

Namespace edokadb
Public Class clsMyDokumenttyp : Inherits clsDokumenttyp

    Public Function SelectAll_HostDokumente() As DataTable
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("dokumenttyp")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)

        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_dokumenttyp_SelectAll_Hostdokumente]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection

        Try
            'Add parameters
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
                Throw New Exception("Stored Procedure 'pr_dokumenttyp_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return myDataTable
        Catch e As Exception
            ' This wrapper keeps the cause only as InnerException; its own message does not repeat
            ' the inner text.
            Throw New Exception("clsDokumenttyp::SelectAll::Error occured.", e)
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
