' Maps one Objektbezeichnung record onto typed SQL fields and moves it to and from the database
' through five stored procedures: insert, update, delete, select-one and select-all. Each
' operation builds a fresh SqlCommand on m_scoMainConnection and binds the fields as parameters,
' plus an @iErrorCode output. The operation then either opens and closes that connection itself or
' joins the provider's pending transaction. A nonzero error code from a procedure is raised as an
' exception and then wrapped with the class and method name. Callers set the properties first (at
' least iObjektbezeichnungnr for Delete and SelectOne), and SelectOne writes the first returned
' row back into the same fields.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElneVex.EDOKALib.Common
Imports ElneVex.EDOKALib.BusinessFacade
Imports TKBLibError = TKBLib.Errorhandling.v1

#End Region

Namespace edokadb
#Region "CLASS clsObjektbezeichnung"
''' <summary>
''' One instance holds a single record's values between calls, so property sets and database calls
''' work on shared state: Insert and Update read every field, and SelectOne overwrites them.
''' </summary>
Public Class clsObjektbezeichnung
    Inherits clsDBInteractionBase

#Region "Spezifische Instanzvariablen"
    ''' <summary>
    ''' Fields use System.Data.SqlTypes so that a database NULL is carried as the type's Null value
    ''' rather than a .NET default; a field never set stays Null, since a default SqlTypes structure
    ''' is Null.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    Private m_iObjektbezeichnungnr As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_sBezeichnunung As SqlString
    Private m_sBeschreibung As SqlString
#End Region

