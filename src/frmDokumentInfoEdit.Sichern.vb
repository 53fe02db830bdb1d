' Saves the edits from the document info form to the database, one part of the document at a time:
' the barcode label link, COLD index values, information field values, notes, replacement
' documents, assignments, info messages and function permissions. The row savers loop over a form
' table and call one stored procedure per row, and each row opens and closes the shared connection
' ElneVex.Globals.conn.scoDBConnection. They all read the form's Dokumentid, and several also read
' MitarbeiterNr and MandantNr. Rows of DataSet1.Tables(0) are split by cold_indexfeld: above 0
' goes to Cold_Index_Bearbeiten, 0 or DBNull goes to Dokumentwerte_Sichern. Two functions read
' through a SqlDataAdapter instead.
Imports System.Data.sqlclient
Imports System.Data.SqlTypes
Imports EDOKALib.Common
Imports clsNativCls = DCNative.clsNativ

Partial Public Class frmDokumentInfoEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Links the barcode label record named by BarcodeID to the current document, or clears that
    ''' link, and stamps who changed it and when.
    ''' </summary>
    Private Sub Update_Bclabel(ByVal typ As Integer)

        ' An empty BarcodeID means there is no label, so nothing is read or written.
        If BarcodeID = "" Then
            Exit Sub
        End If

        Dim objBarcodeetikette As New ElneVex.edokadb.clsBarcodeetikette
        objBarcodeetikette.cpMainConnectionProvider = ElneVex.Globals.conn
        ' CInt throws on a BarcodeID that is not numeric, before any update happens.
        objBarcodeetikette.iBarcodenr = New SqlInt32(CInt(BarcodeID))
        objBarcodeetikette.SelectOne()
        ElneVex.Globals.conn.OpenConnection()
        Try
        ' Only typ 2 together with CreateDocument writes an empty document id. Every other
        ' combination, such as typ 1, or typ 2 while CreateDocument is False, stores the current
        ' Dokumentid. And evaluates both sides, which is harmless here because both are plain
        ' values.
        If typ = 2 And CreateDocument Then
            objBarcodeetikette.sDokumentid = New SqlString("")
        Else
            objBarcodeetikette.sDokumentid = New SqlString(Dokumentid)
        End If
        ' Uses the global MitarbeiterNr, while the row savers below pass the form's own
        ' MitarbeiterNr.
        objBarcodeetikette.iMutierer = New SqlInt32(CInt(ElneVex.Globals.MitarbeiterNr))
        objBarcodeetikette.daMutiert_am = New SqlDateTime(Now)
        objBarcodeetikette.Update()
        Finally
        ' Runs even when Update throws, so the connection opened above is closed on every path out
        ' of the Try.
        ElneVex.Globals.conn.CloseConnection(True)
        End Try

    End Sub

