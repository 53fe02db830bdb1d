' Maps one row of the dokumentfavoriten table to SQL-typed fields and moves it to and from the
' database only through the stored procedures pr_dokumentfavoriten_Insert, _Update, _Delete,
' _SelectOne and _SelectAll. Each method builds its own SqlCommand from the fields and runs it on
' the connection inherited from clsDBInteractionBase. It then reads the procedure's @iErrorCode
' output and turns any nonzero code into an exception. The key field links the calls: Insert fills
' it from the procedure's output, while Update, Delete and SelectOne send it as input, so it must
' be set first. SelectOne copies the fetched row back into the fields, so a caller can load the
' row, change properties and then call Update.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Exception

Namespace edokadb
''' <summary>
''' All five database methods follow one shape: build the parameters, open or enlist the connection,
''' execute, check the error code, and in Finally close a locally created connection and dispose the
''' command.
''' </summary>
Public Class clsDokumentfavoriten
    Inherits clsDBInteractionBase


#Region "Member Variables"
    ''' <summary>
    ''' The row's columns are held as System.Data.SqlTypes values so each can carry a database NULL,
    ''' which is passed to the procedures as a NULL parameter.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    Private m_iDokumentfavoritenstrukturnr As SqlInt32
    Private m_iDokumenttypnr As SqlInt32
    ''' <summary>
    ''' Primary key of the row. Insert and SelectOne write it, from the output parameter and from
    ''' the result row. Update, Delete and SelectOne send it as input.
    ''' </summary>
    Private m_iDokumentfavoritnr As SqlInt32
#End Region


