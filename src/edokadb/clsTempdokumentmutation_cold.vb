#Region "Imports"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElneVex.Common.Globals
#End Region

Namespace edokadb
''' <summary>
''' Data-access object for one temporary document change record, keyed by nreintrag. The fields
''' mirror the table columns and are sent to or filled from the dbo.pr_Tempdokumentmutation_cold_*
''' procedures. Every method wraps any failure, including a non-zero procedure error code, in a new
''' exception named after the class and method.
''' </summary>
Public Class clsTempdokumentmutation_cold
    Inherits clsDBInteractionBase

#Region "Declarations"

    ''' <summary>
    ''' SqlTypes fields start out as SQL NULL. Insert and Update send NULL for any field that was
    ''' never set or loaded, including the four whose property setters reject NULL.
    ''' </summary>
    Private m_bAktiv As SqlTypes.SqlBoolean  'smallint
    Private m_daStatusdatum As SqlTypes.SqlDateTime  'datetime
    Private m_daErstellt_am As SqlTypes.SqlDateTime  'datetime
    Private m_daMutationsdatum As SqlTypes.SqlDateTime  'datetime
    Private m_daMutiert_am As SqlTypes.SqlDateTime  'datetime
    Private m_iMutierer As SqlTypes.SqlInt32  'int
    Private m_iNreintrag As SqlTypes.SqlInt32  'int
    Private m_iStatus As SqlTypes.SqlInt32  'int
    Private m_iMandantnr As SqlTypes.SqlInt32  'int
    Private m_sDokumentid As SqlTypes.SqlString  'varchar

#End Region