#Region "Konstruktionen / Destruktion"

    ''' <summary>
    ''' Only runs the base constructor; all record fields start as Null until set through the
    ''' properties or loaded by SelectOne.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Basisfunktionen"

#Region "Insert"
    ''' <summary>
    ''' Sends all eight record fields to pr_Objektbezeichnung_Insert; the result is True on success,
    ''' and every failure, including a nonzero procedure error code, surfaces as an exception, so
    ''' False is never returned.
    ''' </summary>
    Public Overrides Function Insert() As Boolean

        ' Erzeuge SQL-Command-Objekt
        Dim sqlcmdInsertCommand As New SqlCommand

        ' Konfiguriere Command
        With sqlcmdInsertCommand
            ' Kommando ist eine Stored Procedure
            .CommandText = "dbo.[pr_Objektbezeichnung_Insert]"

            ' Setze Typ von Kommando
            .CommandType = CommandType.StoredProcedure

            ' Set Connection
            .Connection = m_scoMainConnection

            Try
                ' Fügt Parameter dem Command hinzu
                .Parameters.Add(New SqlParameter("@iobjektbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iObjektbezeichnungnr))
                ' Size 50 bounds the VarChar value sent to the server; longer strings are cut to
                ' that length by ADO.NET rather than rejected here.
                .Parameters.Add(New SqlParameter("@sbezeichnunung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnunung))
                .Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
                .Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
                .Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
                ' Size 8, precision 23 and scale 3 describe the SQL Server datetime type; a Null
                ' SqlDateTime is sent as a database NULL.
                .Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
                .Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
                .Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
                ' Direction Output means the passed m_iErrorCode is only a placeholder; the
                ' procedure's value replaces it after execution and is read back by name below.
                .Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                ' Transaktion
                If (m_bMainConnectionIsCreatedLocal) Then
                    ' A connection this object created itself is opened here and closed in
                    ' Finally; otherwise it is used as supplied, so it must already be open when
                    ' ExecuteNonQuery runs.
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' On a shared connection with an open transaction, ADO.NET requires each
                        ' command to carry that transaction, otherwise execution fails; attaching
                        ' it also makes the insert commit or roll back with the caller's other
                        ' work.
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' SQL Kommando absetzen

                .ExecuteNonQuery()

                ' Errorcode der Stored Procedure zurückholen
                m_iErrorCode = CType(.Parameters("@iErrorCode").Value, SqlInt32)

                ' Hier wird anhand des ErrorCodes entschieden, ob die SP genau das gemacht hat, was
                ' wir uns gedacht haben

                If (Not (m_iErrorCode.Equals(SqlInt32.Zero))) Then Throw New Exception("Stored Procedure 'pr_Objektbezeichnung_Insert' reported the ErrorCode: " + m_iErrorCode.ToString())

                ' Reached only when the procedure reported error code zero.
                Return True

            Catch ex As Exception

                ' Wraps every failure, including the nonzero-code exception thrown just above, so
                ' the procedure's message is found in InnerException.
                Throw New Exception("clsObjektbezeichnung::Insert::Error occured.", ex)

            Finally
                ' Closing only a locally created connection keeps a provider-owned connection and
                ' its transaction open for the caller's further commands.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                ' The command is disposed on every path; the connection is not.
                .Dispose()
            End Try

        End With

    End Function
#End Region

#Region "Update"
    ''' <summary>
    ''' Same flow as Insert, calling pr_Objektbezeichnung_Update with the key and all seven other
    ''' fields, so fields the caller did not set are sent as their current values, Null included.
    ''' </summary>
    Public Overrides Function Update() As Boolean

        ' Erzeuge SQL-Command-Objekt
        Dim sqlcmdUpdateCommand As New SqlCommand

        ' Konfiguriere Command
        With sqlcmdUpdateCommand
            ' Kommando ist eine Stored Procedure
            .CommandText = "dbo.[pr_Objektbezeichnung_Update]"

            ' Setze Typ von Kommando
            .CommandType = CommandType.StoredProcedure

            ' Set Connection
            .Connection = m_scoMainConnection

            Try
                ' Fügt Parameter hinzu
                .Parameters.Add(New SqlParameter("@iobjektbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iObjektbezeichnungnr))
                .Parameters.Add(New SqlParameter("@sbezeichnunung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnunung))
                .Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
                .Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
                .Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
                .Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
                .Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
                .Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
                .Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                ' Transaktion
                If (m_bMainConnectionIsCreatedLocal) Then
                    ' Same connection rule as in Insert: open only what this object created.
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' Enlists in the caller's transaction so the update is committed or rolled
                        ' back together with it.
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' SQL Kommando absetzen

                .ExecuteNonQuery()

                ' Errorcode der Stored Procedure zurückholen
                m_iErrorCode = CType(.Parameters("@iErrorCode").Value, SqlInt32)

                ' Hier wird anhand des ErrorCodes entschieden, ob die SP genau das gemacht hat, was
                ' wir uns gedacht haben

                If (Not (m_iErrorCode.Equals(SqlInt32.Zero))) Then Throw New Exception("Stored Procedure 'pr_Objektbezeichnung_Update' reported the ErrorCode: " + m_iErrorCode.ToString())

                ' True only after a zero error code; errors never yield False.
                Return True

            Catch ex As Exception

                ' The inner exception carries either the ADO.NET failure or the procedure's
                ' nonzero error code.
                Throw New Exception("clsObjektbezeichnung::Update::Error occured.", ex)

            Finally
                ' A supplied connection stays open for the transaction's further commands.
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                .Dispose()
            End Try

        End With

    End Function
#End Region

#Region "Delete"
    ''' <summary>
    ''' Only the key and the error code are bound; the other fields are neither sent nor cleared, so
    ''' the object still holds the deleted record's values afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean

        ' Erzeuge SQL-Command-Objekt
        Dim sqlcmdDeleteCommand As New SqlCommand

        ' Konfiguriere Command
        With sqlcmdDeleteCommand
            ' Kommando ist eine Stored Procedure
            .CommandText = "dbo.[pr_Objektbezeichnung_Delete]"

            ' Setze Typ von Kommando
            .CommandType = CommandType.StoredProcedure

            ' Set Connection
            .Connection = m_scoMainConnection

            Try
                ' Fügt Parameter hinzu
                .Parameters.Add(New SqlParameter("@iobjektbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iObjektbezeichnungnr))
                ' The procedure's status comes back through this output parameter and is checked
                ' against zero below.
                .Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
                ' Transaktion
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' Enlisting keeps the delete inside a pending transaction, so a later
                        ' rollback restores the row.
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' SQL Kommando absetzen

                .ExecuteNonQuery()

                ' Errorcode der Stored Procedure zurückholen
                m_iErrorCode = CType(.Parameters("@iErrorCode").Value, SqlInt32)

                ' Hier wird anhand des ErrorCodes entschieden, ob die SP genau das gemacht hat, was
                ' wir uns gedacht haben

                If (Not (m_iErrorCode.Equals(SqlInt32.Zero))) Then Throw New Exception("Stored Procedure 'pr_Objektbezeichnung_Delete' reported the ErrorCode: " + m_iErrorCode.ToString())

                ' True only when the procedure reported zero; failures throw instead.
                Return True

            Catch ex As Exception

                ' The caller sees one exception type; the cause is in InnerException.
                Throw New Exception("clsObjektbezeichnung::Delete::Error occured.", ex)

            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                ' Disposes the command; a locally created connection was already closed just
                ' above.
                .Dispose()
            End Try

        End With

    End Function
#End Region

#Region "SelectOne"
    ''' <summary>
    ''' Loads the record with key m_iObjektbezeichnungnr, copies the first row into the fields and
    ''' also returns the filled table to the caller.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable

        ' Erzeuge SQL-Command-Objekt
        Dim sqlcmdSelectOneCommand As New SqlCommand

        ' Konfiguriere Command
        With sqlcmdSelectOneCommand

            ' Kommando ist eine Stored Procedure
            .CommandText = "dbo.[pr_Objektbezeichnung_SelectOne]"

            ' Setze Typ von Kommando
            .CommandType = CommandType.StoredProcedure

            ' Erzeuge Resultset Tabelle
            Dim sotResultTable As New DataTable("Objektbezeichnung")

            ' Erzeuge Adapter zur Tabelle
            Dim sdaTableAdapter As New SqlDataAdapter(sqlcmdSelectOneCommand)

            ' Set Connection
            .Connection = m_scoMainConnection

            ' The adapter was built on this same command object, so the connection and parameters
            ' set here are the ones Fill uses.
            Try
                ' Fügt Parameter hinzu
                .Parameters.Add(New SqlParameter("@iobjektbezeichnungnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iObjektbezeichnungnr))
                .Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                ' Transaktion
                If (m_bMainConnectionIsCreatedLocal) Then
                    ' Because the connection is opened explicitly, Fill leaves it open afterwards
                    ' and Finally closes it; Fill restores a connection's state only when it
                    ' opened it itself.
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' Joins the pending transaction so the read sees the caller's uncommitted
                        ' changes.
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' SQL Kommando absetzen

                sdaTableAdapter.Fill(sotResultTable)
                ' Errorcode der Stored Procedure zurückholen
                m_iErrorCode = CType(.Parameters("@iErrorCode").Value, SqlInt32)

                ' Hier wird anhand des ErrorCodes entschieden, ob die SP genau das gemacht hat, was
                ' wir uns gedacht haben

                If (Not (m_iErrorCode.Equals(SqlInt32.Zero))) Then Throw New Exception("Stored Procedure 'pr_Objektbezeichnung_SelectOne' reported the ErrorCode: " + m_iErrorCode.ToString())

                ' Wenn alles O.K. ist, dann die Werte in die Instanzvariablen übertragen
                If (sotResultTable.Rows.Count > 0) Then

                    ' Only row 0 is copied; if the table is empty the fields keep their previous
                    ' values and the empty table is still returned. The key column is cast without
                    ' a DBNull check, so a NULL key would throw.
                    m_iObjektbezeichnungnr = CType(sotResultTable.Rows(0)("objektbezeichnungnr"), Integer)
                    ' Each nullable column is tested for DBNull before casting, because CType on
                    ' DBNull fails; for example a NULL mandantnr leaves m_iMandantnr as
                    ' SqlInt32.Null, which a later Update sends back as NULL.
                    If (sotResultTable.Rows(0)("bezeichnunung") Is System.DBNull.Value) Then
                        m_sBezeichnunung = SqlString.Null
                    Else
                        m_sBezeichnunung = CType(sotResultTable.Rows(0)("bezeichnunung"), String)
                    End If

                    If (sotResultTable.Rows(0)("beschreibung") Is System.DBNull.Value) Then
                        m_sBeschreibung = SqlString.Null
                    Else
                        m_sBeschreibung = CType(sotResultTable.Rows(0)("beschreibung"), String)
                    End If

                    If (sotResultTable.Rows(0)("mandantnr") Is System.DBNull.Value) Then
                        m_iMandantnr = SqlInt32.Null
                    Else
                        m_iMandantnr = CType(sotResultTable.Rows(0)("mandantnr"), Integer)
                    End If

                    If (sotResultTable.Rows(0)("aktiv") Is System.DBNull.Value) Then
                        m_bAktiv = SqlBoolean.Null
                    Else
                        m_bAktiv = CType(sotResultTable.Rows(0)("aktiv"), Boolean)
                    End If

                    If (sotResultTable.Rows(0)("erstellt_am") Is System.DBNull.Value) Then
                        m_daErstellt_am = SqlDateTime.Null
                    Else
                        ' The Date value converts implicitly to SqlDateTime; the same pattern
                        ' applies to the Integer and Boolean casts around it.
                        m_daErstellt_am = CType(sotResultTable.Rows(0)("erstellt_am"), Date)
                    End If

                    If (sotResultTable.Rows(0)("mutiert_am") Is System.DBNull.Value) Then
                        m_daMutiert_am = SqlDateTime.Null
                    Else
                        m_daMutiert_am = CType(sotResultTable.Rows(0)("mutiert_am"), Date)
                    End If

                    If (sotResultTable.Rows(0)("mutierer") Is System.DBNull.Value) Then
                        m_iMutierer = SqlInt32.Null
                    Else
                        m_iMutierer = CType(sotResultTable.Rows(0)("mutierer"), Integer)
                    End If

                End If

                ' Returned only after a zero error code, with whatever rows the procedure
                ' produced.
                Return sotResultTable

            Catch ex As Exception

                ' Wrapped like the other operations; neither the fields nor the table are rolled
                ' back on failure.
                Throw New Exception("clsObjektbezeichnung::SelectOne::Error occured.", ex)

            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                .Dispose()
                ' The adapter is disposed in addition to the command, since both were created for
                ' this call.
                sdaTableAdapter.Dispose()
            End Try

        End With

    End Function
#End Region

#Region "SelectAll"
    ''' <summary>
    ''' Returns every row the procedure yields; it binds no record field and changes none, apart
    ''' from m_iErrorCode.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable

        ' Erzeuge SQL-Command-Objekt
        Dim sqlcmdSelectAllCommand As New SqlCommand

        ' Konfiguriere Command
        With sqlcmdSelectAllCommand

            ' Kommando ist eine Stored Procedure
            .CommandText = "dbo.[pr_Objektbezeichnung_SelectAll]"

            ' Setze Typ von Kommando
            .CommandType = CommandType.StoredProcedure

            ' Erzeuge Resultset Tabelle
            Dim sotResultTable As New DataTable("Objektbezeichnung")

            ' Erzeuge Adapter zur Tabelle
            Dim sdaTableAdapter As New SqlDataAdapter(sqlcmdSelectAllCommand)

            ' Set Connection
            .Connection = m_scoMainConnection

            ' Only the error-code output parameter is needed, because the procedure takes no
            ' input.
            Try
                ' Fügt Parameter hinzu
                .Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))

                ' Transaktion
                If (m_bMainConnectionIsCreatedLocal) Then
                    ' Opened here so Fill leaves it open until Finally closes it.
                    m_scoMainConnection.Open()
                Else
                    If (m_cpMainConnectionProvider.bIsTransactionPending) Then
                        ' Reading within the pending transaction makes uncommitted inserts and
                        ' updates from the same transaction visible.
                        .Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' SQL Kommando absetzen

                sdaTableAdapter.Fill(sotResultTable)
                ' Errorcode der Stored Procedure zurückholen
                m_iErrorCode = CType(.Parameters("@iErrorCode").Value, SqlInt32)

                ' Hier wird anhand des ErrorCodes entschieden, ob die SP genau das gemacht hat, was
                ' wir uns gedacht haben

                If (Not (m_iErrorCode.Equals(SqlInt32.Zero))) Then Throw New Exception("Stored Procedure 'pr_Objektbezeichnung_SelectAll' reported the ErrorCode: " + m_iErrorCode.ToString())

                ' The table is returned after the error-code check; callers read rows directly, as
                ' nothing is copied into the fields.
                Return sotResultTable

            Catch ex As Exception

                ' All errors reach the caller wrapped, with the original in InnerException.
                Throw New Exception("clsObjektbezeichnung::SelectAll::Error occured.", ex)

            Finally
                If (m_bMainConnectionIsCreatedLocal) Then
                    m_scoMainConnection.Close()
                End If

                .Dispose()
                ' Both the command and the adapter are released on every path.
                sdaTableAdapter.Dispose()
            End Try

        End With

    End Function
#End Region

#End Region

#Region "Spezifische Funktionen"

#Region "Spezifische Properties"
    ''' <summary>
    ''' The key used by every operation except SelectAll.
    ''' </summary>
    Public Property iObjektbezeichnungnr() As SqlInt32
        Get
            Return m_iObjektbezeichnungnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' Null is refused with ArgumentOutOfRangeException, so once set through this property
            ' the key is always a real number; it can still be Null if never set or loaded.
            If (Value.IsNull) Then Throw New ArgumentOutOfRangeException("iObjektbezeichnungnr", "iObjektbezeichnungnr can't be NULL")
            m_iObjektbezeichnungnr = Value
        End Set
    End Property

    ''' <summary>
    ''' This and the following setters accept Null unchecked; a Null value is sent to the procedures
    ''' as a database NULL.
    ''' </summary>
    Public Property sBezeichnunung() As SqlString
        Get
            Return m_sBezeichnunung
        End Get
        Set(ByVal Value As SqlString)

            m_sBezeichnunung = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; the 50-character VarChar limit applies only when the value is sent.
    ''' </summary>
    Public Property sBeschreibung() As SqlString
        Get
            Return m_sBeschreibung
        End Get
        Set(ByVal Value As SqlString)

            m_sBeschreibung = Value
        End Set
    End Property

    ''' <summary>
    ''' No range or existence check happens here; any value is passed to the procedures as is.
    ''' </summary>
    Public Property iMandantnr() As SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlInt32)

            m_iMandantnr = Value
        End Set
    End Property

    ''' <summary>
    ''' A Null value is distinct from False and is sent as NULL to the bit parameter.
    ''' </summary>
    Public Property bAktiv() As SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As SqlBoolean)

            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' No timestamp is filled in automatically; Insert and Update send exactly what was set here or
    ''' loaded by SelectOne.
    ''' </summary>
    Public Property daErstellt_am() As SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daErstellt_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Like daErstellt_am, Update does not refresh this value; the caller sets it.
    ''' </summary>
    Public Property daMutiert_am() As SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As SqlDateTime)

            m_daMutiert_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent as given with Insert and Update; SelectOne refreshes it from the mutierer column.
    ''' </summary>
    Public Property iMutierer() As SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)

            m_iMutierer = Value
        End Set
    End Property

#End Region

#End Region

End Class
#End Region
End Namespace
