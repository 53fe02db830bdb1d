' Writes the document being edited back to SQL Server through stored procedures and reads two
' result sets back into DataTables. Each save method walks one in-memory table and runs its
' procedure once per row, tagging every row with the form's DokumentID and, for most tables, the
' user and client numbers from Globals. All the commands share Globals.conn.scoDBConnection. The
' save methods open it and close it around every row, so it must be closed whenever one of them is
' called. The two Fill-based readers leave the connection in the state they found it.
' Status_History compares the combo box selections with the saved status and responsible person,
' then writes status history rows and messages through Statushandling.
Imports EDOKALib.Common
Imports EDOKALib.Common.Methoden

Partial Public Class frmDokumentbearbeitungBC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the procedure for the current DokumentID and the given indextyp and returns whatever
    ''' rows it yields. SqlDataAdapter.Fill opens the shared connection only if it is closed and
    ''' restores that state afterwards, so this method works both inside and outside an open
    ''' connection.
    ''' </summary>
    Public Function Notfallimport_COLD_Index_Sichern(ByVal indextyp As Integer) As DataTable

        ' Erstellen neues SQL Kommando
        Dim scmCommand As New SqlClient.SqlCommand

        ' Definieren des StoredProcedure Namen für die Werte des Coldindex
        scmCommand.CommandText = "dbo.SP_Notfallimport_coldindex"

        ' Setzen des CommandType als StoredProcedure
        scmCommand.CommandType = CommandType.StoredProcedure

        ' Erstellen neuer DataTable, um Ergebnis zu hinterlegen
        Dim dtblInhalt As New DataTable

        ' Erstellen neuen SQL DataAdapter
        Dim sdtAdapter As New SqlClient.SqlDataAdapter(scmCommand)

        ' Setzen der Connection für das Kommando
        scmCommand.Connection = Globals.conn.scoDBConnection
        ' The parameters are added inside the Try, so any failure while building them or filling
        ' the table comes out wrapped with the procedure name.
        Try
            ' Parameter für SP hinzufügen

            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
            ' Every parameter in this file uses the same ten-argument constructor: name, type,
            ' size, direction, nullable, precision, scale, source column, row version and value.
            ' Only the name, type, size and value matter for a direct call like this one.
            scmCommand.Parameters.Add(New SqlClient.SqlParameter("@indextyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, indextyp))

            ' Fuellen der DataTable
            sdtAdapter.Fill(dtblInhalt)

            ' Rückgabewert auf DataTable setzen
            Return dtblInhalt

        Catch ex As Exception

            ' Ausgabe Fehlermeldung
            Throw New Exception("Dokumenterstellung::Generic_Select::" & scmCommand.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            ' Finally runs after the Return value is taken. Disposing the command and adapter does
            ' not affect the returned DataTable, which holds its own rows.
            scmCommand.Dispose()
            sdtAdapter.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Saves the field values in DataSet1's first table. Only rows whose cold_indexfeld is 0 or
    ''' DBNull are sent; DBNull is first rewritten to 0 in the table itself. For example, a row with
    ''' DBNull gets 0 and is saved, while a row with 3 is skipped.
    ''' </summary>
    Public Sub Dokumentwerte_Sichern()
        Dim dtblInhalt As DataTable = DataSet1.Tables(0)

        For i = 0 To dtblInhalt.Rows.Count - 1
            ' This normalisation changes the data bound to the form, not just the value sent, and
            ' it keeps the comparison below from ever seeing DBNull.
            If dtblInhalt.Rows(i)("cold_indexfeld") Is DBNull.Value Then
                dtblInhalt.Rows(i)("cold_indexfeld") = 0
            End If
            If dtblInhalt.Rows(i)("cold_indexfeld") = 0 Then
                ' Erstellen neues SQL Kommando
                Dim scmCommand As New SqlClient.SqlCommand

                ' Definieren des StoredProcedure Namen
                scmCommand.CommandText = "dbo.SP_Dokument_Information_Wert"

                ' Setzen des CommandType als StoredProcedure
                scmCommand.CommandType = CommandType.StoredProcedure

                ' Setzen der Connection für das Kommando
                scmCommand.Connection = Globals.conn.scoDBConnection

                ' Open sits outside the Try. If it throws, for instance because the connection is
                ' already open, the exception leaves unwrapped and the Finally below does not run
                ' for this row.
                scmCommand.Connection.Open()
                Try
                    ' Parameter für SP hinzufügen

                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    ' vorlagenfeldnr and feldwert are passed straight from the row. A DBNull value
                    ' reaches the procedure as SQL NULL.
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@vorlagenfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dtblInhalt.Rows(i)("vorlagenfeldnr")))
                    ' For VarChar the Size of 8000 caps how many characters are transmitted.
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 8000, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dtblInhalt.Rows(i)("feldwert")))

                    ' Each row is its own call with no surrounding transaction, so rows saved
                    ' before a failing row stay written.
                    scmCommand.ExecuteNonQuery()

                Catch ex As Exception

                    ' Ausgabe Fehlermeldung
                    Throw New Exception("Dokument_Information_Wert::" & scmCommand.CommandText & "::Error occured." & ex.Message, ex)

                Finally
                    ' Closing after every row is what lets the next iteration's Open succeed on
                    ' the shared connection.
                    scmCommand.Connection.Close()
                    scmCommand.Dispose()
                End Try
            End If
        Next
        dtblInhalt.Dispose()

    End Sub
    ''' <summary>
    ''' Sends every row of Notizen, changed or not, with its number, subject, text, active flag,
    ''' modifier and creator as stored in the row. An empty table makes no call and never touches
    ''' the connection.
    ''' </summary>
    Public Sub Notizen_Sichern()

        ' The loop bound is read once. Rows added to Notizen during the loop are not saved in this
        ' pass.
        For i = 0 To Notizen.Rows.Count - 1

            ' Erstellen neues SQL Kommando
            Dim scmCommand As New SqlClient.SqlCommand

            ' Definieren des StoredProcedure Namen
            scmCommand.CommandText = "dbo.SP_Dokument_Notizen"

            ' Setzen des CommandType als StoredProcedure
            scmCommand.CommandType = CommandType.StoredProcedure

            ' Setzen der Connection für das Kommando
            scmCommand.Connection = Globals.conn.scoDBConnection

            scmCommand.Connection.Open()
            Try
                ' Parameter für SP hinzufügen

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                ' notiznr comes from the row, so the procedure receives both new and existing note
                ' numbers exactly as the table holds them.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@notiznr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i)("notiznr")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@betreff", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i)("betreff")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i)("notiz")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i)("aktiv")))
                ' Here modifier and creator come from the row, unlike the other save methods,
                ' which take the user number from Globals.MitarbeiterNr.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i)("mutierer")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@ersteller", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Notizen.Rows(i)("ersteller")))

                scmCommand.ExecuteNonQuery()

            Catch ex As Exception
                ' The raw message is shown to the user before the wrapped exception is thrown, so
                ' the dialog appears even if the caller catches the exception.
                MsgBox(ex.Message)
                ' Ausgabe Fehlermeldung
                Throw New Exception("Dokument_Information_Wert::" & scmCommand.CommandText & "::Error occured." & ex.Message, ex)

            Finally
                scmCommand.Connection.Close()
                scmCommand.Dispose()
            End Try

        Next

    End Sub

    ''' <summary>
    ''' Saves the replacement links of the current document, one call per row of Dokumentersetzen.
    ''' </summary>
    Public Sub Dokumentersetzen_Sichern()

        ' With zero rows nothing is executed.
        For i = 0 To Dokumentersetzen.Rows.Count - 1

            ' Erstellen neues SQL Kommando
            Dim scmCommand As New SqlClient.SqlCommand

            ' Definieren des StoredProcedure Namen
            scmCommand.CommandText = "dbo.SP_Dokumentersetzen_sichern"

            ' Setzen des CommandType als StoredProcedure
            scmCommand.CommandType = CommandType.StoredProcedure

            ' Setzen der Connection für das Kommando
            scmCommand.Connection = Globals.conn.scoDBConnection

            scmCommand.Connection.Open()
            Try
                ' Parameter für SP hinzufügen

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentersetzennr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i)("dokumentersetzennr")))
                ' The form's DokumentID goes in as the main document, and the row's own dokumentid
                ' names the other document of the pair.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@hauptdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i)("dokumentid")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i)("aktiv")))
                ' The acting user is always the logged-in user from Globals, not a value stored in
                ' the row.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                ' coldstatus is copied per row. A non-numeric value fails when the command
                ' executes and ends up in the Catch.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@coldstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i)("coldstatus")))

                scmCommand.ExecuteNonQuery()

            Catch ex As Exception
                ' As with notes, the user sees the message box before the exception reaches the
                ' caller.
                MsgBox(ex.Message)
                ' Ausgabe Fehlermeldung
                Throw New Exception("Dokument_Ersetzen::" & scmCommand.CommandText & "::Error occured." & ex.Message, ex)

            Finally
                scmCommand.Connection.Close()
                scmCommand.Dispose()
            End Try

        Next

    End Sub
    ''' <summary>
    ''' Saves the assignments of the current document to other documents, one call per row. Unlike
    ''' the notes and replacement methods, it shows no message box on failure.
    ''' </summary>
    Public Sub Dokumentzuordnungen_Sichern()

        ' The loop reads the Dokumentzuorndungen member exactly as it is spelled there.
        For i = 0 To Dokumentzuorndungen.Rows.Count - 1

            ' Erstellen neues SQL Kommando
            Dim scmCommand As New SqlClient.SqlCommand

            ' Definieren des StoredProcedure Namen
            scmCommand.CommandText = "dbo.SP_Dokumentzuordnungen_sichern"

            ' Setzen des CommandType als StoredProcedure
            scmCommand.CommandType = CommandType.StoredProcedure

            ' Setzen der Connection für das Kommando
            scmCommand.Connection = Globals.conn.scoDBConnection

            scmCommand.Connection.Open()
            Try
                ' Parameter für SP hinzufügen

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                ' The row column NrEintrag feeds @dokumentzuordnungnr. DOKUMENTID2 and AKTIV are
                ' upper case, which DataRow lookup accepts because column names match
                ' case-insensitively.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentzuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i)("NrEintrag")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid2", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i)("DOKUMENTID2")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@zuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i)("zuordnungnr")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i)("AKTIV")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                ' Client number and user number come from Globals, so every row is written for the
                ' current session's client.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MandantNr))

                ' A failure stops the loop. Earlier rows stay saved and later rows are not sent.
                scmCommand.ExecuteNonQuery()

            Catch ex As Exception

                ' Ausgabe Fehlermeldung
                Throw New Exception("Dokument_Information_Wert::" & scmCommand.CommandText & "::Error occured." & ex.Message, ex)

            Finally
                scmCommand.Connection.Close()
                scmCommand.Dispose()
            End Try

        Next

    End Sub
    ''' <summary>
    ''' Saves the info messages of the current document with ten parameters per row. Recipient,
    ''' remark, message, status, active flag and type come from the row, and the user and client
    ''' come from Globals.
    ''' </summary>
    Public Sub Dokumentinfomeldungen_Sichern()

        ' The table is read row by row in index order, which is also the order in which the calls
        ' reach the database.
        For i = 0 To DokumentInfoMeldungen.Rows.Count - 1

            ' Erstellen neues SQL Kommando
            Dim scmCommand As New SqlClient.SqlCommand

            ' Definieren des StoredProcedure Namen
            scmCommand.CommandText = "dbo.SP_Dokumentinfomeldungen_sichern"

            ' Setzen des CommandType als StoredProcedure
            scmCommand.CommandType = CommandType.StoredProcedure

            ' Setzen der Connection für das Kommando
            scmCommand.Connection = Globals.conn.scoDBConnection

            scmCommand.Connection.Open()
            Try
                ' Parameter für SP hinzufügen

                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentinfomeldungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i)("dokumentinfomeldungnr")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                ' The row column empfaengernr is sent under the name @empfaenger.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@empfaenger", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i)("empfaengernr")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@bemerkung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i)("bemerkung")))
                ' meldungstext is sent as Int, so the column must hold a number or DBNull for the
                ' call to succeed.
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@meldungstext", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i)("meldungstext")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@beistatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i)("beistatus")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i)("aktiv")))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MandantNr))
                scmCommand.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i)("typ")))

                scmCommand.ExecuteNonQuery()

            Catch ex As Exception
                ' Shows the raw message first. The exception that follows carries only the
                ' procedure name as its prefix.
                MsgBox(ex.Message)
                ' Ausgabe Fehlermeldung
                Throw New Exception(scmCommand.CommandText & "::Error occured." & ex.Message, ex)

            Finally
                scmCommand.Connection.Close()
                scmCommand.Dispose()
            End Try

        Next

    End Sub

    ''' <summary>
    ''' Saves the function-group permissions of the document: display, edit, delete and close flags
    ''' per group, plus the active flag.
    ''' </summary>
    Public Sub Dokumentfunktionen_sichern()
        ' DokumentFunktionen stays unset when the permission panel is hidden: nothing to save.
        If DokumentFunktionen Is Nothing Then Exit Sub
        ' Any exception ends the loop and is passed on to the caller, including the wrapped one
        ' from the inner Catch. Rows written before the failing one stay saved.
        Try
            ' Each row opens and closes the shared connection in turn, just like the other save
            ' methods.
            For i = 0 To DokumentFunktionen.Rows.Count - 1

                ' Erstellen neues SQL Kommando
                Dim scmCommand As New SqlClient.SqlCommand

                ' Definieren des StoredProcedure Namen
                scmCommand.CommandText = "dbo.SP_Dokumentfunktionen_Sichern"

                ' Setzen des CommandType als StoredProcedure
                scmCommand.CommandType = CommandType.StoredProcedure

                ' Setzen der Connection für das Kommando
                scmCommand.Connection = Globals.conn.scoDBConnection

                scmCommand.Connection.Open()
                Try
                    ' Parameter für SP hinzufügen

                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentfunktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i)("dokumentfunktiongruppenr")))
                    ' The row column is named funktionsgruppenr while the parameter is
                    ' @funktiongruppenr, so renaming either one needs care.
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@funktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i)("funktionsgruppenr")))
                    ' Each permission flag is sent as Int. Boolean columns convert to 1 or 0, and
                    ' DBNull becomes SQL NULL.
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@anzeigen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i)("anzeigen")))
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@bearbeiten", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i)("bearbeiten")))
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@loeschen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i)("loeschen")))
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@abschliessen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i)("abschliessen")))
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i)("aktiv")))
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                    ' This procedure takes the client number as @mandantnr, whereas the assignment
                    ' and info message procedures use @mandant.
                    scmCommand.Parameters.Add(New SqlClient.SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MandantNr))

                    scmCommand.ExecuteNonQuery()

                Catch ex As Exception

                    ' Ausgabe Fehlermeldung
                    Throw New Exception("Dokument_Information_Wert::" & scmCommand.CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    scmCommand.Connection.Close()
                    scmCommand.Dispose()
                End Try

            Next

        Catch
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Reads the stored values of any document, given its id as an argument rather than from
    ''' DokumentID. Through Fill it leaves the connection state unchanged.
    ''' </summary>
    Private Function Dokumentwerte(ByVal dokumentid As String) As DataTable

        ' Erstellen neues SQL Kommando
        Dim scmCommand As New SqlClient.SqlCommand

        ' Definieren des StoredProcedure Namen
        scmCommand.CommandText = "dbo.SP_Dokumentwerte"

        ' Setzen des CommandType als StoredProcedure
        scmCommand.CommandType = CommandType.StoredProcedure

        ' Erstellen neuer DataTable, um Ergebnis zu hinterlegen
        Dim dtblInhalt As New DataTable

        ' Erstellen neuen SQL DataAdapter
        Dim sdtAdapter As New SqlClient.SqlDataAdapter(scmCommand)

        ' Setzen der Connection für das Kommando

        scmCommand.Connection = Globals.conn.scoDBConnection

        ' Parameter für SP hinzufügen
        scmCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
        ' @ierrorcode is sent as an input fixed at 0, and nothing is read back from it.
        scmCommand.Parameters.Add(New SqlClient.SqlParameter("@ierrorcode", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))

        ' Only the Fill sits inside the Try, so errors while adding the parameters above propagate
        ' unwrapped.
        Try
            ' Fuellen der DataTable
            sdtAdapter.Fill(dtblInhalt)

            ' Rückgabewert auf DataTable setzen
            Return dtblInhalt

        Catch ex As Exception

            ' Ausgabe Fehlermeldung
            Throw New Exception("Dokumenterstellung::Generic_Select::" & scmCommand.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            scmCommand.Dispose()
            sdtAdapter.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Records status and responsibility changes and sends the related messages. It assigns no
    ''' return value on any path, so it is used only for its side effects.
    ''' </summary>
    Private Function Status_History(ByVal statusnr As Long)

        Dim objStatHandling As New Statushandling
        Dim intNewStatus As Integer
        ' Nothing is written when the responsible person and status match the saved values, the
        ' document is not new and the status box sits on its first entry.
        If saveverantwortlicher = mcbverantwortlich.SelectedValue And savestatus = mcbstatus.SelectedValue And Not CreateDocument = True And mcbstatus.SelectedIndex = 0 Then
            objStatHandling.Dispose()
            Exit Function
        Else
            'Status an Verantwortlichen senden
            If CreateDocument = True Then
                ' The chosen status is kept because the box is moved to its first entry while the
                ' current status is recorded.
                intNewStatus = CInt(mcbstatus.SelectedValue)
                mcbstatus.SelectedIndex = 0
                ' For a new document the current status from the database is first logged under
                ' the logged-in user.
                objStatHandling.insert_history_status(get_current_Status(DokumentID), DokumentID, Globals.MitarbeiterNr)

                ' Blocks the UI thread for 500 ms between the two history inserts.
                System.Threading.Thread.Sleep(500)

                mcbstatus.SelectedValue = intNewStatus
                ' A second history row, under the responsible person, is written only if a status
                ' other than the first entry was chosen or the responsible person changed.
                If mcbstatus.SelectedIndex <> 0 Or Not mcbverantwortlich.SelectedValue = saveverantwortlicher Then
                    objStatHandling.insert_history_status(get_current_Status(DokumentID), DokumentID, mcbverantwortlich.SelectedValue)
                End If
                ' This flag decides whether the status message is sent at the end of the method.
                w.send_statusmessage = True
            Else
                ' Example: savestatus is 5 and the user picks 7. The first entry's value is logged
                ' under the current user, savestatus takes that value, and 7 is restored. The next
                ' check then sees 7 differ and logs 7 under the responsible person.
                If Not mcbstatus.SelectedValue = savestatus Or mcbstatus.SelectedIndex <> 0 Then
                    intNewStatus = CInt(mcbstatus.SelectedValue)
                    mcbstatus.SelectedIndex = 0
                    ' savestatus is overwritten here, so the check below compares against the
                    ' first entry's value, not the status loaded before.
                    savestatus = mcbstatus.SelectedValue
                    objStatHandling.insert_history_status(mcbstatus.SelectedValue, DokumentID, Globals.MitarbeiterNr)
                    w.send_statusmessage = True
                    mcbstatus.SelectedValue = intNewStatus
                    System.Threading.Thread.Sleep(500)
                End If
                ' This check also fires when only the responsible person changed, logging the
                ' unchanged status under the new person.
                If Not mcbstatus.SelectedValue = savestatus Or Not mcbverantwortlich.SelectedValue = saveverantwortlicher Then
                    objStatHandling.insert_history_status(mcbstatus.SelectedValue, DokumentID, mcbverantwortlich.SelectedValue)
                End If
            End If


            ' No message goes out when users assign documents to themselves.
            If Not mcbverantwortlich.SelectedValue = Globals.MitarbeiterNr Then
                ' When save_stv is 1, the responsible person is notified only on a change of
                ' responsible person. Otherwise they are notified on every save that reaches this
                ' point.
                If save_stv = 1 Then
                    If Not mcbverantwortlich.SelectedValue = saveverantwortlicher Then
                        ' The remark is passed along only when the text box has content. Otherwise
                        ' Statushandling keeps whatever it already holds.
                        If Not txtBemerkungVerantwortlicher = "" Then
                            objStatHandling.BemerkungVerantwortlicher = txtBemerkungVerantwortlicher
                        End If
                        objStatHandling.Meldung_Verantwortlicher(DokumentID, mcbverantwortlich.SelectedValue)
                    End If
                Else
                    If Not txtBemerkungVerantwortlicher = "" Then
                        objStatHandling.BemerkungVerantwortlicher = txtBemerkungVerantwortlicher
                    End If
                    objStatHandling.Meldung_Verantwortlicher(DokumentID, mcbverantwortlich.SelectedValue)
                End If


            End If
            ' The status message uses the restored chosen status, not the first entry used while
            ' writing history.
            If w.send_statusmessage = True Then objStatHandling.Meldung_Status(DokumentID, mcbstatus.SelectedValue)
            objStatHandling.Dispose()
            objStatHandling.Dispose()

        End If
    End Function
End Class
