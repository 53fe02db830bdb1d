Imports ElneVex

''' <summary>
''' Editors of the sysadmin menu, opened by a double-click on their node as _frmSysadminMenu opens them, and the plug-in
''' menu of the main window after "Neu anmelden".
''' </summary>
Public Class EditorTests
    Implements IDisposable

    ''' <summary>
    ''' The sysadmin menu this test instance opens in its constructor. Every Oeffnen call searches
    ''' m_Menu.SysMenu for its node, and Dispose closes the menu.
    ''' </summary>
    Private ReadOnly m_Menu As _frmSysadminMenu

    ''' <summary>
    ''' xUnit makes a new instance for each test method and disposes it afterwards, so this
    ''' constructor and Dispose run around every single test.
    ''' </summary>
    Public Sub New()
        Ui.Login()
        m_Menu = Ui.Open(New _frmSysadminMenu)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ui.Dialog is reached through its type, not through an instance, so a handler that a test
        ' assigned would outlive this instance. It is reset to Nothing before the menu closes.
        Ui.Dialog = Nothing
        m_Menu.Close()
    End Sub

    ''' <summary>The form that a double-click on the node numbered nr opens (a modal one is handed to Ui.Dialog).</summary>
    Private Function Oeffnen(ByVal nr As Integer) As Form
        ' The forms open before the double-click. The return line gives the first form that is not
        ' in this list, so a form the double-click reused rather than created is not returned.
        Dim vorher As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        ' The node is the first one whose Tag, converted with CInt, equals nr. A node without a
        ' Tag converts to 0. First throws InvalidOperationException when no node matches, so a
        ' wrong number fails here and not at the cast.
        m_Menu.SysMenu.SelectedNode = Knoten(m_Menu.SysMenu.Nodes).First(Function(n) CInt(n.Tag) = nr)
        ' OnDoubleClick is protected on Control, so it is invoked through reflection with
        ' EventArgs.Empty. This raises the tree's DoubleClick for the selected node without a real
        ' mouse event.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m_Menu.SysMenu, {EventArgs.Empty})
        Ui.Pump()
        ' Except compares forms by reference. FirstOrDefault gives Nothing when no new form
        ' appeared, and the callers' CType then also yields Nothing.
        Return Application.OpenForms.Cast(Of Form).Except(vorher).FirstOrDefault()
    End Function

    ''' <summary>The permission list holds the five permissions the code sets (anzeigen to abschliessen); linking shows no message; a permission checked is saved.</summary>
    <Fact>
    Public Sub Role_is_linked_to_a_document_type_without_a_message()
        ' Clearing every link of type 9403 first lets the count below start from zero. The Finally
        ' block clears them again, so a rerun starts from the same state.
        TestDb.Scalar("delete from rolle_dokumenttyp where dokumenttypnr = 9403")
        Dim f As frmRolleDokumentTyp = CType(Oeffnen(74), frmRolleDokumentTyp)
        Try
            ' Only the first five items are compared, in order. Items are DataRowViews, so the
            ' list is bound to a table and each text is that row's bezeichnung column.
            Assert.Equal({"Anzeigen", "Erstellen", "Bearbeiten", "Löschen", "Abschliessen"}, f.CheckedListBox1.Items.Cast(Of DataRowView).Take(5).Select(Function(r) CStr(r("bezeichnung"))))
            ' Setting Row selects role 1 on the left and document type 9403 on the right.
            ' BtnConnect links this pair.
            f.TBLeft.Row = RowOf(f.TBLeft, "rollenr", 1)
            f.TBRight.Row = RowOf(f.TBRight, "dokumenttypnr", 9403)
            f.BtnConnect.PerformClick()
            Ui.Pump()
            ' An empty Ui.Boxes here is what the summary's "linking shows no message" rests on.
            Assert.Empty(Ui.Boxes)
            ' Exactly one active row is expected. A click that wrote the link twice would give 2
            ' and fail.
            Assert.Equal(1, CInt(TestDb.Scalar("select count(*) from rolle_dokumenttyp where rollenr = 1 and dokumenttypnr = 9403 and aktiv = 1")))
            ' RowOf gives -1 for a row it cannot find (the problem-document test compares against
            ' -1), so any index of 0 or more means the new link is listed in the bottom grid.
            Assert.True(RowOf(f.TBBottom, "dokumenttypnr", 9403) >= 0)
            ' Index 2 is Bearbeiten by the order asserted above, so the saved column checked
            ' afterwards is bearbeiten.
            f.CheckedListBox1.SelectedIndex = 2 ' Bearbeiten, checked with the grid not focused, then Speichern
            f.CheckedListBox1.SetItemChecked(2, True)
            Ui.Press(f.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            Assert.True(CBool(TestDb.Scalar("select bearbeiten from rolle_dokumenttyp where rollenr = 1 and dokumenttypnr = 9403")))
        Finally
            f.Close()
            TestDb.Scalar("delete from rolle_dokumenttyp where dokumenttypnr = 9403")
        End Try
    End Sub

    ''' <summary>The first links of a role to permissions take numbers past the seeded ones: each "Verbinden" writes its link, no message.</summary>
    <Fact>
    Public Sub Role_is_linked_to_three_permissions_each_with_its_own_number()
        ' Child rows in rolleberechtigung are deleted before their role. The role is then inserted
        ' fresh, so a leftover from an aborted run cannot make the insert collide.
        TestDb.Scalar("delete from rolleberechtigung where rollenr = 990601; delete from rolle where rollenr = 990601; " &
                      "insert into rolle (rollenr, bezeichnung, mandantnr, aktiv) values (990601, 'Testrolle', 1, 1)")
        Dim f As frmRolleBerechtigung = CType(Oeffnen(79), frmRolleBerechtigung)
        Try
            f.TBLeft.Row = RowOf(f.TBLeft, "rollenr", 990601)
            ' All three clicks happen in one form session. The left grid stays on the test role
            ' while each pass selects another permission on the right.
            For Each nr As Integer In {1, 2, 3}
                f.TBRight.Row = RowOf(f.TBRight, "berechtigungnr", nr)
                f.BtnConnect.PerformClick()
                Ui.Pump()
            Next
            Assert.Empty(Ui.Boxes)
            ' Ordered by rolleberechtigungnr, the three rows must come back as permissions 1, 2,
            ' 3. So each click wrote its own row, and the link numbers rise in the order of the
            ' clicks.
            Assert.Equal({1, 2, 3}, Ui.Liste("select berechtigungnr from rolleberechtigung where rollenr = 990601 order by rolleberechtigungnr").Select(Function(o) CInt(o)))
        Finally
            f.Close()
            ' Cleanup repeats the setup's order: links first, then the role.
            TestDb.Scalar("delete from rolleberechtigung where rollenr = 990601; delete from rolle where rollenr = 990601")
        End Try
    End Sub

    ''' <summary>Ausschluss and Vertraulich gestattet ticked in the link grid are saved with that link's stamp and show again after reopening.</summary>
    <Fact>
    Public Sub Role_document_type_link_flags_ticked_in_the_grid_are_saved()
        ' Two links of role 990602 are seeded with every flag 0, mutierer 0 and a 2020 stamp. Link
        ' 990601 is never clicked and serves as the unchanged control row.
        TestDb.Scalar("delete from rolle_dokumenttyp where rollenr = 990602; delete from rolle where rollenr = 990602; " &
                      "insert into rolle (rollenr, bezeichnung, mandantnr, aktiv) values (990602, 'Testrolle', 1, 1); " &
                      "insert into rolle_dokumenttyp (rolle_dokumenttyp_nr, rollenr, dokumenttypnr, ausschluss, normal, vertraulich_gestattet, " &
                      "mitarbeiter_gestattet, chiffre_gestattet, aktiv, mandantnr, mutiert_am, mutierer, anzeigen, erstellen, bearbeiten, loeschen, abschliessen) " &
                      "values (990601, 990602, 9401, 0, 0, 0, 0, 0, 1, 1, '2020-01-01', 0, 1, 0, 0, 0, 0), (990602, 990602, 9402, 0, 0, 0, 0, 0, 1, 1, '2020-01-01', 0, 1, 0, 0, 0, 0)")
        Dim f As frmRolleDokumentTyp = CType(Oeffnen(74), frmRolleDokumentTyp)
        Try
            f.TBLeft.Row = RowOf(f.TBLeft, "rollenr", 990602)
            ' Both clicks go to the row of link 990602 only, one in the vertraulich_gestattet
            ' column and one in the ausschluss column.
            Ui.Click(f.TBBottom, RowOf(f.TBBottom, "rolle_dokumenttyp_nr", 990602), "vertraulich_gestattet")
            Ui.Click(f.TBBottom, RowOf(f.TBBottom, "rolle_dokumenttyp_nr", 990602), "ausschluss")
            Ui.Press(f.ToolBar1, 1)
            ' Worked example: the untouched link must still read "990601 0 0 0 2020", while the
            ' edited one reads 1, 1, the logged-in employee's number and the current year. So the
            ' save restamped only the changed row.
            Assert.Equal({"990601 0 0 0 2020", "990602 1 1 " & Globals.MitarbeiterNr & " " & Now.Year},
                         Ui.Liste("select concat(rolle_dokumenttyp_nr, ' ', ausschluss, ' ', vertraulich_gestattet, ' ', mutierer, ' ', year(mutiert_am)) from rolle_dokumenttyp where rollenr = 990602 order by 1").Cast(Of String))
            ' Closing and reopening through the menu reloads the grids from the database. The
            ' check below therefore reads saved values, not the edited grid.
            f.Close()
            f = CType(Oeffnen(74), frmRolleDokumentTyp)
            f.TBLeft.Row = RowOf(f.TBLeft, "rollenr", 990602)
            Dim r As Integer = RowOf(f.TBBottom, "rolle_dokumenttyp_nr", 990602)
            Assert.True(CBool(f.TBBottom.Columns("ausschluss").CellValue(r)) And CBool(f.TBBottom.Columns("vertraulich_gestattet").CellValue(r)))
        Finally
            ' f is the reopened form when the test gets this far, and the first form if it failed
            ' before reopening.
            f.Close()
            TestDb.Scalar("delete from rolle_dokumenttyp where rollenr = 990602; delete from rolle where rollenr = 990602")
        End Try
    End Sub

    <Fact>
    Public Sub Plugin_row_is_deleted_and_saved()
        ' The delete before the insert lets a leftover row from an aborted run not block the
        ' insert of plugin 990501.
        TestDb.Scalar("delete from plugin where pluginnr = 990501; insert into plugin (pluginnr, bezeichnung, beschreibung, aktiv) values (990501, 'Test', 'Test', 1)")
        Dim f As frmAllgDomainEditor = CType(Oeffnen(134), frmAllgDomainEditor)
        Try
            ' The whole row is selected before the Delete key, so the key acts on that row.
            f.c1Daten.Rows(RowOf(f.c1Daten, "pluginnr", 990501)).Selected = True
            Ui.Key(f.c1Daten, Keys.Delete)
            ' The count of 0 checked next shows that the deletion reached the database through
            ' this save.
            f.TSBtnSave.PerformClick()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from plugin where pluginnr = 990501")))
        Finally
            f.Close()
            TestDb.Scalar("delete from plugin where pluginnr = 990501")
        End Try
    End Sub

    ''' <summary>The user clicks the add-new row under the grid's rows and types a row into it, moving to no other row.</summary>
    Private Shared Sub Zeile_eintippen(ByVal grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid, ByVal email As String)
        ' x lies 5 pixels inside the left edge of the column bound to dokumenttypnr. The grid is
        ' cast to DataGridView to find that column by DataPropertyName, and First throws if no
        ' column is bound to it.
        Dim x As Integer = grid.GetColumnDisplayRectangle(DirectCast(grid, DataGridView).Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "dokumenttypnr").Index, False).X + 5
        ' y lies 5 pixels below the bottom of the last row, or below the header when there are no
        ' rows. For example, with a 23-pixel header and no rows, y = 28. Either way the point
        ' falls into the row after the data rows.
        Dim y As Integer = If(grid.Rows.Count = 0, grid.ColumnHeadersHeight, grid.GetRowDisplayRectangle(grid.Rows.Count - 1, False).Bottom) + 5
        ' OnMouseDown is protected, so it is invoked through reflection as a single left click at
        ' (x, y).
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        Ui.Pump()
        Ui.Type(grid, "dokumenttypnr", "9401")
        Ui.Type(grid, "email", email)
    End Sub

    <Fact>
    Public Sub Mail_hint_row_typed_into_the_grid_is_stored_on_saving_and_on_closing()
        ' The LIKE pattern covers both test addresses written below, before the test and again in
        ' Finally.
        TestDb.Scalar("delete from dokumentmeldung where email like 'test990%'")
        Dim f As frmAllgDomainEditor = CType(Oeffnen(130), frmAllgDomainEditor)
        Try
            Zeile_eintippen(f.c1Daten, "test990a@bank.ch")
            ' The first row is stored by the save button.
            f.TSBtnSave.PerformClick()
            Assert.Equal(9401, CInt(TestDb.Scalar("select dokumenttypnr from dokumentmeldung where email = 'test990a@bank.ch'")))
            ' The form is reopened so the second row is typed into a fresh form that has nothing
            ' saved yet.
            f.Close()
            f = CType(Oeffnen(130), frmAllgDomainEditor)
            Zeile_eintippen(f.c1Daten, "test990b@bank.ch")
            ' The second row is not saved by button. The form is closed with Ui.Answer set to Yes,
            ' exactly one entry in Ui.Boxes is expected, and the row must then be in the database:
            ' this is the "on closing" case.
            Ui.Answer = DialogResult.Yes
            f.Close()
            Ui.Pump()
            Assert.Single(Ui.Boxes)
            Assert.Equal(9401, CInt(TestDb.Scalar("select dokumenttypnr from dokumentmeldung where email = 'test990b@bank.ch'")))
        Finally
            f.Close()
            TestDb.Scalar("delete from dokumentmeldung where email like 'test990%'")
        End Try
    End Sub

    <Fact>
    Public Sub Document_macro_template_editor_has_the_title_of_its_node()
        Dim titel As String = Nothing
        ' The handler only records the title and closes the form, so the test needs no knowledge
        ' of the editor's fields.
        Ui.Dialog = Sub(d)
                        titel = d.Text
                        d.Close()
                    End Sub
        ' The return value is not used. If the handler never ran, titel stays Nothing and the
        ' Equal below fails.
        Oeffnen(92)
        Assert.Empty(Ui.Boxes)
        Assert.Equal("Zuordnung Dokument - Makro - Vorlage", titel)
    End Sub

    ''' <summary>
    ''' The employee had no plug-in when the program started (the menu was hidden) and has two after "Neu anmelden":
    ''' the menu lists these two, each starts the plug-in host (stubs/EdokaErweiterungen, which logs its call with its
    ''' process id) and leaves no window of its own.
    ''' </summary>
    <Fact>
    Public Sub After_a_new_login_the_extensions_menu_lists_the_employees_plugins_and_each_starts_the_host()
        ' The employee number is kept as an Object. It is passed as parameter @p0 and also joined
        ' into the expected log text.
        Dim ma As Object = Globals.MitarbeiterNr
        Dim log As String = IO.Path.Combine(IO.Path.GetTempPath(), "EDOKA_Erweiterungen.log")
        ' ab is the log's length before the test, or 0 when no log exists. Reading starts there,
        ' so only lines written during this test count.
        Dim ab As Long = If(IO.File.Exists(log), New IO.FileInfo(log).Length, 0)
        Dim zeilen As New List(Of String)
        ' With showlogin on and all of this employee's plugin permissions deactivated, the first
        ' start finds no plugin. The menu is expected hidden right after opening.
        TestDb.Scalar("update applikationsdaten set showlogin = 1 where applikationsnr = 1 and mandantnr = 1; update pluginberechtigung set aktiv = 0 where mitarbeiternr = @p0; " &
                      "insert into plugin (pluginnr, bezeichnung, beschreibung, aktiv) values (990502, 'Testerweiterung', 'Testerweiterung', 1)", ma)
        Dim main As New EDOKAMain
        Try
            Ui.Open(main)
            Assert.False(main.MenuitemErweiterungen.Visible)
            ' Permissions are restored and plugin 990502 is granted before "Neu anmelden", so the
            ' second login sees two plugins.
            TestDb.Scalar("update pluginberechtigung set aktiv = 1 where mitarbeiternr = @p0; insert into pluginberechtigung (pluginnr, mitarbeiternr, aktiv) values (990502, @p0, 1)", ma)
            main.MnuNewLogin.PerformClick()
            Ui.Pump()
            Ui.Boxes.Clear() ' the start's own questions are StartTests' matter
            ' Only visible items count, and the expected list gives them in menu order.
            Dim eintraege As List(Of MenuItem) = main.MenuitemErweiterungen.MenuItems.Cast(Of MenuItem).Where(Function(m) m.Visible).ToList()
            Assert.Equal({"Erweiterungen", "Testerweiterung"}, eintraege.Select(Function(m) m.Text))
            For Each m As MenuItem In eintraege
                m.PerformClick()
            Next
            ' The log is polled for up to 100 rounds and the loop stops as soon as two lines
            ' arrived. With fewer lines the Contains assertions below fail.
            For i As Integer = 1 To 100
                Ui.Pump()
                If IO.File.Exists(log) Then
                    ' FileShare.ReadWrite lets this reader open the file while another process may
                    ' still hold it open for writing.
                    Using s As New IO.FileStream(log, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                        s.Seek(ab, IO.SeekOrigin.Begin)
                        ' Lines are split on LF alone, and RemoveEmptyEntries drops the empty
                        ' piece after a final line break.
                        zeilen = New IO.StreamReader(s).ReadToEnd.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
                    End Using
                End If
                If zeilen.Count >= 2 Then Exit For
            Next
            Assert.Empty(Ui.Boxes)
            Assert.Contains(zeilen, Function(z) z.Contains("Plugin=Erweiterungen | MA=" & ma))
            Assert.Contains(zeilen, Function(z) z.Contains("Plugin=Testerweiterung | MA=" & ma))
            ' A visible frmOpenPlugin would be a window of the host's own, which the summary says
            ' must not remain.
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is frmOpenPlugin AndAlso x.Visible)
        Finally
            For Each z As String In zeilen
                Try
                    ' The PID is the text between "PID: " and the next space. For example, "...
                    ' PID: 4711 x" gives 4711. The empty Catch ignores lines without a PID and
                    ' processes that already ended.
                    Process.GetProcessById(CInt(Split(Split(z, "PID: ")(1), " ")(0))).Kill()
                Catch
                End Try
            Next
            main.Timer2.Stop() ' the spooler timer would run on after Dispose
            main.Dispose()
            ' This undoes the setup: showlogin is switched off, every permission row of the
            ' employee is set active, and the test plugin and its permission are removed.
            TestDb.Scalar("update applikationsdaten set showlogin = 0 where applikationsnr = 1 and mandantnr = 1; update pluginberechtigung set aktiv = 1 where mitarbeiternr = @p0; " &
                          "delete from pluginberechtigung where pluginnr = 990502; delete from plugin where pluginnr = 990502", ma)
        End Try
    End Sub
End Class
