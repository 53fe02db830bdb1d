Imports System.Data.SqlClient
Imports C1.Win.C1TrueDBGrid

Partial Public Class frmDokumentbearbeitungBC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Without values from Avaloq (avqwerte not set by the caller) the form works with an empty set, so that the
    ''' look-ups of Load_Defaults and DokumentwertListe_laden find nothing instead of failing.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If m_avqwerte Is Nothing Then m_avqwerte = New AvaloqDokumentWerte
        ' MyBase.OnLoad raises the Load event, so the empty set has to be in place before this
        ' call for the Load handlers to find it.
        MyBase.OnLoad(e)
    End Sub

#Region "Funktionen"
    ''' <summary>
    ''' Turns a numeric code into a stored procedure call. The first Select picks the procedure name
    ''' and the second binds parameters taken from the form's current fields. It fills a new
    ''' DataTable through a SqlDataAdapter on the shared conn.scoDBConnection. Within this file it
    ''' is called directly for codes 8 and 17 and is also handed as a delegate to
    ''' Dokumentfunktionen_Einlesen.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Int32) As DataTable
        Dim cmd As New SqlCommand
        Select Case typ
            Case 2
                cmd.CommandText = "SP_Dokumentbearbeitung_StatusSelektion"
            Case 3
                cmd.CommandText = "SP_Dokumentbearbeitung_Mitarbeiter"
            Case 5
                cmd.CommandText = "sp_funktion_zuweisung_gestattet"
            Case 6
                cmd.CommandText = "sp_dokumentfunktion_zugewiesen"
            Case 7
                cmd.CommandText = "sp_dokumentbearbeitung_team"
            Case 8
                cmd.CommandText = "sp_dokumentbearbeitung_kube"
            Case 9
                cmd.CommandText = "sp_dokumentbearbeitung_coldindex"
            Case 10
                cmd.CommandText = "sp_dokumentbearbeitung_dokumentwerte_select"
            Case 11
                cmd.CommandText = "sp_dokument_als_bcdokument"
            Case 12
                cmd.CommandText = "sp_dokumentbearbeitung_statushistory"
            Case 13
                cmd.CommandText = "sp_dokumentbearbeitung_ist_kundenberater"
            Case 14
                cmd.CommandText = "sp_archiv_getschema_doc"
            Case 15
                cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel"
            Case 16
                cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel_funktionen"
            Case 17
                cmd.CommandText = "dbo.SP_ValueSelect"
            Case 20
                cmd.CommandText = "sp_dokumentbearbeitung_notfallimport_status"
        End Select
        cmd.CommandType = CommandType.StoredProcedure
        Dim ds As New DataTable
        ' The adapter only holds the command, so setting the connection on the next line is
        ' enough; Fill uses whatever connection cmd has when it runs.
        Dim sda As New SqlDataAdapter(cmd)
        cmd.Connection = conn.scoDBConnection
        ' In VB, comparing a String with Nothing is also true for an empty string, so this only
        ' turns a Nothing DokumentID into "" and leaves any other value as it is; the @dokumentid
        ' parameters below therefore always receive a string.
        If DokumentID = Nothing Then DokumentID = ""
        Try
            ' The codes here repeat those of the first Select; code 3 has no branch, so its
            ' procedure runs without parameters.
            Select Case typ
                Case 2
                    ' Every parameter uses the same long constructor: nullable True, precision 10,
                    ' scale 0, empty source column and DataRowVersion.Proposed. Only the name,
                    ' type, size, direction and value change from call to call.
                    cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    ' IIf maps the mode to @fnkt, 1 when a document is being created and 2
                    ' otherwise; the next line maps bckdokument to 1 or 0 in the same way.
                    cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, IIf(CreateDocument, 1, 2)))
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    cmd.Parameters.Add(New SqlParameter("@bck", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, IIf(bckdokument, 1, 0)))
                Case 5
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 6
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NewDokumentID))
                Case 7
                    ' When teamzustaendig is the current employee, the team is looked up by
                    ' profile; otherwise it is looked up by the chosen person. For example, with
                    ' MitarbeiterNr 42 and teamzustaendig 42 it sends @profilnr Profilnr and
                    ' @mitarbeiternr 0, and with teamzustaendig 17 it sends @profilnr 0 and
                    ' @mitarbeiternr 17.
                    If teamzustaendig = MitarbeiterNr Then
                        cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Profilnr))
                        cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    Else
                        cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                        cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, teamzustaendig))
                    End If
                Case 8
                    ' The partner number goes over as the raw text of the textbox;
                    ' rbZustaendigKube_CheckedChanged uses this code to fill mcbkube.
                    cmd.Parameters.Add(New SqlParameter("@partnernr", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, txtPartnerInhaberNr.Text))
                Case 9, 10, 11, 12
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                Case 13
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    ' @nrpar00 is typed Int but gets the textbox text, so the conversion happens
                    ' when the command runs; text that is not a number makes Fill throw, and the
                    ' Catch below wraps that error.
                    cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, txtPartnerInhaberNr.Text))
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 14
                    cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                Case 15
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    ' Code 15 calls with @fnkt 1 and declares @currentstatus as an output
                    ' parameter. Code 16 calls with @fnkt 0 and passes selectedstatus as an input
                    ' @currentstatus.
                    cmd.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Case 16
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    cmd.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, selectedstatus))
                Case 17
                    ' The data source name is fixed here; load_Mitarbeiter binds the resulting
                    ' table to the mutierer drop-down of the notes grid.
                    cmd.Parameters.Add(New SqlParameter("@Datenherkunft", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, "&AlleMitarbeiter&"))
                Case 20
                    ' Notfall-Import: das Dokument erhält den Status, der ihm der Notfall-Index zuweist.
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NewDokumentID))
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            End Select
            ' Fill runs the procedure and loads its first result set into ds.
            sda.Fill(ds)
            Return ds
        Catch ex As Exception
            ' The message starts with the procedure name so the failing call can be identified,
            ' and the original exception is kept as InnerException.
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            ' Command and adapter are disposed on both success and failure; the returned DataTable
            ' does not depend on either of them.
            cmd.Dispose()
            sda.Dispose()
        End Try
    End Function

    Private Function check_banklagernd() As Integer
        ' Val reads only the leading digits, so "123abc" gives 123 and text without leading digits
        ' gives 0.
        Return Banklagernd_Pruefen(Val(txtPartnerInhaberNr.Text))
    End Function

    ''' <summary>Inhaber- und Zustelladresse des Partners (Zeilen d1-d7 bzw. h1-h7 aus Partner_Detail).</summary>
    Private Function check_other_adresses(ByVal nrpar00 As String) As Boolean
        ' An empty partner number returns False without looking anything up; any other value
        ' returns True, whatever Adressen_Anzeigen finds.
        If nrpar00 = "" Then Return False
        Adressen_Anzeigen(nrpar00, txtInhaber, txtZusteller)
        Return True
    End Function

    Private Sub Dokumentfunktionen_Aktivieren()
        ' Generic_Select is passed as a delegate, so every code the shared routine requests is
        ' bound with this form's current fields, such as DokumentID, NewDokumentID and
        ' MitarbeiterNr.
        Dokumentfunktionen_Einlesen(AddressOf Generic_Select, SqlConnection1, SqlDataAdapter3, DataSet3, DataSet4, DokumentFunktionenList, pnlBerechtigungen, w, DokumentFunktionen)
    End Sub

    ''' <summary>
    ''' Rebuilds the responsible-person list from DokumentFunktionen and the confidentiality
    ''' checkbox. The permission handlers call it after each change, so the list follows the current
    ''' permissions.
    ''' </summary>
    Private Function FillMcbVerantwortlich()
        Verantwortliche_Fuellen(mcbverantwortlich, DokumentFunktionen, Dokumenttypnr, Partnernr, cvertraulich.Checked)
    End Function

    Private Sub load_Mitarbeiter()
        ' With ValueTranslate set, the mutierer column keeps the mitarbeiternr but shows FullName.
        ' The list is reloaded after each new note, so the new author can be resolved.
        Dim ds As DataTable = Generic_Select(17)
        drpMiatarbeiter.DataSource = ds
        drpMiatarbeiter.ListField = "FullName"
        drpMiatarbeiter.DataField = "mitarbeiternr"
        drpMiatarbeiter.ValueTranslate = True
        Notizlist.Columns("mutierer").DropDown = drpMiatarbeiter
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        If Not Erstellung_Moeglich(txtPartnerInhaberNr.Text, Dokumenttypnr) Then Exit Sub
        ' A settled partner blocks creation only when the document type is a contract type
        ' (message 234). Any exception in this check, for example CInt on a partner number that is
        ' not numeric, is swallowed and the check is skipped.
        Try
            Dim partner As New edokadb.clsPartner
            partner.cpMainConnectionProvider = conn
            partner.iNRPAR00 = New SqlTypes.SqlInt32(CInt(Trim(txtPartnerInhaberNr.Text)))
            partner.SelectOne()
            If partner.bSaldiert.Value Then
                Dim dokTyp As New edokadb.clsDokumenttyp
                dokTyp.cpMainConnectionProvider = conn
                dokTyp.iDokumenttypnr = New SqlTypes.SqlInt32(CInt(Dokumenttypnr))
                dokTyp.SelectOne()
                If dokTyp.bVertrag.Value Then
                    MyMsg.show_standardmessage(234, MsgBoxStyle.Critical)
                    ' Both objects are disposed here because Exit Sub skips the Dispose calls
                    ' further down.
                    dokTyp.Dispose()
                    partner.Dispose()
                    Exit Sub
                End If
                dokTyp.Dispose()
            End If
            partner.Dispose()
        Catch
        End Try
        ' Without a partner, both fields get the number 9999999, so the checks below and
        ' Dokument_Bearbeiten receive a partner number.
        If txtPartnerInhaber.Text = "" Then
            txtPartnerInhaber.Text = "9999999"
            txtPartnerInhaberNr.Text = "9999999"
        End If
        ' The checks run in this order: document functions first, then required values. The button
        ' is disabled only after both pass, so a second click cannot start another run while
        ' Dokument_Bearbeiten is working.
        If Not Check_Dokumentfunktionen(pnlBerechtigungen, DokumentFunktionen) Then Exit Sub
        If Not Pflichtwerte_Erfasst(DataSet1.Tables(0), DokWertList, mcbteam) Then Exit Sub
        btnWeiter.Enabled = False
        Dokument_Bearbeiten(CreateDocument)
        ' A run that left the form hidden ends the dialog; Mono enables the windows it disabled only when the dialog closes.
        If Not Me.Visible Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Partner_Anzeigen(txtPartnerInhaberNr.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Zusteller_Suchen(Dokumenttypnr, txtZustelladresse, txtAnredeZusteller)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Reuses the permission menu handler, so the button and the menu item show the same view.
        MenuItem2_Click(sender, e)
    End Sub
#End Region

#Region "Notizen"
    Private Sub Notizlist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notizlist.MouseDown
        ' Moves the current row to the row under the pointer before the context menu opens, so
        ' Edit and Delete act on the row that was clicked.
        Notizlist.Bookmark = Notizlist.RowContaining(e.Y)
    End Sub

    Private Sub Notizlist_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notizlist.MouseUp
        ' Edit and Delete are enabled only when there is at least one note.
        MnuEditNotiz.Enabled = Notizen.Rows.Count > 0
        MnuDeleteNotiz.Enabled = Notizen.Rows.Count > 0
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' The items are addressed by position, so entries 1 and 2 of ContextMenu1 must stay the
        ' edit and delete items.
        ContextMenu1.MenuItems(1).Enabled = Notizen.Rows.Count > 0
        ContextMenu1.MenuItems(2).Enabled = Notizen.Rows.Count > 0
    End Sub

    Private Sub MnuNeueNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeueNotiz.Click
        ' Notiz_Erfassen returns Nothing when no note was captured; in that case the employee list
        ' and the column titles are left as they are.
        If Notiz_Erfassen(Notizlist, Notizen) Is Nothing Then Exit Sub
        load_Mitarbeiter()
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")
    End Sub

    Private Sub MnuDeleteNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeleteNotiz.Click
        Notiz_Loeschen(Notizlist)
    End Sub

    ''' <summary>
    ''' Also handles a double-click on the grid, so double-clicking a note edits it.
    ''' </summary>
    Private Sub MnuEditNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditNotiz.Click, Notizlist.DoubleClick
        Notiz_Aendern(Notizlist, Notizen.Rows.Count)
    End Sub
