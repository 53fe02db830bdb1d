' Asks the stored procedure sp_get_dbkey for a key value belonging to a named table and returns it
' as Int64. The connection, the transaction provider and the error-code field are inherited
' members, so get_dbkey reuses whatever connection setup the base classes hold. Any error code
' other than 0 becomes an exception.
Imports System.Data.SqlClient
Imports ElneVex.edokadb

Namespace edokadb
'**********************************************************************************
'*        Class      : EDOKA
'*        Name       : clsMyKey_Tabelle
'**********************************************************************************
Public Class clsMyKey_Tabelle
    Inherits clsKey_tabelle

#Region " ClassSpecificMember "

#End Region

#Region " Properties "


#End Region

#Region " Methodes "

  Public Sub New()
    MyBase.New()

  End Sub

  Public Function get_dbkey(ByVal Tablename As String) As Int64
    Dim scoCommand As New SqlCommand
    scoCommand.CommandText = "dbo.[sp_get_dbkey]"
    scoCommand.CommandType = CommandType.StoredProcedure
    Dim intReturnValue As Int64
    scoCommand.Connection = m_scoMainConnection
    Try

      scoCommand.Parameters.Add(New SqlParameter("@Tablename", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, Tablename))
      ' @dbkey is declared as a 4-byte Int; CLng below widens the returned value to the Int64
      ' result type.
      scoCommand.Parameters.Add(New SqlParameter("@dbkey", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, intReturnValue))
      scoCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

      If m_bMainConnectionIsCreatedLocal Then
        m_scoMainConnection.Open()

      Else
        If m_cpMainConnectionProvider.bIsTransactionPending Then
          scoCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
        End If
      End If

      ' This is a second open attempt whose failure is ignored: if the connection is already open,
      ' Open throws, bOpenedHere stays False and the close below is skipped.
      Dim bOpenedHere As Boolean = False
      Try
        scoCommand.Connection.Open()
        bOpenedHere = True
      Catch ex As Exception
      Finally
      End Try

      scoCommand.ExecuteNonQuery()
      ' A NULL @dbkey would make CLng throw, and that error surfaces through the wrapping Catch.
      intReturnValue = CLng(scoCommand.Parameters("@dbkey").Value)
      m_iErrorCode = New SqlTypes.SqlInt32(CType(scoCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
      If bOpenedHere Then
        scoCommand.Connection.Close()
      End If

      If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then

        Throw New Exception("Stored Procedure 'sp_get_dbkey' reported the ErrorCode: " & m_iErrorCode.ToString)

      End If

      Return intReturnValue

    Catch e As Exception
      ' The inner message is appended to the new text and also kept as InnerException.
      Throw New Exception("clsKey_tabelle::get_dbkey::Error occured." & e.Message, e)
    Finally
      If m_bMainConnectionIsCreatedLocal Then
        m_scoMainConnection.Close()
      End If
      scoCommand.Dispose()

    End Try


  End Function


#End Region

End Class
End Namespace
