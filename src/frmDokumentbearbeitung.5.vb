Imports System.Data.SqlClient
Imports C1.Win.C1TrueDBGrid

Partial Public Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form

#Region "Buttons"
    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
            If DivFnkt.EDOKA_Partner_Dokument(3, Dokumenttypnr) = False Then
                MyMsg.show_standardmessage(110, MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        Dim TN As Integer
        Try
            TN = DivFnkt.Erstellung_Erlaubt(txtPartnerInhaberNr.Text, Dokumenttypnr)
        Catch
            TN = 0
        End Try
        Select Case TN
            Case 1
                MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                Exit Sub
            Case 2
                MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                Exit Sub
        End Select
        If Check_Existing_Adresse = True And Trim(txtZustelladresse.Text) = "" Then
            MyMsg.show_standardmessage(610, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Try
            Dim partner As New edokadb.clsPartner
            partner.cpMainConnectionProvider = conn
            partner.iNRPAR00 = New SqlTypes.SqlInt32(CInt(Trim(txtPartnerInhaberNr.Text)))
            partner.SelectOne()
            If partner.bSaldiert.Value And Doktyp.bVertrag.Value Then
                MyMsg.show_standardmessage(234, MsgBoxStyle.Critical)
                partner.Dispose()
                Exit Sub
            End If
            partner.Dispose()
        Catch
        End Try
        If txtPartnerInhaber.Text = "" Then
            txtPartnerInhaber.Text = "9999999"
            txtPartnerInhaberNr.Text = "9999999"
        End If
        If Not Check_Dokumentfunktionen() Then Exit Sub

        Dim DT As DataTable = DataSet1.Tables(0)
        For i = 0 To DT.Rows.Count - 1
            If DT.Rows(i).Item("zwingend") Is DBNull.Value Then Continue For
            If DT.Rows(i).Item("zwingend") = True Then
                If DT.Rows(i).Item("feldwert") Is DBNull.Value OrElse DT.Rows(i).Item("feldwert") = "" Then
                    MyMsg.show_standardmessage(206, MsgBoxStyle.Critical)
                    DokWertList.Focus()
                    Exit Sub
                End If
            End If
        Next
        If mcbteam.SelectedValue = 0 Then
            MyMsg.show_standardmessage(207, MsgBoxStyle.Critical)
            mcbteam.Focus()
            Exit Sub
        End If
        btnWeiter.Enabled = False
        Dokument_Bearbeiten(CreateDocument)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If CreateDocument = False Then
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
            If BedingteRetournierung Then
                DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
            End If
            If Dokumentcoldindex_Changed = True Then
                Archivfnkt.Restore_Coldindex(general_ds.Tables(0), DokumentID)
            End If
            If dokumentid_changed = True Then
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
        If Partnersuche.PartnerNr <> 0 Then
            If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, Partnersuche.PartnerNr, "", 2, 0, 0, 0) Then
                If txtPartnerInhaber.Text <> "" And txtPartnerInhaber.Text <> Str(Partnersuche.PartnerNr) & " " & Partnersuche.PartnerKurzbezeichnnung Then
                    MyMsg.show_standardmessage(73, MsgBoxStyle.Information)
                End If
                txtPartnerInhaber.Text = Str(Partnersuche.PartnerNr) & " " & Partnersuche.PartnerKurzbezeichnnung
                txtPartnerInhaberNr.Text = Partnersuche.PartnerNr
                txtPartnerZusteller.Text = get_partnerzusteller(Partnersuche.PartnerNr)
                TabControl2.Enabled = True
                RBZustaendigZustaendiger.Checked = True
                mcbkube.DataSource = Nothing
                mcbkube.Text = ""
                mcbkube.Items.Clear()
                Partnernr = Partnersuche.PartnerNr
                VIBeachten = Partnersuche.VIBeachten
                FillMcbVerantwortlich()
                Banklagernd_Check()
            Else
                MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                Me.Close()
            End If
            PicVIBeachten.Visible = VIBeachten
            LabelVIBeachten.Visible = VIBeachten
            check_other_adresses(Partnernr)
            If DivFnkt.Check_Dokumenterstellung(1, Dokumenttypnr, CInt(Partnernr)) = 1 Then
                Me.Close()
            End If
        End If
        Partnersuche.Dispose()
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        HTMLHelp.ShowHelpToc("dokumentbearbeitungsdialog")
    End Sub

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
        Dim Partnersuche As New FrmPartnersuche
        Partnersuche.Dokumenttypnrnr = Dokumenttypnr
        Partnersuche.ShowDialog()
        If Not Partnersuche.PartnerNr = 0 Then
            txtZustelladresse.Text = Partnersuche.zustelladresse
            txtAnredeZusteller.Text = Partnersuche.Anrede
            txtZustelladresse.Focus()
        End If
        Partnersuche.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button3Br.Click
        MenuItem2_Click(sender, e)
    End Sub

    Private Sub PBoxQuestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBoxQuestion.Click
        ' Die Meldung weist auf weitere Adressen des Partners hin; sie werden auf der Seite "Zustelladresse" gewählt.
        TabControl2.SelectedTab = TabPage1
    End Sub
#End Region

#Region "Notizen"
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

    Private Sub MnuEditNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditNotiz.Click, Notizlist.DoubleClick
        Notiz_Bearbeiten(Notizlist)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click, Notizlistbr.DoubleClick
        Notiz_Bearbeiten(Notizlistbr)
    End Sub

    Private Sub MnuDeleteNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeleteNotiz.Click
        Notiz_Loeschen(Notizlist)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Notiz_Loeschen(Notizlistbr)
    End Sub

    Private Sub Notiz_Neu(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable)
        Dim newnotizen As New frmNotizen
        newnotizen.Mutierer = MitarbeiterNr.ToString
        newnotizen.Notiz = ""
        newnotizen.Betreff = ""
        newnotizen.ShowDialog()
        If newnotizen.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim dr As DataRow = tabelle.NewRow
            dr("betreff") = newnotizen.Betreff
            dr("notiz") = newnotizen.Notiz
            dr("aktiv") = True
            dr("erstellt_am") = Now
            dr("mutiert_am") = Now
            dr("mutierer") = MitarbeiterNr
            dr("ersteller") = MitarbeiterNr
            tabelle.Rows.Add(dr)
            grid.DataSource = Nothing
            grid.DataSource = tabelle
            DivFnkt.SpaltenTitel_Aktualisieren(grid, tabelle, "notizen")
            grid.Columns("mutierer").DropDown = drpMiatarbeiter
            For i = 0 To grid.Splits(0).Rows.Count - 1
                If grid.Columns("betreff").CellText(i) = newnotizen.Betreff Then
                    grid.Bookmark = i
                End If
            Next
        End If
        newnotizen.Dispose()
    End Sub

    Private Sub Notiz_Bearbeiten(ByVal grid As C1TrueDBGrid)
        If grid.Splits(0).Rows.Count = 0 Then Exit Sub
        Dim editNotizen As New frmNotizen
        editNotizen.Betreff = grid.Columns("betreff").Value
        editNotizen.Notiz = grid.Columns("Notiz").Value
        editNotizen.Mutierer = grid.Columns("Mutierer").Text
        editNotizen.MutiertAm = grid.Columns("Mutiert_Am").Text
        editNotizen.ShowDialog()
        If editNotizen.DialogResult = Windows.Forms.DialogResult.OK Then
            grid.Columns("betreff").Value = editNotizen.Betreff
            grid.Columns("notiz").Value = editNotizen.Notiz
            grid.Columns("Mutierer").Value = MitarbeiterNr
            grid.Columns("Mutiert_Am").Value = Now
        End If
        editNotizen.Dispose()
    End Sub

    Private Sub Notiz_Loeschen(ByVal grid As C1TrueDBGrid)
        Try
            grid.Columns("aktiv").Value = False
            grid.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Dokumentwerte"
    Private Sub MnuValueSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuValueSelect.Click, DokWertList.DoubleClick
        Wert_Auswaehlen(DokWertList)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click, DokWertListBR.DoubleClick
        Wert_Auswaehlen(DokWertListBR)
    End Sub

    ''' <summary>Wertauswahl der aktuellen Zeile nach Feldtyp: Kalender für Daten, Partnersuche oder Werteliste nach Datenherkunft.</summary>
    Private Sub Wert_Auswaehlen(ByVal grid As C1TrueDBGrid)
        If Not grid.Enabled Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            Select Case UCase(grid.Columns("feldtyp").Value.ToString)
                Case "DATUMSHORT", "DATUMMEDIUM", "DATUMLONG"
                    Dim frmKalender As New frmCalendar
                    frmKalender.ShowDialog()
                    If frmKalender.DialogResult = Windows.Forms.DialogResult.OK Then
                        Dim d As Date = frmKalender.MonthCalendar1.SelectionStart
                        Select Case UCase(grid.Columns("feldtyp").Value.ToString)
                            Case "DATUMSHORT"
                                grid.Columns("feldwert").Value = d.ToShortDateString
                            Case "DATUMMEDIUM"
                                grid.Columns("feldwert").Value = Format(d, "dd. MMMM yyyy")
                            Case Else
                                grid.Columns("feldwert").Value = d.ToLongDateString
                        End Select
                    End If
                    frmKalender.Dispose()
                Case "TEXT"
                    Dim herkunft As String = grid.Columns("Datenherkunft").Value.ToString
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
                        If herkunft = "&SekPartnerVV&" Then quelle = "&Partner&"
                        If herkunft = "&TerPartnerVV&" Then quelle = "&Partner3&"
                        If quelle <> "" Then
                            Dim Mystring As String = ""
                            For i = 0 To grid.Splits(0).Rows.Count - 1
                                If grid.Columns("datenherkunft").CellValue(i) = quelle Then
                                    Mystring = grid.Columns("feldwert").CellText(i)
                                End If
                            Next
                            Dim MyPos As Integer = InStr(Mystring, "-")
                            If MyPos < 1 Then
                                foresearch.Dispose()
                                Exit Sub
                            End If
                            foresearch.Partnernr = LTrim(Strings.Left(Mystring, MyPos - 1))
                        Else
                            foresearch.Partnernr = txtPartnerInhaberNr.Text
                        End If
                        foresearch.Text += grid.Columns(0).Value
                        foresearch.Datenherkunft = herkunft
                        foresearch.LoadData()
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
            DokWertList.Columns("feldwert").EditMask = DokWertList.Columns("eingabeformat").Value
            DokWertList.Columns("feldwert").EditMaskUpdate = True
        Catch
        End Try
    End Sub

    Private Sub DokWertList_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DokWertList.AfterColEdit
        DokWertList.Update()
    End Sub

    Private Sub DokWertList_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DokWertList.AfterColUpdate
        If DokWertList.Columns("Validierungsregel").Text <> "" Then
            DivFnkt.Check_Fieldvalue(DokWertList.Columns("feldwert").Text, DokWertList.Columns("Validierungsregel").Text)
        End If
    End Sub

    Private Sub DokWertList_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles DokWertList.BeforeColUpdate
        If InStr(DokWertList.Columns("Datenherkunft").Text, "VV") > 0 Then
            If Len(DokWertList.Columns("feldwert").Text) > 16 Then
                MyMsg.show_standardmessage(235, MsgBoxStyle.Critical)
                e.Cancel = True
            End If
        End If
        If e.ColIndex = 1 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub DokWertList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DokWertList.KeyDown
        If DokWertList.Columns("Readonly").Value.ToString = "True" Then
            MsgBox("Manuelle Eingaben sind in dieser Zeile nicht erlaubt.", MsgBoxStyle.Exclamation)
            DokWertList.Columns("Feldwert").Value = ""
        End If
    End Sub

    Private Sub DokWertList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DokWertList.MouseUp
        If e.Button = MouseButtons.Right Then
            DokWertList.Bookmark = DokWertList.RowContaining(e.Y)
        End If
    End Sub

    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        MnuValueSelect.Enabled = DokWertList.Columns("datenherkunft").Value.ToString <> ""
    End Sub
#End Region

#Region "Zuordnungen / Ersetzen"
    Private Sub MnuDokZuordnungAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokZuordnungAdd.Click
        Zuordnung_Hinzufuegen(ZuordnungList, Dokumentzuorndungen)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Zuordnung_Hinzufuegen(ZuordnunglistBR, Dokumentzuorndungenbr)
    End Sub

    Private Sub MnuDokzuordnungDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokzuordnungDelete.Click
        ZuordnungList.Columns("aktiv").Value = False
        ZuordnungList.Refresh()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ZuordnunglistBR.Columns("aktiv").Value = False
        ZuordnunglistBR.Refresh()
    End Sub

    Private Sub MnuShowDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShowDoc.Click
        Dokument_Anzeigen(CStr(ZuordnungList.Columns("dokumentid2").Value))
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dokument_Anzeigen(CStr(ZuordnunglistBR.Columns("dokumentid2").Value))
    End Sub

    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        MnuDokzuordnungDelete.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
        MnuShowDoc.Enabled = ZuordnungList.Splits(0).Rows.Count > 0
    End Sub

    Private Sub Zuordnung_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable)
        Dim list As frmTrefferliste = Dokument_Waehlen(Profilnr, txtPartnerInhaberNr.Text, "Dokument für Dokumentzuordnung auswählen")
        Try
            If Not list.SelectedDokumentid = "" Then
                Dim values(tabelle.Columns.Count - 1) As Object
                values(0) = 0
                values(2) = 1
                values(6) = 1
                values(8) = list.SelectedDokumentid
                values(10) = list.Dokumentbezeichnung
                tabelle.Rows.Add(values)
                grid.Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        list.Dispose()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Ersetzen_Hinzufuegen(ColdList, Dokumentersetzen, Dokumenttypnr, DokumentID)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Ersetzen_Hinzufuegen(coldlistbr, Dokumentersetzenbr, DokumenttypNrBr, DokumentIDBR)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ColdList.Columns("aktiv").Value = False
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        coldlistbr.Columns("aktiv").Value = False
    End Sub

    Private Sub Ersetzen_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable, ByVal typnr As Integer, ByVal hauptdokumentid As String)
        Dim list As frmTrefferliste = Dokument_Waehlen(Profilnr, txtPartnerInhaberNr.Text, "Zu ersetzendes Dokument auswählen")
        Try
            If Not list.SelectedDokumentid = "" Then
                If Check_Dokumentersetzen(typnr, list.SelectedDokumentid) Then
                    Dim values(tabelle.Columns.Count - 1) As Object
                    values(0) = DBNull.Value
                    If CreateDocument Then values(1) = "" Else values(1) = hauptdokumentid
                    values(2) = list.SelectedDokumentid
                    values(3) = True
                    values(8) = list.Dokumentbezeichnung
                    values(9) = list.dokumentdatum
                    tabelle.Rows.Add(values)
                    grid.Refresh()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        list.Dispose()
    End Sub

    Private Sub ContextMenu7_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu7.Popup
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
        InfoEmpfaenger_Hinzufuegen(InfoMeldungList, DokumentInfoMeldungen, Dokumenttypnr, DokumentID)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        InfoEmpfaenger_Hinzufuegen(InFoMeldungListBR, DokumentInfoMeldungenbr, DokumenttypNrBr, DokumentIDBR)
    End Sub

    Private Sub mnuInfoEmpfaengerDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerDelete.Click
        InfoMeldungList.Columns("aktiv").Value = False
        InfoMeldungList.Refresh()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        InFoMeldungListBR.Columns("aktiv").Value = False
        InFoMeldungListBR.Refresh()
    End Sub

    Private Sub InfoEmpfaenger_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable, ByVal typnr As Integer, ByVal dokumentid As String)
        Dim empfaenger As New frmInformationsEmpfaenger
        empfaenger.Dokumenttypnr = typnr
        If CreateDocument Then
            empfaenger.fromDokumenttyp = True
        Else
            empfaenger.fromDokumenttyp = False
            empfaenger.dokumentid = dokumentid
        End If
        empfaenger.ShowDialog()
        If empfaenger.DialogResult = Windows.Forms.DialogResult.OK Then
            If Len(empfaenger.Bemerkung) > 0 Then
                empfaenger.Bemerkung = empfaenger.Bemerkung & vbCrLf & "----------------------" & vbCrLf & vbCrLf
            End If
            tabelle.Rows.Add(New Object() {0, 0, empfaenger.Empfaenger, empfaenger.Empaengertext, empfaenger.Meldungsnr, empfaenger.Meldung,
                empfaenger.Bemerkung, empfaenger.Statusnr, empfaenger.Statustext, 1})
            grid.Refresh()
        End If
        empfaenger.Dispose()
    End Sub

    Private Sub InfoMeldungList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles InfoMeldungList.FetchRowStyle
        Try
            If InfoMeldungList.Columns("typ").CellValue(e.Row) = 1 Then
                e.CellStyle.BackColor = Color.CadetBlue
            End If
        Catch
        End Try
    End Sub

    Private Sub ContextMenu4_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu4.Popup
        Try
            mnuInfoEmpfaengerDelete.Enabled = InfoMeldungList.Splits(0).Rows.Count > 0 AndAlso InfoMeldungList.Columns("typ").Value.ToString <> "1"
        Catch
        End Try
    End Sub
#End Region

#Region "Berechtigungen"
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim sFunktionen As String = ""
        Try
            For i = 0 To DokumentFunktionen.Rows.Count - 1
                If DokumentFunktionen.Rows(i)("aktiv") = 1 Then
                    If sFunktionen <> "" Then sFunktionen = sFunktionen & ";"
                    sFunktionen = sFunktionen & LTrim(Str(DokumentFunktionen.Rows(i)("funktionsgruppenr")))
                End If
            Next
        Catch
        End Try
        Me.Cursor = Cursors.WaitCursor
        Dim berechtigungen As New frmBerechtigungen
        If cvertraulich.Checked Then
            berechtigungen.Fill_Berechtigungen(Dokumenttypnr, Partnernr, 1, sFunktionen)
        Else
            berechtigungen.Fill_Berechtigungen(Dokumenttypnr, Partnernr, 0, sFunktionen)
        End If
        Me.Cursor = Cursors.Default
        berechtigungen.ShowDialog()
        berechtigungen.Dispose()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Berechtigung_Hinzufuegen(DokumentFunktionenList, DokumentFunktionen, cvertraulich.Checked)
        FillMcbVerantwortlich()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Berechtigung_Hinzufuegen(DokumentFunktionenListBR, DokumentFunktionenbr, cVertraulichBR.Checked)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        DokumentFunktionenList.Columns("aktiv").Value = False
        DokumentFunktionenList.Refresh()
        FillMcbVerantwortlich()
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        DokumentFunktionenListBR.Columns("aktiv").Value = False
        DokumentFunktionenListBR.Refresh()
    End Sub

    Private Sub Berechtigung_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable, ByVal vertraulich As Boolean)
        Dim frmBerechtigung As New frmDokumentberechtigung
        frmBerechtigung.Dokumenttyp = Dokumenttypnr
        frmBerechtigung.Partnernr = Val(Partnernr)
        frmBerechtigung.Vertraulich = vertraulich
        frmBerechtigung.ShowDialog()
        If frmBerechtigung.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim values(tabelle.Columns.Count - 1) As Object
            values(0) = DBNull.Value
            values(1) = frmBerechtigung.Funktionsgruppebezeichnung
            values(2) = frmBerechtigung.Funktionsgruppenr
            values(3) = frmBerechtigung.Anzeigen
            values(4) = frmBerechtigung.Bearbeiten
            values(5) = frmBerechtigung.Loeschen
            values(6) = frmBerechtigung.Abschliessen
            values(7) = True
            values(8) = Now
            values(9) = MitarbeiterNr
            tabelle.Rows.Add(values)
            grid.Refresh()
        End If
        frmBerechtigung.Dispose()
    End Sub

    Private Sub cvertraulich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cvertraulich.CheckedChanged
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
        If Not rbZustaendigKube.Checked Or mcbkube Is Nothing Then Exit Sub
        mcbzust.Enabled = False
        mcbkube.Enabled = True
        If On_Load Then Exit Sub
        mcbkube.DataSource = Nothing
        mcbkube.Items.Clear()
        mcbkube.Fill_Data(Generic_Select(8), False)
        If mcbkube.Items.Count = 0 Then
            mcbkube.Text = ""
            RBZustaendigZustaendiger.Checked = True
            MyMsg.show_standardmessage(24, MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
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
            teamzustaendig = mcbzust.SelectedValue
            refresh_team()
        Catch
        End Try
    End Sub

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
        DateTimePicker3.Value = DateTimePicker1.Value
    End Sub

    Private Sub DateTimePicker2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker2.KeyDown
        If e.KeyCode = Keys.Delete Then
            DateTimePicker2.ResetText()
            DateTimePicker2.Value = DBNull.Value
        End If
    End Sub

    Private Sub txtZustelladresse_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZustelladresse.Leave
        txtZustelladresse.Text = Trim(txtZustelladresse.Text)
    End Sub

    Private Sub cbmoeglicheStati_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.DropDown
        cbmoeglicheStati.Width = 200
        cbsave.Visible = True
    End Sub

    Private Sub cbmoeglicheStati_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.Leave
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
    End Sub

    ''' <summary>Zeigt, wer für den gewählten Folgestatus berechtigt ist: die Verantwortlichen-Liste folgt dessen Funktionen.</summary>
    Private Sub cbmoeglicheStati_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.SelectedValueChanged
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
        txtstatus.Text = cbmoeglicheStati.Text
        Label11.Visible = True
        txtstatus.Visible = True
        If txtstatus.Text = mcbstatus.Text Then
            Label11.Visible = False
            txtstatus.Visible = False
            selectedstatus = 0
        Else
            For i = 0 To moeglichestati.Rows.Count - 1
                If txtstatus.Text = moeglichestati.Rows(i)("bezeichnung") Then
                    selectedstatus = moeglichestati.Rows(i)("nr")
                End If
            Next
        End If
        funktionsliste = ""
        Dim table As DataTable = Generic_Select(16)
        For i = 0 To table.Rows.Count - 1
            If funktionsliste <> "" Then funktionsliste = funktionsliste & ";"
            funktionsliste = funktionsliste & LTrim(table.Rows(i)("funktionnr").ToString)
        Next
        fill_mcbmitarbeiter()
        mcbverantwortlich.SelectedValue = saveverantwortlicher
        mcbverantwortlich.Focus()
    End Sub
#End Region

End Class
