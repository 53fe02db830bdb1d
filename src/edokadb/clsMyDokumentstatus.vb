' Reads, inserts and deletes dokumentstatus rows through three stored procedures, keyed by the
' document type and status type numbers held in this object's properties. Callers set
' Dokumenttypnr, Statustypnr and, for inserts, Statustyp first, because each method reads them at
' call time; unset fields go out as 0. All three methods share the inherited connection handling:
' they open and close the connection only when this object created it, and otherwise join the
' provider's pending transaction. A non-zero @iErrorCode from a procedure becomes an exception,
' which the method's Catch wraps again with the inner message appended.
Imports system
Imports System.data
Imports System.data.sqlclient
Imports ElneVex.EdokaDB

Namespace edokaDB
Public Class clsMyDokumentstatus
    Inherits clsDokumentstatus

    ''' <summary>
    ''' Backing fields for the keys sent to the procedures; the Long values travel as 32-bit int
    ''' parameters, so they must fit the Int32 range.
    ''' </summary>
    Private m_dokumenttypnr As Long
    Private m_statustypnr As Long
    Private m_statustyp As Integer

    Public Property  Dokumenttypnr() As Long
        Get
            Return m_dokumenttypnr
        End Get
        Set(Value As Long)
            m_dokumenttypnr = Value
        End Set
    End Property
    Public Property Statustypnr() As Long
        Get
            Return m_statustypnr
        End Get
        Set(Value As Long)
            m_statustypnr = Value
        End Set
    End Property
    Public Property Statustyp() As Integer
        Get
            Return m_statustyp
        End Get
        Set(Value As Integer)
            m_statustyp = Value
        End Set
    End Property

    ''' <summary>
    ''' Inserts a status row via dbo.[sp_dokumentstatus_insert], sending the three properties plus
    ''' MitarbeiterNr and MandantNr, so those two must hold the intended numbers before the call. It
    ''' returns no value of its own; success means returning without an exception.
    ''' </summary>
    Public Function InsertDokumentstatus()
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("dokumentstatus")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)
        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_dokumentstatus_insert]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try

            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter ("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Dokumenttypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@statustypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Statustypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            mySqlCommand.Parameters.Add(New SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))
            mySqlCommand.Parameters.Add(New SqlParameter("@statustyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Statustyp))
            mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Without a locally created connection the command uses the provider's connection,
            ' which this method does not open, and ExecuteNonQuery needs it already open; with a
            ' pending transaction the command must carry it or SqlClient rejects the call.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' ExecuteNonQuery sets output parameters on completion, so @iErrorCode is readable on
            ' the next line without any reader to drain.
            mySqlCommand.ExecuteNonQuery()
            'Read output parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(mySqlCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
            ' A code other than 0, or a SQL null, raises here; the Catch then wraps that
            ' exception, so callers see it as the InnerException.
            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_mandant_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
        Catch e As Exception
            Throw New Exception("clsMandant::sp:Dokumentstatus_Insert::Error occured." & e.Message, e)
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

    ''' <summary>
    ''' Returns the rows that dbo.[sp_dokumentstatus_Select] yields for the current Dokumenttypnr
    ''' and Statustypnr; an empty table is returned as is, not treated as an error.
    ''' </summary>
    Public Function SelectDokumentstatus() As DataTable
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("dokumentstatus")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)
        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_dokumentstatus_Select]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try
            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Dokumenttypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@statustypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Statustypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' If the shared connection is still closed, Fill opens and closes it itself; either
            ' way it closes its reader before the output parameter is read below.
            mySqlDataAdapter.Fill(myDataTable)
            'Read output parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(mySqlCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'sp_dokumentstatus_select' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            ' Return inside Try still runs the Finally block before control leaves, so the
            ' connection, command and adapter are released.
            Return myDataTable
        Catch e As Exception
            Throw New Exception("clsDokumentstatus::SelectAll::Error occured." & e.Message, e)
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

    ''' <summary>
    ''' Deletes through dbo.[sp_dokumentstatus_Delete], sending only Dokumenttypnr and Statustypnr;
    ''' Statustyp, MitarbeiterNr and MandantNr are not passed.
    ''' </summary>
    Public Function DeleteDokumentstatus()
        Dim mySqlCommand As New SqlCommand
        Dim myDataTable As New DataTable("dokumentstatus")
        Dim mySqlDataAdapter As New SqlDataAdapter(mySqlCommand)
        'Set SqlCommand
        mySqlCommand.CommandText = "dbo.[sp_dokumentstatus_Delete]"
        mySqlCommand.CommandType = CommandType.StoredProcedure
        mySqlCommand.Connection = m_scoMainConnection
        Try
            'Add parameters
            mySqlCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Dokumenttypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@statustypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.Statustypnr))
            mySqlCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    mySqlCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Same connection and error-code handling as InsertDokumentstatus; like it, this
            ' method reports failure only by throwing.
            mySqlCommand.ExecuteNonQuery()
            'Read output parameters
            m_iErrorCode = New SqlTypes.SqlInt32(CType(mySqlCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))
            If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'sp_dokumentstatus_select' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
        Catch e As Exception
            Throw New Exception("clsMandant::sp_dokumentstatus_delete::Error occured." & e.Message, e)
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
