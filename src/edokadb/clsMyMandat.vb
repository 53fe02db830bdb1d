' Replaces clsMandant.SelectAll with a version that fills a "mandant" DataTable from
' dbo.[sp_mandant_SelectAll], so a caller holding a clsMyMandat through a clsMandant reference
' runs this code. It relies on the inherited connection, provider and m_iErrorCode state and
' follows the same open, enlist, fill, check and close order as the other data classes.
Imports system
Imports System.data
Imports System.data.sqlclient
Imports ElneVex.EdokaDB
Namespace edokaDB
    Public Class clsMyMandat
        Inherits clsMandant
        Public Overrides Function SelectAll() As DataTable
            Dim mySqlCommand As New SqlCommand
            Dim myDataTable As New DataTable("mandant")
            Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)

            'Set SqlCommand
            mySqlCommand.CommandText = "dbo.[sp_mandant_SelectAll]"
            mySqlCommand.CommandType = CommandType.StoredProcedure
            mySqlCommand.Connection = m_scoMainConnection

            Try
                'Add parameters
                mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                ' Opening happens only for a connection this object created; a provider's
                ' connection with a pending transaction needs the command enlisted, or SqlClient
                ' throws.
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
                    Throw New Exception("Stored Procedure 'pr_mandant_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return myDataTable
            Catch e As Exception
                ' Both a failing procedure call and a non-zero error code arrive here; the new
                ' exception appends the original message and keeps it as InnerException.
                Throw New Exception("clsMandant::SelectAll::Error occured." & e.Message, e)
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
