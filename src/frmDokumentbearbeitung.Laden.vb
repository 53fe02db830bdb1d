Imports System.Data.SqlClient

Partial Public Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates w right after InitializeComponent, before Load runs, because the Load handler
    ''' immediately assigns w.save_stv and every loading routine below hands data to w.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        w = New WordLib
    End Sub

#Region "Properties"
    ''' <summary>
    ''' When this is True at the end of Load, bereiche_sperren disables the editing areas of the
    ''' form.
    ''' </summary>
    Public Property Dokument_Ist_Abgeschlossen() As Boolean
        Get
            Return m_dokument_ist_abgeschlossen
        End Get
        Set(ByVal Value As Boolean)
            m_dokument_ist_abgeschlossen = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, Load hides cdokumentwerteanzeigen, the same as when the document has a barcode
    ''' entry.
    ''' </summary>
    Public Property Dokumentinfobearbeiten() As Boolean
        Get
            Return m_dokumentinfobearbeiten
        End Get
        Set(ByVal Value As Boolean)
            m_dokumentinfobearbeiten = Value
        End Set
    End Property

    Public Property Dokumenttypnr() As Int64
        Get
            Return m_dokumenttypnr
        End Get
        Set(ByVal Value As Int64)
            m_dokumenttypnr = Value
        End Set
    End Property

    Public Property Profilnr() As Int64
        Get
            Return m_profilnr
        End Get
        Set(ByVal Value As Int64)
            m_profilnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads: Load_Defaults walks Profile.Rows to find the row whose
    ''' profilnr equals Profilnr and reads the signature defaults from it.
    ''' </summary>
    Public Property Profile() As DataTable
        Get
            Return m_profile
        End Get
        Set(ByVal Value As DataTable)
            m_profile = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the DokumentID field directly, so the id given here is the one that
    ''' Formular_laden_Edit_Document, the per-document loaders and Generic_Select use.
    ''' </summary>
    Public Property EditDokumentid() As String
        Get
            Return DokumentID
        End Get
        Set(ByVal Value As String)
            DokumentID = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty value makes the edit path load the conditional-return document as well and keep
    ''' its tab page.
    ''' </summary>
    Public Property EditDokumentidbr() As String
        Get
            Return DokumentIDBR
        End Get
        Set(ByVal Value As String)
            DokumentIDBR = Value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text; an empty string means no partner is preset, so Load skips the partner search
    ''' and Shown opens the partner button handler instead.
    ''' </summary>
    Public Property Partnernr() As String
        Get
            Return m_Partnernr
        End Get
        Set(ByVal Value As String)
            m_Partnernr = Value
        End Set
    End Property

    Public Property Partnerwechsel() As Boolean
        Get
            Return M_Partnerwechsel
        End Get
        Set(ByVal Value As Boolean)
            M_Partnerwechsel = Value
        End Set
    End Property

    Public Property FANummer1() As String
        Get
            Return m_fanummer1
        End Get
        Set(ByVal Value As String)
            m_fanummer1 = Value
        End Set
    End Property

    Public Property FANummer2() As String
        Get
            Return m_fanummer2
        End Get
        Set(ByVal Value As String)
            m_fanummer2 = Value
        End Set
    End Property

    Public Property FANummer3() As String
        Get
            Return m_fanummer3
        End Get
        Set(ByVal Value As String)
            m_fanummer3 = Value
        End Set
    End Property

    Public Property NeueDokumentid() As String
        Get
            Return m_neuedokumentid
        End Get
        Set(ByVal Value As String)
            m_neuedokumentid = Value
        End Set
    End Property

    Public Property IsPdf() As Boolean
        Get
            Return m_IsPDF
        End Get
        Set(ByVal Value As Boolean)
            m_IsPDF = Value
        End Set
    End Property

    Public Property avqwerte() As AvaloqDokumentWerte
        Get
            Return m_avqwerte
        End Get
        Set(ByVal Value As AvaloqDokumentWerte)
            m_avqwerte = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Shows a progress window, then branches on CreateDocument: new documents get defaults and an
    ''' optional preset partner, existing ones are read from the database; afterwards the tab,
    ''' visibility and lock settings that depend on the loaded state are applied.
    ''' </summary>
    Private Sub frmDokumentbearbeitung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        progress = New frmProgress
        progress.Bar1a.Value = 10
        progress.Info.Text = "Vorbereitung Dokumenterstellung"
        progress.Show()
        progress.Refresh()

        ' On_Load stays True for the whole load sequence and is reset only after the address
        ' check, so code keyed to it can tell loading from user edits.
        On_Load = True
        w.save_stv = stv
        ' The create branch needs Dokumenttypnr and Partnernr from the caller, while the edit
        ' branch needs only EditDokumentid, because the type and partner are read from the stored
        ' document.
        If CreateDocument Then
            Formular_Laden_Create_Document()
            If Partnernr <> "" Then
                ' Checks right 2 for this document type, employee and partner; without it the
                ' standard message 30 is shown and the form is closed.
                If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, CInt(Partnernr), "", 2, 0, 0, 0) Then
                    Dim pp As New FrmPartnersuche
                    pp.Dokumenterstellen = True
                    pp.Dokumenttypnrnr = Dokumenttypnr
                    pp.Partner_Suche(Partnernr, 1)
                    ' Str puts a leading space before non-negative numbers, so a search that finds
                    ' nothing gives Str(0) & " " & "" = " 0 ", which the next check clears.
                    txtPartnerInhaber.Text = Str(pp.PartnerNr) & " " & pp.PartnerKurzbezeichnnung
                    If txtPartnerInhaber.Text = " 0 " Then
                        txtPartnerInhaber.Text = ""
                    End If
                    txtPartnerInhaberNr.Text = pp.PartnerNr
                    ' The partner number from the search, not the preset Partnernr, feeds the
                    ' number box and the delivery partner.
                    txtPartnerZusteller.Text = get_partnerzusteller(pp.PartnerNr)
                    TabControl2.Enabled = True
                    VIBeachten = pp.VIBeachten
                    pp.Dispose()
                    ' Runs after Formular_Laden_Create_Document because it reads Doktyp, which
                    ' Load_Defaults sets.
                    Banklagernd_Check()
                Else
                    MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                    Me.Close()
                End If
            End If
            ' For a partner of the interested-party type the current employee is preselected in
            ' cbKube; Val of an empty number box gives 0.
            If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                cbKube.SelectedValue = MitarbeiterNr
            End If
            cbmoeglicheStati.Visible = False
        Else
            Formular_laden_Edit_Document()
            ' Query 11 looks up a barcode entry for DokumentID; LTrim strips the space Str adds,
            ' so 4711 becomes " 4711" and then "4711". With no row BarcodeID stays as it was.
            Dim dtbarcode As DataTable = Generic_Select(11)
            If dtbarcode.Rows.Count > 0 Then
                BarcodeID = LTrim(Str(dtbarcode.Rows(0).Item(0)))
            End If
            dtbarcode.Dispose()
            If DokumentIDBR <> "" Then
                Formular_laden_Bedingte_Retournierung()
            End If
        End If

        ' Die Seite der bedingten Retournierung bleibt nur mit einem BR-Dokument im Formular.
        If Not BedingteRetournierung Then
            ' tbp4 keeps a reference to the page object after it is removed from the tab control.
            tbp4 = TabPage7
            TabControl2.TabPages.Remove(TabPage7)
        End If

        ' Either a barcode entry or info-only editing hides the checkbox for showing document
        ' values; bereiche_sperren may hide it again below.
        If BarcodeID <> "" Or Dokumentinfobearbeiten Then
            cdokumentwerteanzeigen.Visible = False
        Else
            cdokumentwerteanzeigen.Visible = True
        End If
        ' Called with Partnernr, which in the edit path already holds the partner read from the
        ' document; an empty value returns early without touching the address panels.
        check_other_adresses(Partnernr)
        On_Load = False
        If Dokument_Ist_Abgeschlossen Then
            bereiche_sperren()
        End If
        If VIBeachten Then
            PicVIBeachten.Visible = True
            LabelVIBeachten.Visible = True
        Else
            PicVIBeachten.Visible = False
            LabelVIBeachten.Visible = False
        End If
        ' Runs last because load_Mitarbeiter attaches the dropdown to columns of Notizlist and,
        ' with a conditional return, Notizlistbr, whose data sources are bound by then.
        load_Mitarbeiter()
    End Sub

    ''' <summary>
    ''' Shown fires after Load has finished, so the progress window opened in Load is closed here;
    ''' errors in closing it are ignored.
    ''' </summary>
    Private Sub frmDokumentbearbeitung_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            progress.Close()
            progress.Dispose()
        Catch
        End Try
        Try
            ' A new document without a preset partner opens the partner selection at once; any
            ' exception from that handler is swallowed.
            If CreateDocument And Partnernr = "" Then
                btnPartnerInhaber_Click(sender, e)
            End If
        Catch
        End Try
    End Sub