#Region " Index anlegen und aendern "

    ''' <summary>
    ''' Writes the COLD index values of the document, one stored procedure call per row whose
    ''' cold_indexfeld is greater than 0.
    ''' </summary>
    Public Sub Cold_Index_Bearbeiten(ByVal indextyp As Integer)

        'Sichert die Indexwerte
        Dim dtTmp As DataTable
        ' Runs the COLD index select for this document and index type before any update. The
        ' returned table is only disposed at the end.
        dtTmp = COLD_Index_Sichern(indextyp)

        'Update der Indexwerte
        Dim dt As DataTable

        ' This is a reference to the form's own table, not a copy, so the Dispose at the end is
        ' called on the form's table.
        dt = DataSet1.Tables(0)

        For i = 0 To dt.Rows.Count - 1

            If dt.Rows(i)("cold_indexfeld") Is DBNull.Value Then Continue For
            ' Compares the Object late-bound. Example: values 3, 0, DBNull and -1 are sent here
            ' only for 3. The 0 and DBNull rows are saved by Dokumentwerte_Sichern, and -1 is
            ' saved by neither.
            If dt.Rows(i)("cold_indexfeld") > 0 Then
                Dim Cmd As New SqlCommand

                With Cmd
                    .CommandText = "dbo.SP_Dokument_Cold_Index_Update"
                    .CommandType = CommandType.StoredProcedure

                    .Connection = ElneVex.Globals.conn.scoDBConnection
                    ' The shared SqlConnection must be closed on entry, because Open throws if it
                    ' is already open. Open sits outside the Try, so a failed Open surfaces
                    ' unwrapped.
                    .Connection.Open()

                    Try
                        ' Size 22 caps the id sent as a VarChar parameter, and a longer value is
                        ' cut to 22 characters.
                        .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                        .Parameters.Add(New SqlParameter("@coldfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dt.Rows(i)("cold_indexfeld")))
                        ' feldwert goes as VarChar of size 255, so a 300-character value arrives
                        ' as its first 255 characters.
                        .Parameters.Add(New SqlParameter("@value", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dt.Rows(i)("feldwert")))

                        .ExecuteNonQuery()

                    Catch e As exception
                        ' Wraps the error with the procedure name, keeping the original exception
                        ' as InnerException. The Finally still closes the connection.
                        Throw New Exception("Dokument_Cold_Index_Update::" & .CommandText & "::Error occured." & e.Message, e)
                    Finally
                        .Connection.Close()
                        .Dispose()
                    End Try
                End With

            End If
        Next

        dtTmp.Dispose()
        dt.Dispose()


    End Sub

    ''' <summary>
    ''' Reads the COLD index rows of the current document for one index type and returns them as a
    ''' new DataTable.
    ''' </summary>
    Public Function COLD_Index_Sichern(ByVal indextyp As Integer) As DataTable

        Dim Cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(Cmd)

        With Cmd
            .CommandText = "dbo.SP_Dokument_Cold_Index"
            .CommandType = CommandType.StoredProcedure

            ' There is no Open here: SqlDataAdapter.Fill opens a closed connection itself and
            ' closes it again afterwards.
            .Connection = ElneVex.Globals.conn.scoDBConnection

            Try
                .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                .Parameters.Add(New SqlParameter("@indextyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, indextyp))

                da.Fill(dt)

                ' The Finally runs before the caller receives dt. It disposes only the command and
                ' the adapter, so the returned table stays usable.
                Return dt

            Catch e As exception
                Throw New Exception("Dokumenterstellung::Generic_Select::" & .CommandText & "::Error occured." & e.Message, e)
            Finally
                .Dispose()
                da.Dispose()
            End Try
        End With


    End Function

#End Region

    ''' <summary>
    ''' Saves the information field values of the document for rows whose cold_indexfeld is 0 or
    ''' DBNull, one stored procedure call per row.
    ''' </summary>
    Public Sub Dokumentwerte_Sichern()

        Dim dt As DataTable

        dt = DataSet1.Tables(0)


        For i = 0 To dt.Rows.Count - 1

            ' Writes 0 into the form's table itself, not just into a local value. A later pass
            ' over the same table therefore sees 0 instead of DBNull, and Cold_Index_Bearbeiten
            ' skips the row either way.
            If dt.Rows(i)("cold_indexfeld") Is DBNull.Value Then dt.Rows(i)("cold_indexfeld") = 0

            If dt.Rows(i)("cold_indexfeld") = 0 Then

                Dim Cmd As New SqlCommand

                With Cmd
                    .CommandText = "dbo.SP_Dokument_Information_Wert"
                    .CommandType = CommandType.StoredProcedure

                    .Connection = ElneVex.Globals.conn.scoDBConnection
                    .Connection.Open()

                    Try
                        .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                        ' The row is keyed by vorlagenfeldnr here, whereas the COLD update keys by
                        ' cold_indexfeld.
                        .Parameters.Add(New SqlParameter("@vorlagenfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dt.Rows(i)("vorlagenfeldnr")))
                        .Parameters.Add(New SqlParameter("@value", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dt.Rows(i)("feldwert")))

                        .ExecuteNonQuery()

                    Catch e As exception
                        Throw New Exception("Dokument_Information_Wert::" & .CommandText & "::Error occured." & e.Message, e)
                    Finally
                        .Connection.Close()
                        .Dispose()
                    End Try
                End With

            End If
        Next

        dt.Dispose()
    End Sub

    ''' <summary>
    ''' Sends every row of Notizen to SP_Dokument_Notizen with the current Dokumentid. A failing row
    ''' stops the loop, and rows already sent are not undone by this method.
    ''' </summary>
    Public Sub Notizen_Sichern()

        For i = 0 To Notizen.Rows.Count - 1
            Dim Cmd As New SqlCommand

            With Cmd
                .CommandText = "dbo.SP_Dokument_Notizen"
                .CommandType = CommandType.StoredProcedure

                .Connection = ElneVex.Globals.conn.scoDBConnection
                .Connection.Open()

                Try
                    .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                    ' Column values pass through unchanged, so a DBNull in the row reaches the
                    ' procedure as a SQL NULL.
                    .Parameters.Add(New SqlParameter("@notiznr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Notizen.Rows(i)("notiznr"), Object)))
                    .Parameters.Add(New SqlParameter("@betreff", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Notizen.Rows(i)("betreff"), Object)))
                    .Parameters.Add(New SqlParameter("@value", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Notizen.Rows(i)("notiz"), Object)))
                    .Parameters.Add(New SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Notizen.Rows(i)("aktiv"), Object)))
                    .Parameters.Add(New SqlParameter("@mutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Notizen.Rows(i)("mutierer"), Object)))
                    .Parameters.Add(New SqlParameter("@ersteller", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Notizen.Rows(i)("ersteller"), Object)))

                    .ExecuteNonQuery()

                Catch ex As Exception
                    ' Shows the raw message to the user first, then throws a wrapped copy to the
                    ' caller. The prefix text is the same as in other savers, so the CommandText
                    ' part identifies the procedure that failed.
                    MsgBox(ex.Message)
                    Throw New Exception("Dokument_Information_Wert::" & .CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    .Connection.Close()
                    .Dispose()
                End Try
            End With


        Next


    End Sub

    ''' <summary>
    ''' Saves the replacement rows: each row links another document to the current one, together
    ''' with its active flag and COLD status.
    ''' </summary>
    Public Sub Dokumentersetzen_Sichern()

        For i = 0 To Dokumentersetzen.Rows.Count - 1

            Dim Cmd As New SqlCommand

            With Cmd
                .CommandText = "dbo.SP_Dokumentersetzen_sichern"
                .CommandType = CommandType.StoredProcedure

                .Connection = ElneVex.Globals.conn.scoDBConnection
                .Connection.Open()

                Try
                    .Parameters.Add(New SqlParameter("@dokumentersetzennr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentersetzen.Rows(i)("dokumentersetzennr"), Object)))
                    ' The current document is passed as @hauptdokumentid, and the row's own
                    ' dokumentid column fills @dokumentid.
                    .Parameters.Add(New SqlParameter("@hauptdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                    .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentersetzen.Rows(i)("dokumentid"), Object)))
                    .Parameters.Add(New SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentersetzen.Rows(i)("aktiv"), Object)))

                    ' MitarbeiterNr here is the form's field, not ElneVex.Globals.MitarbeiterNr.
                    .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    .Parameters.Add(New SqlParameter("@coldstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentersetzen.Rows(i)("coldstatus"), Object)))

                    .ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Throw New Exception("Dokument_Ersetzen::" & .CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    .Connection.Close()
                    .Dispose()
                End Try
            End With
        Next

    End Sub

    ''' <summary>
    ''' Saves the document assignments, one SP_Dokumentzuordnungen_sichern call per row, tagged with
    ''' the current employee and client numbers.
    ''' </summary>
    Public Sub Dokumentzuordnungen_Sichern()

        For i = 0 To Dokumentzuorndungen.Rows.Count - 1

            Dim Cmd As New SqlCommand

            With Cmd
                .CommandText = "dbo.SP_Dokumentzuordnungen_sichern"
                .CommandType = CommandType.StoredProcedure

                .Connection = ElneVex.Globals.conn.scoDBConnection
                .Connection.Open()

                Try


                    .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                    ' Column names differ from parameter names: NrEintrag fills
                    ' @dokumentzuordnungnr and DOKUMENTID2 fills @dokumentid2. Renaming a grid
                    ' column therefore breaks this mapping.
                    .Parameters.Add(New SqlParameter("@dokumentzuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentzuorndungen.Rows(i)("NrEintrag"), Object)))
                    .Parameters.Add(New SqlParameter("@dokumentid2", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentzuorndungen.Rows(i)("DOKUMENTID2"), Object)))
                    .Parameters.Add(New SqlParameter("@zuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentzuorndungen.Rows(i)("zuordnungnr"), Object)))
                    .Parameters.Add(New SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentzuorndungen.Rows(i)("AKTIV"), Object)))
                    .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    .Parameters.Add(New SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))

                    .ExecuteNonQuery()

                Catch ex As Exception
                    ' Unlike the notes and info message savers, this one shows no message box
                    ' before throwing.
                    Throw New Exception("Dokument_Information_Wert::" & .CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    .Connection.Close()
                    .Dispose()
                End Try
            End With
        Next

    End Sub

    ''' <summary>
    ''' Saves the info messages of the document, one stored procedure call per row, with recipient,
    ''' remark, message text number, status and type.
    ''' </summary>
    Public Sub Dokumentinfomeldungen_Sichern()

        For i = 0 To DokumentInfoMeldungen.Rows.Count - 1
            Dim Cmd As New SqlCommand

            With Cmd
                .CommandText = "dbo.SP_Dokumentinfomeldungen_sichern"
                .CommandType = CommandType.StoredProcedure

                .Connection = ElneVex.Globals.conn.scoDBConnection
                .Connection.Open()

                Try
                    .Parameters.Add(New SqlParameter("@dokumentinfomeldungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentInfoMeldungen.Rows(i)("dokumentinfomeldungnr"), Object)))
                    .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                    ' The row column empfaengernr fills the parameter @empfaenger.
                    .Parameters.Add(New SqlParameter("@empfaenger", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentInfoMeldungen.Rows(i)("empfaengernr"), Object)))
                    .Parameters.Add(New SqlParameter("@bemerkung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentInfoMeldungen.Rows(i)("bemerkung"), Object)))
                    ' Although the name suggests text, meldungstext is sent as Int. The column
                    ' must hold a value that converts to an integer, or ExecuteNonQuery fails.
                    .Parameters.Add(New SqlParameter("@meldungstext", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentInfoMeldungen.Rows(i)("meldungstext"), Object)))
                    .Parameters.Add(New SqlParameter("@beistatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentInfoMeldungen.Rows(i)("beistatus"), Object)))
                    .Parameters.Add(New SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentInfoMeldungen.Rows(i)("aktiv"), Object)))
                    .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    .Parameters.Add(New SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))
                    .Parameters.Add(New SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentInfoMeldungen.Rows(i)("typ"), Object)))

                    .ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    ' The wrapped message starts with just the procedure name, with no other
                    ' prefix.
                    Throw New Exception(.CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    .Connection.Close()
                    .Dispose()
                End Try
            End With
        Next

    End Sub

    ''' <summary>
    ''' Saves the per-group function rights for the document, covering show, edit, delete and close,
    ''' one call per row of DokumentFunktionen.
    ''' </summary>
    Public Sub Dokumentfunktionen_sichern()
        ' DokumentFunktionen stays unset when the permission panel is hidden: nothing to save.
        If DokumentFunktionen Is Nothing Then Exit Sub
        Try


            ' An exception from any row ends the loop, and the outer Catch passes it on to the
            ' caller. Later rows are then not written.
            For i = 0 To DokumentFunktionen.Rows.Count - 1
                Dim Cmd As New SqlCommand

                With Cmd
                    .CommandText = "dbo.SP_Dokumentfunktionen_Sichern"
                    .CommandType = CommandType.StoredProcedure

                    .Connection = ElneVex.Globals.conn.scoDBConnection
                    .Connection.Open()

                    Try

                        .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(Dokumentid, Object)))
                        .Parameters.Add(New SqlParameter("@dokumentfunktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentFunktionen.Rows(i)("dokumentfunktiongruppenr"), Object)))
                        ' The row column is spelled funktionsgruppenr, while the parameter is
                        ' @funktiongruppenr.
                        .Parameters.Add(New SqlParameter("@funktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentFunktionen.Rows(i)("funktionsgruppenr"), Object)))
                        .Parameters.Add(New SqlParameter("@anzeigen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentFunktionen.Rows(i)("anzeigen"), Object)))
                        .Parameters.Add(New SqlParameter("@bearbeiten", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentFunktionen.Rows(i)("bearbeiten"), Object)))
                        .Parameters.Add(New SqlParameter("@loeschen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentFunktionen.Rows(i)("loeschen"), Object)))
                        .Parameters.Add(New SqlParameter("@abschliessen", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentFunktionen.Rows(i)("abschliessen"), Object)))
                        .Parameters.Add(New SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(DokumentFunktionen.Rows(i)("aktiv"), Object)))
                        .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                        ' This procedure takes @mandantnr, where the assignment and info message
                        ' savers pass @mandant.
                        .Parameters.Add(New SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MandantNr))

                        .ExecuteNonQuery()

                    Catch e As exception
                        Throw New Exception("Dokument_Information_Wert::" & .CommandText & "::Error occured." & e.Message, e)
                    Finally
                        .Connection.Close()
                        .Dispose()
                    End Try
                End With
            Next
        Catch ex As Exception
            ' A bare Throw passes the inner wrapped exception on with its stack trace intact.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Reads the stored values of the document given by the argument through SP_Dokumentwerte and
    ''' returns them as a new DataTable.
    ''' </summary>
    Private Function Dokumentwerte(ByVal dokumentid As String) As DataTable

        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable

        With cmd
            .CommandText = "dbo.SP_Dokumentwerte"
            .CommandType = CommandType.StoredProcedure

            .Connection = ElneVex.Globals.conn.scoDBConnection
            ' The parameter dokumentid shadows the form's Dokumentid, since VB names ignore case.
            ' The value sent is therefore the argument, not the current document.
            .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(dokumentid, Object)))
            ' @ierrorcode is sent as an input with value 0, so no code is read back from it.
            .Parameters.Add(New SqlParameter("@ierrorcode", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, CType(0, Object)))


            Try
                da.Fill(dt)

                Return dt

            Catch e As exception
                Throw New Exception("Dokumenterstellung::Generic_Select::" & .CommandText & "::Error occured." & e.Message, e)
            Finally
                ' Only the command and adapter are disposed here. The returned table and the
                ' shared connection stay as they are, and Fill has already closed the connection
                ' if it opened it.
                .Dispose()
                da.Dispose()
            End Try
        End With
    End Function

End Class
