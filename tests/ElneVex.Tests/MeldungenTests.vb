Imports ElneVex

''' <summary>
''' The main window's messages, problem documents, document packages and partner merges, from the running program:
''' its menu entries and the call of its timer (MyTimer, every Zeitintervall_in_minuten).
''' </summary>
Public Class MeldungenTests
    Implements IDisposable

    ''' <summary>
    ''' One main window per test instance. Flags is shared by the reflection calls that reach
    ''' non-public members.
    ''' </summary>
    Private ReadOnly m_Main As New EDOKAMain
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private Const Testdokument As String = "OFFEDK0002020990009502"

    Public Sub New()
        Ui.Login()
        ' Leftovers are removed before the main window opens, so its start does not load them.
        Aufraeumen()
        Ui.Open(m_Main)
        Ui.Boxes.Clear() ' the start's own questions are StartTests' matter
    End Sub

    Private Sub Aufraeumen()
        ' Each statement deletes by a fixed test key, so rows the tests did not create are not
        ' touched.
        TestDb.Scalar("delete from message where titel = 'Testmeldung'; delete from partnerzusammenlegung where nrpar00_alt = 990701; " &
                      "delete from edex_dokumentpaketvorlage where dokumentpaketnr = 990601; delete from edex_dokumentpaket where dokumentpaketnr = 990601; " &
                      "delete from edex_dpinstanz where Dokumentpaketnr = 990601")
        Ui.Entfernen(Testdokument)
        ' The path is joined by plain concatenation, so pfad_temporaer_dokumente must end with a
        ' separator. File.Delete raises no error when the file is absent, so this also runs before
        ' the file exists.
        IO.File.Delete(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente") & Testdokument & ".docx")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Main.Dispose()
        ' Globals is reached by type name and outlives this instance, so the flags tests set are
        ' cleared here (one test asserts DokumentPaket is True).
        Globals.DokumentPaket = False
        Globals.Bearbeitung_Problemdokumente = False
        Aufraeumen()
    End Sub

    ''' <summary>MyTimer's Elapsed, as the timer raises it.</summary>
    Private Sub Timer()
        ' TimerFired is not public and is invoked through reflection. Sender and event arguments
        ' are both passed as Nothing.
        GetType(EDOKAMain).GetMethod("TimerFired", Flags).Invoke(m_Main, {Nothing, Nothing})
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub Message_sent_to_the_user_shows_as_unread_and_opens()
        ' MenuItem39 opens frmMeldungen as an MDI child. Single fails when none or more than one
        ' is open.
        m_Main.MenuItem39.PerformClick()
        Dim f As frmMeldungen = m_Main.MdiChildren.OfType(Of frmMeldungen).Single
        ' The handler fills the forwarding form with the logged-in employee as addressee and the
        ' test title and text, then presses Button2.
        Ui.Dialog = Sub(d)
                        Dim w = CType(d, frmMessageWeiterleitung)
                        w.cbMitarbeiter.SelectedValue = CInt(Globals.MitarbeiterNr)
                        w.TextBox2.Text = "Testmeldung"
                        w.TextBox1.Text = "Bitte Dossier prüfen"
                        w.Button2.PerformClick()
                    End Sub
        f.MenuItem7.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        ' The message number is read here and used to find the row in the list and to check its
        ' status afterwards.
        Dim nr As Integer = CInt(TestDb.Scalar("select messagenr from message where titel = 'Testmeldung' and empfaenger = @p0", Globals.MitarbeiterNr))
        Timer()
        ' Status 1 is counted as unread. The menu text must end with that count in parentheses,
        ' for example " (3)" for three unread messages.
        Dim ungelesen As Integer = CInt(TestDb.Scalar("select count(*) from message where empfaenger = @p0 and status = 1", Globals.MitarbeiterNr))
        Assert.EndsWith(" (" & ungelesen & ")", m_Main.MenuItem39.Text)
        Ui.Press(f.ToolBar1, 3)
        f.meldunglist.Row = RowOf(f.meldunglist, "messagenr", nr)
        ' Status 1 before the click. After the left MouseUp below, the text shows and the database
        ' holds status 2.
        Assert.Equal(1, CInt(f.meldunglist.Columns("status").Value))
        ' OnMouseUp is protected, so the release of a left click on the list is raised through
        ' reflection at (0, 0).
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(f.meldunglist, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.Equal("Bitte Dossier prüfen", f.TextBox1.Text)
        Assert.Equal(2, CInt(TestDb.Scalar("select status from message where messagenr = @p0", nr)))
    End Sub

    <Fact>
    Public Sub Pending_partner_merge_is_shown_by_the_timer_and_carried_out()
        ' erledigt 0 marks the merge as pending, which is what the timer must pick up.
        TestDb.Scalar("insert into partnerzusammenlegung (nrpar00_alt, nrpar00_neu, erstellt_am, erledigt) values (990701, 10000002, now(), 0)")
        Timer()
        Dim f As frmPartnerzusammenlegung = m_Main.MdiChildren.OfType(Of frmPartnerzusammenlegung).Single
        Assert.True(f.Visible)
        ' Single both finds the row by the old partner number and fails if the grid lists it
        ' twice.
        Dim r As DataGridViewRow = f.grdZusammenlegungen.Rows.Cast(Of DataGridViewRow).Single(Function(x) CInt(x.Cells("Partner alt").Value) = 990701)
        Assert.Equal("Muster Hans, Sparkonto", r.Cells("Kurzbezeichnung neu").Value)
        ' Setting CurrentCell selects the row the button acts on. Ui.Answer is set to Yes before
        ' the click.
        f.grdZusammenlegungen.CurrentCell = r.Cells("Partner alt")
        Ui.Answer = DialogResult.Yes
        f.btnZusammenlegen.PerformClick()
        Ui.Pump()
        Assert.True(CBool(TestDb.Scalar("select erledigt from partnerzusammenlegung where nrpar00_alt = 990701")))
    End Sub

    <Fact>
    Public Sub Problem_document_is_listed_and_saved_again()
        ' A temporary table copies every column of the source document without naming them. Only
        ' dokumentid and dokumentname are changed before the copy is inserted under the test id.
        TestDb.Scalar("create temporary table t as select * from dokument where dokumentid = 'OFFEDK0002020000009404'; " &
                      "update t set dokumentid = @p0, dokumentname = concat(@p0, '.docx'); insert into dokument select * from t; drop temporary table t", Testdokument)
        Dim datei As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente") & Testdokument & ".docx"
        ' The source document's content is written to the temporary file named after the test id.
        ' Get_From_DB must return True.
        Assert.True(New DocMgmt().Get_From_DB("OFFEDK0002020000009404", datei))
        Globals.DivFnkt.Status_Dokumentbearbeitung(1, Testdokument, False, Testdokument & ".docx")
        m_Main.MenuItem3.PerformClick()
        ' fcheckdoc is the form the menu entry opened.
        Dim f As frmDefekteDokumente = m_Main.fcheckdoc
        Assert.True(f.Visible)
        f.C1TrueDBGrid1.Row = RowOf(f.C1TrueDBGrid1, "Dokumentid", Testdokument)
        f.MenuItem1.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        ' After the save, the content must be in doks, no dokument_in_bearbeitung row may remain,
        ' and the grid must no longer list the document.
        Assert.True(CInt(TestDb.Scalar("select count(*) from doks where dokumentid = @p0", Testdokument)) > 0)
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from dokument_in_bearbeitung where dokumentid = @p0", Testdokument)))
        Assert.Equal(-1, RowOf(f.C1TrueDBGrid1, "Dokumentid", Testdokument))
        Ui.Press(f.ToolBar1, 0)
        ' Or evaluates both sides, so the form must be hidden and the flag cleared.
        Assert.False(f.Visible Or Globals.Bearbeitung_Problemdokumente)
    End Sub

    <Fact>
    Public Sub Document_package_is_started_from_the_menu_for_a_chosen_partner()
        ' The package belongs to the logged-in employee and holds one mandatory template, of type
        ' 9701.
        TestDb.Scalar("insert into edex_dokumentpaket (dokumentpaketnr, bezeichnung, owner, individuelles_dp, mandantnr, aktiv, sort) values (990601, 'Testpaket', @p0, 1, 1, 1, 0); " &
                      "insert into edex_dokumentpaketvorlage (dokumentpaketvorlagenr, dokumentpaketnr, dokumenttypnr, zwingend, aktiv, sort) values (990601, 990601, 9701, 1, 1, 1)", Globals.MitarbeiterNr)
        ' OnPopup is raised through reflection so the menu fills its package entries. The first
        ' entry must then carry the test package's name.
        GetType(MenuItem).GetMethod("OnPopup", Flags).Invoke(m_Main.MenuItem62, {EventArgs.Empty})
        Assert.Equal("Testpaket", m_Main.mnudp1.Text)
        Dim bearbeitung As String = ""
        Dim vorher As List(Of Object) = Ui.Liste("select dokumentid from dokument where nrpar00 = 880002")
        ' The partner-search handler replaces Ui.Dialog before pressing OK. The replacement is
        ' therefore in place for the editing form that OK leads to.
        Ui.Dialog = Sub(d)
                        Dim s = CType(d, FrmPartnersuche)
                        s.txtSuche.Text = "880002"
                        s.btnSuchen.PerformClick()
                        Ui.Dialog = Sub(b)
                                        bearbeitung = CType(b, frmDokumentbearbeitung).Partnernr & "/" & CType(b, frmDokumentbearbeitung).Dokumenttypnr
                                        CType(b, frmDokumentbearbeitung).btnWeiter.PerformClick()
                                    End Sub
                        s.btnOK.PerformClick()
                    End Sub
        m_Main.mnudp1.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        ' The editing form was opened for partner 880002 and type 9701, the package's only
        ' template.
        Assert.Equal("880002/9701", bearbeitung)
        ' Assert.Single on the new ids proves the package created exactly one document for the
        ' partner.
        Dim id As String = CStr(Assert.Single(Ui.Liste("select dokumentid from dokument where nrpar00 = 880002").Except(vorher)))
        Assert.True(Ui.Gespeichert(id))
        Ui.Entfernen(id)
        Assert.Equal("880002", Assert.Single(m_Main.MdiChildren.OfType(Of frmTrefferliste)).txtnrpar00.Text)
        Assert.True(Globals.DokumentPaket)
    End Sub

    <Fact>
    Public Sub Open_document_package_is_continued_from_the_menu_and_leaves_the_list()
        ' The open instance takes the employee's lowest profile number. With no profile, min gives
        ' NULL.
        TestDb.Scalar("insert into edex_dpinstanz (mitarbeiternr, dokumentpaketnummern, hacken, nrpar00, erstellt_am, Dokumentpaketnr, IndividuellesDP, Profilnr) " &
                      "select @p0, '9701', '', 880002, now(), 990601, 1, min(profilnr) from profil where mitarbeiternr = @p0", Globals.MitarbeiterNr)
        Dim vorher As List(Of Object) = Ui.Liste("select dokumentid from dokument where nrpar00 = 880002")
        m_Main.MenuItem5.PerformClick()
        Dim f As frmOffeneDPInstanzen = Assert.Single(m_Main.MdiChildren.OfType(Of frmOffeneDPInstanzen))
        ' Each editing form that opens is simply continued.
        Ui.Dialog = Sub(b) CType(b, frmDokumentbearbeitung).btnWeiter.PerformClick()
        f.btnFortsetzen.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        Dim id As String = CStr(Assert.Single(Ui.Liste("select dokumentid from dokument where nrpar00 = 880002").Except(vorher)))
        Assert.True(Ui.Gespeichert(id))
        Ui.Entfernen(id)
        ' Continuing removes the instance row, and the button is expected disabled afterwards.
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from edex_dpinstanz where Dokumentpaketnr = 990601")))
        Assert.False(f.btnFortsetzen.Enabled)
    End Sub
End Class
