' Maps one row of a report-to-field-rule link table onto private SqlTypes fields and moves it to
' and from SQL Server through five stored procedures. Callers set the fields through the
' properties and then call Insert, Update or Delete, or set only the key and call SelectOne, which
' copies the first returned row back into the fields. Every method follows the same pattern: build
' a command, open the shared connection only when this object created it, otherwise join the
' provider's pending transaction, run the procedure, then check the @iErrorCode output parameter.
' A nonzero code or any database error surfaces as an Exception naming the class and method, with
' the cause attached as the inner exception.
Namespace edokaDB
''' <summary>
''' Relies on the base class for the shared connection, the flag saying whether that connection
''' belongs to this object, the connection provider with its transaction, and the m_iErrorCode field
''' that every method overwrites.
''' </summary>
Public Class clsReport_reportfeldregel
    Inherits edokadb.clsDBInteractionBase
    ''*****************************************************************************************************
    ''Class Member Declarations
    ''*****************************************************************************************************
    Private m_bEingabe_zwingend As SqlTypes.SqlBoolean
    Private m_bAktiv As SqlTypes.SqlBoolean
    Private m_daErstellt_am As SqlTypes.SqlDateTime
    Private m_daMutiert_am As SqlTypes.SqlDateTime
    Private m_iMutierer As SqlTypes.SqlInt32
    Private m_iReportNr As SqlTypes.SqlInt32
    ''' <summary>
    ''' Primary key of the row. Delete and SelectOne send only this value, so it must be set first,
    ''' and its property setter rejects Null.
    ''' </summary>
    Private m_iReportReportfeldregelNr As SqlTypes.SqlInt32
    Private m_iReportFeldRegelNr As SqlTypes.SqlInt32
    Private m_iMandantnr As SqlTypes.SqlInt32
    Private m_iReihenfolge As SqlTypes.SqlInt32
    ''*****************************************************************************************************
    ''Public Class Methods
    ''*****************************************************************************************************
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''Public Function Insert
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overrides Function Insert() As Boolean
        ' A fresh command is built on every call and disposed in the Finally block, so no command
        ' state carries over between calls.
        Dim scmMySqlCommand As New SqlClient.SqlCommand

        scmMySqlCommand.CommandText = "dbo.[pr_report_reportfeldregel_Insert]"

        scmMySqlCommand.CommandType = CommandType.StoredProcedure
        ' The connection comes from the base class. Whether it is opened and closed here depends
        ' on m_bMainConnectionIsCreatedLocal, checked further down.
        scmMySqlCommand.Connection = Me.m_scoMainConnection

        Try
            ' Every column is sent, not only the changed ones, so the procedure receives the whole
            ' current state of the object. The int parameters use size 4 with precision 10 and
            ' scale 0, and the key is the only one marked not nullable.
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReportReportfeldregelNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportReportfeldregelNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@ireportNr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReportFeldRegelNr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportFeldRegelNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReihenfolge))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            ' The datetime parameters use size 8, precision 23 and scale 3, which match SQL
            ' Server's datetime type.
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            ' SqlDbType.Bit parameters carry the two SqlBoolean flags. A Null flag is sent as a
            ' database NULL rather than as false.
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@beingabe_zwingend", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bEingabe_zwingend))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            ' The output parameter is read back after execution. Its incoming value is the
            ' previous m_iErrorCode, but because the direction is Output, the procedure's value
            ' replaces it.
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            ' The object opens the connection only when it owns it. A connection supplied by the
            ' provider is expected to be open already and is left open.
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Open()
            Else
                ' When the provider has a transaction open, the command must be enlisted in it.
                ' SqlClient refuses to run a command without its Transaction on a connection with
                ' a pending local transaction, and enlisting also makes this write commit or roll
                ' back together with the rest.
                If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    scmMySqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmMySqlCommand.ExecuteNonQuery()

            ' The cast expects the output value to come back as SqlInt32. Zero means success, and
            ' any other value is treated as a failure reported by the procedure.
            Me.m_iErrorCode = DirectCast(scmMySqlCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)
            If (Not (Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)))) Then
                ' This exception is raised inside the Try, so the Catch below wraps it. With a
                ' code of 5, the caller sees "clsReport_reportfeldregel::Insert::Error occured."
                ' whose inner exception reads "...reported the ErrorCode: 5".
                Throw New Exception("Stored Procedure 'pr_report_reportfeldregel_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' True is the only value ever returned. Every failure leaves the method through an
            ' exception, so callers must catch rather than test the result.
            Return True
        Catch ex As Exception
            ' Connection, SQL and error-code failures all reach the caller as a plain Exception.
            ' The original error is kept only as InnerException.
            Throw New Exception("clsReport_reportfeldregel::Insert::Error occured.", ex)
        Finally
            ' The close mirrors the open above: an owned connection is closed even on failure, and
            ' a provider's connection stays open for its other commands and the transaction.
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Close()
            End If

            scmMySqlCommand.Dispose()
        End Try
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''Public Function Update
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overrides Function Update() As Boolean
        Dim scmMySqlCommand As New SqlClient.SqlCommand

        ' Update sends the same full parameter set as Insert and differs only in the procedure
        ' name. Any field left Null overwrites its column with NULL.
        scmMySqlCommand.CommandText = "dbo.[pr_report_reportfeldregel_Update]"

        scmMySqlCommand.CommandType = CommandType.StoredProcedure
        scmMySqlCommand.Connection = Me.m_scoMainConnection

        Try
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReportReportfeldregelNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportReportfeldregelNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@ireportNr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReportFeldRegelNr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportFeldRegelNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReihenfolge", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReihenfolge))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@beingabe_zwingend", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bEingabe_zwingend))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Open()
            Else
                If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    scmMySqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmMySqlCommand.ExecuteNonQuery()

            Me.m_iErrorCode = DirectCast(scmMySqlCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)
            If (Not (Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)))) Then
                Throw New Exception("Stored Procedure 'pr_report_reportfeldregel_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch ex As Exception
            Throw New Exception("clsReport_reportfeldregel::Update::Error occured.", ex)
        Finally
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Close()
            End If

            scmMySqlCommand.Dispose()
        End Try
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''Public Function Delete
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overrides Function Delete() As Boolean
        Dim scmMySqlCommand As New SqlClient.SqlCommand

        scmMySqlCommand.CommandText = "dbo.[pr_report_reportfeldregel_Delete]"

        scmMySqlCommand.CommandType = CommandType.StoredProcedure
        scmMySqlCommand.Connection = Me.m_scoMainConnection

        Try
            ' Delete needs nothing but the key and the error-code parameter. The other fields are
            ' neither sent nor changed.
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReportReportfeldregelNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportReportfeldregelNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Open()
            Else
                If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    scmMySqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            scmMySqlCommand.ExecuteNonQuery()

            Me.m_iErrorCode = DirectCast(scmMySqlCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)
            If (Not (Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)))) Then
                Throw New Exception("Stored Procedure 'pr_report_reportfeldregel_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch ex As Exception
            Throw New Exception("clsReport_reportfeldregel::Delete::Error occured.", ex)
        Finally
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Close()
            End If

            scmMySqlCommand.Dispose()
        End Try
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''Public Function SelectOne
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overrides Function SelectOne() As DataTable
        Dim scmMySqlCommand As New SqlClient.SqlCommand
        ' The table name is fixed, so every DataTable returned by SelectOne and SelectAll is named
        ' report_reportfeldregel whatever it holds.
        Dim dtbReturnTable As New DataTable("report_reportfeldregel")
        ' The adapter wraps the command built here and is disposed with it in the Finally block.
        Dim sdaMySqlDataAdapter As New SqlClient.SqlDataAdapter(scmMySqlCommand)

        scmMySqlCommand.CommandText = "dbo.[pr_report_reportfeldregel_SelectOne]"

        scmMySqlCommand.CommandType = CommandType.StoredProcedure
        scmMySqlCommand.Connection = Me.m_scoMainConnection

        Try
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iReportReportfeldregelNr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iReportReportfeldregelNr))
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Open()
            Else
                If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    scmMySqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and reads all result rows before the output parameter is
            ' checked. Output parameters become readable only after the result set is closed,
            ' which Fill does.
            sdaMySqlDataAdapter.Fill(dtbReturnTable)

            Me.m_iErrorCode = DirectCast(scmMySqlCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)
            If (Not (Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)))) Then
                Throw New Exception("Stored Procedure 'pr_report_reportfeldregel_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)

            End If

            ' With zero rows, the fields keep their earlier values and an empty table is returned.
            ' With several rows, only the first is copied into the fields.
            If (dtbReturnTable.Rows.Count > 0) Then
                ' The key column is converted without a DBNull test, unlike the columns that
                ' follow.
                Me.m_iReportReportfeldregelNr = CType(dtbReturnTable.Rows(0).Item("ReportReportfeldregelNr"), Integer)

                ' Each nullable column is tested for DBNull and mapped to the matching SqlTypes
                ' Null. Otherwise the value is converted to the CLR type and widened into the
                ' SqlTypes field, so a NULL column becomes a Null field rather than 0 or false.
                If (dtbReturnTable.Rows(0).Item("reportNr") Is DBNull.Value) Then
                    Me.m_iReportNr = SqlTypes.SqlInt32.Null
                Else
                    Me.m_iReportNr = CType(dtbReturnTable.Rows(0).Item("reportNr"), Integer)
                End If
                If (dtbReturnTable.Rows(0).Item("ReportFeldRegelNr") Is DBNull.Value) Then
                    Me.m_iReportFeldRegelNr = SqlTypes.SqlInt32.Null
                Else
                    Me.m_iReportFeldRegelNr = CType(dtbReturnTable.Rows(0).Item("ReportFeldRegelNr"), Integer)
                End If
                If (dtbReturnTable.Rows(0).Item("Reihenfolge") Is DBNull.Value) Then
                    Me.m_iReihenfolge = SqlTypes.SqlInt32.Null
                Else
                    Me.m_iReihenfolge = CType(dtbReturnTable.Rows(0).Item("Reihenfolge"), Integer)
                End If
                If (dtbReturnTable.Rows(0).Item("mandantnr") Is DBNull.Value) Then
                    Me.m_iMandantnr = SqlTypes.SqlInt32.Null
                Else
                    Me.m_iMandantnr = CType(dtbReturnTable.Rows(0).Item("mandantnr"), Integer)
                End If
                If (dtbReturnTable.Rows(0).Item("mutiert_am") Is DBNull.Value) Then
                    Me.m_daMutiert_am = SqlTypes.SqlDateTime.Null
                Else
                    ' Date columns are converted to Date and then stored as SqlDateTime. A
                    ' database datetime always fits its range.
                    Me.m_daMutiert_am = CType(dtbReturnTable.Rows(0).Item("mutiert_am"), Date)
                End If
                If (dtbReturnTable.Rows(0).Item("erstellt_am") Is DBNull.Value) Then
                    Me.m_daErstellt_am = SqlTypes.SqlDateTime.Null
                Else
                    Me.m_daErstellt_am = CType(dtbReturnTable.Rows(0).Item("erstellt_am"), Date)
                End If
                If (dtbReturnTable.Rows(0).Item("mutierer") Is DBNull.Value) Then
                    Me.m_iMutierer = SqlTypes.SqlInt32.Null
                Else
                    Me.m_iMutierer = CType(dtbReturnTable.Rows(0).Item("mutierer"), Integer)
                End If
                If (dtbReturnTable.Rows(0).Item("eingabe_zwingend") Is DBNull.Value) Then
                    Me.m_bEingabe_zwingend = SqlTypes.SqlBoolean.Null
                Else
                    ' Bit columns arrive as Boolean. A stored true gives an SqlBoolean True field,
                    ' and NULL was handled above as SqlBoolean.Null.
                    Me.m_bEingabe_zwingend = CType(dtbReturnTable.Rows(0).Item("eingabe_zwingend"), Boolean)
                End If
                If (dtbReturnTable.Rows(0).Item("aktiv") Is DBNull.Value) Then
                    Me.m_bAktiv = SqlTypes.SqlBoolean.Null
                Else
                    Me.m_bAktiv = CType(dtbReturnTable.Rows(0).Item("aktiv"), Boolean)
                End If
            End If

            ' The filled table is returned alongside the field update, so callers can use either
            ' the table or the properties.
            Return dtbReturnTable
        Catch ex As Exception
            Throw New Exception("clsReport_reportfeldregel::SelectOne::Error occured.", ex)
        Finally
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Close()
            End If

            scmMySqlCommand.Dispose()
            sdaMySqlDataAdapter.Dispose()
        End Try
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''Public Function SelectAll
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overrides Function SelectAll() As DataTable
        Dim scmMySqlCommand As New SqlClient.SqlCommand
        Dim dtbReturnTable As New DataTable("report_reportfeldregel")
        Dim sdaMySqlDataAdapter As New SqlClient.SqlDataAdapter(scmMySqlCommand)

        scmMySqlCommand.CommandText = "dbo.[pr_report_reportfeldregel_SelectAll]"

        scmMySqlCommand.CommandType = CommandType.StoredProcedure
        scmMySqlCommand.Connection = Me.m_scoMainConnection

        Try
            ' SelectAll takes no filter. The only parameter is the error code, and the procedure
            ' decides which rows are returned.
            scmMySqlCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Open()
            Else
                If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                    scmMySqlCommand.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Unlike SelectOne, SelectAll does not copy any row into the fields. The object's
            ' state stays as it was, and the rows exist only in the returned table.
            sdaMySqlDataAdapter.Fill(dtbReturnTable)

            Me.m_iErrorCode = DirectCast(scmMySqlCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32)

            If (Not (Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)))) Then
                Throw New Exception("Stored Procedure 'pr_report_reportfeldregel_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)

            End If

            ' If the procedure reports a nonzero code, this line is never reached, and the rows
            ' already filled are discarded with the wrapped exception.
            Return dtbReturnTable
        Catch ex As Exception
            Throw New Exception("clsReport_reportfeldregel::SelectAll::Error occured.", ex)
        Finally
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Close()
            End If

            scmMySqlCommand.Dispose()
            sdaMySqlDataAdapter.Dispose()
        End Try
    End Function
    ''*****************************************************************************************************
    ''Public Properties
    ''*****************************************************************************************************
    Public Property iReportReportfeldregelNr() As SqlTypes.SqlInt32
        Get
            Return Me.m_iReportReportfeldregelNr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            ' Only the key is guarded. Setting Null throws ArgumentOutOfRangeException and keeps
            ' the old value, because Delete, SelectOne and Update locate the row by this value.
            If (Value.IsNull = True) Then
                Throw New ArgumentOutOfRangeException("iReportReportfeldregelNr", "iReportReportfeldregelNr can't be NULL")

            Else
                Me.m_iReportReportfeldregelNr = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The setters from here on accept any value, Null included, with no range or existence check.
    ''' Validation of references and order values is left to the stored procedures.
    ''' </summary>
    Public Property iReportNr() As SqlTypes.SqlInt32
        Get
            Return Me.m_iReportNr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)

            Me.m_iReportNr = Value

        End Set
    End Property
    Public Property iReportFeldRegelNr() As SqlTypes.SqlInt32
        Get
            Return Me.m_iReportFeldRegelNr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)

            Me.m_iReportFeldRegelNr = Value

        End Set
    End Property
    Public Property iReihenfolge() As SqlTypes.SqlInt32
        Get
            Return Me.m_iReihenfolge
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)

            Me.m_iReihenfolge = Value

        End Set
    End Property
    Public Property iMandantnr() As SqlTypes.SqlInt32
        Get
            Return Me.m_iMandantnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)

            Me.m_iMandantnr = Value

        End Set
    End Property
    ''' <summary>
    ''' The timestamps are plain stored values. No method here fills them in automatically, so
    ''' Insert and Update send whatever the caller set, or NULL if nothing was set.
    ''' </summary>
    Public Property daMutiert_am() As SqlTypes.SqlDateTime
        Get
            Return Me.m_daMutiert_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)

            Me.m_daMutiert_am = Value

        End Set
    End Property
    Public Property daErstellt_am() As SqlTypes.SqlDateTime
        Get
            Return Me.m_daErstellt_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)

            Me.m_daErstellt_am = Value

        End Set
    End Property
    Public Property iMutierer() As SqlTypes.SqlInt32
        Get
            Return Me.m_iMutierer
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)

            Me.m_iMutierer = Value

        End Set
    End Property
    ''' <summary>
    ''' Holds a three-state flag: True, False or Null. It is sent and read as a bit column, and
    ''' callers comparing it must handle IsNull before reading Value.
    ''' </summary>
    Public Property bEingabe_zwingend() As SqlTypes.SqlBoolean
        Get
            Return Me.m_bEingabe_zwingend
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            Me.m_bEingabe_zwingend = Value
        End Set
    End Property
    Public Property bAktiv() As SqlTypes.SqlBoolean
        Get
            Return Me.m_bAktiv
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            Me.m_bAktiv = Value
        End Set
    End Property

End Class
End Namespace