#End Region

#Region "Dokumentwerte"
    Private Sub MnuValueSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuValueSelect.Click, DokWertList.DoubleClick
        ' The wait cursor is restored in Finally, so it is reset even if a dialog throws.
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The feldtyp of the current row picks the editor, without regard to case; any type
            ' other than the date types and TEXT does nothing.
            Select Case UCase(DokWertList.Columns("feldtyp").Value.ToString)
                Case "DATUMSHORT", "DATUMMEDIUM", "DATUMLONG"
                    Datum_Waehlen(DokWertList)
                Case "TEXT"
                    Dim herkunft As String = DokWertList.Columns("Datenherkunft").Value.ToString
                    ' The "&Partner" test has to come first, because such a value also starts with
                    ' "&" and would otherwise open the generic value selector.
                    If Strings.Left(herkunft, 8) = "&Partner" Then
                        Dim ftpsearch As New FrmPartnersuche
                        ftpsearch.ShowDialog()
                        If ftpsearch.PartnerNr <> 0 Then
                            ' PartnerNr 0 means nothing was chosen. Str puts a leading space
                            ' before positive numbers, so partner 123 with short name ABC is
                            ' stored as " 123-ABC".
                            DokWertList.Columns("feldwert").Value = Str(ftpsearch.PartnerNr) & "-" & ftpsearch.PartnerKurzbezeichnnung
                        End If
                        ftpsearch.Dispose()
                    ElseIf Strings.Left(herkunft, 1) = "&" Then
                        Dim foresearch As New frmValueSelector()
                        foresearch.Partnernr = txtPartnerInhaberNr.Text
                        ' The value in the first column of the current row is appended to the
                        ' dialog title.
                        foresearch.Text += DokWertList.Columns(0).Value
                        foresearch.Datenherkunft = herkunft
                        foresearch.LoadData()
                        ' The dialog is shown only when LoadData found data, and the value is
                        ' written back only when the dialog closes with OK.
                        If foresearch.Datenvorhanden = True Then
                            foresearch.ShowDialog()
                            If foresearch.DialogResult = Windows.Forms.DialogResult.OK Then
                                DokWertList.Columns("feldwert").Value = foresearch.SelWert
                            End If
                        End If
                        foresearch.Dispose()
                    End If
            End Select
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub DokwertList_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DokWertList.RowColChange
        Try
            ' The edit mask follows the eingabeformat of each row as the cursor moves; errors such
            ' as there being no current row are ignored.
            DokWertList.Columns("feldwert").EditMask = DokWertList.Columns("eingabeformat").Value
            DokWertList.Columns("feldwert").EditMaskUpdate = True
        Catch
        End Try
    End Sub

    Private Sub DokWertList_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DokWertList.AfterColEdit
        ' Commits each finished cell edit to the data source right away.
        DokWertList.Update()
    End Sub

    Private Sub DokWertList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokWertList.Click
    End Sub

    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        ' Value selection is offered only for rows that have a data source.
        MnuValueSelect.Enabled = DokWertList.Columns("datenherkunft").Value.ToString <> ""
    End Sub
