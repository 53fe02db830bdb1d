' Wraps five stored procedures (insert, update, delete, select one, select all) for status records
' keyed by an integer number, and holds one record's column values as SqlTypes fields exposed
' through properties. Callers set the properties first, then call a method. Each method builds a
' SqlCommand, binds the fields as parameters and runs the procedure on the shared main connection.
' It either opens and closes that connection itself or joins the provider's pending transaction,
' then reads back an @iErrorCode output and throws if it is not zero. SelectOne also copies the
' first returned row back into the fields, so a later Update resends those values.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

''' <summary>
''' The connection, provider and error-code members used below are not declared in this class; every
''' method reads them, so they must be set up before any call.
''' </summary>
Public Class clsEDEX_BL_Status
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' Every column is a SqlTypes structure so it can carry SQL NULL; an unset field keeps its
    ''' default, which is Null, and is sent to the procedures as a database NULL.
    ''' </summary>
    Private m_bAktiv As SqlTypes.SqlBoolean
    Private m_daErstellt_am As SqlTypes.SqlDateTime
    Private m_daMutiert_ma As SqlTypes.SqlDateTime
    Private m_iMutierer As SqlTypes.SqlInt32
    Private m_iMandantnr As SqlTypes.SqlInt32
    ''' <summary>
    ''' Record key: the only property that refuses Null, and the only field Delete and SelectOne
    ''' send.
    ''' </summary>
    Private m_iBLStatusnr As SqlTypes.SqlInt32
    Private m_sBezeichnung As SqlTypes.SqlString

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns True on success and never returns False, because every failure path ends in a thrown
    ''' exception.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim scmInsert As SqlCommand
        scmInsert = New SqlCommand
        scmInsert.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Status_Insert]"
        scmInsert.CommandType = CommandType.StoredProcedure
        scmInsert.Connection = m_scoMainConnection

        Try
            ' In this full SqlParameter constructor, the empty source column and DataRowVersion
            ' matter only for DataAdapter updates; the value comes straight from the field in the
            ' last argument.
            scmInsert.Parameters.Add(New SqlParameter("@iBLStatusnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBLStatusnr))
            scmInsert.Parameters.Add(New SqlParameter("@sBezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            scmInsert.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            scmInsert.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            scmInsert.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmInsert.Parameters.Add(New SqlParameter("@damutiert_ma", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_ma))
            scmInsert.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' Output parameter through which the procedure reports its own status; it is read back
            ' after execution.
            scmInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened here and closed in Finally. Otherwise the
            ' provider owns the connection and is expected to have opened it. If it has a pending
            ' transaction, the command must be attached to it, because SqlClient refuses to run a
            ' command on a connection with an active local transaction unless the command carries
            ' that transaction.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmInsert.ExecuteNonQuery()
            ' The returned code is stored in m_iErrorCode so callers can still inspect it after a
            ' throw. For example, if the procedure sets 5, the check below throws with a message
            ' ending in "5". If it leaves the output NULL, Equals with 0 is False, so it throws
            ' with "Null".
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmInsert.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Status_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch objException As Exception
            ' Also catches the error-code exception thrown just above, so the procedure's code
            ' ends up in the InnerException of this wrapper.
            Throw New System.Exception("clsEDEX_BL_Status::Insert::Error occured.", objException)
        Finally
            ' A provider-owned connection is left open for the provider's further work; only a
            ' connection this object opened is closed.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            scmInsert.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends the same seven parameters as Insert. Any field not set or loaded reaches the procedure
    ''' as NULL, so loading the record with SelectOne first keeps its other columns from being sent
    ''' empty.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim scmUpdate As SqlCommand
        scmUpdate = New SqlCommand
        scmUpdate.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Status_Update]"
        scmUpdate.CommandType = CommandType.StoredProcedure
        scmUpdate.Connection = m_scoMainConnection

        Try
            scmUpdate.Parameters.Add(New SqlParameter("@iBLStatusnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBLStatusnr))
            scmUpdate.Parameters.Add(New SqlParameter("@sBezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            scmUpdate.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            scmUpdate.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            scmUpdate.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmUpdate.Parameters.Add(New SqlParameter("@damutiert_ma", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_ma))
            scmUpdate.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            scmUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Same connection and transaction handling as Insert.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmUpdate.ExecuteNonQuery()
            ' Nonzero or NULL codes throw, as in Insert.
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmUpdate.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Status_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch objException As Exception
            Throw New System.Exception("clsEDEX_BL_Status::Update::Error occured.", objException)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            scmUpdate.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Only the key and the error code are bound; the other fields are neither sent nor changed.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim scmDelete As SqlCommand
        scmDelete = New SqlCommand
        scmDelete.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Status_Delete]"
        scmDelete.CommandType = CommandType.StoredProcedure
        scmDelete.Connection = m_scoMainConnection

        Try
            scmDelete.Parameters.Add(New SqlParameter("@iBLStatusnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBLStatusnr))
            scmDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Same connection handling as Insert.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmDelete.ExecuteNonQuery()
            ' Same error-code check as Insert.
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmDelete.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Status_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch objException As Exception
            Throw New System.Exception("clsEDEX_BL_Status::Delete::Error occured.", objException)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            scmDelete.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the filled table and also loads its first row into the fields.
    ''' </summary>
    Public Overrides Function SelectOne() As System.Data.DataTable
        Dim scmSelectOne As SqlCommand
        Dim fldData As DataTable
        Dim adpData As SqlDataAdapter
        scmSelectOne = New SqlCommand
        scmSelectOne.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Status_SelectOne]"
        scmSelectOne.CommandType = CommandType.StoredProcedure
        fldData = New DataTable("EDEX_BL_Status")
        ' The adapter wraps the command, so Fill below runs it with the parameters added inside
        ' Try.
        adpData = New SqlDataAdapter(scmSelectOne)
        scmSelectOne.Connection = m_scoMainConnection

        Try
            scmSelectOne.Parameters.Add(New SqlParameter("@iBLStatusnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iBLStatusnr))
            scmSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' Fill would open a closed connection by itself and close it again, but opening it
            ' here keeps the open and close paired with Finally, as in the other methods.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill reads all rows and closes the reader, which is why the output parameter can be
            ' read only after this line.
            adpData.Fill(fldData)

            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSelectOne.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Status_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' With zero rows the fields keep their earlier values and no error is raised, so
            ' callers must check the returned table's row count. When there are several rows, only
            ' the first is copied.
            If fldData.Rows.Count > 0 Then
                ' The key column is cast without a DBNull check, unlike every column after it.
                m_iBLStatusnr = New SqlInt32(CType(fldData.Rows(0).Item("BLStatusnr"), Integer))
                If fldData.Rows(0).Item("Bezeichnung") Is DBNull.Value Then
                    m_sBezeichnung = SqlString.Null
                Else
                    m_sBezeichnung = New SqlString(CType(fldData.Rows(0).Item("Bezeichnung"), String))
                End If
                ' Each nullable column maps DBNull to the matching SqlTypes Null. For example, a
                ' row with mandantnr DBNull sets m_iMandantnr to SqlInt32.Null, so a following
                ' Update sends NULL for it.
                If fldData.Rows(0).Item("mandantnr") Is DBNull.Value Then
                    m_iMandantnr = SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CType(fldData.Rows(0).Item("mandantnr"), Integer))
                End If
                If fldData.Rows(0).Item("aktiv") Is DBNull.Value Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = New SqlBoolean(CType(fldData.Rows(0).Item("aktiv"), Boolean))
                End If
                If fldData.Rows(0).Item("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    ' Building a SqlDateTime throws for dates outside its supported range, which
                    ' ends up in the wrapper exception below.
                    m_daErstellt_am = New SqlDateTime(CType(fldData.Rows(0).Item("erstellt_am"), Date))
                End If
                If fldData.Rows(0).Item("mutiert_ma") Is DBNull.Value Then
                    m_daMutiert_ma = SqlDateTime.Null
                Else
                    m_daMutiert_ma = New SqlDateTime(CType(fldData.Rows(0).Item("mutiert_ma"), Date))
                End If
                If fldData.Rows(0).Item("mutierer") Is DBNull.Value Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CType(fldData.Rows(0).Item("mutierer"), Integer))
                End If
            End If

            ' The table is returned whether it holds zero, one or more rows.
            Return fldData
        Catch objException As Exception
            Throw New System.Exception("clsEDEX_BL_Status::SelectOne::Error occured.", objException)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            ' Disposing the command and adapter leaves the already filled DataTable usable by the
            ' caller.
            scmSelectOne.Dispose()
            adpData.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Takes no input and leaves all fields untouched; the caller gets every row only through the
    ''' returned table.
    ''' </summary>
    Public Overrides Function SelectAll() As System.Data.DataTable
        Dim scmSelectAll As SqlCommand
        Dim fldData As DataTable
        Dim adpData As SqlDataAdapter
        scmSelectAll = New SqlCommand
        scmSelectAll.CommandText = "dbo.[pr_edex_bl_EDEX_BL_Status_SelectAll]"
        scmSelectAll.CommandType = CommandType.StoredProcedure
        fldData = New DataTable("EDEX_BL_Status")
        adpData = New SqlDataAdapter(scmSelectAll)
        scmSelectAll.Connection = m_scoMainConnection

        Try
            scmSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Same Fill-then-read order as SelectOne, for the output parameter.
            adpData.Fill(fldData)

            ' The error code is read only after Fill has run; a nonzero or NULL code throws as in
            ' the other methods.
            m_iErrorCode = New SqlTypes.SqlInt32(CType(scmSelectAll.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New System.Exception("Stored Procedure 'pr_edex_bl_EDEX_BL_Status_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return fldData
        Catch objException As Exception
            Throw New System.Exception("clsEDEX_BL_Status::SelectAll::Error occured.", objException)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            scmSelectAll.Dispose()
            adpData.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Key used by every procedure except SelectAll.
    ''' </summary>
    Public Property iBLStatusnr() As SqlTypes.SqlInt32
        Get
            Return m_iBLStatusnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            ' The key is declared non-nullable in all four procedures that use it, so a Null is
            ' rejected here, before any database call.
            If Value.IsNull = True Then
                Throw New ArgumentOutOfRangeException("iBLStatusnr", "iBLStatusnr can't be NULL")
            End If
            m_iBLStatusnr = Value
        End Set
    End Property

    ''' <summary>
    ''' The remaining setters accept Null without checks; a Null is sent as a database NULL on the
    ''' next Insert or Update.
    ''' </summary>
    Public Property sBezeichnung() As SqlTypes.SqlString
        Get
            Return m_sBezeichnung
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            m_sBezeichnung = Value
        End Set
    End Property

    Public Property iMandantnr() As SqlTypes.SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    Public Property bAktiv() As SqlTypes.SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' No range check happens here; SqlDateTime itself rejects out-of-range dates when the caller
    ''' constructs it.
    ''' </summary>
    Public Property daErstellt_am() As SqlTypes.SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property

    Public Property daMutiert_ma() As SqlTypes.SqlDateTime
        Get
            Return m_daMutiert_ma
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daMutiert_ma = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other non-key properties, it is written by SelectOne and read by Insert and Update.
    ''' </summary>
    Public Property iMutierer() As SqlTypes.SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property

End Class

End Namespace
