Imports ElneVex

''' <summary>The editors of the sysadmin menu, opened as _frmSysadminMenu opens them (New, Eintragnr, Eintrag, Show).</summary>
Public Class SysadminTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so the login runs again before every
    ''' test.
    ''' </summary>
    Public Sub New()
        Ui.Login()
    End Sub

    <Fact>
    Public Sub Domain_editor_grid_shows_its_rows_and_raises_RowColChange_when_the_user_moves()
        ' Any leftover from an earlier run that stopped before its Finally is removed first, so
        ' the insert cannot clash with it.
        TestDb.Scalar("delete from team where teamnr in (990101, 990102)")
        ' The test relies on B being the row directly below A in the grid's order, since one Down
        ' key from A must land on B.
        TestDb.Scalar("insert into team (teamnr, bezeichnung, mandantnr, aktiv) values (990101, 'Testteam A', 1, 1), (990102, 'Testteam B', 1, 1)")
        Dim f As New frmDomainTeam
        Try
            ' The assertion below shows that the form takes its caption from Eintrag.
            f.Eintragnr = 50 : f.Eintrag = "Team"
            Ui.Open(f)
            Assert.Equal("Team", f.Text)
            ' The count is compared with the whole team table, with no filter, so the grid must
            ' list every team whatever its client or aktiv flag.
            Assert.Equal(CInt(TestDb.Scalar("select count(*) from team")), f.DomainList.Splits(0).Rows.Count)
            ' The start row is set in code before the handler is attached, so this positioning is
            ' not counted as a move.
            f.DomainList.Row = RowOf(f.DomainList, "teamnr", 990101)
            Dim moved As Integer
            ' The lambda counts each RowColChange, and one Down key must give exactly one.
            AddHandler f.DomainList.RowColChange, Sub() moved += 1
            Ui.Key(f.DomainList, Keys.Down)
            Assert.Equal(1, moved)
            ' Columns(...).Text reads the current row, so this proves the grid's position moved as
            ' well as the event being raised.
            Assert.Equal("Testteam B", f.DomainList.Columns("bezeichnung").Text)
        Finally
            ' The form is closed in Finally so that a failed assertion still releases it before
            ' the seeded rows are deleted.
            f.Close()
            TestDb.Scalar("delete from team where teamnr in (990101, 990102)")
        End Try
    End Sub

    <Fact>
    Public Sub Domain_editor_saves_a_row_the_user_adds_and_shows_it_after_reopening()
        TestDb.Scalar("delete from team where teamnr = 990103")
        Dim f As New frmDomainTeam
        Try
            Ui.Open(f)
            ' Down from the last row moves onto the grid's empty new-row line, where the typed
            ' values go.
            f.DomainList.Row = f.DomainList.Splits(0).Rows.Count - 1
            Ui.Key(f.DomainList, Keys.Down)
            Ui.Type(f.DomainList, "teamnr", "990103")
            Ui.Type(f.DomainList, "bezeichnung", "Testteam C")
            Ui.Type(f.DomainList, "mandantnr", "1")
            ' Leaving the new row with Up commits it to the grid's data, which the save then
            ' writes.
            Ui.Key(f.DomainList, Keys.Up)
            ' Button 1 of the toolbar is the save, and every box shown lands in Ui.Boxes, so an
            ' empty list means the save raised no message.
            Ui.Press(f.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            Assert.Equal("Testteam C", TestDb.Scalar("select bezeichnung from team where teamnr = 990103"))
            ' aktiv was never typed, so the new row must get true from the editor or from the
            ' table.
            Assert.True(CBool(TestDb.Scalar("select aktiv from team where teamnr = 990103")))
            f.Close()
            ' A fresh form reads from the database, so finding the row there proves the save
            ' reached the table and not just the first form's data.
            f = Ui.Open(New frmDomainTeam)
            Assert.True(RowOf(f.DomainList, "bezeichnung", "Testteam C") >= 0)
        Finally
            ' By now f is the reopened form, because the first one was closed in the Try; if an
            ' assertion failed earlier, this closes the first one.
            f.Close()
            TestDb.Scalar("delete from team where teamnr = 990103")
        End Try
    End Sub

    <Fact>
    Public Sub Domain_editor_keeps_a_change_it_cannot_save_until_the_user_discards_it()
        TestDb.Scalar("delete from team where teamnr = 990104")
        TestDb.Scalar("insert into team (teamnr, bezeichnung, mandantnr, aktiv) values (990104, 'Testteam D', 1, 1)")
        Dim f As New frmDomainTeam
        Try
            Ui.Open(f)
            f.DomainList.Row = RowOf(f.DomainList, "teamnr", 990104)
            ' The name is changed and then committed to the row with Up, which leaves a pending
            ' update.
            Ui.Type(f.DomainList, "bezeichnung", "Geändert")
            Ui.Key(f.DomainList, Keys.Up)
            ' With the row deleted behind the form, the update touches no rows, which the ADO.NET
            ' data adapter reports as a concurrency violation; the single box must carry that
            ' word.
            TestDb.Scalar("delete from team where teamnr = 990104")
            Ui.Press(f.ToolBar1, 1)
            Assert.Contains("Concurrency", Assert.Single(Ui.Boxes))
            ' Ui.Answer is the reply given to the question boxes that follow. Yes keeps the
            ' change, so the close is cancelled and the form stays open, with three boxes shown in
            ' all, the first included.
            Ui.Answer = DialogResult.Yes
            f.Close()
            Assert.False(f.IsDisposed)
            Assert.Equal(3, Ui.Boxes.Count)
            ' No discards the change, and Pump lets the close finish so the form is disposed.
            Ui.Answer = DialogResult.No
            f.Close()
            Ui.Pump()
            Assert.True(f.IsDisposed)
            ' Discarding does not write the row back: it stays gone from the table.
            Assert.Null(TestDb.Scalar("select bezeichnung from team where teamnr = 990104"))
        Finally
            f.Close()
            TestDb.Scalar("delete from team where teamnr = 990104")
        End Try
    End Sub

    <Fact>
    Public Sub Link_editor_connects_employee_and_function_and_shows_the_link_after_reopening()
        ' The links are removed before the group they name.
        TestDb.Scalar("delete from mitarbeiter_funktionsgruppe where funktionsgruppenr = 990201")
        TestDb.Scalar("delete from funktionsgruppe where funktionsgruppenr = 990201")
        TestDb.Scalar("insert into funktionsgruppe (funktionsgruppenr, bezeichnung, mandantnr, aktiv) values (990201, 'Testfunktion', 1, 1)")
        Dim f As New frmMitarbeiterFunktionsgruppe
        Try
            f.Eintragnr = 48 : f.Eintrag = "Mitarbeiter-Funktionsgruppe"
            Ui.Open(f)
            ' The logged-in user's own employee number is the left row, so no employee has to be
            ' seeded.
            f.TBLeft.Row = RowOf(f.TBLeft, "mitarbeiternr", Globals.MitarbeiterNr)
            f.TBRight.Row = RowOf(f.TBRight, "funktionsgruppenr", 990201)
            ' PerformClick queues work that Pump then runs before the table is read.
            f.BtnConnect.PerformClick()
            Ui.Pump()
            ' @p0 is bound to MitarbeiterNr, because TestDb.Scalar names its extra arguments @p0,
            ' @p1 and so on, in order.
            Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from mitarbeiter_funktionsgruppe where mitarbeiternr = @p0 and funktionsgruppenr = 990201 and aktiv = 1", Globals.MitarbeiterNr)))
            f.Close()
            f = New frmMitarbeiterFunktionsgruppe
            Ui.Open(f)
            ' With the focus on the right list, the bottom grid lists the employees linked to the
            ' selected group, so exactly one row, this user, must appear.
            f.FokusRight.Checked = True
            f.TBRight.Row = RowOf(f.TBRight, "funktionsgruppenr", 990201)
            Assert.Equal(1, f.TBBottom.Splits(0).Rows.Count)
            Assert.Equal(CInt(Globals.MitarbeiterNr), CInt(f.TBBottom.Columns("mitarbeiternr").CellValue(0)))
        Finally
            f.Close()
            TestDb.Scalar("delete from mitarbeiter_funktionsgruppe where funktionsgruppenr = 990201")
            TestDb.Scalar("delete from funktionsgruppe where funktionsgruppenr = 990201")
        End Try
    End Sub

    ''' <summary>A link edit whose save fails on a row change stays in the grid; answered No on the next row change, it is dropped.</summary>
    <Fact>
    Public Sub Link_editor_keeps_a_link_edit_it_cannot_save_until_the_user_discards_it()
        ' The whole batch is one command, so @p0 serves both inserts.
        TestDb.Scalar("delete from mitarbeiter_funktionsgruppe where funktionsgruppenr = 990204; delete from funktionsgruppe where funktionsgruppenr = 990204; " &
                      "insert into funktionsgruppe (funktionsgruppenr, bezeichnung, mandantnr, aktiv) values (990204, 'Testfunktion L', 1, 1); " &
                      "insert into mitarbeiter_funktionsgruppe (mitarbeiter_funktionsgruppenr, mitarbeiternr, funktionsgruppenr, aktiv, mandantnr) values (990204, @p0, 990204, 1, 1)", Globals.MitarbeiterNr)
        Dim f As New frmMitarbeiterFunktionsgruppe
        Try
            Ui.Open(f)
            f.FokusRight.Checked = True
            Ui.Click(f.TBRight, RowOf(f.TBRight, "funktionsgruppenr", 990204))
            ' Clicking the aktiv cell of the link toggles it, which leaves a pending change in
            ' DataSet3.
            Ui.Click(f.TBBottom, RowOf(f.TBBottom, "mitarbeiter_funktionsgruppenr", 990204), "aktiv")
            ' The link is deleted under the form, so saving the toggle touches no rows and fails.
            TestDb.Scalar("delete from mitarbeiter_funktionsgruppe where mitarbeiter_funktionsgruppenr = 990204")
            Ui.Answer = DialogResult.Yes
            ' Xor 1 flips the lowest bit of the row index: row 4 gives 5 and row 5 gives 4.
            ' Leaving the group this way makes the editor try to save.
            Ui.Click(f.TBRight, RowOf(f.TBRight, "funktionsgruppenr", 990204) Xor 1) ' the row beside it
            ' Two boxes follow the failed save, and with Yes the edit stays in DataSet3.
            Assert.Equal(2, Ui.Boxes.Count)
            Assert.True(f.DataSet3.HasChanges)
            Ui.Answer = DialogResult.No
            ' Going back to the group tries the save again; this time No drops the edit, so
            ' DataSet3 is left without changes.
            Ui.Click(f.TBRight, RowOf(f.TBRight, "funktionsgruppenr", 990204))
            Assert.Equal(3, Ui.Boxes.Count)
            Assert.False(f.DataSet3.HasChanges)
        Finally
            f.Close()
            TestDb.Scalar("delete from mitarbeiter_funktionsgruppe where funktionsgruppenr = 990204; delete from funktionsgruppe where funktionsgruppenr = 990204")
        End Try
    End Sub

    ''' <summary>Links that cannot be read (here the database is gone after the form opened) are not shown as no links without a word.</summary>
    <Fact>
    Public Sub Link_editor_tells_the_user_when_it_cannot_read_the_links()
        Dim f As New frmcoldindx
        Try
            Ui.Open(f)
            ' The connection is pointed at a catalog that does not exist, so the next read of the
            ' links fails.
            f.SqlConnection1.Close()
            f.SqlConnection1.ConnectionString = New SqlConnectionStringBuilder(TestDb.ConnectionString) With {.InitialCatalog = "edoka_weg"}.ConnectionString
            ' Assert.Single also checks that the failure gives exactly one box, and that box must
            ' name the catalog.
            Ui.Click(f.TBRight, 1, "bezeichnung")
            Assert.Contains("edoka_weg", Assert.Single(Ui.Boxes))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Link_editor_unticks_aktiv_of_a_link_and_stamps_that_link_only()
        ' All three links start with aktiv 1, mutierer 0 and a 2020 stamp, so any re-stamping
        ' shows in the result.
        TestDb.Scalar("delete from rolle_sysadminfunktion where rollenr = 990401; delete from rolle where rollenr = 990401; " &
                      "insert into rolle (rollenr, bezeichnung, mandantnr, aktiv) values (990401, 'Testrolle', 1, 1); " &
                      "insert into rolle_sysadminfunktion (rolle_sysadminfnktnr, aktiv, mutiert_am, mutierer, sysadminfnktnr, rollenr, mandant) " &
                      "values (990401, 1, '2020-01-01', 0, 145, 990401, 1), (990402, 1, '2020-01-01', 0, 146, 990401, 1), (990403, 1, '2020-01-01', 0, 148, 990401, 1)")
        Dim f As New frmRolle_Sysadminfunktion
        Try
            Ui.Open(f)
            f.TBLeft.Row = RowOf(f.TBLeft, "rollenr", 990401)
            ' The first link is toggled by clicking its row directly, and the second is made
            ' current first and then clicked, so both ways of reaching a row are covered.
            Ui.Click(f.TBBottom, RowOf(f.TBBottom, "rolle_sysadminfnktnr", 990402), "aktiv")
            f.TBBottom.Row = RowOf(f.TBBottom, "rolle_sysadminfnktnr", 990403)
            Ui.Click(f.TBBottom, f.TBBottom.Row, "aktiv")
            Ui.Press(f.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            ' "order by 1" sorts the joined strings, and the ids have the same length, so the
            ' order is by id. The untouched 990401 keeps "1 0 2020", while the two unticked links
            ' read aktiv 0, mutierer 1 and this year.
            Assert.Equal({"990401 1 0 2020", "990402 0 1 " & Now.Year, "990403 0 1 " & Now.Year},
                         Ui.Liste("select concat(rolle_sysadminfnktnr, ' ', aktiv, ' ', mutierer, ' ', year(mutiert_am)) from rolle_sysadminfunktion where rollenr = 990401 order by 1").Cast(Of String))
        Finally
            f.Close()
            TestDb.Scalar("delete from rolle_sysadminfunktion where rollenr = 990401; delete from rolle where rollenr = 990401")
        End Try
    End Sub

    <Fact>
    Public Sub Link_editor_146_links_a_function_group_to_a_document_type_and_copies_the_links_to_another()
        TestDb.Scalar("delete from dokumentindexmutation where funktionnr = 990202; delete from funktionsgruppe where funktionsgruppenr = 990202")
        TestDb.Scalar("insert into funktionsgruppe (funktionsgruppenr, bezeichnung, mandantnr, aktiv) values (990202, 'Testfunktion I', 1, 1)")
        ' The arguments name the left table, the right table and the link table, together with
        ' 146.
        Dim f As New frmVerbindungEditor("Dokumenttyp", "funktionsgruppe", "dokumentindexmutation", 146)
        Try
            Ui.Open(f)
            ' Document type 9402 comes from the seeded data, since the test does not create it.
            f.c1DatenLeft.Row = RowOf(f.c1DatenLeft, "dokumenttypnr", 9402)
            f.c1DatenRight.Row = RowOf(f.c1DatenRight, "funktionsgruppenr", 990202)
            f.BtnVerbinden.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from dokumentindexmutation where dokumenttypnr = 9402 and funktionnr = 990202 and aktiv = 1")))
            ' The bottom grid is refreshed after the connect, so the new link shows without
            ' reopening the form.
            Assert.True(RowOf(f.c1DatenBottom, "funktionnr", 990202) >= 0)
            ' The copy's target type 9401 is the answer given to the prompt the copy shows, and
            ' the only box expected afterwards is the completion message.
            Dialoge(Eingabe("9401"))
            f.VonDokumenttypKopierenToolStripMenuItem.PerformClick()
            Ui.Pump()
            Assert.Equal({"Kopiervorgang abgeschlossen."}, Ui.Boxes)
            Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from dokumentindexmutation where dokumenttypnr = 9401 and funktionnr = 990202 and aktiv = 1")))
        Finally
            f.Close()
            ' Cleaning up by funktionnr removes the link on 9402 and its copy on 9401 together.
            TestDb.Scalar("delete from dokumentindexmutation where funktionnr = 990202; delete from funktionsgruppe where funktionsgruppenr = 990202")
        End Try
    End Sub

    ''' <summary>A link edit whose save fails on a row change stays in the grid; answered No on the next row change, it is dropped.</summary>
    <Fact>
    Public Sub Link_editor_146_keeps_a_link_edit_it_cannot_save_until_the_user_discards_it()
        TestDb.Scalar("delete from dokumentindexmutation where funktionnr = 990203; delete from funktionsgruppe where funktionsgruppenr = 990203; " &
                      "insert into funktionsgruppe (funktionsgruppenr, bezeichnung, mandantnr, aktiv) values (990203, 'Testfunktion K', 1, 1); " &
                      "insert into dokumentindexmutation (indexmutationnr, dokumenttypnr, funktionnr, aktiv) values (990203, 9402, 990203, 1)")
        Dim f As New frmVerbindungEditor("Dokumenttyp", "funktionsgruppe", "dokumentindexmutation", 146)
        Try
            Ui.Open(f)
            f.c1DatenLeft.Row = RowOf(f.c1DatenLeft, "dokumenttypnr", 9402)
            f.c1DatenBottom.Row = RowOf(f.c1DatenBottom, "indexmutationnr", 990203)
            ' A different function number is typed into the link row, giving a pending change.
            Ui.Type(f.c1DatenBottom, "funktionnr", "990202")
            ' With the row deleted, the save that the next row change starts touches no rows.
            TestDb.Scalar("delete from dokumentindexmutation where indexmutationnr = 990203")
            Ui.Answer = DialogResult.Yes
            ' Changing the left row tries to save the bottom grid; Yes keeps the failed edit, so
            ' its row is still listed even with 9401 selected.
            Ui.Click(f.c1DatenLeft, RowOf(f.c1DatenLeft, "dokumenttypnr", 9401))
            Assert.Equal(2, Ui.Boxes.Count)
            Assert.True(RowOf(f.c1DatenBottom, "indexmutationnr", 990203) >= 0)
            Ui.Answer = DialogResult.No
            ' Returning to 9402 tries the save again. No drops the edit, and since the row is gone
            ' from the table, RowOf finds nothing and returns a negative index.
            Ui.Click(f.c1DatenLeft, RowOf(f.c1DatenLeft, "dokumenttypnr", 9402))
            Assert.Equal(3, Ui.Boxes.Count)
            Assert.True(RowOf(f.c1DatenBottom, "indexmutationnr", 990203) < 0)
        Finally
            f.Close()
            TestDb.Scalar("delete from dokumentindexmutation where funktionnr = 990203; delete from funktionsgruppe where funktionsgruppenr = 990203")
        End Try
    End Sub

    <Fact>
    Public Sub Employee_is_added_to_a_team_and_a_function_and_saved()
        ' The link rows are deleted first, then the employee, then the team and the group they
        ' point to.
        Dim loeschen As String = "delete from teammitarbeiter where teamnr = 990301; delete from mitarbeiter_funktionsgruppe where funktionsgruppenr = 990302; " &
            "delete from mitarbeiter where tgnummer = 'TEST990'; delete from team where teamnr = 990301; delete from funktionsgruppe where funktionsgruppenr = 990302"
        TestDb.Scalar(loeschen)
        TestDb.Scalar("insert into team (teamnr, bezeichnung, mandantnr, aktiv) values (990301, 'Testteam M', 1, 1); " &
                      "insert into funktionsgruppe (funktionsgruppenr, bezeichnung, mandantnr, aktiv) values (990302, 'Testfunktion M', 1, 1)")
        Dim f As New frmDomainMitarbeiter
        Try
            f.Eintragnr = 49 : f.Eintrag = "Mitarbeiter"
            Ui.Open(f)
            ' Button 2 starts a new employee row, which is filled by typing.
            Ui.Press(f.ToolBar1, 2)
            Ui.Type(f.DomainList, "name", "Testmann")
            Ui.Type(f.DomainList, "vorname", "Tim")
            Ui.Type(f.DomainList, "tgnummer", "TEST990")
            f.TBRight_Team.Row = RowOf(f.TBRight_Team, "teamnr", 990301)
            ' Connect is pressed twice on the same team, and the count below expects one
            ' teammitarbeiter row, so a repeated connect must not add a second link.
            f.BtnConnect.PerformClick()
            f.BtnConnect.PerformClick()
            f.TBRight_Funktion.Row = RowOf(f.TBRight_Funktion, "funktionsgruppenr", 990302)
            f.BtnConnectFnk.PerformClick()
            ' One save writes the employee and both links. The employee's number exists only after
            ' that, so it is looked up by tgnummer and name.
            Ui.Press(f.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            Dim nr As Object = TestDb.Scalar("select mitarbeiternr from mitarbeiter where tgnummer = 'TEST990' and name = 'Testmann'")
            Assert.NotNull(nr)
            Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from teammitarbeiter where mitarbeiternr = @p0 and teamnr = 990301", nr)))
            Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from mitarbeiter_funktionsgruppe where mitarbeiternr = @p0 and funktionsgruppenr = 990302", nr)))
        Finally
            f.Close()
            TestDb.Scalar(loeschen)
        End Try
    End Sub

    <Fact>
    Public Sub Document_type_is_created_changed_and_saved()
        TestDb.Scalar("delete from dokumenttyp where bezeichnung = 'Testdokumenttyp 990'")
        Dim f As New frmDomainDokumenttypDetail
        Try
            ' NeuerEintrag set to True opens an empty form for a new type, not an existing one.
            f.NeuerEintrag = True
            Ui.Open(f)
            f.TxTBezeichnung.Text = "Testdokumenttyp 990"
            f.TxTBeschreibung.Text = "neu"
            Ui.Press(f.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            Dim nr As Object = TestDb.Scalar("select dokumenttypnr from dokumenttyp where bezeichnung = 'Testdokumenttyp 990'")
            Assert.NotNull(nr)
            ' After the first save the form shows the number the database gave the new row.
            Assert.Equal(CStr(nr), f.Dokumenttypnr.Text)
            f.TxTBeschreibung.Text = "geändert"
            f.cVertraulich.Checked = True
            ' The second save must update that same row; the count of 1 below shows that no second
            ' type was inserted.
            Ui.Press(f.ToolBar1, 1)
            f.Close()
            f = New frmDomainDokumenttypDetail
            ' The reopened form loads the type by its key, so the text and the check box are read
            ' back from the database.
            f.NeuerEintrag = False
            f.DokumentTypkey = CLng(nr)
            Ui.Open(f)
            Assert.Equal("geändert", f.TxTBeschreibung.Text)
            Assert.True(f.cVertraulich.Checked)
            Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from dokumenttyp where bezeichnung = 'Testdokumenttyp 990'")))
        Finally
            f.Close()
            TestDb.Scalar("delete from dokumenttyp where bezeichnung = 'Testdokumenttyp 990'")
        End Try
    End Sub

    <Fact>
    Public Sub Query_chosen_by_its_record_selector_is_taken_into_the_query_analyzer()
        TestDb.Scalar("delete from sqlqueries where querynr in (990201, 990202); insert into sqlqueries (querynr, query, beschreibung, aktiv, mandantnr) values (990201, 'select 1', 'Erste', 1, 1), (990202, 'select 2', 'Zweite', 1, 1)")
        Dim f As New frmQuery
        Try
            Ui.Open(f)
            ' Ui.Dialog runs on the modal chooser once it shows. The click has no column, so it is
            ' the record selector, and toolbar button 0 takes the row into the caller.
            Ui.Dialog = Sub(d)
                            Dim q = CType(d, frmDomainSQLQueries)
                            Ui.Click(q.DomainList, RowOf(q.DomainList, "querynr", 990202))
                            Ui.Press(q.ToolBar1, 0)
                        End Sub
            ' Button 5 opens the query chooser, and the chosen query's text must end up in
            ' TextBox1.
            Ui.Press(f.ToolBar1, 5)
            Assert.Empty(Ui.Boxes)
            Assert.Equal("select 2", f.TextBox1.Text)
        Finally
            f.Close()
            TestDb.Scalar("delete from sqlqueries where querynr in (990201, 990202)")
        End Try
    End Sub

    ''' <summary>
    ''' From the program's start: every node of the menu is selected and double-clicked; a form must open without an
    ''' error box (a modal one is closed when it shows), then it is closed.
    ''' </summary>
    <Fact>
    Public Sub Every_node_of_the_sysadmin_tree_opens_its_form_without_an_error()
        Dim main As New EDOKAMain
        ' The print form held in Globals is saved here and put back in Finally, so that starting
        ' the main form does not leave a changed one behind for other tests.
        Dim mehrfachdruck As frmMehrfachdruck = Globals.fMehrfachdruck
        Dim fehler As New List(Of String)
        Try
            Ui.Open(main)
            main.MnuSystemadministration_Neu.PerformClick()
            Ui.Pump()
            ' Single also checks that the menu item opened exactly one sysadmin menu.
            Dim menu As _frmSysadminMenu = main.MdiChildren.OfType(Of _frmSysadminMenu).Single
            ' 129 (frmBinData) reads the process's first argument as its settings file: here the test runner's. 87, 88 and
            ' 89 run a job without a form (DatenbankTests).
            For Each node As TreeNode In Knoten(menu.SysMenu.Nodes).Where(Function(n) Not {87, 88, 89, 129}.Contains(CInt(n.Tag))).ToList()
                ' The forms open before the double-click are recorded, so the forms it opens can
                ' be found by difference.
                Dim vorher As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
                Dim modal As String = Nothing
                Ui.Boxes.Clear()
                ' A modal dialog would block the loop, so the handler records its type name and
                ' closes it; that counts as having opened a form.
                Ui.Dialog = Sub(d)
                                modal = d.GetType.Name
                                d.Close()
                            End Sub
                menu.SysMenu.SelectedNode = node
                ' OnDoubleClick is protected, so it is invoked through reflection to raise
                ' DoubleClick on the selected node, as a real double-click would.
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu.SysMenu, {EventArgs.Empty})
                Ui.Pump()
                Dim neu As List(Of Form) = Application.OpenForms.Cast(Of Form).Except(vorher).ToList()
                ' A leaf that opened no form and no dialog is reported as a failure; a node with
                ' children is only a group.
                If node.Nodes.Count = 0 AndAlso neu.Count = 0 AndAlso modal Is Nothing Then Ui.Boxes.Add("kein Formular")
                For Each f As Form In neu
                    f.Close()
                Next
                ' The closes are pumped so that boxes raised while closing land in Ui.Boxes before
                ' it is read.
                Ui.Pump(0)
                ' Failures are collected across all nodes, each as its tag, its text and its boxes
                ' joined by " | ", so one run lists every failing node.
                If Ui.Boxes.Count > 0 Then fehler.Add(node.Tag & " " & node.Text & ": " & Join(Ui.Boxes.ToArray, " | "))
            Next
            Assert.Empty(fehler)
        Finally
            Ui.Dialog = Nothing
            main.Timer2.Stop() ' the spooler timer would run on after Dispose
            main.Dispose()
            Globals.fMehrfachdruck = mehrfachdruck
        End Try
    End Sub

    ''' <summary>The AVQ document types, opened from the menu while another client is set, list client 1's rows and leave the session's client as it was.</summary>
    <Fact>
    Public Sub AVQ_document_types_show_client_1_and_leave_the_sessions_client_as_it_is()
        ' The seeded type belongs to client 1.
        TestDb.Scalar("delete from avq_doktype where doktype = 'Test990'; insert into avq_doktype (mailingproduct, ordertype, doktype, mandantnr, aktiv) values ('P', 'O', 'Test990', 1, 1)")
        Dim mandant As Integer = Globals.MandantNr
        Dim menu As _frmSysadminMenu = Ui.Open(New _frmSysadminMenu)
        Try
            ' The client is switched to 2 only after the menu is open, just before the node is
            ' opened.
            Globals.MandantNr = 2
            menu.SysMenu.SelectedNode = Knoten(menu.SysMenu.Nodes, "122")
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu.SysMenu, {EventArgs.Empty})
            Ui.Pump()
            Dim f As frmDomainAVQDoktype = Application.OpenForms.OfType(Of frmDomainAVQDoktype).Single
            ' The form lists client 1's row, yet the session's client must still be 2 after it has
            ' loaded.
            Assert.Equal(2, Globals.MandantNr)
            Assert.True(RowOf(f.DomainList, "doktype", "Test990") >= 0)
            f.Close()
        Finally
            ' The client is restored even if an assertion fails, so that later tests run with the
            ' login's client.
            Globals.MandantNr = mandant
            menu.Close()
            TestDb.Scalar("delete from avq_doktype where doktype = 'Test990'")
        End Try
    End Sub

    ''' <summary>A parameter set's list rows each keep their own values, an empty value after a filled one is stored empty, and they carry the session's client.</summary>
    <Fact>
    Public Sub Parameter_set_stores_an_empty_value_of_a_row_as_empty()
        Dim loeschen As String = "delete from parametersetlist where ParameterSetNameID in (990701, 990702); delete from parametersetname where ParameterSetNameID in (990701, 990702)"
        TestDb.Scalar(loeschen & "; insert into parametersetname (ParameterSetNameID, bezeichnung, mitarbeiternr, reportNr, mandantnr, aktiv) values (990701, 'Testset A', @p0, 990701, 1, 1)", Globals.MitarbeiterNr)
        ' The table takes the place of the report's parameters: one row filled, and one row with
        ' every value DBNull.
        Dim werte As New DataTable
        werte.Columns.Add("Reportreportfeldregelnr", GetType(Integer))
        werte.Columns.Add("ParameterDisplayValue") : werte.Columns.Add("ParameterNavigationValue") : werte.Columns.Add("datenherkunft")
        werte.Rows.Add(1, "Wert", "W", "Liste")
        werte.Rows.Add(2, DBNull.Value, DBNull.Value, DBNull.Value)
        Dim ds As New DataSet
        ds.Tables.Add(werte)
        Dim f As New frmParameterSetName With {.ReportNr = 990701, .ParameterDataset = ds, .DatenModus = frmParameterSetName.Enum_DatenModus.Speichern}
        Dim mandant As Integer = Globals.MandantNr
        Try
            ' The rows must carry the session's client 2, not the 1 stored on the seeded name row.
            Globals.MandantNr = 2
            f.DatenSpeichern = True
            Ui.Open(f)
            f.DomainList.Row = RowOf(f.DomainList, "ParameterSetNameID", 990701)
            ' Down moves from the seeded set onto the new row, which becomes set 990702.
            Ui.Key(f.DomainList, Keys.Down)
            f.DomainList.Columns("ParameterSetNameID").Value = 990702 ' the key is not typed: the grid locks it
            ' No save is pressed: the list rows are in the database once the name is typed.
            Ui.Type(f.DomainList, "bezeichnung", "Testset B")
            Assert.Empty(Ui.Boxes)
            ' reihenfolge follows the table's row order, 0 then 1, and coalesce turns NULL into
            ' '-'. So "1 2 - - -" means the second row was stored empty, not with the first row's
            ' values.
            Assert.Equal({"0 2 Wert W Liste", "1 2 - - -"}, Ui.Liste("select concat_ws(' ', reihenfolge, mandantnr, coalesce(ParameterDisplayValue, '-'), coalesce(ParameterNavigationValue, '-'), coalesce(datenherkunft, '-')) " &
                                                          "from parametersetlist where ParameterSetNameID = 990702 order by reihenfolge").Cast(Of String))
        Finally
            f.Close()
            Globals.MandantNr = mandant
            TestDb.Scalar(loeschen)
        End Try
    End Sub
End Class