#End Region

#Region "Zuordnungen, Ersetzen, Empfänger, Berechtigungen"
    Private Sub MnuDokZuordnungAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokZuordnungAdd.Click
        Zuordnung_Hinzufuegen(ZuordnungList, Dokumentzuorndungen, Profilnr, txtPartnerInhaberNr.Text, False)
    End Sub

    Private Sub MnuDokzuordnungDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokzuordnungDelete.Click
        ' Deleting only sets aktiv to False, so the row stays in the table; the lists for
        ' replacements, info recipients and permissions are deleted the same way.
        ZuordnungList.Columns("aktiv").Value = False
        ZuordnungList.Refresh()
    End Sub

    Private Sub MnuShowDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShowDoc.Click
        Dokument_Anzeigen(CStr(ZuordnungList.Columns("dokumentid2").Value))
    End Sub

    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        MnuDokzuordnungDelete.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
        MnuShowDoc.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' An existing document id is passed only when editing; when a document is being created,
        ' an empty string is passed.
        Ersetzen_Hinzufuegen(ColdList, Dokumentersetzen, Dokumenttypnr, IIf(CreateDocument, "", DokumentID), Profilnr, txtPartnerInhaberNr.Text, "Dokument für Dokumentzuordnung auswählen", False)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ColdList.Columns("aktiv").Value = False
    End Sub

    Private Sub ContextMenu7_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu7.Popup
        MenuItem5.Enabled = ErsetzenMoeglich
        ' Removing a replacement requires both that replacing is allowed and that at least one row
        ' exists.
        MenuItem6.Enabled = ErsetzenMoeglich And ColdList.Splits(0).Rows.Count > 0
    End Sub

    Private Sub mnuInfoEmpfaengerAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerAdd.Click
        InfoEmpfaenger_Hinzufuegen(InfoMeldungList, DokumentInfoMeldungen, Dokumenttypnr, DokumentID, CreateDocument)
    End Sub

    Private Sub mnuInfoEmpfaengerDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerDelete.Click
        InfoMeldungList.Columns("aktiv").Value = False
        InfoMeldungList.Refresh()
    End Sub

    Private Sub ContextMenu4_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu4.Popup
        Try
            ' Entries of typ "1" cannot be removed, and FetchRowStyle marks those same rows in
            ' CadetBlue. AndAlso skips reading the column when the grid is empty.
            mnuInfoEmpfaengerDelete.Enabled = InfoMeldungList.Splits(0).Rows.Count > 0 AndAlso InfoMeldungList.Columns("typ").Value.ToString <> "1"
        Catch
        End Try
    End Sub

    Private Sub InfoMeldungList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles InfoMeldungList.FetchRowStyle
        Try
            If InfoMeldungList.Columns("typ").CellValue(e.Row) = 1 Then
                e.CellStyle.BackColor = Color.CadetBlue
            End If
        Catch
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Berechtigungen_Anzeigen(Dokumenttypnr, Partnernr, cvertraulich.Checked, DokumentFunktionen)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The responsible list is rebuilt only when Berechtigung_Hinzufuegen reports a change.
        If Berechtigung_Hinzufuegen(DokumentFunktionenList, DokumentFunktionen, Dokumenttypnr, Partnernr, cvertraulich.Checked) Then FillMcbVerantwortlich()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        DokumentFunktionenList.Columns("aktiv").Value = False
        DokumentFunktionenList.Refresh()
        ' After a permission is deactivated, the responsible list is rebuilt so it no longer
        ' reflects the removed permission.
        FillMcbVerantwortlich()
    End Sub

    Private Sub cvertraulich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvertraulich.CheckedChanged
        ' While On_Load is set, checking the box does not refill the responsible list.
        If On_Load Then Exit Sub
        Try
            FillMcbVerantwortlich()
            mcbverantwortlich.Focus()
        Catch
        End Try
    End Sub
