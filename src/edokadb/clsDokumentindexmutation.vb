' Holds one dokumentindexmutation record in SqlTypes fields and moves it to and from the database
' through five stored procedures, one per operation. Callers fill the fields through the
' properties and then call Insert, Update or Delete. To load a record, they set the key and call
' SelectOne, which copies the returned row into the remaining fields; SelectAll returns every row
' without touching the fields. All five calls handle the inherited connection the same way: they
' open and close it only when this object created it, and otherwise enlist in the provider's
' pending transaction and leave the connection alone. Each procedure reports through an
' @iErrorCode output parameter, and any non-zero code becomes an exception.
Imports ElneVex.clsErrorHandler
Imports EDOKALib.common.DataTools
Imports EDOKALib.common.Doc
Imports EDOKALib.common.Constants
Imports EDOKALib.common.Enums
Imports EDOKALib.BusinessFacade.Errors
Namespace edokadb
''' <summary>
''' Uses the connection, connection provider and error-code members inherited from
''' clsDBInteractionBase and overrides its five data operations.
''' </summary>
Public Class clsDokumentindexmutation
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' SqlTypes fields let each column carry a database NULL: a Null value is passed to the
    ''' procedures as NULL, and SelectOne reads a DBNull column back as Null.
    ''' </summary>
    Private m_bAktiv As SqlTypes.SqlBoolean
    Private m_daErstellt_am As SqlTypes.SqlDateTime
    Private m_daMutiert_am As SqlTypes.SqlDateTime
    Private m_iMutierer As SqlTypes.SqlInt32
    Private m_iIndexmutationnr As SqlTypes.SqlInt32
    Private m_iFunktionnr As SqlTypes.SqlInt32
    Private m_iDokumenttypnr As SqlTypes.SqlInt32

    Public Sub New()
        MyBase.new()
    End Sub

    ''' <summary>
    ''' Writes all seven fields as a new row. The key m_iIndexmutationnr is an input parameter, so
    ''' the caller must set it first, because nothing here generates or reads back a key. The result
    ''' is True on success and an exception otherwise, never False.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim command As New Data.SqlClient.SqlCommand()

        command.CommandText = "dbo.[pr_dokumentindexmutation_Insert]"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = m_scoMainConnection
        Try
            ' The int parameters use size 4, precision 10 and scale 0, the metadata of a SQL int;
            ' only this key parameter is marked as not nullable.
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iindexmutationnr", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iIndexmutationnr))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@idokumenttypnr", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iDokumenttypnr))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@ifunktionnr", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iFunktionnr))
            ' Size 8, precision 23 and scale 3 match the SQL datetime type.
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@daerstellt_am", Data.SqlDbType.DateTime, 8, Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", Data.DataRowVersion.Proposed, m_daErstellt_am))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@damutiert_am", Data.SqlDbType.DateTime, 8, Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", Data.DataRowVersion.Proposed, m_daMutiert_am))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@imutierer", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iMutierer))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@baktiv", Data.SqlDbType.Bit, 1, Data.ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_bAktiv))
            ' Output slot for the procedure's status; the current m_iErrorCode only seeds it and
            ' is replaced after the call.
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iErrorCode))

            ' A connection this object created is opened here and closed in Finally. A connection
            ' from the provider is not opened here, so it must already be open, and it is only
            ' tied to the pending transaction so the insert commits or rolls back with the
            ' caller's other work.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                ' Without a pending transaction the command runs on the provider's connection
                ' outside any transaction.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    command.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            command.ExecuteNonQuery()
            ' The CType assumes the output value arrives as a SqlInt32; a Null code would make the
            ' CInt conversion throw, which the Catch below wraps like any other failure.
            Me.m_iErrorCode = New Data.SqlTypes.SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, Data.SqlTypes.SqlInt32)))
            ' Example: a code of 0 lets the method return True, while a code of 5 throws
            ' "...reported the ErrorCode: 5". The Catch then wraps that exception, so the caller
            ' sees the method-level message with this one as InnerException.
            If (Not Me.m_iErrorCode.Equals(New Data.SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentindexmutation_Insert' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
            End If

            Return (True)

        Catch ex As System.Exception
            ' Every failure leaves as a new exception naming the class and method, with the
            ' original kept as InnerException. This covers the error-code exception above as well
            ' as connection and SQL errors.
            Throw New System.Exception("clsDokumentindexmutation::Insert::Error occured.", ex)
        Finally
            ' Runs on success and failure alike; a connection owned by the provider stays open for
            ' the rest of the caller's transaction.
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            command.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same flow and same eight parameters as Insert. Every field is sent, so a field left Null is
    ''' passed as NULL too; calling SelectOne first fills all fields when only some should change.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim command As New System.Data.SqlClient.SqlCommand()

        command.CommandText = "dbo.[pr_dokumentindexmutation_Update]"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = m_scoMainConnection

        Try
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iindexmutationnr", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iIndexmutationnr))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@idokumenttypnr", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iDokumenttypnr))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@ifunktionnr", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iFunktionnr))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@daerstellt_am", Data.SqlDbType.DateTime, 8, Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", Data.DataRowVersion.Proposed, m_daErstellt_am))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@damutiert_am", Data.SqlDbType.DateTime, 8, Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", Data.DataRowVersion.Proposed, m_daMutiert_am))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@imutierer", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iMutierer))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@baktiv", Data.SqlDbType.Bit, 1, Data.ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_bAktiv))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    command.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            command.ExecuteNonQuery()
            ' As in Insert, the code is read only after execution, because the output parameter is
            ' filled once the procedure has run.
            Me.m_iErrorCode = New Data.SqlTypes.SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, Data.SqlTypes.SqlInt32)))

            If (Not Me.m_iErrorCode.Equals(New Data.SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentindexmutation_Update' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
            End If

            Return (True)

        Catch ex As System.Exception
            Throw New System.Exception("clsDokumentindexmutation::Update::Error occured.", ex)
        Finally
            ' Only a locally created connection is closed; the command is disposed in every case.
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Close()
            End If
            command.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Removes the row identified by m_iIndexmutationnr alone. The other fields are neither sent
    ''' nor cleared, so the object still holds the deleted row's values afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim command As New System.Data.SqlClient.SqlCommand()

        command.CommandText = "dbo.[pr_dokumentindexmutation_Delete]"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = m_scoMainConnection

        Try
            ' Only the key and the status code are passed, so Delete works even when the other
            ' fields were never loaded.
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iindexmutationnr", Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iIndexmutationnr))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iErrorCode", Data.SqlDbType.Int, 4, Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", Data.DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    command.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            command.ExecuteNonQuery()
            Me.m_iErrorCode = New Data.SqlTypes.SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, Data.SqlTypes.SqlInt32)))

            If (Not Me.m_iErrorCode.Equals(New Data.SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentindexmutation_Delete' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
            End If

            Return (True)

        Catch ex As System.Exception
            Throw New System.Exception("clsDokumentindexmutation::Delete::Error occured.", ex)
        Finally
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            command.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Loads the row whose key is in m_iIndexmutationnr, copies its columns into the fields, and
    ''' also returns the filled table so callers can read it directly.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        Dim command As New System.Data.SqlClient.SqlCommand()
        command.CommandText = "dbo.[pr_dokumentindexmutation_SelectOne]"
        command.CommandType = CommandType.StoredProcedure
        Dim data As New DataTable("dokumentindexmutation")
        ' The adapter wraps this command, so the connection, parameters and transaction set on the
        ' command below apply to Fill; both adapter and command are disposed in Finally.
        Dim adapter As New SqlClient.SqlDataAdapter(command)
        command.Connection = m_scoMainConnection

        Try
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iindexmutationnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iIndexmutationnr))
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    command.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and reads its result set into data. The status code is read
            ' afterwards because an output parameter is set only after the result set has been
            ' consumed.
            adapter.Fill(data)
            Me.m_iErrorCode = New Data.SqlTypes.SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, Data.SqlTypes.SqlInt32)))
            If (Not Me.m_iErrorCode.Equals(New Data.SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentindexmutation_SelectOne' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
            End If

            ' With no matching row, the fields keep whatever they held before and an empty table
            ' is returned, so callers must check Rows.Count rather than the fields. If several
            ' rows come back, only the first is used.
            If data.Rows.Count > 0 Then
                ' The key column is converted without a DBNull check, unlike the six columns
                ' below, each of which maps DBNull to Null and otherwise converts the value.
                m_iIndexmutationnr = New SqlTypes.SqlInt32(CInt(data.Rows(0).Item("indexmutationnr")))
                ' Example: a row with dokumenttypnr 3, mutierer NULL and aktiv 1 sets
                ' m_iDokumenttypnr to 3, m_iMutierer to SqlInt32.Null and m_bAktiv to True.
                If data.Rows(0).Item("dokumenttypnr") Is DBNull.Value Then
                    m_iDokumenttypnr = SqlTypes.SqlInt32.Null
                Else
                    m_iDokumenttypnr = New SqlTypes.SqlInt32(CInt(data.Rows(0).Item("dokumenttypnr")))
                End If

                If data.Rows(0).Item("funktionnr") Is DBNull.Value Then
                    m_iFunktionnr = SqlTypes.SqlInt32.Null
                Else
                    m_iFunktionnr = New SqlTypes.SqlInt32(CInt(data.Rows(0).Item("funktionnr")))
                End If

                If data.Rows(0).Item("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = New SqlTypes.SqlDateTime(CDate(data.Rows(0).Item("erstellt_am")))
                End If

                If data.Rows(0).Item("mutiert_am") Is DBNull.Value Then
                    m_daMutiert_am = SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlTypes.SqlDateTime(CDate(data.Rows(0).Item("mutiert_am")))
                End If

                If data.Rows(0).Item("mutierer") Is DBNull.Value Then
                    m_iMutierer = SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = New SqlTypes.SqlInt32(CInt(data.Rows(0).Item("mutierer")))
                End If

                If data.Rows(0).Item("aktiv") Is DBNull.Value Then
                    m_bAktiv = SqlTypes.SqlBoolean.Null
                Else
                    ' A bit column arrives in the DataTable as Boolean, so CBool keeps True and
                    ' False as they are.
                    m_bAktiv = New SqlTypes.SqlBoolean(CBool(data.Rows(0).Item("aktiv")))
                End If
            End If

            ' The same table whose first row filled the fields is handed back to the caller.
            Return (data)

        Catch ex As System.Exception
            Throw New System.Exception("clsDokumentindexmutation::SelectOne::Error occured.", ex)
        Finally
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                Me.m_scoMainConnection.Close()
            End If
            command.Dispose()
            adapter.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns all rows the procedure delivers as a table. Unlike SelectOne, it leaves every field
    ''' of this object unchanged, and an empty result gives an empty table rather than an error.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim command As New Data.SqlClient.SqlCommand()
        command.CommandText = "dbo.[pr_dokumentindexmutation_SelectAll]"
        command.CommandType = CommandType.StoredProcedure
        Dim data As New DataTable("dokumentindexmutation")
        Dim adapter As New SqlClient.SqlDataAdapter(command)
        command.Connection = m_scoMainConnection

        Try
            ' Only the status parameter is added, so no key or filter is passed to the procedure.
            command.Parameters.Add(New Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    command.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' As in SelectOne, the status code is read only after Fill has consumed the result
            ' set.
            adapter.Fill(data)
            Me.m_iErrorCode = New Data.SqlTypes.SqlInt32(CInt(CType(command.Parameters("@iErrorCode").Value, Data.SqlTypes.SqlInt32)))
            If (Not Me.m_iErrorCode.Equals(New Data.SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentindexmutation_SelectAll' reported the ErrorCode: " & Me.m_iErrorCode.ToString)
            End If

            ' A non-zero status never reaches this line; it is raised above and wrapped by the
            ' Catch.
            Return (data)

        Catch ex As System.Exception
            Throw New System.Exception("clsDokumentindexmutation::SelectAll::Error occured.", ex)
        Finally
            If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            command.Dispose()
            adapter.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Only this property refuses Null; every operation except SelectAll passes this value to
    ''' identify the row.
    ''' </summary>
    Public Property iIndexmutationnr() As SqlTypes.SqlInt32
        Get
            iIndexmutationnr = m_iIndexmutationnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            ' Setting SqlInt32.Null throws ArgumentOutOfRangeException and leaves the previous key
            ' in place; a plain Integer converts implicitly to a non-null SqlInt32.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iIndexmutationnr", "iIndexmutationnr can't be NULL")
            Else
                m_iIndexmutationnr = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike the key, this and the following properties store Null as given, and the write
    ''' procedures then receive NULL.
    ''' </summary>
    Public Property iDokumenttypnr() As SqlTypes.SqlInt32
        Get
            iDokumenttypnr = m_iDokumenttypnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iDokumenttypnr = Value
        End Set
    End Property
    Public Property iFunktionnr() As SqlTypes.SqlInt32
        Get
            iFunktionnr = m_iFunktionnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iFunktionnr = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as passed, because nothing here fills creation or change timestamps; Insert and
    ''' Update send whatever the caller set, NULL included.
    ''' </summary>
    Public Property daErstellt_am() As SqlTypes.SqlDateTime
        Get
            daErstellt_am = m_daErstellt_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property
    Public Property daMutiert_am() As SqlTypes.SqlDateTime
        Get
            daMutiert_am = m_daMutiert_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property
    Public Property iMutierer() As SqlTypes.SqlInt32
        Get
            iMutierer = m_iMutierer
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property
    ''' <summary>
    ''' As a SqlBoolean the flag can be Null besides True and False, which SelectOne also produces
    ''' for a NULL aktiv column.
    ''' </summary>
    Public Property bAktiv() As SqlTypes.SqlBoolean
        Get
            bAktiv = m_bAktiv
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property
End Class
End Namespace
