' Maps one row of edex_sb_notizen to typed fields and moves it to and from SQL Server through five
' stored procedures. Each public method builds a stored-procedure command on the inherited main
' connection, binds the fields as parameters, runs it, reads the @iErrorCode output and throws
' when that code is nonzero. Every failure is wrapped in an exception naming the class and method.
' Insert copies the @inotiznr output into the note-number field, while Update, Delete and
' SelectOne need that number set beforehand. The connection is opened and closed here only when
' the base class marks it as locally created; otherwise the command joins the provider's pending
' transaction, if one exists.
Option Explicit On 
Option Strict On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace edokadb
''' <summary>
''' Fields are SqlTypes so each column can carry NULL in both directions. SelectOne fills them from
''' the database, the properties let callers set them, and Insert and Update send them back as
''' parameters.
''' </summary>
Public Class clsEdex_sb_notizen
    Inherits clsDBInteractionBase

    ''' <summary>
    ''' Null in any of these fields is passed unchanged as a parameter value, so Insert and Update
    ''' write a database NULL for that column.
    ''' </summary>
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iMutierer As SqlInt32
    Private m_iMandantnr As SqlInt32
    Private m_iSerienbriefnr As SqlInt32
    ''' <summary>
    ''' Row key: sent as input by Update, Delete and SelectOne and filled from the output parameter
    ''' by Insert. The property setter refuses Null, so once set through the property it always
    ''' holds a number.
    ''' </summary>
    Private m_iNotiznr As SqlInt32
    Private m_sNotiz As SqlString
    Private m_sBetreff As SqlString

    ''' <summary>
    ''' Creates a new row from the current field values and returns True on success. On return
    ''' m_iNotiznr holds the note number the procedure reported. Any failure surfaces as an
    ''' exception, so the method never returns False.
    ''' </summary>
    Public Overrides Function Insert() As Boolean
        Dim cmdToExecute As SqlCommand = New SqlCommand
        Const sCOMMANDTEXT As String = "dbo.[pr_edex_sb_notizen_Insert]"

        cmdToExecute.CommandText = sCOMMANDTEXT
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try


            ' Arguments after the name are type, size, direction, nullable flag, precision, scale,
            ' source column, row version and value. Integers use precision 10, scale 0; DateTime
            ' uses 23 and 3, matching SQL Server's datetime. The source column and row version are
            ' irrelevant here because the command is executed directly, not through an adapter
            ' update.
            cmdToExecute.Parameters.Add(New SqlParameter("@iserienbriefnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSerienbriefnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@sbetreff", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBetreff))
            cmdToExecute.Parameters.Add(New SqlParameter("@snotiz", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sNotiz))
            cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            ' Direction Output: the value passed here is not sent, and the procedure fills the
            ' parameter during ExecuteNonQuery.
            cmdToExecute.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            ' A locally created connection is opened for this single call. A provider-owned
            ' connection is assumed open already, and the command must be given the pending
            ' transaction, or SqlClient rejects it while that transaction is active on the
            ' connection.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()
            ' The output comes back as a SqlInt32 because the parameter was created with a
            ' SqlInt32 value, hence the cast. If the procedure leaves it NULL, converting to
            ' Integer throws SqlNullValueException, which the Catch below wraps like any other
            ' failure.
            m_iNotiznr = New SqlInt32(CType(CType(cmdToExecute.Parameters("@inotiznr").Value, SqlInt32), Integer))
            m_iErrorCode = New SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32), Integer))

            ' A nonzero code means the procedure itself reported failure even though no SQL
            ' exception occurred; for example, a code of 5 throws with the text ending in 5.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edex_sb_notizen_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True

        Catch exc As Exception
            ' This also catches the error-code exception thrown just above. The caller therefore
            ' sees this generic message, with the procedure's message or the SqlClient error as
            ' InnerException.
            Throw New Exception("clsEdex_sb_notizen::Insert::Error occured.", exc)
        Finally
            ' Runs on success and on failure. Only a connection this object opened is closed here;
            ' a provider's connection stays open so its transaction can continue.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Overwrites the row identified by m_iNotiznr with every field value, including Null fields,
    ''' which clear the column. The row is not reread afterwards, so the fields stay as the caller
    ''' set them.
    ''' </summary>
    Public Overrides Function Update() As Boolean
        Dim cmdToExecute As SqlCommand = New SqlCommand
        Const sCOMMANDTEXT As String = "dbo.[pr_edex_sb_notizen_Update]"

        cmdToExecute.CommandText = sCOMMANDTEXT
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try


            ' The key is the only input marked non-nullable; it must be set, typically through
            ' iNotiznr or a previous Insert or SelectOne.
            cmdToExecute.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iserienbriefnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iSerienbriefnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@sbetreff", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBetreff))
            cmdToExecute.Parameters.Add(New SqlParameter("@snotiz", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sNotiz))
            cmdToExecute.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()
            ' Same contract as Insert: a NULL code throws during conversion and a nonzero code
            ' throws below, both wrapped by the Catch.
            m_iErrorCode = New SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32), Integer))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edex_sb_notizen_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True

        Catch exc As Exception
            Throw New Exception("clsEdex_sb_notizen::Update::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Removes the row whose number is in m_iNotiznr. The fields keep their values afterwards, so a
    ''' following Insert would recreate the row with the number the procedure reports.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim cmdToExecute As SqlCommand = New SqlCommand
        Const sCOMMANDTEXT As String = "dbo.[pr_edex_sb_notizen_Delete]"

        cmdToExecute.CommandText = sCOMMANDTEXT
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection

        Try


            ' Only the key and the error code are passed; no other field affects the delete.
            cmdToExecute.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32), Integer))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edex_sb_notizen_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return True

        Catch exc As Exception
            Throw New Exception("clsEdex_sb_notizen::Delete::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Loads the row for m_iNotiznr, copies its columns into the fields and returns the filled
    ''' table as well. Column names read below must match what the procedure returns, or the row
    ''' indexer throws and the error is wrapped.
    ''' </summary>
    Public Overrides Function SelectOne() As DataTable
        Dim cmdToExecute As SqlCommand = New SqlCommand
        Const sCOMMANDTEXT As String = "dbo.[pr_edex_sb_notizen_SelectOne]"
        ' The table is named after the database table so callers that merge results into a DataSet
        ' get a predictable table name.
        Dim rValue As New DataTable("edex_sb_notizen")
        ' The adapter wraps the same command object, so the parameters and transaction set below
        ' apply to Fill.
        Dim aDapter As New SqlDataAdapter(cmdToExecute)

        cmdToExecute.CommandText = sCOMMANDTEXT
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection
        Try


            cmdToExecute.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Fill runs the procedure and reads its whole result set; output parameters such as
            ' @iErrorCode are only readable after that result set has been consumed, which is why
            ' the code reads them after Fill.
            aDapter.Fill(rValue)
            m_iErrorCode = New SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32), Integer))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edex_sb_notizen_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            ' With no matching row the table is returned empty and no field is changed, so the
            ' fields still hold whatever they held before the call; no exception signals a missing
            ' row.
            If rValue.Rows.Count > 0 Then
                ' notiznr is converted without a DBNull check, as it is the key; every column
                ' after it maps DBNull to the matching SqlType Null and anything else to a wrapped
                ' value.
                m_iNotiznr = New SqlInt32(CType(rValue.Rows(0)("notiznr"), Integer))
                If rValue.Rows(0)("serienbriefnr") Is DBNull.Value Then
                    m_iSerienbriefnr = SqlInt32.Null
                Else
                    m_iSerienbriefnr = New SqlInt32(CType(rValue.Rows(0)("serienbriefnr"), Integer))
                End If
                If rValue.Rows(0)("betreff") Is DBNull.Value Then
                    m_sBetreff = SqlString.Null
                Else
                    m_sBetreff = New SqlString(CType(rValue.Rows(0)("betreff"), String))
                End If
                If rValue.Rows(0)("notiz") Is DBNull.Value Then
                    m_sNotiz = SqlString.Null
                Else
                    m_sNotiz = New SqlString(CType(rValue.Rows(0)("notiz"), String))
                End If
                If rValue.Rows(0)("mandantnr") Is DBNull.Value Then
                    m_iMandantnr = SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CType(rValue.Rows(0)("mandantnr"), Integer))
                End If
                If rValue.Rows(0)("aktiv") Is DBNull.Value Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    m_bAktiv = New SqlBoolean(CType(rValue.Rows(0)("aktiv"), Boolean))
                End If
                If rValue.Rows(0)("erstellt_am") Is DBNull.Value Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    ' SqlDateTime accepts only the SQL datetime range, so a value before 1753
                    ' would throw here and be wrapped by the Catch.
                    m_daErstellt_am = New SqlDateTime(CType(rValue.Rows(0)("erstellt_am"), Date))
                End If
                If rValue.Rows(0)("mutiert_am") Is DBNull.Value Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlDateTime(CType(rValue.Rows(0)("mutiert_am"), Date))
                End If
                If rValue.Rows(0)("mutierer") Is DBNull.Value Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CType(rValue.Rows(0)("mutierer"), Integer))
                End If

            End If

            Return rValue

        Catch exc As Exception
            Throw New Exception("clsEdex_sb_notizen::SelectOne::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
            ' Both the command and adapter are disposed in every case; the returned DataTable is
            ' independent of them and remains usable.
            aDapter.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Returns every row the procedure yields as a table; unlike SelectOne it leaves all fields
    ''' untouched, so it can be called on an object holding unsaved values.
    ''' </summary>
    Public Overrides Function SelectAll() As DataTable
        Dim cmdToExecute As SqlCommand = New SqlCommand
        Const sCOMMANDTEXT As String = "dbo.[pr_edex_sb_notizen_SelectAll]"
        Dim rValue As New DataTable("edex_sb_notizen")
        Dim aDapter As New SqlDataAdapter(cmdToExecute)

        cmdToExecute.CommandText = sCOMMANDTEXT
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection
        Try


            ' The error code is the only parameter, so the set of rows is decided entirely by the
            ' procedure.
            cmdToExecute.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))

            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            aDapter.Fill(rValue)
            ' Checked only after all rows are loaded; on a nonzero code the loaded rows are
            ' discarded and the exception propagates.
            m_iErrorCode = New SqlInt32(CType(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32), Integer))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_edex_sb_notizen_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If

            Return rValue

        Catch exc As Exception
            Throw New Exception("clsEdex_sb_notizen::SelectAll::Error occured.", exc)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
            aDapter.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Key used by Update, Delete and SelectOne.
    ''' </summary>
    Public Property iNotiznr() As SqlInt32
        Get
            Return m_iNotiznr
        End Get
        Set(ByVal value As SqlInt32)
            ' Null is rejected here because those three methods send the key as a non-nullable
            ' input; Insert is the only path that assigns the key without this check.
            If value.IsNull Then
                Throw New ArgumentOutOfRangeException("iNotiznr", "iNotiznr can't be NULL")
            End If
            m_iNotiznr = value
        End Set
    End Property

    ''' <summary>
    ''' Setters from here on accept Null without checks; a Null value becomes a database NULL on the
    ''' next Insert or Update.
    ''' </summary>
    Public Property iSerienbriefnr() As SqlInt32
        Get
            Return m_iSerienbriefnr
        End Get
        Set(ByVal Value As SqlInt32)


            m_iSerienbriefnr = Value

        End Set
    End Property

    Public Property sBetreff() As SqlString
        Get
            Return m_sBetreff
        End Get
        Set(ByVal Value As SqlString)


            m_sBetreff = Value

        End Set
    End Property

    Public Property sNotiz() As SqlString
        Get
            Return m_sNotiz
        End Get
        Set(ByVal Value As SqlString)


            m_sNotiz = Value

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
    ''' A Null flag is sent as a NULL bit rather than False, so callers wanting False must set it
    ''' explicitly.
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
    ''' Neither date is filled automatically by this class; both are sent exactly as set, so a
    ''' caller that leaves them Null stores NULL unless the procedure supplies a value.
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

    ''' <summary>
    ''' Sent with Update and Insert like the other fields; this class never sets it itself.
    ''' </summary>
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
