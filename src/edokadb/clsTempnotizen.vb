' Maps one Tempnotizen row onto a set of SqlTypes fields and runs the five dbo.pr_Tempnotizen_*
' stored procedures through the connection inherited from clsDBInteractionBase. Callers either set
' the properties and call Insert, Update or Delete, or set iNotiznr and call SelectOne to load the
' fields. SelectAll returns every row the procedure yields and leaves the fields alone. Each
' method builds its own SqlCommand and either opens and later closes a locally created connection
' or joins the provider's pending transaction. Each method treats any non-zero @iErrorCode as
' failure. The notiznr key flows out of Insert into m_iNotiznr and back into the other procedures
' as their input.
Imports System
Imports EDOKALib.BusinessFacade

Namespace edokadb
'------------------------------------------------------------------------------
Public Class clsTempnotizen
Inherits clsDBInteractionBase

    ''' <summary>
    ''' These hold the column values for one row. Each SqlTypes field starts as its Null value, and
    ''' any field never assigned is sent to the procedures as NULL.
    ''' </summary>
    Private m_bAktiv As SqlTypes.SqlBoolean
    Private m_daErstellt_am As SqlTypes.SqlDateTime
    Private m_daMutiert_am As SqlTypes.SqlDateTime
    Private m_iMutierer As SqlTypes.SqlInt32
    Private m_iMandantnr As SqlTypes.SqlInt32
    ''' <summary>
    ''' This is the row key. Insert fills it from the output parameter and SelectOne fills it from
    ''' the result, while Update, Delete and SelectOne send it as their input.
    ''' </summary>
    Private m_iNotiznr As SqlTypes.SqlInt32
    Private m_sDokumentid As SqlTypes.SqlString
    Private m_sNotiz As SqlTypes.SqlString
    Private m_sBetreff As SqlTypes.SqlString

    Public Sub New()
        MyBase.New()
    End Sub

    
    ''' <summary>
    ''' Inserts the current field values and stores the key the procedure returns in m_iNotiznr. It
    ''' returns True on success. Any failure, including a non-zero error code, surfaces as an
    ''' exception that wraps the cause, so this method never returns False.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_Tempnotizen_Insert]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try
            ' These sizes cap the string data sent, so values are limited to 22, 50 and 2048
            ' characters for the three text parameters.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sbetreff", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBetreff))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@snotiz", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sNotiz))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            ' Precision 23 and scale 3 describe the SQL Server datetime type with its millisecond
            ' part.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' The direction is Output, so the current m_iNotiznr is not sent. The new key is read
            ' back after ExecuteNonQuery.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened here and closed in Finally. A shared
            ' connection is not opened here, so it must already be open for ExecuteNonQuery. If
            ' the provider has a pending transaction, the command joins it, and the insert then
            ' commits or rolls back with that transaction.
            If m_bMainConnectionIsCreatedLocal Then
                cmdToExecute.Connection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            ' Output parameters only carry values after execution, so these reads must come after
            ' ExecuteNonQuery.
            Me.m_iNotiznr = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@inotiznr").Value, SqlTypes.SqlInt32))
            Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' The exception thrown here is caught by the Catch below and wrapped again. Callers
            ' therefore see the generic Insert message, with this error-code message as
            ' InnerException.
            If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_Tempnotizen_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True

        Catch ex As System.Exception
            Throw New System.Exception("clsTempnotizen::Insert::Error occured.", ex)
        Finally
            ' This runs on both success and failure. A shared connection is left open for its
            ' provider to manage.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            cmdToExecute.Dispose()
        End Try

    End Function
    
    ''' <summary>
    ''' Writes every field to the row identified by m_iNotiznr, so the key must first be set by
    ''' Insert, SelectOne or the iNotiznr property. It follows the same pattern as Insert: it
    ''' returns True or throws.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_Tempnotizen_Update]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sbetreff", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBetreff))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@snotiz", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sNotiz))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' Update returns no key, so the error code is its only output.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                cmdToExecute.Connection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            ' A non-zero code, for example 1, leads to the throw below, which the Catch then
            ' wraps.
            Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_Tempnotizen_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True

        Catch ex As System.Exception
            Throw New System.Exception("clsTempnotizen::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            cmdToExecute.Dispose()
        End Try

    End Function

    
    ''' <summary>
    ''' Removes the row identified by m_iNotiznr. Only the key and the error code are passed, and
    ''' the other fields on this object keep their values after the delete.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_Tempnotizen_Delete]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try
            ' The key is the only input, so a key that was never set is sent as NULL.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                cmdToExecute.Connection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_Tempnotizen_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True

        Catch ex As System.Exception
            Throw New System.Exception("clsTempnotizen::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            cmdToExecute.Dispose()
        End Try

    End Function

    
    ''' <summary>
    ''' Loads the row identified by m_iNotiznr, copies the first result row into the fields and
    ''' returns the whole table. With zero rows the fields keep their previous values and an empty
    ''' table is returned, so callers must check Rows.Count to tell a missing row from a found one.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_Tempnotizen_SelectOne]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        Dim dtResult As DataTable = New DataTable("Tempnotizen")
        ' The adapter wraps this same command, so the parameters, connection and transaction set
        ' below also apply to Fill.
        Dim adptr As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
        cmdToExecute.Connection = m_scoMainConnection

        Try
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                cmdToExecute.Connection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Fill consumes the whole result before returning, and output parameters are only
            ' populated once the result has been read. That is why the error code is read after
            ' this call.
            adptr.Fill(dtResult)

            Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_Tempnotizen_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            If dtResult.Rows.Count > 0 Then
                ' The key column is converted directly. Every other column maps DBNull to the
                ' matching SqlTypes Null, so a NULL column becomes a Null property rather than a
                ' cast error.
                m_iNotiznr = CType(dtResult.Rows(0)("notiznr"), Integer)
                If dtResult.Rows(0)("dokumentid") Is System.DBNull.Value Then
                    m_sDokumentid = SqlTypes.SqlString.Null
                Else
                    m_sDokumentid = CType(dtResult.Rows(0)("dokumentid"), String)
                End If
                If dtResult.Rows(0)("betreff") Is System.DBNull.Value Then
                    m_sBetreff = SqlTypes.SqlString.Null
                Else
                    m_sBetreff = CType(dtResult.Rows(0)("betreff"), String)
                End If
                If dtResult.Rows(0)("notiz") Is System.DBNull.Value Then
                    m_sNotiz = SqlTypes.SqlString.Null
                Else
                    m_sNotiz = CType(dtResult.Rows(0)("notiz"), String)
                End If
                If dtResult.Rows(0)("mandantnr") Is System.DBNull.Value Then
                    m_iMandantnr = SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = CType(dtResult.Rows(0)("mandantnr"), Integer)
                End If
                If dtResult.Rows(0)("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = SqlTypes.SqlBoolean.Null
                Else
                    ' A bit column arrives as Boolean. The implicit widening to SqlBoolean keeps
                    ' True and False distinct from Null.
                    m_bAktiv = CType(dtResult.Rows(0)("aktiv"), Boolean)
                End If
                If dtResult.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = CType(dtResult.Rows(0)("erstellt_am"), DateTime)
                End If
                If dtResult.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = CType(dtResult.Rows(0)("mutiert_am"), DateTime)
                End If
                If dtResult.Rows(0)("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = CType(dtResult.Rows(0)("mutierer"), Integer)
                End If
            End If

            ' The table is returned even though the fields already hold its first row, so callers
            ' can use either the table or the properties.
            SelectOne = dtResult

        Catch ex As System.Exception
            Throw New System.Exception("clsTempnotizen::SelectOne::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            cmdToExecute.Dispose()
            adptr.Dispose()
        End Try
    End Function

    
    ''' <summary>
    ''' Returns every row the procedure yields in a table named Tempnotizen. Unlike SelectOne, it
    ''' sends no key, and it changes only m_iErrorCode among the fields.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_Tempnotizen_SelectAll]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        Dim dtResult As DataTable = New DataTable("Tempnotizen")
        Dim adptr As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)
        cmdToExecute.Connection = m_scoMainConnection

        Try
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                cmdToExecute.Connection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' There is no row loop here. The table goes to the caller as filled, whether it is
            ' empty or holds many rows.
            adptr.Fill(dtResult)

            Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

            ' An error code is checked even for a plain select, so a failing procedure surfaces as
            ' an exception and not as an empty table.
            If Not (m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_Tempnotizen_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            SelectAll = dtResult

        Catch ex As System.Exception
            Throw New System.Exception("clsTempnotizen::SelectAll::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If

            cmdToExecute.Dispose()
            adptr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Only the key property rejects Null, throwing ArgumentOutOfRangeException. The field itself
    ''' is still Null until a value is assigned or loaded.
    ''' </summary>
    Public Property iNotiznr() As SqlTypes.SqlInt32
        Get
            iNotiznr = m_iNotiznr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            If Value.IsNull = True Then
                Throw New ArgumentOutOfRangeException("iNotiznr", "iNotiznr can't be NULL")
            Else
                m_iNotiznr = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter and those below accept Null, which Insert and Update pass on to the procedures
    ''' as NULL.
    ''' </summary>
    Public Property sDokumentid() As SqlTypes.SqlString
        Get
            sDokumentid = m_sDokumentid
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            m_sDokumentid = Value
        End Set
    End Property

    Public Property sBetreff() As SqlTypes.SqlString
        Get
            sBetreff = m_sBetreff
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            m_sBetreff = Value
        End Set
    End Property

    Public Property sNotiz() As SqlTypes.SqlString
        Get
            sNotiz = m_sNotiz
        End Get
        Set(ByVal Value As SqlTypes.SqlString)
            m_sNotiz = Value
        End Set
    End Property

    Public Property iMandantnr() As SqlTypes.SqlInt32
        Get
            iMandantnr = m_iMandantnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    Public Property bAktiv() As SqlTypes.SqlBoolean
        Get
            bAktiv = m_bAktiv
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' This class sets neither timestamp. Insert and Update send whatever the caller assigned, Null
    ''' included, and only SelectOne refreshes these fields from the row.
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

End Class
'------------------------------------------------------------------------------
End Namespace
