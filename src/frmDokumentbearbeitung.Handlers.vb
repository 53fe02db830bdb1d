Imports System.Data.SqlClient
Imports C1.Win.C1TrueDBGrid

Partial Public Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form

#Region "Buttons"
    ''' <summary>
    ''' Checks run in a fixed order, and any one of them can end the click: creation allowed,
    ''' delivery address present, partner/contract rule, placeholder partner, document functions,
    ''' mandatory values. Only then does Dokument_Bearbeiten run with CreateDocument as its neu
    ''' argument.
    ''' </summary>
    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        If Not Erstellung_Moeglich(txtPartnerInhaberNr.Text, Dokumenttypnr) Then Exit Sub
        ' When Check_Existing_Adresse is set, an address made only of spaces counts as empty and
        ' blocks the run with message 610.
        If Check_Existing_Adresse = True And Trim(txtZustelladresse.Text) = "" Then
            MyMsg.show_standardmessage(610, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Any failure while loading the partner is swallowed, including a non-numeric partner
        ' number in CInt. The run then continues without the bSaldiert check.
        Try
            Dim partner As New edokadb.clsPartner
            partner.cpMainConnectionProvider = conn
            partner.iNRPAR00 = New SqlTypes.SqlInt32(CInt(Trim(txtPartnerInhaberNr.Text)))
            partner.SelectOne()
            ' A partner with bSaldiert set cannot get a document of a type with bVertrag set. The
            ' partner object is disposed and the form stays open.
            If partner.bSaldiert.Value And Doktyp.bVertrag.Value Then
                MyMsg.show_standardmessage(234, MsgBoxStyle.Critical)
                partner.Dispose()
                Exit Sub
            End If
            partner.Dispose()
        Catch
        End Try
        ' With no partner chosen, both fields get "9999999". Dokument_Bearbeiten later converts
        ' txtPartnerInhaberNr with CInt, so it always receives a number here.
        If txtPartnerInhaber.Text = "" Then
            txtPartnerInhaber.Text = "9999999"
            txtPartnerInhaberNr.Text = "9999999"
        End If
        If Not Check_Dokumentfunktionen(pnlBerechtigungen, DokumentFunktionen) Then Exit Sub
        If Not Pflichtwerte_Erfasst(DataSet1.Tables(0), DokWertList, mcbteam) Then Exit Sub
        ' Disabled so that a second click cannot start another run. Dokument_Bearbeiten enables
        ' the button again on the paths that keep the form open: failed creation, cancel in the
        ' value dialog, and exceptions.
        btnWeiter.Enabled = False
        Dokument_Bearbeiten(CreateDocument)
        ' A run that left the form hidden ends the dialog; Mono enables the windows it disabled only when the dialog closes.
        If Not Me.Visible Then Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' For an existing document, the status of DokumentID is reset to 2, and also of DokumentIDBR
    ''' when BedingteRetournierung is set. Any COLD index or ID changes made in this dialog are
    ''' reverted. A new document only gets its barcode label updated with 2, whereas
    ''' Dokument_Bearbeiten uses 1.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If CreateDocument = False Then
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
            If BedingteRetournierung Then
                DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
            End If
            If Dokumentcoldindex_Changed = True Then
                ' The restore reads the first table of general_ds. Dokument_Bearbeiten hands w the
                ' last table instead.
                Archivfnkt.Restore_Coldindex(general_ds.Tables(0), DokumentID)
            End If
            If dokumentid_changed = True Then
                ' The ID change is reverted by mapping the current DokumentID back to
                ' Dokumentidalt.
                Archivfnkt.change_dokumentid(DokumentID, Dokumentidalt)
            End If
        Else
            Update_Bclabel(2)
        End If
        Me.Close()
    End Sub

    Private Sub btnPartnerInhaber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartnerInhaber.Click
        Dim Partnersuche As New FrmPartnersuche
        Partnersuche.profilnr = Profilnr
        Partnersuche.Dokumenttypnrnr = Dokumenttypnr
        Partnersuche.NurAbfrage = False
        Partnersuche.ShowDialog()
        ' A PartnerNr of 0 means the search closed without a choice. Nothing on the form changes,
        ' and the dialog is only disposed.
        If Partnersuche.PartnerNr <> 0 Then
            ' An unauthorized choice shows message 30 and closes the whole form, not only the
            ' search.
            If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, Partnersuche.PartnerNr, "", 2, 0, 0, 0) Then
                ' Message 73 appears only when a different partner replaces one already shown. The
                ' comparison uses the same text that the next line builds: Str(123) gives " 123",
                ' so the text is " 123 Name".
                If txtPartnerInhaber.Text <> "" And txtPartnerInhaber.Text <> Str(Partnersuche.PartnerNr) & " " & Partnersuche.PartnerKurzbezeichnnung Then
                    MyMsg.show_standardmessage(73, MsgBoxStyle.Information)
                End If
                txtPartnerInhaber.Text = Str(Partnersuche.PartnerNr) & " " & Partnersuche.PartnerKurzbezeichnnung
                txtPartnerInhaberNr.Text = Partnersuche.PartnerNr
                txtPartnerZusteller.Text = get_partnerzusteller(Partnersuche.PartnerNr)
                TabControl2.Enabled = True
                RBZustaendigZustaendiger.Checked = True
                ' The kube combo is emptied and the choice goes back to Zustaendiger, so the kube
                ' list must be loaded again through rbZustaendigKube for the new partner.
                mcbkube.DataSource = Nothing
                mcbkube.Text = ""
                mcbkube.Items.Clear()
                Partnernr = Partnersuche.PartnerNr
                VIBeachten = Partnersuche.VIBeachten
                ' The responsible list and the bank-storage check depend on the new Partnernr,
                ' which is why they run after it is set.
                FillMcbVerantwortlich()
                Banklagernd_Check()
            Else
                MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                Me.Close()
            End If
            ' These lines run after both branches. After the unauthorized branch, Partnernr and
            ' VIBeachten still hold the previous partner's values.
            PicVIBeachten.Visible = VIBeachten
            LabelVIBeachten.Visible = VIBeachten
            check_other_adresses(Partnernr)
            ' When Check_Dokumenterstellung returns 1 for this type and partner, the form closes.
            If DivFnkt.Check_Dokumenterstellung(1, Dokumenttypnr, CInt(Partnernr)) = 1 Then
                Me.Close()
            End If
        End If
        Partnersuche.Dispose()
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        HTMLHelp.ShowHelpToc("dokumentbearbeitungsdialog")
    End Sub

    ''' <summary>
    ''' The dialog always starts empty. Only OK stores the text in txtBemerkungVerantwortlicher,
    ''' which Dokument_Bearbeiten later hands to w.
    ''' </summary>
    Private Sub btntxtBemerkung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntxtBemerkung.Click
        Dim frmtxt As New frmtxtBemerkung
        frmtxt.txtBemerkung.Text = ""
        frmtxt.ShowDialog()
        If frmtxt.DialogResult = Windows.Forms.DialogResult.OK Then
            txtBemerkungVerantwortlicher = frmtxt.txtBemerkung.Text
        End If
        frmtxt.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Partner_Anzeigen(txtPartnerInhaberNr.Text)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Zusteller_Suchen(Dokumenttypnr, txtZustelladresse, txtAnredeZusteller)
    End Sub

    ''' <summary>
    ''' Both buttons, in the main part and in the BR part, open the same authorization view through
    ''' MenuItem2_Click.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button3Br.Click
        MenuItem2_Click(sender, e)
    End Sub

    Private Sub PBoxQuestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBoxQuestion.Click
        ' Die Meldung weist auf weitere Adressen des Partners hin; sie werden auf der Seite "Zustelladresse" gewählt.
        TabControl2.SelectedTab = TabPage1
    End Sub
#End Region

#Region "Notizen"
    ''' <summary>
    ''' Any mouse button moves the current row to the row under the pointer, so that menu commands
    ''' and double-clicks act on it. One handler serves both note grids.
    ''' </summary>
    Private Sub Notizlist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notizlist.MouseDown, Notizlistbr.MouseDown
        Dim grid As C1TrueDBGrid = CType(sender, C1TrueDBGrid)
        grid.Bookmark = grid.RowContaining(e.Y)
    End Sub

    Private Sub MnuNeueNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeueNotiz.Click
        Notiz_Neu(Notizlist, Notizen)
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Notiz_Neu(Notizlistbr, Notizenbr)
    End Sub

    ''' <summary>
    ''' The grid and its current row count go to Notiz_Aendern. The BR grid below uses the same call
    ''' with its own grid.
    ''' </summary>
    Private Sub MnuEditNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditNotiz.Click, Notizlist.DoubleClick
        Notiz_Aendern(Notizlist, Notizlist.Splits(0).Rows.Count)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click, Notizlistbr.DoubleClick
        Notiz_Aendern(Notizlistbr, Notizlistbr.Splits(0).Rows.Count)
    End Sub

    Private Sub MnuDeleteNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeleteNotiz.Click
        Notiz_Loeschen(Notizlist)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Notiz_Loeschen(Notizlistbr)
    End Sub

    ''' <summary>
    ''' Notiz_Erfassen returns Nothing when the entry is cancelled, and the grid is then left
    ''' untouched. Otherwise the column titles and the mutierer drop-down are applied again before
    ''' the new note is selected.
    ''' </summary>
    Private Sub Notiz_Neu(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable)
        Dim betreff As String = Notiz_Erfassen(grid, tabelle)
        If betreff Is Nothing Then Exit Sub
        DivFnkt.SpaltenTitel_Aktualisieren(grid, tabelle, "notizen")
        grid.Columns("mutierer").DropDown = drpMiatarbeiter
        ' The note is found by its subject text. When several rows share that subject, the last
        ' one is selected.
        For i = 0 To grid.Splits(0).Rows.Count - 1
            If grid.Columns("betreff").CellText(i) = betreff Then
                grid.Bookmark = i
            End If
        Next
    End Sub
#End Region

#Region "Dokumentwerte"
    ''' <summary>
    ''' The menu item and a double-click both open the selection for the main value grid. MenuItem22
    ''' does the same for the BR grid.
    ''' </summary>
    Private Sub MnuValueSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuValueSelect.Click, DokWertList.DoubleClick
        Wert_Auswaehlen(DokWertList)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click, DokWertListBR.DoubleClick
        Wert_Auswaehlen(DokWertListBR)
    End Sub

    ''' <summary>Wertauswahl der aktuellen Zeile nach Feldtyp: Kalender für Daten, Partnersuche oder Werteliste nach Datenherkunft.</summary>
    Private Sub Wert_Auswaehlen(ByVal grid As C1TrueDBGrid)
        ' A disabled grid gets no selection dialog and no wait cursor.
        If Not grid.Enabled Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            ' feldtyp is compared in upper case, so "datumshort" also opens the calendar. Types
            ' other than the date types and TEXT do nothing.
            Select Case UCase(grid.Columns("feldtyp").Value.ToString)
                Case "DATUMSHORT", "DATUMMEDIUM", "DATUMLONG"
                    Datum_Waehlen(grid)
                Case "TEXT"
                    Dim herkunft As String = grid.Columns("Datenherkunft").Value.ToString
                    ' The 8-character prefix test also matches sources such as "&Partner3&". The
                    ' value is stored as number, hyphen, short name: partner 123 gives "
                    ' 123-Name", because Str adds a leading space.
                    If Strings.Left(herkunft, 8) = "&Partner" Then
                        Dim ftpsearch As New FrmPartnersuche
                        ftpsearch.ShowDialog()
                        If ftpsearch.PartnerNr <> 0 Then
                            grid.Columns("feldwert").Value = Str(ftpsearch.PartnerNr) & "-" & ftpsearch.PartnerKurzbezeichnnung
                        End If
                        ftpsearch.Dispose()
                    ElseIf Strings.Left(herkunft, 1) = "&" Then
                        Dim foresearch As New frmValueSelector()
                        Dim quelle As String = ""
                        ' The secondary and tertiary VV sources take their partner from the row
                        ' whose Datenherkunft is "&Partner&" or "&Partner3&". All other sources
                        ' use the document's partner. When several rows match, the last one wins.
                        If herkunft = "&SekPartnerVV&" Then quelle = "&Partner&"
                        If herkunft = "&TerPartnerVV&" Then quelle = "&Partner3&"
                        If quelle <> "" Then
                            Dim Mystring As String = ""
                            For i = 0 To grid.Splits(0).Rows.Count - 1
                                If grid.Columns("datenherkunft").CellValue(i) = quelle Then
                                    Mystring = grid.Columns("feldwert").CellText(i)
                                End If
                            Next
                            ' The partner number is the text before the first hyphen, with leading
                            ' spaces removed: " 123-Name" gives "123". With no hyphen, for example
                            ' in an empty value, the method ends without a dialog.
                            Dim MyPos As Integer = InStr(Mystring, "-")
                            If MyPos < 1 Then
                                foresearch.Dispose()
                                Exit Sub
                            End If
                            foresearch.Partnernr = LTrim(Strings.Left(Mystring, MyPos - 1))
                        Else
                            foresearch.Partnernr = txtPartnerInhaberNr.Text
                        End If
                        ' The caption gets the value of the first column of the current row
                        ' appended.
                        foresearch.Text += grid.Columns(0).Value
                        foresearch.Datenherkunft = herkunft
                        foresearch.LoadData()
                        ' The dialog opens only when LoadData found values. The validation rule is
                        ' then checked against the current value, even if the dialog was
                        ' cancelled.
                        If foresearch.Datenvorhanden = True Then
                            foresearch.ShowDialog()
                            If foresearch.DialogResult = Windows.Forms.DialogResult.OK Then
                                grid.Columns("feldwert").Value = foresearch.SelWert
                            End If
                            If grid.Columns("Validierungsregel").Text <> "" Then
                                DivFnkt.Check_Fieldvalue(grid.Columns("feldwert").Text, grid.Columns("Validierungsregel").Text)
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
            ' The edit mask follows the eingabeformat of the row that just became current. Errors,
            ' such as a null format, are ignored, and the previous mask stays.
            DokWertList.Columns("feldwert").EditMask = DokWertList.Columns("eingabeformat").Value
            DokWertList.Columns("feldwert").EditMaskUpdate = True
        Catch
        End Try
    End Sub

    Private Sub DokWertList_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DokWertList.AfterColEdit
        ' Commits the edited cell at once, so that the value reaches the row before the next
        ' action.
        DokWertList.Update()
    End Sub

    Private Sub DokWertList_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DokWertList.AfterColUpdate
        ' The validation rule is checked only when the row has one. The check runs on the text
        ' that was just committed.
        If DokWertList.Columns("Validierungsregel").Text <> "" Then
            DivFnkt.Check_Fieldvalue(DokWertList.Columns("feldwert").Text, DokWertList.Columns("Validierungsregel").Text)
        End If
    End Sub

    Private Sub DokWertList_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles DokWertList.BeforeColUpdate
        ' For sources containing "VV", values longer than 16 characters are refused with message
        ' 235 and the edit is cancelled. For example, 17 characters are refused and 16 are
        ' accepted.
        If InStr(DokWertList.Columns("Datenherkunft").Text, "VV") > 0 Then
            If Len(DokWertList.Columns("feldwert").Text) > 16 Then
                MyMsg.show_standardmessage(235, MsgBoxStyle.Critical)
                e.Cancel = True
            End If
        End If
        ' Edits in column index 1 are always cancelled, whatever the row.
        If e.ColIndex = 1 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DokWertList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DokWertList.KeyDown
        ' Readonly is compared as the text "True". Any key in such a row shows the notice and
        ' clears feldwert.
        If DokWertList.Columns("Readonly").Value.ToString = "True" Then
            MsgBox("Manuelle Eingaben sind in dieser Zeile nicht erlaubt.", MsgBoxStyle.Exclamation)
            DokWertList.Columns("Feldwert").Value = ""
        End If
    End Sub

    Private Sub DokWertList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DokWertList.MouseUp
        ' Only the right button moves the current row here, so the context menu acts on the row
        ' under the pointer.
        If e.Button = MouseButtons.Right Then
            DokWertList.Bookmark = DokWertList.RowContaining(e.Y)
        End If
    End Sub

    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        ' Select is offered only when the current row names a data source, which matches the cases
        ' Wert_Auswaehlen handles.
        MnuValueSelect.Enabled = DokWertList.Columns("datenherkunft").Value.ToString <> ""
    End Sub
#End Region

#Region "Zuordnungen / Ersetzen"
    ''' <summary>
    ''' The add calls for the main grid and the BR grid differ only in the grid and table they pass.
    ''' Both use the document's partner.
    ''' </summary>
    Private Sub MnuDokZuordnungAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokZuordnungAdd.Click
        Zuordnung_Hinzufuegen(ZuordnungList, Dokumentzuorndungen, Profilnr, txtPartnerInhaberNr.Text, True)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Zuordnung_Hinzufuegen(ZuordnunglistBR, Dokumentzuorndungenbr, Profilnr, txtPartnerInhaberNr.Text, True)
    End Sub

    Private Sub MnuDokzuordnungDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokzuordnungDelete.Click
        ' Deleting only sets aktiv to False on the current row. The row stays in the table.
        ZuordnungList.Columns("aktiv").Value = False
        ZuordnungList.Refresh()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ZuordnunglistBR.Columns("aktiv").Value = False
        ZuordnunglistBR.Refresh()
    End Sub

    Private Sub MnuShowDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShowDoc.Click
        ' The document shown is the one in dokumentid2 of the current assignment row.
        Dokument_Anzeigen(CStr(ZuordnungList.Columns("dokumentid2").Value))
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dokument_Anzeigen(CStr(ZuordnunglistBR.Columns("dokumentid2").Value))
    End Sub

    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        ' Delete and show are offered only when the grid has rows.
        MnuDokzuordnungDelete.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
        MnuShowDoc.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' A new document has no ID yet, so an empty ID is passed. An existing one passes
        ' DokumentID, and the BR variant passes DokumentIDBR.
        Ersetzen_Hinzufuegen(ColdList, Dokumentersetzen, Dokumenttypnr, IIf(CreateDocument, "", DokumentID), Profilnr, txtPartnerInhaberNr.Text, "Zu ersetzendes Dokument auswählen", True)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Ersetzen_Hinzufuegen(coldlistbr, Dokumentersetzenbr, DokumenttypNrBr, IIf(CreateDocument, "", DokumentIDBR), Profilnr, txtPartnerInhaberNr.Text, "Zu ersetzendes Dokument auswählen", True)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Marks the row inactive without refreshing the grid, unlike the other delete items.
        ColdList.Columns("aktiv").Value = False
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        coldlistbr.Columns("aktiv").Value = False
    End Sub

    Private Sub ContextMenu7_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu7.Popup
        ' ErsetzenMoeglich gates both items. Delete also needs at least one row.
        MenuItem5.Enabled = ErsetzenMoeglich
        MenuItem6.Enabled = ErsetzenMoeglich And ColdList.Splits(0).Rows.Count > 0
    End Sub

    Private Sub ContextMenu10_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu10.Popup
        MenuItem11.Enabled = ErsetzenMoeglichbr
        MenuItem12.Enabled = ErsetzenMoeglichbr And coldlistbr.Splits(0).Rows.Count > 0
    End Sub
#End Region

#Region "Informationsempfänger"
    Private Sub mnuInfoEmpfaengerAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerAdd.Click
        ' CreateDocument is passed along with the ID, since a new document's ID is not stored yet.
        InfoEmpfaenger_Hinzufuegen(InfoMeldungList, DokumentInfoMeldungen, Dokumenttypnr, DokumentID, CreateDocument)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        InfoEmpfaenger_Hinzufuegen(InFoMeldungListBR, DokumentInfoMeldungenbr, DokumenttypNrBr, DokumentIDBR, CreateDocument)
    End Sub

    Private Sub mnuInfoEmpfaengerDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerDelete.Click
        ' As with assignments, the recipient is only marked inactive and stays in the table.
        InfoMeldungList.Columns("aktiv").Value = False
        InfoMeldungList.Refresh()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        InFoMeldungListBR.Columns("aktiv").Value = False
        InFoMeldungListBR.Refresh()
    End Sub

    Private Sub InfoMeldungList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles InfoMeldungList.FetchRowStyle
        Try
            ' Rows with typ 1 are highlighted. Errors, such as a null value, leave the row's style
            ' unchanged.
            If InfoMeldungList.Columns("typ").CellValue(e.Row) = 1 Then
                e.CellStyle.BackColor = Color.CadetBlue
            End If
        Catch
        End Try
    End Sub

    Private Sub ContextMenu4_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu4.Popup
        Try
            ' Rows with typ 1 cannot be deleted from the menu. When an error occurs, the item
            ' keeps its previous state.
            mnuInfoEmpfaengerDelete.Enabled = InfoMeldungList.Splits(0).Rows.Count > 0 AndAlso InfoMeldungList.Columns("typ").Value.ToString <> "1"
        Catch
        End Try
    End Sub
#End Region

#Region "Berechtigungen"
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Berechtigungen_Anzeigen(Dokumenttypnr, Partnernr, cvertraulich.Checked, DokumentFunktionen, Me)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The responsible list is filled again after a function is added to the main list, since
        ' it depends on the document functions. The BR list does not trigger this.
        Berechtigung_Hinzufuegen(DokumentFunktionenList, DokumentFunktionen, Dokumenttypnr, Partnernr, cvertraulich.Checked)
        FillMcbVerantwortlich()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Berechtigung_Hinzufuegen(DokumentFunktionenListBR, DokumentFunktionenbr, Dokumenttypnr, Partnernr, cVertraulichBR.Checked)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Removing a main-list function also fills the responsible list again.
        DokumentFunktionenList.Columns("aktiv").Value = False
        DokumentFunktionenList.Refresh()
        FillMcbVerantwortlich()
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        DokumentFunktionenListBR.Columns("aktiv").Value = False
        DokumentFunktionenListBR.Refresh()
    End Sub

    Private Sub cvertraulich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvertraulich.CheckedChanged
        ' During loading, changes to the confidentiality box do not fill the responsible list
        ' again.
        If On_Load Then Exit Sub
        Try
            FillMcbVerantwortlich()
            mcbverantwortlich.Focus()
        Catch
        End Try
    End Sub
#End Region

#Region "Status, Zuständigkeit, Team"
    Private Sub rbZustaendigKube_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZustaendigKube.CheckedChanged
        ' The handler also fires on uncheck and then does nothing. During loading, only the
        ' enabled states are switched. Otherwise the kube list is filled again from
        ' Generic_Select(8).
        If Not rbZustaendigKube.Checked Or mcbkube Is Nothing Then Exit Sub
        mcbzust.Enabled = False
        mcbkube.Enabled = True
        If On_Load Then Exit Sub
        mcbkube.DataSource = Nothing
        mcbkube.Items.Clear()
        mcbkube.Fill_Data(Generic_Select(8), False)
        ' With no kube entries, the choice goes back to Zustaendiger, and its own handler switches
        ' the combos back. Message 24 then informs the user.
        If mcbkube.Items.Count = 0 Then
            mcbkube.Text = ""
            RBZustaendigZustaendiger.Checked = True
            MyMsg.show_standardmessage(24, MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            ' The first kube entry is selected, and its value becomes teamzustaendig before the
            ' team is refreshed.
            mcbkube.SelectedIndex = 0
            teamzustaendig = mcbkube.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

    Private Sub RBZustaendigZustaendiger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBZustaendigZustaendiger.CheckedChanged
        If Not RBZustaendigZustaendiger.Checked Or mcbzust Is Nothing Then Exit Sub
        mcbkube.Enabled = False
        mcbzust.Enabled = True
        If On_Load Then Exit Sub
        Try
            ' Switching back takes the team from the current entry of mcbzust.
            teamzustaendig = mcbzust.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Leaving either combo refreshes the team, even when the selection did not change.
    ''' </summary>
    Private Sub mcbzust_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbzust.Leave, mcbkube.Leave
        If On_Load Then Exit Sub
        refresh_team()
    End Sub

    Private Sub mcbkube_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbkube.SelectedIndexChanged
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
            teamzustaendig = mcbzust.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If On_Load Then Exit Sub
        ' The archive date follows the creation date. Dokument_Bearbeiten stores DateTimePicker1
        ' as daErstellungsdatum and DateTimePicker3 as daArchivierungsdatum.
        DateTimePicker3.Value = DateTimePicker1.Value
    End Sub

    Private Sub DateTimePicker2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker2.KeyDown
        If e.KeyCode = Keys.Delete Then
            DateTimePicker2.ResetText()
            ' Delete sets the value to DBNull. Dokument_Bearbeiten then stores 01.01.1900 as
            ' daTermin.
            DateTimePicker2.Value = DBNull.Value
        End If
    End Sub

    Private Sub txtZustelladresse_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZustelladresse.Leave
        ' The stored address never has leading or trailing spaces. btnWeiter_Click also trims it
        ' before its emptiness check.
        txtZustelladresse.Text = Trim(txtZustelladresse.Text)
    End Sub

    Private Sub cbmoeglicheStati_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.DropDown
        ' The combo widens to 200 while open and shows cbsave. Leaving shrinks it back to 21 and
        ' hides cbsave.
        cbmoeglicheStati.Width = 200
        cbsave.Visible = True
    End Sub

    Private Sub cbmoeglicheStati_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.Leave
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
    End Sub

    ''' <summary>Zeigt, wer für den gewählten Folgestatus berechtigt ist: die Verantwortlichen-Liste folgt dessen Funktionen.</summary>
    Private Sub cbmoeglicheStati_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.SelectedValueChanged
        Folgestatus_Waehlen(cbmoeglicheStati, cbsave, txtstatus, Label11, mcbstatus, moeglichestati, selectedstatus, funktionsliste, AddressOf Generic_Select)
        fill_mcbmitarbeiter()
        ' The earlier responsible choice is put back after fill_mcbmitarbeiter fills the list
        ' again.
        mcbverantwortlich.SelectedValue = saveverantwortlicher
        mcbverantwortlich.Focus()
    End Sub
#End Region

End Class
