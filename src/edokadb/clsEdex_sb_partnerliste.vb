' Maps one row of the edex_sb_partnerliste table onto typed SqlTypes fields and moves it to and
' from the database through five stored procedures. Insert and Update send every column field as
' input parameters, Delete and SelectOne send only the key, and SelectAll sends none; each call
' also reads back an @iErrorCode output and turns a nonzero value into an exception. Insert writes
' the key the procedure returns into the key field, and SelectOne copies the first result row into
' the fields, so a typical flow sets properties, calls Insert, and later reloads by key with
' SelectOne. All methods share the inherited connection, its local-or-provided flag and the
' provider's pending transaction, and they open and close the connection themselves only when it
' is local.
Option Explicit On

Imports System
Imports ElneVex.UtilityLibrary
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace edokadb

	' ************************************************************************
	' * Class : clsEdex_sb_partnerliste
	' * Table : edex_sb_partnerliste
	' ************************************************************************
	Public Class clsEdex_sb_partnerliste
		Inherits clsDBInteractionBase

#Region "class (module) Vars"

        ' private Vars
        Private m_iPartnerlistenr As SqlTypes.SqlInt32
        ''' <summary>
        ''' The fields hold one row's columns as SqlTypes so that a database NULL stays
        ''' distinguishable as the Null value of each type instead of collapsing to 0, False or an
        ''' empty string; the key field above is filled by Insert from its output parameter or by
        ''' SelectOne from the result row.
        ''' </summary>
        Private m_sBezeichnung As SqlTypes.SqlString
        Private m_sBeschreibung As SqlTypes.SqlString
        Private m_daErstellt_am As SqlTypes.SqlDateTime
        Private m_daMutiert_am As SqlTypes.SqlDateTime
        Private m_iMutierer As SqlTypes.SqlInt32
        Private m_bAktiv As SqlTypes.SqlBoolean
        Private m_iVerwendung As SqlTypes.SqlInt32
        Private m_iVerwendungcd As SqlTypes.SqlInt32
        ''' <summary>
        ''' Binary column empfaenger; its byte length sets the size of the Image parameter in Insert
        ''' and Update, and SelectOne reads it back as a Byte array.
        ''' </summary>
        Private m_blobEmpfaenger As SqlTypes.SqlBinary
#End Region

#Region "Construction and Destruction"
        ' Empty constructor
        Public Sub New()
            ' Only the base constructor runs and no field is assigned, so each SqlTypes field
            ' starts as its structure's default, which reads as Null, until a property or
            ' SelectOne sets it.
            MyBase.New()
        End Sub


#End Region

