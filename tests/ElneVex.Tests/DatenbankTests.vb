Imports ElneVex

''' <summary>
''' The database as db/ seeds it, seen from the running program: the column titles of the table editors (spalten), the
''' seeded rows the forms read, keys the database numbers, timestamps a grid writes back unchanged, and the seeded
''' sysadmin nodes.
''' </summary>
Public Class DatenbankTests
    Implements IDisposable

    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private ReadOnly m_Main As New EDOKAMain
    Private m_Menu As _frmSysadminMenu

    Public Sub New()
        Ui.Login()
        Ui.Open(m_Main)
        Ui.Boxes.Clear() ' the start's own questions are StartTests' matter
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Dialog = Nothing
        m_Main.Timer2.Stop() ' the spooler timer would run on after Dispose
        m_Main.Dispose()
    End Sub

    ''' <summary>The sysadmin tree as the main menu opens it.</summary>
    Private Function Menu() As _frmSysadminMenu
        If m_Menu Is Nothing Then
            m_Main.MnuSystemadministration_Neu.PerformClick()
            Ui.Pump()
            m_Menu = m_Main.MdiChildren.OfType(Of _frmSysadminMenu).Single
        End If
        Return m_Menu
    End Function

    ''' <summary>The user double-clicks the node tag in the sysadmin tree; the forms it opens are returned.</summary>
    Private Function Oeffnen(ByVal tag As Integer) As List(Of Form)
        Menu()
        Dim vorher As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Menu().SysMenu.SelectedNode = Knoten(Menu().SysMenu.Nodes, tag)
        Assert.NotNull(Menu().SysMenu.SelectedNode)
        GetType(Control).GetMethod("OnDoubleClick", Flags).Invoke(Menu().SysMenu, {EventArgs.Empty})
        Ui.Pump()
        Return Application.OpenForms.Cast(Of Form).Except(vorher).ToList()
    End Function

    ''' <summary>The title that spalten gives column feld of table tabelle (as the program names it), or Nothing.</summary>
    Private Shared Function Titel(ByVal tabelle As String, ByVal feld As String) As Object
        Return TestDb.Scalar("select spalte from spalten where tabelle = @p0 and tabellenspalte = @p1 and binary tabelle = @p0", tabelle, feld)
    End Function

    ''' <summary>Every shown column of the grid carries its title from spalten; at least two are shown.</summary>
    Private Shared Sub Spalten_Pruefen(ByVal fehler As List(Of String), ByVal wo As String, ByVal tabelle As String, ByVal grid As C1.Win.C1TrueDBGrid.C1TrueDBGrid)
        Dim gezeigt As Integer = 0
        For i As Integer = 0 To grid.Columns.Count - 1
            If Not grid.Splits(0).DisplayColumns(i).Visible OrElse grid.Splits(0).DisplayColumns(i).Width < 10 Then Continue For
            gezeigt += 1
            Dim t As Object = Titel(tabelle, grid.Columns(i).DataField)
            If t Is Nothing OrElse CStr(t) <> grid.Columns(i).Caption Then fehler.Add(wo & " " & tabelle & "." & grid.Columns(i).DataField & ": " & grid.Columns(i).Caption)
        Next
        If gezeigt < 2 Then fehler.Add(wo & " " & tabelle & ": " & gezeigt & " Spalten")
    End Sub

    <Fact>
    Public Sub Table_editors_show_their_columns_with_titles_from_spalten()
        Dim fehler As New List(Of String)
        For Each tag As Integer In {3, 5, 6, 7, 11, 12, 27, 32, 33, 42, 52, 59, 66, 68, 70, 90, 92, 100, 101, 104, 122}
            Ui.Dialog = Sub(d)
                            Pruefen(fehler, tag, d)
                            d.Close()
                        End Sub
            For Each f As Form In Oeffnen(tag)
                Pruefen(fehler, tag, f)
                f.Close()
            Next
            Ui.Pump(0)
        Next
        ' Extras > Banklagernd-Kunden, and the saved queries of the query analyser (node 102, its toolbar button 5).
        m_Main.MenuItem36.PerformClick()
        Dim bl As frmBLKunde = m_Main.MdiChildren.OfType(Of frmBLKunde).Single
        Pruefen(fehler, 0, bl)
        bl.Close()
        Dim q As frmQuery = Oeffnen(102).OfType(Of frmQuery).Single
        Ui.Dialog = Sub(d)
                        Pruefen(fehler, 102, d)
                        d.Close()
                    End Sub
        Ui.Press(q.ToolBar1, 5)
        q.Close()
        Assert.Empty(Ui.Boxes)
        Assert.Empty(fehler)
    End Sub

    Private Shared Sub Pruefen(ByVal fehler As List(Of String), ByVal tag As Integer, ByVal f As Form)
        If TypeOf f Is _frmDomainEditor Then
            Dim d = CType(f, _frmDomainEditor)
            Spalten_Pruefen(fehler, tag & " " & f.Name, d.TableName, d.DomainList)
            ' a column shown for typing is one that the editor's insert stores
            Dim a = CType(f.GetType.GetProperty("SqlDataAdapter1", Flags)?.GetValue(f), SqlDataAdapter)
            For i As Integer = 0 To d.DomainList.Columns.Count - 1
                If a Is Nothing OrElse Not d.DomainList.Splits(0).DisplayColumns(i).Visible OrElse d.DomainList.Splits(0).DisplayColumns(i).Locked Then Continue For
                If Not a.InsertCommand.Parameters.Cast(Of SqlParameter).Any(Function(p) p.SourceColumn = d.DomainList.Columns(i).DataField) Then fehler.Add(tag & " " & d.TableName & "." & d.DomainList.Columns(i).DataField & ": nicht gespeichert")
            Next
        ElseIf TypeOf f Is EDOKA.frmRelEditor Then
            Dim d = CType(f, EDOKA.frmRelEditor)
            d.TBLeft.Row = 0
            CallByName(f, "Refresh_TBBottom", CallType.Method)
            Spalten_Pruefen(fehler, tag & " " & f.Name, d.TableNameLeft, d.TBLeft)
            Spalten_Pruefen(fehler, tag & " " & f.Name, d.TableNameRight, d.TBRight)
            Spalten_Pruefen(fehler, tag & " " & f.Name, d.TableNameBottom, d.TBBottom)
        Else
            fehler.Add(tag & " " & f.Name & ": kein Tabelleneditor")
        End If
    End Sub

    <Fact>
    Public Sub Seeded_team_is_changed_and_saved()
        Dim f As frmDomainTeam = Oeffnen(50).OfType(Of frmDomainTeam).Single
        Try
            f.DomainList.Row = RowOf(f.DomainList, "teamnr", 9701)
            Ui.Type(f.DomainList, "bezeichnung", "Kundenberatung Ost")
            Ui.Key(f.DomainList, Keys.Up)
            Ui.Press(f.ToolBar1, 1)
            Assert.Empty(Ui.Boxes)
            Assert.Equal("Kundenberatung Ost", TestDb.Scalar("select bezeichnung from team where teamnr = 9701"))
        Finally
            f.Close()
            TestDb.Scalar("update team set bezeichnung = 'Kundenberatung' where teamnr = 9701")
        End Try
    End Sub

    ''' <summary>The user adds a row at the end of the grid: its name and tenant, and saves it; the window stays open.</summary>
    Private Shared Function Zeile_Anfuegen(ByVal f As _frmDomainEditor, ByVal bezeichnung As String, ParamArray felder() As String) As _frmDomainEditor
        f.DomainList.Row = f.DomainList.Splits(0).Rows.Count - 1
        Ui.Key(f.DomainList, Keys.Down)
        Ui.Type(f.DomainList, "bezeichnung", bezeichnung)
        Ui.Type(f.DomainList, "mandantnr", "1")
        For i As Integer = 0 To felder.Length - 1 Step 2
            Ui.Type(f.DomainList, felder(i), felder(i + 1))
        Next
        Ui.Key(f.DomainList, Keys.Up)
        Ui.Press(f.ToolBar1, 1)
        Return f
    End Function

    ''' <summary>
    ''' Nodes 11 and 81: a row is added, then changed, then deleted in the same window, each saved; the key is the
    ''' database's, and the grid has it back from the insert.
    ''' </summary>
    <Fact>
    Public Sub Sysadmin_function_and_function_group_are_added_changed_and_deleted_in_one_window()
        Try
            For Each t As String In {"11 sysadminfunktion sysadminfnktnr", "81 funktionsgruppe funktionsgruppenr"}
                Dim n As String() = t.Split(" "c)
                Dim f As _frmDomainEditor = Zeile_Anfuegen(Oeffnen(CInt(n(0))).OfType(Of _frmDomainEditor).Single, "Testzeile Sysadmin")
                Dim sql As String = "select {0} from " & n(1) & " where bezeichnung = 'Testzeile Sysadmin'"
                Assert.True(CInt(TestDb.Scalar(String.Format(sql, n(2)))) > If(n(0) = "11", 148, 0))
                f.DomainList.Row = RowOf(f.DomainList, "bezeichnung", "Testzeile Sysadmin")
                Ui.Type(f.DomainList, "beschreibung", "Geändert")
                Ui.Key(f.DomainList, Keys.Up)
                Ui.Press(f.ToolBar1, 1)
                Assert.Equal("Geändert", TestDb.Scalar(String.Format(sql, "beschreibung")))
                f.DomainList.Row = RowOf(f.DomainList, "bezeichnung", "Testzeile Sysadmin")
                f.DomainList.SelectedRows.Add(f.DomainList.Row) ' its record selector
                Ui.Key(f.DomainList, Keys.Delete)
                Ui.Press(f.ToolBar1, 1)
                f.Close()
                Assert.Empty(Ui.Boxes)
                Assert.Null(TestDb.Scalar(String.Format(sql, n(2))))
            Next
        Finally
            TestDb.Scalar("delete from sysadminfunktion where bezeichnung = 'Testzeile Sysadmin'; delete from funktionsgruppe where bezeichnung = 'Testzeile Sysadmin'")
        End Try
    End Sub

    ''' <summary>
    ''' Nodes 87 (new documents into the template tree), 88 (rights, after the question), 89 (barcode labels in Word) and 126
    ''' (the templates' list) run from the tree; then a node added under "Dokumente" is stored with "Menu Speichern", with
    ''' a function added in node 11 under "Dokumente" (linked to the user's role) in the tree.
    ''' </summary>
    <Fact>
    Public Sub Seeded_nodes_run_their_jobs_and_Menu_Speichern_stores_a_new_node()
        Dim etiketten As Integer = CInt(TestDb.Scalar("select coalesce(max(barcodenr), 0) from barcodeetikette"))
        Try
            Zeile_Anfuegen(Oeffnen(11).OfType(Of frmDomainSysadminfuntkion).Single, "Testfunktion Dokumente", "ParentID", "4").Close()
            TestDb.Scalar("insert into rolle_sysadminfunktion (rolle_sysadminfnktnr, aktiv, sysadminfnktnr, rollenr, mandant) " &
                          "select 990351, 1, sysadminfnktnr, 1, 1 from sysadminfunktion where bezeichnung = 'Testfunktion Dokumente'")
            m_Menu.Close() ' the tree is read anew
            m_Menu = Nothing
            Assert.Empty(Oeffnen(87))
            Ui.Answer = DialogResult.Yes
            Assert.Empty(Oeffnen(88))
            Assert.Equal({"Berechtigungen wirklich neu generieren?", "Berechtigungen wurden generiert."}, Ui.Boxes)
            Ui.Boxes.Clear()
            Oeffnen(89)
            Assert.True(CInt(TestDb.Scalar("select count(*) from barcodeetikette where barcodenr > @p0", etiketten)) > 0)
            Dim liste As Form = Assert.Single(Oeffnen(126))
            Assert.Equal("Dokumentvorlagen", liste.Text)
            liste.Close()
            Assert.Empty(Ui.Boxes)

            TestDb.Scalar("update sysadminfunktion set erstellt_am = '2020-01-01' where sysadminfnktnr = 4")
            Menu().SysMenu.SelectedNode = Knoten(Menu().SysMenu.Nodes, 4)
            Ui.Dialog = Sub(d)
                            d.Controls.OfType(Of TextBox)().First().Text = "Testknoten"
                            d.AcceptButton.PerformClick()
                        End Sub
            Menu().MnuNeuerKnoten.PerformClick()
            Ui.Pump()
            Menu().MnuSave.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(4, CInt(TestDb.Scalar("select ParentID from sysadminfunktion where bezeichnung = 'Testknoten'")))
            Assert.NotNull(TestDb.Scalar("select Sort from sysadminfunktion where bezeichnung = 'Testfunktion Dokumente'"))
            Assert.Equal(2020, CInt(TestDb.Scalar("select year(erstellt_am) from sysadminfunktion where sysadminfnktnr = 4")))

            ' A node deleted with its child takes the child's row with it on the next save.
            Dim testknoten As TreeNode = Knoten(Menu().SysMenu.Nodes).Single(Function(n) n.Text = "Testknoten")
            Menu().SysMenu.SelectedNode = testknoten
            Ui.Dialog = Eingabe("Testunterknoten")
            Menu().MnuNeuerKnoten.PerformClick()
            Ui.Pump()
            Menu().MnuSave.PerformClick()
            Ui.Pump()
            Assert.NotNull(TestDb.Scalar("select ParentID from sysadminfunktion where bezeichnung = 'Testunterknoten'"))
            Menu().SysMenu.SelectedNode = testknoten
            Ui.Answer = DialogResult.Yes
            Menu().MnuKnotenLoeschen.PerformClick()
            Ui.Pump()
            Menu().MnuSave.PerformClick()
            Ui.Pump()
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from sysadminfunktion where bezeichnung in ('Testknoten', 'Testunterknoten')")))
        Finally
            TestDb.Scalar("delete from sysadminfunktion where bezeichnung in ('Testknoten', 'Testunterknoten', 'Testfunktion Dokumente'); delete from barcodeetikette where barcodenr > @p0; " &
                          "delete from rolle_sysadminfunktion where rolle_sysadminfnktnr = 990351", etiketten)
        End Try
    End Sub

    ''' <summary>The user's first profile, as the hit list holds it.</summary>
    Private Shared Function Profil() As DataTable
        Dim t As New DataTable
        Using da As New SqlDataAdapter("select * from profil where mitarbeiternr = @p0 order by profilnr", TestDb.ConnectionString)
            da.SelectCommand.Parameters.AddWithValue("@p0", Globals.MitarbeiterNr)
            da.Fill(t)
        End Using
        Return t
    End Function

    ''' <summary>
    ''' The seeded documents, as the hit list opens them: "Dokumentinformationen bearbeiten" (frmDokumentInfoEdit) saves a
    ''' changed remark of each without a message, and so does "Dokument bearbeiten" (frmDokumentbearbeitung, the file in
    ''' Word) for the contract and for the letter of the other partner, which shows the partner's owner and delivery address.
    ''' </summary>
    <Fact>
    Public Sub Seeded_documents_open_for_editing_and_save_a_remark()
        Dim ids As List(Of Object) = Ui.Liste("select dokumentid from dokument where dokumentid like 'OFFEDK00020200000094%' order by 1")
        Dim stati As List(Of Object) = Ui.Liste("select statusnr from dokument where dokumentid like 'OFFEDK00020200000094%' order by dokumentid")
        Dim historie As Integer = CInt(TestDb.Scalar("select max(statushistorynr) from statushistory"))
        Dim profile As DataTable = Profil()
        Try
            Assert.Equal(5, ids.Count)
            For Each id As String In ids
                Dim info As New frmDokumentInfoEdit
                info.Profilnr = CInt(profile.Rows(0)("profilnr"))
                info.Profile = profile
                info.EditDokumentid = id
                info.Partnernr = CStr(TestDb.Scalar("select nrpar00 from dokument where dokumentid = @p0", id))
                info.Dokumenttypnr = CLng(TestDb.Scalar("select dokumenttypnr from dokument where dokumentid = @p0", id))
                info.Dokumentinfobearbeiten = True
                info.CreateDocument = False
                Ui.Open(info)
                info.txtBemerkung.Text = "Geprüft"
                info.btnWeiter.PerformClick()
                Ui.Pump()
                Assert.Empty(Ui.Boxes.Select(Function(b) id & ": " & b))
                Assert.Equal("Geprüft", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", id))
                info.Dispose()
                If id <> "OFFEDK0002020000009402" AndAlso id <> "OFFEDK0002020000009405" Then Continue For

                Globals.DivFnkt.Status_Dokumentbearbeitung(1, id, False, "")
                Dim f As New frmDokumentbearbeitung
                f.Profilnr = CInt(profile.Rows(0)("profilnr"))
                f.EditDokumentid = id
                f.EditDokumentidbr = ""
                f.Profile = profile
                f.Dokumentinfobearbeiten = False
                f.Partnerwechsel = True
                f.CreateDocument = False
                Ui.Open(f)
                Assert.StartsWith(CStr(TestDb.Scalar("select concat_ws(char(10), adresszeile1, adresszeile2, adresszeile3) from edoka_adressen a " &
                                                     "join dokument d on d.nrpar00 = a.nrpar00 where d.dokumentid = @p0", id)), f.txtInhaber.Text.Replace(vbCr, ""))
                Assert.Equal(f.txtInhaber.Text, f.txtZusteller.Text)
                f.txtBemerkung.Text = "Bearbeitet"
                f.btnWeiter.PerformClick()
                Ui.Pump()
                Assert.Empty(Ui.Boxes.Select(Function(b) id & ": " & b))
                Assert.Equal("Bearbeitet", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", id))
                Fertig()
                f.Dispose()
            Next
        Finally
            For n As Integer = 0 To ids.Count - 1
                TestDb.Scalar("update dokument set bemerkung = '', statusnr = @p1 where dokumentid = @p0", ids(n), stati(n))
            Next
            TestDb.Scalar("delete from statushistory where statushistorynr > @p0", historie)
        End Try
    End Sub

    ''' <summary>In the template selection the user double-clicks the template (or package) with tag.</summary>
    Private Shared Function Vorlage(ByVal tag As String) As Action(Of Form)
        Return Sub(d)
                   Dim va As frmVorlagenauswahl = CType(d, frmVorlagenauswahl)
                   va.TVStruktur.SelectedNode = Knoten(va.TVStruktur.Nodes).Single(Function(n) CStr(n.Tag) = tag)
                   va.MnuDokumenterstellen.PerformClick()
               End Sub
    End Function

    Private Shared ReadOnly Weiter As Action(Of Form) = Sub(d) CType(d, frmDokumentbearbeitung).btnWeiter.PerformClick()

    ''' <summary>
    ''' The hit list creates documents for the person of partner 10000001 through the template selection: the serial-letter
    ''' template 9404, then a package of 9401 and 9402, each document made in frmDokumentbearbeitung and stored.
    ''' </summary>
    <Fact>
    Public Sub Template_9404_and_a_package_of_9401_and_9402_make_their_documents()
        Dim vorher As List(Of Object) = Ui.Liste("select dokumentid from dokument")
        TestDb.Scalar("insert into edex_dokumentpaket (dokumentpaketnr, bezeichnung, owner, individuelles_dp, dokumentartnr, mandantnr, aktiv, sort) " &
                      "values (990291, 'Testpaket Vorlagenauswahl', @p0, 0, 9401, 1, 1, 0); " &
                      "insert into edex_dokumentpaketvorlage (dokumentpaketnr, dokumenttypnr, zwingend, aktiv, sort) values (990291, 9401, 1, 1, 1), (990291, 9402, 1, 1, 2)", Globals.MitarbeiterNr)
        Globals.Vorlagendata = New DataTable ' the template tree is read again, as at a new start (the run keeps it)
        Globals.profilnr = CInt(Profil().Rows(0)("profilnr"))
        Dim liste As frmTrefferliste = Ui.Open(New frmTrefferliste)
        Try
            liste.txtnrpar00.Text = "10000001"
            GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(liste.txtnrpar00, {New KeyEventArgs(Keys.Enter)})
            Ui.Pump()
            Dialoge(Vorlage("DT_9404"), Weiter)
            GetType(frmTrefferliste).GetMethod("Create_Dokument", Flags).Invoke(liste, {False, False})
            Ui.Pump()
            Dialoge(Vorlage("DP_990291"), Weiter, Weiter)
            GetType(frmTrefferliste).GetMethod("Create_Dokument", Flags).Invoke(liste, {False, False})
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            Dim ids As List(Of Object) = Ui.Liste("select dokumentid from dokument").Except(vorher).ToList()
            Dim neu As String = "select {0} from dokument where dokumentid in ('" & String.Join("','", ids) & "') order by 1"
            Assert.Equal({9401, 9402, 9404}, Ui.Liste(String.Format(neu, "dokumenttypnr")).Select(Function(o) CInt(o)))
            Assert.Equal({liste.Partnernr}, Ui.Liste(String.Format(neu, "distinct nrpar00")).Select(Function(o) CStr(o)))
            For Each id As String In ids
                Assert.True(Ui.Gespeichert(id))
            Next
        Finally
            liste.Close()
            Globals.DokumentPaket = False
            For Each id As Object In Ui.Liste("select dokumentid from dokument").Except(vorher)
                Ui.Entfernen(CStr(id))
            Next
            TestDb.Scalar("delete from edex_dokumentpaketvorlage where dokumentpaketnr = 990291; delete from edex_dokumentpaket where dokumentpaketnr = 990291; " &
                          "delete from edex_dp_verwendung where dokumentpaketnr = 990291")
        End Try
    End Sub

    ''' <summary>Sysadmin 37: a double click on a seeded document type, and on the seeded host document type, opens its detail editor.</summary>
    <Fact>
    Public Sub Seeded_document_type_opens_in_its_detail_editor()
        Dim f As frmDomainDokumenttyp = Oeffnen(37).OfType(Of frmDomainDokumenttyp).Single
        Dim detail As String = Nothing
        Try
            For Each nr As Integer In {9402, 9301}
                f.DomainList.Row = RowOf(f.DomainList, "dokumenttypnr", nr)
                detail = Nothing
                Ui.Dialog = Sub(d)
                                detail = CType(d, frmDomainDokumenttypDetail).TxTBezeichnung.Text
                                d.Close()
                            End Sub
                GetType(Control).GetMethod("OnDoubleClick", Flags).Invoke(f.DomainList, {EventArgs.Empty})
                Ui.Pump()
                Assert.Empty(Ui.Boxes.Select(Function(b) nr & ": " & b))
                Assert.Equal(TestDb.Scalar("select bezeichnung from dokumenttyp where dokumenttypnr = @p0", nr), detail)
            Next
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Notfallimport: partner 10000001, type 9701 and the file imported.</summary>
    Private Shared Function Importieren(ByVal d As Form, ByVal datei As String) As frmNotfallimport
        Dim n = CType(d, frmNotfallimport)
        n.txtPartnernr.Text = "10000001"
        n.cbDokumenttyp.SelectedValue = 9701
        n.txtDatei.Text = datei
        n.btnImportieren.PerformClick()
        Return n
    End Function

    ''' <summary>
    ''' Sysadmin 108 "Notfallimport": partner, document type and the chosen PDF go to the barcode form in its emergency mode,
    ''' which loads its defaults, shows the partner and stores the PDF as his document.
    ''' </summary>
    <Fact>
    Public Sub Notfallimport_stores_the_chosen_file_as_a_barcode_document_of_its_partner()
        Dim vorher As List(Of Object) = Ui.Liste("select dokumentid from dokument")
        Dim inhaber As String = Nothing
        Dim pdf As String = IO.Path.Combine(IO.Path.GetTempPath(), "Notfallimport.pdf")
        Dim zurueck As String = pdf & ".zurueck"
        IO.File.WriteAllText(pdf, "%PDF-1.4" & vbLf & "%%EOF" & vbLf)
        Try
            Dialoge(Sub(d)
                        Dim n = Importieren(d, pdf)
                        ' "Schliessen" (Cancel): Mono leaves the dialog disabled after the nested one, so its result is set.
                        n.DialogResult = DialogResult.Cancel
                    End Sub,
                    Sub(d)
                        Dim bc = CType(d, frmDokumentbearbeitungBC)
                        inhaber = bc.txtPartnerInhaber.Text
                        bc.btnWeiter.PerformClick()
                    End Sub)
            For Each f As Form In Oeffnen(108) ' WordLib's progress window stays open after the document is made
                f.Close()
            Next
            Assert.Equal({Globals.MyMsg.Get_Meldungstext(50200)}, Ui.Boxes)
            Dim id As String = CStr(Assert.Single(Ui.Liste("select dokumentid from dokument").Except(vorher)))
            Assert.Equal(10000001, CInt(TestDb.Scalar("select nrpar00 from dokument where dokumentid = @p0", id)))
            Assert.StartsWith(" 10000001 ", inhaber)
            Fertig() ' a document from the template would be stored once NewFileCheck finds Word closed
            Assert.True(New DocMgmt().Get_From_DB(id, zurueck))
            Assert.Equal(IO.File.ReadAllBytes(pdf), IO.File.ReadAllBytes(zurueck))
        Finally
            IO.File.Delete(pdf)
            IO.File.Delete(zurueck)
            For Each id As Object In Ui.Liste("select dokumentid from dokument").Except(vorher)
                Ui.Entfernen(CStr(id))
            Next
        End Try
    End Sub

    ''' <summary>Notfallimport: an import with a PDF cancelled in the barcode form, then one without a file stores no PDF.</summary>
    <Fact>
    Public Sub Notfallimport_without_a_file_after_a_cancelled_one_stores_no_earlier_file()
        Dim vorher As List(Of Object) = Ui.Liste("select dokumentid from dokument")
        Dim pdf As String = IO.Path.Combine(IO.Path.GetTempPath(), "Notfallimport.pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4" & vbLf & "%%EOF" & vbLf)
        Try
            Dialoge(Sub(d)
                        Dim n = Importieren(d, pdf)
                        n.Enabled = True ' Mono leaves the dialog disabled after the nested one
                        n.btnImportieren.PerformClick()
                        n.DialogResult = DialogResult.Cancel
                    End Sub,
                    Sub(d) CType(d, frmDokumentbearbeitungBC).btnCancel.PerformClick(),
                    Sub(d) CType(d, frmDokumentbearbeitungBC).btnWeiter.PerformClick())
            For Each f As Form In Oeffnen(108)
                f.Close()
            Next
            Fertig()
            Assert.Empty(Ui.Boxes)
            Assert.Single(Ui.Liste("select dokumentid from dokument").Except(vorher))
        Finally
            IO.File.Delete(pdf)
            For Each id As Object In Ui.Liste("select dokumentid from dokument").Except(vorher)
                Ui.Entfernen(CStr(id))
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Sysadmin 33 (Statustypen) and 42 (Physische Archive): a row is added, changed and deleted, each saved and read back
    ''' after reopening.
    ''' </summary>
    <Theory>
    <InlineData(33)>
    <InlineData(42)>
    Public Sub Table_editor_adds_changes_and_deletes_a_row(ByVal tag As Integer)
        Dim tabelle As String = Nothing
        Try
            Dim f As _frmDomainEditor = Oeffnen(tag).OfType(Of _frmDomainEditor).Single
            tabelle = f.TableName
            Zeile_Anfuegen(f, "Testzeile").Close()
            f = Oeffnen(tag).OfType(Of _frmDomainEditor).Single
            f.DomainList.Row = RowOf(f.DomainList, "bezeichnung", "Testzeile")
            Ui.Type(f.DomainList, "beschreibung", "Nur für den Test")
            Ui.Key(f.DomainList, Keys.Up)
            Ui.Press(f.ToolBar1, 1)
            f.Close()
            f = Oeffnen(tag).OfType(Of _frmDomainEditor).Single
            f.DomainList.Row = RowOf(f.DomainList, "bezeichnung", "Testzeile")
            Assert.Equal("Nur für den Test", f.DomainList.Columns("beschreibung").Text)
            f.DomainList.SelectedRows.Add(f.DomainList.Row) ' its record selector
            Ui.Key(f.DomainList, Keys.Delete)
            Ui.Press(f.ToolBar1, 1)
            f.Close()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from " & tabelle & " where bezeichnung = 'Testzeile'")))
        Finally
            If tabelle IsNot Nothing Then TestDb.Scalar("delete from " & tabelle & " where bezeichnung = 'Testzeile'")
        End Try
    End Sub
End Class
