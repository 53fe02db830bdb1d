' Holds the values of one rolle_dokumentart row as SqlTypes fields and moves them to and from the
' database through five stored procedures. Insert and Update send every field, Delete and
' SelectOne send only the row number, and SelectAll sends only the error-code output. All five
' share the connection, the pending transaction and m_iErrorCode kept by clsDBInteractionBase, and
' each opens and closes that connection itself only when the base marks it as created locally.
' SelectOne is the only method that writes the fields back from the database, so a caller
' typically sets iRolledokumentartnr, calls SelectOne, changes properties and then calls Update.
' Any nonzero error code from a procedure, like any other failure, reaches the caller as an
' exception wrapped with the class and method name.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace edokadb
''' <summary>
''' Each instance stands for at most one row at a time. Only SelectOne and the property setters
''' overwrite the fields; Insert, Update, Delete and SelectAll leave them untouched.
''' </summary>
Public Class clsRolle_dokumentart
    Inherits clsDBInteractionBase

    ' Constructor
    Public Sub New()
        ' No field is assigned here, so every column value stays Null until a property setter or
        ' SelectOne fills it.
        MyBase.New()

    End Sub

    ' *****************************************************************************
    ' All private data members
    ' *****************************************************************************
    ' Class private data-members - ALL defaulting to SQLTypes NULL
    Private m_bAnzeigen As SqlBoolean
    ''' <summary>
    ''' These SqlBoolean flags, including m_bAnzeigen above, travel as bit parameters of size 1. A
    ''' Null flag is sent as database NULL, and SelectOne turns a NULL column back into
    ''' SqlBoolean.Null rather than False.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_bChiffre_gestattet As SqlBoolean
    Private m_bErstellen As SqlBoolean
    Private m_bAbschliessen As SqlBoolean
    Private m_bLoeschen As SqlBoolean
    Private m_bBearbeiten As SqlBoolean
    Private m_bAusschluss As SqlBoolean
    Private m_bNormal As SqlBoolean
    Private m_bMitarbeiter_gestattet As SqlBoolean
    Private m_bVertraulich_gestattet As SqlBoolean
    ''' <summary>
    ''' Both timestamps are sent as datetime parameters with precision 23 and scale 3. They are only
    ''' copied between the database and callers; nothing in this class sets them to the current
    ''' time.
    ''' </summary>
    Private m_daMutiert_am As SqlDateTime
    Private m_daErstellt_am As SqlDateTime
    ''' <summary>
    ''' Row number used as the key: it is the only input that Delete and SelectOne pass, and its
    ''' property is the only one that refuses Null.
    ''' </summary>
    Private m_iRolledokumentartnr As SqlInt32
    ''' <summary>
    ''' This and the other SqlInt32 fields accept Null through their setters and go to the
    ''' procedures as nullable int parameters of precision 10.
    ''' </summary>
    Private m_iRollenr As SqlInt32
    Private m_iDokumentartnr As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_iMutierer As SqlInt32


    ' *****************************************************************************
    ' Insert function(s)
    ' *****************************************************************************
    Public Overrides Function Insert() As Boolean
        ' Builds one parameter per field, runs pr_rolle_dokumentart_Insert, and returns True only
        ' when the procedure's error code is 0. Every other outcome is thrown, never returned as
        ' False.
        Dim cmdInsert As SqlCommand = New SqlCommand()

        ' With CommandType.StoredProcedure, SqlClient binds the parameters below by name, so their
        ' order need not match the procedure's declaration.
        cmdInsert.CommandText = "dbo.[pr_rolle_dokumentart_Insert]"
        cmdInsert.CommandType = CommandType.StoredProcedure
        ' Only the connection object is attached here; whether it is opened, or joined to a
        ' transaction, is decided just before execution.
        cmdInsert.Connection = MyBase.m_scoMainConnection

        Try
            ' The SqlParameter arguments are name, type, size, direction, nullable flag,
            ' precision, scale, source column, row version and value. Source column and row
            ' version matter only to data adapters, so the value is what reaches the procedure.
            ' This key parameter is the only one marked not nullable, and its value is supplied by
            ' the caller rather than read back.
            cmdInsert.Parameters.Add(New SqlParameter("@irolledokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iRolledokumentartnr))
            cmdInsert.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iRollenr))
            cmdInsert.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iDokumentartnr))
            cmdInsert.Parameters.Add(New SqlParameter("@bausschluss", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAusschluss))
            cmdInsert.Parameters.Add(New SqlParameter("@bnormal", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bNormal))
            cmdInsert.Parameters.Add(New SqlParameter("@bvertraulich_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bVertraulich_gestattet))
            cmdInsert.Parameters.Add(New SqlParameter("@bmitarbeiter_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bMitarbeiter_gestattet))
            cmdInsert.Parameters.Add(New SqlParameter("@bchiffre_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bChiffre_gestattet))
            cmdInsert.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAktiv))
            cmdInsert.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMandantnr))
            cmdInsert.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daErstellt_am))
            cmdInsert.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daMutiert_am))
            cmdInsert.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMutierer))
            cmdInsert.Parameters.Add(New SqlParameter("@banzeigen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAnzeigen))
            cmdInsert.Parameters.Add(New SqlParameter("@berstellen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bErstellen))
            cmdInsert.Parameters.Add(New SqlParameter("@bbearbeiten", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bBearbeiten))
            cmdInsert.Parameters.Add(New SqlParameter("@bloeschen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bLoeschen))
            cmdInsert.Parameters.Add(New SqlParameter("@babschliessen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAbschliessen))
            ' Direction Output means the starting value taken from m_iErrorCode is not sent. The
            ' procedure's assignment is read back after execution.
            cmdInsert.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))
            ' Single-line If: a locally created connection is opened here and closed in Finally.
            ' Otherwise the connection is expected to be open already, and the command is enlisted
            ' in the provider's current transaction only when one is pending. SqlClient refuses to
            ' run a command on a connection with a pending local transaction unless the command's
            ' Transaction is set to it.
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Open() Else If (MyBase.m_cpMainConnectionProvider.bIsTransactionPending) Then cmdInsert.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            cmdInsert.ExecuteNonQuery()
            ' The output value is cast to SqlInt32 and then converted to Integer. A procedure that
            ' leaves the code NULL makes this conversion throw, which ends up in the Catch below.
            m_iErrorCode = New SqlInt32(CInt(CType(cmdInsert.Parameters("@iErrorCode").Value, SqlInt32)))
            ' Example: a code of 5 raises "Stored Procedure 'pr_rolle_dokumentart_Insert' reported
            ' the ErrorCode: 5". The Catch then wraps it, so callers see it as the InnerException
            ' of the method-level message.
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_rolle_dokumentart_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return True
        Catch e As System.Exception
            ' Every exception from the Try is rewrapped here with the method name, including the
            ' error-code one above and connection or SQL failures. The original is kept as
            ' InnerException.
            Throw New System.Exception("clsRolle_dokumentart::Insert::Error occured.", e)
        Finally
            ' Runs on success and failure alike, so a local connection never stays open. A
            ' provider-owned connection and its transaction are left as they are.
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Close()
            cmdInsert.Dispose()
        End Try
    End Function

    ' *****************************************************************************
    ' Update function(s)
    ' *****************************************************************************
    Public Overrides Function Update() As Boolean
        ' Sends the same parameter set as Insert to pr_rolle_dokumentart_Update. Any field still
        ' Null is passed as NULL, so a caller who changed only some properties should load the row
        ' with SelectOne first; otherwise the remaining columns are sent as NULL.
        Dim cmdUpdate As SqlCommand = New SqlCommand()

        cmdUpdate.CommandText = "dbo.[pr_rolle_dokumentart_Update]"
        cmdUpdate.CommandType = CommandType.StoredProcedure
        cmdUpdate.Connection = MyBase.m_scoMainConnection

        Try
            cmdUpdate.Parameters.Add(New SqlParameter("@irolledokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iRolledokumentartnr))
            cmdUpdate.Parameters.Add(New SqlParameter("@irollenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iRollenr))
            cmdUpdate.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iDokumentartnr))
            cmdUpdate.Parameters.Add(New SqlParameter("@bausschluss", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAusschluss))
            cmdUpdate.Parameters.Add(New SqlParameter("@bnormal", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bNormal))
            cmdUpdate.Parameters.Add(New SqlParameter("@bvertraulich_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bVertraulich_gestattet))
            cmdUpdate.Parameters.Add(New SqlParameter("@bmitarbeiter_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bMitarbeiter_gestattet))
            cmdUpdate.Parameters.Add(New SqlParameter("@bchiffre_gestattet", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bChiffre_gestattet))
            cmdUpdate.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAktiv))
            cmdUpdate.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMandantnr))
            cmdUpdate.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daErstellt_am))
            cmdUpdate.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, Me.m_daMutiert_am))
            cmdUpdate.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iMutierer))
            cmdUpdate.Parameters.Add(New SqlParameter("@banzeigen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAnzeigen))
            cmdUpdate.Parameters.Add(New SqlParameter("@berstellen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bErstellen))
            cmdUpdate.Parameters.Add(New SqlParameter("@bbearbeiten", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bBearbeiten))
            cmdUpdate.Parameters.Add(New SqlParameter("@bloeschen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bLoeschen))
            cmdUpdate.Parameters.Add(New SqlParameter("@babschliessen", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_bAbschliessen))
            cmdUpdate.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))
            ' Same connection rule as in Insert: open a local connection, otherwise join a pending
            ' transaction.
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Open() Else If (MyBase.m_cpMainConnectionProvider.bIsTransactionPending) Then cmdUpdate.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            cmdUpdate.ExecuteNonQuery()
            ' Zero is the only accepted code; True below is returned only after this check passes.
            m_iErrorCode = New SqlInt32(CInt(CType(cmdUpdate.Parameters("@iErrorCode").Value, SqlInt32)))
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_rolle_dokumentart_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return True
        Catch e As System.Exception
            Throw New System.Exception("clsRolle_dokumentart::Update::Error occured.", e)
        Finally
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Close()
            cmdUpdate.Dispose()
        End Try
    End Function

    ' *****************************************************************************
    ' Delete function(s)
    ' *****************************************************************************
    Public Overrides Function Delete() As Boolean
        ' Identifies the row solely by m_iRolledokumentartnr. The other fields are neither sent
        ' nor cleared, so the instance still holds the deleted row's values afterwards.
        Dim cmdDelete As SqlCommand = New SqlCommand()

        cmdDelete.CommandText = "dbo.[pr_rolle_dokumentart_Delete]"
        cmdDelete.CommandType = CommandType.StoredProcedure
        cmdDelete.Connection = MyBase.m_scoMainConnection

        Try
            ' This key is the only input, so Delete depends entirely on the key having been set or
            ' loaded beforehand.
            cmdDelete.Parameters.Add(New SqlParameter("@irolledokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iRolledokumentartnr))
            cmdDelete.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Open() Else If (MyBase.m_cpMainConnectionProvider.bIsTransactionPending) Then cmdDelete.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            cmdDelete.ExecuteNonQuery()
            ' The code is read after ExecuteNonQuery returns, when SqlClient has filled the output
            ' parameter.
            m_iErrorCode = New SqlInt32(CInt(CType(cmdDelete.Parameters("@iErrorCode").Value, SqlInt32)))
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_rolle_dokumentart_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return True
        Catch e As System.Exception
            Throw New System.Exception("clsRolle_dokumentart::Delete::Error occured.", e)
        Finally
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Close()
            cmdDelete.Dispose()
        End Try
    End Function

    ' *****************************************************************************
    ' Select Function(s)
    ' *****************************************************************************
    Public Overrides Function SelectOne() As DataTable
        ' Reads the row for m_iRolledokumentartnr into a DataTable named rolle_dokumentart and
        ' copies its first row into the fields. It also returns the table, so callers can use
        ' either the properties or the returned rows.
        Dim cmdSelectOne As SqlCommand = New SqlCommand
        Dim dtSelectOne As DataTable = New DataTable("rolle_dokumentart")
        ' The adapter is bound to the command before the command gets its text and parameters.
        ' Fill uses the command as it stands when called.
        Dim daSelectOne As SqlDataAdapter = New SqlDataAdapter(cmdSelectOne)

        cmdSelectOne.CommandText = "dbo.[pr_rolle_dokumentart_SelectOne]"
        cmdSelectOne.CommandType = CommandType.StoredProcedure
        cmdSelectOne.Connection = MyBase.m_scoMainConnection

        Try
            ' As in Delete, the key is the only input and must be set before the call.
            cmdSelectOne.Parameters.Add(New SqlParameter("@irolledokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iRolledokumentartnr))
            cmdSelectOne.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))
            ' Fill opens a closed connection itself and closes it again, but leaves an already
            ' open one open. The local connection opened here therefore stays open until Finally.
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Open() Else If (MyBase.m_cpMainConnectionProvider.bIsTransactionPending) Then cmdSelectOne.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            daSelectOne.Fill(dtSelectOne)
            ' The output code is available only after Fill has finished reading and closed its
            ' data reader, which is why it is checked after Fill.
            m_iErrorCode = New SqlInt32(CInt(CType(cmdSelectOne.Parameters("@iErrorCode").Value, SqlInt32)))
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_rolle_dokumentart_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            ' With no matching row the table is empty, the fields keep whatever they held before,
            ' and the empty table is still returned. Callers must check the row count to tell a
            ' miss from a hit. With several rows, only row 0 is copied.
            If (dtSelectOne.Rows.Count > 0) Then
                ' The key column is converted without a DBNull check, in line with the setter's
                ' rule that the row number is never Null.
                m_iRolledokumentartnr = CInt(dtSelectOne.Rows(0)("rolledokumentartnr"))
                ' Each nullable column follows one pattern: DBNull becomes the field's SqlTypes
                ' Null, and anything else is converted with CInt, CBool or CDate and widened to
                ' the SqlTypes field. For example, NULL in rollenr gives iRollenr.IsNull = True,
                ' while 7 gives iRollenr.Value = 7.
                If (dtSelectOne.Rows(0)("rollenr") Is DBNull.Value) Then
                    m_iRollenr = SqlInt32.Null
                Else
                    m_iRollenr = CInt(dtSelectOne.Rows(0)("rollenr"))
                End If
                If (dtSelectOne.Rows(0)("dokumentartnr") Is DBNull.Value) Then
                    m_iDokumentartnr = SqlInt32.Null
                Else
                    m_iDokumentartnr = CInt(dtSelectOne.Rows(0)("dokumentartnr"))
                End If
                If (dtSelectOne.Rows(0)("ausschluss") Is DBNull.Value) Then
                    m_bAusschluss = SqlBoolean.Null
                Else
                    ' CBool turns the bit value into True or False. A stored 0 gives
                    ' SqlBoolean.False, which is distinct from the Null produced for a NULL
                    ' column.
                    m_bAusschluss = CBool(dtSelectOne.Rows(0)("ausschluss"))
                End If
                If (dtSelectOne.Rows(0)("normal") Is DBNull.Value) Then
                    m_bNormal = SqlBoolean.Null
                Else
                    m_bNormal = CBool(dtSelectOne.Rows(0)("normal"))
                End If
                If (dtSelectOne.Rows(0)("vertraulich_gestattet") Is DBNull.Value) Then
                    m_bVertraulich_gestattet = SqlBoolean.Null
                Else
                    m_bVertraulich_gestattet = CBool(dtSelectOne.Rows(0)("vertraulich_gestattet"))
                End If
                If (dtSelectOne.Rows(0)("mitarbeiter_gestattet") Is DBNull.Value) Then
                    m_bMitarbeiter_gestattet = SqlBoolean.Null
                Else
                    m_bMitarbeiter_gestattet = CBool(dtSelectOne.Rows(0)("mitarbeiter_gestattet"))
                End If
                If (dtSelectOne.Rows(0)("chiffre_gestattet") Is DBNull.Value) Then
                    m_bChiffre_gestattet = SqlBoolean.Null
                Else
                    m_bChiffre_gestattet = CBool(dtSelectOne.Rows(0)("chiffre_gestattet"))
                End If
                If (dtSelectOne.Rows(0)("aktiv") Is DBNull.Value) Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = CBool(dtSelectOne.Rows(0)("aktiv"))
                End If
                If (dtSelectOne.Rows(0)("mandantnr") Is DBNull.Value) Then
                    m_iMandantnr = SqlInt32.Null
                Else
                    m_iMandantnr = CInt(dtSelectOne.Rows(0)("mandantnr"))
                End If
                If (dtSelectOne.Rows(0)("erstellt_am") Is DBNull.Value) Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    m_daErstellt_am = CDate(dtSelectOne.Rows(0)("erstellt_am"))
                End If
                If (dtSelectOne.Rows(0)("mutiert_am") Is DBNull.Value) Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = CDate(dtSelectOne.Rows(0)("mutiert_am"))
                End If
                If (dtSelectOne.Rows(0)("mutierer") Is DBNull.Value) Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = CInt(dtSelectOne.Rows(0)("mutierer"))
                End If
                If (dtSelectOne.Rows(0)("anzeigen") Is DBNull.Value) Then
                    m_bAnzeigen = SqlBoolean.Null
                Else
                    m_bAnzeigen = CBool(dtSelectOne.Rows(0)("anzeigen"))
                End If
                If (dtSelectOne.Rows(0)("erstellen") Is DBNull.Value) Then
                    m_bErstellen = SqlBoolean.Null
                Else
                    m_bErstellen = CBool(dtSelectOne.Rows(0)("erstellen"))
                End If
                If (dtSelectOne.Rows(0)("bearbeiten") Is DBNull.Value) Then
                    m_bBearbeiten = SqlBoolean.Null
                Else
                    m_bBearbeiten = CBool(dtSelectOne.Rows(0)("bearbeiten"))
                End If
                If (dtSelectOne.Rows(0)("loeschen") Is DBNull.Value) Then
                    m_bLoeschen = SqlBoolean.Null
                Else
                    m_bLoeschen = CBool(dtSelectOne.Rows(0)("loeschen"))
                End If
                If (dtSelectOne.Rows(0)("abschliessen") Is DBNull.Value) Then
                    m_bAbschliessen = SqlBoolean.Null
                Else
                    m_bAbschliessen = CBool(dtSelectOne.Rows(0)("abschliessen"))
                End If
            End If
            ' The table is returned after the fields are set, so on success the properties and row
            ' 0 agree.
            Return dtSelectOne
        Catch e As System.Exception
            Throw New System.Exception("clsRolle_dokumentart::SelectOne::Error occured.", e)
        Finally
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Close()
            cmdSelectOne.Dispose()
            ' Both the command and the adapter are disposed; the returned DataTable does not
            ' depend on them and stays usable.
            daSelectOne.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns every row the procedure yields in a new table named rolle_dokumentart. Unlike
    ''' SelectOne, it leaves all fields of this instance unchanged.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim cmdSelectAll As SqlCommand = New SqlCommand
        Dim dtSelectAll As DataTable = New DataTable("rolle_dokumentart")
        Dim daSelectAll As SqlDataAdapter = New SqlDataAdapter(cmdSelectAll)

        cmdSelectAll.CommandText = "dbo.[pr_rolle_dokumentart_SelectAll]"
        cmdSelectAll.CommandType = CommandType.StoredProcedure
        cmdSelectAll.Connection = MyBase.m_scoMainConnection

        Try
            ' No input parameter is sent; the procedure alone determines which rows come back.
            cmdSelectAll.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Open() Else If (MyBase.m_cpMainConnectionProvider.bIsTransactionPending) Then cmdSelectAll.Transaction = MyBase.m_cpMainConnectionProvider.stCurrentTransaction
            daSelectAll.Fill(dtSelectAll)
            ' A nonzero code discards the filled table, because the exception is thrown before the
            ' Return.
            m_iErrorCode = New SqlInt32(CInt(CType(cmdSelectAll.Parameters("@iErrorCode").Value, SqlInt32)))
            If (Not m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New System.Exception("Stored Procedure 'pr_rolle_dokumentart_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return dtSelectAll
        Catch e As System.Exception
            Throw New System.Exception("clsRolle_dokumentart::SelectAll::Error occured.", e)
        Finally
            ' Closing happens after Fill has copied the rows into the table, so the returned table
            ' does not need the open connection.
            If (MyBase.m_bMainConnectionIsCreatedLocal) Then MyBase.m_scoMainConnection.Close()
            cmdSelectAll.Dispose()
            daSelectAll.Dispose()
        End Try
    End Function


    ' *****************************************************************************
    ' All property mappings - PRIMARY KEY propertoes: MakePublic 
    ' *****************************************************************************
    Public Property iRolledokumentartnr() As SqlInt32
        Get
            Return m_iRolledokumentartnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' The key setter is the only one with validation. Assigning SqlInt32.Null throws
            ' ArgumentOutOfRangeException naming the property, and the field keeps its previous
            ' value.
            If (Value.IsNull) Then
                Throw New ArgumentOutOfRangeException("iRolledokumentartnr", "iRolledokumentartnr can't be NULL")
            Else
                m_iRolledokumentartnr = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' This and every setter below store the value as given, Null included, with no range or
    ''' existence check. A Null reaches Insert and Update as database NULL.
    ''' </summary>
    Public Property iRollenr() As SqlInt32
        Get
            Return m_iRollenr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iRollenr = Value
        End Set
    End Property
    Public Property iDokumentartnr() As SqlInt32
        Get
            Return m_iDokumentartnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iDokumentartnr = Value
        End Set
    End Property
    Public Property bAusschluss() As SqlBoolean
        Get
            Return m_bAusschluss
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bAusschluss = Value
        End Set
    End Property
    Public Property bNormal() As SqlBoolean
        Get
            Return m_bNormal
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bNormal = Value
        End Set
    End Property
    Public Property bVertraulich_gestattet() As SqlBoolean
        Get
            Return m_bVertraulich_gestattet
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bVertraulich_gestattet = Value
        End Set
    End Property
    Public Property bMitarbeiter_gestattet() As SqlBoolean
        Get
            Return m_bMitarbeiter_gestattet
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bMitarbeiter_gestattet = Value
        End Set
    End Property
    Public Property bChiffre_gestattet() As SqlBoolean
        Get
            Return m_bChiffre_gestattet
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bChiffre_gestattet = Value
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
    ''' Pass-through only: a value set here is sent unchanged by Insert and Update, and nothing in
    ''' this class fills it automatically.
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
    Public Property iMutierer() As SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMutierer = Value
        End Set
    End Property
    Public Property bAnzeigen() As SqlBoolean
        Get
            Return m_bAnzeigen
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bAnzeigen = Value
        End Set
    End Property
    Public Property bErstellen() As SqlBoolean
        Get
            Return m_bErstellen
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bErstellen = Value
        End Set
    End Property
    Public Property bBearbeiten() As SqlBoolean
        Get
            Return m_bBearbeiten
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bBearbeiten = Value
        End Set
    End Property
    Public Property bLoeschen() As SqlBoolean
        Get
            Return m_bLoeschen
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bLoeschen = Value
        End Set
    End Property
    Public Property bAbschliessen() As SqlBoolean
        Get
            Return m_bAbschliessen
        End Get
        Set(ByVal Value As SqlBoolean)
            m_bAbschliessen = Value
        End Set
    End Property

End Class
End Namespace