#Region "DB Interaction"

    ''' <summary>
    ''' Creates a new row from the current field values and returns True, or throws. The key is not
    ''' sent but received, so after success m_iDokumentfavoritnr holds the number the procedure
    ''' assigned.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim objCommand As SqlCommand = New SqlCommand

        objCommand.CommandText = "dbo.[pr_dokumentfavoriten_Insert]"
        objCommand.CommandType = CommandType.StoredProcedure
        objCommand.Connection = m_scoMainConnection

        Try
            ' The positional arguments are size, direction, isNullable, precision, scale, source
            ' column, row version and value. Int parameters use precision 10 and scale 0, while
            ' the datetime parameters below use precision 23 and scale 3.
            objCommand.Parameters.Add(New SqlParameter("@idokumentfavoritenstrukturnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumentfavoritenstrukturnr))
            objCommand.Parameters.Add(New SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumenttypnr))
            objCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, String.Empty, DataRowVersion.Proposed, m_bAktiv))
            objCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, String.Empty, DataRowVersion.Proposed, m_daErstellt_am))
            objCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, String.Empty, DataRowVersion.Proposed, m_daMutiert_am))
            objCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iMutierer))
            ' Declared as Output, so whatever the field held before does not become the key; the
            ' procedure's value is read back after execution.
            objCommand.Parameters.Add(New SqlParameter("@idokumentfavoritnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumentfavoritnr))
            objCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iErrorCode))

            ' A connection created by this object is opened and closed around each call. A
            ' provider's connection is used as it stands and is enlisted in the provider's
            ' transaction when one is pending, since SqlClient refuses a command without it on a
            ' connection with an open transaction.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    objCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            objCommand.ExecuteNonQuery()
            ' Output parameter values can only be read after ExecuteNonQuery has run, so both
            ' reads follow it.
            m_iDokumentfavoritnr = New SqlInt32(CType(objCommand.Parameters("@idokumentfavoritnr").Value, SqlInt32))
            m_iErrorCode = New SqlInt32(CType(objCommand.Parameters("@iErrorCode").Value, SqlInt32))

            ' A nonzero code such as 5 throws "reported the ErrorCode: 5". The Catch below catches
            ' and rewraps it, so callers see it only as the InnerException.
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentfavoriten_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch ex As System.Exception
            ' Every failure, from SqlClient or from the error-code check, leaves as a new
            ' System.Exception. Here the wrapper message also appends the inner message, and the
            ' original stays as InnerException.
            Throw New System.Exception("clsDokumentfavoriten::Insert::Error occured." & ex.Message, ex)
        Finally
            ' Runs on success and failure alike. Only a locally created connection is closed, so a
            ' provider's connection stays open for its owner.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            objCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every column of the row identified by m_iDokumentfavoritnr with the current field
    ''' values. Fields not loaded first, for example by SelectOne, are sent as they stand, Null
    ''' included.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim objCommand As SqlCommand = New SqlCommand

        objCommand.CommandText = "dbo.[pr_dokumentfavoriten_Update]"
        objCommand.CommandType = CommandType.StoredProcedure
        objCommand.Connection = m_scoMainConnection

        Try
            ' The key is the only parameter declared non-nullable here, and the property setter
            ' already refuses Null for it.
            objCommand.Parameters.Add(New SqlParameter("@idokumentfavoritnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumentfavoritnr))
            objCommand.Parameters.Add(New SqlParameter("@idokumentfavoritenstrukturnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumentfavoritenstrukturnr))
            objCommand.Parameters.Add(New SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumenttypnr))
            objCommand.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, String.Empty, DataRowVersion.Proposed, m_bAktiv))
            objCommand.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, String.Empty, DataRowVersion.Proposed, m_daErstellt_am))
            objCommand.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, String.Empty, DataRowVersion.Proposed, m_daMutiert_am))
            objCommand.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iMutierer))
            objCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    objCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            objCommand.ExecuteNonQuery()
            ' Update has no output besides the error code, so a successful call changes no field
            ' of this object.
            m_iErrorCode = New SqlInt32(CType(objCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentfavoriten_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch ex As System.Exception
            ' Unlike Insert, this wrapper message does not repeat the inner message; the details
            ' stay in InnerException.
            Throw New System.Exception("clsDokumentfavoriten::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            objCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Removes the row whose key is in m_iDokumentfavoritnr. The fields are left as they were, so
    ''' the object still holds the deleted values afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim objCommand As SqlCommand = New SqlCommand

        objCommand.CommandText = "dbo.[pr_dokumentfavoriten_Delete]"
        objCommand.CommandType = CommandType.StoredProcedure
        objCommand.Connection = m_scoMainConnection

        Try
            objCommand.Parameters.Add(New SqlParameter("@idokumentfavoritnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumentfavoritnr))
            objCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    objCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            objCommand.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(objCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentfavoriten_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return True
        Catch ex As System.Exception
            Throw New System.Exception("clsDokumentfavoriten::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            objCommand.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Fetches the row for m_iDokumentfavoritnr, copies its columns into the fields and returns the
    ''' filled DataTable named dokumentfavoriten. With no matching row the table is empty and every
    ''' field keeps its previous value.
    ''' </summary>
    Public Overrides Function SelectOne() As System.Data.DataTable
        Dim objCommand As SqlCommand = New SqlCommand

        objCommand.CommandText = "dbo.[pr_dokumentfavoriten_SelectOne]"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim objDataTable As DataTable = New DataTable("dokumentfavoriten")
        ' The adapter wraps this same command, so the parameters added below are the ones Fill
        ' sends.
        Dim objDataAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
        objCommand.Connection = m_scoMainConnection

        Try

            objCommand.Parameters.Add(New SqlParameter("@idokumentfavoritnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, String.Empty, DataRowVersion.Proposed, m_iDokumentfavoritnr))
            objCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    objCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill runs the procedure and reads all result rows. The @iErrorCode output is only
            ' populated once reading has finished, so it is read here and not before.
            objDataAdapter.Fill(objDataTable)
            m_iErrorCode = New SqlInt32(CType(objCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentfavoriten_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            ' Only the first row is used. dokumentfavoritnr is read without a DBNull test, while
            ' every other column maps DBNull to the matching SqlType Null and any other value
            ' through a cast.
            If objDataTable.Rows.Count > 0 Then
                m_iDokumentfavoritnr = New SqlInt32(CType(objDataTable.Rows(0)("dokumentfavoritnr"), Integer))

                If objDataTable.Rows(0)("dokumentfavoritenstrukturnr") Is DBNull.Value Then
                    m_iDokumentfavoritenstrukturnr = SqlInt32.Null
                Else
                    m_iDokumentfavoritenstrukturnr = New SqlInt32(CType(objDataTable.Rows(0)("dokumentfavoritenstrukturnr"), Integer))
                End If
                If objDataTable.Rows(0)("dokumenttypnr") Is DBNull.Value Then
                    m_iDokumenttypnr = SqlInt32.Null
                Else
                    m_iDokumenttypnr = New SqlInt32(CType(objDataTable.Rows(0)("dokumenttypnr"), Integer))
                End If
                If objDataTable.Rows(0)("aktiv") Is DBNull.Value Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = New SqlBoolean(CType(objDataTable.Rows(0)("aktiv"), Boolean))
                End If
                If objDataTable.Rows(0)("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    m_daErstellt_am = New SqlDateTime(CType(objDataTable.Rows(0)("erstellt_am"), Date))
                End If
                If objDataTable.Rows(0)("mutiert_am") Is DBNull.Value Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlDateTime(CType(objDataTable.Rows(0)("mutiert_am"), Date))
                End If
                If objDataTable.Rows(0)("mutierer") Is DBNull.Value Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CType(objDataTable.Rows(0)("mutierer"), Integer))
                End If
            End If

            ' The table is returned even when empty, so callers check Rows.Count to tell a miss
            ' from a hit.
            Return objDataTable
        Catch ex As System.Exception
            Throw New System.Exception("clsDokumentfavoriten::SelectOne::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            objCommand.Dispose()
            objDataAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns every row the procedure delivers as a DataTable and leaves all fields of this object
    ''' untouched.
    ''' </summary>
    Public Overrides Function SelectAll() As System.Data.DataTable
        Dim objCommand As SqlCommand = New SqlCommand

        objCommand.CommandText = "dbo.[pr_dokumentfavoriten_SelectAll]"
        objCommand.CommandType = CommandType.StoredProcedure
        Dim objDataTable As DataTable = New DataTable("dokumentfavoriten")
        Dim objDataAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
        objCommand.Connection = m_scoMainConnection

        Try

            objCommand.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, String.Empty, DataRowVersion.Proposed, m_iErrorCode))

            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    objCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            objDataAdapter.Fill(objDataTable)
            ' Read after Fill for the same reason as in SelectOne: the output value is only set
            ' once the result rows have been consumed.
            m_iErrorCode = New SqlInt32(CType(objCommand.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New System.Exception("Stored Procedure 'pr_dokumentfavoriten_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return objDataTable
        Catch ex As System.Exception
            Throw New System.Exception("clsDokumentfavoriten::SelectAll::Error occured.", ex)
        Finally

            ' Command and adapter are disposed here while the filled DataTable goes back to the
            ' caller. The table holds no connection and stays usable.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            objCommand.Dispose()
            objDataAdapter.Dispose()
        End Try
    End Function
#End Region

#Region "Properties"

    ''' <summary>
    ''' The only property that refuses Null, throwing ArgumentOutOfRangeException, because Update,
    ''' Delete and SelectOne send the key as their lookup value.
    ''' </summary>
    Public Property iDokumentfavoritnr() As SqlTypes.SqlInt32
        Get
            Return m_iDokumentfavoritnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)

            If CType(Value, SqlInt32).IsNull = True Then
                Throw New System.ArgumentOutOfRangeException("iDokumentfavoritnr", "iDokumentfavoritnr can't be NULL")
            Else
                m_iDokumentfavoritnr = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This and the following setters store the value unchecked, Null included. Insert and Update
    ''' then pass a Null on as a NULL column value.
    ''' </summary>
    Public Property iDokumentfavoritenstrukturnr() As SqlTypes.SqlInt32
        Get
            Return m_iDokumentfavoritenstrukturnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iDokumentfavoritenstrukturnr = Value
        End Set
    End Property

    Public Property iDokumenttypnr() As SqlTypes.SqlInt32
        Get
            Return m_iDokumenttypnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iDokumenttypnr = Value
        End Set
    End Property

    ''' <summary>
    ''' SelectOne maps the aktiv column from a Boolean cast, so a loaded value is either True, False
    ''' or SqlBoolean.Null.
    ''' </summary>
    Public Property bAktiv() As SqlTypes.SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent as a datetime parameter with precision 23 and scale 3. SelectOne fills it from the
    ''' erstellt_am column via a Date cast.
    ''' </summary>
    Public Property daErstellt_am() As SqlTypes.SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property

    Public Property daMutiert_am() As SqlTypes.SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property

    Public Property iMutierer() As SqlTypes.SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property

#End Region
End Class
End Namespace
