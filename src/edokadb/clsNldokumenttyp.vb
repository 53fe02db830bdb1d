' Maps a single row of the nldokumenttyp table onto typed fields and moves it to and from SQL
' Server through stored procedures named pr_nldokumenttyp_Insert, _Update, _Delete, _SelectOne and
' _SelectAll. Callers fill the fields through the properties, then call a data method; Insert and
' Update send every field, while Delete and SelectOne send only the nldokumenttypnr key. SelectOne
' writes the first returned row back into the same fields, so a later Update or Delete works on
' that record. Each method reads the procedure's @iErrorCode output parameter and throws if it is
' not zero. The connection, the connection provider and the error code field are inherited from
' clsDBInteractionBase and shared by all methods.
Namespace edokadb

    ''' <summary>
    ''' One instance holds the state of one record; the fields below are the only data the Insert,
    ''' Update and SelectOne methods exchange with the database.
    ''' </summary>
    Public Class clsNldokumenttyp
        Inherits clsDBInteractionBase

#Region "Globale Variablen"
        ''' <summary>
        ''' SqlTypes are used instead of plain .NET types so that a column can hold NULL; a Null
        ''' value here is sent as a database NULL by Insert and Update.
        ''' </summary>
        Private m_bAktiv As System.Data.SqlTypes.SqlBoolean
        Private m_daErstellt_am As System.Data.SqlTypes.SqlDateTime
        Private m_daMutiert_am As System.Data.SqlTypes.SqlDateTime
        Private m_iMutierer As System.Data.SqlTypes.SqlInt32
        Private m_iNiederlassungnr As System.Data.SqlTypes.SqlInt32
        Private m_iDokumenttypnr As System.Data.SqlTypes.SqlInt32
        ''' <summary>
        ''' Key of the row, sent as a non-nullable parameter by every method except SelectAll; the
        ''' property setter refuses Null for it.
        ''' </summary>
        Private m_iNldokumenttypnr As System.Data.SqlTypes.SqlInt32
#End Region

#Region "Constructor / Destructor"
        ''' <summary>
        ''' Adds no setup of its own; connection handling comes entirely from the base class.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
#End Region

