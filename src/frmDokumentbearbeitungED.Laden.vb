Imports System.Data.SqlClient

Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the WordLib before any load step runs, because both load paths store their snapshots
    ''' in it (save_stv, Save_Dokument, Save_Notizen and the other Save_ lists).
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        w = New WordLib
    End Sub

#Region "Properties"
    ''' <summary>
    ''' When True, the Load handler and DoNoEdit call bereiche_sperren once On_Load is back to
    ''' False, so the form opens read-only.
    ''' </summary>
    Public Property Dokument_Ist_Abgeschlossen() As Boolean
        Get
            Return m_dokument_ist_abgeschlossen
        End Get
        Set(ByVal Value As Boolean)
            m_dokument_ist_abgeschlossen = Value
        End Set
    End Property

    Public Property Dokumentinfobearbeiten() As Boolean
        Get
            Return m_dokumentinfobearbeiten
        End Get
        Set(ByVal Value As Boolean)
            m_dokumentinfobearbeiten = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled only in edit mode, from the first column of Generic_Select(11) with the leading space
    ''' of Str removed.
    ''' </summary>
    Public Property BarcodeID() As String
        Get
            Return m_barcodeid
        End Get
        Set(ByVal Value As String)
            m_barcodeid = Value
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

    Public Property CreateDocument() As Boolean
        Get
            Return m_createdocument
        End Get
        Set(ByVal Value As Boolean)
            m_createdocument = Value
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
    ''' Load_Defaults looks up the row whose profilnr equals Profilnr and reads unterschriftlinks
    ''' and unterschriftrechts from it.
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
    ''' Has no storage of its own. It reads and writes the DokumentID field, so setting it before
    ''' Show is what gives the edit path its document.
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
    ''' An empty string means no partner. Any other value is passed through CInt, so it must hold a
    ''' number.
    ''' </summary>
    Public Property Partnernr() As String
        Get
            Return m_Partnernr
        End Get
        Set(ByVal Value As String)
            m_Partnernr = Value
        End Set
    End Property
