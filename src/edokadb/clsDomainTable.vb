' Wraps the stored procedure sp_get_Domaintable: callers set Tablename and Aktive, then SelectAll
' sends both as input parameters and returns the resulting rows as a DataTable. Connection and
' transaction state come from the base class, so SelectAll either opens and closes its own
' connection or joins a transaction the connection provider already has pending. A nonzero error
' code returned by the procedure is turned into an exception.
Imports System.Data.SqlClient
Imports ElneVex.edokadb

Imports System
Namespace edokadb
Public Class clsDomainTable
    Inherits clsDBInteractionBase

#Region " ClassSpecificMember "

  Private m_Tablename As String
  Private m_Aktive As Integer

#End Region

#Region " Properties "

  Public Property Tablename() As String
    Get
      Return m_Tablename
    End Get
    Set(ByVal Value As String)
      m_Tablename = Value
    End Set
  End Property


  Public Property Aktive() As Boolean
    Get
      ' The Integer converts implicitly to Boolean here: 0 reads back as False and 1 as True.
      Return m_Aktive
    End Get
    Set(ByVal Value As Boolean)
      If Value = False Then
        m_Aktive = 0
      Else
        m_Aktive = 1
      End If
    End Set
  End Property

#End Region

#Region " Methodes "

#Region "Constructor / Destructor"
    Public Sub New()
    End Sub
#End Region

#Region "public Methods"
    Public Overrides Function SelectAll() As System.Data.DataTable
        Dim scoCommand As New SqlCommand
        scoCommand.CommandText = "dbo.[sp_get_Domaintable]"
        scoCommand.CommandType = CommandType.StoredProcedure
        'Overlaoded Declaration
        Dim dtblReturnValue As New DataTable("mandant")
        Dim scoDb As New SqlDataAdapter(scoCommand)
        scoCommand.Connection = m_scoMainConnection
        Try

            ' Both filters are read from the fields when SelectAll runs, so the properties must be
            ' set before calling it.
            scoCommand.Parameters.Add(New SqlParameter("@Tablename", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_Tablename))
            scoCommand.Parameters.Add(New SqlParameter("@Aktive", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_Aktive))
            scoCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))


            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scoCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If

            End If

            scoDb.Fill(dtblReturnValue)

            ' The output parameter only holds a value after Fill has executed the procedure, so
            ' this read must come after Fill.
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scoCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then

                Throw New Exception("Stored Procedure 'pr_mandant_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)

            End If
            Return dtblReturnValue

        Catch e As Exception
            ' Every failure, including the error-code exception above, leaves here wrapped, with
            ' the original exception kept as InnerException.
            Throw New Exception("clsDomainTable::SelectAll::Error occured.", e)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scoCommand.Dispose()
            scoDb.Dispose()
        End Try

    End Function


#End Region

#End Region

End Class
End Namespace
