Imports ElneVex

''' <summary>
''' The hit list of the user's first profile, opened as EDOKAMain's profile menu opens it (Trefferliste_Oeffnen), with the
''' seeded persons and partners: 10000002 found through the partner search, 10000001 by number, and the status of his
''' contract OFFEDK0002020000009402 changed through "Status/Verantwortlicher wechseln".
''' </summary>
Public Class TrefferlisteTests
    ''' <summary>
    ''' This is the binding for non-public instance methods, used to reach the context menu's
    ''' OnPopup.
    ''' </summary>
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    ''' <summary>
    ''' The seeded contract that most tests open and change, then reset in Finally.
    ''' </summary>
    Private Const Dokument As String = "OFFEDK0002020000009402"
    ''' <summary>
    ''' The hit list is opened anew in each test's constructor, and each test closes it in its
    ''' Finally.
    ''' </summary>
    Private ReadOnly m_Liste As frmTrefferliste

    Public Sub New()
        Ui.Login()
        ' The lowest active profile number of the logged-in user is taken as the first profile;
        ' (0) throws if the user has none.
        Globals.profilnr = CInt(Ui.Liste("select profilnr from profil where mitarbeiternr = @p0 and aktiv = 1 order by profilnr", Globals.MitarbeiterNr)(0))
        m_Liste = Ui.Open(New frmTrefferliste)
    End Sub

    <Fact>
    Public Sub Partner_opened_with_plus_before_one_is_selected_shows_his_accounts()
        Try
            ' Before anything is selected, the tree already lists partner 100000002.
            Dim partner As TreeNode = Knoten(m_Liste.tvstruktur.Nodes, "100000002")
            partner.Expand() ' what Mono's tree does on the mouse down on "+", before the form's MouseDown selects a node
            Ui.Pump()
            ' Expanding loads the partner's children, so his account 10000003 must appear.
            Assert.NotNull(Knoten(partner.Nodes, "10000003"))
        Finally
            m_Liste.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Partner_is_found_his_documents_show_and_a_status_change_is_shown()
        ' The highest numbers are recorded so that cleanup deletes only the rows this test adds;
        ' coalesce gives 0 on an empty table.
        Dim vorher As Integer = CInt(TestDb.Scalar("select coalesce(max(statushistorynr), 0) from statushistory"))
        Dim meldungen As Integer = CInt(TestDb.Scalar("select coalesce(max(messagenr), 0) from message"))
        Try
            Assert.NotNull(Knoten(m_Liste.tvstruktur.Nodes, "100000002"))
            ' The partner search is scripted to search for "Sparkonto" and take its result with
            ' OK.
            Ui.Dialog = Sub(d)
                            Dim ps = CType(d, FrmPartnersuche)
                            ps.txtSuche.Text = "Sparkonto"
                            ps.btnSuchen.PerformClick()
                            ps.btnOK.PerformClick()
                        End Sub
            m_Liste.btnPartnersuche.PerformClick()
            Assert.Equal("10000002", m_Liste.txtnrpar00.Text)
            ' Once partner 10000002 is chosen, his node from the first tree is no longer listed.
            Assert.Null(Knoten(m_Liste.tvstruktur.Nodes, "100000002"))
            Ordner(m_Liste, "10000002", 9402)
            Assert.True(RowOf(m_Liste.DokList, "dokumentid", "OFFEDK0002020000009404") >= 0)

            TestDb.Scalar("call SP_Dokument_Cold_Index(@p0, 1)", Dokument) ' its archived version, as archiving writes it
            ' The number is entered with thousands separators, and it must still find the same
            ' partner as the plain 10000001 used elsewhere.
            Eingeben(m_Liste, "10.000.001")
            Ordner(m_Liste, "10000001", 9402)
            ' Document 9404 belongs to the other partner, so it must not be listed for 10000001.
            Assert.Equal(-1, RowOf(m_Liste.DokList, "dokumentid", "OFFEDK0002020000009404"))
            m_Liste.DokList.Row = RowOf(m_Liste.DokList, "dokumentid", Dokument)
            ' Pumping lets the row change fill the detail fields, the notes and the index list.
            Ui.Pump()
            Assert.Equal(Dokument, m_Liste.TextBox1.Text)
            Assert.Equal("in Bearbeitung", m_Liste.TextBox11.Text)
            Assert.Equal("Unterschrift", m_Liste.Notizlist.Columns("betreff").CellValue(0))
            ' The archived index row written above must show as the first row of ColdList.
            Assert.Equal("Partner-Nr", m_Liste.ColdList.Columns("Indexfeld").CellValue(0))
            Assert.Equal("10000001", m_Liste.ColdList.Columns("IndexWert").CellValue(0))

            ' OnPopup runs as it would before the menu shows, which is when the enabled state of
            ' the items is set.
            GetType(ContextMenu).GetMethod("OnPopup", Flags).Invoke(m_Liste.ContextMenu1, {EventArgs.Empty})
            Assert.True(m_Liste.MenuItem6.Enabled)
            Ui.Dialog = Sub(d)
                            Dim sw = CType(d, frmStatuswechsel)
                            Assert.Equal("in Bearbeitung", sw.lblStatus.Text)
                            ' Choosing status 3 must show as "zur Kontrolle" in the database, the
                            ' grid row and the detail box alike.
                            sw.cboStatus.SelectedValue = 3
                            sw.btnOK.PerformClick()
                        End Sub
            m_Liste.MenuItem6.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(3, CInt(TestDb.Scalar("select statusnr from dokument where dokumentid = @p0", Dokument)))
            Assert.Equal(Dokument, m_Liste.DokList.Columns("dokumentid").Text)
            Assert.Equal("zur Kontrolle", m_Liste.DokList.Columns("Status").Text)
            Assert.Equal("zur Kontrolle", m_Liste.TextBox11.Text)
        Finally
            m_Liste.Close()
            TestDb.Scalar("delete from statushistory where dokumentid = @p0 and statushistorynr > @p1", Dokument, vorher)
            ' Status 2 is the one the document had at the start, which the test saw as "in
            ' Bearbeitung".
            TestDb.Scalar("update dokument set statusnr = 2 where dokumentid = @p0", Dokument)
            TestDb.Scalar("delete from message where dokumentid = @p0 and messagenr > @p1", Dokument, meldungen)
            TestDb.Scalar("delete from dokumentcoldindexwert where dokumentid = @p0", Dokument)
        End Try
    End Sub

    <Fact>
    Public Sub Archiving_tab_shows_no_confidentiality_label_for_a_document_that_is_not_confidential()
        Try
            Eingeben(m_Liste, "10000001")
            Ordner(m_Liste, "10000001", 9402)
            m_Liste.DokList.Row = RowOf(m_Liste.DokList, "dokumentid", Dokument)
            ' Both tabs are selected so that the archiving page is the one laid out before its
            ' controls are checked.
            m_Liste.TabControl1.SelectedTab = m_Liste.TabPageDokumentwerte
            m_Liste.TabControl2.SelectedTab = m_Liste.TabPage1
            Ui.Pump()
            Assert.True(m_Liste.ColdList.Visible)
            Assert.False(m_Liste.lblzensur2.Visible)
        Finally
            m_Liste.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Multiple_delete_lists_the_marked_documents_when_the_right_click_is_on_a_marked_one()
        Const Kopie As String = "OFFEDK0002020000009499"
        ' The copy takes every column of the contract under a new id, by way of a temporary table.
        TestDb.Scalar("drop temporary table if exists t; create temporary table t as select * from dokument where dokumentid = @p0; update t set dokumentid = @p1; insert into dokument select * from t; drop temporary table t", Dokument, Kopie)
        Try
            Eingeben(m_Liste, "10.000.001")
            Ordner(m_Liste, "10000001", 9402)
            m_Liste.cbmultiselect.Checked = True
            m_Liste.DokList.SelectedRows.Add(0)
            m_Liste.DokList.SelectedRows.Add(1)
            ' The right-click is on row 1, which is one of the two marked rows.
            Ui.Click(m_Liste.DokList, 1, "dokumentid", MouseButtons.Right)
            Dim zeilen As Integer = -1
            Ui.Dialog = Sub(d)
                            ' The dialog's row count is recorded and it is cancelled, so nothing
                            ' is deleted; both marked rows must be listed, not just the clicked
                            ' one.
                            zeilen = CType(d, frmMultiDelete).DokList.Splits(0).Rows.Count
                            CType(d, frmMultiDelete).btnCancel.PerformClick()
                        End Sub
            m_Liste.mnuDokumenteAufhebenLoeschen.PerformClick()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(2, zeilen)
        Finally
            m_Liste.Close()
            Ui.Entfernen(Kopie)
        End Try
    End Sub

    <Fact>
    Public Sub Multiple_delete_leaves_a_closed_document_to_a_user_with_only_the_delete_right()
        Const Kopie As String = "OFFEDK0002020000009499"
        ' The user is responsible for the archived (closed) copy and may delete documents of its type, but is no sysadmin.
        TestDb.Scalar("drop temporary table if exists t; create temporary table t as select * from dokument where dokumentid = @p0; update t set dokumentid = @p1, statusnr = 4; insert into dokument select * from t; drop temporary table t; " &
                      "update rolle set sysadminrolle = 0 where rollenr = 1; " &
                      "insert into rolle_dokumenttyp (rolle_dokumenttyp_nr, rollenr, dokumenttypnr, aktiv, anzeigen, erstellen, bearbeiten, loeschen) values (990901, 1, 9402, 1, 1, 1, 1, 1)", Dokument, Kopie)
        Try
            Eingeben(m_Liste, "10.000.001")
            Ordner(m_Liste, "10000001", 9402)
            m_Liste.cbmultiselect.Checked = True
            Dim zeile As Integer = RowOf(m_Liste.DokList, "dokumentid", Kopie)
            m_Liste.DokList.SelectedRows.Add(zeile)
            Ui.Click(m_Liste.DokList, zeile, "dokumentid", MouseButtons.Right)
            Ui.Dialog = Sub(d)
                            CType(d, frmMultiDelete).txtGrund.Text = "Test"
                            CType(d, frmMultiDelete).btnOK.PerformClick()
                        End Sub
            m_Liste.mnuDokumenteAufhebenLoeschen.PerformClick()
            ' After OK the closed copy must still be active: the delete right alone does not
            ' remove it.
            Assert.NotEqual(0, CInt(TestDb.Scalar("select aktiv from dokument where dokumentid = @p0", Kopie)))
        Finally
            m_Liste.Close()
            Ui.Entfernen(Kopie)
            ' The sysadmin flag and the extra role row are reset, because other tests run as this
            ' role.
            TestDb.Scalar("update rolle set sysadminrolle = 1 where rollenr = 1; delete from rolle_dokumenttyp where rolle_dokumenttyp_nr = 990901")
        End Try
    End Sub

    <Fact>
    Public Sub Document_information_edit_broken_off_after_an_archived_documents_edit_leaves_the_index_rows()
        ' The contract is marked as output-archived and given one index row of type 1.
        TestDb.Scalar("update dokument set ausgangsarchiviert = 1 where dokumentid = @p0; " &
                      "insert into dokumentcoldindexwert (dokumentid, indextyp, NRPAR00, BESTA00, mandantnr, aktiv) values (@p0, 1, '10000001', 'Aktuell', 1, 1)", Dokument)
        Try
            Eingeben(m_Liste, "10000001")
            Ordner(m_Liste, "10000001", 9402)
            m_Liste.DokList.Row = RowOf(m_Liste.DokList, "dokumentid", Dokument)
            Ui.Pump()
            ' "Dokument bearbeiten": the archived document becomes a new version (Ja), then the edit is broken off.
            Ui.Dialog = Sub(d)
                            ' The edit form opens from within the first dialog's button, so its
                            ' handler is set before that button is pressed.
                            Ui.Dialog = Sub(b) CType(b, frmDokumentbearbeitung).btnCancel.PerformClick()
                            CType(d, frmDieFrage).btnNeueVersion.PerformClick()
                        End Sub
            m_Liste.MenuItem3.PerformClick()
            Ui.Pump()
            ' The index rows are recorded after the broken-off edit, and cancelling the
            ' information edit must leave them unchanged.
            Dim vorher As String = String.Join(";", Ui.Liste("select concat(indextyp, besta00) from dokumentcoldindexwert where dokumentid = @p0 order by indextyp", Dokument))
            Ui.Dialog = Sub(d) CType(d, frmDokumentInfoEdit).btnCancel.PerformClick()
            m_Liste.MenuItem21.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(vorher, String.Join(";", Ui.Liste("select concat(indextyp, besta00) from dokumentcoldindexwert where dokumentid = @p0 order by indextyp", Dokument)))
        Finally
            m_Liste.Close()
            ' The archived flag and every index row of the contract are reset.
            TestDb.Scalar("update dokument set ausgangsarchiviert = 0 where dokumentid = @p0; delete from dokumentcoldindexwert where dokumentid = @p0", Dokument)
        End Try
    End Sub
End Class
