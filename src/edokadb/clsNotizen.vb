' Maps one row of the notes table to typed fields and moves it to and from SQL Server through the
' dbo.pr_notizen_* stored procedures. Every data method follows the same path: it builds a
' SqlCommand from the current field values and binds it to the inherited main connection. It opens
' and closes that connection itself only when the base class marks it as created locally;
' otherwise it joins the provider's pending transaction. It then executes the command, copies the
' @iErrorCode output into m_iErrorCode, and throws when that code is not zero. Callers assign the
' properties first and then call a data method; SelectOne also writes the first returned row back
' into the same fields.
Option Strict On
Option Explicit On 
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElneVex.EDOKAController
Namespace edokadb
''' <summary>
''' Each instance holds one note's column values in SqlTypes fields, so database NULL can be
''' represented as the type's Null value. Insert, Update and Delete override the base class's data
''' operations; the two Wdokumentid methods are extra entry points specific to this table.
''' </summary>
Public Class clsNotizen
    Inherits clsDBInteractionBase
#Region "Klassenvariablen"
    ''' <summary>
    ''' Sent as a Bit parameter; SelectOne sets it to SqlBoolean.Null when the column comes back as
    ''' DBNull.
    ''' </summary>
    Private m_bAktiv As System.Data.SqlTypes.SqlBoolean
    Private m_daErstellt_am As System.Data.SqlTypes.SqlDateTime
    Private m_daMutiert_am As System.Data.SqlTypes.SqlDateTime
    Private m_iMutierer As System.Data.SqlTypes.SqlInt32
    Private m_iMandantnr As System.Data.SqlTypes.SqlInt32
    ''' <summary>
    ''' Key used by Insert, Update, Delete and SelectOne; the iNotiznr setter refuses Null, so a
    ''' value assigned through the property is always a real number.
    ''' </summary>
    Private m_iNotiznr As System.Data.SqlTypes.SqlInt32
    ''' <summary>
    ''' Serves as an ordinary column value for Insert and Update, and as the input for both
    ''' Wdokumentid procedures; the parameters cap it at 22 characters.
    ''' </summary>
    Private m_sDokumentid As System.Data.SqlTypes.SqlString
    Private m_sDokumentidOld As System.Data.SqlTypes.SqlString
    Private m_sNotiz As System.Data.SqlTypes.SqlString
    Private m_sBetreff As System.Data.SqlTypes.SqlString
#End Region

    ''' <summary>
    ''' Leaves all connection setup to the base constructor; no field is given a value here.
    ''' </summary>
    Public Sub New()
        MyBase.New()       
    End Sub

    Public Overrides Function Insert() As Boolean
        Dim scmInsertNotizen As New SqlCommand
        scmInsertNotizen.CommandText = "dbo.[pr_notizen_Insert]"
        scmInsertNotizen.CommandType = CommandType.StoredProcedure
        scmInsertNotizen.Connection = m_scoMainConnection

        Try
            ' Precision 10 and scale 0 match a SQL int; a Null SqlInt32 in the field is sent as
            ' SQL NULL, not as zero.
            scmInsertNotizen.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            ' For VarChar parameters the Size argument caps how much of the value is sent, so 22
            ' here, 50 for betreff and 2048 for notiz are the longest strings that reach the
            ' server intact.
            scmInsertNotizen.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDokumentid))
            scmInsertNotizen.Parameters.Add(New SqlParameter("@sbetreff", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBetreff))
            scmInsertNotizen.Parameters.Add(New SqlParameter("@snotiz", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sNotiz))
            scmInsertNotizen.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            scmInsertNotizen.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            ' Precision 23 and scale 3 are the SQL datetime format with milliseconds; both date
            ' fields use the same declaration.
            scmInsertNotizen.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            scmInsertNotizen.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            scmInsertNotizen.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            ' Declared as Output, so the m_iErrorCode value passed in is not sent; only the value
            ' the procedure writes is read back after execution.
            scmInsertNotizen.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            ' When the base class created the connection, this method owns its lifetime and must
            ' open it here. A shared connection is expected to be open already.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                ' With a shared connection inside a pending local transaction, SqlClient rejects a
                ' command whose Transaction property is unset. Attaching the provider's
                ' transaction lets the insert commit or roll back together with the caller's other
                ' work.
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmInsertNotizen.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            scmInsertNotizen.ExecuteNonQuery()
            ' The cast expects the output value back as SqlInt32. If the procedure leaves the
            ' parameter NULL, the CInt conversion throws SqlNullValueException, which the Catch
            ' below wraps like any other failure.
            m_iErrorCode = New SqlInt32(CInt(CType(scmInsertNotizen.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32)))

            ' Any nonzero code counts as failure. For example, a code of 5 yields a message ending
            ' in "ErrorCode: 5", and the Catch below immediately wraps it.
            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_notizen_Insert' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return True

        Catch ex As Exception
            ' Every exception, including the error-code exception thrown just above, becomes the
            ' InnerException of a new one that names class and method. Callers must look at
            ' InnerException for the real cause.
            Throw New Exception("clsNotizen::Insert::Error occured.", ex)

        Finally
            ' Closes only a locally created connection. A provider-owned connection stays open so
            ' later commands in the same transaction can use it.
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            scmInsertNotizen.Dispose()
        End Try
    End Function

    Public Overrides Function Update() As Boolean
        Dim scmUpdateNotizen As New SqlCommand
        scmUpdateNotizen.CommandText = "dbo.[pr_notizen_Update]"
        scmUpdateNotizen.CommandType = CommandType.StoredProcedure
        scmUpdateNotizen.Connection = m_scoMainConnection

        Try
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDokumentid))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@sbetreff", SqlDbType.VarChar, 50, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sBetreff))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@snotiz", SqlDbType.VarChar, 2048, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sNotiz))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMandantnr))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, CType(1, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_bAktiv))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daErstellt_am))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, CType(23, Byte), CType(3, Byte), "", DataRowVersion.Proposed, m_daMutiert_am))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iMutierer))
            scmUpdateNotizen.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmUpdateNotizen.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Open, transaction, execute, error-code check and wrapping follow the same order as
            ' Insert; changing one method's pattern without the others makes their transaction
            ' behaviour differ.
            scmUpdateNotizen.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CInt(CType(scmUpdateNotizen.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_notizen_Update' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return True

        Catch ex As Exception
            Throw New Exception("clsNotizen::Update::Error occured.", ex)

        Finally
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            scmUpdateNotizen.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends only m_sDokumentid and m_sDokumentidOld to pr_notizen_UpdateAllWdokumentidLogic, so
    ''' both must be set through their properties before the call. The note number and the other
    ''' fields are ignored here.
    ''' </summary>
    Public Function UpdateAllWdokumentidLogic() As Boolean
        Dim scmUpdateAllWdokumentidLogic As New SqlCommand
        scmUpdateAllWdokumentidLogic.CommandText = "dbo.[pr_notizen_UpdateAllWdokumentidLogic]"
        scmUpdateAllWdokumentidLogic.CommandType = CommandType.StoredProcedure
        scmUpdateAllWdokumentidLogic.Connection = m_scoMainConnection

        Try
            ' This is the one parameter flagged non-nullable in this method, but the flag does not
            ' stop a Null field from being sent.
            scmUpdateAllWdokumentidLogic.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDokumentid))
            scmUpdateAllWdokumentidLogic.Parameters.Add(New SqlParameter("@sdokumentidOld", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDokumentidOld))
            scmUpdateAllWdokumentidLogic.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 22, ParameterDirection.Output, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmUpdateAllWdokumentidLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Returns True only after the procedure reports code 0; any other code throws through
            ' the same wrapping as the other methods.
            scmUpdateAllWdokumentidLogic.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CInt(CType(scmUpdateAllWdokumentidLogic.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32)))


            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_notizen_UpdateAllWdokumentidLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return True

        Catch ex As Exception
            Throw New Exception("clsNotizen::UpdateAllWdokumentidLogic::Error occured.", ex)

        Finally
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            scmUpdateAllWdokumentidLogic.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Needs only m_iNotiznr; all other fields are neither sent nor cleared, so the object still
    ''' holds the deleted row's values afterwards.
    ''' </summary>
    Public Overrides Function Delete() As Boolean
        Dim scmDeleteNotizen As New SqlCommand
        scmDeleteNotizen.CommandText = "dbo.[pr_notizen_Delete]"
        scmDeleteNotizen.CommandType = CommandType.StoredProcedure
        scmDeleteNotizen.Connection = m_scoMainConnection

        Try
            scmDeleteNotizen.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            scmDeleteNotizen.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmDeleteNotizen.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            scmDeleteNotizen.ExecuteNonQuery()
            m_iErrorCode = New SqlInt32(CInt(CType(scmDeleteNotizen.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_notizen_Delete' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return True

        Catch ex As Exception
            Throw New Exception("clsNotizen::Delete::Error occured.", ex)

        Finally
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            scmDeleteNotizen.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Runs pr_notizen_SelectOne through a SqlDataAdapter and returns the filled table. If at least
    ''' one row arrives, it also copies the first row into the fields, so a later Update resends
    ''' exactly what was read.
    ''' </summary>
    Public Overrides Function SelectOne() As System.Data.DataTable
        Dim scmSelectOneNotizen As New SqlCommand
        scmSelectOneNotizen.CommandText = "dbo.[pr_notizen_SelectOne]"
        scmSelectOneNotizen.CommandType = CommandType.StoredProcedure
        Dim dtbReturnTable As New DataTable("notizen")
        ' The adapter takes the command before the connection is set; this works because the
        ' adapter holds a reference to the same command object, which gets its connection on the
        ' next line.
        Dim sdaSelectOneNotizen As New SqlDataAdapter(scmSelectOneNotizen)
        scmSelectOneNotizen.Connection = m_scoMainConnection

        Try
            scmSelectOneNotizen.Parameters.Add(New SqlParameter("@inotiznr", SqlDbType.Int, 4, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iNotiznr))
            scmSelectOneNotizen.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmSelectOneNotizen.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' The output parameter is read only after Fill, because SqlClient fills output values
            ' once the result reader is closed, and Fill closes it before returning.
            sdaSelectOneNotizen.Fill(dtbReturnTable)
            m_iErrorCode = New SqlInt32(CInt(CType(scmSelectOneNotizen.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_notizen_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            ' When no rows come back, the fields keep whatever they held before and the empty
            ' table is still returned. Rows after the first are ignored for the fields but remain
            ' in the returned table.
            If dtbReturnTable.Rows.Count > 0 Then
                ' The result must contain columns named notiznr, dokumentid, betreff, notiz,
                ' mandantnr, aktiv, erstellt_am, mutiert_am and mutierer; a missing name makes the
                ' row indexer throw, and the exception is wrapped below.
                m_iNotiznr = CInt(dtbReturnTable.Rows(0)("notiznr"))
                ' Each nullable column is tested against DBNull first, because CStr, CInt, CBool
                ' or CDate on DBNull would throw. A NULL column therefore becomes the matching
                ' SqlTypes Null value instead.
                If (dtbReturnTable.Rows(0)("dokumentid") Is System.DBNull.Value) Then
                    m_sDokumentid = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sDokumentid = CStr(dtbReturnTable.Rows(0)("dokumentid"))
                End If
                If (dtbReturnTable.Rows(0)("betreff") Is System.DBNull.Value) Then
                    m_sBetreff = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sBetreff = CStr(dtbReturnTable.Rows(0)("betreff"))
                End If
                If (dtbReturnTable.Rows(0)("notiz") Is System.DBNull.Value) Then
                    m_sNotiz = System.Data.SqlTypes.SqlString.Null
                Else
                    m_sNotiz = CStr(dtbReturnTable.Rows(0)("notiz"))
                End If
                If (dtbReturnTable.Rows(0)("mandantnr") Is System.DBNull.Value) Then
                    m_iMandantnr = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMandantnr = CInt(dtbReturnTable.Rows(0)("mandantnr"))
                End If
                If (dtbReturnTable.Rows(0)("aktiv") Is System.DBNull.Value) Then
                    m_bAktiv = System.Data.SqlTypes.SqlBoolean.Null
                Else
                    m_bAktiv = CBool(dtbReturnTable.Rows(0)("aktiv"))
                End If
                If (dtbReturnTable.Rows(0)("erstellt_am") Is System.DBNull.Value) Then
                    m_daErstellt_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daErstellt_am = CDate(dtbReturnTable.Rows(0)("erstellt_am"))
                End If
                If (dtbReturnTable.Rows(0)("mutiert_am") Is System.DBNull.Value) Then
                    m_daMutiert_am = System.Data.SqlTypes.SqlDateTime.Null
                Else
                    m_daMutiert_am = CDate(dtbReturnTable.Rows(0)("mutiert_am"))
                End If
                If (dtbReturnTable.Rows(0)("mutierer") Is System.DBNull.Value) Then
                    m_iMutierer = System.Data.SqlTypes.SqlInt32.Null
                Else
                    m_iMutierer = CInt(dtbReturnTable.Rows(0)("mutierer"))
                End If
            End If
            ' The returned table is the same data the fields were just loaded from, so callers may
            ' use either the table or the properties.
            Return dtbReturnTable
        Catch ex As Exception
            Throw New Exception("clsNotizen::SelectOne::Error occured.", ex)

        Finally
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            scmSelectOneNotizen.Dispose()
            ' The adapter is disposed together with the command; the returned DataTable does not
            ' depend on either, so it stays usable after both are gone.
            sdaSelectOneNotizen.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Passes only the output error code and returns every row pr_notizen_SelectAll yields. No
    ''' field is read or written, so calling it leaves the object's current row values unchanged.
    ''' </summary>
    Public Overrides Function SelectAll() As System.Data.DataTable
        Dim scmSelectAllNotizen As New SqlCommand
        scmSelectAllNotizen.CommandText = "dbo.[pr_notizen_SelectAll]"
        scmSelectAllNotizen.CommandType = CommandType.StoredProcedure
        Dim dtbReturnTable As New DataTable("notizen")
        Dim sdaSelectAllNotizen As New SqlDataAdapter(scmSelectAllNotizen)
        scmSelectAllNotizen.Connection = m_scoMainConnection

        Try
            scmSelectAllNotizen.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmSelectAllNotizen.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Fill runs on the connection prepared above. When the connection was created locally
            ' it is already open, so the Finally block, not Fill, is what closes it.
            sdaSelectAllNotizen.Fill(dtbReturnTable)
            m_iErrorCode = New SqlInt32(CInt(CType(scmSelectAllNotizen.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_notizen_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return dtbReturnTable
        Catch ex As Exception
            Throw New Exception("clsNotizen::SelectAll::Error occured.", ex)

        Finally
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            scmSelectAllNotizen.Dispose()
            sdaSelectAllNotizen.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends m_sDokumentid to pr_notizen_SelectAllWdokumentidLogic and returns the rows it yields.
    ''' Unlike SelectOne, it copies nothing back into the fields, so the object's current values are
    ''' kept.
    ''' </summary>
    Public Function SelectAllWdokumentidLogic() As System.Data.DataTable
        Dim scmSelectAllWdokumentidLogic As New SqlCommand
        scmSelectAllWdokumentidLogic.CommandText = "dbo.[pr_notizen_SelectAllWdokumentidLogic]"
        scmSelectAllWdokumentidLogic.CommandType = CommandType.StoredProcedure
        Dim dtbReturnTable As New DataTable("notizen")
        Dim sdaSelectAllWdokumentidLogic As New SqlDataAdapter(scmSelectAllWdokumentidLogic)
        scmSelectAllWdokumentidLogic.Connection = m_scoMainConnection

        Try
            scmSelectAllWdokumentidLogic.Parameters.Add(New SqlParameter("@sdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_sDokumentid))
            scmSelectAllWdokumentidLogic.Parameters.Add(New SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(0, Byte), CType(0, Byte), "", DataRowVersion.Proposed, m_iErrorCode))
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then
                    scmSelectAllWdokumentidLogic.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' As in the other select methods, Fill must finish before @iErrorCode is read; reading
            ' it earlier would give no value yet.
            sdaSelectAllWdokumentidLogic.Fill(dtbReturnTable)
            m_iErrorCode = New SqlInt32(CInt(CType(scmSelectAllWdokumentidLogic.Parameters("@iErrorCode").Value, System.Data.SqlTypes.SqlInt32)))

            If Not (m_iErrorCode.Equals(New SqlInt32(0))) Then
                Throw New Exception("Stored Procedure 'pr_notizen_SelectAllWdokumentidLogic' reported the ErrorCode: " & m_iErrorCode.ToString)
            End If
            Return dtbReturnTable
        Catch ex As Exception
            Throw New Exception("clsNotizen::SelectAllWdokumentidLogic::Error occured.", ex)

        Finally
            If (m_bMainConnectionIsCreatedLocal = True) Then
                m_scoMainConnection.Close()
            End If
            scmSelectAllWdokumentidLogic.Dispose()
            sdaSelectAllWdokumentidLogic.Dispose()
        End Try
    End Function

#Region "Eigenschaften klsNotizen"
    ''' <summary>
    ''' This is the only property that rejects Null. Assigning SqlInt32.Null throws
    ''' ArgumentOutOfRangeException and leaves the previous number in place.
    ''' </summary>
    Public Property iNotiznr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iNotiznr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            ' The check runs before the assignment, so a rejected value never reaches m_iNotiznr.
            If Value.IsNull = True Then
                Throw New System.ArgumentOutOfRangeException("iNotiznr", "iNotiznr can't be NULL")
            End If
            m_iNotiznr = Value
        End Set
    End Property

    Public Property sDokumentid() As System.Data.SqlTypes.SqlString
        Get
            Return m_sDokumentid
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            m_sDokumentid = Value
        End Set
    End Property

    ''' <summary>
    ''' Set this before UpdateAllWdokumentidLogic, which is the only reader of the backing field.
    ''' </summary>
    Public Property sDokumentidOld() As System.Data.SqlTypes.SqlString
        Get
            Return m_sDokumentidOld
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            m_sDokumentidOld = Value
        End Set
    End Property

    ''' <summary>
    ''' Values longer than 50 characters are cut to the parameter size when Insert or Update sends
    ''' them.
    ''' </summary>
    Public Property sBetreff() As System.Data.SqlTypes.SqlString
        Get
            Return m_sBetreff
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            m_sBetreff = Value
        End Set
    End Property

    ''' <summary>
    ''' Values longer than 2048 characters are cut to the parameter size when Insert or Update sends
    ''' them.
    ''' </summary>
    Public Property sNotiz() As System.Data.SqlTypes.SqlString
        Get
            Return m_sNotiz
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlString)
            m_sNotiz = Value
        End Set
    End Property

    Public Property iMandantnr() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iMandantnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Carries the three-state SqlBoolean, so Null is distinct from False when it is sent as the
    ''' Bit parameter.
    ''' </summary>
    Public Property bAktiv() As System.Data.SqlTypes.SqlBoolean
        Get
            Return m_bAktiv
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlBoolean)
            m_bAktiv = Value
        End Set
    End Property

    ''' <summary>
    ''' SelectOne overwrites this from the erstellt_am column, so a value set before SelectOne is
    ''' lost when a row is found.
    ''' </summary>
    Public Property daErstellt_am() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daErstellt_am
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            m_daErstellt_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Written by SelectOne from mutiert_am and sent unchanged by Update; nothing in this class
    ''' fills in the current time.
    ''' </summary>
    Public Property daMutiert_am() As System.Data.SqlTypes.SqlDateTime
        Get
            Return m_daMutiert_am
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlDateTime)
            m_daMutiert_am = Value
        End Set
    End Property

    ''' <summary>
    ''' Like every other setter here except iNotiznr, it stores the value as given, including Null.
    ''' </summary>
    Public Property iMutierer() As System.Data.SqlTypes.SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As System.Data.SqlTypes.SqlInt32)
            m_iMutierer = Value
        End Set
    End Property

#End Region

End Class
End Namespace
