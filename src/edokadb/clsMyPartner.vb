Imports EDOKALib.EDOKALibDatabasefunctions
Imports EDOKALib.DatabaseFunctions.CPvSQL
Imports EDOKALib.EDOKALibHelpFunctions

Namespace edokadb
''' <summary>
''' Each method runs one stored procedure on the shared Globals.conn connection and closes that
''' connection in Finally, even if it was already open before the call, so callers must not expect
''' it to stay open.
''' </summary>
Public Class clsMyPartner

    ''' <summary>
    ''' Each call builds its own command and adapter and returns a new DataTable that the caller
    ''' owns. Calls share nothing but the connection from Globals.conn.
    ''' </summary>
    Public Function search_partner(ByVal query As String, ByVal anzahl As String, ByVal fnkt As Integer) As DataTable
        Dim scoDBCommand As New SqlClient.SqlCommand
        ' The searched table is fixed here; search_doppelte_partner lets the caller choose it.
        Dim tabelle As String = "dbo.partner"
        scoDBCommand.CommandText = "dbo.[sp_partner_search]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        ' The name "partner" only labels the DataTable in memory. The columns and rows come from
        ' whatever the procedure selects.
        Dim dtDatensatz As New DataTable("partner")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = Globals.conn.scoDBConnection
        Try
            ' The isNullable, precision, scale, source column and row version arguments only
            ' matter when an adapter writes rows back. For this read, only the type, size,
            ' direction and value are used.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@query", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, query))
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@table", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, tabelle))
            ' anzahl is sent as text of at most 10 characters, so a longer string is cut to its
            ' first 10 characters before it reaches the procedure.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@anz", SqlDbType.VarChar, 10, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, anzahl))
            ' fnkt is converted to text and limited to one character, so only 0 to 9 arrive whole.
            ' For example, 12 would be sent as "1".
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.VarChar, 1, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, fnkt))

            ' Checking State first avoids the exception Open throws on a connection that is
            ' already open.
            If scoDBCommand.Connection.State <> ConnectionState.Open Then scoDBCommand.Connection.Open()

            ' Fill opens a reader on the already open connection, so the Finally close is what
            ' releases the connection.
            arsDBAdapter.Fill(dtDatensatz)

            ' Returning from inside Try still runs the Finally, so the connection is closed before
            ' the caller gets the table. The table itself is not disposed and stays usable.
            Return dtDatensatz
        Catch ex As System.Exception
            ' The original exception is kept as the inner exception, so the procedure's error text
            ' survives the wrap.
            Throw New Exception("clsMyPartner::sp_partner_search::" & "Error occured." & ex.Message, ex)
        Finally
            ' Close does nothing on a connection that never opened, for example when adding a
            ' parameter failed, so this line works on every path out of the Try.
            scoDBCommand.Connection.Close()
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Runs the same procedure as search_partner, but the caller names the table and the count and
    ''' function code are fixed. The result therefore depends on how the procedure handles code 4
    ''' for the given table.
    ''' </summary>
    Public Function search_doppelte_partner(ByVal query As String, ByVal table As String, ByVal fnkt As Integer) As DataTable
        Dim scoDBCommand As New SqlClient.SqlCommand
        scoDBCommand.CommandText = "dbo.[sp_partner_search]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        Dim dtDatensatz As New DataTable("partner")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = Globals.conn.scoDBConnection
        Try
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@query", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, query))
            ' The table name travels as a parameter value, not as part of the command text, and
            ' like @query it is cut to 255 characters.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@table", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, table))
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@anz", SqlDbType.VarChar, 10, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
            ' search_partner sends the same request only when its caller passes fnkt 4 and anzahl
            ' "0" and the wanted table is dbo.partner.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.VarChar, 1, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 4))
            If scoDBCommand.Connection.State <> ConnectionState.Open Then scoDBCommand.Connection.Open()

            arsDBAdapter.Fill(dtDatensatz)

            Return dtDatensatz
        Catch ex As System.Exception
            ' The message uses the same prefix as in search_partner, so the text alone does not
            ' tell which of the two methods failed.
            Throw New Exception("clsMyPartner::sp_partner_search::" & "Error occured." & ex.Message, ex)
        Finally
            scoDBCommand.Connection.Close()
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' If the procedure's select matches nothing, Fill leaves the table with no rows and raises no
    ''' exception, so callers must check Rows.Count.
    ''' </summary>
    Public Function Partner_Detail(ByVal nrpar00 As String) As DataTable
        Dim scoDBCommand As New SqlClient.SqlCommand
        Dim tabelle As String = "dbo.partner"
        scoDBCommand.CommandText = "dbo.[sp_partner_detail]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        Dim dtDatensatz As New DataTable("partner")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = Globals.conn.scoDBConnection
        Try
            ' nrpar00 is converted to Int only when the command runs. Non-numeric text fails
            ' inside Fill and comes back wrapped as an exception.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            If scoDBCommand.Connection.State <> ConnectionState.Open Then scoDBCommand.Connection.Open()

            arsDBAdapter.Fill(dtDatensatz)

            Return dtDatensatz
        Catch ex As System.Exception
            Throw New Exception("clsMyPartner::sp_partner_detail::" & "Error occured." & ex.Message, ex)
        Finally
            scoDBCommand.Connection.Close()
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same shape as Partner_Detail, with only the procedure name changed. The result table is also
    ''' named "partner", so adding it to a DataSet next to a Partner_Detail result would clash
    ''' unless one is renamed.
    ''' </summary>
    Public Function Partner_zus_Adressen(ByVal nrpar00 As String) As DataTable
        Dim scoDBCommand As New SqlClient.SqlCommand
        Dim tabelle As String = "dbo.partner"
        scoDBCommand.CommandText = "dbo.[sp_partner_zus_adressen]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        Dim dtDatensatz As New DataTable("partner")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = Globals.conn.scoDBConnection
        Try
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            If scoDBCommand.Connection.State <> ConnectionState.Open Then scoDBCommand.Connection.Open()

            arsDBAdapter.Fill(dtDatensatz)

            Return dtDatensatz
        Catch ex As System.Exception
            Throw New Exception("clsMyPartner::sp_partner_detail::" & "Error occured." & ex.Message, ex)
        Finally
            scoDBCommand.Connection.Close()
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for sp_partner_vv. Every column comes from the procedure's own select, so this
    ''' method does not depend on the layout of any table.
    ''' </summary>
    Public Function Partner_VV(ByVal nrpar00 As String) As DataTable
        Dim scoDBCommand As New SqlClient.SqlCommand
        Dim tabelle As String = "dbo.partner"
        scoDBCommand.CommandText = "dbo.[sp_partner_vv]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        Dim dtDatensatz As New DataTable("partner")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = Globals.conn.scoDBConnection
        Try
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            If scoDBCommand.Connection.State <> ConnectionState.Open Then scoDBCommand.Connection.Open()

            arsDBAdapter.Fill(dtDatensatz)

            Return dtDatensatz
        Catch ex As System.Exception
            Throw New Exception("clsMyPartner::sp_partner_vv::" & "Error occured." & ex.Message, ex)
        Finally
            scoDBCommand.Connection.Close()
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Any failure returns an empty string instead of throwing. This includes a NULL output value,
    ''' which cannot be converted to String, so callers cannot tell a missing date from an error.
    ''' </summary>
    Public Function Partner_Gebdat(ByVal nrpar00 As String) As String
        Dim scoDBCommand As New SqlClient.SqlCommand
        Dim tabelle As String = "dbo.partner"
        scoDBCommand.CommandText = "dbo.[sp_partner_gebdat]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        ' The table only receives rows the procedure may select alongside its output. The method
        ' itself returns just @gebdat.
        Dim dtDatensatz As New DataTable("partner")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = Globals.conn.scoDBConnection
        Try
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            ' For an output VarChar the size limits what the procedure can hand back, so a value
            ' longer than 255 characters arrives cut. The "" given here is not sent because the
            ' direction is Output.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@gebdat", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            If scoDBCommand.Connection.State <> ConnectionState.Open Then scoDBCommand.Connection.Open()

            ' The output parameter is only filled once Fill has read the result and closed its
            ' reader, so Value must be read after this call.
            arsDBAdapter.Fill(dtDatensatz)
            ' Value comes back as Object and is converted to String on return. The Return
            ' expression is evaluated before the Finally closes the connection, and the parameter
            ' keeps its value after the command is disposed.
            Return scoDBCommand.Parameters("@gebdat").Value
        Catch ex As System.Exception
            ' The exception is dropped without being wrapped, so nothing of the cause reaches the
            ' caller or any log.
            Return ""
        Finally
            scoDBCommand.Connection.Close()
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
        End Try
    End Function

    Public Function Partner_Betreuer(ByVal nrpar00 As String) As String
        Dim scoDBCommand As New SqlClient.SqlCommand
        Dim tabelle As String = "dbo.partner"
        scoDBCommand.CommandText = "dbo.[sp_partner_betreuer]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        Dim dtDatensatz As New DataTable("partner")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = Globals.conn.scoDBConnection
        Try
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            ' Like @gebdat, the output is capped at 255 characters, and the initial "" is not
            ' sent.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@betreuer", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            If scoDBCommand.Connection.State <> ConnectionState.Open Then scoDBCommand.Connection.Open()

            arsDBAdapter.Fill(dtDatensatz)
            ' Unlike Partner_Gebdat, errors here propagate to the caller. A NULL @betreuer also
            ' ends in the Catch.
            Return scoDBCommand.Parameters("@betreuer").Value
        Catch ex As System.Exception
            ' A NULL @betreuer arrives here as a failed conversion to String and is wrapped like
            ' any database error. The original exception stays available as InnerException.
            Throw New Exception("clsMyPartner::sp_partner_vv::" & "Error occured." & ex.Message, ex)
        Finally
            scoDBCommand.Connection.Close()
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
            ' Only the output parameter is returned, so the filled table can be disposed here.
            dtDatensatz.Dispose()
        End Try
    End Function

End Class
End Namespace
