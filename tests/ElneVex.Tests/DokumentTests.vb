Imports ElneVex

''' <summary>
''' Documents of a partner, created and edited through the editing forms as the hit list opens them. The test
''' partner 880002, the user's team and the document type 9701 "Kundenbrief" (a Word template whose bookmarks take the
''' partner's address lines) come from the seed; each test adds the user's profile and removes what it made.
''' </summary>
Public Class DokumentTests
    Implements IDisposable

    Private ReadOnly m_Profile As New DataTable
    Private Const Dokumenttypnr As Integer = 9701
    Private ReadOnly m_Vorher As New List(Of String)

    Public Sub New()
        Ui.Login()
        ' This runs while m_Vorher is still empty, so Neue_Dokumente returns every document of
        ' partner 880002 and each one is passed to Ui.Entfernen before the test starts.
        Aufraeumen()
        ' This records the ids still present after the cleanup, so that later calls to
        ' Neue_Dokumente count only the documents this test creates.
        m_Vorher.AddRange(Neue_Dokumente())
        ' Profile 990401 is active but not the default. The same @p0, the logged-in employee
        ' number, fills the owner and both signatory columns.
        TestDb.Scalar("insert into profil (profilnr, mitarbeiternr, bezeichnung, mandantnr, aktiv, standard, unterschriftlinks, unterschriftrechts) values (990401, @p0, 'Testprofil', 1, 1, 0, @p0, @p0)", Globals.MitarbeiterNr)
        ' The profile row is loaded into m_Profile because each form under test receives it
        ' through its Profile property together with Profilnr 990401.
        Using da As New SqlDataAdapter("select * from profil where profilnr = 990401", TestDb.ConnectionString)
            da.Fill(m_Profile)
        End Using
    End Sub

    ''' <summary>The documents of partner 880002 that were not there before the test.</summary>
    Private Function Neue_Dokumente() As List(Of String)
        ' The filter compares string ids against m_Vorher. For example, if 12 existed before the
        ' test and the form adds 57, the query returns both ids but the list holds only 57.
        Return Ui.Liste("select dokumentid from dokument where nrpar00 = 880002").Select(Function(o) CStr(o)).Where(Function(id) Not m_Vorher.Contains(id)).ToList()
    End Function

    ''' <summary>
    ''' Each delete is keyed on a fixed test number, so it matches no rows when the test did not
    ''' create that fixture. It is therefore harmless to run before and after every test.
    ''' </summary>
    Private Sub Aufraeumen()
        For Each id As String In Neue_Dokumente()
            Ui.Entfernen(id)
        Next
        TestDb.Scalar("delete from profil where profilnr = 990401")
        TestDb.Scalar("delete from vorlagenfeld where vorlagenfeldnr = 990601; delete from dokumenttyp where dokumenttypnr = 990601; delete from barcodeetikette where barcodenr = 990701")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit builds a new instance for each Fact and disposes it afterwards, so every test also
        ' ends by removing its documents, its profile and any added type, field or label.
        Aufraeumen()
    End Sub

    ''' <summary>The editing form for a new document of type typ for the partner, as the hit list's Create_Dokument opens it.</summary>
    Private Function Neu(ByVal typ As Integer) As frmDokumentbearbeitung
        ' The form gets the same profile, partner and type a new-document call needs, with
        ' CreateDocument set to True so it starts in creation mode.
        Dim f As New frmDokumentbearbeitung
        f.Profile = m_Profile
        f.Profilnr = 990401
        f.Partnernr = "880002"
        f.Dokumenttypnr = typ
        f.CreateDocument = True
        Return Ui.Open(f)
    End Function

    ''' <summary>A new document, made with Weiter; once NewFileCheck finds Word closed, its file is stored. Returns its id.</summary>
    Private Function Erstellen() As String
        ' Creation must raise no message box and leave exactly one new document of the partner,
        ' whose file Ui.Gespeichert must confirm. The id is returned so tests can query it.
        Dim f As frmDokumentbearbeitung = Neu(Dokumenttypnr)
        f.btnWeiter.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        Dim id As String = Assert.Single(Neue_Dokumente())
        Assert.True(Ui.Gespeichert(id))
        f.Dispose()
        Return id
    End Function

    <Fact>
    Public Sub Document_is_created_from_the_template_with_the_partners_data_and_stored()
        Dim id As String = Erstellen()
        ' The stored file is written to the temp folder under the document id with a .docx
        ' extension, so it can be opened in Word and then deleted.
        Dim datei As String = IO.Path.Combine(IO.Path.GetTempPath(), id & ".docx")
        Assert.True(New DocMgmt().Get_From_DB(id, datei))
        Dim doc = New Microsoft.Office.Interop.Word.Application().Documents.Open(datei)
        ' The bookmark texts must equal the seeded partner's salutation and delivery address,
        ' which shows that the template's bookmarks were filled on creation.
        Assert.Equal("Frau", doc.Bookmarks("TGEDKBriefanrede").Range.Text)
        Assert.Equal("Anna Beispiel", doc.Bookmarks("TGEDKZustelladresse").Range.Text)
        doc.Close()
        IO.File.Delete(datei)
    End Sub

    <Fact>
    Public Sub Document_opened_again_in_Word_is_saved_back_with_its_changed_remark_and_its_note_edited_and_deleted()
        Dim id As String = Erstellen()
        ' The new note number is one above the current maximum: with max 41 it becomes 42, and on
        ' an empty table coalesce yields 0 + 1 = 1. @p1 fills both the creator and the modifier.
        TestDb.Scalar("insert into notizen (notiznr, dokumentid, betreff, notiz, mandantnr, aktiv, erstellt_am, mutiert_am, mutierer, ersteller) select coalesce(max(notiznr), 0) + 1, @p0, 'Alt', 'Text', 1, 1, now(), now(), @p1, @p1 from notizen", id, Globals.MitarbeiterNr)
        Globals.DivFnkt.Status_Dokumentbearbeitung(1, id, False, "")
        Dim f As New frmDokumentbearbeitung
        f.Profilnr = 990401
        f.EditDokumentid = id
        f.EditDokumentidbr = ""
        f.Profile = m_Profile
        ' Unlike InfoEdit, this opening has Dokumentinfobearbeiten False and CreateDocument False,
        ' and it allows a partner change.
        f.Dokumentinfobearbeiten = False
        f.Partnerwechsel = True
        f.CreateDocument = False
        Ui.Open(f)
        Assert.True(f.TabControl2.Enabled)
        Dim status As Object = TestDb.Scalar("select statusnr from dokument where dokumentid = @p0", id)
        ' Escape in the status list (the key's character, as the keyboard sends it), then on to the remark.
        f.cbdokumentstatus.Select()
        ' WndProc is protected on ComboBox, so it is invoked through reflection with message 0x102
        ' (WM_CHAR) and wParam 27. Reading Handle creates the window handle if it does not exist
        ' yet.
        GetType(ComboBox).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cbdokumentstatus, {Message.Create(f.cbdokumentstatus.Handle, &H102, New IntPtr(27), IntPtr.Zero)})
        f.txtBemerkung.Select()
        ' The notes page is selected only after the form has opened, so the column setup asserted
        ' below is the one made while the page was hidden.
        f.TabControl2.SelectedTab = f.TabPage5
        Ui.Pump()
        ' The notes grid shows the note columns as set up (locked) while its page was hidden.
        Dim spalten = f.Notizlist.Splits(0).DisplayColumns
        ' Indexes into DisplayColumns and Columns run in parallel, and the DataField of each
        ' visible column is collected in order. The sequence must match exactly, both in the names
        ' and in their order.
        Assert.Equal({"betreff", "notiz", "mutiert_am", "mutierer"}, Enumerable.Range(0, spalten.Count).Where(Function(i) spalten(i).Visible).Select(Function(i) f.Notizlist.Columns(i).DataField))
        Assert.True(spalten("betreff").Locked)
        Ui.Dialog = Sub(d)
                        CType(d, frmNotizen).TextBox1.Text = "Neu"
                        CType(d, frmNotizen).BtnOK.PerformClick()
                    End Sub
        f.MnuEditNotiz.PerformClick()
        f.MnuDeleteNotiz.PerformClick()
        f.txtBemerkung.Text = "Zweite Fassung"
        f.btnWeiter.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        ' The new remark must be stored and no message box may appear, even though the status list
        ' had received Escape.
        Assert.Equal("Zweite Fassung", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", id))
        Assert.Equal(status, TestDb.Scalar("select statusnr from dokument where dokumentid = @p0", id))
        Assert.Equal("Neu", TestDb.Scalar("select betreff from notizen where dokumentid = @p0 and not aktiv", id))
        Fertig()
        ' After Fertig no in-progress row may remain for the document.
        Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from dokument_in_bearbeitung where dokumentid = @p0", id)))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Responsible_person_not_in_the_list_is_refused_with_the_programs_text()
        Dim f As frmDokumentbearbeitung = Neu(Dokumenttypnr)
        ' The user types a name over the selection and leaves the field.
        f.cbVerantwortlich.SelectedIndex = -1
        f.cbVerantwortlich.Text = "Niemand"
        ' OnLeave is protected on Control, so it is invoked through reflection to raise Leave as
        ' though focus had left the field.
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cbVerantwortlich, {EventArgs.Empty})
        ' Exactly one message box must appear, and its text must be entry 18 of the program's text
        ' table.
        Assert.Equal(Globals.MyTxt.gettext(18), Assert.Single(Ui.Boxes))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Owner_changed_in_the_form_shows_the_new_partners_address_as_owner_and_delivery_address()
        Dim f As frmDokumentbearbeitung = Neu(Dokumenttypnr)
        ' The handler searches the partner search dialog for partner 880001 and takes the hit with
        ' OK.
        Ui.Dialog = Sub(d)
                        CType(d, FrmPartnersuche).txtSuche.Text = "880001"
                        CType(d, FrmPartnersuche).btnSuchen.PerformClick()
                        CType(d, FrmPartnersuche).btnOK.PerformClick()
                    End Sub
        f.btnPartnerInhaber.PerformClick()
        Assert.Contains("Hans Muster", f.txtInhaber.Text)
        ' The delivery address must show the same text as the owner, so choosing an owner also
        ' sets the delivery address.
        Assert.Equal(f.txtInhaber.Text, f.txtZusteller.Text)
        f.Dispose()
    End Sub

    ''' <summary>A document of the partner as the hit list lists it, opened in frmDokumentInfoEdit as its MenuItem21 opens it.</summary>
    Private Function InfoEdit(ByVal id As String) As frmDokumentInfoEdit
        ' This form is opened for editing information only: Dokumentinfobearbeiten True,
        ' CreateDocument False, and the document not closed.
        Dim f As New frmDokumentInfoEdit
        f.Profilnr = 990401
        f.Profile = m_Profile
        f.EditDokumentid = id
        f.Partnernr = "880002"
        f.Dokumenttypnr = Dokumenttypnr
        f.Dokument_Ist_Abgeschlossen = False
        f.Dokumentinfobearbeiten = True
        f.CreateDocument = False
        Return Ui.Open(f)
    End Function

    <Fact>
    Public Sub Document_information_and_a_new_note_are_saved_and_shown_again()
        Dim id As String = Erstellen()
        Dim f As frmDokumentInfoEdit = InfoEdit(id)
        f.txtBemerkung.Text = "Kunde ruft zurück"
        ' The note is entered before Weiter so that it is saved together with the remark.
        Notiz_Erfassen(f.MnuNeueNotiz, "Rückruf", "Am Montag anrufen")
        f.btnWeiter.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        Assert.Equal("Kunde ruft zurück", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", id))
        Assert.Equal("Am Montag anrufen", TestDb.Scalar("select notiz from notizen where dokumentid = @p0 and betreff = 'Rückruf'", id))
        f.Dispose()
        ' A fresh form is opened, so the remark and the note shown below come from the database
        ' and not from the first form's state.
        f = InfoEdit(id)
        Assert.Equal("Kunde ruft zurück", f.txtBemerkung.Text)
        Assert.Equal("Rückruf", f.Notizlist.Columns("betreff").CellValue(0))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Creation_that_finds_no_template_leaves_no_document_behind()
        ' A copy of type 9701 is built as 990501 with no template number, using a temporary table.
        ' Any earlier 990501 row is deleted before the insert so a leftover from an aborted run
        ' cannot collide.
        TestDb.Scalar("create temporary table t as select * from dokumenttyp where dokumenttypnr = 9701; " &
                      "update t set dokumenttypnr = 990501, office_vorlagenr = null, bezeichnung = 'Ohne Vorlage'; " &
                      "delete from dokumenttyp where dokumenttypnr = 990501; insert into dokumenttyp select * from t; drop temporary table t")
        Try
            Dim f As frmDokumentbearbeitung = Neu(990501)
            f.btnWeiter.PerformClick()
            Ui.Pump()
            ' And evaluates both sides. The form must stay open with Weiter still usable so the
            ' user can retry.
            Assert.True(f.Visible And f.btnWeiter.Enabled)
            Assert.Empty(Neue_Dokumente())
            For Each t As String In {"statushistory", "dokumentinfo_wert", "dokument_in_bearbeitung"}
                ' NeueDokumentid is the id the form took for the new document. None of the three
                ' dependent tables may hold rows for it, just as no document row remains.
                Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from " & t & " where dokumentid = @p0", f.NeueDokumentid)))
            Next
            f.Dispose()
        Finally
            ' The type is removed in Finally so that a failing assert does not leave it for the
            ' next test.
            TestDb.Scalar("delete from dokumenttyp where dokumenttypnr = 990501")
        End Try
    End Sub

    ''' <summary>The user records a note through the form's menu entry (frmNotizen: subject, text, OK).</summary>
    Private Shared Sub Notiz_Erfassen(ByVal eintrag As MenuItem, ByVal betreff As String, ByVal notiz As String)
        Ui.Dialog = Sub(d)
                        Dim n = CType(d, frmNotizen)
                        n.TextBox1.Text = betreff
                        n.TextBox2.Text = notiz
                        n.BtnOK.PerformClick()
                    End Sub
        eintrag.PerformClick()
    End Sub

    ''' <summary>Type 990601: a copy of 9701 whose one field, "Betreff" (into the salutation's bookmark), the user fills.</summary>
    Private Sub Typ_Mit_Eingabefeld()
        ' Dropping t if it exists lets the create succeed when a table of that name is already
        ' there. The field row ties "Betreff" to the salutation's begin bookmark, with an empty
        ' end bookmark.
        TestDb.Scalar("drop temporary table if exists t; create temporary table t as select * from dokumenttyp where dokumenttypnr = 9701; " &
                      "update t set dokumenttypnr = 990601, bezeichnung = 'Einzelbrief'; insert into dokumenttyp select * from t; drop temporary table t; " &
                      "insert into vorlagenfeld (vorlagenfeldnr, dokumenttypnr, feldname, beginntextmarke, endetextmarke, mandantnr, aktiv) " &
                      "values (990601, 990601, 'Betreff', 'TGEDKBriefanrede', '', 1, 1)")
    End Sub

    <Fact>
    Public Sub Single_document_is_created_then_its_value_note_remark_and_status_are_changed_and_read_back()
        ' Aufraeumen deletes this field and type after the test through their fixed number 990601.
        Typ_Mit_Eingabefeld()
        ' As the hit list's Create_Dokument opens it for a template of kind "ED".
        Dim f As New frmDokumentbearbeitungED
        f.Profile = m_Profile
        f.Profilnr = 990401
        f.Partnernr = "880002"
        f.Dokumenttypnr = 990601
        f.CreateDocument = True
        Ui.Open(f)
        Ui.Type(f.DokWertList, "Feldwert", "Ihre Anfrage")
        Notiz_Erfassen(f.MnuNeueNotiz, "Anfrage", "Per Post beantwortet")
        f.btnWeiter.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        Dim id As String = Assert.Single(Neue_Dokumente())
        Assert.True(Ui.Gespeichert(id))
        f.Dispose()

        Globals.DivFnkt.Status_Dokumentbearbeitung(1, id, False, "")
        f = New frmDokumentbearbeitungED
        f.Profile = m_Profile
        f.Profilnr = 990401
        f.EditDokumentid = id
        f.CreateDocument = False
        Ui.Open(f)
        ' The reopened form must show the stored field value and note, which proves they were
        ' saved during creation.
        Assert.Equal("Ihre Anfrage", f.DokWertList.Columns("Feldwert").CellValue(0))
        Assert.Equal("Anfrage", f.Notizlist.Columns("betreff").CellValue(0))
        f.cbdokumentstatus.Text = "zur Kontrolle"
        f.txtBemerkung.Text = "Beantwortet"
        f.btnWeiter.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        Assert.Equal("Beantwortet", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", id))
        ' The test expects the status entry "zur Kontrolle" to be stored as status number 3.
        Assert.Equal(3, CInt(TestDb.Scalar("select statusnr from dokument where dokumentid = @p0", id)))
        Assert.Equal("Ihre Anfrage", TestDb.Scalar("select inhalt from dokumentinfo_wert where dokumentid = @p0", id))
        Assert.Equal("Per Post beantwortet", TestDb.Scalar("select notiz from notizen where dokumentid = @p0", id))
        Fertig()
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Barcode_document_is_created_with_value_note_and_recipient_then_its_status_is_changed_and_read_back()
        Typ_Mit_Eingabefeld()
        ' The label the user stuck on the paper, reserved by frmBarcodeKleber.
        TestDb.Scalar("insert into barcodeetikette (barcodenr, dokumentid) values (990701, 'res')")
        ' The flag is set for this test only and reset in Finally, so later tests do not see it.
        Globals.bckdokument = True
        Try
            ' As the hit list's Create_Dokument opens it for a template of kind "BCK".
            Dim f As New frmDokumentbearbeitungBC
            f.Profile = m_Profile
            f.Profilnr = 990401
            f.Partnernr = "880002"
            f.BarcodeID = "990701"
            f.Dokumenttypnr = 990601
            f.CreateDocument = True
            Ui.Open(f)
            Ui.Type(f.DokWertList, "Feldwert", "Vertrag unterschrieben")
            Notiz_Erfassen(f.MnuNeueNotiz, "Eingang", "Original im Tresor")
            Ui.Dialog = Sub(d)
                            Dim r = CType(d, frmInformationsEmpfaenger)
                            r.cbStatus.Text = "archiviert"
                            r.txtBemerkung.Text = "Bitte prüfen"
                            r.btnOK.PerformClick()
                        End Sub
            f.mnuInfoEmpfaengerAdd.PerformClick()
            f.btnWeiter.PerformClick()
            Ui.Pump()
            ' A barcode document reports exactly one box naming the archive. The list is cleared
            ' so that the reopening below counts only its own box.
            Assert.Equal("Das Dokument mit der Barcode-Etikette bitte im Archiv Zentralarchiv (ZA) ablegen.", Assert.Single(Ui.Boxes))
            Ui.Boxes.Clear()
            Dim id As String = Assert.Single(Neue_Dokumente())
            Assert.Equal(id, TestDb.Scalar("select dokumentid from barcodeetikette where barcodenr = 990701"))
            f.Dispose()

            ' As the hit list's document editing opens a barcode document.
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, id, False, "")
            f = New frmDokumentbearbeitungBC
            f.Profilnr = 990401
            f.EditDokumentid = id
            f.Profile = m_Profile
            f.Dokumentinfobearbeiten = False
            f.CreateDocument = False
            Ui.Open(f)
            Assert.Equal("Vertrag unterschrieben", f.DokWertList.Columns("Feldwert").CellValue(0))
            Assert.Equal("Eingang", f.Notizlist.Columns("betreff").CellValue(0))
            f.cbdokumentstatus.Text = "zur Kontrolle"
            f.txtBemerkung.Text = "Geprüft"
            f.btnWeiter.PerformClick()
            Ui.Pump()
            ' The reopened barcode document must again show the archive message, as the single
            ' box.
            Assert.StartsWith("Das Dokument mit der Barcode-Etikette", Assert.Single(Ui.Boxes))
            Assert.Equal(3, CInt(TestDb.Scalar("select statusnr from dokument where dokumentid = @p0", id)))
            Assert.Equal("Geprüft", TestDb.Scalar("select bemerkung from dokument where dokumentid = @p0", id))
            Assert.Equal("Vertrag unterschrieben", TestDb.Scalar("select inhalt from dokumentinfo_wert where dokumentid = @p0", id))
            Assert.Equal("Original im Tresor", TestDb.Scalar("select notiz from notizen where dokumentid = @p0", id))
            ' The like pattern accepts any text after the remark. That recipient entry must have
            ' side status 4.
            Assert.Equal(4, CInt(TestDb.Scalar("select beistatus from dokumentinfomeldung where dokumentid = @p0 and bemerkung like 'Bitte prüfen%'", id)))
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from dokument_in_bearbeitung where dokumentid = @p0", id)))
            f.Dispose()
        Finally
            Globals.bckdokument = False
        End Try
    End Sub

    <Fact>
    Public Sub Signatory_named_by_the_spooler_with_the_employees_name_is_stored()
        ' An employee is added whose surname equals the left signatory name passed in, so the form
        ' can resolve that name to employee 990801.
        TestDb.Scalar("insert into mitarbeiter (mitarbeiternr, name, vorname, tgnummer, mandantnr, aktiv) values (990801, 'Muster', 'Hans', 'MU990', 1, 1)")
        Try
            ' As the Avaloq spooler opens it for an action file whose left signatory is "Muster".
            Dim f As New frmDokumentbearbeitungBC
            f.Profile = m_Profile
            f.Profilnr = 990401
            f.Partnernr = "880002"
            f.Dokumenttypnr = Dokumenttypnr
            ' Only the left signatory name is set in the spooler values. The type is 9701, with no
            ' input field.
            f.avqwerte = New AvaloqDokumentWerte With {.USLinks = "Muster"}
            f.CreateDocument = True
            Ui.Open(f)
            f.btnWeiter.PerformClick()
            Ui.Pump()
            Dim id As String = Assert.Single(Neue_Dokumente())
            ' The stored left signatory must be the employee number, not the name that was passed
            ' in.
            Assert.Equal(990801, CInt(TestDb.Scalar("select unterschriftlinks from dokument where dokumentid = @p0", id)))
            f.Dispose()
        Finally
            Globals.bckdokument = False
            ' The added employee is removed in Finally even when an assert fails.
            TestDb.Scalar("delete from mitarbeiter where mitarbeiternr = 990801")
        End Try
    End Sub
End Class
