' Maps rows of the statustyp table to and from stored procedure calls. The class holds one row's
' columns as nullable SqlTypes fields and uses the connection and error-code state it inherits.
' Insert and Update send every field as a parameter. Delete and SelectOne send only the key.
' SelectOne also copies the first returned row back into the fields, while SelectAll only returns
' a table. Each method opens and closes the connection itself when it created that connection
' locally, and otherwise joins the provider's pending transaction. A nonzero or null @iErrorCode
' output is raised as an exception.
Imports System.Data.SqlTypes

Namespace edokadb
''' <summary>
''' Each instance holds one statustyp row. Callers set the properties and then call Insert, Update
''' or Delete, or set iStatustypnr and call SelectOne to load the rest of the row.
''' </summary>
Public Class clsStatustyp
    Inherits clsDBInteractionBase
    ''' <summary>
    ''' Each field holds one column. A SqlTypes struct that has never been assigned is Null, so any
    ''' column the caller does not set is sent as a database NULL.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_sMandantnr As SqlString
    Private m_sBeschreibung As SqlString
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    ''' <summary>
    ''' This is the key column. It is the only parameter marked non-nullable in every command, and
    ''' it is the only value that Delete and SelectOne send.
    ''' </summary>
    Private m_iStatustypnr As SqlInt32
    Private m_sBezeichnung As SqlString
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Runs pr_statustyp_Insert with all eight column fields. It returns True only when the
    ''' procedure reports error code 0; in every other case it throws.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        'Insert a record in table "statustyp"
        Dim scmdInsertCommand As New SqlClient.SqlCommand
        ' The procedure name is bracketed and schema-qualified, and CommandType tells ADO.NET to
        ' call it directly rather than parse SQL text.
        scmdInsertCommand.CommandText = "dbo.[pr_statustyp_Insert]"
        scmdInsertCommand.CommandType = CommandType.StoredProcedure
        scmdInsertCommand.Connection = m_scoMainConnection
        Try
            ' The fifth argument, False, marks the key as non-nullable, while every data column
            ' below passes True. The last argument is the Sql-typed field value itself.
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@istatustypnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatustypnr))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@smandantnr", SqlDbType.Char, 10, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sMandantnr))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            ' Precision 23 and scale 3 describe the SQL DateTime format, whose fraction runs to
            ' milliseconds.
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            ' The output parameter is seeded with the current m_iErrorCode. After the call, it
            ' carries the code the procedure sets.
            scmdInsertCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            ' A locally created connection must be opened here and is closed in Finally. A
            ' provider connection is left as it is, and the command only joins the provider's
            ' transaction if one is pending.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmdInsertCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            scmdInsertCommand.ExecuteNonQuery()
            ' The output value is cast to SqlInt32 and stored in the inherited field, so the code
            ' stays readable after the call returns or throws.
            m_iErrorCode = New SqlInt32(CType(scmdInsertCommand.Parameters("@iErrorCode").Value, SqlInt32))
            ' SqlInt32.Equals is False when only one side is Null, so a NULL error code also
            ' throws, just as a nonzero code such as 5 does.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_statustyp_Insert' reported the ErrorCode: " _
                    & m_iErrorCode.ToString)
            End If
            Return True
        Catch exc As Exception
            ' Every failure, including the error-code exception thrown just above, is wrapped once
            ' more. The procedure's message therefore appears as the InnerException.
            Throw New Exception("clsStatustyp::Insert::Error occured.", exc)
        Finally
            ' Only a connection this object opened is closed. A provider's connection stays open
            ' for later commands in the same transaction.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scmdInsertCommand.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Runs pr_statustyp_Update with the same nine parameters as Insert, so the whole row is
    ''' rewritten. A field left Null overwrites its column with NULL.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        'Stored procedure which updates a record in table "statustyp".
        Dim scmdUpdateCommand As New SqlClient.SqlCommand
        scmdUpdateCommand.CommandText = "dbo.[pr_statustyp_Update]"
        scmdUpdateCommand.CommandType = CommandType.StoredProcedure
        scmdUpdateCommand.Connection = m_scoMainConnection
        Try
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@istatustypnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatustypnr))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@smandantnr", SqlDbType.Char, 10, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sMandantnr))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            scmdUpdateCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmdUpdateCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            scmdUpdateCommand.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(scmdUpdateCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_statustyp_Update' reported the ErrorCode: " _
                    & m_iErrorCode.ToString)
            End If
            Return True
        Catch exc As Exception
            Throw New Exception("clsStatustyp::Update::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scmdUpdateCommand.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Runs pr_statustyp_Delete with only the key. Which row is removed depends solely on
    ''' m_iStatustypnr.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        'Stored procedure which deletes a record in table "statustyp".
        Dim scmdDeleteCommand As New SqlClient.SqlCommand
        scmdDeleteCommand.CommandText = "dbo.[pr_statustyp_Delete]"
        scmdDeleteCommand.CommandType = CommandType.StoredProcedure
        scmdDeleteCommand.Connection = m_scoMainConnection
        Try
            scmdDeleteCommand.Parameters.Add(New SqlClient.SqlParameter("@istatustypnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatustypnr))
            scmdDeleteCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmdDeleteCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            scmdDeleteCommand.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(scmdDeleteCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_statustyp_Delete' reported the ErrorCode: " _
                    & m_iErrorCode.ToString)
            End If
            Return True
        Catch exc As Exception
            Throw New Exception("clsStatustyp::Delete::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scmdDeleteCommand.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Loads the row whose key is m_iStatustypnr. It copies the columns into the fields and returns
    ''' the filled table to the caller.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        'Stored procedure which selects one record from the "statustyp" table based on the primary key 
        Dim scmdSelectCommand As New SqlClient.SqlCommand
        scmdSelectCommand.CommandText = "dbo.[pr_statustyp_SelectOne]"
        scmdSelectCommand.CommandType = CommandType.StoredProcedure
        Dim sdtSingleTable As New DataTable("statustyp")
        ' The adapter wraps the command and runs it in Fill, so the connection and transaction
        ' must be set on the command before Fill is called.
        Dim sdaSingleDataAdapter As New SqlClient.SqlDataAdapter(scmdSelectCommand)
        scmdSelectCommand.Connection = m_scoMainConnection
        Try
            scmdSelectCommand.Parameters.Add(New SqlClient.SqlParameter("@istatustypnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iStatustypnr))
            scmdSelectCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmdSelectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Fill runs the procedure and reads the result set into the table named statustyp.
            sdaSingleDataAdapter.Fill(sdtSingleTable)
            ' The output parameter is read only after Fill has finished. ADO.NET fills output
            ' values once the result reader is closed.
            m_iErrorCode = New SqlInt32(CType(scmdSelectCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_statustyp_SelectOne' reported the ErrorCode: " _
                    & m_iErrorCode.ToString)
            End If
            ' If no row matches, the fields keep their previous values and an empty table is
            ' returned without error.
            If sdtSingleTable.Rows.Count > 0 Then
                ' The key is cast without a DBNull check, so a NULL statustypnr in the result
                ' would make the cast throw.
                m_iStatustypnr = CType(sdtSingleTable.Rows(0)("statustypnr"), Integer)
                ' For each nullable column, DBNull becomes the matching SqlTypes Null. Otherwise
                ' the value is cast to its CLR type and widened into the Sql field.
                If sdtSingleTable.Rows(0)("bezeichnung") Is System.DBNull.Value Then
                    m_sBezeichnung = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sBezeichnung = CType(sdtSingleTable.Rows(0)("bezeichnung"), String)
                End If
                If sdtSingleTable.Rows(0)("beschreibung") Is System.DBNull.Value Then
                    m_sBeschreibung = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sBeschreibung = CType(sdtSingleTable.Rows(0)("beschreibung"), String)
                End If
                If sdtSingleTable.Rows(0)("mandantnr") Is System.DBNull.Value Then
                    m_sMandantnr = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sMandantnr = CType(sdtSingleTable.Rows(0)("mandantnr"), String)
                End If
                If sdtSingleTable.Rows(0)("aktiv") Is System.DBNull.Value Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAktiv = CType(sdtSingleTable.Rows(0)("aktiv"), Boolean)
                End If
                If sdtSingleTable.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = CType(sdtSingleTable.Rows(0)("erstellt_am"), Date)
                End If
                If sdtSingleTable.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = CType(sdtSingleTable.Rows(0)("mutiert_am"), Date)
                End If
                If sdtSingleTable.Rows(0)("mutierer") Is System.DBNull.Value Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = CType(sdtSingleTable.Rows(0)("mutierer"), Integer)
                End If
            End If
            ' The table is returned even after the fields have been filled, so callers can use
            ' either form of the row.
            Return sdtSingleTable
        Catch exc As Exception
            Throw New Exception("clsStatustyp::SelectOne::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scmdSelectCommand.Dispose()
            ' The adapter is disposed together with the command, which it wraps.
            sdaSingleDataAdapter.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Runs pr_statustyp_SelectAll with only the error-code parameter and returns every row it
    ''' yields. It does not change any column field.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim scmdSelectCommand As New SqlClient.SqlCommand
        scmdSelectCommand.CommandText = "dbo.[pr_statustyp_SelectAll]"
        scmdSelectCommand.CommandType = CommandType.StoredProcedure
        Dim sdtSingleTable As New DataTable("statustyp")
        Dim sdaSingleDataAdapter As New SqlClient.SqlDataAdapter(scmdSelectCommand)
        scmdSelectCommand.Connection = m_scoMainConnection
        Try
            scmdSelectCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    scmdSelectCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            sdaSingleDataAdapter.Fill(sdtSingleTable)

            m_iErrorCode = New SqlInt32(CType(scmdSelectCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_statustyp_SelectAll' reported the ErrorCode: " _
                    & m_iErrorCode.ToString)
            End If
            Return sdtSingleTable
        Catch exc As Exception
            Throw New Exception("clsStatustyp::SelectAll::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            scmdSelectCommand.Dispose()
            sdaSingleDataAdapter.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' The key property. Its getter may still return Null if the key was never set or if a
    ''' SelectOne found no row.
    ''' </summary>
    Public Property iStatustypnr() As SqlInt32
        Get
            Return m_iStatustypnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' A Null key is rejected with ArgumentOutOfRangeException, because all four key-based
            ' commands send this value.
            If Value.IsNull Then
                Throw New ArgumentOutOfRangeException("iStatustypnr", "iStatustypnr can't be NULL")
            Else
                m_iStatustypnr = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The remaining properties pass values straight to and from their fields without checks. Null
    ''' is allowed and is sent as NULL.
    ''' </summary>
    Public Property sBezeichnung() As SqlString
        Get
            Return m_sBezeichnung
        End Get
        Set(ByVal Value As SqlString)
            m_sBezeichnung = Value
        End Set
    End Property
    Public Property sBeschreibung() As SqlString
        Get
            Return m_sBeschreibung
        End Get
        Set(ByVal Value As SqlString)
            m_sBeschreibung = Value
        End Set
    End Property
    Public Property sMandantnr() As SqlString
        Get
            Return m_sMandantnr
        End Get
        Set(ByVal Value As SqlString)
            m_sMandantnr = Value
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
