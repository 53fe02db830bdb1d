' Stores one row of the rolle_dokumenttyp table in typed fields and moves it to and from SQL
' Server through five stored procedures: insert, update, delete, select one and select all.
' Callers set the key and columns through the properties, then call a method. That method builds a
' SqlCommand on the connection inherited from clsDBInteractionBase, then either opens and closes
' that connection itself or joins the provider's pending transaction. Every method reads the
' output @iErrorCode, treats any non-zero value as a failure, and wraps every error in an
' exception naming the class and method. SelectOne also copies the first returned row back into
' the fields, turning DBNull into the matching SqlTypes Null.
Imports ElneVex.edokadb
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Namespace edokadb
''' <summary>
''' Holds one permission row that pairs a role with a document type, with one SqlTypes field per
''' column. Its Insert, Update, Delete, SelectOne and SelectAll methods override the base class,
''' which supplies m_scoMainConnection, m_bMainConnectionIsCreatedLocal, m_cpMainConnectionProvider
''' and m_iErrorCode.
''' </summary>
Public Class clsRolle_dokumenttyp
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' The column fields use SqlBoolean, SqlInt32 and SqlDateTime rather than Boolean, Integer and
    ''' Date so that a database NULL can be held as the type's Null. A field never assigned stays at
    ''' its structure default, which for these types is Null, so Insert and Update send it as NULL.
    ''' </summary>
    Private m_bAnzeigen As SqlBoolean
    Private m_bAktiv As SqlBoolean
    Private m_bChiffre_gestattet As SqlBoolean
    Private m_bErstellen As SqlBoolean
    Private m_bAbschliessen As SqlBoolean
    Private m_bLoeschen As SqlBoolean
    Private m_bBearbeiten As SqlBoolean
    Private m_bMitarbeiter_gestattet As SqlBoolean
    Private m_bAusschluss As SqlBoolean
    Private m_bNormal As SqlBoolean
    Private m_bVertraulich_gestattet As SqlBoolean
    Private m_daMutiert_am As SqlDateTime
    Private m_daErstellt_am As SqlDateTime
    Private m_iDokumenttypnr As SqlInt32
    Private m_iRolle_dokumenttyp_nr As SqlInt32
    Private m_iRollenr As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_iMutierer As SqlInt32
    Private m_iBerechtigungnr As SqlInt32

    ''' <summary>
    ''' Sends all nineteen column fields, including the key, as inputs to
    ''' pr_rolle_dokumenttyp_Insert. Nothing except the error code is read back, so after the call
    ''' the fields still hold exactly what the caller set. Returns True on success; every failure
    ''' throws instead of returning False.
    ''' </summary>
    Public Overrides Function Insert() As Boolean

        Dim cmdToExecute As SqlCommand = New SqlCommand()
        cmdToExecute.CommandText = "dbo.[pr_rolle_dokumenttyp_Insert]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        ' The command uses the inherited connection as it stands. Whether it gets opened here
        ' depends on m_bMainConnectionIsCreatedLocal below.
        cmdToExecute.Connection = m_scoMainConnection

        Try
            ' Argument order of this SqlParameter constructor: name, type, size, direction,
            ' isNullable, precision, scale, source column, row version, value. The isNullable,
            ' source column and row version arguments are metadata only, while a field that IsNull
            ' is sent to the server as NULL.
            cmdToExecute.Parameters.Add(New SqlParameter("@irolle_dokumenttyp_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolle_dokumenttyp_nr))
            cmdToExecute.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))
            cmdToExecute.Parameters.Add(New SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumenttypnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iBerechtigungnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@bausschluss", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAusschluss))
            cmdToExecute.Parameters.Add(New SqlParameter("@bnormal", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bNormal))
            cmdToExecute.Parameters.Add(New SqlParameter("@bvertraulich_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bVertraulich_gestattet))
            cmdToExecute.Parameters.Add(New SqlParameter("@bmitarbeiter_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bMitarbeiter_gestattet))
            cmdToExecute.Parameters.Add(New SqlParameter("@bchiffre_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bChiffre_gestattet))
            cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            cmdToExecute.Parameters.Add(New SqlParameter("@banzeigen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAnzeigen))
            cmdToExecute.Parameters.Add(New SqlParameter("@berstellen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bErstellen))
            cmdToExecute.Parameters.Add(New SqlParameter("@bbearbeiten", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBearbeiten))
            cmdToExecute.Parameters.Add(New SqlParameter("@bloeschen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bLoeschen))
            cmdToExecute.Parameters.Add(New SqlParameter("@babschliessen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAbschliessen))
            ' Output-only parameter that the procedure fills with its status. The value passed
            ' here only seeds the parameter and is not what comes back.
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened here and closed in Finally. A connection from
            ' the provider is left as the provider has it. If the provider has a transaction open,
            ' the command must be attached to it, because SqlClient refuses to run a command
            ' without its Transaction set on a connection with a pending transaction.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Output parameter values are only available after execution, so @iErrorCode must be
            ' read after this line and not before.
            cmdToExecute.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            ' Any non-zero status is turned into an exception, even though the procedure itself
            ' ran without a SQL error. For example, a status of 5 produces the message "Stored
            ' Procedure 'pr_rolle_dokumenttyp_Insert' reported the ErrorCode: 5", which the Catch
            ' below then wraps.
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw (New Exception("Stored Procedure 'pr_rolle_dokumenttyp_Insert' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            Insert = True

        Catch ex As Exception
            ' Every failure, including the status exception thrown just above and any
            ' SqlException, reaches the caller wrapped in this outer exception. The original error
            ' is kept as InnerException.
            Throw (New Exception("clsRolle_dokumenttyp::Insert::Error occured.", ex))

        Finally
            ' Only a connection this object opened is closed, so a provider connection stays open
            ' for later calls in the same transaction. The command is disposed on both the success
            ' and the failure path.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Sends the key plus every column field to pr_rolle_dokumenttyp_Update. Because all fields are
    ''' passed, a field the caller never set or set to Null goes in as NULL rather than being
    ''' skipped. Load the row with SelectOne first if only some columns should change. Connection
    ''' handling and error reporting match Insert.
    ''' </summary>
    Public Overrides Function Update() As Boolean

        Dim cmdToExecute As SqlCommand = New SqlCommand()
        cmdToExecute.CommandText = "dbo.[pr_rolle_dokumenttyp_Update]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try
            ' The key selects which row the procedure changes, so it must hold the existing row's
            ' number.
            cmdToExecute.Parameters.Add(New SqlParameter("@irolle_dokumenttyp_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolle_dokumenttyp_nr))
            cmdToExecute.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iRollenr))
            cmdToExecute.Parameters.Add(New SqlParameter("@idokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iDokumenttypnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iberechtigungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iBerechtigungnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@bausschluss", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAusschluss))
            cmdToExecute.Parameters.Add(New SqlParameter("@bnormal", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bNormal))
            cmdToExecute.Parameters.Add(New SqlParameter("@bvertraulich_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bVertraulich_gestattet))
            cmdToExecute.Parameters.Add(New SqlParameter("@bmitarbeiter_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bMitarbeiter_gestattet))
            cmdToExecute.Parameters.Add(New SqlParameter("@bchiffre_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bChiffre_gestattet))
            cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            cmdToExecute.Parameters.Add(New SqlParameter("@banzeigen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAnzeigen))
            cmdToExecute.Parameters.Add(New SqlParameter("@berstellen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bErstellen))
            cmdToExecute.Parameters.Add(New SqlParameter("@bbearbeiten", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bBearbeiten))
            cmdToExecute.Parameters.Add(New SqlParameter("@bloeschen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bLoeschen))
            cmdToExecute.Parameters.Add(New SqlParameter("@babschliessen", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAbschliessen))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The same order applies here: execute first, then read @iErrorCode.
            cmdToExecute.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw (New Exception("Stored Procedure 'pr_rolle_dokumenttyp_Update' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            ' Returns True only when the status is 0. Any failure leaves through the Catch as an
            ' exception.
            Update = True

        Catch ex As Exception
            Throw (New Exception("clsRolle_dokumenttyp::Update::Error occured.", ex))

        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Passes only the key to pr_rolle_dokumenttyp_Delete. The other fields are neither sent nor
    ''' cleared, so they still describe the deleted row afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean

        Dim cmdToExecute As SqlCommand = New SqlCommand()
        cmdToExecute.CommandText = "dbo.[pr_rolle_dokumenttyp_Delete]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try
            ' The key alone identifies the row to delete.
            cmdToExecute.Parameters.Add(New SqlParameter("@irolle_dokumenttyp_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolle_dokumenttyp_nr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' The procedure's result set, if any, is ignored; only the output status is used.
            cmdToExecute.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw (New Exception("Stored Procedure 'pr_rolle_dokumenttyp_Delete' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            ' A status of 0 gives True. Any other status throws through the Catch below.
            Delete = True

        Catch ex As Exception
            Throw (New Exception("clsRolle_dokumenttyp::Delete::Error occured.", ex))

        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Fetches the row whose number is in m_iRolle_dokumenttyp_nr and returns it as a DataTable
    ''' named rolle_dokumenttyp. It also copies the first row's columns into this object's fields,
    ''' so the properties reflect the database afterwards.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable

        Dim cmdToExecute As SqlCommand = New SqlCommand()
        cmdToExecute.CommandText = "dbo.[pr_rolle_dokumenttyp_SelectOne]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        Dim dt As DataTable = New DataTable("rolle_dokumenttyp")
        ' The adapter is bound to the command here but runs it only at Fill. The connection is
        ' assigned to the command on the next line, before Fill is reached.
        Dim da As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
        cmdToExecute.Connection = m_scoMainConnection

        Try
            cmdToExecute.Parameters.Add(New SqlParameter("@irolle_dokumenttyp_nr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iRolle_dokumenttyp_nr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            ' The connection is opened here for the local case. SqlDataAdapter.Fill would also
            ' open and close a closed connection itself, but doing it here keeps the behaviour the
            ' same as the non-query methods.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' Fill reads the whole result set and closes the reader, and only then is the output
            ' @iErrorCode populated. That is why the status is read after Fill.
            da.Fill(dt)
            m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw (New Exception("Stored Procedure 'pr_rolle_dokumenttyp_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            ' With no matching row the table is returned empty and every field keeps its previous
            ' value. Callers must check Rows.Count instead of relying on the properties. Only row
            ' 0 is copied, even if the procedure returned more.
            If dt.Rows.Count > 0 Then
                ' The key column is copied without a DBNull check, unlike every column below.
                m_iRolle_dokumenttyp_nr = CInt(CType(dt.Rows(0).Item("rolle_dokumenttyp_nr"), Integer))
                ' Each nullable column follows the same pattern: DBNull becomes the SqlTypes Null,
                ' and any other value is cast to its .NET type and converted implicitly to the Sql
                ' type. For example, a rollenr of 7 gives an iRollenr of 7, and a NULL rollenr
                ' gives an iRollenr whose IsNull is True.
                If dt.Rows(0).Item("rollenr") Is DBNull.Value Then
                    m_iRollenr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iRollenr = CInt(CType(dt.Rows(0).Item("rollenr"), Integer))
                End If
                If dt.Rows(0).Item("dokumenttypnr") Is DBNull.Value Then
                    m_iDokumenttypnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iDokumenttypnr = CInt(CType(dt.Rows(0).Item("dokumenttypnr"), Integer))
                End If
                If dt.Rows(0).Item("berechtigungnr") Is DBNull.Value Then
                    m_iBerechtigungnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iBerechtigungnr = CInt(CType(dt.Rows(0).Item("berechtigungnr"), Integer))
                End If
                ' Bit columns come back as Boolean and become SqlBoolean. A NULL bit stays Null
                ' rather than False, so test IsNull or IsTrue, not only the value.
                If dt.Rows(0).Item("ausschluss") Is DBNull.Value Then
                    m_bAusschluss = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAusschluss = CBool(CType(dt.Rows(0).Item("ausschluss"), Boolean))
                End If
                If dt.Rows(0).Item("normal") Is DBNull.Value Then
                    m_bNormal = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bNormal = CBool(CType(dt.Rows(0).Item("normal"), Boolean))
                End If
                If dt.Rows(0).Item("vertraulich_gestattet") Is DBNull.Value Then
                    m_bVertraulich_gestattet = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bVertraulich_gestattet = CBool(CType(dt.Rows(0).Item("vertraulich_gestattet"), Boolean))
                End If
                If dt.Rows(0).Item("mitarbeiter_gestattet") Is DBNull.Value Then
                    m_bMitarbeiter_gestattet = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bMitarbeiter_gestattet = CBool(CType(dt.Rows(0).Item("mitarbeiter_gestattet"), Boolean))
                End If
                If dt.Rows(0).Item("chiffre_gestattet") Is DBNull.Value Then
                    m_bChiffre_gestattet = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bChiffre_gestattet = CBool(CType(dt.Rows(0).Item("chiffre_gestattet"), Boolean))
                End If
                If dt.Rows(0).Item("aktiv") Is DBNull.Value Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAktiv = CBool(CType(dt.Rows(0).Item("aktiv"), Boolean))
                End If
                If dt.Rows(0).Item("mandantnr") Is DBNull.Value Then
                    m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = CInt(CType(dt.Rows(0).Item("mandantnr"), Integer))
                End If
                ' Datetime columns are converted to Date and then implicitly to SqlDateTime. A
                ' NULL date stays Null.
                If dt.Rows(0).Item("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = CDate(CType(dt.Rows(0).Item("erstellt_am"), Date))
                End If
                If dt.Rows(0).Item("mutiert_am") Is DBNull.Value Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = CDate(CType(dt.Rows(0).Item("mutiert_am"), Date))
                End If
                If dt.Rows(0).Item("mutierer") Is DBNull.Value Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = CInt(CType(dt.Rows(0).Item("mutierer"), Integer))
                End If
                If dt.Rows(0).Item("anzeigen") Is DBNull.Value Then
                    m_bAnzeigen = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAnzeigen = CBool(CType(dt.Rows(0).Item("anzeigen"), Boolean))
                End If
                If dt.Rows(0).Item("erstellen") Is DBNull.Value Then
                    m_bErstellen = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bErstellen = CBool(CType(dt.Rows(0).Item("erstellen"), Boolean))
                End If
                If dt.Rows(0).Item("bearbeiten") Is DBNull.Value Then
                    m_bBearbeiten = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bBearbeiten = CBool(CType(dt.Rows(0).Item("bearbeiten"), Boolean))
                End If
                If dt.Rows(0).Item("loeschen") Is DBNull.Value Then
                    m_bLoeschen = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bLoeschen = CBool(CType(dt.Rows(0).Item("loeschen"), Boolean))
                End If
                If dt.Rows(0).Item("abschliessen") Is DBNull.Value Then
                    m_bAbschliessen = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAbschliessen = CBool(CType(dt.Rows(0).Item("abschliessen"), Boolean))
                End If
            End If

            ' Returns the filled table, which holds every row the procedure produced, while the
            ' fields above hold only the first.
            SelectOne = dt

        Catch ex As Exception
            ' As in the other methods, any error, including a failed cast of a column value,
            ' surfaces wrapped with SelectOne in the message.
            Throw (New Exception("clsRolle_dokumenttyp::SelectOne::Error occured.", ex))

        Finally
            ' The connection is closed only in the local case. The adapter is disposed together
            ' with the command on both the success and the failure paths.
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
            da.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Runs pr_rolle_dokumenttyp_SelectAll with no input parameters and returns every row it
    ''' produces. Unlike SelectOne, it leaves this object's fields untouched, so it can be called at
    ''' any time without disturbing a loaded row.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable

        Dim cmdToExecute As SqlCommand = New SqlCommand()
        cmdToExecute.CommandText = "dbo.[pr_rolle_dokumenttyp_SelectAll]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        Dim dt As DataTable = New DataTable("rolle_dokumenttyp")
        Dim da As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
        cmdToExecute.Connection = m_scoMainConnection

        Try
            ' The only parameter is the output status, so no field needs to be set before this
            ' call.
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If

            ' As in SelectOne, the status is only available once Fill has consumed the result set.
            da.Fill(dt)
            m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw (New Exception("Stored Procedure 'pr_rolle_dokumenttyp_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString))
            End If

            ' An empty table is a valid result and does not throw; only a non-zero status or a
            ' database error does.
            Return dt

        Catch ex As Exception
            Throw (New Exception("clsRolle_dokumenttyp::SelectAll::Error occured.", ex))

        Finally
            If m_bMainConnectionIsCreatedLocal = True Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
            da.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Key property. The setter refuses Null with ArgumentOutOfRangeException because the key is
    ''' passed as a non-nullable input to every method except SelectAll. The field itself can still
    ''' be Null if it was never assigned.
    ''' </summary>
    Public Property iRolle_dokumenttyp_nr() As SqlInt32
        Get
            Return m_iRolle_dokumenttyp_nr
        End Get
        Set(Value As SqlInt32)
            If Value.IsNull = True Then
                Throw New ArgumentOutOfRangeException("iRolle_dokumenttyp_nr", "iRolle_dokumenttyp_nr can't be NULL")
            End If
            m_iRolle_dokumenttyp_nr = Value
        End Set
    End Property
    ''' <summary>
    ''' This property and all those after it store the value without any check. Null is accepted and
    ''' is later sent to the database as NULL by Insert and Update.
    ''' </summary>
    Public Property iRollenr() As SqlInt32
        Get
            Return m_iRollenr
        End Get
        Set(Value As SqlInt32)
            m_iRollenr = Value
        End Set
    End Property
    Public Property iDokumenttypnr() As SqlInt32
        Get
            Return m_iDokumenttypnr
        End Get
        Set(Value As SqlInt32)
            m_iDokumenttypnr = Value
        End Set
    End Property
    Public Property iBerechtigungnr() As SqlInt32
        Get
            Return m_iBerechtigungnr
        End Get
        Set(Value As SqlInt32)
            m_iBerechtigungnr = Value
        End Set
    End Property
    Public Property bAusschluss() As SqlBoolean
        Get
            Return m_bAusschluss
        End Get
        Set(Value As SqlBoolean)
            m_bAusschluss = Value
        End Set
    End Property
    Public Property bNormal() As SqlBoolean
        Get
            Return m_bNormal
        End Get
        Set(Value As SqlBoolean)
            m_bNormal = Value
        End Set
    End Property
    Public Property bVertraulich_gestattet() As SqlBoolean
        Get
            Return m_bVertraulich_gestattet
        End Get
        Set(Value As SqlBoolean)
            m_bVertraulich_gestattet = Value
        End Set
    End Property
    Public Property bMitarbeiter_gestattet() As SqlBoolean
        Get
            Return m_bMitarbeiter_gestattet
        End Get
        Set(Value As SqlBoolean)
            m_bMitarbeiter_gestattet = Value
        End Set
    End Property
    Public Property bChiffre_gestattet() As SqlBoolean
        Get
            Return m_bChiffre_gestattet
        End Get
        Set(Value As SqlBoolean)
            m_bChiffre_gestattet = Value
        End Set
    End Property
    Public Property bAktiv() As SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(Value As SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property
    Public Property iMandantnr() As SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(Value As SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property
    ''' <summary>
    ''' The creation date is not filled in automatically. Insert and Update send whatever this
    ''' holds, including Null.
    ''' </summary>
    Public Property daErstellt_am() As SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(Value As SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property
    ''' <summary>
    ''' The modification date is likewise sent exactly as set. It changes only when the caller sets
    ''' it or SelectOne reloads it.
    ''' </summary>
    Public Property daMutiert_am() As SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(Value As SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property
    ''' <summary>
    ''' The number of the user who last changed the row is taken from this property as set, with no
    ''' check.
    ''' </summary>
    Public Property iMutierer() As SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(Value As SqlInt32)
            m_iMutierer = Value
        End Set
    End Property
    ''' <summary>
    ''' The flags from here to the end are sent as bit inputs to Insert and Update and reloaded by
    ''' SelectOne. Each can be True, False or Null.
    ''' </summary>
    Public Property bAnzeigen() As SqlBoolean
        Get
            Return m_bAnzeigen
        End Get
        Set(Value As SqlBoolean)
            m_bAnzeigen = Value
        End Set
    End Property
    Public Property bErstellen() As SqlBoolean
        Get
            Return m_bErstellen
        End Get
        Set(Value As SqlBoolean)
            m_bErstellen = Value
        End Set
    End Property
    Public Property bBearbeiten() As SqlBoolean
        Get
            Return m_bBearbeiten
        End Get
        Set(Value As SqlBoolean)
            m_bBearbeiten = Value
        End Set
    End Property
    Public Property bLoeschen() As SqlBoolean
        Get
            Return m_bLoeschen
        End Get
        Set(Value As SqlBoolean)
            m_bLoeschen = Value
        End Set
    End Property
    ''' <summary>
    ''' Last of the column properties. Any new column needs a field, a property, a parameter in both
    ''' Insert and Update, and a copy block in SelectOne.
    ''' </summary>
    Public Property bAbschliessen() As SqlBoolean
        Get
            Return m_bAbschliessen
        End Get
        Set(Value As SqlBoolean)
            m_bAbschliessen = Value
        End Set
    End Property
End Class
End Namespace
