' Holds one row's column values in SqlTypes fields and moves them to and from SQL Server through
' five stored procedures named pr_Dokumentart_*. Callers set the values through the properties and
' then call Insert, Update or Delete, which send the fields as parameters. SelectOne sends only
' the key and copies the first returned row back into the fields, while SelectAll returns every
' row without touching them. Every method uses the inherited connection, ownership flag,
' connection provider and error-code field: it opens and closes the connection only when that
' connection was created locally, and otherwise joins the provider's pending transaction. A
' nonzero error code from a procedure, like any other failure, leaves the method as a wrapped
' exception.
Option Strict On
Option Explicit On 
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Namespace edokadb
''' <summary>
''' Overrides the base class's Insert, Update, Delete, SelectOne and SelectAll, so code holding a
''' clsDBInteractionBase reaches these procedures through those calls.
''' </summary>
Public Class clsDokumentart
    Inherits clsDBInteractionBase

#Region " Member Variables "

    ''' <summary>
    ''' Each field is a SqlTypes value so that it can hold SQL NULL; a field never assigned stays at
    ''' its default, which is Null. Insert and Update send all thirteen as parameters, and SelectOne
    ''' overwrites them from the first result row.
    ''' </summary>
    Private m_iDokumentartnr As SqlInt32
    Private m_sBezeichnung As SqlString
    Private m_iParentid As SqlInt32
    Private m_iSort As SqlInt32
    Private m_iImageindex As SqlInt32
    Private m_iImageindexopen As SqlInt32
    Private m_sBeschreibung As SqlString
    Private m_iMandantnr As SqlInt32
    Private m_iSprache As SqlInt32
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32

#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Sends every field, the key included, to pr_Dokumentart_Insert. The key is an input, so
    ''' nothing but the error code is read back. Returns True on success and never False, because
    ''' every failure leaves as an exception.
    ''' </summary>
    Public Overrides Function Insert() As Boolean

        'invokes dbo.[pr_Dokumentart_Insert] stored procedure

        Dim c As New SqlCommand

        'set command name
        c.CommandText = "dbo.[pr_Dokumentart_Insert]"
        ' StoredProcedure makes SqlClient treat CommandText as a procedure name and bind the
        ' parameters below by name.
        c.CommandType = CommandType.StoredProcedure
        c.Connection = m_scoMainConnection

        Try
            ' Arguments are name, type, size, direction, isNullable, precision, scale, source
            ' column, row version and value. The key alone is marked not nullable; the
            ' iDokumentartnr property setter is where a Null key is rejected.
            c.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentartnr))
            c.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung))
            c.Parameters.Add(New SqlParameter("@iparentid", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParentid))
            c.Parameters.Add(New SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSort))
            c.Parameters.Add(New SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindex))
            c.Parameters.Add(New SqlParameter("@iimageindexopen", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindexopen))
            c.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBeschreibung))
            c.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            c.Parameters.Add(New SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSprache))
            ' A Bit parameter takes the SqlBoolean field, and a Null field is sent as SQL NULL.
            c.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            ' Precision 23 and scale 3 match SQL Server's datetime format with milliseconds.
            c.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            c.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            c.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            ' The output parameter is seeded with the current m_iErrorCode; the procedure's value
            ' replaces it after execution.
            c.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is owned by this object, so it is opened here and
            ' closed in Finally. A provider's connection is not opened here, and ExecuteNonQuery
            ' requires it to be open already.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                ' SqlClient refuses to run a command on a connection with an active transaction
                ' unless the command's Transaction is set, so the pending transaction is attached
                ' here.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    c.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' The affected-row count is ignored; success is judged only by the error code.
            c.ExecuteNonQuery()
            ' The output value is read as SqlInt32 and rewrapped, so m_iErrorCode keeps the
            ' procedure's code for callers after the method ends.
            m_iErrorCode = New SqlInt32(CType(CType(c.Parameters("@iErrorCode").Value, SqlInt32), Integer))


            ' Any nonzero code counts as failure. A code of 0 reaches Return True, while a code of
            ' 5 throws with the text ending "reported the ErrorCode: 5".
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                ' This throw sits inside Try, so the Catch below catches it and wraps it again,
                ' keeping it as InnerException.
                Throw New Exception("Stored Procedure 'pr_Dokumentart_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return CType(True, Boolean)
        Catch ex As Exception
            ' Unlike the other methods, this one appends the inner message. For code 5 the text
            ' becomes "clsDokumentart::Insert::Error occured.Stored Procedure
            ' 'pr_Dokumentart_Insert' reported the ErrorCode: 5".
            Throw New Exception("clsDokumentart::Insert::Error occured." & ex.Message, ex)
        Finally
            ' Runs after success and after failure alike. Only an owned connection is closed; a
            ' provider's connection is left as it was.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            ' The command is disposed last, after the connection has been closed.
            c.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as Insert and passes the same thirteen values plus the error code to
    ''' pr_Dokumentart_Update. It too returns True or throws.
    ''' </summary>
    Public Overrides Function Update() As Boolean

        'invokes dbo.[pr_Dokumentart_Update] stored procedure

        Dim c As New SqlCommand

        'set command name
        c.CommandText = "dbo.[pr_Dokumentart_Update]"
        c.CommandType = CommandType.StoredProcedure
        c.Connection = m_scoMainConnection

        Try
            ' As in Insert, the key is passed as a plain input alongside every other field.
            c.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentartnr))
            c.Parameters.Add(New SqlParameter("@sbezeichnung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBezeichnung))
            c.Parameters.Add(New SqlParameter("@iparentid", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iParentid))
            c.Parameters.Add(New SqlParameter("@isort", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSort))
            c.Parameters.Add(New SqlParameter("@iimageindex", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindex))
            c.Parameters.Add(New SqlParameter("@iimageindexopen", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iImageindexopen))
            c.Parameters.Add(New SqlParameter("@sbeschreibung", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBeschreibung))
            c.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            c.Parameters.Add(New SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSprache))
            c.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            c.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            c.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            c.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            c.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    c.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            c.ExecuteNonQuery()
            ' The code is read back exactly as in Insert, and any nonzero value fails the call.
            m_iErrorCode = New SqlInt32(CType(CType(c.Parameters("@iErrorCode").Value, SqlInt32), Integer))


            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_Dokumentart_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return CType(True, Boolean)
        Catch ex As Exception
            ' Only the fixed text goes into this message; the procedure's error text is reachable
            ' through InnerException.
            Throw New Exception("clsDokumentart::Update::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            c.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends only the key and the error-code output to pr_Dokumentart_Delete. The other fields are
    ''' neither sent nor cleared, so they still hold their last values afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean

        'invokes dbo.[pr_Dokumentart_Delete] stored procedure

        Dim c As New SqlCommand

        'set command name
        c.CommandText = "dbo.[pr_Dokumentart_Delete]"
        c.CommandType = CommandType.StoredProcedure
        c.Connection = m_scoMainConnection

        Try
            ' A key never set through the property is still Null here and is sent as SQL NULL.
            c.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentartnr))
            c.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    c.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            c.ExecuteNonQuery()
            ' A nonzero code is handled as in Insert: it throws, and the Catch below wraps the
            ' exception.
            m_iErrorCode = New SqlInt32(CType(CType(c.Parameters("@iErrorCode").Value, SqlInt32), Integer))


            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_Dokumentart_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return CType(True, Boolean)
        Catch ex As Exception
            Throw New Exception("clsDokumentart::Delete::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            c.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Looks up one row by key, copies the first result row into the fields, and returns the whole
    ''' filled table.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable

        'invokes dbo.[pr_Dokumentart_SelectOne] stored procedure.

        Dim c As New SqlCommand
        Dim dt As New DataTable("Dokumentart")
        ' The adapter is built over the command before the command is configured. It holds the
        ' command object itself, so the text, connection and parameters set later still apply when
        ' Fill runs.
        Dim da As New SqlDataAdapter(c)

        'set command name
        c.CommandText = "dbo.[pr_Dokumentart_SelectOne]"
        c.CommandType = CommandType.StoredProcedure
        c.Connection = m_scoMainConnection

        Try
            ' Only the key goes in; every other field is overwritten from the result when a row
            ' comes back.
            c.Parameters.Add(New SqlParameter("@idokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iDokumentartnr))
            c.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    c.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Fill runs the procedure and loads every result row into dt. The output parameter is
            ' read only afterwards, because output values arrive once the results have been
            ' consumed.
            da.Fill(dt)
            m_iErrorCode = New SqlInt32(CType(CType(c.Parameters("@iErrorCode").Value, SqlInt32), Integer))
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_Dokumentart_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            Else
                ' With zero rows the fields keep their previous values and an empty table is
                ' returned. With several rows only row 0 is copied, but all rows stay in the
                ' returned table.
                If dt.Rows.Count > 0 Then
                    ' The key column is converted without a DBNull check, unlike every column
                    ' below it.
                    m_iDokumentartnr = New SqlInt32(CType(dt.Rows(0)("dokumentartnr"), Integer))

                    ' Each nullable column follows the same pattern: DBNull becomes the typed
                    ' Null, and any other value is cast and wrapped. A parentid of DBNull leaves
                    ' m_iParentid.IsNull True, while a parentid of 7 gives SqlInt32 7.
                    If dt.Rows(0)("bezeichnung") Is System.DBNull.Value Then
                        m_sBezeichnung = SqlString.Null
                    Else
                        m_sBezeichnung = New SqlString(CType(dt.Rows(0)("bezeichnung"), String))
                    End If

                    If dt.Rows(0)("parentid") Is System.DBNull.Value Then
                        m_iParentid = SqlInt32.Null
                    Else
                        m_iParentid = New SqlInt32(CType(dt.Rows(0)("parentid"), Integer))
                    End If

                    If dt.Rows(0)("sort") Is System.DBNull.Value Then
                        m_iSort = SqlInt32.Null
                    Else
                        m_iSort = New SqlInt32(CType(dt.Rows(0)("sort"), Integer))
                    End If

                    If dt.Rows(0)("imageindex") Is System.DBNull.Value Then
                        m_iImageindex = SqlInt32.Null
                    Else
                        m_iImageindex = New SqlInt32(CType(dt.Rows(0)("imageindex"), Integer))
                    End If

                    If dt.Rows(0)("imageindexopen") Is System.DBNull.Value Then
                        m_iImageindexopen = SqlInt32.Null
                    Else
                        m_iImageindexopen = New SqlInt32(CType(dt.Rows(0)("imageindexopen"), Integer))
                    End If

                    If dt.Rows(0)("beschreibung") Is System.DBNull.Value Then
                        m_sBeschreibung = SqlString.Null
                    Else
                        m_sBeschreibung = New SqlString(CType(dt.Rows(0)("beschreibung"), String))
                    End If

                    If dt.Rows(0)("mandantnr") Is System.DBNull.Value Then
                        m_iMandantnr = SqlInt32.Null
                    Else
                        m_iMandantnr = New SqlInt32(CType(dt.Rows(0)("mandantnr"), Integer))
                    End If

                    If dt.Rows(0)("sprache") Is System.DBNull.Value Then
                        m_iSprache = SqlInt32.Null
                    Else
                        m_iSprache = New SqlInt32(CType(dt.Rows(0)("sprache"), Integer))
                    End If

                    If dt.Rows(0)("aktiv") Is System.DBNull.Value Then
                        m_bAktiv = SqlBoolean.Null
                    Else
                        ' aktiv is cast to Boolean before it is wrapped, so the column's value
                        ' must convert to Boolean.
                        m_bAktiv = New SqlBoolean(CType(dt.Rows(0)("aktiv"), Boolean))
                    End If

                    If dt.Rows(0)("erstellt_am") Is System.DBNull.Value Then
                        m_daErstellt_am = SqlDateTime.Null
                    Else
                        ' Dates are cast to Date and wrapped in SqlDateTime, so the field keeps
                        ' the value the column held.
                        m_daErstellt_am = New SqlDateTime(CType(dt.Rows(0)("erstellt_am"), Date))
                    End If

                    If dt.Rows(0)("mutiert_am") Is System.DBNull.Value Then
                        m_daMutiert_am = SqlDateTime.Null
                    Else
                        m_daMutiert_am = New SqlDateTime(CType(dt.Rows(0)("mutiert_am"), Date))
                    End If

                    If dt.Rows(0)("mutierer") Is System.DBNull.Value Then
                        m_iMutierer = SqlInt32.Null
                    Else
                        m_iMutierer = New SqlInt32(CType(dt.Rows(0)("mutierer"), Integer))
                    End If

                End If
            End If
            ' Return runs inside Try, so Finally still closes an owned connection and disposes the
            ' command and adapter.
            Return dt
        Catch ex As Exception
            Throw New Exception("clsDokumentart::SelectOne::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            c.Dispose()
            ' The adapter is disposed after the command that it wraps.
            da.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns every row that pr_Dokumentart_SelectAll produces, or an empty table when there are
    ''' none. Only m_iErrorCode changes here; the row fields are left untouched.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable

        'invokes dbo.[pr_Dokumentart_SelectAll] stored procedure.

        Dim c As New SqlCommand
        Dim dt As New DataTable("Dokumentart")
        Dim da As New SqlDataAdapter(c)

        'set command name
        c.CommandText = "dbo.[pr_Dokumentart_SelectAll]"
        c.CommandType = CommandType.StoredProcedure
        c.Connection = m_scoMainConnection

        Try
            ' The error code is the only parameter, since this procedure takes no input.
            c.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    c.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Fill loads all rows before the error code is read, for the same reason as in
            ' SelectOne.
            da.Fill(dt)
            m_iErrorCode = New SqlInt32(CType(CType(c.Parameters("@iErrorCode").Value, SqlInt32), Integer))
            If m_iErrorCode.Equals(New SqlInt32(0)) = False Then
                Throw New Exception("Stored Procedure 'pr_Dokumentart_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return dt
        Catch ex As Exception
            Throw New Exception("clsDokumentart::SelectAll::Error occured.", ex)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            c.Dispose()
            da.Dispose()
        End Try
    End Function

#End Region

#Region " Public Properties"

    ''' <summary>
    ''' The key property is the only one with a validating setter. A field never set is still Null
    ''' by default, so Update, Delete and SelectOne need this property set first to send a real key.
    ''' </summary>
    Public Property iDokumentartnr() As SqlInt32
        Get
            Return m_iDokumentartnr
        End Get
        Set(ByVal Value As SqlInt32)
            ' IsNull is checked rather than the value, so any non-null integer, 0 or negative
            ' included, is accepted.
            If Value.IsNull = True Then
                Throw New ArgumentOutOfRangeException("iDokumentartnr", "iDokumentartnr can't be NULL")
            Else
                m_iDokumentartnr = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter and every one after it accept Null without checks; Insert and Update then send a
    ''' Null field as SQL NULL.
    ''' </summary>
    Public Property sBezeichnung() As SqlString
        Get
            Return m_sBezeichnung
        End Get
        Set(ByVal Value As SqlString)
            m_sBezeichnung = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing checks the value against other rows; it is passed to the procedures as given.
    ''' </summary>
    Public Property iParentid() As SqlInt32
        Get
            Return m_iParentid
        End Get
        Set(ByVal Value As SqlInt32)
            m_iParentid = Value
        End Set
    End Property

    Public Property iSort() As SqlInt32
        Get
            Return m_iSort
        End Get
        Set(ByVal Value As SqlInt32)
            m_iSort = Value
        End Set
    End Property

    Public Property iImageindex() As SqlInt32
        Get
            Return m_iImageindex
        End Get
        Set(ByVal Value As SqlInt32)
            m_iImageindex = Value
        End Set
    End Property

    Public Property iImageindexopen() As SqlInt32
        Get
            Return m_iImageindexopen
        End Get
        Set(ByVal Value As SqlInt32)
            m_iImageindexopen = Value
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

    Public Property iMandantnr() As SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    Public Property iSprache() As SqlInt32
        Get
            Return m_iSprache
        End Get
        Set(ByVal Value As SqlInt32)
            m_iSprache = Value
        End Set
    End Property

    ''' <summary>
    ''' SqlBoolean has three states (True, False and Null), and all three are stored and sent
    ''' unchanged.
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
    ''' SqlDateTime can only hold values in SQL Server's datetime range, so an out-of-range date
    ''' fails when the caller builds the SqlDateTime, before this setter runs.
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
    ''' Nothing here fills this value automatically; Insert and Update send whatever the caller last
    ''' set.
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
    ''' Like every property except iDokumentartnr, this one stores the value as given, and the next
    ''' Insert or Update sends it.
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

End Class
End Namespace
