Imports ElneVex

''' <summary>
''' Jobs whose procedures answer as their callers read them: editing from the hit list, the hit list's searches, own
''' folders, host documents and the electronic dossier, the Banklagernd dossier and partner overview, the problem
''' documents. The hit list is opened as EDOKAMain's profile menu opens it, with the seeded partners, documents and host
''' documents (db/76_host.sql).
''' </summary>
Public Class ProzedurTests
    ''' <summary>
    ''' Binding flags for the non-public instance members reached by reflection below: OnPopup,
    ''' OnDoubleClick, the DragDrop handler and TreeView's update_stack field.
    ''' </summary>
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    ''' <summary>
    ''' A document id used by the hit list, BL dossier, problem document and notes tests; the BL
    ''' dossier test moves it to another partner, and its Finally sets it back to partner 10000001,
    ''' where the other tests expect it.
    ''' </summary>
    Private Const Vertrag As String = "OFFEDK0002020000009402"
    ''' <summary>
    ''' The hit list opened by the running test; Zeile works on it and each test's Finally closes
    ''' it.
    ''' </summary>
    Private m_Liste As frmTrefferliste

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test logs in and sets the profile
    ''' afresh.
    ''' </summary>
    Public Sub New()
        Ui.Login()
        ' Takes the lowest-numbered active profile of the logged-in employee; indexing (0) throws
        ' when there is none, so every test here needs one.
        Globals.profilnr = CInt(Ui.Liste("select profilnr from profil where mitarbeiternr = @p0 and aktiv = 1 order by profilnr", Globals.MitarbeiterNr)(0))
    End Sub

    Private Sub Liste()
        ' Opens a fresh hit list and keeps it in m_Liste for Zeile and the Finally blocks.
        m_Liste = Ui.Open(New frmTrefferliste)
    End Sub

    ''' <summary>The user clicks the document's row.</summary>
    Private Sub Zeile(ByVal dokumentid As String)
        ' RowOf gives the index of the row whose dokumentid matches; setting Row makes it current
        ' as a click would, and Pump lets the grid's events run before the check.
        m_Liste.DokList.Row = RowOf(m_Liste.DokList, "dokumentid", dokumentid)
        Ui.Pump()
        ' Fails when the current row after pumping holds another document than the one asked for.
        Assert.Equal(dokumentid, CStr(m_Liste.DokList.Columns("dokumentid").Value))
    End Sub

    Private Function Offen(Of T As Form)() As T
        ' Gives the first open form of type T, or Nothing if none is open; this finds windows the
        ' program opened by itself.
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    <Fact>
    Public Sub Document_made_in_the_program_opens_for_editing_and_a_label_document_is_refused()
        ' Partner 880002's documents before the test, so Except leaves only the one btnWeiter
        ' creates.
        Dim vorher As List(Of Object) = Ui.Liste("select dokumentid from dokument where nrpar00 = 880002")
        Dim id As String = ""
        Try
            Dim profil As New DataTable
            ' The profile row handed to the editing form, as the profile menu hands it.
            Using da As New SqlDataAdapter("select * from profil where profilnr = " & Globals.profilnr, TestDb.ConnectionString)
                da.Fill(profil)
            End Using
            Dim neu As frmDokumentbearbeitung = Ui.Open(New frmDokumentbearbeitung With {.Profile = profil, .Profilnr = Globals.profilnr,
                                                        .Partnernr = "880002", .Dokumenttypnr = 9701, .CreateDocument = True})
            neu.btnWeiter.PerformClick()
            Ui.Pump()
            ' Single throws unless the click saved exactly one new document for the partner.
            id = CStr(Ui.Liste("select dokumentid from dokument where nrpar00 = 880002").Except(vorher).Single())
            Assert.True(Ui.Gespeichert(id))
            neu.Dispose()

            Liste()
            ' Loads partner 880002, selects folder 9401 and makes the new document the current
            ' row.
            Eingeben(m_Liste, "880002")
            Ordner(m_Liste, "880002", 9401)
            Zeile(id)
            Dim geoeffnet As String = ""
            ' MenuItem3 opens the editing dialog modally; the handler records which document it
            ' opened and cancels, so nothing is changed.
            Ui.Dialog = Sub(d)
                            geoeffnet = CType(d, frmDokumentbearbeitung).EditDokumentid
                            CType(d, frmDokumentbearbeitung).btnCancel.PerformClick()
                        End Sub
            m_Liste.MenuItem3.PerformClick()
            Ui.Pump()
            Assert.Equal(id, geoeffnet)
            ' No message box means editing was allowed for a document made in the program.
            Assert.Empty(Ui.Boxes)

            ' A barcode label row for the same document; the second click must then refuse it,
            ' with message text 118 from meldungstexte as the only box.
            TestDb.Scalar("insert into barcodeetikette (barcodenr, dokumentid, mutiert_am, mutierer) values (990801, @p0, now(), 1)", id)
            m_Liste.MenuItem3.PerformClick()
            Ui.Pump()
            Assert.Equal(TestDb.Scalar("select inhalt from meldungstexte where meldungstextnr = 118"), Assert.Single(Ui.Boxes))
        Finally
            ' The label row is removed before the document, and the document only when one was
            ' found.
            m_Liste?.Close()
            TestDb.Scalar("delete from barcodeetikette where barcodenr = 990801")
            If id <> "" Then Ui.Entfernen(id)
        End Try
    End Sub

    <Fact>
    Public Sub BL_dossier_opens_the_partner_dossier_at_the_document()
        ' The lowest-numbered active BL customer.
        Dim partner As Integer = CInt(TestDb.Scalar("select min(nrpar00) from blkunde where aktiv = 1"))
        Dim dossier As New frmBLDossier
        Try
            ' Flags Vertrag for the BL dossier and moves it to that partner, so it appears in the
            ' dossier's list.
            TestDb.Scalar("update dokument set bldossier = 1, nrpar00 = @p1 where dokumentid = @p0", Vertrag, partner)
            dossier.NRPar00 = partner
            Ui.Open(dossier)
            ' Makes Vertrag's row current; if it is missing, Row stays unchanged and the asserts
            ' after fail.
            For i As Integer = 0 To dossier.DokList.Splits(0).Rows.Count - 1
                If CStr(dossier.DokList.Columns("dokumentid").CellValue(i)) = Vertrag Then dossier.DokList.Row = i
            Next
            dossier.MnuPartnerdossier.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            ' The partner dossier entry opens a hit list of its own, which Offen finds.
            m_Liste = Offen(Of frmTrefferliste)()
            Assert.Equal(CStr(partner), m_Liste.txtnrpar00.Text)
            ' The selected node's tag is a space, the partner number, "- " and folder 9402, e.g. "
            ' 10000001- 9402" for partner 10000001.
            Assert.Equal(" " & partner & "- 9402", CStr(m_Liste.tvstruktur.SelectedNode.Tag))
            Assert.Equal(Vertrag, CStr(m_Liste.DokList.Columns("dokumentid").Value))
        Finally
            If m_Liste IsNot Nothing Then m_Liste.Close()
            dossier.Close()
            ' Resets the flag and gives the document back to partner 10000001.
            TestDb.Scalar("update dokument set bldossier = 0, nrpar00 = 10000001 where dokumentid = @p0", Vertrag)
        End Try
    End Sub

    <Fact>
    Public Sub VV_Valor_and_ISIN_find_their_partner_and_a_number_that_finds_nothing_leaves_the_tree_usable()
        Try
            Liste()
            ' Each entry pairs a search menu with the number typed into the partner box and the
            ' partner whose node must then be in the tree: 10000001 for VV and Valor, 10000003 for
            ' the ISIN.
            For Each s In {New With {.Menu = m_Liste.MenuItemVVSuche, .Nr = "4711", .Partner = "10000001"},
                           New With {.Menu = m_Liste.MenuItemValorSuche, .Nr = "1234567", .Partner = "10000001"},
                           New With {.Menu = m_Liste.MenuItemISINSUche, .Nr = "CH0076543210", .Partner = "10000003"}}
                m_Liste.txtnrpar00.Text = s.Nr
                s.Menu.PerformClick()
                Ui.Pump()
                Assert.NotNull(Knoten(m_Liste.tvstruktur.Nodes, s.Partner))
            Next
            ' A number that finds nothing must leave a placeholder node and raise no box.
            Eingeben(m_Liste, "999999")
            Assert.Empty(Ui.Boxes)
            Assert.Equal("Keine Daten vorhanden", m_Liste.tvstruktur.Nodes(0).Text)
            ' TreeView's private update_stack read by reflection; 0 means every BeginUpdate of the
            ' empty search was closed, and the next search checks that the tree still fills.
            Assert.Equal(0, CInt(GetType(TreeView).GetField("update_stack", Flags).GetValue(m_Liste.tvstruktur)))
            Eingeben(m_Liste, "CH0076543210")
            Assert.NotNull(Knoten(m_Liste.tvstruktur.Nodes, "10000003"))
        Finally
            m_Liste.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Own_folder_is_saved_shown_in_the_tree_and_opens()
        ' Highest folder number before the test, 0 on an empty table; the new folder must lie
        ' above it, and Finally deletes everything above it.
        Dim vorher As Integer = CInt(TestDb.Scalar("select coalesce(max(ordnernr), 0) from dokumentartfolder"))
        Try
            Liste()
            Eingeben(m_Liste, "10000001")
            Ordner(m_Liste, "10000001", 9402)
            ' Raises the context menu's Popup by reflection, as opening it would, so the menu
            ' texts are set before the check.
            GetType(ContextMenu).GetMethod("OnPopup", Flags).Invoke(m_Liste.ContextMenu2, {EventArgs.Empty})
            Assert.Equal("Eigener Ordner erstellen", m_Liste.MnuEigenerDokumentordner.Text)
            m_Liste.MnuEigenerDokumentordner.PerformClick()
            Ui.Pump()
            Dim neu As FrmDokartFolder = Offen(Of FrmDokartFolder)()
            neu.txtBezeichnung.Text = "Testordner"
            ' After ToolStripButton2 a row named Testordner must exist above vorher.
            neu.ToolStripButton2.PerformClick()
            neu.Close()
            Dim nr As Integer = CInt(TestDb.Scalar("select max(ordnernr) from dokumentartfolder where bezeichnung = 'Testordner'"))
            Assert.True(nr > vorher)

            ' After MenuItem8 the new folder must be in partner 10000001's tree, and selecting it
            ' must show its FrmDokartFolder inside GrpBoxDokartFolder.
            m_Liste.MenuItem8.PerformClick()
            Ui.Pump()
            Ordner(m_Liste, "10000001", nr)
            Assert.Equal("Testordner", m_Liste.tvstruktur.SelectedNode.Text)
            Assert.True(m_Liste.GrpBoxDokartFolder.Visible)
            Assert.Equal("Testordner", CType(m_Liste.GrpBoxDokartFolder.Controls(0), FrmDokartFolder).txtBezeichnung.Text)
        Finally
            m_Liste.Close()
            ' Folder-document links are deleted before the folders they point to.
            TestDb.Scalar("delete from dokumentartfolder_dokument where ordnernr > @p0; delete from dokumentartfolder where ordnernr > @p0", vorher)
        End Try
    End Sub

    <Fact>
    Public Sub Problem_document_is_listed_with_partner_and_date_and_can_be_resumed()
        Dim datei As String = IO.Path.Combine(CStr(Globals.Applikationsdaten.Rows(0)("pfad_temporaer_dokumente")), "Test_" & Vertrag & ".olib")
        Dim f As New frmDefekteDokumente
        Try
            IO.File.WriteAllText(datei, "<olib/>")
            ' fnkt is set and refresh_list fills f.t before the form is shown.
            f.fnkt = 2
            f.refresh_list()
            Ui.Open(f)
            ' Single fails if the document is listed zero or several times.
            Dim zeile As DataRow = f.t.Select("Dokumentid = '" & Vertrag & "'").Single()
            Assert.Equal(10000001, CInt(zeile("PartnerNr")))
            Assert.Equal("Muster Hans, Privatkonto", zeile("Kurzbezeichnung"))
            Assert.Equal(New Date(2020, 3, 2, 9, 30, 0), CDate(zeile("Erstellt am")))
            ' Makes the row current and raises the menu's Popup so its entries are enabled for
            ' this row; both must be.
            f.C1TrueDBGrid1.Row = f.t.Rows.IndexOf(zeile)
            GetType(ContextMenu).GetMethod("OnPopup", Flags).Invoke(f.ContextMenu1, {EventArgs.Empty})
            Assert.True(f.MenuItem8.Enabled)
            Assert.True(f.MenuItem10.Enabled)
        Finally
            f.Close()
            IO.File.Delete(datei)
        End Try
    End Sub

    <Fact>
    Public Sub Delivered_document_leaves_the_not_delivered_documents()
        Dim partner As Integer = CInt(TestDb.Scalar("select min(nrpar00) from blkunde where aktiv = 1"))
        Dim f As New frmBlPartnerUebersicht
        Try
            ' A host document of the partner with no delivery row, so it counts as not delivered.
            TestDb.Scalar("insert into edex_bl_hostdokument (partnernr_inhaber, partnername_inhaber, referenzzeile1, dokumentid, dokumenttypnr, inserttimestamp) " &
                          "values (@p0, 'Test', 'Kontoauszug', 'HOST000000000000990901', '9301', now())", CStr(partner))
            Ui.Open(f)
            ' Clears the selection first so that setting the index changes it, and the grid
            ' reloads, even when the partner was already selected.
            Dim waehlen = Sub()
                              f.lbblpartner.SelectedIndex = -1
                              f.lbblpartner.SelectedIndex = f.lbblpartner.Items.Cast(Of DataRowView).ToList().FindIndex(Function(r) CInt(r("nrpar00")) = partner)
                              Ui.Pump()
                          End Sub
            waehlen()
            Assert.Equal(1, f.DokList.Splits(0).Rows.Count)
            ' A delivery row for the same document id; after reselecting, the grid must be empty.
            TestDb.Scalar("insert into edex_bl_auslieferungdokument (auslieferungnr, dokumentid, teil, mutierer, erstellt_am) values (990901, 'HOST000000000000990901', 0, 1, now())")
            waehlen()
            Assert.Equal(0, f.DokList.Splits(0).Rows.Count)
        Finally
            f.Close()
            TestDb.Scalar("delete from edex_bl_auslieferungdokument where auslieferungnr = 990901; delete from edex_bl_hostdokument where dokumentid = 'HOST000000000000990901'")
        End Try
    End Sub

    <Fact>
    Public Sub Open_ended_periodic_delivery_is_shown_without_styling_its_missing_dates()
        Dim partner As Integer = CInt(TestDb.Scalar("select min(nrpar00) from blkunde where aktiv = 1"))
        Dim f As New frmBlPartnerUebersicht
        Try
            ' A monthly order with only date, period and active set, for the row the grid styles.
            TestDb.Scalar("insert into edex_bl_periodische_auslieferung (nrpar00, auftragsdatum, periodizitaet, aktiv) values (@p0, now(), 'Monatlich', 1)", partner)
            Ui.Open(f)
            f.lbblpartner.SelectedIndex = f.lbblpartner.Items.Cast(Of DataRowView).ToList().FindIndex(Function(r) CInt(r("nrpar00")) = partner)
            Ui.Pump()
            Assert.Equal(1, f.C1DefPeriode.Splits(0).Rows.Count)
            Dim zelle As DataGridViewCell = f.C1DefPeriode.Rows(0).Cells(0)
            Assert.NotNull(zelle.FormattedValue) ' formatting raises FetchRowStyle for the row with no start and no end
        Finally
            f.Close()
            TestDb.Scalar("delete from edex_bl_periodische_auslieferung where nrpar00 = @p0", partner)
        End Try
    End Sub

    <Fact>
    Public Sub Electronic_dossier_opens_from_the_hit_list()
        Try
            Liste()
            ' The electronic dossier panel must be visible for this user before the button is
            ' used.
            Assert.True(m_Liste.PnlElektr_Dossier.Visible)
            Eingeben(m_Liste, "10000001")
            ' With a partner loaded, btnDossier must open a frmKundendossier, which is closed at
            ' once.
            m_Liste.btnDossier.PerformClick()
            Ui.Pump()
            Dim dossier As frmKundendossier = Offen(Of frmKundendossier)()
            Assert.NotNull(dossier)
            dossier.Close()
        Finally
            m_Liste.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Documents_dropped_on_the_dossier_go_in_only_when_they_are_the_partners()
        Dim dossier As New frmKundendossier
        dossier.Parnternr = 10000001
        Dim quelle As New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Dim dt As New DataTable
        ' The columns a document grid hands over; the first row belongs to the dossier's partner
        ' 10000001, the second to 10000002.
        dt.Columns.Add("dokumentid") : dt.Columns.Add("bezeichnung") : dt.Columns.Add("PARTNER-NR")
        dt.Rows.Add("OFFEDK0002020000990911", "Eigenes", "10000001")
        dt.Rows.Add("OFFEDK0002020000990912", "Fremdes", "10000002")
        Try
            Ui.Open(dossier)
            ' A dossier is created and the list reloaded before the drop, so it has a dossier to
            ' go into.
            dossier.Neues_Dossier_Erstellen()
            dossier.Refresh_Dossiers()
            quelle.DataSource = dt
            ' Both rows marked, so the drop handler gets two documents.
            quelle.SelectedRows.Add(0) : quelle.SelectedRows.Add(1)
            ' The user drags both marked rows of a document grid onto the dossier's documents.
            GetType(frmKundendossier).GetMethod("C1TrueDBGrid2_DragDrop", Flags).Invoke(dossier,
                {dossier.DokList, New DragEventArgs(New DataObject(quelle), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            Ui.Pump()
            ' Only the partner's own document may end up in his dossier; the row of 10000002 must
            ' be left out.
            Assert.Equal({"OFFEDK0002020000990911"}, Ui.Liste("select x.dokumentid from elektr_dossier_dokument x join elektr_dossier e on e.dossiernr = x.dossiernr where e.partnernr = 10000001").Select(Function(o) CStr(o)))
        Finally
            dossier.Close()
            quelle.Dispose()
            ' The "_" in LIKE matches one character, so both test ids are removed, and then the
            ' partner's dossiers.
            TestDb.Scalar("delete from elektr_dossier_dokument where dokumentid like 'OFFEDK000202000099091_'; delete from elektr_dossier where partnernr = 10000001")
        End Try
    End Sub

    <Fact>
    Public Sub Notes_of_a_host_document_and_of_a_document_open_in_frmHostNotiz()
        Try
            Liste()
            Eingeben(m_Liste, "10000001")
            Ordner(m_Liste, "10000001", 998)
            ' Double-clicks the tree on folder 998 by reflection before folder 9301 and its host
            ' document are selected.
            GetType(Control).GetMethod("OnDoubleClick", Flags).Invoke(m_Liste.tvstruktur, {EventArgs.Empty})
            Ui.Pump()
            Ordner(m_Liste, "10000001", 9301)
            Zeile("HOST000000000000009301")
            Dim notiz As String = ""
            ' For a host document the dialog shows the partner label and the note; both are
            ' compared joined by ": ".
            Ui.Dialog = Sub(d)
                            notiz = CType(d, frmHostNotiz).lblPartner.Text & ": " & CType(d, frmHostNotiz).txtNotiz.Text
                            CType(d, frmHostNotiz).Button1.PerformClick()
                        End Sub
            m_Liste.mnuHostNotizenAnzeigen.PerformClick()
            Ui.Pump()
            Assert.Equal("10000001 Muster Hans, Privatkonto: Kauf auf Weisung des Kunden vom 14.03.2023.", notiz)

            Ordner(m_Liste, "10000001", 9402)
            Zeile(Vertrag)
            ' For a document from folder 9402 only the note text is compared.
            Ui.Dialog = Sub(d)
                            notiz = CType(d, frmHostNotiz).txtNotiz.Text
                            CType(d, frmHostNotiz).Button1.PerformClick()
                        End Sub
            m_Liste.mnuHostNotizenAnzeigen.PerformClick()
            Ui.Pump()
            Assert.Equal("Vertrag vom Kunden unterschrieben zurück erwarten.", notiz)
            Assert.Empty(Ui.Boxes)
        Finally
            m_Liste.Close()
        End Try
    End Sub
End Class
