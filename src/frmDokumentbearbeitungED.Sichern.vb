' Saves the state of the document edited in this form to SQL Server through stored procedures, and
' reads some of it back. Each save method walks one form-level DataTable (field values, notes,
' replacement links, assignments, info messages, function permissions) and sends every row with
' the current DokumentID. For each row it opens the shared connection conn.scoDBConnection and
' closes it again in Finally, so the connection must be closed when a save method is called. All
' loops use the form field i as their counter. The status history writer compares the status and
' responsible-person combo boxes with the values saved before editing, and the permission setup
' builds the DokumentFunktionen table that Dokumentfunktionen_sichern later saves.
Imports System.Data.SqlClient
Imports EDOKALib.DocumentBase
Imports EDOKALib.BusinessFacade.DivFnkt
Imports EDOKALib.BusinessFacade.Statushandling
Imports EDOKALib.Common
Imports EDOKALib.BusinessFacade

Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form

#Region "Classen deklarationen"
#End Region

#Region "Klassenvariable"
    'Dokumentenid 
    'Notizen 
    'Dokumentersetzen
    'Dokumentzuordnungen

    'Blinker Status vor dem Bearbeiten
    'Verantwortlicher vor dem Bearbeiten
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Reads rather than writes: returns the rows that SP_Dokument_Cold_Index yields for the
    ''' current DokumentID and the given index type. The connection is not opened here because
    ''' SqlDataAdapter.Fill opens a closed connection and closes it again itself.
    ''' </summary>
    Public Function COLD_Index_Sichern(ByVal indextyp As Integer) As DataTable
        Dim SQLCmd As New SqlCommand
        SQLCmd.CommandText = "dbo.SP_Dokument_Cold_Index"
        SQLCmd.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(SQLCmd)

        SQLCmd.Connection = conn.scoDBConnection

        Try
            ' This long SqlParameter overload takes type, size, direction, nullability, precision
            ' 10, scale 0, an empty source column and a row version. With no source column, the
            ' last argument is the value sent; the same pattern repeats in every method below.
            SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentID))
            SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@indextyp", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, indextyp))

            da.Fill(dt)

            Return dt
        Catch ex As Exception
            ' Any failure is rethrown with the procedure name and the original message prefixed,
            ' keeping the original as InnerException.
            Throw New Exception("Dokumenterstellung::Generic_Select::" + SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            ' Disposing the command and adapter after the Return does not affect the DataTable
            ' already handed to the caller.
            SQLCmd.Dispose()
            da.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Mit dieser Methode werden die Dokumentenwerte nach Füllen der Dokumentenvariablen in die Datenbank gespeichert 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dokumentwerte_Sichern()

        ' This local w is the first table of DataSet1 and hides the form-level w used in
        ' Status_History; within this method w never means the form field.
        Dim w As DataTable = DataSet1.Tables(0)
        '*** Alle Werte der Labels/TextFelder und Comboboxen
        For Me.i = 0 To w.Rows.Count - 1 'riga

            ' A DBNull flag is written back into the row as 0. The late-bound comparison on the
            ' next line then has a number to compare, and afterwards the row holds 0 instead of
            ' DBNull.
            If w.Rows(i).Item("cold_indexfeld") Is System.DBNull.Value Then w.Rows(i).Item("cold_indexfeld") = 0

            ' Only rows not flagged as COLD index fields are saved. For example, a row with
            ' cold_indexfeld 1 is skipped, while a row that held DBNull was just set to 0 and is
            ' saved.
            If w.Rows(i).Item("cold_indexfeld") = 0 Then

                Dim SQLCmd As New SqlCommand

                SQLCmd.CommandText = "dbo.SP_Dokument_Information_Wert"
                SQLCmd.CommandType = CommandType.StoredProcedure
                SQLCmd.Connection = conn.scoDBConnection
                ' Open is called once per row, and the Finally below closes the connection again.
                ' The connection must therefore be closed on entry, because SqlConnection.Open
                ' throws on a connection that is already open.
                SQLCmd.Connection.Open()
                Try

                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentID))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@vorlagenfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, w.Rows(i).Item("vorlagenfeldnr")))
                    ' Each field value is sent as varchar of at most 8000 characters, whatever
                    ' type the template field has.
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 8000, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, w.Rows(i).Item("feldwert")))

                    SQLCmd.ExecuteNonQuery()

                Catch ex As Exception
                    ' A failing row stops the loop. Rows sent before it stay written because no
                    ' transaction spans the loop.
                    Throw New Exception("Dokument_Information_Wert::" + SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
                Finally
                    SQLCmd.Connection.Close()
                    SQLCmd.Dispose()
                End Try


            End If
        Next
        w.Dispose()
    End Sub

    ''' <summary>
    ''' Mit dieser Methode werden die Dokumentennotizen in die Datenbank gespeichert 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Notizen_Sichern()


        ' Every note row is sent on each save, changed or not. The stored procedure receives the
        ' note number, so it can tell new notes from existing ones.
        For Me.i = 0 To Notizen.Rows.Count - 1


            Dim SQLCmd As New SqlCommand

            SQLCmd.CommandText = "dbo.SP_Dokument_Notizen"
            SQLCmd.CommandType = CommandType.StoredProcedure
            SQLCmd.Connection = conn.scoDBConnection
            SQLCmd.Connection.Open()
            Try

                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentID))

                'Fals die Notiz neu erstellt worde ist wird mit 0 angelegt sonst mit der Nr. der Notiz
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@notiznr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Notizen.Rows(i).Item("notiznr")))
                ' Subject is limited to 255 and note text to 1024 characters by the parameter
                ' sizes.
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@betreff", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Notizen.Rows(i).Item("betreff")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Notizen.Rows(i).Item("notiz")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Notizen.Rows(i).Item("aktiv")))
                ' Editor and creator come from the row itself, not from Globals.MitarbeiterNr as
                ' in the other save methods.
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mutierer", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Notizen.Rows(i).Item("mutierer")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@ersteller", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Notizen.Rows(i).Item("ersteller")))

                SQLCmd.ExecuteNonQuery()

            Catch ex As Exception
                ' The user sees the raw message in a box first, then the caller still receives the
                ' wrapped exception.
                MsgBox(ex.Message)
                Throw New Exception("Dokument_Information_Wert::" + SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                SQLCmd.Connection.Close()
                SQLCmd.Dispose()
            End Try


        Next


    End Sub
    ''' <summary>
    ''' Mit dieser Methode werden die ersetzenden Dokumente in die Datenbank gespeichert 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dokumentersetzen_Sichern()


        ' Each row links another document to the current one: the current DokumentID is sent as
        ' the main document and the row's dokumentid as the linked document.
        For Me.i = 0 To Dokumentersetzen.Rows.Count - 1


            Dim SQLCmd As New SqlCommand

            SQLCmd.CommandText = "dbo.SP_Dokumentersetzen_sichern"
            SQLCmd.CommandType = CommandType.StoredProcedure
            SQLCmd.Connection = conn.scoDBConnection
            SQLCmd.Connection.Open()
            Try
                ' dokumentersetzennr from the row is passed on so the procedure can address the
                ' stored link for that row.
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentersetzennr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("dokumentersetzennr")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@hauptdokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentID))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("dokumentid")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("aktiv")))
                ' The acting employee is always taken from Globals.MitarbeiterNr at save time, not
                ' from the row.
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@coldstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentersetzen.Rows(i).Item("coldstatus")))
                SQLCmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.Message)
                Throw New Exception("Dokument_Ersetzen::" + SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                SQLCmd.Connection.Close()
                SQLCmd.Dispose()
            End Try


        Next


    End Sub

    ''' <summary>
    ''' Mit dieser Methode werden die Dokumentenzuordnungen in die Datenbank gespeichert 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dokumentzuordnungen_Sichern()
        ' Rows come from Dokumentzuorndungen (the field name as it stands); its column NrEintrag
        ' feeds @dokumentzuordnungnr and DOKUMENTID2 feeds @dokumentid2.
        For Me.i = 0 To Dokumentzuorndungen.Rows.Count - 1

            Dim SQLCmd As New SqlCommand

            SQLCmd.CommandText = "dbo.SP_Dokumentzuordnungen_sichern"
            SQLCmd.CommandType = CommandType.StoredProcedure
            SQLCmd.Connection = conn.scoDBConnection
            SQLCmd.Connection.Open()
            Try
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentID))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentzuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("NrEintrag")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid2", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("DOKUMENTID2")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@zuordnungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("zuordnungnr")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Dokumentzuorndungen.Rows(i).Item("AKTIV")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                ' Employee and client numbers are taken from Globals for every row.
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MandantNr))


                SQLCmd.ExecuteNonQuery()


            Catch ex As Exception
                Throw New Exception("Dokument_Information_Wert::" + SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                SQLCmd.Connection.Close()
                SQLCmd.Dispose()
            End Try
        Next


    End Sub

    ''' <summary>
    ''' Mit dieser Methode werden die Dokumenten Meldungen in die Datenbank gespeichert 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dokumentinfomeldungen_Sichern()
        ' One call per info message row; the row's empfaengernr column feeds @empfaenger.
        For Me.i = 0 To DokumentInfoMeldungen.Rows.Count - 1

            Dim SQLCmd As New SqlCommand

            SQLCmd.CommandText = "dbo.SP_Dokumentinfomeldungen_sichern"
            SQLCmd.CommandType = CommandType.StoredProcedure
            SQLCmd.Connection = conn.scoDBConnection
            SQLCmd.Connection.Open()
            Try

                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentinfomeldungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("dokumentinfomeldungnr")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentID))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@empfaenger", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("empfaengernr")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@bemerkung", SqlDbType.VarChar, 1024, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("bemerkung")))
                ' @meldungstext is declared Int, so the meldungstext column must hold an integer;
                ' a non-numeric value makes the call fail and stops the loop.
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@meldungstext", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("meldungstext")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@beistatus", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("beistatus")))

                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("aktiv")))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MandantNr))

                ' typ is the last parameter added; the procedure matches parameters by name, so
                ' the order of Add calls does not matter.
                SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@typ", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentInfoMeldungen.Rows(i).Item("typ")))


                SQLCmd.ExecuteNonQuery()

            Catch ex As Exception
                ' As in the other dialog-showing save methods, the raw message is shown before the
                ' exception is rethrown with the procedure name prefixed.
                MsgBox(ex.Message)
                Throw New Exception(SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
            Finally
                SQLCmd.Connection.Close()
                SQLCmd.Dispose()
            End Try


        Next
    End Sub

    ''' <summary>
    ''' Mit dieser Methode werden die Dokumenten Funktionen in die Datenbank gespeichert 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dokumentfunktionen_sichern()
        ' DokumentFunktionen stays unset when the permission panel is hidden: nothing to save.
        If DokumentFunktionen Is Nothing Then Exit Sub
        Try
            ' DokumentFunktionen is built by Dokumentfunktionen_Aktivieren. Each of its rows
            ' carries the display, edit, delete and close flags of one function group for the
            ' current document.
            For Me.i = 0 To DokumentFunktionen.Rows.Count - 1


                Dim SQLCmd As New SqlCommand

                SQLCmd.CommandText = "dbo.SP_Dokumentfunktionen_Sichern"
                SQLCmd.CommandType = CommandType.StoredProcedure
                SQLCmd.Connection = conn.scoDBConnection
                SQLCmd.Connection.Open()
                Try
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentID))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentfunktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("dokumentfunktiongruppenr")))
                    ' The row column funktionsgruppenr (with s) feeds the parameter
                    ' @funktiongruppenr (without s).
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@funktiongruppenr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("funktionsgruppenr")))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@anzeigen", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("anzeigen")))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@bearbeiten", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("bearbeiten")))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@loeschen", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("loeschen")))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@abschliessen", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("abschliessen")))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@aktiv", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DokumentFunktionen.Rows(i).Item("aktiv")))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                    SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@mandantnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Globals.MandantNr))
                    SQLCmd.ExecuteNonQuery()


                Catch ex As Exception
                    Throw New Exception("Dokument_Information_Wert::" + SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
                Finally
                    SQLCmd.Connection.Close()
                    SQLCmd.Dispose()
                End Try

            Next
        Catch
            Throw
        End Try

    End Sub

#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Die Methode selektiert alle Werte von Dokumenten
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Dokumentwerte(ByVal dokumentid As String) As DataTable
        ' Reads the values of the document whose id is passed in; unlike the save methods, it uses
        ' the parameter instead of the DokumentID field.
        Dim SQLCmd As New SqlCommand
        SQLCmd.CommandText = "dbo.SP_Dokumentwerte"
        SQLCmd.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(SQLCmd)

        SQLCmd.Connection = conn.scoDBConnection

        SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, dokumentid))
        ' @ierrorcode is sent as an input of 0, and nothing is read back from it.
        SQLCmd.Parameters.Add(New SqlClient.SqlParameter("@ierrorcode", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" + SQLCmd.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            SQLCmd.Dispose()
            da.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Es wird in die Tabelle Historystatus ein neuse Eintrag geschrieben ensprechend dem Status und/oder sonstigem Verantwortlichen 
    '''  
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Status_History(ByVal statusnr As Long)
        ' Writes status history rows through Statushandling; sHs is disposed on both branches once
        ' the inserts are done.
        Dim sHs As New Statushandling
        Dim aktuellerStatus As Integer

        ' Hat sich der Verantwortliche und/oder der Status geändert wird selbiger als Historystatus gespeichert
        If saveverantwortlicher = mcbverantwortlich.SelectedValue And savestatus = mcbstatus.SelectedValue And CreateDocument = False And mcbstatus.SelectedIndex = 0 Then
            sHs.Dispose()
        Else
            ' For a new document, a first history row is written with the status currently stored
            ' in the database, under the current employee. The combo box is switched to index 0
            ' for that insert and then restored to the user's choice.
            If CreateDocument Then
                aktuellerStatus = mcbstatus.SelectedValue
                mcbstatus.SelectedIndex = 0
                '2008-07-10 ausgelagert als Methode in Klasse Statushandling
                sHs.insert_history_status(get_current_Status(DokumentID), DokumentID, Globals.MitarbeiterNr)
                ' The pause puts half a second between the first history row and the optional
                ' second one below.
                System.Threading.Thread.Sleep(500)
                mcbstatus.SelectedValue = aktuellerStatus
                ' A second row is written with the responsible person only if the chosen status is
                ' not at index 0 or the responsible person changed. Example: index 0 and the same
                ' responsible person yields one row only.
                If mcbstatus.SelectedIndex <> 0 Or mcbverantwortlich.SelectedValue <> saveverantwortlicher Then
                    sHs.insert_history_status(get_current_Status(DokumentID), DokumentID, mcbverantwortlich.SelectedValue)
                End If
                ' Sets the flag on the form-level w so a status message is sent for this document.
                w.send_statusmessage = True
            Else
                ' For an existing document that changed status or is not at index 0, the value at
                ' index 0 is written first under the current employee and also becomes the new
                ' savestatus; then the user's choice is restored.
                If mcbstatus.SelectedValue <> savestatus Or mcbstatus.SelectedIndex <> 0 Then
                    aktuellerStatus = mcbstatus.SelectedValue
                    mcbstatus.SelectedIndex = 0
                    savestatus = mcbstatus.SelectedValue
                    sHs.insert_history_status(mcbstatus.SelectedValue, DokumentID, Globals.MitarbeiterNr)
                    w.send_statusmessage = True
                    mcbstatus.SelectedValue = aktuellerStatus
                    System.Threading.Thread.Sleep(500)
                End If


                ' Because savestatus now holds the index 0 value, a chosen status at index 2
                ' differs from it and gets its own row with the responsible person. A status left
                ' at index 0 gets a row only if the responsible person changed.
                If mcbstatus.SelectedValue <> savestatus Or mcbverantwortlich.SelectedValue <> saveverantwortlicher Then
                    sHs.insert_history_status(mcbstatus.SelectedValue, DokumentID, mcbverantwortlich.SelectedValue)
                End If

            End If
            sHs.Dispose()
        End If

    End Function
    ''' <summary>
    ''' Die Methode aktiviert die Dokumentenfunktionen
    '''  Es wird dafür gesorgt, dass in der Datenbank für das Mandant Dokumentenfunktionen existieren und im Tree structure angelogt werden
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Dokumentfunktionen_Aktivieren()
        ' Builds the permission grid only when Generic_Select(5) returns rows; otherwise the panel
        ' is hidden and DokumentFunktionen is left for the Nothing check in
        ' Dokumentfunktionen_sichern.
        Dim dt As DataTable
        Dim sf As New Statushandling
        'Dokumentenfunktionen selektieren

        dt = Generic_Select(5)
        If dt.Rows.Count > 0 Then
            ' The designer connection gets the connection string before SqlDataAdapter3 fills
            ' DataSet3 for the current client. Clearing DataSet3 first keeps repeated calls from
            ' piling up rows.
            SqlConnection1.ConnectionString = sConnectionString
            'funktionengrupp er
            SqlDataAdapter3.SelectCommand.Parameters.Item("@mandantnr").Value = Globals.MandantNr
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
            dt.Clear()
            'DatareLatingion anlegen damit es auch für das Mandant angelegt wird

            'Selektion der Dokumenfunktionen mit neuer Methode

            DokumentFunktionen = Generic_Select(6)
            ' w.Save_DokumentFunktionen gets the result of its own Generic_Select(6) call rather
            ' than the DokumentFunktionen reference bound to the grid.
            w.Save_DokumentFunktionen = Generic_Select(6)

            ' DataTableCollection.Add throws if the table already belongs to a DataSet or if
            ' DataSet4 already holds a table of that name, so this setup runs once per DataSet4.
            DataSet4.Tables.Add(DokumentFunktionen)

            ''Anzeige konfigurieren
            DokumentFunktionenList.DataSource = DataSet4
            ' The grid is bound through DataSet4 and the table's name, which is why the table is
            ' added to DataSet4 first.
            DokumentFunktionenList.DataMember = DataSet4.Tables(0).TableName
            DokumentFunktionenList.Columns("aktiv").FilterText = True
            DokumentFunktionenList.FilterBar = False
            Globals.DivFnkt.SpaltenTitel_Aktualisieren(DokumentFunktionenList, DokumentFunktionen, "berechtigungseinschraenkung")
        Else
            pnlBerechtigungen.Visible = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Items 1 and 2 of the notes context menu are enabled only when Notizen has rows; item 0 is
    ''' never changed here. With zero notes, both are greyed out.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        If Me.Notizen.Rows.Count = 0 Then
            Me.ContextMenu1.MenuItems(1).Enabled = False
            Me.ContextMenu1.MenuItems(2).Enabled = False
        Else
            Me.ContextMenu1.MenuItems(1).Enabled = True
            Me.ContextMenu1.MenuItems(2).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Delete and show for assignments depend on the row count of the grid's first split, not on
    ''' the Dokumentzuorndungen table.
    ''' </summary>
    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        If Me.ZuordnungList.Splits(0).Rows.Count = 0 Then
            Me.MnuDokzuordnungDelete.Enabled = False
            Me.MnuShowDoc.Enabled = False
        Else
            Me.MnuDokzuordnungDelete.Enabled = True
            Me.MnuShowDoc.Enabled = True
        End If
    End Sub

    'Nummer Absender für den Lieferschein und Bestellschein
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the partner search modally for the current document type and copies the chosen
        ' partner number into the feldwert column of DokWertList.
        Dim ps As New FrmPartnersuche

        ps.Dokumenttypnrnr = Dokumenttypnr
        ps.ShowDialog()

        ' A PartnerNr of 0 means nothing was picked, and the field value stays as it was.
        If ps.PartnerNr <> 0 Then

            Me.DokWertList.Columns("feldwert").Value = ps.PartnerNr

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after PartnerNr has been read.
        ps.Dispose()
    End Sub


End Class
