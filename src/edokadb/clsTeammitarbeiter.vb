' Maps one row of the teammitarbeiter table onto private SqlTypes fields and moves it to and from
' SQL Server through the pr_teammitarbeiter_* stored procedures. A caller sets the public
' properties, then calls Insert or Update to send every field, or calls Delete or SelectOne to act
' on iTeammitarbeiternr alone, or calls SelectAll to get every row as a DataTable. SelectOne also
' copies the first returned row back into the fields, so the sequence SelectOne, change a
' property, Update edits a row in place. Each method builds its own SqlCommand on the inherited
' connection. It either opens and closes that connection itself or joins the connection provider's
' pending transaction. A nonzero or NULL @iErrorCode output is turned into an exception.
Imports System.Data.SqlClient
Namespace edokadb
''' <summary>
''' Overrides the Insert, Update, Delete, SelectOne and SelectAll members of clsDBInteractionBase,
''' using the connection, provider and error-code fields it inherits from there.
''' </summary>
Public Class clsTeammitarbeiter
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' Each column is held as a SqlTypes value so it can carry NULL; a field never assigned keeps
    ''' the structure's default, which is the Null value, and is then sent to the procedures as a
    ''' database NULL.
    ''' </summary>
    Private m_bAktiv As System.Data.SqlTypes.SqlBoolean
    Private m_daErstellt_am As System.Data.SqlTypes.SqlDateTime
    Private m_daMutiert_am As System.Data.SqlTypes.SqlDateTime
    Private m_iMutierer As System.Data.SqlTypes.SqlInt32
    Private m_iMandantnr As System.Data.SqlTypes.SqlInt32
    Private m_iTeamnr As System.Data.SqlTypes.SqlInt32
    ''' <summary>
    ''' Key of the row: the only input besides the error code for Delete and SelectOne, and declared
    ''' non-nullable in every command that sends it.
    ''' </summary>
    Private m_iTeammitarbeiternr As System.Data.SqlTypes.SqlInt32
    Private m_iAnteil As System.Data.SqlTypes.SqlInt32
    Private m_iMitarbeiternr As System.Data.SqlTypes.SqlInt32


    ''' <summary>
    ''' Sends every field, key included, to pr_teammitarbeiter_Insert and returns True, or throws.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim scmInsertCommand As New SqlCommand()
        scmInsertCommand.CommandText = "dbo.[pr_teammitarbeiter_Insert]"
        scmInsertCommand.CommandType = CommandType.StoredProcedure

        'make sure that the Connection object is assigned
        'if the user did not explicitly provide his own Connection object, use the implicitly provided Connection object    
        scmInsertCommand.Connection = m_scoMainConnection


        Try
            ' Uses the full SqlParameter constructor: name, type, size, direction, nullability,
            ' precision, scale, source column, row version and value. Size, precision and scale
            ' (4/10/0 for int, 1/1/0 for bit, 8/23/3 for datetime) match SQL Server's storage of
            ' those types; source column and row version only matter to data adapters. The value
            ' is the current field, so a Null field goes out as NULL.
            scmInsertCommand.Parameters.Add(New SqlParameter("@iteammitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iTeammitarbeiternr))
            scmInsertCommand.Parameters.Add(New SqlParameter("@iteamnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iTeamnr))
            scmInsertCommand.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
            scmInsertCommand.Parameters.Add(New SqlParameter("@ianteil", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iAnteil))
            scmInsertCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            scmInsertCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            scmInsertCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            scmInsertCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            scmInsertCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            ' The error code is an output parameter; the inherited m_iErrorCode is only its
            ' starting value and is overwritten from this parameter after execution.
            scmInsertCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))


            'make sure that the Connection object is open    
            If m_bMainConnectionIsCreatedLocal = True Then
                ' A connection the class created itself is opened here and closed in Finally, so
                ' each call opens and closes it exactly once.
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    ' Otherwise the provider owns the already open connection; while it holds a
                    ' transaction the command must be enlisted, since ADO.NET refuses to run a
                    ' command whose Transaction is unset on a connection with a pending local
                    ' transaction.
                    scmInsertCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            'execute the Command
            scmInsertCommand.ExecuteNonQuery()
            'update the output parameter(s)
            m_iErrorCode = New System.Data.SqlTypes.SqlInt32(CType(scmInsertCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))
            ' SqlInt32.Equals is true only for a non-null 0, so both a nonzero code such as 5 and
            ' a NULL code take this branch, the first giving a message ending in "reported the
            ' ErrorCode: 5".
            If m_iErrorCode.Equals(New System.Data.SqlTypes.SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_teammitarbeiter_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If



            ' Failure always ends in an exception, so callers never see False.
            Return True
        Catch e As Exception
            ' Every failure, including the error-code exception above, is rethrown wrapped with
            ' the class and method name; the original stays in InnerException, and here its
            ' message is also appended to the outer text.
            Throw New System.Exception("clsTeammitarbeiter::Insert::Error occured." & e.Message, e)
        Finally
            'make sure to close the connection
            If m_bMainConnectionIsCreatedLocal = True Then
                ' Only a locally created connection is closed; a provider-owned connection stays
                ' open for later commands in its transaction.
                m_scoMainConnection.Close()
            End If
            ' The command is disposed on both the success and the failure path.
            scmInsertCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends every field to pr_teammitarbeiter_Update, following the same connection, transaction
    ''' and error-code steps as Insert.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim scmUpdateCommand As New SqlCommand()
        scmUpdateCommand.CommandText = "dbo.[pr_teammitarbeiter_Update]"
        scmUpdateCommand.CommandType = CommandType.StoredProcedure

        'make sure that the Connection object is assigned
        'if the user did not explicitly provide his own Connection object, use the implicitly provided Connection object    
        scmUpdateCommand.Connection = m_scoMainConnection


        Try
            ' The key goes in as a non-nullable parameter alongside the other fields; the property
            ' setter keeps it from ever being assigned Null.
            scmUpdateCommand.Parameters.Add(New SqlParameter("@iteammitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iTeammitarbeiternr))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@iteamnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iTeamnr))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMitarbeiternr))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@ianteil", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iAnteil))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            scmUpdateCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))


            'make sure that the Connection object is open    
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmUpdateCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            'execute the Command
            scmUpdateCommand.ExecuteNonQuery()
            'update the output parameter(s)
            m_iErrorCode = New System.Data.SqlTypes.SqlInt32(CType(scmUpdateCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))
            If m_iErrorCode.Equals(New System.Data.SqlTypes.SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_teammitarbeiter_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch e As Exception
            ' Unlike Insert, the outer message does not repeat the inner one; the cause is only in
            ' InnerException.
            Throw New System.Exception("clsTeammitarbeiter::Update::Error occured.", e)
        Finally
            'make sure to close the connection
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            scmUpdateCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends only the key to pr_teammitarbeiter_Delete; the other fields are neither sent nor
    ''' cleared, so the object still holds the deleted row's values afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim scmDeleteCommand As New SqlCommand()
        scmDeleteCommand.CommandText = "dbo.[pr_teammitarbeiter_Delete]"
        scmDeleteCommand.CommandType = CommandType.StoredProcedure

        'make sure that the Connection object is assigned
        'if the user did not explicitly provide his own Connection object, use the implicitly provided Connection object    
        scmDeleteCommand.Connection = m_scoMainConnection


        Try
            scmDeleteCommand.Parameters.Add(New SqlParameter("@iteammitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iTeammitarbeiternr))
            scmDeleteCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))


            'make sure that the Connection object is open    
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmDeleteCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            'execute the Command
            scmDeleteCommand.ExecuteNonQuery()
            'update the output parameter(s)
            m_iErrorCode = New System.Data.SqlTypes.SqlInt32(CType(scmDeleteCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))
            If m_iErrorCode.Equals(New System.Data.SqlTypes.SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_teammitarbeiter_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True
        Catch e As Exception
            Throw New System.Exception("clsTeammitarbeiter::Delete::Error occured.", e)
        Finally
            'make sure to close the connection
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            scmDeleteCommand.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Fetches the row for m_iTeammitarbeiternr, returns it as a DataTable named teammitarbeiter
    ''' and also loads its first row into the fields.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        Dim scmSelectCommand As New SqlCommand()
        scmSelectCommand.CommandText = "dbo.[pr_teammitarbeiter_SelectOne]"
        scmSelectCommand.CommandType = CommandType.StoredProcedure

        Dim dt As New DataTable("teammitarbeiter")
        ' The adapter wraps this same command object, so the connection and transaction assigned
        ' to scmSelectCommand below also apply when Fill runs it.
        Dim sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)

        'make sure that the Connection object is assigned
        'if the user did not explicitly provide his own Connection object, use the implicitly provided Connection object    
        scmSelectCommand.Connection = m_scoMainConnection

        Try
            scmSelectCommand.Parameters.Add(New SqlParameter("@iteammitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iTeammitarbeiternr))
            scmSelectCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            'make sure that the Connection object is open    
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmSelectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            'execute the Command
            sdaSelectAdapter.Fill(dt)
            'update the output parameter(s)
            m_iErrorCode = New System.Data.SqlTypes.SqlInt32(CType(scmSelectCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))
            ' The output parameter is read only after Fill has consumed the result set, which is
            ' when SQL Server delivers output values; a bad code throws before any field is
            ' changed.
            If m_iErrorCode.Equals(New System.Data.SqlTypes.SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_teammitarbeiter_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            'copy the contents of the one record into the member variables
            If dt.Rows.Count > 0 Then
                ' With zero rows nothing is copied and every field keeps its prior value, so
                ' callers must check the returned table's row count to detect a missing key; only
                ' row 0 is ever used.
                m_iTeammitarbeiternr = New System.Data.SqlTypes.SqlInt32(CType(dt.Rows(0)("teammitarbeiternr"), Integer))

                ' Each nullable column maps DBNull to the type's Null, so a SelectOne followed by
                ' Update writes NULL back instead of a default such as 0.
                If dt.Rows(0)("teamnr") Is System.DBNull.Value Then
                    m_iTeamnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iTeamnr = New System.Data.SqlTypes.SqlInt32(CType(dt.Rows(0)("teamnr"), Integer))
                End If
                If dt.Rows(0)("mitarbeiternr") Is System.DBNull.Value Then
                    m_iMitarbeiternr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMitarbeiternr = New System.Data.SqlTypes.SqlInt32(CType(dt.Rows(0)("mitarbeiternr"), Integer))
                End If
                If dt.Rows(0)("anteil") Is System.DBNull.Value Then
                    m_iAnteil = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iAnteil = New System.Data.SqlTypes.SqlInt32(CType(dt.Rows(0)("anteil"), Integer))
                End If
                If dt.Rows(0)("mandantnr") Is System.DBNull.Value Then
                    m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = New System.Data.SqlTypes.SqlInt32(CType(dt.Rows(0)("mandantnr"), Integer))
                End If
                If dt.Rows(0)("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    ' The bit column arrives as Boolean and is rewrapped as SqlBoolean to allow
                    ' the Null case above.
                    m_bAktiv = New System.Data.SqlTypes.SqlBoolean(CType(dt.Rows(0)("aktiv"), Boolean))
                End If
                If dt.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    ' The datetime column arrives as Date and is rewrapped as SqlDateTime; values
                    ' read from such a column already lie in the range SqlDateTime accepts.
                    m_daErstellt_am = New System.Data.SqlTypes.SqlDateTime(CType(dt.Rows(0)("erstellt_am"), Date))
                End If
                If dt.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = New System.Data.SqlTypes.SqlDateTime(CType(dt.Rows(0)("mutiert_am"), Date))
                End If
                If dt.Rows(0)("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = New System.Data.SqlTypes.SqlInt32(CType(dt.Rows(0)("mutierer"), Integer))
                End If
            End If
            ' The returned table is separate from the fields; editing its rows does not change
            ' them, and only the fields are sent by Update.
            Return dt
        Catch e As Exception
            Throw New System.Exception("clsTeammitarbeiter::SelectOne::Error occured.", e)
        Finally
            'make sure to close the connection
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            ' The command and the adapter are disposed, but the returned DataTable is not and
            ' stays usable by the caller.
            scmSelectCommand.Dispose()
            sdaSelectAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns every row the procedure yields in a new DataTable and leaves all row fields
    ''' untouched; only m_iErrorCode changes.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim scmSelectCommand As New SqlCommand()
        scmSelectCommand.CommandText = "dbo.[pr_teammitarbeiter_SelectAll]"
        scmSelectCommand.CommandType = CommandType.StoredProcedure

        Dim dt As New DataTable("teammitarbeiter")
        Dim sdaSelectAdapter As New SqlDataAdapter(scmSelectCommand)

        'make sure that the Connection object is assigned
        'if the user did not explicitly provide his own Connection object, use the implicitly provided Connection object    
        scmSelectCommand.Connection = m_scoMainConnection

        Try
            ' The error code is the sole parameter, so the result does not depend on any field,
            ' the key included.
            scmSelectCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))


            'make sure that the Connection object is open    
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmSelectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            'execute the Command
            sdaSelectAdapter.Fill(dt)
            'update the output parameter(s)
            m_iErrorCode = New System.Data.SqlTypes.SqlInt32(CType(scmSelectCommand.Parameters.Item("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32))
            If m_iErrorCode.Equals(New System.Data.SqlTypes.SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_teammitarbeiter_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' An empty table is returned as a normal result, not treated as an error.
            Return dt
        Catch e As Exception
            Throw New System.Exception("clsTeammitarbeiter::SelectAll::Error occured.", e)
        Finally
            'make sure to close the connection
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            scmSelectCommand.Dispose()
            sdaSelectAdapter.Dispose()
        End Try
    End Function

    Public Property iTeammitarbeiternr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iTeammitarbeiternr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            ' Every command declares the key non-nullable, and this check stops a Null before any
            ' database call, raising ArgumentOutOfRangeException at assignment time instead.
            If Value.IsNull() Then
                Throw New System.ArgumentOutOfRangeException("iTeammitarbeiternr", "iTeammitarbeiternr can't be NULL")
            Else
                m_iTeammitarbeiternr = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The remaining setters take any value, Null included, without checks; a Null reaches the
    ''' database as NULL on the next Insert or Update.
    ''' </summary>
    Public Property iTeamnr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iTeamnr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iTeamnr = Value
        End Set
    End Property

    Public Property iMitarbeiternr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iMitarbeiternr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iMitarbeiternr = Value
        End Set
    End Property

    Public Property iAnteil() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iAnteil
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iAnteil = Value
        End Set
    End Property

    Public Property iMandantnr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    Public Property bAktiv() As System.Data.SqlTypes.SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' Callers holding a Date must convert it to SqlDateTime, and that conversion rejects values
    ''' outside SQL Server's datetime range before they reach this setter.
    ''' </summary>
    Public Property daErstellt_am() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property

    Public Property daMutiert_am() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property

    ''' <summary>
    ''' As with every field, setting this changes only the object; nothing is stored until Insert or
    ''' Update runs.
    ''' </summary>
    Public Property iMutierer() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property


End Class
End Namespace
