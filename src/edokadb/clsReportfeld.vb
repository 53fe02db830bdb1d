' Maps one row of the reportfeld table onto typed fields and moves it to and from the database
' through stored procedures. Insert, Update, Delete, SelectOne and SelectAll share one pattern:
' build a SqlCommand, pass fields as named parameters, run it on the inherited connection, then
' read the @iErrorCode output and throw if it is not zero. The inherited flags decide whether the
' connection is opened and closed here or borrowed, possibly inside a pending transaction.
' SelectOne copies the fetched row back into the fields, and the properties expose those fields.
' Callers set iReportfeld_nr before calling SelectOne or Delete.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElneVex.edokadb

Namespace edokadb


Public Class clsReportfeld
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' Fields use System.Data.SqlTypes structures so each can hold a database NULL; a SqlInt32 or
    ''' SqlBoolean that is never assigned is Null, so every field starts as NULL.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_iReportfeldregelnr As SqlInt32
    ''' <summary>
    ''' Key value, and the only input that Delete and SelectOne send besides the error-code output.
    ''' </summary>
    Private m_iReportfeld_nr As SqlInt32
    ''' <summary>
    ''' Treated as required: its setter rejects Null, and SelectOne reads it without a DBNull check.
    ''' </summary>
    Private m_iReihenfolge As SqlInt32
    Private m_iReportnr As SqlInt32

    
    ''' <summary>
    ''' Assigns nothing, so a fresh instance has all fields Null until the properties or SelectOne
    ''' fill them.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    '''  Insert the current data in the properties into the underlying database/table <br/>
    '''  Affected tables are reportfeld
    ''' </summary>
    ''' <returns>True</returns>
    ''' <exception cref="Exception"></exception>
    Public Overrides Function Insert() As Boolean
        ' Created before the Try so the Finally block can dispose it on every path.
        Dim sqcCommand As New SqlCommand()

        sqcCommand.CommandText = "dbo.[pr_reportfeld_Insert]"
        sqcCommand.CommandType = CommandType.StoredProcedure
        ' Uses the inherited connection for both cases: one this instance owns and one supplied by
        ' a connection provider.
        sqcCommand.Connection = m_scoMainConnection

        Try
            ' Arguments are: name, type, size, direction, isNullable, precision, scale, source
            ' column, row version and value. Only name, type, direction and value matter for a
            ' stored-procedure call, and a Null SqlInt32 value goes to the server as NULL.
            sqcCommand.Parameters.Add(New SqlParameter("@ireportfeld_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportfeld_nr))
            ' The isNullable flag (True here, False for the key) is metadata only; SqlClient does
            ' not reject a Null value because of it.
            sqcCommand.Parameters.Add(New SqlParameter("@ireportfeldregelnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportfeldregelnr))
            sqcCommand.Parameters.Add(New SqlParameter("@ireportnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportnr))
            sqcCommand.Parameters.Add(New SqlParameter("@ireihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReihenfolge))
            sqcCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            sqcCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            sqcCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            sqcCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            sqcCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' Output only: the current m_iErrorCode passed as value is not what the caller reads;
            ' the procedure writes its status here.
            sqcCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' An owned connection is opened just for this call and closed in Finally. A borrowed
            ' connection is used as it stands, and the command must join the provider's pending
            ' transaction: SqlClient refuses to run a command without one on a connection that has
            ' an open local transaction.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    sqcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Output parameter values are filled only once execution finishes, so the error code
            ' can be read only after this call.
            sqcCommand.ExecuteNonQuery()

            ' The cast expects the output value to come back as a SqlInt32, the same type the
            ' parameter was given as input.
            m_iErrorCode = New SqlInt32(CType(sqcCommand.Parameters("@iErrorCode").Value, SqlInt32))

            ' SqlInt32.Equals returns False when one side is Null, so a Null status throws just
            ' like a nonzero one. For example, a status of 3 gives the message ending "ErrorCode:
            ' 3", and a Null status gives one ending "Null".
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_reportfeld_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch ex As Exception
            ' Every failure, including the error-code exception above, is wrapped again. Callers
            ' see this fixed message and must look at InnerException for the cause.
            Throw New Exception("clsReportfeld::Insert::Error occured.", ex)
        Finally
            ' Only an owned connection is closed; a borrowed one stays open so more commands can
            ' run in the same transaction.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            sqcCommand.Dispose()
        End Try
    End Function


    ''' <summary>
    '''  Updates the underlying table with the current data in the properties<br/>
    '''  Affected tables are reportfeld
    ''' </summary>
    ''' <returns>True</returns>
    ''' <exception cref="Exception"></exception>
    Public Overrides Function Update() As Boolean
        ' Follows the same steps as Insert and sends the same full parameter set, key included.
        ' Any Null field is therefore written as NULL, not left unchanged.
        Dim sqcCommand As New SqlCommand()

        sqcCommand.CommandText = "dbo.[pr_reportfeld_Update]"
        sqcCommand.CommandType = CommandType.StoredProcedure
        sqcCommand.Connection = m_scoMainConnection

        Try
            sqcCommand.Parameters.Add(New SqlParameter("@ireportfeld_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportfeld_nr))
            sqcCommand.Parameters.Add(New SqlParameter("@ireportfeldregelnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportfeldregelnr))
            sqcCommand.Parameters.Add(New SqlParameter("@ireportnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportnr))
            sqcCommand.Parameters.Add(New SqlParameter("@ireihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReihenfolge))
            sqcCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            sqcCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            sqcCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            sqcCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            sqcCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' Same status contract as Insert: the procedure reports success as 0 through this
            ' output.
            sqcCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    sqcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sqcCommand.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(sqcCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_reportfeld_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch ex As Exception
            Throw New Exception("clsReportfeld::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            sqcCommand.Dispose()
        End Try
    End Function


    ''' <summary>
    '''  Deletes a row from the underlying table. The row is specified through the primary key(s)<br/>
    '''  Affected tables are reportfeld
    ''' </summary>
    ''' <returns>True</returns>
    ''' <exception cref="Exception"></exception>
    ''' <remarks></remarks>
    Public Overrides Function Delete() As Boolean
        ' Sends only the key. The instance's fields keep their values after a successful delete,
        ' so Insert could be called again with them.
        Dim sqcCommand As New SqlCommand()

        sqcCommand.CommandText = "dbo.[pr_reportfeld_Delete]"
        sqcCommand.CommandType = CommandType.StoredProcedure
        sqcCommand.Connection = m_scoMainConnection

        Try
            ' If iReportfeld_nr was never set, this parameter is sent as NULL.
            sqcCommand.Parameters.Add(New SqlParameter("@ireportfeld_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportfeld_nr))
            sqcCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    sqcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sqcCommand.ExecuteNonQuery()

            m_iErrorCode = New SqlInt32(CType(sqcCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_reportfeld_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch ex As Exception
            Throw New Exception("clsReportfeld::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            sqcCommand.Dispose()
        End Try
    End Function


    ''' <summary>
    '''  Selects a single row from the underlying table. The row is specified through the primary key(s)<br/>
    '''  Affected tables are reportfeld
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <exception cref="Exception"></exception>
    ''' <remarks></remarks>
    Public Overrides Function SelectOne() As DataTable
        Dim sqcCommand As New SqlCommand()
        Dim sdaSqlDataAdapter As SqlDataAdapter

        sqcCommand.CommandText = "dbo.[pr_reportfeld_SelectOne]"
        sqcCommand.CommandType = CommandType.StoredProcedure
        Dim dt As DataTable = New DataTable("reportfeld")
        ' The adapter keeps a reference to this same command object, so setting the connection and
        ' parameters afterwards still affects Fill.
        sdaSqlDataAdapter = New SqlDataAdapter(sqcCommand)
        sqcCommand.Connection = m_scoMainConnection

        Try
            sqcCommand.Parameters.Add(New SqlParameter("@ireportfeld_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportfeld_nr))
            sqcCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    sqcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill reads the result set and closes its reader, and only then does the output
            ' parameter hold the procedure's status. A closed connection would be opened and
            ' closed by Fill itself, but an owned connection is already open here.
            sdaSqlDataAdapter.Fill(dt)

            m_iErrorCode = New SqlInt32(CType(sqcCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_reportfeld_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Load the values into the properties
            If dt.Rows.Count > 0 Then
                ' No DBNull check here or for reihenfolge: a NULL in either column makes CInt
                ' throw, and that exception is wrapped below.
                m_iReportfeld_nr = New SqlInt32(CInt(dt.Rows(0)("reportfeld_nr")))
                ' Columns that allow NULL are mapped to the matching Null value rather than
                ' converted, because CInt and CBool cannot convert DBNull.
                If (dt.Rows(0)("reportfeldregelnr") Is DBNull.Value) Then
                    m_iReportfeldregelnr = SqlInt32.Null
                Else
                    m_iReportfeldregelnr = New SqlInt32(CInt(dt.Rows(0)("reportfeldregelnr")))
                End If
                If (dt.Rows(0)("reportnr") Is DBNull.Value) Then
                    m_iReportnr = SqlInt32.Null
                Else
                    m_iReportnr = New SqlInt32(CInt(dt.Rows(0)("reportnr")))
                End If
                m_iReihenfolge = New SqlInt32(CInt(dt.Rows(0)("reihenfolge")))
                If (dt.Rows(0)("mandantnr") Is DBNull.Value) Then
                    m_iMandantnr = SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CInt(dt.Rows(0)("mandantnr")))
                End If
                If (dt.Rows(0)("aktiv") Is DBNull.Value) Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = New SqlBoolean(CBool(dt.Rows(0)("aktiv")))
                End If
                If (dt.Rows(0)("erstellt_am") Is DBNull.Value) Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    m_daErstellt_am = New SqlDateTime(CDate(dt.Rows(0)("erstellt_am")))
                End If
                If (dt.Rows(0)("mutiert_am") Is DBNull.Value) Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlDateTime(CDate(dt.Rows(0)("mutiert_am")))
                End If
                If (dt.Rows(0)("mutierer") Is DBNull.Value) Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CInt(dt.Rows(0)("mutierer")))
                End If
            End If

            ' The same table is returned whether or not the fields were loaded, so the caller gets
            ' the raw columns as well.
            Return dt
        Catch ex As Exception
            Throw New Exception("clsReportfeld::SelectOne::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            sqcCommand.Dispose()
            ' The adapter is declared outside the Try but assigned before it, so it is never
            ' Nothing when disposed here.
            sdaSqlDataAdapter.Dispose()
        End Try
    End Function


    ''' <summary>
    '''  Selects all rows in the underlying table<br/>
    '''  Affected tables are reportfeld
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <exception cref="Exception"></exception>
    ''' <remarks></remarks>
    Public Overrides Function SelectAll() As DataTable
        ' Takes no key and leaves all fields untouched; the whole result goes only into the
        ' returned table.
        Dim sqcCommand As New SqlCommand()
        Dim sdaSqlDataAdapter As SqlDataAdapter

        sqcCommand.CommandText = "dbo.[pr_reportfeld_SelectAll]"
        sqcCommand.CommandType = CommandType.StoredProcedure
        Dim dt As DataTable = New DataTable("reportfeld")
        sdaSqlDataAdapter = New SqlDataAdapter(sqcCommand)
        sqcCommand.Connection = m_scoMainConnection

        Try
            sqcCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                    sqcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' As in SelectOne, the status output is read only after Fill has finished with the
            ' result set.
            sdaSqlDataAdapter.Fill(dt)

            m_iErrorCode = New SqlInt32(CType(sqcCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_reportfeld_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return dt
        Catch ex As Exception
            Throw New Exception("clsReportfeld::SelectAll::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            sqcCommand.Dispose()
            sdaSqlDataAdapter.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Setting a property only changes the field; nothing reaches the database until Insert,
    ''' Update, Delete or SelectOne runs.
    ''' </summary>
    Public Property iReportfeld_nr() As SqlInt32
        Get
            Return m_iReportfeld_nr
        End Get
        Set(ByVal Value As SqlInt32)
            ' Rejecting Null means an explicitly set key is never NULL. An instance whose key was
            ' never set still sends NULL.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iReportfeld_nr", "iReportfeld_nr can't be NULL")
            Else
                m_iReportfeld_nr = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Accepts Null, which Insert and Update pass on as a database NULL. SelectOne sets it back to
    ''' Null when the column is NULL.
    ''' </summary>
    Public Property iReportfeldregelnr() As SqlInt32
        Get
            Return m_iReportfeldregelnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iReportfeldregelnr = Value
        End Set
    End Property

    Public Property iReportnr() As SqlInt32
        Get
            Return m_iReportnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iReportnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Same Null guard as the key, matching SelectOne's assumption that this column is never NULL.
    ''' </summary>
    Public Property iReihenfolge() As SqlInt32
        Get
            Return m_iReihenfolge
        End Get
        Set(ByVal Value As SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iReihenfolge", "iReihenfolge can't be NULL")
            Else
                m_iReihenfolge = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' No validation: any value, Null included, is stored and sent as it is.
    ''' </summary>
    Public Property iMandantnr() As SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    ''' <summary>
    ''' A Null here, not False, is what SelectOne produces for a NULL aktiv column.
    ''' </summary>
    Public Property bAktiv() As SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' Not filled automatically; Insert and Update send whatever is stored here, including Null.
    ''' </summary>
    Public Property daErstellt_am() As SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Like daErstellt_am, this is sent exactly as held; this class never sets it from the clock.
    ''' </summary>
    Public Property daMutiert_am() As SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored without checks and written by Insert and Update as it stands. Null is allowed and
    ''' goes to the database as NULL.
    ''' </summary>
    Public Property iMutierer() As SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMutierer = Value
        End Set
    End Property

End Class

End Namespace