#Region "public Class Members"


        ' (-) Insert --------------------------------------------------------------------------------
        '
        Public Overrides Function Insert() As Boolean

            ' Insert sends every column field as input, receives the new key and the error code as
            ' outputs, and returns True only when the code is 0; every failure, including a
            ' nonzero code, leaves the method as an exception wrapped with the method name.
            Dim scmdStoredProcCommand As New System.Data.SqlClient.SqlCommand()

            scmdStoredProcCommand.CommandText = "dbo.[pr_edex_sb_partnerliste_Insert]"
            scmdStoredProcCommand.CommandType = CommandType.StoredProcedure
            ' The command uses the inherited connection; whether this method must open it depends
            ' on m_bMainConnectionIsCreatedLocal further down.
            scmdStoredProcCommand.Connection = Me.m_scoMainConnection

            Try
                ' Parameters are matched to the procedure by name, not by position; a field
                ' holding SqlString.Null is passed to the procedure as database NULL.
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@sbezeichnung", System.Data.SqlDbType.VarChar, 255, _
                System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_sBezeichnung))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@sbeschreibung", System.Data.SqlDbType.VarChar, 1024, _
                System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_sBeschreibung))

                ' Both DateTime parameters carry precision 23 and scale 3 with 8 bytes of storage,
                ' the fixed shape of the SQL Server datetime type.
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@daerstellt_am", System.Data.SqlDbType.DateTime, 8, _
                System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_daErstellt_am))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@damutiert_am", System.Data.SqlDbType.DateTime, 8, _
                System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_daMutiert_am))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@imutierer", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iMutierer))

                ' aktiv is sent as a Bit of size 1; a Null SqlBoolean reaches the procedure as
                ' NULL, not as False.
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@baktiv", System.Data.SqlDbType.Bit, 1, _
                System.Data.ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_bAktiv))

                ' verwendung and verwendungcd are two separate Int inputs, each sent exactly as
                ' set, NULL included.
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iverwendung", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iVerwendung))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iverwendungcd", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iVerwendungcd))

                ' The Image parameter size follows the blob: a 2048-byte blob gives size 2048,
                ' while a Null blob keeps 0, because Length cannot be read from a Null SqlBinary
                ' without throwing.
                Dim iImageSize As Integer = 0
                If Not m_blobEmpfaenger.IsNull Then
                    iImageSize = m_blobEmpfaenger.Length()
                End If

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@blobempfaenger", System.Data.SqlDbType.Image, _
                iImageSize, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_blobEmpfaenger))

                ' The key is declared Output only, so whatever m_iPartnerlistenr held before is
                ' not sent; after execution the procedure's value replaces it.
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@ipartnerlistenr", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iPartnerlistenr))

                ' @iErrorCode is an output on every call in this class; the inherited m_iErrorCode
                ' is overwritten with the reported code after execution.
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iErrorCode))

                ' Open connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' A locally created connection is opened per call and closed again in Finally,
                    ' so each call stands on its own.
                    Me.m_scoMainConnection.Open()
                Else
                    ' Use base class' connection and transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' With a provided connection the method neither opens nor closes it; the
                        ' command joins the provider's pending transaction so the insert commits
                        ' or rolls back with the caller's other work, and the transaction has to
                        ' be attached before execution.
                        scmdStoredProcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Execute query.
                scmdStoredProcCommand.ExecuteNonQuery()

                ' Output values are read as SqlInt32 and then converted to Integer; a NULL output
                ' would make that conversion throw, and the catch below wraps that like any other
                ' failure.
                m_iPartnerlistenr = New SqlTypes.SqlInt32(CType(CType(scmdStoredProcCommand.Parameters("@ipartnerlistenr").Value, SqlTypes.SqlInt32), Integer))
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmdStoredProcCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                ' Any code other than 0 counts as failure, even though the key field has already
                ' been overwritten; code 5, for example, yields an inner message ending in
                ' "reported the ErrorCode: 5", which the catch then wraps once more.
                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception( _
                    "Stored Procedure 'pr_edex_sb_partnerliste_Insert' reported the ErrorCode: " _
                    & m_iErrorCode.ToString())
                End If

                ' Success is only ever reported as True; in this and every other method here a
                ' failure never returns False but always throws.
                Return True
            Catch ex As Exception
                ' Every exception, including the one thrown just above, is rethrown with this
                ' method-specific message and the original as InnerException, so callers never
                ' receive a raw SqlException at the top level.
                Throw New Exception("clsEdex_sb_partnerliste::Insert::Error occured.", ex)
            Finally
                ' Close connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    ' Runs on success and failure alike; only a locally created connection is
                    ' closed, leaving a provider's connection open for its transaction.
                    Me.m_scoMainConnection.Close()
                End If
                scmdStoredProcCommand.Dispose()
            End Try
        End Function

        ' (-) Update --------------------------------------------------------------------------------
        '
        Public Overrides Function Update() As Boolean

            ' Update sends the key plus every column field as inputs and changes no field except
            ' m_iErrorCode; the key is the only parameter declared not nullable, matching the
            ' setter that rejects a Null key.
            Dim scmdStoredProcCommand As New System.Data.SqlClient.SqlCommand()

            scmdStoredProcCommand.CommandText = "dbo.[pr_edex_sb_partnerliste_Update]"
            scmdStoredProcCommand.CommandType = CommandType.StoredProcedure
            scmdStoredProcCommand.Connection = Me.m_scoMainConnection

            Try
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@ipartnerlistenr", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iPartnerlistenr))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@sbezeichnung", System.Data.SqlDbType.VarChar, 255, _
                System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_sBezeichnung))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@sbeschreibung", System.Data.SqlDbType.VarChar, 1024, _
                System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_sBeschreibung))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@daerstellt_am", System.Data.SqlDbType.DateTime, 8, _
                System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_daErstellt_am))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@damutiert_am", System.Data.SqlDbType.DateTime, 8, _
                System.Data.ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_daMutiert_am))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@imutierer", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iMutierer))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@baktiv", System.Data.SqlDbType.Bit, 1, _
                System.Data.ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_bAktiv))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iverwendung", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iVerwendung))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iverwendungcd", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iVerwendungcd))

                ' Same blob sizing as in Insert: a Null blob gives 0, otherwise its byte count.
                Dim iImageSize As Integer = 0
                If Not m_blobEmpfaenger.IsNull Then
                    iImageSize = m_blobEmpfaenger.Length()
                End If

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@blobempfaenger", System.Data.SqlDbType.Image, _
                iImageSize, System.Data.ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_blobEmpfaenger))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iErrorCode))

                ' Open connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Use base class' connection and transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        ' Joins the provider's pending transaction exactly as Insert does, before
                        ' execution.
                        scmdStoredProcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Execute query.
                scmdStoredProcCommand.ExecuteNonQuery()

                ' Unlike Insert, no key comes back; only the error code is read and checked.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmdStoredProcCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception( _
                    "Stored Procedure 'pr_edex_sb_partnerliste_Update' reported the ErrorCode: " _
                    & m_iErrorCode.ToString())
                End If

                Return True
            Catch ex As Exception
                Throw New Exception("clsEdex_sb_partnerliste::Update::Error occured.", ex)
            Finally
                ' Close connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                scmdStoredProcCommand.Dispose()
            End Try
        End Function

        ' (-) Delete --------------------------------------------------------------------------------
        '
        Public Overrides Function Delete() As Boolean

            ' Delete identifies the row solely by m_iPartnerlistenr, so the key must already be
            ' set through the property, by Insert or by SelectOne; no other field is sent.
            Dim scmdStoredProcCommand As New System.Data.SqlClient.SqlCommand()

            scmdStoredProcCommand.CommandText = "dbo.[pr_edex_sb_partnerliste_Delete]"
            scmdStoredProcCommand.CommandType = CommandType.StoredProcedure
            scmdStoredProcCommand.Connection = Me.m_scoMainConnection

            Try
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@ipartnerlistenr", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iPartnerlistenr))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iErrorCode))

                ' Open connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Use base class' connection and transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmdStoredProcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Execute query.
                scmdStoredProcCommand.ExecuteNonQuery()

                ' After a successful delete the object still holds the deleted row's values; only
                ' m_iErrorCode changes here.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmdStoredProcCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception( _
                    "Stored Procedure 'pr_edex_sb_partnerliste_Delete' reported the ErrorCode: " _
                    & m_iErrorCode.ToString())
                End If

                Return True
            Catch ex As Exception
                Throw New Exception("clsEdex_sb_partnerliste::Delete::Error occured.", ex)
            Finally
                ' Close connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                scmdStoredProcCommand.Dispose()
            End Try
        End Function

        ' (-) SelectOne --------------------------------------------------------------------------------
        '
        Public Overrides Function SelectOne() As System.Data.DataTable

			' SelectOne fetches one row by key through a data adapter, returns the filled table
			' and, when a row exists, also copies its first row into the fields.
			Dim scmdStoredProcCommand As New System.Data.SqlClient.SqlCommand()
			' The table is named after the database table, and callers receive this same instance.
			Dim dteResult As New DataTable("edex_sb_partnerliste")
			' The adapter wraps the command configured below, so Fill runs the stored procedure
			' with its parameters, connection and any transaction.
			Dim sdaDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scmdStoredProcCommand)
			Dim drwResultRow As DataRow

            scmdStoredProcCommand.CommandText = "dbo.[pr_edex_sb_partnerliste_SelectOne]"
            scmdStoredProcCommand.CommandType = CommandType.StoredProcedure
            scmdStoredProcCommand.Connection = Me.m_scoMainConnection

            Try
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@ipartnerlistenr", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iPartnerlistenr))

                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iErrorCode))

                ' Open connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Use base class' connection and transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmdStoredProcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Execute query. Use a DataAdapter to fill the DataTable.
                sdaDataAdapter.Fill(dteResult)

                ' The output parameter is read only after Fill has consumed the result set, and
                ' the code is checked before any field is touched, so a failed call leaves the
                ' fields as they were.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmdStoredProcCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception( _
                    "Stored Procedure 'pr_edex_sb_partnerliste_SelectOne' reported the ErrorCode: " _
                    & m_iErrorCode.ToString())
                End If
                ' With no row the fields keep their earlier values and an empty table is still
                ' returned; with several rows only the first is copied.
                If dteResult.Rows.Count > 0 Then
                    drwResultRow = dteResult.Rows(0)

                    ' The key column is cast without a DBNull test, unlike every other column, so
                    ' a NULL key in the result would throw here.
                    m_iPartnerlistenr = New SqlTypes.SqlInt32(CType(drwResultRow("partnerlistenr"), Integer))

                    ' Each remaining column maps DBNull to its type's Null value and any other
                    ' value to a new SqlTypes wrapper, keeping NULL distinct from 0, False or an
                    ' empty string.
                    If drwResultRow("bezeichnung") Is System.DBNull.Value Then
                        m_sBezeichnung = SqlTypes.SqlString.Null
                    Else
                        m_sBezeichnung = New SqlTypes.SqlString(CType(drwResultRow("bezeichnung"), String))
                    End If

                    If drwResultRow("beschreibung") Is System.DBNull.Value Then
                        m_sBeschreibung = SqlTypes.SqlString.Null
                    Else
                        m_sBeschreibung = New SqlTypes.SqlString(CType(drwResultRow("beschreibung"), String))
                    End If

                    If drwResultRow("erstellt_am") Is System.DBNull.Value Then
                        m_daErstellt_am = SqlTypes.SqlDateTime.Null
                    Else
                        m_daErstellt_am = New SqlTypes.SqlDateTime(CType(drwResultRow("erstellt_am"), Date))
                    End If

                    If drwResultRow("mutiert_am") Is System.DBNull.Value Then
                        m_daMutiert_am = SqlTypes.SqlDateTime.Null
                    Else
                        m_daMutiert_am = New SqlTypes.SqlDateTime(CType(drwResultRow("mutiert_am"), Date))
                    End If

                    If drwResultRow("mutierer") Is System.DBNull.Value Then
                        m_iMutierer = SqlTypes.SqlInt32.Null
                    Else
                        m_iMutierer = New SqlTypes.SqlInt32(CType(drwResultRow("mutierer"), Integer))
                    End If

                    If drwResultRow("aktiv") Is System.DBNull.Value Then
                        m_bAktiv = SqlTypes.SqlBoolean.Null
                    Else
                        m_bAktiv = New SqlTypes.SqlBoolean(CType(drwResultRow("aktiv"), Boolean))
                    End If

                    If drwResultRow("verwendung") Is System.DBNull.Value Then
                        m_iVerwendung = SqlTypes.SqlInt32.Null
                    Else
                        m_iVerwendung = New SqlTypes.SqlInt32(CType(drwResultRow("verwendung"), Integer))
                    End If

                    If drwResultRow("verwendungcd") Is System.DBNull.Value Then
                        m_iVerwendungcd = SqlTypes.SqlInt32.Null
                    Else
                        m_iVerwendungcd = New SqlTypes.SqlInt32(CType(drwResultRow("verwendungcd"), Integer))
                    End If

                    If drwResultRow("empfaenger") Is System.DBNull.Value Then
                        m_blobEmpfaenger = SqlTypes.SqlBinary.Null
                    Else
                        ' The column is read as a Byte array and wrapped in a SqlBinary, so the
                        ' blob can be sent back by Update with its length as the parameter size.
                        m_blobEmpfaenger = New SqlTypes.SqlBinary(CType(drwResultRow("empfaenger"), Byte()))
                    End If

                End If


                ' The whole table is returned even after the fields were loaded, so callers may
                ' use either form.
                Return dteResult
            Catch ex As Exception
                Throw New Exception("clsEdex_sb_partnerliste::SelectOne::Error occured.", ex)
            Finally
                ' Close connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                scmdStoredProcCommand.Dispose()
                ' Disposing the adapter and the command does not affect the returned DataTable,
                ' which holds its own rows.
                sdaDataAdapter.Dispose()
            End Try
        End Function

        ' (-) SelectAll --------------------------------------------------------------------------------
        '
        Public Overrides Function SelectAll() As System.Data.DataTable

            ' SelectAll fills the table with whatever rows the procedure returns and sets no
            ' column field; only m_iErrorCode changes on the object.
            Dim scmdStoredProcCommand As New System.Data.SqlClient.SqlCommand()
            Dim dteResult As New DataTable("edex_sb_partnerliste")
            Dim sdaDataAdapter As New System.Data.SqlClient.SqlDataAdapter(scmdStoredProcCommand)

            scmdStoredProcCommand.CommandText = "dbo.[pr_edex_sb_partnerliste_SelectAll]"
            scmdStoredProcCommand.CommandType = CommandType.StoredProcedure
            scmdStoredProcCommand.Connection = Me.m_scoMainConnection

            Try
                scmdStoredProcCommand.Parameters.Add( _
                New System.Data.SqlClient.SqlParameter("@iErrorCode", System.Data.SqlDbType.Int, 4, _
                System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", _
                System.Data.DataRowVersion.Proposed, m_iErrorCode))

                ' Open connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Open()
                Else
                    ' Use base class' connection and transaction
                    If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                        scmdStoredProcCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Execute query. Use a DataAdapter to fill the DataTable.
                sdaDataAdapter.Fill(dteResult)

                ' The error code is checked only after all rows are loaded; on a nonzero code the
                ' filled table is not returned and an exception is thrown instead.
                m_iErrorCode = New SqlTypes.SqlInt32(CType(CType(scmdStoredProcCommand.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32), Integer))

                If m_iErrorCode.Equals(New SqlTypes.SqlInt32(0)) = False Then
                    Throw New Exception( _
                    "Stored Procedure 'pr_edex_sb_partnerliste_SelectAll' reported the ErrorCode: " _
                    & m_iErrorCode.ToString())
                End If

                Return dteResult
            Catch ex As Exception
                Throw New Exception("clsEdex_sb_partnerliste::SelectAll::Error occured.", ex)
            Finally
                ' Close connection.
                If m_bMainConnectionIsCreatedLocal = True Then
                    Me.m_scoMainConnection.Close()
                End If
                scmdStoredProcCommand.Dispose()
                sdaDataAdapter.Dispose()
            End Try
        End Function