#End Region

    ''' <summary>Der Ladeteil von DoNoEdit: das Formular wird gefüllt, Weiter startet danach die Bearbeitung.</summary>
    Private Sub frmDokumentbearbeitungED_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The progress form is created first because Load_Defaults moves Bar1a from 30 to 80 and
        ' needs it to exist.
        progress = New frmProgress
        progress.Bar1a.Value = 10
        progress.Info.Text = "Vorbereitung Dokumenterstellung"
        progress.Show()
        progress.Refresh()
        On_Load = True
        w.save_stv = stv
        TabControl2.Enabled = True
        If CreateDocument Then
            Formular_Laden_Create_Document()
            If Partnernr <> "" Then
                ' A refused permission shows message 30 and closes the form. The handler still
                ' runs to its end, including the Interessent check and load_Mitarbeiter.
                If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, CInt(Partnernr), "", 2, 0, 0, 0) Then
                    Dim pp As New FrmPartnersuche
                    pp.Dokumenterstellen = True
                    pp.Dokumenttypnrnr = Dokumenttypnr
                    pp.Partner_Suche(Partnernr, 1)
                    txtPartnerInhaber.Text = Str(pp.PartnerNr) & " " & pp.PartnerKurzbezeichnnung
                    txtPartnerInhaberNr.Text = pp.PartnerNr
                    txtPartnerZusteller.Text = get_partnerzusteller(pp.PartnerNr)
                    VIBeachten = pp.VIBeachten
                    pp.Dispose()
                    Banklagernd_Check()
                Else
                    MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                    Me.Close()
                End If
            End If
            ' Val of an empty field is 0, so with no partner the type lookup is made for partner
            ' 0.
            If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                cbKube.SelectedValue = MitarbeiterNr
            End If
            cbmoeglicheStati.Visible = False
            cbsave.Visible = False
        Else
            ' The edit path takes Partnernr, Dokumenttypnr and DokumentID from the stored
            ' document, so the caller only has to supply EditDokumentid.
            Formular_laden_Edit_Document()
            Dim ds_id As DataTable = Generic_Select(11)
            If ds_id.Rows.Count > 0 Then
                BarcodeID = LTrim(Str(ds_id.Rows(0).Item(0)))
            End If
            ds_id.Dispose()
            cbmoeglicheStati.Visible = True
        End If
        cdokumentwerteanzeigen.Visible = False
        ' Runs in both modes after Partnernr is known, either from the caller or from the stored
        ' document.
        check_other_adresses(Partnernr)
        On_Load = False
        If Dokument_Ist_Abgeschlossen = True Then
            bereiche_sperren()
        End If
        PicVIBeachten.Visible = VIBeachten
        LabelVIBeachten.Visible = VIBeachten
        If Partnernr <> "" Then
            If Not DivFnkt.Check_Versandfahigkeit(CInt(Partnernr)) Then
                MyMsg.show_standardmessage(50102, MsgBoxStyle.Exclamation)
            End If
        End If
        ' Runs after Notizlist has been bound by the load steps, because it attaches the Mutierer
        ' dropdown to that grid's column.
        load_Mitarbeiter()
        progress.Close()
        progress.Dispose()
    End Sub

    Private Sub Formular_Laden_Create_Document()
        NewDokumentID = DivFnkt.Generate_Key
        Load_Defaults()
        w.save_historystatus = 0
    End Sub

    ''' <summary>
    ''' Load_Defaults first sets every control to the document type's defaults. The lines after it
    ''' then overwrite them with the stored values, for example Bezeichnung, the delivery address
    ''' and both Zustaendig radio buttons. The three fields set just before Load_Defaults must stay
    ''' above that call, because it reads Dokumenttypnr and its queries use DokumentID.
    ''' </summary>
    Private Sub Formular_laden_Edit_Document()
        Dim dok As New edokadb.clsDokument
        dok.cpMainConnectionProvider = conn
        conn.OpenConnection()
        dok.sDokumentid = New SqlTypes.SqlString(EditDokumentid)
        w.Save_Dokument = dok.SelectOne()
        NewDokumentID = EditDokumentid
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
        ' Or evaluates all three parts. For example, iAZEPL00 = 2 alone makes VIBeachten True even
        ' when sCDVIG00 is not "Y" and bCDVSA00 is False.
        VIBeachten = part.sCDVIG00.Value = "Y" Or part.iAZEPL00.Value > 1 Or part.bCDVSA00.Value
        part.Dispose()

        mcbpostzustellung.SelectedValue = dok.iPostzustellung.Value
        ' bZustaendig_kube decides whether the stored iZustaendiger is shown in the KuBe combo or
        ' in the Zust combo.
        If dok.bZustaendig_kube.Value Then
            mcbkube.SelectedValue = dok.iZustaendiger.Value
        Else
            mcbzust.SelectedValue = dok.iZustaendiger.Value
        End If
        ii = dok.iVerantwortlich.Value
        mcbverantwortlich.SelectedValue = ii
        saveverantwortlicher = ii
        savestatus = dok.iStatusnr.Value
        mcbstatus.SelectedValue = savestatus
        mcbunterschriftlinks.SelectedValue = dok.iUnterschriftlinks.Value
        mcbunterschriftrechts.SelectedValue = dok.iUnterschriftrechts.Value
        cGesperrt.Checked = dok.bGesperrt.Value
        txtBemerkung.Text = dok.sBemerkung.Value
        txtBezeichnung.Text = dok.sBezeichnung.Value
        rbZustaendigKube.Checked = dok.bZustaendig_kube.Value
        cvertraulich.Checked = dok.bVertraulich.Value
        txtZustelladresse.Text = dok.sZustelladresse.Value
        txtAnredeZusteller.Text = dok.sAnredezustelladresse.Value
        RBZustaendigZustaendiger.Checked = Not (dok.bZustaendig_kube.Value)
        ' Must be set before refresh_team, because Generic_Select(7) picks its team filter by
        ' comparing teamzustaendig with MitarbeiterNr.
        teamzustaendig = dok.iZustaendiger.Value
        refresh_team()
        Dokumentdaten_Anzeigen(dok, mcbteam, DateTimePicker1, DateTimePicker3, DateTimePicker2)
        dok.Dispose()

        ' Two separate calls give two separate tables. Edits in the bound Notizen table therefore
        ' leave w.Save_Notizen as it was loaded.
        Notizen = Dokument_Laden("dbo.SP_Dokument_Notizen_select", -1)
        w.Save_Notizen = Dokument_Laden("dbo.SP_Dokument_Notizen_select", -1)
        Notizlist.DataSource = Notizen
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")

        w.Save_Dokumentwerte = Generic_Select(10)
        ' Removes the value table that Load_Defaults filled with @CreateNew 1 and puts the stored
        ' values (@CreateNew 0) in its place. DoNoEdit's required-field check reads
        ' DataSet1.Tables(0), so it sees this table.
        DataSet1.Clear()
        DataSet1.Tables.Clear()
        DataSet1.Tables.Add(DokumentwertListe_laden())
        DokWertList.DataSource = DataSet1
        DokWertList.DataMember = DataSet1.Tables(0).TableName
        Dokumentwerte_Anzeigen(DokWertList)
        conn.CloseConnection(True)

        w.Save_ColdIndex = Generic_Select(9)
        Dim historystatus As DataTable = Generic_Select(12)
        ' The history query must return at least one row. An empty result throws here.
        w.save_historystatus = historystatus.Rows(0).Item(0)
        historystatus.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by both modes. It reads the document type once and uses its flags to set which
    ''' controls are enabled and visible. It creates every MultiComboBox, loads the lists with a
    ''' bound table and, for most of them, a separate snapshot in w, and selects default values.
    ''' </summary>
    Private Sub Load_Defaults()
        SqlConnection1.ConnectionString = sConnectionString
        Dim dokumenttyp As New edokadb.clsDokumenttyp
        dokumenttyp.cpMainConnectionProvider = conn
        dokumenttyp.iDokumenttypnr = New SqlTypes.SqlInt32(Dokumenttypnr)
        dokumenttyp.SelectOne()
        ' When functions can be assigned, Dokumentfunktionen_Aktivieren handles them. Otherwise
        ' only the current assignment is kept in w and the panel is hidden.
        If dokumenttyp.bFunktionen_zuweisen.Value = True Then
            Dokumentfunktionen_Aktivieren()
        Else
            w.Save_DokumentFunktionen = Generic_Select(6)
            pnlBerechtigungen.Visible = False
        End If
        progress.Bar1a.Value = 30
        progress.Refresh()
        ' Creating checks permission level 2 and editing checks level 3. Without the permission,
        ' the confidential box is unchecked and hidden.
        Dim recht As Integer = 3
        If CreateDocument Then recht = 2
        If DivFnkt.Ist_Berechtigt(dokumenttyp.iDokumenttypnr.Value, MitarbeiterNr, 0, 0, recht, 0, 0, 1) = True Then
            cvertraulich.Visible = True
            Label18.Visible = True
            cvertraulich.Checked = dokumenttyp.bVertrauliches_dokument.Value
        Else
            cvertraulich.Checked = False
            cvertraulich.Visible = False
            Label18.Visible = False
        End If
        txtBezeichnung.Text = dokumenttyp.sBezeichnung.Value

        ' Always filled with an empty id and @CreateNew 1, so the grid first shows the type's
        ' empty value list. Edit mode replaces it afterwards.
        SqlDataAdapter1.SelectCommand.Parameters("@Dokumentid").Value = ""
        SqlDataAdapter1.SelectCommand.Parameters("@Dokumenttypnr").Value = Dokumenttypnr
        SqlDataAdapter1.SelectCommand.Parameters("@CreateNew").Value = 1
        SqlDataAdapter1.Fill(DataSet1)
        DokWertList.DataSource = DataSet1
        DokWertList.DataMember = DataSet1.Tables(0).TableName
        Dokumentwerte_Anzeigen(DokWertList)
        progress.Bar1a.Value = 40
        progress.Refresh()

        mcbstatus = New MultiComboBox(cbdokumentstatus)
        mcbstatus.CheckNullValue = True
        mcbstatus.NullValueMessage = MyTxt.gettext(18)
        mcbstatus.DisplayColumnName = "Bezeichnung"
        mcbstatus.ValueColumnName = "dokumentstatusnr"
        mcbstatus.Fill_Data(Generic_Select(2), False)

        ' Generic_Select(8) reads the partner from txtPartnerInhaberNr. Both load paths fill that
        ' field only after Load_Defaults returns.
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
        ' CheckNullValue is set after Fill_Data here, while the status, KuBe and team combos set
        ' it before filling.
        mcbpostzustellung.CheckNullValue = False
        progress.Bar1a.Value = 50
        progress.Refresh()

        mcbzust = New MultiComboBox(cbzust)
        mcbzust.DisplayColumnName = "name"
        mcbzust.ValueColumnName = "mitarbeiternr"
        mcbzust.Fill_Data(Generic_Select(3), False)
        ' The Zust combo defaults to the current employee.
        mcbzust.SelectedValue = MitarbeiterNr

        ' The last row with a matching profilnr wins. With profiles 5 and 7 and Profilnr 7,
        ' CurrentProfil becomes 1. With no match, CurrentProfil keeps the value it already had.
        For i = 0 To Profile.Rows.Count - 1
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
        ' The signature combos stay selectable only where the document type allows a left or right
        ' signature.
        mcbunterschriftlinks.Enabled = dokumenttyp.bUnterschrift_links.Value
        mcbunterschriftrechts.Enabled = dokumenttyp.bUnterschrift_rechts.Value
        progress.Bar1a.Value = 60
        progress.Refresh()

        mcbverantwortlich = New MultiComboBox(cbVerantwortlich)
        mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        mcbverantwortlich.ValueColumnName = "mitarbeiternr"
        ' The same fill method that btnPartnerInhaber calls after it changes the partner.
        FillMcbVerantwortlich()
        rbZustaendigKube.Checked = False
        RBZustaendigZustaendiger.Checked = True
        txtZustelladresse.Text = ""
        zu_retournieren = dokumenttyp.bZu_retournieren.Value
        ErsetzenMoeglich = dokumenttyp.bCold_ersetzen.Value
        ' Bezeichnung can be edited only when the type's bBezeichnungmut flag is set.
        txtBezeichnung.ReadOnly = Not dokumenttyp.bBezeichnungmut.Value
        dokumenttyp.Dispose()
        progress.Bar1a.Value = 70
        progress.Refresh()

        Dokumentersetzen = Dokument_Laden("dbo.sp_dokumentersetzen_select", -1)
        w.save_dokumentersetzen = Dokument_Laden("dbo.sp_dokumentersetzen_select", -1)
        ColdList.DataSource = Dokumentersetzen
        ColdList.Columns("aktiv").FilterText = True
        ColdList.FilterBar = False
        DivFnkt.SpaltenTitel_Aktualisieren(ColdList, Dokumentersetzen, "dokumentersetzen")

        ' No snapshot is taken of the notes here. The edit path reloads them and stores
        ' w.Save_Notizen.
        Notizen = Dokument_Laden("dbo.SP_Dokument_Notizen_select", -1)
        Notizlist.DataSource = Notizen
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")

        Dokumentzuorndungen = Dokument_Laden("dbo.SP_Dokumentzuordnungen_select", -1)
        w.Save_Dokumentzuordnungen = Dokument_Laden("dbo.SP_Dokumentzuordnungen_select", -1)
        ZuordnungList.DataSource = Dokumentzuorndungen
        DivFnkt.SpaltenTitel_Aktualisieren(ZuordnungList, Dokumentzuorndungen, "dokumentzuordnungen")
        ZuordnungList.Columns("aktiv").FilterText = True
        ZuordnungList.FilterBar = False
        Zuordnungen_Anzeigen(ZuordnungList)
        progress.Bar1a.Value = 80
        progress.Refresh()

        InfoMeldungList.FetchRowStyles = True
        ' Dokument_Laden sends @dokumenttypnr for any value of 0 or more. So creating sends the
        ' real type number, and editing sends @dokumenttypnr = 0 rather than leaving it out as -1
        ' does.
        If CreateDocument Then
            DokumentInfoMeldungen = Dokument_Laden("dbo.SP_Dokumentinfomeldung_select", Dokumenttypnr)
            w.Save_Dokumentinfomeldungen = Dokument_Laden("dbo.SP_Dokumentinfomeldung_select", Dokumenttypnr)
        Else
            DokumentInfoMeldungen = Dokument_Laden("dbo.SP_Dokumentinfomeldung_select", 0)
            w.Save_Dokumentinfomeldungen = Dokument_Laden("dbo.SP_Dokumentinfomeldung_select", 0)
        End If
        InfoMeldungList.DataSource = DokumentInfoMeldungen
        InfoMeldungList.Columns("aktiv").FilterText = True
        DivFnkt.SpaltenTitel_Aktualisieren(InfoMeldungList, DokumentInfoMeldungen, "Dokumentinfomeldung")

        mcbteam = New MultiComboBox(cbteam)
        mcbteam.CheckNullValue = True
        mcbteam.NullValueMessage = MyTxt.gettext(18)
        mcbteam.DisplayColumnName = "bezeichnung"
        mcbteam.ValueColumnName = "teamnr"
        ' In edit mode the team list is loaded here with the earlier teamzustaendig, and again
        ' after teamzustaendig is taken from the document.
        refresh_team()
        If mcbteam.Items.Count > 0 Then mcbteam.SelectedIndex = 0
        ' With more than one status, the second entry becomes the default. firststatus and
        ' savestatus both start from the selected value.
        If mcbstatus.Items.Count > 1 Then mcbstatus.SelectedIndex = 1
        savestatus = mcbstatus.SelectedValue
        firststatus = savestatus
        saveverantwortlicher = MitarbeiterNr

        ' Only the bezeichnung of each possible next status goes into cbmoeglicheStati. The full
        ' rows stay in moeglichestati.
        moeglichestati = Generic_Select(15)
        cbmoeglicheStati.Items.Clear()
        funktionsliste = ""
        For i = 0 To moeglichestati.Rows.Count - 1
            cbmoeglicheStati.Items.Add(moeglichestati.Rows(i).Item("bezeichnung"))
        Next
    End Sub

    ''' <summary>Liest eine Liste des Dokuments (beim Erstellen die leere Vorgabe); mit dokumenttypnr >= 0 wird auch @dokumenttypnr gesendet.</summary>
    Private Function Dokument_Laden(ByVal procname As String, ByVal dokumenttypnr As Integer) As DataTable
        ' Any failure is rethrown with the procedure name and the inner exception. Command and
        ' adapter are disposed either way, and the caller owns the returned table.
        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        cmd.CommandText = procname
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        Try
            If CreateDocument Then
                cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
            Else
                cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
            End If
            If dokumenttypnr >= 0 Then
                cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            End If
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    Private Function DokumentwertListe_laden() As DataTable
        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        cmd.CommandText = "dbo.SP_Dokumentbearbeitung_Dokumentwerte"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        Try
            cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
            cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
            cmd.Parameters.Add(New SqlParameter("@CreateNew", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Only Banklagernd_Check sets it, and only to True.
    ''' </summary>
    Private Use_BL_Status As Boolean

    ''' <summary>
    ''' Callers must set both txtPartnerInhaberNr and Partnernr first. check_banklagernd reads the
    ''' text field, while the dialog is built from CInt(Partnernr). Only results 1 and 2 continue,
    ''' and only for customer documents that are not internal. The dialog opens with the dossier
    ''' option chosen, and if it is still chosen on close, Use_BL_Status is set. Any exception from
    ''' the dialog is swallowed.
    ''' </summary>
    Private Sub Banklagernd_Check()
        Dim lagernd As Integer = check_banklagernd()
        If lagernd <> 1 And lagernd <> 2 Then Exit Sub
        Dim dokt As New edokadb.clsDokumenttyp
        dokt.cpMainConnectionProvider = conn
        dokt.iDokumenttypnr = New SqlTypes.SqlInt32(Dokumenttypnr)
        dokt.SelectOne()
        ' For example, bKundenDokument True and bIntern False give True. Any internal type gives
        ' False.
        Dim kundendokument As Boolean = dokt.bKundenDokument.Value And Not dokt.bIntern.Value
        dokt.Dispose()
        If Not kundendokument Then Exit Sub
        Try
            Dim bl As New frmBanklagerndverarbeitung(CInt(Partnernr), True)
            bl.rbbckbldossier.Checked = True
            bl.rbbckversand.Checked = False
            bl.ShowDialog()
            If bl.rbbckbldossier.Checked Then
                Use_BL_Status = True
            End If
            bl.Dispose()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Disables both the raw combos and their MultiComboBox wrappers. mcbverantwortlich and
    ''' mcbstatus must already exist, which Load_Defaults ensures on both load paths.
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
        cdokumentwerteanzeigen.Visible = False
    End Sub

End Class
