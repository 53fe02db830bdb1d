' Maps one row of the dokumentstatus_rolle table onto private SqlTypes fields and moves it to and
' from SQL Server through five stored procedures. Callers set the properties first, then call
' Insert, Update or Delete, which send those fields as parameters. SelectOne sends only the key
' and copies the first returned row back into the fields, while SelectAll returns all rows without
' touching them. Each method reads the @iErrorCode output parameter after execution, throws on any
' non-zero value, and rewraps every error with the class and method name. The connection is either
' opened and closed around each call, or belongs to a shared provider whose pending transaction
' the command joins.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb

    ''' <summary>
    ''' Each instance holds one row's values. The inherited m_scoMainConnection,
    ''' m_cpMainConnectionProvider, m_bMainConnectionIsCreatedLocal and m_iErrorCode fields decide
    ''' how each call reaches the database and keep the last procedure result.
    ''' </summary>
    Public Class clsDokumentstatus_rolle
        Inherits clsDBInteractionBase

        ''' <summary>
        ''' SqlTypes are used so that each column can carry a database NULL. SelectOne writes the
        ''' type's Null back into these fields whenever a column comes back as DBNull.
        ''' </summary>
        Private m_bAktiv As SqlBoolean
        Private m_daErstellt_am As SqlDateTime
        Private m_daMutiert_am As SqlDateTime
        Private m_iMutierer As SqlInt32
        Private m_iMandantnr As SqlInt32
        Private m_iDokumentstatusnr As SqlInt32
        Private m_iRollenr As SqlInt32
        ''' <summary>
        ''' This key is the only column value that Delete and SelectOne send. It is also the one
        ''' parameter declared non-nullable in every method, which is why its property setter
        ''' refuses Null.
        ''' </summary>
        Private m_iDokumentstatus_rollenr As SqlInt32

        Public Overrides Function Insert() As Boolean

            Dim cmdToExecute As SqlCommand = New SqlCommand

            cmdToExecute.CommandText = "dbo.[pr_dokumentstatus_rolle_Insert]"

            cmdToExecute.CommandType = CommandType.StoredProcedure

            ' Use base class' connection object
            cmdToExecute.Connection = m_scoMainConnection

            ' Everything from parameter setup to execution sits in one Try, so the Finally closes
            ' a locally owned connection and disposes the command even when adding a parameter or
            ' opening the connection fails.
            Try

                ' The SqlParameter arguments are name, type, size, direction, nullable flag,
                ' precision, scale, source column, row version and value. Int uses size 4 and
                ' precision 10, the maximum digit count of a 32-bit integer.
                cmdToExecute.Parameters.Add(New SqlParameter("@idokumentstatus_rollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentstatus_rollenr))

                cmdToExecute.Parameters.Add(New SqlParameter("@idokumentstatusnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumentstatusnr))

                cmdToExecute.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))

                cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))

                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))

                ' DateTime parameters use size 8 with precision 23 and scale 3, matching the SQL
                ' datetime text form yyyy-mm-dd hh:mm:ss.fff, which is 23 characters with three
                ' fractional digits.
                cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))

                cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))

                cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))

                ' The output parameter is seeded with the current m_iErrorCode, but only the value
                ' the procedure returns matters, and that is read after execution.
                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                ' When this object created its own connection, it opens it here and closes it in
                ' Finally. Otherwise the provider's connection is expected to be open already and
                ' is left open afterwards.
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    ' On a shared connection with a pending local transaction, SqlClient refuses
                    ' to execute a command unless it is attached to that transaction, so the
                    ' provider's current transaction is assigned first.
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                cmdToExecute.ExecuteNonQuery()

                ' Output parameter values are only filled in once execution completes, so
                ' @iErrorCode is read here and kept in the inherited field, where callers can
                ' inspect it.
                m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32)

                ' Any non-zero code, for example 1, raises an exception that the Catch below
                ' wraps. Only 0 lets the method reach Return True.
                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_rolle_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                ' The wrapper keeps the original exception as InnerException, so the error-code
                ' message raised above appears both in this text and in the inner exception.
                Throw New Exception("clsDokumentstatus_rolle::Insert::Error occured." & ex.Message, ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                ' Disposing the command leaves a shared connection open; only the local-connection
                ' branch above closes anything.
                cmdToExecute.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Sends the same eight parameters as Insert to pr_dokumentstatus_rolle_Update, so every
        ''' field, including ones left Null, is passed on each call rather than only the changed
        ''' ones.
        ''' </summary>
        Public Overrides Function Update() As Boolean

            Dim cmdToExecute As SqlCommand = New SqlCommand

            cmdToExecute.CommandText = "dbo.[pr_dokumentstatus_rolle_Update]"

            cmdToExecute.CommandType = CommandType.StoredProcedure

            ' Use base class' connection object
            cmdToExecute.Connection = m_scoMainConnection

            Try

                cmdToExecute.Parameters.Add(New SqlParameter("@idokumentstatus_rollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentstatus_rollenr))

                cmdToExecute.Parameters.Add(New SqlParameter("@idokumentstatusnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumentstatusnr))

                cmdToExecute.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))

                cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))

                cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))

                cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))

                cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))

                cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))

                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                cmdToExecute.ExecuteNonQuery()

                m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_rolle_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                ' This wrapper text does not append the inner message, so the procedure's error
                ' code is found only through InnerException.
                Throw New Exception("clsDokumentstatus_rolle::Update::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Sends only the key and the error-code output to pr_dokumentstatus_rolle_Delete. The
        ''' other fields are not cleared afterwards and still hold their previous values.
        ''' </summary>
        Public Overrides Function Delete() As Boolean

            Dim cmdToExecute As SqlCommand = New SqlCommand

            cmdToExecute.CommandText = "dbo.[pr_dokumentstatus_rolle_Delete]"

            cmdToExecute.CommandType = CommandType.StoredProcedure

            ' Use base class' connection object
            cmdToExecute.Connection = m_scoMainConnection

            Try

                cmdToExecute.Parameters.Add(New SqlParameter("@idokumentstatus_rollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentstatus_rollenr))

                cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                cmdToExecute.ExecuteNonQuery()

                m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_rolle_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                Return True

            Catch ex As Exception
                Throw New Exception("clsDokumentstatus_rolle::Delete::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Fetches by the key in m_iDokumentstatus_rollenr and returns the result as a table named
        ''' dokumentstatus_rolle. It also loads the first row into this object's fields, so
        ''' properties reflect the database after the call.
        ''' </summary>
        Public Overrides Function SelectOne() As DataTable

            ' Create the Command-object
            Dim cmdToExecute As SqlCommand = New SqlCommand
            ' Define Stored Procedure to execute
            cmdToExecute.CommandText = "dbo.[pr_dokumentstatus_rolle_SelectOne]"

            ' Tell command that it is a stored procedure
            cmdToExecute.CommandType = CommandType.StoredProcedure

            ' DataTable to hold the records of the SELECT-command
            Dim dtToReturn As DataTable = New DataTable("dokumentstatus_rolle")

            ' The DataAdapter serves as a bridge between the Stored Procedure and the DataTable.
            Dim daToHoldSprocAndDT As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

            ' Use base class' connection object
            cmdToExecute.Connection = m_scoMainConnection

            ' Catch any errors that may occur
            Try

                ' Add Parameters to SPROC
                Dim prmidokumentstatus_rollenr As SqlParameter = New SqlParameter("@idokumentstatus_rollenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iDokumentstatus_rollenr)
                cmdToExecute.Parameters.Add(prmidokumentstatus_rollenr)
                Dim prmErrorCode As SqlParameter = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode)
                cmdToExecute.Parameters.Add(prmErrorCode)
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                ' Fill finds the connection already open in both branches, so it leaves it open
                ' for Finally to handle. It reads the result set to the end, which is what makes
                ' @iErrorCode readable on the next step.
                daToHoldSprocAndDT.Fill(dtToReturn)

                m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_rolle_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' With zero rows the fields keep their earlier values and an empty table is
                ' returned. With several rows, only the first is copied.
                If dtToReturn.Rows.Count > 0 Then
                    ' The key column is cast without a DBNull check, so this relies on the
                    ' procedure returning a non-null key. The Integer then widens implicitly to
                    ' SqlInt32.
                    m_iDokumentstatus_rollenr = CType(dtToReturn.Rows(0).Item("dokumentstatus_rollenr"), Integer)
                    ' Each nullable column maps DBNull to the type's Null instead of casting,
                    ' because CType of DBNull.Value to Integer, Boolean or Date throws
                    ' InvalidCastException.
                    If dtToReturn.Rows(0).Item("dokumentstatusnr") Is System.DBNull.Value Then
                        m_iDokumentstatusnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iDokumentstatusnr = CType(dtToReturn.Rows(0).Item("dokumentstatusnr"), Integer)
                    End If
                    If dtToReturn.Rows(0).Item("rollenr") Is System.DBNull.Value Then
                        m_iRollenr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iRollenr = CType(dtToReturn.Rows(0).Item("rollenr"), Integer)
                    End If
                    If dtToReturn.Rows(0).Item("aktiv") Is System.DBNull.Value Then
                        m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                    Else
                        m_bAktiv = CType(dtToReturn.Rows(0).Item("aktiv"), Boolean)
                    End If
                    If dtToReturn.Rows(0).Item("mandantnr") Is System.DBNull.Value Then
                        m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iMandantnr = CType(dtToReturn.Rows(0).Item("mandantnr"), Integer)
                    End If
                    If dtToReturn.Rows(0).Item("erstellt_am") Is System.DBNull.Value Then
                        m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        ' A Date widens implicitly to SqlDateTime here, in the same way Integer
                        ' and Boolean do for the other fields.
                        m_daErstellt_am = CType(dtToReturn.Rows(0).Item("erstellt_am"), Date)
                    End If
                    If dtToReturn.Rows(0).Item("mutiert_am") Is System.DBNull.Value Then
                        m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(dtToReturn.Rows(0).Item("mutiert_am"), Date)
                    End If
                    If dtToReturn.Rows(0).Item("mutierer") Is System.DBNull.Value Then
                        m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                    Else
                        m_iMutierer = CType(dtToReturn.Rows(0).Item("mutierer"), Integer)
                    End If
                End If

                ' The same table the fields were copied from is returned, so callers may read
                ' either the row or the properties.
                Return dtToReturn

            Catch ex As Exception
                Throw New Exception("clsDokumentstatus_rolle::SelectOne::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If

                cmdToExecute.Dispose()
                ' The adapter is disposed together with the command; dtToReturn remains usable
                ' because the DataTable holds the filled rows itself.
                daToHoldSprocAndDT.Dispose()
            End Try

        End Function

        Public Overrides Function SelectAll() As DataTable

            ' Create the Command-object
            Dim cmdToExecute As SqlCommand = New SqlCommand
            ' Define Stored Procedure to execute
            cmdToExecute.CommandText = "dbo.[pr_dokumentstatus_rolle_SelectAll]"

            ' Tell command that it is a stored procedure
            cmdToExecute.CommandType = CommandType.StoredProcedure

            ' DataTable to hold the records of the SELECT-command
            Dim dtToReturn As DataTable = New DataTable("dokumentstatus_rolle")

            ' The DataAdapter serves as a bridge between the Stored Procedure and the DataTable.
            Dim daToHoldSprocAndDT As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)

            ' Use base class' connection object
            cmdToExecute.Connection = m_scoMainConnection

            ' Catch any errors that may occur
            Try

                ' Add Parameters to SPROC
                Dim prmErrorCode As SqlParameter = New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode)
                cmdToExecute.Parameters.Add(prmErrorCode)
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Open()
                Else
                    If m_cpMainConnectionProvider.bIsTransactionPending Then
                        cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If
                daToHoldSprocAndDT.Fill(dtToReturn)

                m_iErrorCode = CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32)

                If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                    Throw New Exception("Stored Procedure 'pr_dokumentstatus_rolle_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
                End If

                ' When the procedure yields no rows, an empty table is returned, not Nothing,
                ' since dtToReturn is created before Fill.
                Return dtToReturn

            Catch ex As Exception
                Throw New Exception("clsDokumentstatus_rolle::SelectAll::Error occured.", ex)

            Finally
                If m_bMainConnectionIsCreatedLocal Then
                    m_scoMainConnection.Close()
                End If

                cmdToExecute.Dispose()
                daToHoldSprocAndDT.Dispose()
            End Try

        End Function

        Public Property iDokumentstatus_rollenr() As SqlInt32
            Get
                Return m_iDokumentstatus_rollenr
            End Get
            Set(ByVal Value As SqlInt32)
                ' Null is refused because every method sends the key as a non-nullable parameter.
                ' The setter throws ArgumentOutOfRangeException and leaves the previous value in
                ' place.
                If Value.IsNull Then
                    Throw New ArgumentOutOfRangeException("iDokumentstatus_rollenr", "iDokumentstatus_rollenr can't be NULL")
                Else
                    m_iDokumentstatus_rollenr = Value
                End If
            End Set
        End Property

        Public Property iDokumentstatusnr() As SqlInt32
            Get
                Return m_iDokumentstatusnr
            End Get
            Set(ByVal Value As SqlInt32)
                m_iDokumentstatusnr = Value
            End Set
        End Property

        Public Property iRollenr() As SqlInt32
            Get
                Return m_iRollenr
            End Get
            Set(ByVal Value As SqlInt32)
                m_iRollenr = Value
            End Set
        End Property

        Public Property bAktiv() As SqlBoolean
            Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlBoolean)
                m_bAktiv = Value
            End Set
        End Property

        Public Property iMandantnr() As SqlInt32
            Get
                Return m_iMandantnr
            End Get
            Set(ByVal Value As SqlInt32)
                m_iMandantnr = Value
            End Set
        End Property

        ''' <summary>
        ''' Nothing in this class sets the two date fields except SelectOne, so callers assign them
        ''' before Insert or Update if the parameters should carry values.
        ''' </summary>
        Public Property daErstellt_am() As SqlDateTime
            Get
                Return m_daErstellt_am
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daErstellt_am = Value
            End Set
        End Property

        Public Property daMutiert_am() As SqlDateTime
            Get
                Return m_daMutiert_am
            End Get
            Set(ByVal Value As SqlDateTime)
                m_daMutiert_am = Value
            End Set
        End Property

        ''' <summary>
        ''' Like the other non-key properties, this stores any value including Null without checks.
        ''' The value reaches the database only through the next Insert or Update.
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
