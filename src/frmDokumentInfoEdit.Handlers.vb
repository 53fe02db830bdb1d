Imports System.Data.SqlClient
Imports C1.Win.C1TrueDBGrid

Partial Public Class frmDokumentInfoEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>Die Hilfsfunktionen des Programms (Globals.DivFnkt), wie der Formularcode sie über Me anspricht.</summary>
    Private ReadOnly Property DivFnkt() As EDOKA.clsDivFnkt
        Get
            ' Each access reads Globals.DivFnkt, so every DivFnkt call in this form goes to
            ' whatever object that global holds at the time of the call.
            Return Globals.DivFnkt
        End Get
    End Property

#Region "Funktionen"
    Private Sub Dokumentfunktionen_Aktivieren()
        ' Generic_Select is passed as a delegate, so Dokumentfunktionen_Einlesen can run this
        ' form's numbered stored-procedure lookups. Load_Defaults calls this only when the
        ' document type allows assigning functions.
        Dokumentfunktionen_Einlesen(AddressOf Generic_Select, SqlConnection1, SqlDataAdapter3, DataSet3, DataSet4, DokumentFunktionenList, pnlBerechtigungen, w, DokumentFunktionen)
    End Sub

    Private Function FillMcbVerantwortlich()
        ' The responsible-person list depends on the assigned functions, the document type, the
        ' current Partnernr and the confidentiality box. It is rebuilt after a partner change,
        ' after a function is added or deactivated, and during Load_Defaults.
        Verantwortliche_Fuellen(mcbverantwortlich, DokumentFunktionen, Dokumenttypnr, Partnernr, cvertraulich.Checked)
    End Function

    ''' <summary>
    ''' Füllt die Seite "COLD-Dokumentinformationen" mit dem Archiv-Index des Dokuments (Partner, VV-Nummer,
    ''' Archiv-Datum, Geschäftsfall, Grundstück). Ohne Index oder ohne Recht zur Indexmutation für diesen
    ''' Dokumenttyp bleibt die Seite weg.
    ''' </summary>
    Private Sub load_indexmutation()
        ' The adapter wraps this command, so filling the adapter runs the procedure on the shared
        ' connection.
        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        cmd.CommandText = "dbo.sp_dokumentinfo_indexmutation"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        ' There is no Catch, so a database error propagates to the caller. The Finally still
        ' disposes the command and adapter, while dt survives for the code below.
        Try
            cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
            cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            da.Fill(dt)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
        ' Only the first row is used. An empty result removes TabPage6 and leaves the index fields
        ' and cached values untouched.
        If dt.Rows.Count = 0 Then
            TabControl1.TabPages.Remove(TabPage6)
            Exit Sub
        End If
        Dim r As DataRow = dt.Rows(0)
        TextBox1.Text = r("NRPAR00").ToString
        ' vvnr, gf, gu and datum cache the loaded index values. Button6 overwrites them after a
        ' successful save, so they follow the last saved state.
        vvnr = r("NAVVG00").ToString
        TextBox4.Text = vvnr
        gf = r("BEGSF00").ToString
        TextBox2.Text = gf
        gu = r("BEBEZ00").ToString
        TextBox3.Text = gu
        ' A null or non-date BEDAT00 falls back to the current time, so the picker always gets a
        ' valid value.
        If IsDate(r("BEDAT00").ToString) Then
            datum = CDate(r("BEDAT00"))
        Else
            datum = Now
        End If
        DateTimePicker4.Value = datum
        dt.Dispose()
    End Sub
#End Region

#Region "Speichern"
    ''' <summary>Speichert nur die Informationen des Dokuments (ohne Word) und gibt das Dokument wieder frei.</summary>
    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        Me.Cursor = Cursors.WaitCursor
        ' The Finally restores the cursor on every exit, including the early Exit Sub when
        ' mandatory values are missing and any exception.
        Try
            ' For a completed document, or in info-only mode, the document record, values,
            ' replacements, functions and cold index are skipped. Only notes, assignments and info
            ' messages are saved.
            If Not (Dokument_Ist_Abgeschlossen Or NurDokinfo) Then
                ' Missing mandatory values stop the whole save before anything is written, and the
                ' form stays open.
                If Not Pflichtwerte_Erfasst(DataSet1.Tables(0), DokWertList, mcbteam) Then Exit Sub
                ' The main record is written first, then values, replacements, functions and
                ' finally the cold index.
                Dokument_Sichern()
                Dokumentwerte_Sichern()
                Dokumentersetzen_Sichern()
                Dokumentfunktionen_sichern()
                Cold_Index_Bearbeiten(1)
            End If
            Notizen_Sichern()
            Dokumentzuordnungen_Sichern()
            Dokumentinfomeldungen_Sichern()
            ' This is the same release call btnCancel makes for an existing document. It runs only
            ' after all saves succeed.
            DivFnkt.Status_Dokumentbearbeitung(2, Dokumentid, False, "")
            Me.Close()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Dokument_Sichern()
        Dim dok As New edokadb.clsDokument
        dok.cpMainConnectionProvider = conn
        ' The record is read by Dokumentid before the fields are assigned, and Update writes it
        ' back.
        dok.sDokumentid = New SqlTypes.SqlString(Dokumentid)
        dok.SelectOne()
        ' CInt throws when the partner number text is empty or not numeric, which aborts the save
        ' at this point.
        dok.iNrpar00 = New SqlTypes.SqlInt32(CInt(txtPartnerInhaberNr.Text))
        dok.sBezeichnung = New SqlTypes.SqlString(txtBezeichnung.Text)
        dok.sBemerkung = New SqlTypes.SqlString(txtBemerkung.Text)
        dok.bGesperrt = New SqlTypes.SqlBoolean(cGesperrt.Checked)
        dok.bVertraulich = New SqlTypes.SqlBoolean(cvertraulich.Checked)
        dok.iVerantwortlich = New SqlTypes.SqlInt32(CInt(mcbverantwortlich.SelectedValue))
        ' bZustaendig_kube records which list supplied iZustaendiger. With the kube radio checked
        ' the kube selection is used, otherwise the responsible list.
        dok.bZustaendig_kube = New SqlTypes.SqlBoolean(rbZustaendigKube.Checked)
        If rbZustaendigKube.Checked Then
            dok.iZustaendiger = New SqlTypes.SqlInt32(CInt(mcbkube.SelectedValue))
        Else
            dok.iZustaendiger = New SqlTypes.SqlInt32(CInt(mcbzust.SelectedValue))
        End If
        dok.iPostzustellung = New SqlTypes.SqlInt32(CInt(mcbpostzustellung.SelectedValue))
        dok.iUnterschriftlinks = New SqlTypes.SqlInt32(CInt(mcbunterschriftlinks.SelectedValue))
        dok.iUnterschriftrechts = New SqlTypes.SqlInt32(CInt(mcbunterschriftrechts.SelectedValue))
        dok.iMutierertieam = New SqlTypes.SqlInt32(CInt(mcbteam.SelectedValue))
        dok.sZustelladresse = New SqlTypes.SqlString(txtZustelladresse.Text)
        dok.sAnredezustelladresse = New SqlTypes.SqlString(txtAnredeZusteller.Text)
        dok.daErstellungsdatum = New SqlTypes.SqlDateTime(DateTimePicker1.Value)
        dok.daArchivierungsdatum = New SqlTypes.SqlDateTime(DateTimePicker3.Value)
        ' A DBNull picker value is stored as 01.01.1900 rather than as null. Day and month are
        ' both 1, so the date order of the culture does not change the result.
        If DateTimePicker2.Value Is DBNull.Value Then
            dok.daTermin = New SqlTypes.SqlDateTime(CDate("01.01.1900"))
        Else
            dok.daTermin = New SqlTypes.SqlDateTime(CDate(DateTimePicker2.Value))
        End If
        If DateErinnerung.Value Is DBNull.Value Then
            dok.daErinnerungam = New SqlTypes.SqlDateTime(CDate("01.01.1900"))
        Else
            dok.daErinnerungam = New SqlTypes.SqlDateTime(CDate(DateErinnerung.Value))
        End If
        ' Locking records the current employee and the current time. Unlocking sets
        ' iGesperrt_durch to 0 and leaves daGesperrtam as it was read.
        If cGesperrt.Checked Then
            dok.iGesperrt_durch = New SqlTypes.SqlInt32(MitarbeiterNr)
            dok.daGesperrtam = New SqlTypes.SqlDateTime(Now)
        Else
            dok.iGesperrt_durch = New SqlTypes.SqlInt32(0)
        End If
        dok.iStatusnr = New SqlTypes.SqlInt32(CInt(mcbstatus.SelectedValue))
        dok.iMutierer = New SqlTypes.SqlInt32(MitarbeiterNr)
        dok.daMutiertam = New SqlTypes.SqlDateTime(Now)
        ' The connection is opened only around Update and closed right after it.
        conn.OpenConnection()
        dok.Update()
        conn.CloseConnection(True)
        dok.Dispose()
        ' A history row is written only when the status or the responsible person differs from the
        ' baselines set in Load_Defaults. Those baselines are the first status entry and the
        ' current employee.
        If mcbstatus.SelectedValue <> savestatus Or mcbverantwortlich.SelectedValue <> saveverantwortlicher Then
            Dim sHs As New Statushandling
            sHs.insert_history_status(mcbstatus.SelectedValue, Dokumentid, mcbverantwortlich.SelectedValue)
            sHs.Dispose()
        End If
    End Sub
#End Region

#Region "Indexmutation"
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim cmd As New SqlCommand
        ' An empty index partner takes the document's partner number, so the procedure always
        ' receives one.
        If TextBox1.Text = "" Then TextBox1.Text = txtPartnerInhaberNr.Text
        cmd.CommandText = "dbo.sp_dokumentinfo_indexmutation_sichern"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        Try
            cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
            ' Val reads the leading number of the text. "12ab" gives 12, and an empty text gives
            ' 0.
            cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Val(TextBox1.Text)))
            cmd.Parameters.Add(New SqlParameter("@vvnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, TextBox4.Text))
            cmd.Parameters.Add(New SqlParameter("@archivdatum", SqlDbType.DateTime, 8, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DateTimePicker4.Value))
            cmd.Parameters.Add(New SqlParameter("@geschaeftsfall", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, TextBox2.Text))
            cmd.Parameters.Add(New SqlParameter("@grundstueck", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, TextBox3.Text))
            cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            ' The connection is opened explicitly and closed in the Finally even on failure. The
            ' error is rethrown with the procedure name in the message.
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw New Exception("Indexmutation::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Connection.Close()
            cmd.Dispose()
        End Try
        ' The cached index values are updated only after ExecuteNonQuery succeeded, because an
        ' exception leaves the Sub before this point.
        vvnr = TextBox4.Text
        gf = TextBox2.Text
        gu = TextBox3.Text
        datum = DateTimePicker4.Value
        ' The comparison uses Val, so "0042" and "42" count as the same partner. On a real change
        ' the document partner follows the index partner. The display text is built as Str(number)
        ' & " " & name, which gives " 4711 Name", the same format btnPartnerInhaber uses.
        If Val(TextBox1.Text) <> Val(txtPartnerInhaberNr.Text) Then
            txtPartnerInhaberNr.Text = TextBox1.Text
            Partnernr = TextBox1.Text
            txtPartnerInhaber.Text = Str(Val(TextBox1.Text)) & " " & Partnername(CInt(Val(TextBox1.Text)))
        End If
    End Sub

    ''' <summary>
    ''' Looks up the partner by number and returns its short name from sBKPAR00.
    ''' </summary>
    Private Function Partnername(ByVal nrpar00 As Integer) As String
        Dim p As New edokadb.clsPartner
        p.cpMainConnectionProvider = conn
        p.iNRPAR00 = New SqlTypes.SqlInt32(nrpar00)
        p.SelectOne()
        Partnername = p.sBKPAR00.ToString
        p.Dispose()
    End Function

    ''' <summary>
    ''' Picks a partner for the index only. A denied partner shows message 30, but unlike
    ''' btnPartnerInhaber the form stays open and TextBox1 keeps its value.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim ps As New FrmPartnersuche
        ps.Dokumenttypnrnr = Dokumenttypnr
        ps.profilnr = Profilnr
        ps.NurAbfrage = False
        ps.ShowDialog()
        If ps.PartnerNr <> 0 Then
            If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, ps.PartnerNr, "", 2, 0, 0, 0) Then
                TextBox1.Text = ps.PartnerNr
            Else
                MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
            End If
        End If
        ps.Dispose()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The value selector lists entries for data origin "&PartnerVV&" of the partner in
        ' TextBox1. The dialog appears only if LoadData found data, and TextBox4 changes only on
        ' OK.
        Dim foresearch As New frmValueSelector
        foresearch.Partnernr = TextBox1.Text
        foresearch.Datenherkunft = "&PartnerVV&"
        foresearch.Text += Label12.Text
        foresearch.LoadData()
        If foresearch.Datenvorhanden Then
            foresearch.ShowDialog()
            If foresearch.DialogResult = Windows.Forms.DialogResult.OK Then
                TextBox4.Text = foresearch.SelWert
            End If
        End If
        foresearch.Dispose()
    End Sub

    Private Sub btnLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoeschen.Click
        ' Only the displayed VV number is cleared. It reaches the database when Button6 saves the
        ' index.
        TextBox4.Text = ""
    End Sub
#End Region

#Region "Buttons"
    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        HTMLHelp.ShowHelpToc("dokumentbearbeitungsdialog")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Partner_Anzeigen(txtPartnerInhaberNr.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Zusteller_Suchen(Dokumenttypnr, txtZustelladresse, txtAnredeZusteller)
    End Sub

    Private Sub txtZustelladresse_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZustelladresse.Leave
        ' Leading and trailing spaces are removed when the field loses focus, so they are not
        ' saved with the address.
        txtZustelladresse.Text = Trim(txtZustelladresse.Text)
    End Sub
#End Region

#Region "Notizen"
    Private Sub Notizlist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notizlist.MouseDown
        ' Moves the current row to the row under the pointer, so the context menu actions work on
        ' the row that was clicked.
        Notizlist.Bookmark = Notizlist.RowContaining(e.Y)
    End Sub

    Private Sub MnuNeueNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeueNotiz.Click
        ' A Nothing result means no note was added. In that case the employee dropdown and the
        ' column titles are not refreshed.
        If Notiz_Erfassen(Notizlist, Notizen) Is Nothing Then Exit Sub
        load_Mitarbeiter()
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")
    End Sub

    Private Sub MnuEditNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditNotiz.Click
        Notiz_Aendern(Notizlist, Notizen.Rows.Count)
    End Sub
#End Region

#Region "Zuordnungen, Ersetzen, Empfänger, Berechtigungen"
    Private Sub MnuDokZuordnungAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokZuordnungAdd.Click
        Zuordnung_Hinzufuegen(ZuordnungList, Dokumentzuorndungen, Profilnr, txtPartnerInhaberNr.Text, False)
    End Sub

    Private Sub MnuDokzuordnungDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokzuordnungDelete.Click
        ' The assignment is marked inactive rather than removed, so the row stays in
        ' Dokumentzuorndungen.
        ZuordnungList.Columns("aktiv").Value = False
        ZuordnungList.Refresh()
    End Sub

    Private Sub ZuordnungList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuordnungList.Click
    End Sub

    Private Sub MnuShowDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShowDoc.Click
        ' Opens the document referenced by dokumentid2 in the current assignment row.
        Dokument_Anzeigen(CStr(ZuordnungList.Columns("dokumentid2").Value))
    End Sub

    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        ' Delete and show make sense only on an existing row, so both are disabled for an empty
        ' grid.
        MnuDokzuordnungDelete.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
        MnuShowDoc.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Ersetzen_Hinzufuegen(ColdList, Dokumentersetzen, Dokumenttypnr, Dokumentid, Profilnr, txtPartnerInhaberNr.Text, "Dokument für Dokumentzuordnung auswählen", False)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' The replacement row is marked inactive. It stays in Dokumentersetzen.
        ColdList.Columns("aktiv").Value = False
    End Sub

    Private Sub ContextMenu7_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu7.Popup
        ' Both items follow ColdList.Enabled, which Load_Defaults sets from the type's
        ' bCold_ersetzen. A type without replacement therefore offers neither action.
        MenuItem5.Enabled = ColdList.Enabled
        MenuItem6.Enabled = ColdList.Enabled And ColdList.Splits(0).Rows.Count > 0
    End Sub

    Private Sub mnuInfoEmpfaengerAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerAdd.Click
        InfoEmpfaenger_Hinzufuegen(InfoMeldungList, DokumentInfoMeldungen, Dokumenttypnr, Dokumentid, False)
    End Sub

    Private Sub mnuInfoEmpfaengerDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerDelete.Click
        InfoMeldungList.Columns("aktiv").Value = False
        InfoMeldungList.Refresh()
    End Sub

    Private Sub ContextMenu4_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu4.Popup
        Try
            ' Rows whose typ is "1" cannot be deleted. Any error while reading the current row
            ' leaves the item's Enabled state as it was.
            mnuInfoEmpfaengerDelete.Enabled = InfoMeldungList.Splits(0).Rows.Count > 0 AndAlso InfoMeldungList.Columns("typ").Value.ToString <> "1"
        Catch
        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Berechtigungen_Anzeigen(Dokumenttypnr, Partnernr, cvertraulich.Checked, DokumentFunktionen)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The responsible list is rebuilt only when Berechtigung_Hinzufuegen reports that
        ' something was added.
        If Berechtigung_Hinzufuegen(DokumentFunktionenList, DokumentFunktionen, Dokumenttypnr, Partnernr, cvertraulich.Checked) Then FillMcbVerantwortlich()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' The function row is deactivated, and the responsible list is rebuilt because it depends
        ' on the active functions.
        DokumentFunktionenList.Columns("aktiv").Value = False
        DokumentFunktionenList.Refresh()
        FillMcbVerantwortlich()
    End Sub
#End Region

#Region "Zuständigkeit, Status"
    Private Sub mcbkube_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbkube.SelectedIndexChanged
        ' During loading this change is ignored. Afterwards the selected kube becomes
        ' teamzustaendig, which Generic_Select(7) uses to choose between a profile lookup and an
        ' employee lookup. Errors are swallowed, so a missing selection leaves the teams as they
        ' were.
        If On_Load Then Exit Sub
        Try
            teamzustaendig = mcbkube.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

    Private Sub mcbzust_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbzust.SelectedIndexChanged
        If On_Load Then Exit Sub
        Try
            ' This is the same team reload as for kube, driven by the responsible-person list.
            teamzustaendig = mcbzust.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

    Private Sub cbmoeglicheStati_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.DropDown
        ' Widening the list and showing cbsave happen together. Leave undoes both, back to width
        ' 21 with cbsave hidden.
        cbmoeglicheStati.Width = 200
        cbsave.Visible = True
    End Sub

    Private Sub cbmoeglicheStati_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.Leave
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
    End Sub

    Private Sub cbmoeglicheStati_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.SelectedValueChanged
        ' After a next status is chosen, the responsible list is rebuilt from the employees
        ' permitted for funktionsliste. It is unbound before being cleared, as in refresh_team.
        Folgestatus_Waehlen(cbmoeglicheStati, cbsave, txtstatus, Label11, mcbstatus, moeglichestati, selectedstatus, funktionsliste, AddressOf Generic_Select)
        mcbverantwortlich.DataSource = Nothing
        mcbverantwortlich.Items.Clear()
        mcbverantwortlich.Fill_Data(DivFnkt.Berechtigte_Mitarbeiter(0, 0, 0, Dokumentid, 3, 0, 0, 0, funktionsliste), False)
        ' Reselects the baseline responsible person rather than the previous selection.
        mcbverantwortlich.SelectedValue = saveverantwortlicher
        mcbverantwortlich.Focus()
    End Sub
#End Region

End Class