#End Region

#Region "Zuständigkeit, Daten, Status"
    Private Sub rbZustaendigKube_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZustaendigKube.CheckedChanged
        ' CheckedChanged fires for the button losing its check as well, so only the newly checked
        ' one continues. The combo boxes are switched before the On_Load test so they are set
        ' correctly during loading too.
        If Not rbZustaendigKube.Checked Then Exit Sub
        mcbzust.Enabled = False
        mcbkube.Enabled = True
        If On_Load Then Exit Sub
        ' The DataSource is cleared before Items so that Fill_Data starts from an empty list.
        mcbkube.DataSource = Nothing
        mcbkube.Items.Clear()
        mcbkube.Fill_Data(Generic_Select(8), False)
        ' When the partner has no advisor, the other option is checked, which runs its handler,
        ' and message 24 is shown.
        If mcbkube.Items.Count = 0 Then
            mcbkube.Text = ""
            RBZustaendigZustaendiger.Checked = True
            MyMsg.show_standardmessage(24, MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            ' The first advisor is selected, and its value becomes teamzustaendig, the value
            ' Generic_Select uses for code 7.
            mcbkube.SelectedIndex = 0
            teamzustaendig = mcbkube.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

    Private Sub RBZustaendigZustaendiger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBZustaendigZustaendiger.CheckedChanged
        If Not RBZustaendigZustaendiger.Checked Then Exit Sub
        mcbkube.Enabled = False
        mcbzust.Enabled = True
        If On_Load Then Exit Sub
        Try
            ' Takes the person selected in mcbzust as teamzustaendig; errors, for example when
            ' nothing is selected, are ignored.
            teamzustaendig = mcbzust.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If On_Load Then Exit Sub
        ' Outside of loading, DateTimePicker3 takes over every change made in DateTimePicker1.
        DateTimePicker3.Value = DateTimePicker1.Value
    End Sub

    Private Sub DateTimePicker2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker2.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key clears the date: the text is reset and the value is set to
            ' DBNull.Value, so the field holds no date.
            DateTimePicker2.ResetText()
            DateTimePicker2.Value = DBNull.Value
        End If
    End Sub

    Private Sub cbmoeglicheStati_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.DropDown
        ' The status list widens to 200 while open and shows cbsave; leaving it shrinks it back to
        ' 21 and hides cbsave.
        cbmoeglicheStati.Width = 200
        cbsave.Visible = True
    End Sub

    Private Sub cbmoeglicheStati_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.Leave
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
    End Sub
#End Region

End Class
