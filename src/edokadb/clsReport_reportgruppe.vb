' Maps one row of the report_reportgruppe table onto typed fields and moves it to and from SQL
' Server through dbo stored procedures, one procedure per operation. Callers set the properties,
' then call Insert, Update or Delete to send the fields as parameters, or call SelectOne to load a
' row back into the same fields. SelectAll and the two SelectAllW...Logic methods return tables
' and leave the fields alone. Every method follows the same steps: build the command, attach the
' inherited main connection (opening it only when it was created locally, otherwise joining the
' provider's pending transaction), run it, read @iErrorCode and throw unless it is 0. Any failure,
' including a non-zero code, is rethrown wrapped in an exception that names the class and the
' method.
Imports System.Data.SqlTypes

Namespace edokaDB
''' <summary>
''' Fields use SqlTypes structures so a database NULL can be held and passed through unchanged. A
''' field that was never assigned keeps the structure's default, which is Null, and is sent to the
''' procedures as NULL.
''' </summary>
Public Class clsReport_reportgruppe
    Inherits clsDBInteractionBase
    Private m_bAktiv As SqlBoolean
    Private m_daErstellt_am As SqlDateTime
    Private m_daMutiert_am As SqlDateTime
    Private m_iReportnr As SqlInt32
    ''' <summary>
    ''' Previous report number. Only UpdateAllWreportnrLogic sends it, alongside m_iReportnr, and
    ''' nothing in this class assigns it except its property setter.
    ''' </summary>
    Private m_iReportnrOld As SqlInt32
    Private m_iMutierer As SqlInt32
    Private m_iReport_gruppenr As SqlInt32
    ''' <summary>
    ''' Previous group number. Only UpdateAllWreport_gruppenrLogic sends it, alongside
    ''' m_iReport_gruppenr, and only its property setter assigns it.
    ''' </summary>
    Private m_iReport_gruppenrOld As SqlInt32
    Private m_iMandantnr As SqlInt32
    ''' <summary>
    ''' Row key. Insert, Update, Delete and SelectOne each send it, SelectOne overwrites it from the
    ''' first returned row, and its property setter refuses Null.
    ''' </summary>
    Private m_iReport_reportgruppenr As SqlInt32
    Private m_sBeschreibung As SqlString
    Private m_sBezeichnung As SqlString


    ''' <returns>true everything is ok otherwise an error was raised</returns>
    Public Overrides Function Insert() As Boolean
        ' Sends every field except the two Old values. The key in @ireport_reportgruppenr comes
        ' from the caller, and only @iErrorCode is read back, so the fields are unchanged after a
        ' successful call.
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_report_reportgruppe_Insert]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection
        Try
            ' The key parameter is declared not nullable and the others nullable. The last
            ' argument is the value. The empty source column and the Proposed row version play no
            ' part, because no data adapter update uses this command.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_reportgruppenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReport_reportgruppenr))

            ' VarChar with size 255: ADO.NET cuts a longer input string to the parameter Size when
            ' sending, so longer text reaches the procedure shortened rather than failing here.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            ' DateTime with precision 23 and scale 3 matches SQL Server datetime. SqlDateTime only
            ' holds dates from 1753 onward, so an earlier date fails when the SqlDateTime is
            ' built, before this method runs.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireportnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_gruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReport_gruppenr))

            ' Output slot for the procedure's status code. Its initial value is whatever
            ' m_iErrorCode held, but only the value that comes back is used.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            ' A locally created connection is opened here and closed in Finally, so each call
            ' stands alone. A connection that comes from the provider is expected to be open
            ' already and is left open afterwards.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                ' A command on a connection with an open local transaction must carry that
                ' transaction or execution throws. So the provider's current transaction is
                ' attached whenever one is pending, and this write then commits or rolls back
                ' together with the caller's other work.
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            ' The returned code is stored in the inherited m_iErrorCode before this test, so
            ' callers can still read it after the wrapped exception. SqlInt32.Equals is false when
            ' one side is Null, so a Null code counts as failure just like any non-zero value.
            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                ' Thrown inside the Try, so the Catch below catches it and it becomes the inner
                ' exception of the method's wrapper.
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_Insert' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            ' True is the only value any of these methods returns; failure shows up only as an
            ' exception.
            Return True
        Catch conExcp As Exception
            ' Unlike the other methods here, Insert appends the inner message to the wrapper text,
            ' so the procedure's error code also appears in the outer message.
            Throw New Exception("clsReport_reportgruppe::Insert::Error occured." & conExcp.Message, conExcp)
        Finally
            ' Runs on success and failure alike. Only a locally created connection is closed; a
            ' provider connection stays open for the provider's further use.
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function


    ''' <returns>true everything is ok otherwise an error was raised</returns>
    Public Overrides Function Update() As Boolean
        ' Sends the same ten fields as Insert, in the same order, to the update procedure. No
        ' field is skipped, so a caller changing one column should first load the row with
        ' SelectOne; otherwise the untouched fields go out as Null.
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_report_reportgruppe_Update]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection
        Try
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_reportgruppenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReport_reportgruppenr))

            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sbezeichnung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBezeichnung))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@sbeschreibung", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 0, 0, "", DataRowVersion.Proposed, m_sBeschreibung))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMandantnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@baktiv", SqlDbType.Bit, 1, ParameterDirection.Input, True, 1, 0, "", DataRowVersion.Proposed, m_bAktiv))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@daerstellt_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daErstellt_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@damutiert_am", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 23, 3, "", DataRowVersion.Proposed, m_daMutiert_am))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iMutierer))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireportnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_gruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReport_gruppenr))

            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_Update' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return True
        Catch conExcp As Exception
            ' This wrapper carries only the method name; the procedure's error code is in the
            ' inner exception's message.
            Throw New Exception("clsReport_reportgruppe::Update::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function


    ''' <returns>true everything is ok otherwise an error was raised</returns>
    Public Function UpdateAllWreportnrLogic() As Boolean
        ' Sends only m_iReportnr and m_iReportnrOld, so set both through their properties before
        ' calling. The key and the other fields are not passed.
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_report_reportgruppe_UpdateAllWreportnrLogic]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection
        Try
            ' The current report number is declared not nullable and the old one nullable, so an
            ' unset Old value is sent as NULL.
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireportnr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReportnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireportnrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportnrOld))

            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_UpdateAllWreportnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return True
        Catch conExcp As Exception
            Throw New Exception("clsReport_reportgruppe::UpdateAllWreportnrLogic::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function
    ''' <returns>true everything is ok otherwise an error was raised</returns>
    Public Function UpdateAllWreport_gruppenrLogic() As Boolean
        ' Same pattern for the group number: only m_iReport_gruppenr and m_iReport_gruppenrOld are
        ' sent, and both should be set beforehand.
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_report_reportgruppe_UpdateAllWreport_gruppenrLogic]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection
        Try
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_gruppenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReport_gruppenr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_gruppenrOld", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReport_gruppenrOld))

            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_UpdateAllWreport_gruppenrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return True
        Catch conExcp As Exception
            Throw New Exception("clsReport_reportgruppe::UpdateAllWreport_gruppenrLogic::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function


    ''' <returns>true everything is ok otherwise an error was raised</returns>
    Public Overrides Function Delete() As Boolean
        ' Sends only the key. The fields keep their values after the call, so the object still
        ' describes the row that was removed.
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.[pr_report_reportgruppe_Delete]"
        cmdToExecute.CommandType = CommandType.StoredProcedure
        cmdToExecute.Connection = m_scoMainConnection
        Try
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_reportgruppenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReport_reportgruppenr))

            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    cmdToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            cmdToExecute.ExecuteNonQuery()

            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_Delete' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return True
        Catch conExcp As Exception
            Throw New Exception("clsReport_reportgruppe::Delete::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            cmdToExecute.Dispose()
        End Try

    End Function


    Public Overrides Function SelectOne() As DataTable
        ' Fills a table from the select-one procedure for the key in m_iReport_reportgruppenr,
        ' then copies the first row into the fields. After it returns, the properties reflect the
        ' stored row, and the same table is also returned to the caller.
        Dim commandToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        commandToExecute.CommandText = "dbo.[pr_report_reportgruppe_SelectOne]"
        commandToExecute.CommandType = CommandType.StoredProcedure
        Dim sDTReturnDatatable As DataTable = New DataTable("report_reportgruppe")
        ' The adapter wraps this command; the connection is attached on the next line, and that
        ' only has to happen before Fill runs.
        Dim sdaSqlDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(commandToExecute)
        commandToExecute.Connection = m_scoMainConnection
        Try

            commandToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_reportgruppenr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Proposed, m_iReport_reportgruppenr))

            commandToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    commandToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            ' Fill reads the whole result set and closes its reader, and SQL Server output
            ' parameters are filled in only after that. That is why @iErrorCode is read after this
            ' line and not before.
            sdaSqlDataAdapter.Fill(sDTReturnDatatable)
            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(commandToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_SelectOne' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            ' With zero rows the fields are left as they were, not cleared, so the empty returned
            ' table is the only sign that the key was not found. If more than one row comes back,
            ' only the first is copied.
            If sDTReturnDatatable.Rows.Count > 0 Then
                ' The key column is converted without a DBNull test, unlike each column below.
                m_iReport_reportgruppenr = New SqlInt32(CInt(sDTReturnDatatable.Rows(0).Item("report_reportgruppenr")))
                ' Each nullable column maps DBNull to the field type's Null and anything else
                ' through a VB conversion. For example, a NULL mandantnr gives m_iMandantnr =
                ' SqlInt32.Null, while 7 gives SqlInt32 7.
                If (sDTReturnDatatable.Rows(0).Item("bezeichnung") Is System.DBNull.Value) Then
                    m_sBezeichnung = SqlTypes.SqlString.Null
                Else
                    m_sBezeichnung = New SqlString(CStr(sDTReturnDatatable.Rows(0).Item("bezeichnung")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("beschreibung") Is System.DBNull.Value) Then
                    m_sBeschreibung = SqlTypes.SqlString.Null
                Else
                    m_sBeschreibung = New SqlString(CStr(sDTReturnDatatable.Rows(0).Item("beschreibung")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("mandantnr") Is System.DBNull.Value) Then
                    m_iMandantnr = SqlInt32.Null
                Else
                    m_iMandantnr = New SqlInt32(CInt(sDTReturnDatatable.Rows(0).Item("mandantnr")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("aktiv") Is System.DBNull.Value) Then
                    m_bAktiv = SqlBoolean.Null
                Else
                    ' A NULL bit becomes SqlBoolean.Null, which stays distinct from False when the
                    ' field is later sent back by Update.
                    m_bAktiv = New SqlBoolean(CBool(sDTReturnDatatable.Rows(0).Item("aktiv")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("erstellt_am") Is System.DBNull.Value) Then
                    m_daErstellt_am = SqlDateTime.Null
                Else
                    ' Wrapping the value in SqlDateTime rounds it to SQL Server datetime precision
                    ' of 1/300 second, matching what the column itself stores.
                    m_daErstellt_am = New SqlDateTime(CDate(sDTReturnDatatable.Rows(0).Item("erstellt_am")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("mutiert_am") Is System.DBNull.Value) Then
                    m_daMutiert_am = SqlDateTime.Null
                Else
                    m_daMutiert_am = New SqlDateTime(CDate(sDTReturnDatatable.Rows(0).Item("mutiert_am")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("mutierer") Is System.DBNull.Value) Then
                    m_iMutierer = SqlInt32.Null
                Else
                    m_iMutierer = New SqlInt32(CInt(sDTReturnDatatable.Rows(0).Item("mutierer")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("reportnr") Is System.DBNull.Value) Then
                    m_iReportnr = SqlInt32.Null
                Else
                    m_iReportnr = New SqlInt32(CInt(sDTReturnDatatable.Rows(0).Item("reportnr")))
                End If
                If (sDTReturnDatatable.Rows(0).Item("report_gruppenr") Is System.DBNull.Value) Then
                    m_iReport_gruppenr = SqlInt32.Null
                Else
                    m_iReport_gruppenr = New SqlInt32(CInt(sDTReturnDatatable.Rows(0).Item("report_gruppenr")))
                End If

            End If

            ' The caller gets the same table whose first row was just copied into the fields;
            ' changing the table later does not affect the fields.
            Return sDTReturnDatatable
        Catch conExcp As Exception
            Throw New Exception("clsReport_reportgruppe::SelectOne::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            ' Both the command and the adapter are disposed here whether Fill succeeded or threw.
            commandToExecute.Dispose()
            sdaSqlDataAdapter.Dispose()
        End Try

    End Function


    Public Overrides Function SelectAll() As DataTable
        ' Returns every row the select-all procedure yields, in a table named report_reportgruppe.
        ' Only m_iErrorCode is written; the row fields are neither read nor changed.
        Dim commandToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        commandToExecute.CommandText = "dbo.[pr_report_reportgruppe_SelectAll]"
        commandToExecute.CommandType = CommandType.StoredProcedure
        Dim sDTReturnDatatable As DataTable = New DataTable("report_reportgruppe")
        Dim sdaSqlDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(commandToExecute)
        commandToExecute.Connection = m_scoMainConnection
        Try

            commandToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    commandToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            sdaSqlDataAdapter.Fill(sDTReturnDatatable)
            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(commandToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_SelectAll' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If
            Return sDTReturnDatatable
        Catch conExcp As Exception
            Throw New Exception("clsReport_reportgruppe::SelectAll::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            commandToExecute.Dispose()
            sdaSqlDataAdapter.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Filters by m_iReportnr alone. The parameter is nullable, so an unset report number is sent
    ''' as NULL. Returned rows are not copied into the fields.
    ''' </summary>
    Public Function SelectAllWreportnrLogic() As DataTable
        Dim commandToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        commandToExecute.CommandText = "dbo.[pr_report_reportgruppe_SelectAllWreportnrLogic]"
        commandToExecute.CommandType = CommandType.StoredProcedure
        Dim sDTReturnDatatable As DataTable = New DataTable("report_reportgruppe")
        Dim sdaSqlDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(commandToExecute)
        commandToExecute.Connection = m_scoMainConnection
        Try
            commandToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireportnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReportnr))

            commandToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    commandToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            sdaSqlDataAdapter.Fill(sDTReturnDatatable)
            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(commandToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_SelectAllWreportnrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return sDTReturnDatatable
        Catch conExcp As Exception
            Throw New Exception("clsReport_reportgruppe::SelectAllWreportnrLogic::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            commandToExecute.Dispose()
            sdaSqlDataAdapter.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Filters by m_iReport_gruppenr alone, sent as NULL when unset. Like SelectAllWreportnrLogic,
    ''' it returns the table without touching the fields.
    ''' </summary>
    Public Function SelectAllWreport_gruppenrLogic() As DataTable
        Dim commandToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        commandToExecute.CommandText = "dbo.[pr_report_reportgruppe_SelectAllWreport_gruppenrLogic]"
        commandToExecute.CommandType = CommandType.StoredProcedure
        Dim sDTReturnDatatable As DataTable = New DataTable("report_reportgruppe")
        Dim sdaSqlDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(commandToExecute)
        commandToExecute.Connection = m_scoMainConnection
        Try
            commandToExecute.Parameters.Add(New SqlClient.SqlParameter("@ireport_gruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, m_iReport_gruppenr))

            commandToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, m_iErrorCode))
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending Then
                    commandToExecute.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
                End If
            End If
            sdaSqlDataAdapter.Fill(sDTReturnDatatable)
            ' Retrieve the values of the output parameters.

            Me.m_iErrorCode = New SqlInt32(CType(commandToExecute.Parameters("@iErrorCode").Value, SqlInt32))

            If Not m_iErrorCode.Equals(New SqlInt32(0)) Then
                Throw New Exception("Stored Procedure 'pr_report_reportgruppe_SelectAllWreport_gruppenrLogic' reported the ErrorCode: " & m_iErrorCode.ToString())
            End If

            Return sDTReturnDatatable
        Catch conExcp As Exception
            Throw New Exception("clsReport_reportgruppe::SelectAllWreport_gruppenrLogic::Error occured.", conExcp)
        Finally
            If m_bMainConnectionIsCreatedLocal Then
                m_scoMainConnection.Close()
            End If
            commandToExecute.Dispose()
            sdaSqlDataAdapter.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' The only setter with a check: a Null value raises ArgumentOutOfRangeException before the
    ''' field changes. The key can therefore be Null only if it was never set here and no row was
    ''' loaded.
    ''' </summary>
    Public Property iReport_reportgruppenr() As SqlInt32
        Get
            Return m_iReport_reportgruppenr
        End Get
        Set(ByVal Value As SqlInt32)
            Dim myValue As SqlInt32
            myValue = Value
            If myValue.IsNull Then
                Throw New ArgumentOutOfRangeException("iReport_reportgruppenr", "iReport_reportgruppenr can't be NULL")
            End If
            m_iReport_reportgruppenr = Value
        End Set
    End Property
    ''' <summary>
    ''' This setter and those below store values as given, with no length, range or null check.
    ''' Limits show up only when the value is sent as a parameter.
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
    ''' <summary>
    ''' Passed to Insert and Update as a plain column value. SelectOne refreshes it, and no method
    ''' filters on it.
    ''' </summary>
    Public Property iMandantnr() As SqlInt32
        Get
            Return m_iMandantnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMandantnr = Value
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
    ''' <summary>
    ''' Sent as supplied by both Insert and Update. Nothing in this class fills in a creation or
    ''' change time itself, so the caller or the procedure must supply it.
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
    ''' Sent by Insert and Update like the other columns; no method in this class derives it.
    ''' </summary>
    Public Property iMutierer() As SqlInt32
        Get
            Return m_iMutierer
        End Get
        Set(ByVal Value As SqlInt32)
            m_iMutierer = Value
        End Set
    End Property
    ''' <summary>
    ''' Used as a column value by Insert and Update, as the filter in SelectAllWreportnrLogic, and
    ''' as the current value in UpdateAllWreportnrLogic.
    ''' </summary>
    Public Property iReportnr() As SqlInt32
        Get
            Return m_iReportnr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iReportnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only by UpdateAllWreportnrLogic. SelectOne never fills it, so it keeps whatever the
    ''' caller last set.
    ''' </summary>
    Public Property iReportnrOld() As SqlInt32
        Get
            Return m_iReportnrOld
        End Get
        Set(ByVal Value As SqlInt32)
            m_iReportnrOld = Value
        End Set
    End Property
    ''' <summary>
    ''' Used as a column value by Insert and Update, as the filter in
    ''' SelectAllWreport_gruppenrLogic, and as the current value in UpdateAllWreport_gruppenrLogic.
    ''' </summary>
    Public Property iReport_gruppenr() As SqlInt32
        Get
            Return m_iReport_gruppenr
        End Get
        Set(ByVal Value As SqlInt32)
            m_iReport_gruppenr = Value
        End Set
    End Property
    ''' <summary>
    ''' Read only by UpdateAllWreport_gruppenrLogic and never loaded from the database, so it must
    ''' be set explicitly before that call.
    ''' </summary>
    Public Property iReport_gruppenrOld() As SqlInt32
        Get
            Return m_iReport_gruppenrOld
        End Get
        Set(ByVal Value As SqlInt32)
            m_iReport_gruppenrOld = Value
        End Set
    End Property
End Class 'clsReport_reportgruppe
End Namespace
