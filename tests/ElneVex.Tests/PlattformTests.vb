Imports ElneVex

''' <summary>
''' Jobs that differ between Windows and Mono/Linux: a modal editing form that ends hidden, the right button's MouseUp
''' after the context menu, paths joined with "\" or built from drive letters, and the Swiss German culture (de-CH, set
''' by the test command) in the export's file names. From the running main window where the job starts there.
''' </summary>
Public Class PlattformTests
    Implements IDisposable

    ''' <summary>
    ''' As in the message tests, one main window per test instance, and Flags for non-public
    ''' members.
    ''' </summary>
    Private ReadOnly m_Main As New EDOKAMain
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private Const Testdokument As String = "OFFEDK0002020990009503"
    Private ReadOnly m_Temp As String
    ''' <summary>
    ''' The test folder sits under the system's temp path and is removed with its contents by
    ''' Aufraeumen.
    ''' </summary>
    Private ReadOnly m_Ordner As String = IO.Path.Combine(IO.Path.GetTempPath(), "PlattformTests")

    Public Sub New()
        Ui.Login()
        ' m_Temp is read before Aufraeumen, which joins file names onto it.
        m_Temp = CStr(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente"))
        Aufraeumen()
        Ui.Open(m_Main)
        Ui.Boxes.Clear()
    End Sub

    Private Sub Aufraeumen()
        TestDb.Scalar("delete from message where titel = 'Testmeldung Plattform'; delete from edex_sb_serienbrief where serienbriefnr = 990801; " &
                      "delete from dokumentart where dokumentartnr = 990802; delete from dokumenttyp where dokumenttypnr = 990802; delete from edex_dokumentpaket where dokumentpaketnr = 990802")
        Ui.Entfernen(Testdokument)
        ' These are the two files the serial letter test writes into the temporary folder.
        For Each datei As String In {"EDKB08Struktur.xml", "990801_EDKB08_Import.xml"}
            IO.File.Delete(IO.Path.Combine(m_Temp, datei))
        Next
        ' Directory.Delete throws on a missing folder, hence the Exists check. True removes the
        ' folder's contents as well.
        If IO.Directory.Exists(m_Ordner) Then IO.Directory.Delete(m_Ordner, True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Main.Dispose()
        Aufraeumen()
    End Sub

    ''' <summary>A document of type 9701 for partner 880002, made through Extras "Dokument erstellen" (MenuItem70), with the given remark; returns its id.</summary>
    Private Function Erstellen(Optional ByVal bemerkung As String = "") As String
        Dim vorher As List(Of Object) = Ui.Liste("select dokumentid from dokument where nrpar00 = 880002")
        ' Three handlers are nested in the order the forms open: template choice, partner search,
        ' editing form. Each one sets the next before pressing the button that opens it.
        Ui.Dialog = Sub(v)
                        Dim va = CType(v, frmVorlagenauswahl)
                        ' First a right click in the tree, off its nodes, before a template is chosen.
                        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(va.TVStruktur, {New MouseEventArgs(MouseButtons.Right, 1, 5, va.TVStruktur.Height - 5, 0)})
                        GetType(ContextMenu).GetMethod("OnPopup", Flags).Invoke(va.ContextMenu1, {EventArgs.Empty})
                        ' The template is chosen by the node key "DT_9701", so every created
                        ' document is of type 9701.
                        va.TVStruktur.SelectedNode = Knoten(va.TVStruktur.Nodes, "DT_9701")
                        Ui.Dialog = Sub(p)
                                        Dim ps = CType(p, FrmPartnersuche)
                                        ps.txtSuche.Text = "880002"
                                        ps.btnSuchen.PerformClick()
                                        Ui.Dialog = Sub(d)
                                                        ' With the default empty remark the field is left as
                                                        ' the form filled it.
                                                        If bemerkung <> "" Then CType(d, frmDokumentbearbeitung).txtBemerkung.Text = bemerkung
                                                        CType(d, frmDokumentbearbeitung).btnWeiter.PerformClick()
                                                    End Sub
                                        ps.btnOK.PerformClick()
                                    End Sub
                        va.MnuDokumenterstellen.PerformClick()
                    End Sub
        m_Main.MenuItem70.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        ' The id is the single document of partner 880002 that was not there before.
        Return CStr(Assert.Single(Ui.Liste("select dokumentid from dokument where nrpar00 = 880002").Except(vorher)))
    End Function

    <Fact>
    Public Sub Document_created_from_the_main_menu_leaves_the_main_window_enabled()
        Dim id As String = Erstellen()
        Assert.True(Ui.Gespeichert(id))
        Ui.Entfernen(id)
        ' Both the main window and the hit list must still be enabled once the editing form has
        ' ended.
        Assert.True(m_Main.Enabled)
        Assert.True(Assert.Single(m_Main.MdiChildren.OfType(Of frmTrefferliste)).Enabled)
    End Sub

    <Fact>
    Public Sub Message_marked_unread_with_the_right_button_stays_unread()
        ' The message is sent by the employee to themselves with status 2. now(3) keeps
        ' milliseconds.
        TestDb.Scalar("insert into message (absender, empfaenger, titel, meldung, status, weiterleiten, typ, absender_geloescht, erstellt_am) " &
                      "values (@p0, @p0, 'Testmeldung Plattform', 'Bitte lesen', 2, 0, 1, 0, now(3))", Globals.MitarbeiterNr)
        ' The title is unique to this test, so the query yields one number.
        Dim nr As Integer = CInt(TestDb.Scalar("select messagenr from message where titel = 'Testmeldung Plattform'"))
        m_Main.MenuItem39.PerformClick()
        Dim f As frmMeldungen = m_Main.MdiChildren.OfType(Of frmMeldungen).Single
        Ui.Press(f.ToolBar1, 4)
        ' Rows of the first split are scanned and Row is set to the match. With no match the row
        ' stays where it was.
        For i As Integer = 0 To f.meldunglist.Splits(0).Rows.Count - 1
            If CInt(f.meldunglist.Columns("messagenr").CellValue(i)) = nr Then f.meldunglist.Row = i
        Next
        ' MenuItem1 is the entry whose effect must survive: status 1 in the grid and in the
        ' database after the MouseUp below.
        f.MenuItem1.PerformClick()
        ' Mono sends the right button's MouseUp after the context menu closed.
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(f.meldunglist, {New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
        Assert.Equal(1, CInt(f.meldunglist.Columns("status").Value))
        Assert.Equal(1, CInt(TestDb.Scalar("select status from message where messagenr = @p0", nr)))
    End Sub

    <Fact>
    Public Sub Serial_letter_index_data_is_generated_from_the_structure_file_in_the_temporary_folder()
        ' The structure file holds one empty element per field the index file is to carry.
        IO.File.WriteAllText(IO.Path.Combine(m_Temp, "EDKB08Struktur.xml"), "<EDKB08><Dokument><Funktion/><PARTNERNR/><Dokumenttypnr/><dateiname/>" &
                             "<Dateiformat/><Archivdatum/><Ersteller/><HERKUNFTSAPPLIKATION/><DOKUMENTWERT2/></Dokument></EDKB08>")
        TestDb.Scalar("insert into edex_sb_serienbrief (serienbriefnr, bezeichnung, dokumenttypnr, status, ausgeloest, erstellt, gedruckt, fehlerhaft, inbearbeitung, bldossier, bestaetigt) " &
                      "values (990801, 'Testbrief Index', 9701, 1, 0, 2, 0, 0, 0, 0, 0)")
        ' The serial letter is loaded through its data class, so the form gets it as the program
        ' would.
        Dim sb As New edokadb.clsEdex_sb_serienbrief With {.cpMainConnectionProvider = Globals.conn, .iSerienbriefnr = 990801}
        sb.SelectOne()
        Dim empfaenger As New DataTable("Empfaenger")
        For Each spalte As String In {"Partnernr", "Status", "Dokumentid", "Dokumentidbdr", "Ersteller", "BLKunde"}
            empfaenger.Columns.Add(spalte)
        Next
        ' One recipient with status "2". All columns are strings because the table's columns were
        ' added untyped.
        empfaenger.Rows.Add("880002", "2", Testdokument, "", Globals.MitarbeiterNr, "0")
        Dim f As frmSBEdit = Ui.Open(New frmSBEdit(sb, empfaenger))
        f.IndexdatenFürMarkierteDatensätzeGenerierenToolStripMenuItem.PerformClick()
        Ui.Pump()
        Dim index As New DataSet
        ' ReadXml builds the DataSet from the generated import file. The values checked are those
        ' of the first row of the first table.
        index.ReadXml(IO.Path.Combine(m_Temp, "990801_EDKB08_Import.xml"))
        ' Worked example: Dokumentid gives the test id, PARTNERNR gives 880002, Dokumenttypnr
        ' gives the letter's 9701, and Funktion gives ADD.
        Assert.Equal({Testdokument, "880002", "9701", "ADD"}, {"Dokumentid", "PARTNERNR", "Dokumenttypnr", "Funktion"}.Select(Function(c) CStr(index.Tables(0).Rows(0)(c))))
        ' A cancelled status input leaves the recipients' status as it was.
        Ui.Dialog = Sub(d) d.CancelButton.PerformClick()
        f.StatusEmpfängerlisteToolStripMenuItem.PerformClick()
        f.SpeichernToolStripMenuItem.PerformClick()
        ' After the cancelled input and a save, the first recipient still has status "2".
        Assert.Equal("2", f.ResultatDaten.Rows(0)("Status"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Data_export_for_other_applications_writes_its_files_into_the_chosen_folder()
        ' Names and descriptions contain "&", "<" and ">", so the export must escape them.
        ' Otherwise loading the files below throws.
        TestDb.Scalar("insert into dokumentart (dokumentartnr, bezeichnung, parentid, aktiv) values (990802, 'Briefe & Notizen', 9400, 1); " &
                      "insert into dokumenttyp (dokumenttypnr, bezeichnung, beschreibung, dokumentart_neuerstellung, aktiv) values (990802, 'Brief & Notiz', '<Entwurf>', 990802, 1); " &
                      "insert into edex_dokumentpaket (dokumentpaketnr, bezeichnung, beschreibung, dokumentartnr, aktiv) values (990802, 'Paket <A> & B', '<Entwurf>', 990802, 1)")
        Dim f As frmExportDataFremdanwendung = Ui.Open(New frmExportDataFremdanwendung)
        f.txtPfad.Text = m_Ordner
        ' m_Ordner does not exist, because Aufraeumen deleted it. The only box expected is the
        ' question about creating it, answered with OK.
        Ui.Answer = DialogResult.OK
        f.btnExport.PerformClick()
        Assert.Equal({"Der angegebene Pfad existiert nicht, soll er erstellt werden?"}, Ui.Boxes)
        ' The file date is day, month and four-digit year, zero-padded and without separators.
        Dim datum As String = Now.ToString("ddMMyyyy")
        For Each datei As String In {"Dokumenttyp.xml", "Dokumentstruktur.xml", "welvitix_edoka_dot_00_" & datum & ".xml", "welvitix_edoka_dot_01_" & datum & ".xml"}
            Assert.True(IO.File.Exists(IO.Path.Combine(m_Ordner, datei)), datei)
        Next
        ' Every template file is well-formed XML, and the document type is an item of its folder's item list.
        Dim produkt As Xml.XmlNode = Nothing
        For Each datei As String In IO.Directory.GetFiles(m_Ordner, "welvitix_*.xml")
            Dim dok As New Xml.XmlDocument
            dok.Load(datei)
            ' If() keeps the first node found, so later files cannot replace it.
            produkt = If(produkt, dok.SelectSingleNode("//itemRefId[.='900990802']"))
        Next
        ' The match must sit in an item element.
        Assert.Equal("item", produkt.ParentNode.Name)
        f.Close()
    End Sub

    <Fact>
    Public Sub Emergency_backup_writes_its_files_into_the_folder_chosen_in_the_folder_tree()
        ' The folder is created first so that the folder tree can show it.
        IO.Directory.CreateDirectory(m_Ordner)
        Dim f As frmNotfallDataGenerate = Ui.Open(New frmNotfallDataGenerate)
        Dim waehlen As Action(Of Form) = Sub(d)
                                             Dim fs = CType(d, FolderSelect)
                                             Dim knoten As TreeNode = fs.TreeView1.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = IO.Path.GetPathRoot(m_Ordner))
                                             ' Worked example: with m_Ordner
                                             ' "/tmp/PlattformTests", the root node "/" is
                                             ' followed by "tmp" and then "PlattformTests". Each
                                             ' node is expanded before its children are searched.
                                             For Each teil As String In m_Ordner.Substring(IO.Path.GetPathRoot(m_Ordner).Length).Split(IO.Path.DirectorySeparatorChar)
                                                 knoten.Expand()
                                                 knoten = knoten.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = teil)
                                             Next
                                             fs.TreeView1.SelectedNode = knoten
                                             fs.btnSelect.PerformClick()
                                         End Sub
        ' The same handler serves both exports, since it is kept in a variable.
        Ui.Dialog = waehlen
        f.btnNotfallData.PerformClick()
        Ui.Pump()
        ' Exactly one box is expected, with message text 260.
        Assert.Equal({Globals.MyMsg.Get_Meldungstext(260)}, Ui.Boxes)
        For Each datei As String In {"Dokumenttypen.xml", "Dokumentstruktur.xml", "Mitarbeiter.xml"}
            Assert.True(IO.File.Exists(IO.Path.Combine(m_Ordner, datei)), datei)
        Next
        ' The templates follow in the folders of the template tree, inside the chosen folder.
        Ui.Boxes.Clear()
        Ui.Dialog = waehlen
        f.btnNotfallExpVorlagen.PerformClick()
        Ui.Pump()
        Assert.Equal({Globals.MyMsg.Get_Meldungstext(260)}, Ui.Boxes)
        ' The template file lies in folders that follow the template tree, below the chosen
        ' folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(m_Ordner, "Kundendossier", "Korrespondenz", "Kundenbrief.docx")))
        f.Close()
    End Sub

    ''' <summary>A document made while Word stays open (the watcher does not look) until the program is killed: the watch list is gone, the .olib stays.
    ''' Its remark has an ampersand, which the .olib must carry as XML.</summary>
    Private Function Abgebrochen() As String
        ' The watcher's private timer is taken through reflection from Globals.NewFileWacher.
        Dim uhr = CType(GetType(NewFileCheck).GetField("_IntTimer", Flags).GetValue(Globals.NewFileWacher), Timers.Timer)
        ' 3,600,000 ms is one hour, so the timer does not fire while the document is made.
        uhr.Interval = 3600000
        Try
            Return Erstellen("Müller & Co")
        Finally
            ' The watch list is cleared and the interval restored from Globals.Check_Doc_Timer
            ' even when Erstellen fails.
            Globals.NewFileWacher.FilesToWatch.Clear()
            uhr.Interval = Globals.Check_Doc_Timer
        End Try
    End Function

    <Fact>
    Public Sub Interrupted_edit_is_resumed_from_its_recovery_file()
        Dim id As String = Abgebrochen()
        Try
            ' Exactly one .olib named "*_" plus the id must be left in the temporary folder.
            Assert.Single(IO.Directory.GetFiles(m_Temp, "*_" & id & ".olib"))
            m_Main.MenuItem33.PerformClick()
            Ui.Pump()
            Assert.Empty(Ui.Boxes)
            ' The resumed edit must end with the document saved.
            Assert.True(Ui.Gespeichert(id))
        Finally
            Ui.Entfernen(id)
        End Try
    End Sub

    ''' <summary>
    ''' The test runs twice: once for the recovery-file row ("*") and once for the
    ''' dokument_in_bearbeitung row ("").
    ''' </summary>
    <Theory>
    <InlineData("*")>
    <InlineData("")>
    Public Sub Interrupted_edit_is_saved_to_the_database_from_the_problem_documents(ByVal tempfile As String)
        Dim id As String = Abgebrochen()
        Try
            ' The user's change (new on each run: the ids start again on a fresh database), in the file the edit wrote.
            Dim datei As String = Globals.DivFnkt.Get_Filename(CStr(TestDb.Scalar("select dokumentname from dokument where dokumentid = @p0", id)), "")
            IO.File.AppendAllText(datei, Guid.NewGuid.ToString)
            m_Main.MenuItem3.PerformClick()
            Dim f As frmDefekteDokumente = m_Main.fcheckdoc
            ' The row of its recovery file ("*") or of its entry in dokument_in_bearbeitung ("").
            f.C1TrueDBGrid1.Row = f.t.Rows.IndexOf(f.t.Select("Dokumentid = '" & id & "' and Tempfile = '" & tempfile & "'").Single())
            ' The popup is raised through reflection so MenuItem1's enabled state is set for the
            ' selected row.
            GetType(ContextMenu).GetMethod("OnPopup", Flags).Invoke(f.ContextMenu1, {EventArgs.Empty})
            Assert.True(f.MenuItem1.Enabled)
            f.MenuItem1.PerformClick()
            ' Save_To_DB stores the file with one byte more (a zero).
            Assert.Equal(IO.File.ReadAllBytes(datei).Concat({CByte(0)}), CType(TestDb.Scalar("select dokument from doks where dokumentid = @p0", id), Byte()))
        Finally
            ' Globals outlives the test, so the problem-document flag is cleared here.
            Globals.Bearbeitung_Problemdokumente = False
            Ui.Entfernen(id)
        End Try
    End Sub
End Class