#Region "Formular laden"
    Private Sub Formular_Laden_Create_Document()
        ' Generates a new key for the document; DokumentID itself is not set here, so the
        ' per-document loaders in Load_Defaults run with CreateDocument True and query with an
        ' empty id.
        NewDokumentID = DivFnkt.Generate_Key
        Load_Defaults()
        ' A new document has no status history, so 0 is passed to w instead of running query 12.
        w.save_historystatus = 0
    End Sub

    ''' <summary>
    ''' Reads the stored document, then calls Load_Defaults to build all combos and grids, then
    ''' overwrites their defaults with the stored values; that order matters because the combo
    ''' objects are created inside Load_Defaults.
    ''' </summary>
    Private Sub Formular_laden_Edit_Document()
        Dim dok As New edokadb.clsDokument
        dok.cpMainConnectionProvider = conn
        conn.OpenConnection()
        dok.sDokumentid = New SqlTypes.SqlString(EditDokumentid)
        w.Save_Dokument = dok.SelectOne()
        NewDokumentID = EditDokumentid
        ' Partnernr, Dokumenttypnr and DokumentID must be set before Load_Defaults, which reads
        ' the type, permissions and per-document lists through them.
        Partnernr = dok.iNrpar00.Value
        Dokumenttypnr = dok.iDokumenttypnr.Value
        DokumentID = dok.sDokumentid.Value
        Load_Defaults()

        Dim part As New edokadb.clsPartner
        part.cpMainConnectionProvider = conn
        part.iNRPAR00 = dok.iNrpar00
        part.SelectOne()
        txtPartnerInhaber.Text = Str(part.iNRPAR00.Value) & " " & part.sBKPAR00.Value
        txtPartnerInhaberNr.Text = part.iNRPAR00.Value
        txtPartnerZusteller.Text = get_partnerzusteller(part.iNRPAR00.Value)
        ' The VI notice is shown when the partner has flag sCDVIG00 set to "Y", an iAZEPL00 count
        ' above 1, or bCDVSA00 set.
        If part.sCDVIG00.Value = "Y" Or part.iAZEPL00.Value > 1 Or part.bCDVSA00.Value Then
            VIBeachten = True
        Else
            VIBeachten = False
        End If
        part.Dispose()

        ii = dok.iPostzustellung.Value
        mcbpostzustellung.SelectedValue = ii
        ' The stored responsible person goes into mcbkube or mcbzust depending on
        ' bZustaendig_kube; the radio buttons below get the same flag and its negation.
        If dok.bZustaendig_kube.Value Then
            ii = dok.iZustaendiger.Value
            mcbkube.SelectedValue = ii
        Else
            ii = dok.iZustaendiger.Value
            mcbzust.SelectedValue = ii
        End If
        ii = dok.iVerantwortlich.Value
        mcbverantwortlich.SelectedValue = ii
        ' saveverantwortlicher, savestatus and firststatus record the loaded values;
        ' Status_History compares the current selection against them to decide whether to write
        ' history.
        saveverantwortlicher = ii
        savestatus = dok.iStatusnr.Value
        mcbstatus.SelectedValue = savestatus
        firststatus = savestatus
        ii = dok.iUnterschriftlinks.Value
        mcbunterschriftlinks.SelectedValue = ii
        ii = dok.iUnterschriftrechts.Value
        mcbunterschriftrechts.SelectedValue = ii
        cGesperrt.Checked = dok.bGesperrt.Value
        txtBemerkung.Text = dok.sBemerkung.Value
        txtBezeichnung.Text = dok.sBezeichnung.Value
        rbZustaendigKube.Checked = dok.bZustaendig_kube.Value
        cvertraulich.Checked = dok.bVertraulich.Value
        txtZustelladresse.Text = dok.sZustelladresse.Value
        txtAnredeZusteller.Text = dok.sAnredezustelladresse.Value
        RBZustaendigZustaendiger.Checked = Not (dok.bZustaendig_kube.Value)
        ' Setting teamzustaendig before refresh_team makes query 7 look up teams for this
        ' responsible employee instead of the default set by Load_Defaults.
        teamzustaendig = dok.iZustaendiger.Value
        refresh_team()
        Dokumentdaten_Anzeigen(dok, mcbteam, DateTimePicker1, DateTimePicker3, DateTimePicker2)
        dok.Dispose()

        ' Each loader call builds a new DataTable, so the grid and w get separate tables and edits
        ' in the grid do not change the copy held by w.
        Dokumentersetzen = Dokumentersetzen_Laden(DokumentID)
        w.save_dokumentersetzen = Dokumentersetzen_Laden(DokumentID)
        ColdList.DataSource = Dokumentersetzen
        DivFnkt.SpaltenTitel_Aktualisieren(ColdList, Dokumentersetzen, "dokumentersetzen")

        Notizen = Notizen_Laden(DokumentID)
        w.Save_Notizen = Notizen_Laden(DokumentID)
        Notizlist.DataSource = Notizen
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")

        w.Save_Dokumentwerte = Generic_Select(10)
        ' DataSet1 still holds the template values Load_Defaults filled with @CreateNew = 1;
        ' clearing rows and tables before adding the stored values keeps the grid at a single
        ' table, which the DataMember binding reads as Tables(0).
        DataSet1.Clear()
        DataSet1.Tables.Clear()
        DataSet1.Tables.Add(DokumentwertListe_laden(DokumentID, Dokumenttypnr))
        DokWertList.DataSource = DataSet1
        DokWertList.DataMember = DataSet1.Tables(0).TableName
        Dokumentwerte_Anzeigen(DokWertList)
        ' The queries that follow run after the connection is closed; SqlDataAdapter.Fill opens
        ' and closes a closed connection on its own.
        conn.CloseConnection(True)

        w.Save_ColdIndex = Generic_Select(9)
        TabControl2.Enabled = True
        Dim historystatus As DataTable = Generic_Select(12)
        ' Takes the first cell of the first row, so query 12 must return at least one row; an
        ' empty result throws here.
        w.save_historystatus = historystatus.Rows(0).Item(0)
        historystatus.Dispose()
    End Sub

    ''' <summary>Lädt das Dokument der bedingten Retournierung (DokumentIDBR) auf die Seite "Bedingte Retournierung".</summary>
    Private Sub Formular_laden_Bedingte_Retournierung()
        ' Only called from the edit path when DokumentIDBR is set; the flag also decides later
        ' whether TabPage7 stays and whether Notizlistbr gets the employee dropdown.
        BedingteRetournierung = True
        NewDokumentIDBR = DokumentIDBR
        docbr = New edokadb.clsDokument
        docbr.cpMainConnectionProvider = conn
        docbr.sDokumentid = New SqlTypes.SqlString(DokumentIDBR)
        w.Save_Dokumentbr = docbr.SelectOne()
        DokumenttypNrBr = docbr.iDokumenttypnr.Value
        SaveStatusBR = docbr.iStatusnr.Value
        DokTypBR = New edokadb.clsDokumenttyp
        DokTypBR.cpMainConnectionProvider = conn
        DokTypBR.iDokumenttypnr = New SqlTypes.SqlInt32(DokumenttypNrBr)
        DokTypBR.SelectOne()
        ' The conditional-return document has its own document type, so its type, status and
        ' replace flag are read separately from the main document's.
        ErsetzenMoeglichbr = DokTypBR.bCold_ersetzen.Value

        txtbezeichnungbr.Text = docbr.sBezeichnung.Value
        bemerkungbr.Text = docbr.sBemerkung.Value
        cGesperrtBR.Checked = docbr.bGesperrt.Value
        cVertraulichBR.Checked = docbr.bVertraulich.Value

        ' Same replace pattern as for DataSet1: rows and tables are cleared so Tables(0) is the
        ' freshly loaded value list.
        Dataset1BR.Clear()
        Dataset1BR.Tables.Clear()
        Dataset1BR.Tables.Add(DokumentwertListe_laden(DokumentIDBR, DokumenttypNrBr))
        DokWertListBR.DataSource = Dataset1BR
        DokWertListBR.DataMember = Dataset1BR.Tables(0).TableName
        Dokumentwerte_Anzeigen(DokWertListBR)

        Notizenbr = Notizen_Laden(DokumentIDBR)
        w.Save_Notizenbr = Notizen_Laden(DokumentIDBR)
        Notizlistbr.DataSource = Notizenbr
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlistbr, Notizenbr, "notizen")

        Dokumentersetzenbr = Dokumentersetzen_Laden(DokumentIDBR)
        w.save_dokumentersetzenbr = Dokumentersetzen_Laden(DokumentIDBR)
        coldlistbr.DataSource = Dokumentersetzenbr

        Dokumentzuorndungenbr = Dokumentzuordnungen_Laden(DokumentIDBR)
        w.Save_Dokumentzuordnungenbr = Dokumentzuordnungen_Laden(DokumentIDBR)
        ZuordnunglistBR.DataSource = Dokumentzuorndungenbr
        DivFnkt.SpaltenTitel_Aktualisieren(ZuordnunglistBR, Dokumentzuorndungenbr, "dokumentzuordnungen")
        ZuordnunglistBR.Columns("aktiv").FilterText = True
        ZuordnunglistBR.FilterBar = False

        ' Passing 0 as the type number selects the stored recipients of this document, since this
        ' routine runs only when CreateDocument is False.
        DokumentInfoMeldungenbr = Dokumentinfomeldungen_laden(DokumentIDBR, 0)
        w.Save_Dokumentinfomeldungenbr = Dokumentinfomeldungen_laden(DokumentIDBR, 0)
        InFoMeldungListBR.DataSource = DokumentInfoMeldungenbr
        InFoMeldungListBR.Columns("aktiv").FilterText = True
        DivFnkt.SpaltenTitel_Aktualisieren(InFoMeldungListBR, DokumentInfoMeldungenbr, "Dokumentinfomeldung")

        ' If the type does not allow function assignment, DokumentFunktionenbr is not loaded here;
        ' Insert_Update_Bedingte_Retournierung skips saving permissions when it is Nothing.
        If DokTypBR.bFunktionen_zuweisen.Value Then
            DokumentFunktionenbr = Dokumentfunktionen_Laden(DokumentIDBR)
            w.Save_DokumentFunktionenbr = Dokumentfunktionen_Laden(DokumentIDBR)
            DokumentFunktionenListBR.DataSource = DokumentFunktionenbr
            DokumentFunktionenListBR.Columns("aktiv").FilterText = True
            DokumentFunktionenListBR.FilterBar = False
            DivFnkt.SpaltenTitel_Aktualisieren(DokumentFunktionenListBR, DokumentFunktionenbr, "berechtigungseinschraenkung")
        Else
            pnlBerechtigungenBR.Visible = False
        End If
        w.Dokumentidbr = DokumentIDBR
    End Sub

    ''' <summary>
    ''' Shared by both load paths: reads the document type, sets up permissions, combos, grids and
    ''' the status list from Dokumenttypnr, DokumentID, CreateDocument and Profile, and advances the
    ''' progress bar from 30 to 80.
    ''' </summary>
    Private Sub Load_Defaults()
        SqlConnection1.ConnectionString = sConnectionString
        Doktyp = New edokadb.clsDokumenttyp
        Doktyp.cpMainConnectionProvider = conn
        Doktyp.iDokumenttypnr = New SqlTypes.SqlInt32(Dokumenttypnr)
        Doktyp.SelectOne()
        doc = New edokadb.clsDokument
        ' With function assignment the functions grid is filled and w receives its data through
        ' Dokumentfunktionen_Einlesen; otherwise query 6 for NewDokumentID goes straight to w and
        ' the panel is hidden.
        If Doktyp.bFunktionen_zuweisen.Value = True Then
            Dokumentfunktionen_Einlesen(AddressOf Generic_Select, SqlConnection1, SqlDataAdapter3, DataSet3, DataSet4, DokumentFunktionenList, pnlBerechtigungen, w, DokumentFunktionen)
        Else
            w.Save_DokumentFunktionen = Generic_Select(6)
            pnlBerechtigungen.Visible = False
        End If
        progress.Bar1a.Value = 30
        progress.Refresh()

        ' Editing needs right 3 and creating right 2 for the confidential option; without it the
        ' box is unchecked and hidden, and with it the type's default is preselected.
        Dim recht As Integer = 3
        If CreateDocument Then recht = 2
        If DivFnkt.Ist_Berechtigt(Doktyp.iDokumenttypnr.Value, MitarbeiterNr, 0, 0, recht, 0, 0, 1) = True Then
            cvertraulich.Visible = True
            Label18.Visible = True
            cvertraulich.Checked = Doktyp.bVertrauliches_dokument.Value
        Else
            cvertraulich.Checked = False
            cvertraulich.Visible = False
            Label18.Visible = False
        End If
        progress.Bar1a.Value = 40
        progress.Refresh()
        txtBezeichnung.Text = Doktyp.sBezeichnung.Value

        ' An empty id with @CreateNew = 1 fills DataSet1 with the type's value template; the edit
        ' path later replaces it with the stored values.
        SqlDataAdapter1.SelectCommand.Parameters("@Dokumentid").Value = ""
        SqlDataAdapter1.SelectCommand.Parameters("@Dokumenttypnr").Value = Dokumenttypnr
        SqlDataAdapter1.SelectCommand.Parameters("@CreateNew").Value = 1
        SqlDataAdapter1.Fill(DataSet1)
        DokWertList.DataSource = DataSet1
        DokWertList.DataMember = DataSet1.Tables(0).TableName
        Dokumentwerte_Anzeigen(DokWertList)

        mcbstatus = New MultiComboBox(cbdokumentstatus)
        mcbstatus.CheckNullValue = True
        ' gettext(18) supplies the message used when a null value is checked, for every combo
        ' where CheckNullValue is True.
        mcbstatus.NullValueMessage = MyTxt.gettext(18)
        mcbstatus.DisplayColumnName = "Bezeichnung"
        mcbstatus.ValueColumnName = "dokumentstatusnr"
        mcbstatus.Fill_Data(Generic_Select(2), False)

        mcbkube = New MultiComboBox(cbKube)
        mcbkube.CheckNullValue = True
        mcbkube.NullValueMessage = MyTxt.gettext(18)
        mcbkube.DisplayColumnName = "name"
        mcbkube.ValueColumnName = "mitarbeiternr"
        mcbkube.Fill_Data(Generic_Select(8), False)

        SqlDataAdapter2.SelectCommand.Parameters("@mandantnr").Value = MandantNr
        SqlDataAdapter2.SelectCommand.Parameters("@sprache").Value = Sprache
        SqlDataAdapter2.Fill(DataSet2)
        mcbpostzustellung = New MultiComboBox(cbPostzustellung)
        mcbpostzustellung.DisplayColumnName = "bezeichnung"
        mcbpostzustellung.ValueColumnName = "nreintrag"
        mcbpostzustellung.Fill_Data(DataSet2.Tables(0), False)
        mcbpostzustellung.Enabled = True
        mcbpostzustellung.CheckNullValue = False
        progress.Bar1a.Value = 50
        progress.Refresh()

        mcbzust = New MultiComboBox(cbzust)
        mcbzust.DisplayColumnName = "name"
        mcbzust.ValueColumnName = "mitarbeiternr"
        mcbzust.Fill_Data(Generic_Select(3), False)
        ' The current employee is the default responsible person and also the team owner used by
        ' query 7.
        ii = MitarbeiterNr
        mcbzust.SelectedValue = ii
        teamzustaendig = ii
        progress.Bar1a.Value = 60
        progress.Refresh()

        ' Die Unterschriften kommen aus dem Profil, mit dem das Formular geöffnet wurde.
        For i = 0 To Profile.Rows.Count - 1
            ' If several rows share the profile number, the last one wins; if none matches,
            ' CurrentProfil keeps its previous value. Example: rows with profilnr 5, 7, 9 and
            ' Profilnr 7 give CurrentProfil = 1.
            If Profile.Rows(i).Item("profilnr") = Profilnr Then
                CurrentProfil = i
            End If
        Next
        mcbunterschriftlinks = New MultiComboBox(cbUnterschriftlinks)
        mcbunterschriftlinks.DisplayColumnName = "name"
        mcbunterschriftlinks.ValueColumnName = "mitarbeiternr"
        mcbunterschriftlinks.Fill_Data(Generic_Select(3), True)
        mcbunterschriftlinks.SelectedValue = Profile.Rows(CurrentProfil).Item("unterschriftlinks")
        mcbunterschriftrechts = New MultiComboBox(cbUnterschriftrechts)
        mcbunterschriftrechts.DisplayColumnName = "name"
        mcbunterschriftrechts.ValueColumnName = "mitarbeiternr"
        mcbunterschriftrechts.Fill_Data(Generic_Select(3), True)
        mcbunterschriftrechts.SelectedValue = Profile.Rows(CurrentProfil).Item("unterschriftrechts")
        mcbunterschriftlinks.CheckNullValue = False
        mcbunterschriftrechts.CheckNullValue = False
        ' The type decides whether each signature can be changed; the profile defaults are set
        ' either way.
        mcbunterschriftlinks.Enabled = Doktyp.bUnterschrift_links.Value
        mcbunterschriftrechts.Enabled = Doktyp.bUnterschrift_rechts.Value

        mcbverantwortlich = New MultiComboBox(cbVerantwortlich)
        mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        mcbverantwortlich.ValueColumnName = "mitarbeiternr"
        ' Runs after the confidential checkbox has been set above, because its Checked state is
        ' passed on to Verantwortliche_Fuellen.
        FillMcbVerantwortlich()
        progress.Bar1a.Value = 70
        progress.Refresh()
        rbZustaendigKube.Checked = False
        RBZustaendigZustaendiger.Checked = True
        txtZustelladresse.Text = ""
        zu_retournieren = Doktyp.bZu_retournieren.Value
        ErsetzenMoeglich = Doktyp.bCold_ersetzen.Value

        ' DokumentID is still unset in create mode, but the loader replaces it with an empty
        ' string then anyway.
        Dokumentersetzen = Dokumentersetzen_Laden(DokumentID)
        w.save_dokumentersetzen = Dokumentersetzen_Laden(DokumentID)
        ColdList.DataSource = Dokumentersetzen
        ColdList.Columns("aktiv").FilterText = True
        ColdList.FilterBar = False
        DivFnkt.SpaltenTitel_Aktualisieren(ColdList, Dokumentersetzen, "dokumentersetzen")

        ' Unlike the other lists, this notes table is not passed to w here; the edit path does
        ' that itself.
        Notizen = Notizen_Laden(DokumentID)
        Notizlist.DataSource = Notizen
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")

        Dokumentzuorndungen = Dokumentzuordnungen_Laden(DokumentID)
        w.Save_Dokumentzuordnungen = Dokumentzuordnungen_Laden(DokumentID)
        ZuordnungList.DataSource = Dokumentzuorndungen
        DivFnkt.SpaltenTitel_Aktualisieren(ZuordnungList, Dokumentzuorndungen, "dokumentzuordnungen")
        ZuordnungList.Columns("aktiv").FilterText = True
        ZuordnungList.FilterBar = False
        Zuordnungen_Anzeigen(ZuordnungList)
        progress.Bar1a.Value = 80
        progress.Refresh()

        InfoMeldungList.FetchRowStyles = True
        DokumentInfoMeldungen = Dokumentinfomeldungen_laden(DokumentID, Dokumenttypnr)
        w.Save_Dokumentinfomeldungen = Dokumentinfomeldungen_laden(DokumentID, Dokumenttypnr)
        InfoMeldungList.DataSource = DokumentInfoMeldungen
        InfoMeldungList.Columns("aktiv").FilterText = True
        DivFnkt.SpaltenTitel_Aktualisieren(InfoMeldungList, DokumentInfoMeldungen, "Dokumentinfomeldung")

        mcbteam = New MultiComboBox(cbteam)
        mcbteam.CheckNullValue = True
        mcbteam.NullValueMessage = MyTxt.gettext(18)
        mcbteam.DisplayColumnName = "bezeichnung"
        mcbteam.ValueColumnName = "teamnr"
        refresh_team()
        ' The first team is preselected; the status defaults to the second entry when there are at
        ' least two, and that value becomes the baseline savestatus and firststatus.
        If mcbteam.Items.Count > 0 Then mcbteam.SelectedIndex = 0
        If mcbstatus.Items.Count > 1 Then mcbstatus.SelectedIndex = 1
        savestatus = mcbstatus.SelectedValue
        firststatus = savestatus
        ' For a new document the baseline responsible person is the current employee, matching the
        ' mcbzust default above.
        saveverantwortlicher = MitarbeiterNr

        ' Query 15 lists the status transitions for DokumentID; only their names go into
        ' cbmoeglicheStati, in the order returned.
        moeglichestati = Generic_Select(15)
        cbmoeglicheStati.Items.Clear()
        ' funktionsliste is reset here and later passed by fill_mcbmitarbeiter to
        ' Berechtigte_Mitarbeiter.
        funktionsliste = ""
        settooltip()
        For i = 0 To moeglichestati.Rows.Count - 1
            cbmoeglicheStati.Items.Add(moeglichestati.Rows(i).Item("bezeichnung"))
        Next
        ' The description stays editable only if the type allows changing it.
        txtBezeichnung.ReadOnly = Not Doktyp.bBezeichnungmut.Value
    End Sub

    ''' <summary>
    ''' Tooltip texts come from MyTxt by the numbers 22000 to 22002, one per control.
    ''' </summary>
    Private Sub settooltip()
        Dim ttip As New ToolTip
        ttip.SetToolTip(cbmoeglicheStati, MyTxt.gettext(22000))
        ttip.SetToolTip(btnPartnerInhaber, MyTxt.gettext(22001))
        ttip.SetToolTip(Button1, MyTxt.gettext(22002))
    End Sub

    ''' <summary>
    ''' Called at the end of Load for a closed document; because it runs after the earlier
    ''' visibility choice, it also hides the document values checkbox regardless of barcode or info
    ''' editing.
    ''' </summary>
    Private Sub bereiche_sperren()
        btnPartnerInhaber.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False
        GroupBox5.Enabled = False
        GroupBox10.Enabled = False
        GroupBox11.Enabled = False
        GroupBox12.Enabled = False
        GroupBox9.Enabled = False
        Button2.Enabled = False
        pnlBerechtigungen.Enabled = False
        cbVerantwortlich.Enabled = False
        mcbverantwortlich.Enabled = False
        cbdokumentstatus.Enabled = False
        mcbstatus.Enabled = False
        DokWertList.Enabled = False
        GroupBox16.Enabled = False
        GroupBox17.Enabled = False
        GroupBox18.Enabled = False
        cdokumentwerteanzeigen.Visible = False
    End Sub

    ''' <summary>
    ''' Query 7 returns teams either for the current profile, when teamzustaendig equals the current
    ''' employee, or for the employee in teamzustaendig. The combo is enabled only with more than
    ''' one team, so a single row leaves it fixed.
    ''' </summary>
    Public Sub refresh_team()
        Dim TblTeams As DataTable = Generic_Select(7)
        ' The data source and items are cleared first so that a repeat call replaces the list
        ' instead of adding to it.
        mcbteam.DataSource = Nothing
        mcbteam.Items.Clear()
        mcbteam.Fill_Data(TblTeams, False)
        mcbteam.Enabled = TblTeams.Rows.Count > 1
        TblTeams.Dispose()
    End Sub

    ''' <summary>
    ''' Query 17 asks for all employees; with ValueTranslate on, the mutierer column shows FullName
    ''' for each stored mitarbeiternr.
    ''' </summary>
    Private Sub load_Mitarbeiter()
        Dim ds As DataTable = Generic_Select(17)
        drpMiatarbeiter.DataSource = ds
        drpMiatarbeiter.ListField = "FullName"
        drpMiatarbeiter.DataField = "mitarbeiternr"
        drpMiatarbeiter.ValueTranslate = True
        Notizlist.Columns("mutierer").DropDown = drpMiatarbeiter
        If BedingteRetournierung Then Notizlistbr.Columns("mutierer").DropDown = drpMiatarbeiter
    End Sub

    ''' <summary>
    ''' Delegates the fill to Verantwortliche_Fuellen with the function list, type, partner and the
    ''' confidential state, so it must run after cvertraulich has its final value.
    ''' </summary>
    Private Function FillMcbVerantwortlich()
        Verantwortliche_Fuellen(mcbverantwortlich, DokumentFunktionen, Dokumenttypnr, Partnernr, cvertraulich.Checked)
    End Function

    ''' <summary>
    ''' Refills the responsible combo from the employees returned by Berechtigte_Mitarbeiter for
    ''' DokumentID with right 3 and the current funktionsliste.
    ''' </summary>
    Private Sub fill_mcbmitarbeiter()
        mcbverantwortlich.DataSource = Nothing
        mcbverantwortlich.Items.Clear()
        mcbverantwortlich.CheckNullValue = True
        mcbverantwortlich.NullValueMessage = MyTxt.gettext(18)
        mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        mcbverantwortlich.ValueColumnName = "mitarbeiternr"
        mcbverantwortlich.Fill_Data(DivFnkt.Berechtigte_Mitarbeiter(0, 0, 0, DokumentID, 3, 0, 0, 0, funktionsliste), False)
    End Sub

    ''' <summary>
    ''' Only results 1 and 2 open the dialog, and only for customer documents that are not internal;
    ''' 0 and other values leave Use_BL_Status unchanged.
    ''' </summary>
    Private Sub Banklagernd_Check()
        Dim lagernd As Integer = Banklagernd_Pruefen(txtPartnerInhaberNr.Text)
        If lagernd = 0 Then Exit Sub
        If Not Doktyp.bKundenDokument.Value Or Doktyp.bIntern.Value Then Exit Sub
        Try
            If lagernd = 1 Or lagernd = 2 Then
                ' The dialog opens with the dossier option preselected; if the user leaves it
                ' selected, Use_BL_Status is set True.
                Dim bl As New frmBanklagerndverarbeitung(CInt(Partnernr), True)
                bl.rbbckbldossier.Checked = True
                bl.rbbckversand.Checked = False
                bl.ShowDialog()
                If bl.rbbckbldossier.Checked Then
                    Use_BL_Status = True
                End If
                bl.Dispose()
            End If
        Catch
        End Try
    End Sub

    Private Function check_other_adresses(ByVal nrpar00 As String) As Boolean
        ' With no partner number it returns False before any database call, so Adressen_Anzeigen
        ' is not run either.
        If nrpar00 = "" Then
            Return False
        End If
        Dim cmd As New SqlCommand
        Try
            cmd.CommandText = "dbo.SP_Check_Other_Addr"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn.scoDBConnection
            ' The text number is passed to an Int parameter, so it must hold a number for the call
            ' to succeed.
            cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, nrpar00))
            cmd.Parameters.Add(New SqlParameter("@showmessage", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
            cmd.Parameters.Add(New SqlParameter("@messagenr", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
            conn.OpenConnection()
            cmd.ExecuteNonQuery()
            conn.CloseConnection(True)
            ' Output parameters are filled once ExecuteNonQuery has finished, so they are read
            ' only after the call.
            If cmd.Parameters("@showmessage").Value = 1 Then
                pnlAddrMessage.Visible = True
                lblAddrmessage.Text = MyMsg.Get_Meldungstext(CInt(cmd.Parameters("@messagenr").Value))
            Else
                pnlAddrMessage.Visible = False
            End If
        Catch ex As Exception
            ' The original exception is wrapped with the procedure name as the inner exception;
            ' the command is disposed in Finally either way.
            Throw New Exception("SP_Check_Other_Addr" + "::" + cmd.CommandText + "::" + "Error occured." + ex.Message, ex)
        Finally
            cmd.Dispose()
        End Try
        ' Runs after a successful check and uses the Partnernr field, not the nrpar00 argument.
        Adressen_Anzeigen(Partnernr, txtInhaber, txtZusteller)
        Return True
    End Function
#End Region

#Region "Daten laden"
    Private Function Proc_Select(ByVal procname As String, ByVal dokumentid As String, Optional ByVal dokumenttypnr As Integer = -1) As DataTable
        Dim sprocCommand As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(sprocCommand)
        sprocCommand.CommandText = procname
        sprocCommand.CommandType = CommandType.StoredProcedure
        sprocCommand.Connection = conn.scoDBConnection
        Try
            ' A Nothing id is sent as an empty string instead of a null.
            If dokumentid Is Nothing Then dokumentid = ""
            sprocCommand.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            If dokumenttypnr >= 0 Then
                sprocCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            End If
            da.Fill(dt)
            Return dt
        Catch e As Exception
            ' Errors are rethrown with the procedure name in the message and the original as inner
            ' exception.
            Throw New System.Exception("Dokument_Information_Wert::" & sprocCommand.CommandText & "::Error occured." & e.Message, e)
        Finally
            sprocCommand.Dispose()
            da.Dispose()
        End Try
    End Function

    Private Function Dokumentersetzen_Laden(ByVal dokumentid As String) As DataTable
        ' In create mode the given id is replaced by an empty string, so the query never uses an
        ' id of a document that does not yet exist; the next two loaders follow the same rule.
        If CreateDocument Then dokumentid = ""
        Return Proc_Select("dbo.sp_dokumentersetzen_select", dokumentid)
    End Function

    Private Function Notizen_Laden(ByVal dokumentid As String) As DataTable
        If CreateDocument Then dokumentid = ""
        Return Proc_Select("dbo.SP_Dokument_Notizen_select", dokumentid)
    End Function

    Private Function Dokumentzuordnungen_Laden(ByVal dokumentid As String) As DataTable
        If CreateDocument Then dokumentid = ""
        Return Proc_Select("dbo.SP_Dokumentzuordnungen_select", dokumentid)
    End Function

    ''' <summary>Neu: die Empfänger des Dokumenttyps; bestehend: die des Dokuments (Typ 0).</summary>
    Private Function Dokumentinfomeldungen_laden(ByVal dokumentid As String, ByVal dokumenttypnr As Integer) As DataTable
        If CreateDocument Then
            Return Proc_Select("dbo.SP_Dokumentinfomeldung_select", "", dokumenttypnr)
        End If
        Return Proc_Select("dbo.SP_Dokumentinfomeldung_select", dokumentid, 0)
    End Function

    ''' <summary>
    ''' Unlike Proc_Select there is no Catch, so SQL errors reach the caller unwrapped; command and
    ''' adapter are disposed either way.
    ''' </summary>
    Private Function Dokumentfunktionen_Laden(ByVal dokumentid As String) As DataTable
        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        cmd.CommandText = "sp_dokumentfunktion_zugewiesen"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        Try
            cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            da.Fill(dt)
            Return dt
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    Private Function DokumentwertListe_laden(ByVal dokumentid As String, ByVal dokumenttypnr As Integer) As DataTable
        Dim sprocCommand As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(sprocCommand)
        sprocCommand.CommandText = "dbo.SP_Dokumentbearbeitung_Dokumentwerte"
        sprocCommand.CommandType = CommandType.StoredProcedure
        sprocCommand.Connection = conn.scoDBConnection
        Try
            sprocCommand.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            sprocCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            sprocCommand.Parameters.Add(New SqlParameter("@CreateNew", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
            da.Fill(dt)
            Return dt
        Catch e As Exception
            Throw New System.Exception("Dokument_Information_Wert::" & sprocCommand.CommandText & "::Error occured." & e.Message, e)
        Finally
            sprocCommand.Dispose()
            da.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Maps a query number to a procedure in the first Select Case and adds its parameters in the
    ''' second, so a new number needs an entry in both; a number with no entry leaves CommandText
    ''' empty.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Int32) As DataTable
        Dim cmd As New SqlCommand
        Select Case typ
            Case 1
                cmd.CommandText = "dbo.SP_Dokumentbearbeitung_DokWertList"
            Case 2
                cmd.CommandText = "SP_Dokumentbearbeitung_StatusSelektion"
            Case 3
                cmd.CommandText = "SP_Dokumentbearbeitung_Mitarbeiter"
            Case 5
                cmd.CommandText = "sp_funktion_zuweisung_gestattet"
            Case 6
                cmd.CommandText = "sp_dokumentfunktion_zugewiesen"
            Case 7
                cmd.CommandText = "sp_dokumentbearbeitung_team"
            Case 8
                cmd.CommandText = "sp_dokumentbearbeitung_kube"
            Case 9
                cmd.CommandText = "sp_dokumentbearbeitung_coldindex"
            Case 10
                cmd.CommandText = "sp_dokumentbearbeitung_dokumentwerte_select"
            Case 11
                cmd.CommandText = "sp_dokument_als_bcdokument"
            Case 12
                cmd.CommandText = "sp_dokumentbearbeitung_statushistory"
            Case 13
                cmd.CommandText = "sp_dokumentbearbeitung_ist_kundenberater"
            Case 14
                cmd.CommandText = "sp_archiv_getschema_doc"
            Case 15
                cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel"
            Case 16
                cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel_funktionen"
            Case 17
                cmd.CommandText = "dbo.SP_ValueSelect"
        End Select
        cmd.CommandType = CommandType.StoredProcedure
        Dim ds As New DataTable
        Dim sda As New SqlDataAdapter(cmd)
        cmd.Connection = conn.scoDBConnection
        ' Side effect: a Nothing DokumentID is replaced by an empty string in the form's own field
        ' before any parameter is built.
        If DokumentID = Nothing Then DokumentID = ""
        Try
            Select Case typ
                Case 1
                    ' Query 1 reads the datenherkunft value from the current row of DokWertList
                    ' together with the partner number from the text box.
                    cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, txtPartnerInhaberNr.Text))
                    cmd.Parameters.Add(New SqlParameter("@regel", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokWertList.Columns("datenherkunft").Value))
                Case 2
                    cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    ' @fnkt is 1 when creating and 2 when editing, and @bck is 1 only for a
                    ' bckdokument, so the status list depends on both modes.
                    cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, IIf(CreateDocument, 1, 2)))
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    cmd.Parameters.Add(New SqlParameter("@bck", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, IIf(bckdokument, 1, 0)))
                Case 5
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 6
                    ' Query 6 uses NewDokumentID, the generated key when creating or the edited id
                    ' when editing, not DokumentID.
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NewDokumentID))
                Case 7
                    ' When the team owner is the current employee the profile is sent with
                    ' employee 0; otherwise profile 0 with the owner's number, so only one of the
                    ' two parameters selects the teams.
                    If teamzustaendig = MitarbeiterNr Then
                        cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Profilnr))
                        cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    Else
                        cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                        cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, teamzustaendig))
                    End If
                Case 8
                    cmd.Parameters.Add(New SqlParameter("@partnernr", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Partnernr))
                Case 9, 10, 11, 12
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                Case 13
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, txtPartnerInhaberNr.Text))
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 14
                    cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                Case 15
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    ' @currentstatus is declared as output here but is not read back; query 16
                    ' sends it as input from selectedstatus.
                    cmd.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Case 16
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    cmd.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, selectedstatus))
                Case 17
                    cmd.Parameters.Add(New SqlParameter("@Datenherkunft", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, "&AlleMitarbeiter&"))
            End Select
            ' The adapter opens and closes the connection itself if it is closed; errors are
            ' rethrown with the procedure name.
            sda.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            sda.Dispose()
        End Try
    End Function
#End Region

#Region "Speichern"
    ''' <summary>
    ''' Speichert neben dem Dokument dessen bedingte Retournierung (DokumentIDBR): Stammdaten von der
    ''' Seite "Bedingte Retournierung", Werte, Notizen, Zuordnungen, ersetzte Dokumente,
    ''' Informationsempfänger und Berechtigungen mit denselben Prozeduren wie das Dokument.
    ''' </summary>
    Private Sub Insert_Update_Bedingte_Retournierung(ByVal neu As Boolean)
        ' The connection is opened only for the insert or update of the document row; the
        ' row-by-row saves below go through Statushandling.Prozedur after it is closed again.
        conn.OpenConnection()
        docbr.cpMainConnectionProvider = conn
        docbr.sBezeichnung = New SqlTypes.SqlString(txtbezeichnungbr.Text)
        docbr.sBemerkung = New SqlTypes.SqlString(bemerkungbr.Text)
        docbr.bGesperrt = New SqlTypes.SqlBoolean(cGesperrtBR.Checked)
        docbr.bVertraulich = New SqlTypes.SqlBoolean(cVertraulichBR.Checked)
        ' The conditional-return document always takes the partner number from the main form's
        ' number box, which must hold an integer for CInt.
        docbr.iNrpar00 = New SqlTypes.SqlInt32(CInt(txtPartnerInhaberNr.Text))
        docbr.iMutierer = New SqlTypes.SqlInt32(MitarbeiterNr)
        docbr.daMutiertam = New SqlTypes.SqlDateTime(Now)
        ' Creator and creation time are set only for a new record; mutator and mutation time are
        ' refreshed on every save.
        If neu Then
            docbr.iErsteller = New SqlTypes.SqlInt32(MitarbeiterNr)
            docbr.daErstelltam = New SqlTypes.SqlDateTime(Now)
            docbr.Insert()
        Else
            docbr.Update()
        End If
        conn.CloseConnection(True)

        For Each r As DataRow In Dataset1BR.Tables(0).Rows
            ' Only values without a cold index field are saved: a row with cold_indexfeld null or
            ' 0 is written, one with 3 is skipped. OrElse keeps the null row from reaching the
            ' comparison with 0.
            If r("cold_indexfeld") Is DBNull.Value OrElse r("cold_indexfeld") = 0 Then
                Statushandling.Prozedur("dbo.SP_Dokument_Information_Wert", "@dokumentid", DokumentIDBR, "@vorlagenfeldnr", r("vorlagenfeldnr"), "@value", r("feldwert"))
            End If
        Next
        For Each r As DataRow In Notizenbr.Rows
            ' Each note row is sent with its own number, active flag, mutator and creator, so both
            ' new and changed notes go through the same procedure.
            Statushandling.Prozedur("dbo.SP_Dokument_Notizen", "@dokumentid", DokumentIDBR, "@notiznr", r("notiznr"), "@betreff", r("betreff"), "@value", r("notiz"), "@aktiv", r("aktiv"), "@mutierer", r("mutierer"), "@ersteller", r("ersteller"))
        Next
        For Each r As DataRow In Dokumentersetzenbr.Rows
            ' The conditional-return document is passed as the main document, with each row's
            ' document id as the one it replaces.
            Statushandling.Prozedur("dbo.SP_Dokumentersetzen_sichern", "@dokumentersetzennr", r("dokumentersetzennr"), "@hauptdokumentid", DokumentIDBR, "@dokumentid", r("dokumentid"), "@aktiv", r("aktiv"), "@mitarbeiternr", MitarbeiterNr, "@coldstatus", r("coldstatus"))
        Next
        For Each r As DataRow In Dokumentzuorndungenbr.Rows
            Statushandling.Prozedur("dbo.SP_Dokumentzuordnungen_sichern", "@dokumentid", DokumentIDBR, "@dokumentzuordnungnr", r("NrEintrag"), "@dokumentid2", r("DOKUMENTID2"), "@zuordnungnr", r("zuordnungnr"), "@aktiv", r("AKTIV"), "@mitarbeiternr", MitarbeiterNr, "@mandant", MandantNr)
        Next
        For Each r As DataRow In DokumentInfoMeldungenbr.Rows
            Statushandling.Prozedur("dbo.SP_Dokumentinfomeldungen_sichern", "@dokumentinfomeldungnr", r("dokumentinfomeldungnr"), "@dokumentid", DokumentIDBR, "@empfaenger", r("empfaengernr"), "@bemerkung", r("bemerkung"), "@meldungstext", r("meldungstext"), "@beistatus", r("beistatus"), "@aktiv", r("aktiv"), "@mitarbeiternr", MitarbeiterNr, "@mandant", MandantNr, "@typ", r("typ"))
        Next
        ' DokumentFunktionenbr stays Nothing when the document type does not allow function
        ' assignment, in which case no permission rows are saved.
        If Not DokumentFunktionenbr Is Nothing Then
            For Each r As DataRow In DokumentFunktionenbr.Rows
                Statushandling.Prozedur("dbo.SP_Dokumentfunktionen_Sichern", "@dokumentid", DokumentIDBR, "@dokumentfunktiongruppenr", r("dokumentfunktiongruppenr"), "@funktiongruppenr", r("funktionsgruppenr"), "@anzeigen", r("anzeigen"), "@bearbeiten", r("bearbeiten"), "@loeschen", r("loeschen"), "@abschliessen", r("abschliessen"), "@aktiv", r("aktiv"), "@mitarbeiternr", MitarbeiterNr, "@mandantnr", MandantNr)
            Next
        End If
    End Sub

    ''' <summary>Schreibt den Status (und den Verantwortlichen), wenn sie sich geändert haben, in die Statushistory des Dokuments.</summary>
    Private Function Status_History(ByVal statusnr As Long, ByVal dokumentid As String)
        ' Compares the current status and responsible selection with the baselines from loading
        ' and writes status history through Statushandling, setting w.send_statusmessage whenever
        ' something was written.
        Dim sHs As New Statushandling
        Dim aktuellerStatus As Integer
        ' Nothing is written when editing with unchanged responsible person and status and the
        ' first status entry selected.
        If saveverantwortlicher = mcbverantwortlich.SelectedValue And savestatus = mcbstatus.SelectedValue And CreateDocument = False And mcbstatus.SelectedIndex = 0 Then
            sHs.Dispose()
            Return Nothing
        End If
        ' When creating, the history starts with the status at index 0 under the current employee,
        ' then the chosen status is restored and written as a second entry if it is not index 0 or
        ' the responsible person differs from the baseline.
        If CreateDocument Then
            aktuellerStatus = mcbstatus.SelectedValue
            mcbstatus.SelectedIndex = 0
            sHs.insert_history_status(get_current_Status(dokumentid), dokumentid, MitarbeiterNr)
            ' Keeps the two history inserts half a second apart.
            System.Threading.Thread.Sleep(500)
            mcbstatus.SelectedValue = aktuellerStatus
            If mcbstatus.SelectedIndex <> 0 Or mcbverantwortlich.SelectedValue <> saveverantwortlicher Then
                sHs.insert_history_status(get_current_Status(dokumentid), dokumentid, mcbverantwortlich.SelectedValue)
            End If
            w.send_statusmessage = True
        Else
            ' When editing, a change of either status or responsible person writes one entry with
            ' the given statusnr, and savestatus moves to the new value so the same status is not
            ' compared as changed again.
            If mcbstatus.SelectedValue <> savestatus Or mcbverantwortlich.SelectedValue <> saveverantwortlicher Then
                sHs.insert_history_status(statusnr, dokumentid, mcbverantwortlich.SelectedValue)
                savestatus = mcbstatus.SelectedValue
                w.send_statusmessage = True
            End If
        End If
        sHs.Dispose()
        Return Nothing
    End Function
#End Region

End Class