#End Region

#Region "public Class Properties"

		''' <summary>
		''' The key is the one property that refuses Null: setting SqlInt32.Null throws
		''' ArgumentOutOfRangeException and keeps the old value, and Update, Delete and SelectOne
		''' all send the key as a non-nullable input.
		''' </summary>
		Public Property iPartnerlistenr() As SqlTypes.SqlInt32
			Get
                Return m_iPartnerlistenr
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                If Value.IsNull = True Then
                    Throw New ArgumentOutOfRangeException("iPartnerlistenr", "iPartnerlistenr can't be NULL")
                Else
                    m_iPartnerlistenr = Value
                End If
			End Set
		End Property

		''' <summary>
		''' This and the remaining setters store any value, Null included, without checks; a Null
		''' reaches the database as NULL on the next Insert or Update.
		''' </summary>
		Public Property sBezeichnung() As SqlTypes.SqlString
			Get
                Return m_sBezeichnung
            End Get
            Set(ByVal Value As SqlTypes.SqlString)

                m_sBezeichnung = Value
			End Set
		End Property

		Public Property sBeschreibung() As SqlTypes.SqlString
			Get
                Return m_sBeschreibung
            End Get
            Set(ByVal Value As SqlTypes.SqlString)

                m_sBeschreibung = Value
			End Set
		End Property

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

		Public Property bAktiv() As SqlTypes.SqlBoolean
			Get
                Return m_bAktiv
            End Get
            Set(ByVal Value As SqlTypes.SqlBoolean)

                m_bAktiv = Value
			End Set
		End Property

		Public Property iVerwendung() As SqlTypes.SqlInt32
			Get
                Return m_iVerwendung
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iVerwendung = Value
			End Set
		End Property

		Public Property iVerwendungcd() As SqlTypes.SqlInt32
			Get
                Return m_iVerwendungcd
            End Get
            Set(ByVal Value As SqlTypes.SqlInt32)

                m_iVerwendungcd = Value
			End Set
		End Property

		''' <summary>
		''' The length of the blob set here becomes the Image parameter size on the next Insert or
		''' Update.
		''' </summary>
		Public Property blobEmpfaenger() As SqlTypes.SqlBinary
			Get
                Return m_blobEmpfaenger
            End Get
            Set(ByVal Value As SqlTypes.SqlBinary)

                m_blobEmpfaenger = Value
			End Set
		End Property

#End Region

	End Class
End Namespace
