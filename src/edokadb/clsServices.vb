' Keeps one row's worth of Services values in fields and moves them to and from SQL Server through
' the stored procedures pr_Services_Insert, _Update, _Delete, _SelectOne and _SelectAll. Callers
' set the fields through the properties and then call a method. The write methods send the fields
' as parameters, and SelectOne copies the first returned row back into them. Every method uses the
' inherited connection members the same way: it opens and closes the connection itself only when
' the base flags it as created locally; otherwise it reuses the provider's connection and enlists
' in its pending transaction. Each procedure reports through an @iErrorCode output, and any
' nonzero value becomes an exception.
Imports BELTATRALib.Common
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace edokadb

    ''' <summary>
    ''' The connection, the connection provider, the local-connection flag and m_iErrorCode used by
    ''' every method come from clsDBInteractionBase; Insert, Update, Delete, SelectOne and SelectAll
    ''' override its members.
    ''' </summary>
    Public Class clsServices
        Inherits clsDBInteractionBase

        Private m_iNreintrag As SqlTypes.SqlInt32
        ''' <summary>
        ''' These string fields are sent by Insert and Update as VarChar parameters of size 255 and
        ''' reloaded by SelectOne, where a DBNull column becomes SqlString.Null.
        ''' </summary>
        Private m_sRequestName As SqlTypes.SqlString
        Private m_sResultsetContent As SqlTypes.SqlString
        Private m_sResultObject As SqlTypes.SqlString
        Private m_sBeschreigung As SqlTypes.SqlString
        Private m_sInhalt As SqlTypes.SqlString
        Private m_sURL As SqlTypes.SqlString

        ''' <summary>
        ''' Leaves every field at its structure default, which for SqlInt32 and SqlString is Null. A
        ''' field sent before it is set therefore reaches the procedure as NULL.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Sends all seven fields to pr_Services_Insert and returns True when the procedure reports
        ''' error code 0. It never returns False, because every other outcome ends in an exception.
        ''' The key goes in as an input, so iNreintrag must be set before the call.
        ''' </summary>
        Public Overrides Function Insert() As Boolean
            'Creating a new SqlCommand object 
            Dim l_scmSqlCommandObject As New SqlClient.SqlCommand

            'Setting command string
            l_scmSqlCommandObject.CommandText = "dbo.[pr_Services_Insert]"

            'Setting Command type
            l_scmSqlCommandObject.CommandType = Data.CommandType.StoredProcedure
            ' When the connection was not created locally, it is expected to be open already: the
            ' branch below only enlists the command in a transaction and does not open it.
            l_scmSqlCommandObject.Connection = m_scoMainConnection

            ' Parameters are added inside the Try so that a failure here is still wrapped and the
            ' command still disposed.
            Try
                'Populating parameters of the command object
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@inreintrag", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iNreintrag))
                ' With a size of 255, ADO.NET sends at most 255 characters of the string. A
                ' SqlString.Null field is sent as a database NULL.
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sbeschreigung", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sBeschreigung))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sinhalt", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sInhalt))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sURL", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sURL))

                ' Order in the collection does not matter for a stored procedure call, since
                ' SqlClient binds these parameters by name.
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sRequestName", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sRequestName))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sResultsetContent", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sResultsetContent))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sResultObject", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sResultObject))
                ' Declared as Output so the procedure can set it. The value passed here is only
                ' the starting value; the procedure's value is read back after execution. If a
                ' transaction is pending, the command's Transaction must be set, because SqlClient
                ' refuses to run a command on a connection with an open transaction unless the
                ' command is enlisted in it.
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iErrorCode))

                'checking if we created the Connection locally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Opening the Main connection
                    m_scoMainConnection.Open()
                Else
                    'Check if we have an open transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        'We have an open transaction
                        'Enlisting the command in the current transaction
                        l_scmSqlCommandObject.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Executing the SqlCommand
                l_scmSqlCommandObject.ExecuteNonQuery()


                'Reading the output parameters
                Me.m_iErrorCode = CType(l_scmSqlCommandObject.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

                ' Any nonzero code raises here. Because the Throw sits inside the Try, the Catch
                ' below wraps it again. For example, a code of 5 reaches the caller as
                ' "clsServices::Insert::Error occured." with an inner exception reading "Stored
                ' Procedure 'pr_Services_Insert' reported the ErrorCode: 5".
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_Services_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return True
                End If

            Catch ex As Exception
                ' Wraps every failure, including connection, execution and cast errors. Callers
                ' see the method name in the outer message and the cause in InnerException.
                Throw New Exception("clsServices::Insert::Error occured.", ex)

            Finally
                'Checking if we created the connection object locally -> if true, we have to close it
                If m_bMainConnectionIsCreatedLocal = True Then m_scoMainConnection.Close()

                ' Runs on every path after the local connection is closed; a shared connection is
                ' left open for its provider.
                l_scmSqlCommandObject.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Follows the same flow as Insert, using pr_Services_Update and the same seven inputs. The
        ''' key is sent together with the new column values, so iNreintrag must hold a value before
        ''' the call, for example one loaded by SelectOne.
        ''' </summary>
        Public Overrides Function Update() As Boolean
            'Creating a new SqlCommand object 
            Dim l_scmSqlCommandObject As New SqlClient.SqlCommand

            'Setting command string
            l_scmSqlCommandObject.CommandText = "dbo.[pr_Services_Update]"

            'Setting Command type
            l_scmSqlCommandObject.CommandType = Data.CommandType.StoredProcedure
            ' The same connection rule as Insert applies here: a shared connection must already be
            ' open.
            l_scmSqlCommandObject.Connection = m_scoMainConnection

            Try
                'Populating parameters of the command object
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@inreintrag", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iNreintrag))
                ' These string parameters carry the same 255-character limit and NULL mapping as
                ' in Insert.
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sbeschreigung", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sBeschreigung))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sinhalt", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sInhalt))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sURL", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sURL))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sRequestName", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sRequestName))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sResultsetContent", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sResultsetContent))
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@sResultObject", Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_sResultObject))
                ' Read back after ExecuteNonQuery; a pending provider transaction is joined in the
                ' branch below for the same reason as in Insert.
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iErrorCode))

                'checking if we created the Connection locally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Opening the Main connection
                    m_scoMainConnection.Open()
                Else
                    'Check if we have an open transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        'We have an open transaction
                        'Enlisting the command in the current transaction
                        l_scmSqlCommandObject.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Executing the SqlCommand
                l_scmSqlCommandObject.ExecuteNonQuery()


                'Reading the output parameters
                Me.m_iErrorCode = CType(l_scmSqlCommandObject.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

                ' A nonzero code is thrown inside the Try and wrapped by the Catch, as in Insert,
                ' with "Update" in the outer message.
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_Services_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return True
                End If

            Catch ex As Exception
                ' The outer message names Update; the procedure's code is kept only in
                ' InnerException.
                Throw New Exception("clsServices::Update::Error occured.", ex)

            Finally
                'Checking if we created the connection object locally -> if true, we have to closed it
                If m_bMainConnectionIsCreatedLocal = True Then m_scoMainConnection.Close()

                ' The command is disposed on every path, whether the call succeeded or threw.
                l_scmSqlCommandObject.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Sends only the key and the error-code output to pr_Services_Delete. The other fields are
        ''' neither sent nor cleared, so they still hold their old values afterward.
        ''' </summary>
        Public Overrides Function Delete() As Boolean
            'Creating a new SqlCommand object 
            Dim l_scmSqlCommandObject As New SqlClient.SqlCommand

            'Setting command string
            l_scmSqlCommandObject.CommandText = "dbo.[pr_Services_Delete]"

            'Setting Command type
            l_scmSqlCommandObject.CommandType = Data.CommandType.StoredProcedure
            ' A shared connection is used as it is, with no Open call, so it must already be open.
            l_scmSqlCommandObject.Connection = m_scoMainConnection

            ' Only two parameters are added here, because Delete needs nothing but the key and the
            ' error code.
            Try
                'Populating parameters of the command object
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@inreintrag", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iNreintrag))
                ' The value is available once ExecuteNonQuery has finished.
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iErrorCode))

                'checking if we created the Connection locally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Opening the Main connection
                    m_scoMainConnection.Open()
                Else
                    'Check if we have an open transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        'We have an open transaction
                        'Enlisting the command in the current transaction
                        l_scmSqlCommandObject.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                'Executing the SqlCommand
                l_scmSqlCommandObject.ExecuteNonQuery()


                'Reading the output parameters
                Me.m_iErrorCode = CType(l_scmSqlCommandObject.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)

                ' Returns True only for code 0; any other code is thrown and then wrapped by the
                ' Catch below.
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_Services_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                Else
                    Return True
                End If

            Catch ex As Exception
                ' Wraps the failure with the method name, as in Insert and Update.
                Throw New Exception("clsServices::Delete::Error occured.", ex)

            Finally
                'Checking if we created the connection object locally -> if true, we have to closed it
                If m_bMainConnectionIsCreatedLocal = True Then m_scoMainConnection.Close()

                ' Disposing happens after the local connection is closed.
                l_scmSqlCommandObject.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Runs pr_Services_SelectOne with the key and returns the whole result as a DataTable
        ''' named Services. As a side effect, it copies the first row into the fields.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable
            'Creating a new SqlCommand object 
            Dim l_datTable As New DataTable("Services")
            ' Created before the adapter so that the adapter can wrap it.
            Dim l_scmSqlCommandObject As New SqlClient.SqlCommand
            ' The adapter wraps this command, so the parameters and the transaction set on the
            ' command below also apply to Fill.
            Dim l_sdaAdapter As New SqlClient.SqlDataAdapter(l_scmSqlCommandObject)

            'Setting command string
            l_scmSqlCommandObject.CommandText = "dbo.[pr_Services_SelectOne]"

            'Setting Command type
            l_scmSqlCommandObject.CommandType = Data.CommandType.StoredProcedure
            ' A shared connection must already be open; only a local one is opened inside the Try.
            l_scmSqlCommandObject.Connection = m_scoMainConnection

            ' The key must be set first, because its non-nullable property cannot hold a value
            ' other than one set or loaded.
            Try
                'Populating parameters of the command object
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@inreintrag", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iNreintrag))
                ' Output parameters of a command that returns rows get their values only after its
                ' reader is closed.
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iErrorCode))

                'checking if we created the Connection locally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Opening the Main connection
                    m_scoMainConnection.Open()
                Else
                    'Check if we have an open transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        'We have an open transaction
                        'Enlisting the command in the current transaction
                        l_scmSqlCommandObject.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill reads the whole result set and closes its reader, which is why the output
                ' parameter can be read on the next line.
                l_sdaAdapter.Fill(l_datTable)

                'Reading the output parameters
                Me.m_iErrorCode = CType(l_scmSqlCommandObject.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)
                'Checking for procedure error
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    ' The code is checked before any column is copied, so a failing call leaves
                    ' the fields unchanged.
                    Throw New Exception("Stored Procedure 'pr_Services_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' With zero rows, no field changes: the object keeps whatever values it held
                ' before, and the empty table is still returned. When several rows come back, only
                ' the first is copied.
                If l_datTable.Rows.Count > 0 Then
                    ' The column is cast to Integer and then widened to SqlInt32. CType on a
                    ' DBNull value throws InvalidCastException, which the Catch wraps.
                    Me.m_iNreintrag = CType(l_datTable.Rows(0)("nreintrag"), Integer)
                    ' Each string column is tested for DBNull first, because casting DBNull to
                    ' String would throw. A null column becomes SqlString.Null, so the property
                    ' then reports IsNull.
                    If l_datTable.Rows(0)("beschreigung") Is DBNull.Value Then
                        Me.m_sBeschreigung = SqlTypes.SqlString.Null
                    Else
                        Me.m_sBeschreigung = CType(l_datTable.Rows(0)("beschreigung"), String)
                    End If
                    If l_datTable.Rows(0)("inhalt") Is DBNull.Value Then
                        Me.m_sInhalt = SqlTypes.SqlString.Null
                    Else
                        Me.m_sInhalt = CType(l_datTable.Rows(0)("inhalt"), String)
                    End If
                    If l_datTable.Rows(0)("URL") Is DBNull.Value Then
                        Me.m_sURL = SqlTypes.SqlString.Null
                    Else
                        Me.m_sURL = CType(l_datTable.Rows(0)("URL"), String)
                    End If

                    ' Columns are looked up by name in the returned row. A name the procedure does
                    ' not return raises ArgumentException, which the Catch wraps.
                    If l_datTable.Rows(0)("RequestName") Is DBNull.Value Then
                        Me.m_sRequestName = SqlTypes.SqlString.Null
                    Else
                        Me.m_sRequestName = CType(l_datTable.Rows(0)("RequestName"), String)
                    End If
                    If l_datTable.Rows(0)("ResultsetContent") Is DBNull.Value Then
                        Me.m_sResultsetContent = SqlTypes.SqlString.Null
                    Else
                        Me.m_sResultsetContent = CType(l_datTable.Rows(0)("ResultsetContent"), String)
                    End If
                    If l_datTable.Rows(0)("ResultObject") Is DBNull.Value Then
                        Me.m_sResultObject = SqlTypes.SqlString.Null
                    Else
                        Me.m_sResultObject = CType(l_datTable.Rows(0)("ResultObject"), String)
                    End If
                End If

                ' Returned even though its first row has also been copied into the fields, so
                ' callers can use either one.
                Return l_datTable

            Catch ex As Exception
                ' Unlike the other methods, this one appends the inner message directly. A
                ' reported code of 5 gives "clsServices::SelectOne::Error occured.Stored Procedure
                ' 'pr_Services_SelectOne' reported the ErrorCode: 5".
                Throw New Exception("clsServices::SelectOne::Error occured." & ex.Message, ex)

            Finally
                'Checking if we created the connection object locally -> if true, we have to closed it
                If m_bMainConnectionIsCreatedLocal = True Then m_scoMainConnection.Close()

                ' The command and the adapter are both disposed on every path; the table is not
                ' disposed, because it is returned.
                l_scmSqlCommandObject.Dispose()
                l_sdaAdapter.Dispose()

            End Try

        End Function

        ''' <summary>
        ''' Takes no key, only the error-code output, and returns every row pr_Services_SelectAll
        ''' gives back. Unlike SelectOne, it leaves all fields untouched.
        ''' </summary>
        Public Overrides Function SelectAll() As DataTable
            'Creating a new SqlCommand object 
            Dim l_datTable As New DataTable("Services")
            Dim l_scmSqlCommandObject As New SqlClient.SqlCommand
            Dim l_sdaAdapter As New SqlClient.SqlDataAdapter(l_scmSqlCommandObject)

            'Setting command string
            l_scmSqlCommandObject.CommandText = "dbo.[pr_Services_SelectAll]"

            'Setting Command type
            l_scmSqlCommandObject.CommandType = Data.CommandType.StoredProcedure
            ' A shared connection is used without being opened, so its provider must have opened
            ' it.
            l_scmSqlCommandObject.Connection = m_scoMainConnection

            ' The only parameter is @iErrorCode, so this call does not depend on any field having
            ' been set.
            Try
                'Populating parameters of the command object
                l_scmSqlCommandObject.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, Me.m_iErrorCode))

                'checking if we created the Connection locally
                If m_bMainConnectionIsCreatedLocal = True Then
                    'Opening the Main connection
                    m_scoMainConnection.Open()
                Else
                    'Check if we have an open transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        'We have an open transaction
                        'Enlisting the command in the current transaction
                        l_scmSqlCommandObject.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Once Fill returns, its reader is closed and the output parameter below holds the
                ' procedure's value.
                l_sdaAdapter.Fill(l_datTable)

                'Reading the output parameters
                Me.m_iErrorCode = CType(l_scmSqlCommandObject.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32)
                'Checking for procedure error
                If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                    ' Even if rows were read, a nonzero code discards the table and throws.
                    Throw New Exception("Stored Procedure 'pr_Services_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' An empty table is returned as is, with no exception.
                Return l_datTable

            Catch ex As Exception
                ' Wraps the failure with the method name; the cause, including a reported code, is
                ' kept in InnerException.
                Throw New Exception("clsServices::SelectAll::Error occured.", ex)

            Finally
                'Checking if we created the connection object locally -> if true, we have to close it
                If m_bMainConnectionIsCreatedLocal = True Then m_scoMainConnection.Close()

                l_scmSqlCommandObject.Dispose()
                ' Disposed after the command, on every path.
                l_sdaAdapter.Dispose()

            End Try

        End Function

        Public Property iNreintrag() As SqlTypes.SqlInt32
            Get
                Return Me.m_iNreintrag
            End Get

            Set(ByVal Value As SqlTypes.SqlInt32)
                If Value.IsNull Then
                    Throw New System.ArgumentOutOfRangeException("iNreintrag", "iNreintrag can't be NULL")
                End If
                Me.m_iNreintrag = Value
            End Set

        End Property

        ''' <summary>
        ''' Accepts Null, which Insert and Update then send as a database NULL.
        ''' </summary>
        Public Property sBeschreigung() As SqlTypes.SqlString
            Get
                Return Me.m_sBeschreigung
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sBeschreigung = Value
            End Set

        End Property

        ''' <summary>
        ''' Accepts Null; no length check is made here, and the parameter size caps what is sent.
        ''' </summary>
        Public Property sInhalt() As SqlTypes.SqlString
            Get
                Return Me.m_sInhalt
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sInhalt = Value
            End Set

        End Property

        ''' <summary>
        ''' Accepts any value, including Null; SelectOne refills it from the URL column.
        ''' </summary>
        Public Property sURL() As SqlTypes.SqlString
            Get
                Return Me.m_sURL
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sURL = Value
            End Set

        End Property

        ''' <summary>
        ''' Accepts Null; it is sent only by Insert and Update.
        ''' </summary>
        Public Property sRequestName() As SqlTypes.SqlString
            Get
                Return Me.m_sRequestName
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sRequestName = Value
            End Set

        End Property


        ''' <summary>
        ''' Accepts Null, which SelectOne also sets when the column is DBNull.
        ''' </summary>
        Public Property sResultsetContent() As SqlTypes.SqlString
            Get
                Return Me.m_sResultsetContent
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sResultsetContent = Value
            End Set

        End Property

        ''' <summary>
        ''' Accepts Null; like the other string fields, it is limited to 255 characters when sent.
        ''' </summary>
        Public Property sResultObject() As SqlTypes.SqlString
            Get
                Return Me.m_sResultObject
            End Get

            Set(ByVal Value As SqlTypes.SqlString)
                Me.m_sResultObject = Value
            End Set

        End Property

    End Class

End Namespace