#Region "ProcCalls"

    'Methods for accessing the DB

    Public Overrides Function Insert() As Boolean
        ' Creating the SqlCommand object that we'll use for executing the Stored Procedure 
        Dim sqlInsertCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand()

        ' Prepare command for execution
        sqlInsertCommand.CommandText = "dbo.[pr_Tempdokumentmutation_cold_Insert]"
        sqlInsertCommand.CommandType = CommandType.StoredProcedure
        sqlInsertCommand.Connection = m_scoMainConnection

        ' Anything thrown inside this Try, including the error-code exception below, is caught and
        ' rewrapped. Callers therefore see "Insert::Error occured." with the procedure message as
        ' InnerException.
        Try
            ' Populating the Insert Parameters collection of the Command object
            With sqlInsertCommand.Parameters
                .Add(New SqlClient.SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))
                ' A DateTime parameter carries SQL datetime resolution, which is steps of about
                ' 1/300 second. For example, 12:00:00.001 is stored as 12:00:00.000, so a reloaded
                ' value can differ from the one sent.
                .Add(New SqlClient.SqlParameter("@damutationsdatum", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daMutationsdatum))
                .Add(New SqlClient.SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatus))
                .Add(New SqlClient.SqlParameter("@dastatusdatum", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daStatusdatum))
                .Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
                .Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
                .Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
                .Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
                .Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
                ' With an explicit size of 20, SqlClient cuts a longer sDokumentid to 20
                ' characters instead of rejecting it.
                .Add(New SqlClient.SqlParameter("@sdokumentid", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))


                ' The value given here is not what matters. The procedure sets this output
                ' parameter, and it is read back only after execution.
                .Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            End With

            ' A locally created connection is opened and closed around each call. A shared
            ' connection is used as it stands, so the provider must have opened it already. The
            ' command joins the provider's transaction only when one is pending; otherwise it runs
            ' outside any transaction on that connection.
            If m_bMainConnectionIsCreatedLocal Then
                'We are not using TA's so open the connection here
                m_scoMainConnection.Open()
            Else
                'We are using connection that belongs to a TA
                'check if there is a pending local transaction that belongs to the connection
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    'A transaction is pending 
                    'Assign transaction of the command
                    sqlInsertCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The output parameter is only populated after the command has finished executing, so
            ' the error code must be read after this call.
            sqlInsertCommand.ExecuteNonQuery()

            'Datenbankwerte zuweisen (für aktuellen Status)
            m_iErrorCode = New SqlTypes.SqlInt32(CType(sqlInsertCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))


            'SP Return-Value abprüfen
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                ' A non-zero code is thrown even though the procedure itself completed. Any
                ' changes it made are only undone if the caller rolls back a shared transaction.
                Throw New Exception("Stored Procedure 'pr_Tempdokumentmutation_cold_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            'Continue without errror
            Return True

        Catch ex As Exception
            'Some other kind of exception. 
            Throw New Exception("clsTempdokumentmutation_cold::Insert::Error occured.", ex)
        Finally
            'Enable the connection object to be used from outside the class
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()

            'Destructor
            sqlInsertCommand.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Sends every field, so the whole row is overwritten with the current field values. NULL
    ''' fields overwrite stored values with NULL.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        ' Creating the SqlCommand object that we'll use for executing the Stored Procedure 
        Dim sqlUpdateCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand()

        ' Prepare command for execution
        sqlUpdateCommand.CommandText = "dbo.[pr_Tempdokumentmutation_cold_Update]"
        sqlUpdateCommand.CommandType = CommandType.StoredProcedure
        sqlUpdateCommand.Connection = m_scoMainConnection

        ' Same wrapping as Insert: the error-code exception below reaches callers as the
        ' InnerException of the Update error.
        Try
            ' Populating the Update Parameters collection of the Command object
            With sqlUpdateCommand.Parameters
                .Add(New SqlClient.SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))
                .Add(New SqlClient.SqlParameter("@damutationsdatum", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daMutationsdatum))
                .Add(New SqlClient.SqlParameter("@istatus", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatus))
                .Add(New SqlClient.SqlParameter("@dastatusdatum", SqlDbType.DateTime, 8, ParameterDirection.Input, False, 23, 3, "", DataRowVersion.Proposed, m_daStatusdatum))
                .Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
                .Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
                .Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
                .Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
                .Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
                .Add(New SqlClient.SqlParameter("@sdokumentid", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sDokumentid))


                .Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            End With

            ' Same connection rule as Insert: open only a connection created here, and otherwise
            ' attach the pending shared transaction if there is one.
            If m_bMainConnectionIsCreatedLocal Then
                'We are not using TA's so open the connection here
                m_scoMainConnection.Open()
            Else
                'We are using connection that belongs to a TA
                'check if there is a pending local transaction that belongs to the connection
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    'A transaction is pending 
                    'Assign transaction of the command
                    sqlUpdateCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sqlUpdateCommand.ExecuteNonQuery()
            'Assign values from DB for current status
            m_iErrorCode = New SqlTypes.SqlInt32(CType(sqlUpdateCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            'SP Return-Value abprüfen
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentmutation_cold_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            'Continue without errror
            Return True

        Catch ex As Exception
            'Some other kind of exception. 
            Throw New Exception("clsTempdokumentmutation_cold::Update::Error occured.", ex)
        Finally
            'Enable the connection object to be used from outside the class
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()

            'Destructor
            sqlUpdateCommand.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Only the key nreintrag is sent; the other fields play no part in the delete.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        ' Creating the SqlCommand object that we'll use for executing the Stored Procedure 
        Dim sqlDeleteCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand()

        ' Prepare command for execution
        sqlDeleteCommand.CommandText = "dbo.[pr_Tempdokumentmutation_cold_Delete]"
        sqlDeleteCommand.CommandType = CommandType.StoredProcedure
        sqlDeleteCommand.Connection = m_scoMainConnection

        Try
            ' Populating the Delete Parameters collection of the Command object
            With sqlDeleteCommand.Parameters
                ' m_iNreintrag must be set, either through the property or by SelectOne, before
                ' calling. A never-set field is sent as NULL.
                .Add(New SqlClient.SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))

                .Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            End With

            If m_bMainConnectionIsCreatedLocal Then
                'We are not using TA's so open the connection here
                m_scoMainConnection.Open()
            Else
                'We are using connection that belongs to a TA
                'check if there is a pending local transaction that belongs to the connection
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    'A transaction is pending 
                    'Assign transaction of the command
                    sqlDeleteCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            sqlDeleteCommand.ExecuteNonQuery()
            'Assign values from DB for current status
            m_iErrorCode = New SqlTypes.SqlInt32(CType(sqlDeleteCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            'SP Return-Value abprüfen
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentmutation_cold_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            'Continue without error
            Return True

        Catch ex As Exception
            'Some other kind of exception. 
            Throw New Exception("clsTempdokumentmutation_cold::Delete::Error occured.", ex)
        Finally
            'Enable the connection object to be used from outside the class
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            'Destructor
            sqlDeleteCommand.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Loads the row for m_iNreintrag into the fields and also returns it as a DataTable. An empty
    ''' table means no row matched, and in that case the fields keep their previous values.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        ' Creating the SqlCommand object that we'll use for executing the Stored Procedure 
        Dim sqlSelectOneCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        ' Prepare command for execution
        sqlSelectOneCommand.CommandText = "dbo.[pr_Tempdokumentmutation_cold_SelectOne]"
        sqlSelectOneCommand.CommandType = CommandType.StoredProcedure

        Dim dt As New DataTable("Tempdokumentmutation_cold")
        ' The adapter holds the command, so the connection and parameters set below still apply
        ' when Fill runs.
        Dim da As New SqlClient.SqlDataAdapter(sqlSelectOneCommand)
        sqlSelectOneCommand.Connection = m_scoMainConnection
        Try
            ' Populating the SelectOne Parameters collection of the Command object
            With sqlSelectOneCommand.Parameters
                .Add(New SqlClient.SqlParameter("@inreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iNreintrag))

                .Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            End With

            If m_bMainConnectionIsCreatedLocal Then
                'We are not using TA's so open the connection here
                m_scoMainConnection.Open()
            Else
                'We are using connection that belongs to a TA
                'check if there is a pending local transaction that belongs to the connection
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    'A transaction is pending 
                    'Assign transaction of the command
                    sqlSelectOneCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The adapter uses the already open connection and closes its reader when done. The
            ' output error code is readable only after that, which is why it is read after Fill.
            da.Fill(dt)
            'Assign values from DB for current status
            m_iErrorCode = New SqlTypes.SqlInt32(CType(sqlSelectOneCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            'SP Return-Value abprüfen
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentmutation_cold_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            ' Only the first row is copied into the fields, even if the procedure returns more.
            If dt.Rows.Count > 0 Then

                ' These four columns are read without a DBNull check, matching the properties that
                ' refuse NULL. A NULL in the database would fail the conversion, and that failure
                ' is wrapped as a SelectOne error.
                m_iNreintrag = CInt(dt.Rows(0)("nreintrag"))
                m_daMutationsdatum = CDate(dt.Rows(0)("mutationsdatum"))
                m_iStatus = CInt(dt.Rows(0)("status"))
                m_daStatusdatum = CDate(dt.Rows(0)("statusdatum"))
                ' Nullable columns map DBNull to the SqlTypes Null value, so callers test IsNull
                ' rather than catching conversion errors.
                If dt.Rows(0)("mandantnr") Is System.DBNull.Value Then
                    m_iMandantnr = SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = CInt(dt.Rows(0)("mandantnr"))
                End If

                If dt.Rows(0)("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = SqlTypes.SqlBoolean.Null
                Else
                    m_bAktiv = CBool(dt.Rows(0)("aktiv"))
                End If

                If dt.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = CDate(dt.Rows(0)("erstellt_am"))
                End If

                If dt.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = CDate(dt.Rows(0)("mutiert_am"))
                End If

                If dt.Rows(0)("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = CInt(dt.Rows(0)("mutierer"))
                End If
                ' A NULL dokumentid stays SQL NULL here and is not turned into an empty string.
                If dt.Rows(0)("dokumentid") Is System.DBNull.Value Then
                    m_sDokumentid = SqlTypes.SqlString.Null
                Else
                    m_sDokumentid = CStr(dt.Rows(0)("dokumentid"))
                End If

            End If
            'Success

            'Return the datatable
            Return dt
        Catch ex As Exception
            'Some other kind of exception. 
            Throw New Exception("clsTempdokumentmutation_cold::SelectOne::Error occured.", ex)
        Finally
            'Enable the connection object to be used from outside the class
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            'Destructor
            sqlSelectOneCommand.Dispose()
            ' The adapter is disposed after the command. Neither call affects the shared
            ' connection, which stays open for the provider.
            da.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Returns all rows and leaves the object's fields untouched.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        ' Creating the SqlCommand object that we'll use for executing the Stored Procedure 
        Dim sqlSelectAllCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        ' Prepare command for execution
        sqlSelectAllCommand.CommandText = "dbo.[pr_Tempdokumentmutation_cold_SelectAll]"
        sqlSelectAllCommand.CommandType = CommandType.StoredProcedure

        ' The table is named after the database table whether or not rows come back. Callers get
        ' an empty table, not Nothing, when there are no rows.
        Dim dt As New DataTable("Tempdokumentmutation_cold")
        Dim da As New SqlClient.SqlDataAdapter(sqlSelectAllCommand)
        sqlSelectAllCommand.Connection = m_scoMainConnection

        Try
            ' Populating the SelectAll Parameters collection of the Command object
            With sqlSelectAllCommand.Parameters
                .Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            End With

            ' Same connection rule as the other calls: a shared connection must already be open.
            If m_bMainConnectionIsCreatedLocal Then
                'We are not using TA's so open the connection here
                m_scoMainConnection.Open()
            Else
                'We are using connection that belongs to a TA
                'check if there is a pending local transaction that belongs to the connection
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    'A transaction is pending 
                    'Assign transaction of the command
                    sqlSelectAllCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            da.Fill(dt)

            'Assign values from DB for current status
            m_iErrorCode = New SqlTypes.SqlInt32(CType(sqlSelectAllCommand.Parameters.Item("@iErrorCode").Value, SqlTypes.SqlInt32))
            'SP Return-Value abprüfen
            If Not m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_Tempdokumentmutation_cold_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            'Success

            'Return the datatable
            Return dt
        Catch ex As Exception
            'Some other kind of exception. 
            Throw New Exception("clsTempdokumentmutation_cold::SelectAll::Error occured.", ex)
        Finally
            'Enable the connection object to be used from outside the class
            If m_bMainConnectionIsCreatedLocal Then m_scoMainConnection.Close()
            'Destructor
            sqlSelectAllCommand.Dispose()
            da.Dispose()
        End Try
    End Function


#End Region


#Region "Properties"

    ''' <summary>
    ''' Required key: NULL is rejected here. SelectOne writes the field directly, bypassing this
    ''' check.
    ''' </summary>
    Public Property iNreintrag() As SqlTypes.SqlInt32  'int
        Get
            Return m_iNreintrag
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iNreintrag", "iNreintrag can't be NULL")
            Else
                m_iNreintrag = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Required column: NULL is rejected, which matches the non-nullable parameter and the
    ''' unchecked read in SelectOne.
    ''' </summary>
    Public Property daMutationsdatum() As SqlTypes.SqlDateTime  'datetime
        Get
            Return m_daMutationsdatum
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("daMutationsdatum", "daMutationsdatum can't be NULL")
            Else
                m_daMutationsdatum = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Required column: NULL is rejected.
    ''' </summary>
    Public Property iStatus() As SqlTypes.SqlInt32  'int
        Get
            Return m_iStatus
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iStatus", "iStatus can't be NULL")
            Else
                m_iStatus = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Required column: NULL is rejected.
    ''' </summary>
    Public Property daStatusdatum() As SqlTypes.SqlDateTime  'datetime
        Get
            Return m_daStatusdatum
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("daStatusdatum", "daStatusdatum can't be NULL")
            Else
                m_daStatusdatum = Value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Optional column: SqlInt32.Null is accepted and sent to the database as NULL.
    ''' </summary>
    Public Property iMandantnr() As SqlTypes.SqlInt32  'int
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)

            m_iMandantnr = Value

        End Set
    End Property


    ''' <summary>
    ''' Optional: Null is accepted. The value is sent as a Bit parameter.
    ''' </summary>
    Public Property bAktiv() As SqlTypes.SqlBoolean  'smallint
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property


    ''' <summary>
    ''' Optional: Null is accepted and stored as NULL.
    ''' </summary>
    Public Property daErstellt_am() As SqlTypes.SqlDateTime  'datetime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property


    ''' <summary>
    ''' Optional: Null is accepted and stored as NULL.
    ''' </summary>
    Public Property daMutiert_am() As SqlTypes.SqlDateTime  'datetime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As SqlTypes.SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property


    ''' <summary>
    ''' Optional: Null is accepted and stored as NULL.
    ''' </summary>
    Public Property iMutierer() As SqlTypes.SqlInt32  'int
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property

    ''' <summary>
    ''' Optional: Null is accepted. Values longer than 20 characters are cut when sent to the
    ''' database.
    ''' </summary>
    Public Property sDokumentid As SqlTypes.SqlString
        Get
            Return m_sDokumentid
        End Get
        Set(value As SqlTypes.SqlString)
            m_sDokumentid = value
        End Set
    End Property

#End Region


End Class
End Namespace