#Region "Data retrieval and manipulation statements"
        ''' <summary>
        ''' Sends all seven fields to pr_nldokumenttyp_Insert; the key is an input parameter, so
        ''' iNldokumenttypnr must be set before the call. The method returns True on success and
        ''' throws on any failure, so it never returns False.
        ''' </summary>
        Public Overrides Function Insert() As Boolean

            Dim scmInsert As New SqlClient.SqlCommand
            Dim iRowsAffected As Integer

            ' The procedure name is bracketed after the dbo schema and run as a stored procedure,
            ' so the parameter names added below must match the procedure's own parameter names.
            scmInsert.CommandText = "dbo.[pr_nldokumenttyp_Insert]"
            scmInsert.CommandType = CommandType.StoredProcedure
            scmInsert.Connection = m_scoMainConnection

            Try
                ' Constructor arguments in order: name, SQL type, size in bytes, direction,
                ' nullable flag, precision, scale, source column (unused), row version (unused
                ' here) and the value taken from the field.
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@inldokumenttypnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iNldokumenttypnr))
                ' The nullable flag is True for every column except the key, which matches the
                ' Null checks made in SelectOne for these columns.
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@iniederlassungnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iNiederlassungnr))
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@idokumenttypnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iDokumenttypnr))
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@baktiv", _
                     SqlDbType.Bit, _
                     1, _
                     ParameterDirection.Input, _
                     True, _
                     1, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_bAktiv))
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@daerstellt_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     True, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daErstellt_am))
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@damutiert_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     True, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daMutiert_am))
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@imutierer", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iMutierer))
                ' Output parameter through which the procedure reports its status; the value given
                ' here is only a placeholder, and the real code is read back after execution.
                scmInsert.Parameters.Add(New SqlClient.SqlParameter( _
                     "@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                ' When the base class created the connection itself, this method opens it and the
                ' Finally block closes it; otherwise the provider owns the connection, which must
                ' already be open, and the command joins the provider's pending transaction if
                ' there is one.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    ' Without this assignment a command on a connection with an open transaction
                    ' would fail, and its changes would not be rolled back together with that
                    ' transaction.
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        scmInsert.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                iRowsAffected = scmInsert.ExecuteNonQuery()

                ' The output value is converted to SqlInt32 and then to Integer, and the result is
                ' stored in the shared m_iErrorCode so callers can still read the code after the
                ' call.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmInsert.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                ' A nonzero code, for example 5, raises "Stored Procedure
                ' 'pr_nldokumenttyp_Insert' reported the ErrorCode: 5"; that exception is caught
                ' below and wrapped, so callers find it as the InnerException.
                If (Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then _
                Throw (New Exception _
                       ("Stored Procedure 'pr_nldokumenttyp_Insert' reported the ErrorCode: " & _
                m_iErrorCode.ToString))

                Return True

            Catch ex As Exception
                ' Every failure, whether from SQL Server, a cast or a nonzero error code, reaches
                ' the caller as this one outer exception, with the original one kept as
                ' InnerException.
                Throw (New Exception("clsNldokumenttyp::Insert::Error occured.", ex))

            Finally
                ' Runs after success and after failure, so a locally created connection is never
                ' left open; a provider-owned connection is left as it was.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                scmInsert.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Mirrors Insert but calls pr_nldokumenttyp_Update. All columns are sent, so a field that
        ''' was never loaded or set goes to the procedure as NULL or as its current value; calling
        ''' SelectOne first keeps the columns that are not being changed.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim scmUpdate As New SqlClient.SqlCommand
            Dim iRowsAffected As Integer

            scmUpdate.CommandText = "dbo.[pr_nldokumenttyp_Update]"
            scmUpdate.CommandType = CommandType.StoredProcedure
            scmUpdate.Connection = m_scoMainConnection

            Try
                ' The key picks the row to update and is the only non-nullable parameter.
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                             "@inldokumenttypnr", _
                             SqlDbType.Int, _
                             4, _
                             ParameterDirection.Input, _
                             False, _
                             10, _
                             0, _
                             "", _
                             DataRowVersion.Proposed, _
                             m_iNldokumenttypnr))
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                     "@iniederlassungnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iNiederlassungnr))
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                     "@idokumenttypnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iDokumenttypnr))
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                     "@baktiv", _
                     SqlDbType.Bit, _
                     1, _
                     ParameterDirection.Input, _
                     True, _
                     1, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_bAktiv))
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                     "@daerstellt_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     True, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daErstellt_am))
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                     "@damutiert_am", _
                     SqlDbType.DateTime, _
                     8, _
                     ParameterDirection.Input, _
                     True, _
                     23, _
                     3, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_daMutiert_am))
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                     "@imutierer", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iMutierer))
                scmUpdate.Parameters.Add(New SqlClient.SqlParameter( _
                     "@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    ' The same transaction rule as in Insert applies: on a shared connection the
                    ' update becomes part of the provider's open transaction, if one exists.
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        scmUpdate.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                iRowsAffected = scmUpdate.ExecuteNonQuery()

                ' The error code is read from this command's own parameter collection;
                ' m_iErrorCode was only passed as the placeholder value.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmUpdate.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If (Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then _
                Throw (New Exception _
                       ("Stored Procedure 'pr_nldokumenttyp_Update' reported the ErrorCode: " & _
                m_iErrorCode.ToString))

                Return True

            Catch ex As Exception
                Throw (New Exception("clsNldokumenttyp::Update::Error occured.", ex))

            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                scmUpdate.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Deletes the row given by iNldokumenttypnr; only the key and the error code parameter are
        ''' sent, and all other fields are ignored and stay unchanged on the object.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim scmDelete As New SqlClient.SqlCommand
            Dim iRowsAffected As Integer

            scmDelete.CommandText = "dbo.[pr_nldokumenttyp_Delete]"
            scmDelete.CommandType = CommandType.StoredProcedure
            scmDelete.Connection = m_scoMainConnection

            Try
                ' Same non-nullable key parameter as in Insert and Update, so the key property
                ' must hold a value before Delete is called.
                scmDelete.Parameters.Add(New SqlClient.SqlParameter( _
                     "@inldokumenttypnr", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Input, _
                     False, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iNldokumenttypnr))
                scmDelete.Parameters.Add(New SqlClient.SqlParameter( _
                     "@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        scmDelete.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                iRowsAffected = scmDelete.ExecuteNonQuery()

                ' A nonzero code, for example when the procedure reports a problem with the given
                ' key, is turned into an exception in the next statement.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmDelete.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If (Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then _
                Throw (New Exception _
                       ("Stored Procedure 'pr_nldokumenttyp_Delete' reported the ErrorCode: " & _
                m_iErrorCode.ToString))

                Return True

            Catch ex As Exception
                Throw (New Exception("clsNldokumenttyp::Delete::Error occured.", ex))

            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                scmDelete.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Loads one row by key. It returns the raw DataTable and also copies the first row into
        ''' the fields; when no row is found, the table is empty and the fields keep their earlier
        ''' values.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            Dim scmSelectOne As New SqlClient.SqlCommand
            ' The table is named after the entity, so a caller that puts it into a DataSet finds
            ' it as "nldokumenttyp".
            Dim dtbHelp As New DataTable("nldokumenttyp")
            ' The adapter wraps the command, so Fill below runs the stored procedure with the
            ' parameters added to scmSelectOne.
            Dim sdaSelectOne As New SqlClient.SqlDataAdapter(scmSelectOne)

            scmSelectOne.CommandText = "dbo.[pr_nldokumenttyp_SelectOne]"
            scmSelectOne.CommandType = CommandType.StoredProcedure
            scmSelectOne.Connection = m_scoMainConnection

            Try
                scmSelectOne.Parameters.Add(New SqlClient.SqlParameter( _
                                             "@inldokumenttypnr", _
                                             SqlDbType.Int, _
                                             4, _
                                             ParameterDirection.Input, _
                                             False, _
                                             10, _
                                             0, _
                                             "", _
                                             DataRowVersion.Proposed, _
                                             m_iNldokumenttypnr))
                scmSelectOne.Parameters.Add(New SqlClient.SqlParameter( _
                     "@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        scmSelectOne.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Output parameters are filled only once the result set has been read to the end,
                ' so @iErrorCode can be read only after Fill returns.
                sdaSelectOne.Fill(dtbHelp)

                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmSelectOne.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If (Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then _
                Throw (New Exception _
                       ("Stored Procedure 'pr_nldokumenttyp_SelectOne' reported the ErrorCode: " & _
                m_iErrorCode.ToString))

                ' Only the first row is copied; any further rows stay in the returned table but do
                ' not affect the fields.
                If (dtbHelp.Rows.Count > 0) Then

                    ' The key is cast without a DBNull check, consistent with the key parameter
                    ' being non-nullable.
                    m_iNldokumenttypnr = CType(dtbHelp.Rows(0)("nldokumenttypnr"), Integer)

                    ' Each nullable column maps DBNull to the matching SqlTypes Null. For example,
                    ' a row whose niederlassungnr is DBNull sets m_iNiederlassungnr to
                    ' SqlInt32.Null, and a later Update sends NULL for @iniederlassungnr.
                    If (dtbHelp.Rows(0)("niederlassungnr") Is System.DBNull.Value) Then
                        m_iNiederlassungnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iNiederlassungnr = CType(dtbHelp.Rows(0)("niederlassungnr"), Integer)
                    End If

                    If (dtbHelp.Rows(0)("dokumenttypnr") Is System.DBNull.Value) Then
                        m_iDokumenttypnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iDokumenttypnr = CType(dtbHelp.Rows(0)("dokumenttypnr"), Integer)
                    End If

                    If (dtbHelp.Rows(0)("aktiv") Is System.DBNull.Value) Then
                        m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                    Else
                        ' The SQL bit column arrives as a Boolean and is stored as a non-null
                        ' SqlBoolean.
                        m_bAktiv = CType(dtbHelp.Rows(0)("aktiv"), Boolean)
                    End If

                    If (dtbHelp.Rows(0)("erstellt_am") Is System.DBNull.Value) Then
                        m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        ' SQL datetime values arrive as DateTime and are converted implicitly to
                        ' SqlDateTime.
                        m_daErstellt_am = CType(dtbHelp.Rows(0)("erstellt_am"), DateTime)
                    End If

                    If (dtbHelp.Rows(0)("mutiert_am") Is System.DBNull.Value) Then
                        m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(dtbHelp.Rows(0)("mutiert_am"), DateTime)
                    End If

                    If (dtbHelp.Rows(0)("mutierer") Is System.DBNull.Value) Then
                        m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iMutierer = CType(dtbHelp.Rows(0)("mutierer"), Integer)
                    End If

                End If

                ' The result is set by assigning to the function name, so the table is returned
                ' only if nothing after this point throws.
                SelectOne = dtbHelp

            Catch ex As Exception
                Throw (New Exception("clsNldokumenttyp::SelectOne::Error occured.", ex))

            Finally
                ' The connection is closed before the adapter and the command are disposed; both
                ' disposals run whether or not an exception occurred.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                scmSelectOne.Dispose()
                sdaSelectOne.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Returns every row that pr_nldokumenttyp_SelectAll delivers. It sends no key and never
        ''' writes the results into the fields, so the state of the instance is unchanged apart from
        ''' m_iErrorCode.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable

            Dim scmSelectAll As New SqlClient.SqlCommand
            Dim dtbHelp As New DataTable("nldokumenttyp")
            Dim sdaSelectAll As New SqlClient.SqlDataAdapter(scmSelectAll)

            scmSelectAll.CommandText = "dbo.[pr_nldokumenttyp_SelectAll]"
            scmSelectAll.CommandType = CommandType.StoredProcedure
            scmSelectAll.Connection = m_scoMainConnection

            Try
                scmSelectAll.Parameters.Add(New SqlClient.SqlParameter( _
                     "@iErrorCode", _
                     SqlDbType.Int, _
                     4, _
                     ParameterDirection.Output, _
                     True, _
                     10, _
                     0, _
                     "", _
                     DataRowVersion.Proposed, _
                     m_iErrorCode))

                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        scmSelectAll.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' An empty result gives an empty table with no error; the error check below looks
                ' only at the output code, not at the row count.
                sdaSelectAll.Fill(dtbHelp)

                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmSelectAll.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If (Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw (New Exception _
                           ("Stored Procedure 'pr_nldokumenttyp_SelectAll' reported the ErrorCode: " & _
                    m_iErrorCode.ToString))
                End If

                ' The whole table goes to the caller; the columns match those that SelectOne reads
                ' by name.
                SelectAll = dtbHelp

            Catch ex As Exception
                Throw (New Exception("clsNldokumenttyp::SelectAll::Error occured.", ex))

            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                scmSelectAll.Dispose()
                sdaSelectAll.Dispose()

            End Try

        End Function
#End Region

#Region "Get/Set property methods"
        ''' <summary>
        ''' Key property; its value decides which row Update, Delete and SelectOne address, and it
        ''' is the row key that Insert writes.
        ''' </summary>
        Public Property iNldokumenttypnr() As System.Data.SqlTypes.SqlInt32
            Get
                Return m_iNldokumenttypnr
            End Get
            Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
                ' Rejecting Null here protects the non-nullable key parameter;
                ' ArgumentOutOfRangeException is thrown with the property name as the parameter
                ' name.
                If (Value.IsNull) Then Throw New ArgumentOutOfRangeException("iNldokumenttypnr", "iNldokumenttypnr can't be NULL")
                m_iNldokumenttypnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike the key, this property and the ones below accept Null, which Insert and Update
        ''' pass on as a database NULL.
        ''' </summary>
        Public Property iNiederlassungnr() As System.Data.SqlTypes.SqlInt32
            Get
                Return m_iNiederlassungnr
            End Get
            Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
                m_iNiederlassungnr = Value
            End Set
        End Property

        Public Property iDokumenttypnr() As System.Data.SqlTypes.SqlInt32
            Get
                Return m_iDokumenttypnr
            End Get
            Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
                m_iDokumenttypnr = Value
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
        ''' There is no default or automatic timestamp here; whatever value the caller sets,
        ''' including Null, is what Insert and Update send.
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
        ''' Stores whatever value the caller supplies, Null included, and Insert and Update send it
        ''' unchanged.
        ''' </summary>
        Public Property iMutierer() As System.Data.SqlTypes.SqlInt32
            Get
                Return m_iMutierer
            End Get
            Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
                m_iMutierer = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
