Imports ElneVex

''' <summary>
''' Document jobs from the program's own callers: frmDokumentInfoEdit as the hit list opens it (for a Kundenbrief of partner
''' 880002 made by frmDokumentbearbeitung), the user's package edited and copied in the template selection, the
''' receipt of a bank-retained delivery edited from the deliveries list, and the document list of a partner opened from
''' the main menu and from the spooler.
''' </summary>
Public Class DokumentjobsTests
    Implements IDisposable

    ''' <summary>
    ''' Key of the document the running test created. Erstellen sets it before its first assertion,
    ''' so Aufraeumen can still remove the document when that assertion fails. The re-edit test
    ''' moves it to each new key the document gets.
    ''' </summary>
    Private m_Dokument As String = ""

    ''' <summary>
    ''' The cleanup also runs before each test. Rows left by an aborted earlier run (index mutation
    ''' 990311, the packages, the two folders) would otherwise clash with the fixed keys and names
    ''' the tests insert.
    ''' </summary>
    Public Sub New()
        Ui.Login()
        Aufraeumen()
    End Sub

    ''' <summary>
    ''' Shared by the constructor and Dispose. It removes the test's document, if one was recorded,
    ''' and the rows the tests insert with fixed keys or names.
    ''' </summary>
    Private Sub Aufraeumen()
        If m_Dokument <> "" Then Ui.Entfernen(m_Dokument)
        ' The template rows are deleted before the packages because their subquery finds the
        ' packages by name. The pattern '%Eigenes Paket%' covers the inserted package and its
        ' edited name "Eigenes Paket geändert". It also covers the copy "Kopie von Eigenes Paket
        ' geändert geändert" and the description package "Eigenes Paket Beschreibung" (990313).
        TestDb.Scalar("delete from dokumentindexmutation where indexmutationnr = 990311; " &
                      "delete from edex_dokumentpaketvorlage where dokumentpaketnr in (select dokumentpaketnr from edex_dokumentpaket where bezeichnung like '%Eigenes Paket%'); " &
                      "delete from edex_dokumentpaket where bezeichnung like '%Eigenes Paket%'; " &
                      "delete from edex_favoriten where bezeichnung in ('Eigener Ordner', 'Eigener Unterordner')")
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, also after a failed assertion, so the global flag and the
    ''' rows are reset before the next test class instance starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Globals.Dokumentcoldindex_Changed = False ' set by the archive check; the next edit's finishing would apply it
        Aufraeumen()
    End Sub

    ''' <summary>The user's profiles, as pv_profil_select gives them to the callers.</summary>
    Private Shared Function Profile() As DataTable
        ' Each call runs the procedure again and returns a new DataTable. Callers that read
        ' Rows(0) need the user to have at least one profile.
        Return Statushandling.Prozedur("dbo.pv_profil_select", "@mitarbeiternr", CInt(Globals.MitarbeiterNr), "@mandantnr", Globals.MandantNr)
    End Function

    ''' <summary>The template selection with the user's first profile and his favourites shown.</summary>
    Private Shared Function Auswahl_mit_Favoriten() As frmVorlagenauswahl
        Dim auswahl As New frmVorlagenauswahl
        ' ProfilNr comes from the first row of one call, and Profile gets the rows of a second
        ' call. Both calls run the same procedure with the same user and client, so they match.
        auswahl.ProfilNr = CInt(Profile().Rows(0)("profilnr"))
        auswahl.Profile = Profile()
        auswahl.Show_Favoriten = True
        Return Ui.Open(auswahl)
    End Function

    ''' <summary>A Kundenbrief for partner 880002 made with frmDokumentbearbeitung as the hit list opens it, stored once Word is closed.</summary>
    Private Function Erstellen() As String
        ' Set up with the same properties as the document-creation path uses: profile, partner
        ' 880002, document type 9701, and CreateDocument True.
        Dim f As New frmDokumentbearbeitung
        f.Profile = Profile()
        f.Profilnr = CInt(f.Profile.Rows(0)("profilnr"))
        f.Partnernr = "880002"
        f.Dokumenttypnr = 9701
        f.CreateDocument = True
        ' btnWeiter is clicked on the opened form. The id of the new document is read from
        ' NeueDokumentid only after the pump.
        Ui.Open(f).btnWeiter.PerformClick()
        Ui.Pump()
        ' Recorded before the assertion so that Dispose removes the document even when it was not
        ' stored.
        m_Dokument = f.NeueDokumentid
        Assert.True(Ui.Gespeichert(m_Dokument))
        ' The creation form is disposed here. Callers then open their own form on the returned id.
        f.Dispose()
        Return m_Dokument
    End Function

    ''' <summary>frmDokumentInfoEdit for the document, as the hit list's MenuItem21 opens it.</summary>
    Private Function InfoEdit(ByVal id As String) As frmDokumentInfoEdit
        ' Differs from Erstellen in three ways: EditDokumentid names the existing document,
        ' CreateDocument is False, and Dokumentinfobearbeiten is True. Partner and type stay those
        ' of the document Erstellen made.
        Dim f As New frmDokumentInfoEdit
        f.Profile = Profile()
        f.Profilnr = CInt(f.Profile.Rows(0)("profilnr"))
        f.EditDokumentid = id
        f.Partnernr = "880002"
        f.Dokumenttypnr = 9701
        f.Dokument_Ist_Abgeschlossen = False
        f.Dokumentinfobearbeiten = True
        f.CreateDocument = False
        Return Ui.Open(f)
    End Function

    <Fact>
    Public Sub Document_information_saves_a_remark_and_leaves_the_status()
        Dim id As String = Erstellen()
        ' The status and history are captured before the edit. The later assertions then compare
        ' against the document's own values instead of fixed numbers.
        Dim status As Integer = CInt(TestDb.Scalar("select statusnr from dokument where dokumentid = @p0", id))
        Dim verlauf As List(Of Object) = Ui.Liste("select status from statushistory where dokumentid = @p0 order by statushistorynr", id)
        Dim f As frmDokumentInfoEdit = InfoEdit(id)
        f.txtBemerkung.Text = "Unterschrift nachgereicht"
        f.btnWeiter.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        Assert.Equal("Unterschrift nachgereicht", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", id))
        Assert.Equal(status, CInt(TestDb.Scalar("select statusnr from dokument where dokumentid = @p0", id)))
        ' The whole history, ordered by statushistorynr, must match. Any row the remark edit added
        ' would fail the test.
        Assert.Equal(verlauf, Ui.Liste("select status from statushistory where dokumentid = @p0 order by statushistorynr", id))
        f.Dispose()
    End Sub

    ''' <summary>The archive index of the document has no partner number; the user may mutate the index of its type.</summary>
    <Fact>
    Public Sub Index_mutation_keeps_the_partner_when_the_partner_field_stayed_empty()
        Dim id As String = Erstellen()
        TestDb.Scalar("insert into dokumentindexmutation (indexmutationnr, dokumenttypnr, funktionnr, aktiv) values (990311, 9701, 2, 1); " &
                      "update dokumentcoldindexwert set NRPAR00 = null where dokumentid = @p0", id)
        Dim f As frmDokumentInfoEdit = InfoEdit(id)
        f.TabControl1.SelectedTab = f.TabPage6
        Assert.Same(f.TabPage6, f.TabControl1.SelectedTab)
        Assert.Equal("", f.TextBox1.Text)
        f.TextBox2.Text = "Erbteilung"
        ' Only TextBox2 (the BEGSF00 value) was filled. The partner box stays empty when Button6
        ' applies the mutation.
        f.Button6.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        ' The empty partner field must not clear the document's partner: nrpar00 in dokument is
        ' still 880002. The form's partner box shows 880002 too.
        Assert.Equal(880002, CInt(TestDb.Scalar("select nrpar00 from dokument where dokumentid = @p0", id)))
        Assert.Equal("Erbteilung", TestDb.Scalar("select BEGSF00 from dokumentcoldindexwert where dokumentid = @p0", id))
        Assert.Equal("880002", f.txtPartnerInhaberNr.Text)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The Kundenbrief, archived (its index Aktuell), is edited again from the partner's document list: "Ja" moves it to a
    ''' new key with the index's "Alt" copy, then, archived again, "Nein" edits it under its key with an "Ungültig" copy.
    ''' </summary>
    <Fact>
    Public Sub Archived_document_is_edited_again_as_a_new_version_and_in_place()
        Dim id As String = Erstellen()
        Dim liste As New frmDokumentListe
        Ui.Open(liste)
        ' Two passes over the same document. The first answers with btnNeueVersion and is expected
        ' to move it to a new key. The second answers with btnBestehendeVersion and edits it under
        ' the key it then has.
        For Each antwort As String In {"btnNeueVersion", "btnBestehendeVersion"}
            Fertig()
            ' Each pass re-archives the document under m_Dokument, not id, because after the first
            ' pass the key has changed. Only index rows with indextyp up to 2 are set to Aktuell.
            TestDb.Scalar("update dokument set ausgangsarchiviert = 1 where dokumentid = @p0; " &
                          "update dokumentcoldindexwert set BESTA00 = 'Aktuell', mutiert_am = '2024-05-02 10:00:00.001' where dokumentid = @p0 and indextyp <= 2", m_Dokument)
            ' The list is re-searched for partner 880002 and type 9701 so that it holds a row for
            ' the current key.
            liste.DokList.DataSource = liste.SearchDocuments("", "880002", "9701")
            liste.DokList.Row = RowOf(liste.DokList, "dokumentid", m_Dokument)
            Dim bearbeitet As String = ""
            ' The outer handler first replaces itself with one for the frmDokumentbearbeitung that
            ' follows. That inner handler records the key the edit form opened with and confirms
            ' it. The outer handler then clicks the answer button of the question form.
            Ui.Dialog = Sub(d)
                            Ui.Dialog = Sub(b)
                                            bearbeitet = CType(b, frmDokumentbearbeitung).EditDokumentid
                                            CType(b, frmDokumentbearbeitung).btnWeiter.PerformClick()
                                        End Sub
                            CType(d.Controls.Find(antwort, True)(0), Button).PerformClick()
                        End Sub
            liste.DokumentBearbeitenToolStripMenuItem.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            ' When the edit moved the document, the new key is taken from DokumentID_New_Copy. The
            ' next pass, the assertion and the cleanup then all use it.
            If Globals.dokumentid_changed Then m_Dokument = Globals.DokumentID_New_Copy
            Assert.Equal(m_Dokument, bearbeitet)
        Next
        Fertig()
        ' The final key differs from the one Erstellen made, so the first pass did move the
        ' document.
        Assert.NotEqual(id, m_Dokument)
        ' Distinct statuses of the copied index rows (indextyp above 2) under the final key,
        ' sorted: "Alt" comes from the first pass and "Ungültig" from the second.
        Assert.Equal({CObj("Alt"), CObj("Ungültig")}, Ui.Liste("select distinct BESTA00 from dokumentcoldindexwert where dokumentid = @p0 and indextyp > 2 order by BESTA00", m_Dokument))
        liste.Dispose()
    End Sub

    ''' <summary>
    ''' The user's package (two templates, filed in his package folder) is edited, then copied into that folder, each in the
    ''' definition form that the favourites' menu opens, saved with the toolbar's save button and closed.
    ''' </summary>
    <Fact>
    Public Sub Package_is_edited_and_copied_in_the_template_selection()
        Dim auswahl As frmVorlagenauswahl = Auswahl_mit_Favoriten()
        ' The user's top-level favourites folder with image index 68. It is used as the package's
        ' dokumentartnr and as the node chosen in the definition form's tree.
        Dim ordner As Integer = CInt(TestDb.Scalar("select nreintrag from edex_favoriten where mitarbeiternr = @p0 and parentid = 0 and imageindex = 68", Globals.MitarbeiterNr))
        TestDb.Scalar("insert into edex_dokumentpaket (dokumentpaketnr, bezeichnung, owner, individuelles_dp, dokumentartnr, erstellt_am, mutiert_am, mutierer, wichtigehinweise, mandantnr, aktiv, sort) values (990311, 'Eigenes Paket', @p0, 1, @p1, now(), now(), @p0, '', 1, 1, 0); " &
                      "insert into edex_dokumentpaketvorlage (dokumentpaketvorlagenr, dokumentpaketnr, dokumenttypnr, zwingend, erstellt_am, mutiert_am, mandantnr, aktiv, sort) values (990311, 990311, 9701, 1, now(), now(), 1, 1, 0), (990312, 990311, 9401, 0, now(), now(), 1, 1, 1)",
                      Globals.MitarbeiterNr, ordner)
        auswahl.MnuShowFavoriten.PerformClick()
        auswahl.FavoritenStruktur.SelectedNode = Knoten(auswahl.FavoritenStruktur.Nodes, "DP_990311")
        ' The same handler serves the edit and the copy. It appends " geändert" to the name,
        ' selects the folder node anew after clearing the selection, then presses toolbar button 1
        ' and then button 0.
        Dim speichern As Action(Of Form) = Sub(d)
                                                Dim p = CType(d, frmDokumentpaketdefinition)
                                                p.txtBezeichnung.Text &= " geändert"
                                                p.TreeStruktur.SelectedNode = Nothing
                                                p.TreeStruktur.SelectedNode = Knoten(p.TreeStruktur.Nodes, ordner)
                                                Ui.Press(p.ToolBar1, 1)
                                                Ui.Press(p.ToolBar1, 0)
                                            End Sub
        Ui.Dialog = speichern
        auswahl.MnuIDVBearbeitung.PerformClick()
        Ui.Pump()
        ' After the edit the name is "Eigenes Paket" plus the appended suffix.
        Assert.Equal("Eigenes Paket geändert", TestDb.Scalar("select bezeichnung from edex_dokumentpaket where dokumentpaketnr = 990311"))
        ' The package node is looked up and selected again before the copy command runs.
        auswahl.FavoritenStruktur.SelectedNode = Knoten(auswahl.FavoritenStruktur.Nodes, "DP_990311")
        Ui.Dialog = speichern
        auswahl.MnuDokumentpaketKopieren.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        ' The copy form starts from the edited name with "Kopie von " in front, and the reused
        ' handler appends " geändert" once more. That gives "Kopie von Eigenes Paket geändert
        ' geändert". Owner and dokumentartnr show that the copy was filed in the same folder.
        Dim kopie As Integer = CInt(TestDb.Scalar("select dokumentpaketnr from edex_dokumentpaket where bezeichnung = 'Kopie von Eigenes Paket geändert geändert' and owner = @p0 and dokumentartnr = @p1", Globals.MitarbeiterNr, ordner))
        ' The copy's templates must be 9701 and 9401 in the original sort order.
        Assert.Equal({CObj(9701), CObj(9401)}, Ui.Liste("select dokumenttypnr from edex_dokumentpaketvorlage where dokumentpaketnr = @p0 order by sort", kopie))
        Assert.NotNull(Knoten(auswahl.FavoritenStruktur.Nodes, "DP_" & kopie))
        auswahl.Dispose()
    End Sub

    ''' <summary>The user drags one of his favourites folders over its own subfolder: the drop is refused, also when the pointer stays there.</summary>
    <Fact>
    Public Sub Favourites_folder_is_not_dropped_into_its_own_subfolder()
        Dim auswahl As frmVorlagenauswahl = Auswahl_mit_Favoriten()
        ' The user's top-level favourites folder with image index 1. It becomes the parent of the
        ' first inserted folder.
        Dim ordner As Object = TestDb.Scalar("select nreintrag from edex_favoriten where mitarbeiternr = @p0 and parentid = 0 and imageindex = 1", Globals.MitarbeiterNr)
        ' Builds a two-level chain: "Eigener Ordner" under that folder, then "Eigener Unterordner"
        ' under it. After the loop, ordner holds the subfolder's nreintrag.
        For Each name As String In {"Eigener Ordner", "Eigener Unterordner"}
            TestDb.Scalar("insert into edex_favoriten (bezeichnung, parentid, sort, imageindex, imageindexopen, dtnr_dpnr, dp, stddp, mitarbeiternr, aktiv, erstellt_am, mutiert_am, mutierer, sprache, mandantnr, strukturelement) " &
                          "values (@p0, @p1, 0, 1, 1, 0, 0, 0, @p2, 1, now(), now(), @p2, 1, 1, 1)", name, ordner, Globals.MitarbeiterNr)
            ' The key is found by name, so these two names must not exist twice. Aufraeumen
            ' deletes them before and after each test.
            ordner = TestDb.Scalar("select nreintrag from edex_favoriten where bezeichnung = @p0", name)
        Next
        auswahl.MnuShowFavoriten.PerformClick()
        Dim unterordner As TreeNode = Knoten(auswahl.FavoritenStruktur.Nodes, "FS_" & CStr(ordner))
        ' The node is brought into view so that its Bounds give a point inside it.
        unterordner.EnsureVisible()
        ' DragEventArgs takes screen coordinates. The point is 2 pixels inside the subfolder
        ' node's top-left corner.
        Dim zeiger As Drawing.Point = auswahl.FavoritenStruktur.PointToScreen(New Drawing.Point(unterordner.Bounds.X + 2, unterordner.Bounds.Y + 2))
        For i As Integer = 1 To 2
            ' The dragged data is the subfolder's parent, "Eigener Ordner", so the folder is
            ' dragged over its own child. The second pass repeats the same position.
            Dim e As New DragEventArgs(New DataObject(unterordner.Parent), 0, zeiger.X, zeiger.Y, DragDropEffects.Copy, DragDropEffects.Copy)
            auswahl.Favoritenstruktur_DragOver(auswahl.FavoritenStruktur, e)
            ' The node under the pointer becomes selected, and the drop effect must be None on
            ' both passes.
            Assert.Same(unterordner, auswahl.FavoritenStruktur.SelectedNode)
            Assert.Equal(DragDropEffects.None, e.Effect)
        Next
        auswahl.Dispose()
    End Sub

    ''' <summary>A package's description is shown alone after a longer one was shown before (both go through tmp.rtf).</summary>
    <Fact>
    Public Sub Package_description_is_shown_without_the_rest_of_a_longer_one()
        ' The stored description is a short RTF followed by a line feed and a NUL byte.
        Dim rtf As Byte() = Text.Encoding.ASCII.GetBytes("{\rtf1\ansi Kurz}" & vbLf & Chr(0))
        TestDb.Scalar("insert into edex_dokumentpaket (dokumentpaketnr, bezeichnung, owner, individuelles_dp, dokumentartnr, erstellt_am, mutiert_am, mutierer, wichtigehinweise, mandantnr, aktiv, sort, dpbeschreibung) " &
                      "values (990313, 'Eigenes Paket Beschreibung', @p1, 1, 9401, now(), now(), @p1, '', 1, 1, 0, @p0)", rtf, Globals.MitarbeiterNr)
        ' A longer RTF is written into tmp.rtf first, as if an earlier package's description were
        ' still there. The form must show only "Kurz".
        IO.File.WriteAllText(CStr(Globals.Applikationsdaten.Rows(0)("pfad_temporaer_dokumente")) & "tmp.rtf", "{\rtf1\ansi Eine viel laengere Beschreibung des vorigen Pakets}" & vbLf)
        Dim f As New frmDokumentpaketdefinition(False, 990313, True)
        Try
            Ui.Open(f)
            Assert.Equal("Kurz", f.RichTextBoxHS1.Text.Trim)
        Finally
            ' Closed in Finally so that a failed assertion does not leave the form open.
            f.Close()
        End Try
    End Sub

    ''' <summary>A delivery made from the BL dossier of the first BL customer (as BlTests makes it); its receipt is edited from the deliveries list.</summary>
    <Fact>
    Public Sub Delivery_receipt_is_edited_and_saved()
        ' The lowest active BL customer number is the dossier's partner.
        Dim partner As Integer = CInt(TestDb.Scalar("select min(nrpar00) from blkunde where aktiv = 1"))
        ' The highest delivery number before the test, 0 on an empty table. The Finally removes
        ' every delivery above it, with its receipt documents and child rows.
        Dim vorher As Integer = CInt(TestDb.Scalar("select coalesce(max(auslieferungnr), 0) from edex_bl_auslieferung"))
        ' The multiple-print form is created and initialised only when no earlier test left one in
        ' the global.
        If Globals.fMehrfachdruck Is Nothing Then
            Globals.fMehrfachdruck = New frmMehrfachdruck
            Globals.fMehrfachdruck.InitForm()
        End If
        Dim dossier As New frmBLDossier With {.NRPar00 = partner}
        Dim liste As New frmBLAuslieferungen
        Try
            Ui.Open(dossier)
            ' The print dialog gets cbgrundlage1 ticked and is confirmed. Toolbar button 1 of the
            ' dossier starts it.
            Ui.Dialog = Sub(d)
                            CType(d, frmBLDruck).cbgrundlage1.Checked = True
                            CType(d, frmBLDruck).btnWeiter.PerformClick()
                        End Sub
            Ui.Press(dossier.ToolBar1, 1)
            ' The newest delivery of that partner is the one just made. Its receipt document must
            ' be stored.
            Dim alnr As Integer = CInt(TestDb.Scalar("select max(auslieferungnr) from edex_bl_auslieferung where nrpar00 = @p0", partner))
            Dim quittung As String = CStr(TestDb.Scalar("select dokumentid_quittung from edex_bl_auslieferung where auslieferungnr = @p0", alnr))
            Assert.True(Ui.Gespeichert(quittung))
            Ui.Open(liste)
            ' The list row whose Nr equals the new delivery number is selected. If no row matches,
            ' the list's current row stays.
            For i As Integer = 0 To liste.AuslList.Splits(0).Rows.Count - 1
                If CInt(liste.AuslList.Columns("Nr").CellValue(i)) = alnr Then liste.AuslList.Row = i
            Next
            Ui.Dialog = Sub(d)
                            CType(d, frmDokumentbearbeitung).txtBemerkung.Text = "Persönlich abgeholt"
                            CType(d, frmDokumentbearbeitung).btnWeiter.PerformClick()
                        End Sub
            liste.mnuQuittungBearbeiten.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            Assert.Equal("Persönlich abgeholt", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", quittung))
            Fertig()
            ' After Fertig no edit lock may remain on the receipt.
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from dokument_in_bearbeitung where dokumentid = @p0", quittung)))
        Finally
            liste.Close()
            dossier.Close()
            For Each id As Object In Ui.Liste("select dokumentid_quittung from edex_bl_auslieferung where auslieferungnr > @p0", vorher)
                Ui.Entfernen(CStr(id))
            Next
            ' Child rows go before edex_bl_auslieferung, and the receipts were removed one by one
            ' above.
            TestDb.Scalar("delete from edex_bl_auslieferungdokument where auslieferungnr > @p0; delete from edex_bl_druckjob where auslieferungnr > @p0; " &
                          "delete from edex_bl_auslieferung where auslieferungnr > @p0", vorher)
        End Try
    End Sub

    ''' <summary>"Partnerdossier anzeigen" in the newest document list of the main window shows the partner in a new hit list.</summary>
    Private Shared Sub Dossier_Anzeigen(ByVal main As EDOKAMain, ByVal listen As Integer)
        ' Waits up to 100 rounds until more document lists are open than the caller counted
        ' before. The newest one is then used.
        For i As Integer = 1 To 100
            If main.MdiChildren.OfType(Of frmDokumentListe).Count > listen Then Exit For
            Ui.Pump(100)
        Next
        Dim liste As frmDokumentListe = main.MdiChildren.OfType(Of frmDokumentListe).Last
        Dim trefferlisten As Integer = main.MdiChildren.OfType(Of frmTrefferliste).Count
        liste.PartnerdossierAnzeigenToolStripMenuItem.PerformClick()
        Ui.Pump()
        ' Exactly one new hit list must open, for partner 10000001.
        Assert.Equal(trefferlisten + 1, main.MdiChildren.OfType(Of frmTrefferliste).Count)
        Assert.Equal("10000001", main.MdiChildren.OfType(Of frmTrefferliste).Last.txtnrpar00.Text)
    End Sub

    ''' <summary>The list of partner 10000001 from the main menu (no spooler open), then from an action file in the spooler.</summary>
    <Fact>
    Public Sub Document_list_shows_the_partners_dossier_from_the_main_menu_and_from_the_spooler()
        Dim main As New EDOKAMain
        Dim datei As String = ""
        Try
            Ui.Open(main)
            main.Timer2.Stop()
            Ui.Boxes.Clear()
            ' No spooler may be open yet, so the first list comes from the main menu alone.
            Assert.Null(Globals.objSpooler)
            ' The partner prompt's first TextBox gets 10000001, and the form is accepted.
            Ui.Dialog = Sub(d)
                            d.Controls.OfType(Of TextBox).First.Text = "10000001"
                            d.AcceptButton.PerformClick()
                        End Sub
            main.MenuItem44.PerformClick()
            ' No list was open before, so one must appear.
            Dossier_Anzeigen(main, 0)
            datei = IO.Path.Combine(Globals.SpoolerDir, "liste_test.xml")
            IO.Directory.CreateDirectory(Globals.SpoolerDir)
            IO.File.WriteAllText(datei, "<action><actiontype>2</actiontype><partnernr>10000001</partnernr><dokwerte></dokwerte></action>")
            main.menuSpooler.PerformClick()
            Dossier_Anzeigen(main, 1)
            Assert.Empty(Ui.Boxes)
        Finally
            ' The spooler global is disposed and cleared even on failure. Only when the action
            ' file was written are it and its copy in SpoolerTempDir deleted.
            If Globals.objSpooler IsNot Nothing Then Globals.objSpooler.Dispose()
            Globals.objSpooler = Nothing
            main.Timer2.Stop()
            main.Dispose()
            If datei <> "" Then
                IO.File.Delete(datei)
                IO.File.Delete(IO.Path.Combine(Globals.SpoolerTempDir, "liste_test.xml"))
            End If
        End Try
    End Sub
End Class
