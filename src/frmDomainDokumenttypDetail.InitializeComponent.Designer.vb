Partial Class frmDomainDokumenttypDetail
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MnuDokZuordnungauheben = New System.Windows.Forms.MenuItem
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu
        Me.BeschrausOV = New System.Windows.Forms.MenuItem
        Me.ContextMenu4 = New System.Windows.Forms.ContextMenu
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.Dokumenttypnr = New System.Windows.Forms.Label
        Me.Grp1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxTBezeichnung = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxTBeschreibung = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbOfficeVorlage = New System.Windows.Forms.ComboBox
        Me.btnSelOfficeVorlage = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.cbOwner = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cbFachverantwortung = New System.Windows.Forms.ComboBox
        Me.txtFachverantwortung = New System.Windows.Forms.TextBox
        Me.cAktiv = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cDokumentwirderstellt = New System.Windows.Forms.CheckBox
        Me.cWirdImportiert = New System.Windows.Forms.CheckBox
        Me.CDokumentwirdretourniert = New System.Windows.Forms.CheckBox
        Me.cbedingtretournierbar = New System.Windows.Forms.CheckBox
        Me.cAMSDokument = New System.Windows.Forms.CheckBox
        Me.cHostDokument = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txthostdokumenttyp = New System.Windows.Forms.TextBox
        Me.celdokimport = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cbprozesserstellung = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cbprozessverwendung = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.cbbedingteretournierung = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.cbtagebedr = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cUnterschriftlinks = New System.Windows.Forms.CheckBox
        Me.cUnterschriftrechts = New System.Windows.Forms.CheckBox
        Me.cVertraulich = New System.Windows.Forms.CheckBox
        Me.cNichtgeloescht = New System.Windows.Forms.CheckBox
        Me.cStatusMutation = New System.Windows.Forms.CheckBox
        Me.CDokumentersetzen = New System.Windows.Forms.CheckBox
        Me.cEmailVersand = New System.Windows.Forms.CheckBox
        Me.cFunktion_zuweisen = New System.Windows.Forms.CheckBox
        Me.cidvnative = New System.Windows.Forms.CheckBox
        Me.cbVertrag = New System.Windows.Forms.CheckBox
        Me.cbezmut = New System.Windows.Forms.CheckBox
        Me.cbAnzeige = New System.Windows.Forms.CheckBox
        Me.cintern = New System.Windows.Forms.CheckBox
        Me.cbKDE = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cZuVercolden = New System.Windows.Forms.CheckBox
        Me.cZuRetournieren = New System.Windows.Forms.CheckBox
        Me.cEingangErsetztAusgang = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbDokartAusgang = New System.Windows.Forms.ComboBox
        Me.btnSelDokumentartAusgang = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbDokartEingang = New System.Windows.Forms.ComboBox
        Me.btnSelDokumentartEingang = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbColdFolder = New System.Windows.Forms.ComboBox
        Me.btnSelColdfolder = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbArchiv = New System.Windows.Forms.ComboBox
        Me.btnSelPhysischeAblage = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.cbobnr = New System.Windows.Forms.ComboBox
        Me.btnselobnr = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbBearbeitungszeit = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbMonierung = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cbAbschluss = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbInEdokaDB = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbAufbewahrungelektronisch = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbAufbewahrungphysisch = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabStruktur = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RBKundendossier = New System.Windows.Forms.RadioButton
        Me.TxtDokumentartKundendossier = New System.Windows.Forms.TextBox
        Me.RBErstellung = New System.Windows.Forms.RadioButton
        Me.TxtDokumentartErstellung = New System.Windows.Forms.TextBox
        Me.RBHost = New System.Windows.Forms.RadioButton
        Me.TxtDokumentartHost = New System.Windows.Forms.TextBox
        Me.RBEingang = New System.Windows.Forms.RadioButton
        Me.TxTDokumentartRetournierung = New System.Windows.Forms.TextBox
        Me.RBGesamt = New System.Windows.Forms.RadioButton
        Me.TxtDokumentartGesamt = New System.Windows.Forms.TextBox
        Me.RBEinzeldokumente = New System.Windows.Forms.RadioButton
        Me.txtDokumentartEinzeldokument = New System.Windows.Forms.TextBox
        Me.TVStruktur = New System.Windows.Forms.TreeView
        Me.TabStatusreihenfolge = New System.Windows.Forms.TabPage
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.cbStatustyp = New System.Windows.Forms.ComboBox
        Me.rbDokStatusStandard = New System.Windows.Forms.RadioButton
        Me.txtDokumentstatus = New System.Windows.Forms.TextBox
        Me.rbEtikette = New System.Windows.Forms.RadioButton
        Me.txtDokumentstatus_barcode = New System.Windows.Forms.TextBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.Statuslist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.InfomeldungList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.DokumentstatusRolle_Liste = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.btnNeueRolle = New System.Windows.Forms.Button
        Me.BtnSaveRollen = New System.Windows.Forms.Button
        Me.TabDokumentfelder = New System.Windows.Forms.TabPage
        Me.pnlVorlagenfeld = New System.Windows.Forms.Panel
        Me.vorlagenfeldlist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.vorlagenfeldbezeichnunglist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Label25 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.btnVorlagenfeld = New System.Windows.Forms.Button
        Me.BtnStandard = New System.Windows.Forms.Button
        Me.btnsavevorlagenfeldlist = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.BtnHelp = New System.Windows.Forms.Button
        Me.TbSerienbrief = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.cbsb = New System.Windows.Forms.CheckBox
        Me.cbsbnur = New System.Windows.Forms.CheckBox
        Me.cbsbedituser = New System.Windows.Forms.CheckBox
        Me.cbsbimport = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Aufhebungliste = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.indexmutationliste = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter2 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand2 = New System.Data.SqlClient.SqlCommand
        Me.SqlInsertCommand2 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand2 = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand2 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter3 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand3 = New System.Data.SqlClient.SqlCommand
        Me.SQLUpdateCommand3 = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand3 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter5 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand5 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand4 = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand4 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter6 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlSelectCommand6 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand5 = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand5 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand = New System.Data.SqlClient.SqlCommand
        Me.DataSet1 = New System.Data.DataSet
        Me.DataSet2 = New System.Data.DataSet
        Me.DataSet3 = New System.Data.DataSet
        Me.DataSet5 = New System.Data.DataSet
        Me.DataSet6 = New System.Data.DataSet
        CType(Me.Statuslist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfomeldungList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DokumentstatusRolle_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vorlagenfeldlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vorlagenfeldbezeichnunglist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Aufhebungliste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.indexmutationliste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Grp1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabStruktur.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabStatusreihenfolge.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabDokumentfelder.SuspendLayout()
        Me.pnlVorlagenfeld.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TbSerienbrief.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(80, 22)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(1000, 28)
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Text = "Schliessen"
        Me.ToolBarButton1.ToolTipText = "Fenster schliessen"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Text = "Speichern"
        Me.ToolBarButton2.ToolTipText = "Dokumenttyp speichern"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Vorlagenfeld hinzufügen"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Vorlagenfeld entfernen"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuDokZuordnungauheben})
        '
        'MnuDokZuordnungauheben
        '
        Me.MnuDokZuordnungauheben.Index = 0
        Me.MnuDokZuordnungauheben.Text = "Zuordnung aufheben"
        '
        'ContextMenu3
        '
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.BeschrausOV})
        '
        'BeschrausOV
        '
        Me.BeschrausOV.Index = 0
        Me.BeschrausOV.Text = "Beschreibung aus Office-Vorlage übernehmen"
        '
        'ContextMenu4
        '
        Me.ContextMenu4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8})
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Text = "Info-Empfänger hinzufügen"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "Info-Empfänger entfernen"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.Grp1)
        Me.Panel1.Controls.Add(Me.Dokumenttypnr)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Size = New System.Drawing.Size(1000, 380)
        Me.Panel1.Name = "Panel1"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 6)
        Me.Label29.Size = New System.Drawing.Size(90, 16)
        Me.Label29.Text = "Dokumenttyp-Nr."
        Me.Label29.Name = "Label29"
        '
        'Dokumenttypnr
        '
        Me.Dokumenttypnr.Location = New System.Drawing.Point(100, 6)
        Me.Dokumenttypnr.Size = New System.Drawing.Size(100, 16)
        Me.Dokumenttypnr.Text = "0"
        Me.Dokumenttypnr.Name = "Dokumenttypnr"
        '
        'Grp1
        '
        Me.Grp1.Controls.Add(Me.cAktiv)
        Me.Grp1.Controls.Add(Me.txtFachverantwortung)
        Me.Grp1.Controls.Add(Me.cbFachverantwortung)
        Me.Grp1.Controls.Add(Me.Label34)
        Me.Grp1.Controls.Add(Me.cbOwner)
        Me.Grp1.Controls.Add(Me.Label26)
        Me.Grp1.Controls.Add(Me.btnSelOfficeVorlage)
        Me.Grp1.Controls.Add(Me.cbOfficeVorlage)
        Me.Grp1.Controls.Add(Me.Label3)
        Me.Grp1.Controls.Add(Me.TxTBeschreibung)
        Me.Grp1.Controls.Add(Me.Label2)
        Me.Grp1.Controls.Add(Me.TxTBezeichnung)
        Me.Grp1.Controls.Add(Me.Label1)
        Me.Grp1.Location = New System.Drawing.Point(8, 24)
        Me.Grp1.Size = New System.Drawing.Size(480, 164)
        Me.Grp1.Text = "Allgemein"
        Me.Grp1.Name = "Grp1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.Text = "Bezeichnung"
        Me.Label1.Name = "Label1"
        '
        'TxTBezeichnung
        '
        Me.TxTBezeichnung.Location = New System.Drawing.Point(110, 18)
        Me.TxTBezeichnung.Size = New System.Drawing.Size(360, 20)
        Me.TxTBezeichnung.Name = "TxTBezeichnung"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 44)
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "Beschreibung"
        Me.Label2.Name = "Label2"
        '
        'TxTBeschreibung
        '
        Me.TxTBeschreibung.Location = New System.Drawing.Point(110, 42)
        Me.TxTBeschreibung.Size = New System.Drawing.Size(360, 20)
        Me.TxTBeschreibung.Name = "TxTBeschreibung"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 68)
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "Office-Vorlage"
        Me.Label3.Name = "Label3"
        '
        'cbOfficeVorlage
        '
        Me.cbOfficeVorlage.ContextMenu = Me.ContextMenu3
        Me.cbOfficeVorlage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOfficeVorlage.Location = New System.Drawing.Point(110, 66)
        Me.cbOfficeVorlage.Size = New System.Drawing.Size(330, 21)
        Me.cbOfficeVorlage.Name = "cbOfficeVorlage"
        '
        'btnSelOfficeVorlage
        '
        Me.btnSelOfficeVorlage.Location = New System.Drawing.Point(444, 65)
        Me.btnSelOfficeVorlage.Size = New System.Drawing.Size(26, 22)
        Me.btnSelOfficeVorlage.Text = "..."
        Me.btnSelOfficeVorlage.Name = "btnSelOfficeVorlage"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 92)
        Me.Label26.Size = New System.Drawing.Size(100, 16)
        Me.Label26.Text = "Owner"
        Me.Label26.Name = "Label26"
        '
        'cbOwner
        '
        Me.cbOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOwner.Location = New System.Drawing.Point(110, 90)
        Me.cbOwner.Size = New System.Drawing.Size(360, 21)
        Me.cbOwner.Name = "cbOwner"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 116)
        Me.Label34.Size = New System.Drawing.Size(100, 16)
        Me.Label34.Text = "Fachverantwortung"
        Me.Label34.Name = "Label34"
        '
        'cbFachverantwortung
        '
        Me.cbFachverantwortung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFachverantwortung.Location = New System.Drawing.Point(110, 114)
        Me.cbFachverantwortung.Size = New System.Drawing.Size(200, 21)
        Me.cbFachverantwortung.Name = "cbFachverantwortung"
        '
        'txtFachverantwortung
        '
        Me.txtFachverantwortung.Location = New System.Drawing.Point(314, 114)
        Me.txtFachverantwortung.Size = New System.Drawing.Size(156, 20)
        Me.txtFachverantwortung.Name = "txtFachverantwortung"
        '
        'cAktiv
        '
        Me.cAktiv.Location = New System.Drawing.Point(110, 138)
        Me.cAktiv.Size = New System.Drawing.Size(120, 20)
        Me.cAktiv.Text = "Aktiv"
        Me.cAktiv.Name = "cAktiv"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.celdokimport)
        Me.GroupBox5.Controls.Add(Me.txthostdokumenttyp)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.cHostDokument)
        Me.GroupBox5.Controls.Add(Me.cAMSDokument)
        Me.GroupBox5.Controls.Add(Me.cbedingtretournierbar)
        Me.GroupBox5.Controls.Add(Me.CDokumentwirdretourniert)
        Me.GroupBox5.Controls.Add(Me.cWirdImportiert)
        Me.GroupBox5.Controls.Add(Me.cDokumentwirderstellt)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 192)
        Me.GroupBox5.Size = New System.Drawing.Size(480, 108)
        Me.GroupBox5.Text = "Dokument"
        Me.GroupBox5.Name = "GroupBox5"
        '
        'cDokumentwirderstellt
        '
        Me.cDokumentwirderstellt.Location = New System.Drawing.Point(8, 16)
        Me.cDokumentwirderstellt.Size = New System.Drawing.Size(200, 20)
        Me.cDokumentwirderstellt.Text = "Dokument wird erstellt"
        Me.cDokumentwirderstellt.Name = "cDokumentwirderstellt"
        '
        'cWirdImportiert
        '
        Me.cWirdImportiert.Location = New System.Drawing.Point(8, 36)
        Me.cWirdImportiert.Size = New System.Drawing.Size(200, 20)
        Me.cWirdImportiert.Text = "Dokument wird importiert"
        Me.cWirdImportiert.Name = "cWirdImportiert"
        '
        'CDokumentwirdretourniert
        '
        Me.CDokumentwirdretourniert.Location = New System.Drawing.Point(8, 56)
        Me.CDokumentwirdretourniert.Size = New System.Drawing.Size(200, 20)
        Me.CDokumentwirdretourniert.Text = "Dokument wird retourniert"
        Me.CDokumentwirdretourniert.Name = "CDokumentwirdretourniert"
        '
        'cbedingtretournierbar
        '
        Me.cbedingtretournierbar.Location = New System.Drawing.Point(8, 76)
        Me.cbedingtretournierbar.Size = New System.Drawing.Size(200, 20)
        Me.cbedingtretournierbar.Text = "Bedingt retournierbar"
        Me.cbedingtretournierbar.Name = "cbedingtretournierbar"
        '
        'cAMSDokument
        '
        Me.cAMSDokument.Location = New System.Drawing.Point(240, 16)
        Me.cAMSDokument.Size = New System.Drawing.Size(200, 20)
        Me.cAMSDokument.Text = "AMS-Dokument"
        Me.cAMSDokument.Name = "cAMSDokument"
        '
        'cHostDokument
        '
        Me.cHostDokument.Location = New System.Drawing.Point(240, 36)
        Me.cHostDokument.Size = New System.Drawing.Size(110, 20)
        Me.cHostDokument.Text = "Host-Dokument"
        Me.cHostDokument.Name = "cHostDokument"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(240, 58)
        Me.Label23.Size = New System.Drawing.Size(100, 16)
        Me.Label23.Text = "Host-Dokumenttyp"
        Me.Label23.Name = "Label23"
        '
        'txthostdokumenttyp
        '
        Me.txthostdokumenttyp.Location = New System.Drawing.Point(350, 56)
        Me.txthostdokumenttyp.Size = New System.Drawing.Size(120, 20)
        Me.txthostdokumenttyp.Name = "txthostdokumenttyp"
        '
        'celdokimport
        '
        Me.celdokimport.Location = New System.Drawing.Point(240, 78)
        Me.celdokimport.Size = New System.Drawing.Size(220, 20)
        Me.celdokimport.Text = "Elektronischer Import"
        Me.celdokimport.Name = "celdokimport"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.cbtagebedr)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.cbbedingteretournierung)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.cbprozessverwendung)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.cbprozesserstellung)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 304)
        Me.GroupBox4.Size = New System.Drawing.Size(480, 72)
        Me.GroupBox4.Text = "Prozesse / bedingte Retournierung"
        Me.GroupBox4.Name = "GroupBox4"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 20)
        Me.Label21.Size = New System.Drawing.Size(70, 16)
        Me.Label21.Text = "Erstellung"
        Me.Label21.Name = "Label21"
        '
        'cbprozesserstellung
        '
        Me.cbprozesserstellung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbprozesserstellung.Location = New System.Drawing.Point(80, 18)
        Me.cbprozesserstellung.Size = New System.Drawing.Size(150, 21)
        Me.cbprozesserstellung.Name = "cbprozesserstellung"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(240, 20)
        Me.Label22.Size = New System.Drawing.Size(70, 16)
        Me.Label22.Text = "Verwendung"
        Me.Label22.Name = "Label22"
        '
        'cbprozessverwendung
        '
        Me.cbprozessverwendung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbprozessverwendung.Location = New System.Drawing.Point(312, 18)
        Me.cbprozessverwendung.Size = New System.Drawing.Size(158, 21)
        Me.cbprozessverwendung.Name = "cbprozessverwendung"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 46)
        Me.Label31.Size = New System.Drawing.Size(70, 16)
        Me.Label31.Text = "Retour zu"
        Me.Label31.Name = "Label31"
        '
        'cbbedingteretournierung
        '
        Me.cbbedingteretournierung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbedingteretournierung.Location = New System.Drawing.Point(80, 44)
        Me.cbbedingteretournierung.Size = New System.Drawing.Size(230, 21)
        Me.cbbedingteretournierung.Name = "cbbedingteretournierung"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(320, 46)
        Me.Label32.Size = New System.Drawing.Size(50, 16)
        Me.Label32.Text = "nach"
        Me.Label32.Name = "Label32"
        '
        'cbtagebedr
        '
        Me.cbtagebedr.Location = New System.Drawing.Point(372, 44)
        Me.cbtagebedr.Size = New System.Drawing.Size(56, 21)
        Me.cbtagebedr.Name = "cbtagebedr"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(432, 46)
        Me.Label30.Size = New System.Drawing.Size(40, 16)
        Me.Label30.Text = "Tagen"
        Me.Label30.Name = "Label30"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbKDE)
        Me.GroupBox2.Controls.Add(Me.cintern)
        Me.GroupBox2.Controls.Add(Me.cbAnzeige)
        Me.GroupBox2.Controls.Add(Me.cbezmut)
        Me.GroupBox2.Controls.Add(Me.cbVertrag)
        Me.GroupBox2.Controls.Add(Me.cidvnative)
        Me.GroupBox2.Controls.Add(Me.cFunktion_zuweisen)
        Me.GroupBox2.Controls.Add(Me.cEmailVersand)
        Me.GroupBox2.Controls.Add(Me.CDokumentersetzen)
        Me.GroupBox2.Controls.Add(Me.cStatusMutation)
        Me.GroupBox2.Controls.Add(Me.cNichtgeloescht)
        Me.GroupBox2.Controls.Add(Me.cVertraulich)
        Me.GroupBox2.Controls.Add(Me.cUnterschriftrechts)
        Me.GroupBox2.Controls.Add(Me.cUnterschriftlinks)
        Me.GroupBox2.Location = New System.Drawing.Point(496, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(240, 372)
        Me.GroupBox2.Text = "Optionen"
        Me.GroupBox2.Name = "GroupBox2"
        '
        'cUnterschriftlinks
        '
        Me.cUnterschriftlinks.Location = New System.Drawing.Point(8, 18)
        Me.cUnterschriftlinks.Size = New System.Drawing.Size(224, 20)
        Me.cUnterschriftlinks.Text = "Unterschrift links"
        Me.cUnterschriftlinks.Name = "cUnterschriftlinks"
        '
        'cUnterschriftrechts
        '
        Me.cUnterschriftrechts.Location = New System.Drawing.Point(8, 40)
        Me.cUnterschriftrechts.Size = New System.Drawing.Size(224, 20)
        Me.cUnterschriftrechts.Text = "Unterschrift rechts"
        Me.cUnterschriftrechts.Name = "cUnterschriftrechts"
        '
        'cVertraulich
        '
        Me.cVertraulich.Location = New System.Drawing.Point(8, 62)
        Me.cVertraulich.Size = New System.Drawing.Size(224, 20)
        Me.cVertraulich.Text = "Vertrauliches Dokument"
        Me.cVertraulich.Name = "cVertraulich"
        '
        'cNichtgeloescht
        '
        Me.cNichtgeloescht.Location = New System.Drawing.Point(8, 84)
        Me.cNichtgeloescht.Size = New System.Drawing.Size(224, 20)
        Me.cNichtgeloescht.Text = "Wird nicht gelöscht"
        Me.cNichtgeloescht.Name = "cNichtgeloescht"
        '
        'cStatusMutation
        '
        Me.cStatusMutation.Location = New System.Drawing.Point(8, 106)
        Me.cStatusMutation.Size = New System.Drawing.Size(224, 20)
        Me.cStatusMutation.Text = "Status bei Saldierung behalten"
        Me.cStatusMutation.Name = "cStatusMutation"
        '
        'CDokumentersetzen
        '
        Me.CDokumentersetzen.Location = New System.Drawing.Point(8, 128)
        Me.CDokumentersetzen.Size = New System.Drawing.Size(224, 20)
        Me.CDokumentersetzen.Text = "COLD-Dokument ersetzen"
        Me.CDokumentersetzen.Name = "CDokumentersetzen"
        '
        'cEmailVersand
        '
        Me.cEmailVersand.Location = New System.Drawing.Point(8, 150)
        Me.cEmailVersand.Size = New System.Drawing.Size(224, 20)
        Me.cEmailVersand.Text = "E-Mail-Versand"
        Me.cEmailVersand.Name = "cEmailVersand"
        '
        'cFunktion_zuweisen
        '
        Me.cFunktion_zuweisen.Location = New System.Drawing.Point(8, 172)
        Me.cFunktion_zuweisen.Size = New System.Drawing.Size(224, 20)
        Me.cFunktion_zuweisen.Text = "Funktionen zuweisen"
        Me.cFunktion_zuweisen.Name = "cFunktion_zuweisen"
        '
        'cidvnative
        '
        Me.cidvnative.Location = New System.Drawing.Point(8, 194)
        Me.cidvnative.Size = New System.Drawing.Size(224, 20)
        Me.cidvnative.Text = "Nur nativ (IDV)"
        Me.cidvnative.Name = "cidvnative"
        '
        'cbVertrag
        '
        Me.cbVertrag.Location = New System.Drawing.Point(8, 216)
        Me.cbVertrag.Size = New System.Drawing.Size(224, 20)
        Me.cbVertrag.Text = "Vertrag"
        Me.cbVertrag.Name = "cbVertrag"
        '
        'cbezmut
        '
        Me.cbezmut.Location = New System.Drawing.Point(8, 238)
        Me.cbezmut.Size = New System.Drawing.Size(224, 20)
        Me.cbezmut.Text = "Bezeichnung mutierbar"
        Me.cbezmut.Name = "cbezmut"
        '
        'cbAnzeige
        '
        Me.cbAnzeige.Location = New System.Drawing.Point(8, 260)
        Me.cbAnzeige.Size = New System.Drawing.Size(224, 20)
        Me.cbAnzeige.Text = "Anzeige zur Dokumenterstellung"
        Me.cbAnzeige.Name = "cbAnzeige"
        '
        'cintern
        '
        Me.cintern.Location = New System.Drawing.Point(8, 282)
        Me.cintern.Size = New System.Drawing.Size(224, 20)
        Me.cintern.Text = "Internes Dokument"
        Me.cintern.Name = "cintern"
        '
        'cbKDE
        '
        Me.cbKDE.Location = New System.Drawing.Point(8, 304)
        Me.cbKDE.Size = New System.Drawing.Size(224, 20)
        Me.cbKDE.Text = "Kundendokument"
        Me.cbKDE.Name = "cbKDE"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnselobnr)
        Me.GroupBox1.Controls.Add(Me.cbobnr)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.btnSelPhysischeAblage)
        Me.GroupBox1.Controls.Add(Me.cbArchiv)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.btnSelColdfolder)
        Me.GroupBox1.Controls.Add(Me.cbColdFolder)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.btnSelDokumentartEingang)
        Me.GroupBox1.Controls.Add(Me.cbDokartEingang)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnSelDokumentartAusgang)
        Me.GroupBox1.Controls.Add(Me.cbDokartAusgang)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cEingangErsetztAusgang)
        Me.GroupBox1.Controls.Add(Me.cZuRetournieren)
        Me.GroupBox1.Controls.Add(Me.cZuVercolden)
        Me.GroupBox1.Location = New System.Drawing.Point(744, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(248, 206)
        Me.GroupBox1.Text = "Archivierung"
        Me.GroupBox1.Name = "GroupBox1"
        '
        'cZuVercolden
        '
        Me.cZuVercolden.Location = New System.Drawing.Point(8, 16)
        Me.cZuVercolden.Size = New System.Drawing.Size(230, 20)
        Me.cZuVercolden.Text = "Zu vercolden"
        Me.cZuVercolden.Name = "cZuVercolden"
        '
        'cZuRetournieren
        '
        Me.cZuRetournieren.Location = New System.Drawing.Point(8, 36)
        Me.cZuRetournieren.Size = New System.Drawing.Size(230, 20)
        Me.cZuRetournieren.Text = "Zu retournieren"
        Me.cZuRetournieren.Name = "cZuRetournieren"
        '
        'cEingangErsetztAusgang
        '
        Me.cEingangErsetztAusgang.Location = New System.Drawing.Point(8, 56)
        Me.cEingangErsetztAusgang.Size = New System.Drawing.Size(230, 20)
        Me.cEingangErsetztAusgang.Text = "Eingang ersetzt Ausgang"
        Me.cEingangErsetztAusgang.Name = "cEingangErsetztAusgang"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 82)
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.Text = "Dokart Ausgang"
        Me.Label4.Name = "Label4"
        '
        'cbDokartAusgang
        '
        Me.cbDokartAusgang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDokartAusgang.Location = New System.Drawing.Point(96, 80)
        Me.cbDokartAusgang.Size = New System.Drawing.Size(118, 21)
        Me.cbDokartAusgang.Name = "cbDokartAusgang"
        '
        'btnSelDokumentartAusgang
        '
        Me.btnSelDokumentartAusgang.Location = New System.Drawing.Point(216, 79)
        Me.btnSelDokumentartAusgang.Size = New System.Drawing.Size(24, 22)
        Me.btnSelDokumentartAusgang.Text = "..."
        Me.btnSelDokumentartAusgang.Name = "btnSelDokumentartAusgang"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 106)
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.Text = "Dokart Eingang"
        Me.Label5.Name = "Label5"
        '
        'cbDokartEingang
        '
        Me.cbDokartEingang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDokartEingang.Location = New System.Drawing.Point(96, 104)
        Me.cbDokartEingang.Size = New System.Drawing.Size(118, 21)
        Me.cbDokartEingang.Name = "cbDokartEingang"
        '
        'btnSelDokumentartEingang
        '
        Me.btnSelDokumentartEingang.Location = New System.Drawing.Point(216, 103)
        Me.btnSelDokumentartEingang.Size = New System.Drawing.Size(24, 22)
        Me.btnSelDokumentartEingang.Text = "..."
        Me.btnSelDokumentartEingang.Name = "btnSelDokumentartEingang"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 130)
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.Text = "COLD-Folder"
        Me.Label6.Name = "Label6"
        '
        'cbColdFolder
        '
        Me.cbColdFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbColdFolder.Location = New System.Drawing.Point(96, 128)
        Me.cbColdFolder.Size = New System.Drawing.Size(118, 21)
        Me.cbColdFolder.Name = "cbColdFolder"
        '
        'btnSelColdfolder
        '
        Me.btnSelColdfolder.Location = New System.Drawing.Point(216, 127)
        Me.btnSelColdfolder.Size = New System.Drawing.Size(24, 22)
        Me.btnSelColdfolder.Text = "..."
        Me.btnSelColdfolder.Name = "btnSelColdfolder"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 154)
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.Text = "Phys. Archiv"
        Me.Label7.Name = "Label7"
        '
        'cbArchiv
        '
        Me.cbArchiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbArchiv.Location = New System.Drawing.Point(96, 152)
        Me.cbArchiv.Size = New System.Drawing.Size(118, 21)
        Me.cbArchiv.Name = "cbArchiv"
        '
        'btnSelPhysischeAblage
        '
        Me.btnSelPhysischeAblage.Location = New System.Drawing.Point(216, 151)
        Me.btnSelPhysischeAblage.Size = New System.Drawing.Size(24, 22)
        Me.btnSelPhysischeAblage.Text = "..."
        Me.btnSelPhysischeAblage.Name = "btnSelPhysischeAblage"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 178)
        Me.Label27.Size = New System.Drawing.Size(88, 16)
        Me.Label27.Text = "Objekt"
        Me.Label27.Name = "Label27"
        '
        'cbobnr
        '
        Me.cbobnr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbobnr.Location = New System.Drawing.Point(96, 176)
        Me.cbobnr.Size = New System.Drawing.Size(118, 21)
        Me.cbobnr.Name = "cbobnr"
        '
        'btnselobnr
        '
        Me.btnselobnr.Location = New System.Drawing.Point(216, 175)
        Me.btnselobnr.Size = New System.Drawing.Size(24, 22)
        Me.btnselobnr.Text = "..."
        Me.btnselobnr.Name = "btnselobnr"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.cbAufbewahrungphysisch)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.cbAufbewahrungelektronisch)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.cbInEdokaDB)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cbAbschluss)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.cbMonierung)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.cbBearbeitungszeit)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(744, 214)
        Me.GroupBox3.Size = New System.Drawing.Size(248, 162)
        Me.GroupBox3.Text = "Fristen"
        Me.GroupBox3.Name = "GroupBox3"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 20)
        Me.Label8.Size = New System.Drawing.Size(120, 16)
        Me.Label8.Text = "Bearbeitungszeit"
        Me.Label8.Name = "Label8"
        '
        'cbBearbeitungszeit
        '
        Me.cbBearbeitungszeit.Location = New System.Drawing.Point(130, 18)
        Me.cbBearbeitungszeit.Size = New System.Drawing.Size(60, 21)
        Me.cbBearbeitungszeit.Name = "cbBearbeitungszeit"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(194, 20)
        Me.Label14.Size = New System.Drawing.Size(48, 16)
        Me.Label14.Text = "Tage"
        Me.Label14.Name = "Label14"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 43)
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.Text = "Monierung nach"
        Me.Label9.Name = "Label9"
        '
        'cbMonierung
        '
        Me.cbMonierung.Location = New System.Drawing.Point(130, 41)
        Me.cbMonierung.Size = New System.Drawing.Size(60, 21)
        Me.cbMonierung.Name = "cbMonierung"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(194, 43)
        Me.Label15.Size = New System.Drawing.Size(48, 16)
        Me.Label15.Text = "Tagen"
        Me.Label15.Name = "Label15"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 66)
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.Text = "Abschluss nach"
        Me.Label10.Name = "Label10"
        '
        'cbAbschluss
        '
        Me.cbAbschluss.Location = New System.Drawing.Point(130, 64)
        Me.cbAbschluss.Size = New System.Drawing.Size(60, 21)
        Me.cbAbschluss.Name = "cbAbschluss"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(194, 66)
        Me.Label16.Size = New System.Drawing.Size(48, 16)
        Me.Label16.Text = "Tagen"
        Me.Label16.Name = "Label16"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 89)
        Me.Label11.Size = New System.Drawing.Size(120, 16)
        Me.Label11.Text = "In EDOKA-DB"
        Me.Label11.Name = "Label11"
        '
        'cbInEdokaDB
        '
        Me.cbInEdokaDB.Location = New System.Drawing.Point(130, 87)
        Me.cbInEdokaDB.Size = New System.Drawing.Size(60, 21)
        Me.cbInEdokaDB.Name = "cbInEdokaDB"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(194, 89)
        Me.Label17.Size = New System.Drawing.Size(48, 16)
        Me.Label17.Text = "Monate"
        Me.Label17.Name = "Label17"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 112)
        Me.Label12.Size = New System.Drawing.Size(120, 16)
        Me.Label12.Text = "Aufbew. elektronisch"
        Me.Label12.Name = "Label12"
        '
        'cbAufbewahrungelektronisch
        '
        Me.cbAufbewahrungelektronisch.Location = New System.Drawing.Point(130, 110)
        Me.cbAufbewahrungelektronisch.Size = New System.Drawing.Size(60, 21)
        Me.cbAufbewahrungelektronisch.Name = "cbAufbewahrungelektronisch"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(194, 112)
        Me.Label18.Size = New System.Drawing.Size(48, 16)
        Me.Label18.Text = "Jahre"
        Me.Label18.Name = "Label18"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 135)
        Me.Label13.Size = New System.Drawing.Size(120, 16)
        Me.Label13.Text = "Aufbew. physisch"
        Me.Label13.Name = "Label13"
        '
        'cbAufbewahrungphysisch
        '
        Me.cbAufbewahrungphysisch.Location = New System.Drawing.Point(130, 133)
        Me.cbAufbewahrungphysisch.Size = New System.Drawing.Size(60, 21)
        Me.cbAufbewahrungphysisch.Name = "cbAufbewahrungphysisch"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(194, 135)
        Me.Label19.Size = New System.Drawing.Size(48, 16)
        Me.Label19.Text = "Jahre"
        Me.Label19.Name = "Label19"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabStruktur)
        Me.TabControl1.Controls.Add(Me.TabStatusreihenfolge)
        Me.TabControl1.Controls.Add(Me.TabDokumentfelder)
        Me.TabControl1.Controls.Add(Me.TbSerienbrief)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 408)
        Me.TabControl1.Size = New System.Drawing.Size(1000, 352)
        Me.TabControl1.Name = "TabControl1"
        '
        'TabStruktur
        '
        Me.TabStruktur.Controls.Add(Me.TVStruktur)
        Me.TabStruktur.Controls.Add(Me.Panel2)
        Me.TabStruktur.Text = "Struktur"
        Me.TabStruktur.Name = "TabStruktur"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtDokumentartEinzeldokument)
        Me.Panel2.Controls.Add(Me.RBEinzeldokumente)
        Me.Panel2.Controls.Add(Me.TxtDokumentartGesamt)
        Me.Panel2.Controls.Add(Me.RBGesamt)
        Me.Panel2.Controls.Add(Me.TxTDokumentartRetournierung)
        Me.Panel2.Controls.Add(Me.RBEingang)
        Me.Panel2.Controls.Add(Me.TxtDokumentartHost)
        Me.Panel2.Controls.Add(Me.RBHost)
        Me.Panel2.Controls.Add(Me.TxtDokumentartErstellung)
        Me.Panel2.Controls.Add(Me.RBErstellung)
        Me.Panel2.Controls.Add(Me.TxtDokumentartKundendossier)
        Me.Panel2.Controls.Add(Me.RBKundendossier)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Size = New System.Drawing.Size(330, 326)
        Me.Panel2.Name = "Panel2"
        '
        'RBKundendossier
        '
        Me.RBKundendossier.Location = New System.Drawing.Point(8, 8)
        Me.RBKundendossier.Size = New System.Drawing.Size(190, 20)
        Me.RBKundendossier.Text = "Kundendossier"
        Me.RBKundendossier.Name = "RBKundendossier"
        '
        'TxtDokumentartKundendossier
        '
        Me.TxtDokumentartKundendossier.Location = New System.Drawing.Point(200, 8)
        Me.TxtDokumentartKundendossier.ReadOnly = True
        Me.TxtDokumentartKundendossier.Size = New System.Drawing.Size(80, 20)
        Me.TxtDokumentartKundendossier.Name = "TxtDokumentartKundendossier"
        '
        'RBErstellung
        '
        Me.RBErstellung.Location = New System.Drawing.Point(8, 34)
        Me.RBErstellung.Size = New System.Drawing.Size(190, 20)
        Me.RBErstellung.Text = "Erstellung"
        Me.RBErstellung.Name = "RBErstellung"
        '
        'TxtDokumentartErstellung
        '
        Me.TxtDokumentartErstellung.Location = New System.Drawing.Point(200, 34)
        Me.TxtDokumentartErstellung.ReadOnly = True
        Me.TxtDokumentartErstellung.Size = New System.Drawing.Size(80, 20)
        Me.TxtDokumentartErstellung.Name = "TxtDokumentartErstellung"
        '
        'RBHost
        '
        Me.RBHost.Location = New System.Drawing.Point(8, 60)
        Me.RBHost.Size = New System.Drawing.Size(190, 20)
        Me.RBHost.Text = "Host"
        Me.RBHost.Name = "RBHost"
        '
        'TxtDokumentartHost
        '
        Me.TxtDokumentartHost.Location = New System.Drawing.Point(200, 60)
        Me.TxtDokumentartHost.ReadOnly = True
        Me.TxtDokumentartHost.Size = New System.Drawing.Size(80, 20)
        Me.TxtDokumentartHost.Name = "TxtDokumentartHost"
        '
        'RBEingang
        '
        Me.RBEingang.Location = New System.Drawing.Point(8, 86)
        Me.RBEingang.Size = New System.Drawing.Size(190, 20)
        Me.RBEingang.Text = "Eingang (Retournierung)"
        Me.RBEingang.Name = "RBEingang"
        '
        'TxTDokumentartRetournierung
        '
        Me.TxTDokumentartRetournierung.Location = New System.Drawing.Point(200, 86)
        Me.TxTDokumentartRetournierung.ReadOnly = True
        Me.TxTDokumentartRetournierung.Size = New System.Drawing.Size(80, 20)
        Me.TxTDokumentartRetournierung.Name = "TxTDokumentartRetournierung"
        '
        'RBGesamt
        '
        Me.RBGesamt.Location = New System.Drawing.Point(8, 112)
        Me.RBGesamt.Size = New System.Drawing.Size(190, 20)
        Me.RBGesamt.Text = "Gesamtstruktur"
        Me.RBGesamt.Name = "RBGesamt"
        '
        'TxtDokumentartGesamt
        '
        Me.TxtDokumentartGesamt.Location = New System.Drawing.Point(200, 112)
        Me.TxtDokumentartGesamt.ReadOnly = True
        Me.TxtDokumentartGesamt.Size = New System.Drawing.Size(80, 20)
        Me.TxtDokumentartGesamt.Name = "TxtDokumentartGesamt"
        '
        'RBEinzeldokumente
        '
        Me.RBEinzeldokumente.Location = New System.Drawing.Point(8, 138)
        Me.RBEinzeldokumente.Size = New System.Drawing.Size(190, 20)
        Me.RBEinzeldokumente.Text = "Einzeldokumente"
        Me.RBEinzeldokumente.Name = "RBEinzeldokumente"
        '
        'txtDokumentartEinzeldokument
        '
        Me.txtDokumentartEinzeldokument.Location = New System.Drawing.Point(200, 138)
        Me.txtDokumentartEinzeldokument.ReadOnly = True
        Me.txtDokumentartEinzeldokument.Size = New System.Drawing.Size(80, 20)
        Me.txtDokumentartEinzeldokument.Name = "txtDokumentartEinzeldokument"
        '
        'TVStruktur
        '
        Me.TVStruktur.ContextMenu = Me.ContextMenu2
        Me.TVStruktur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TVStruktur.HideSelection = False
        Me.TVStruktur.ImageList = Me.ImageList2
        Me.TVStruktur.Name = "TVStruktur"
        '
        'TabStatusreihenfolge
        '
        Me.TabStatusreihenfolge.Controls.Add(Me.SplitContainer1)
        Me.TabStatusreihenfolge.Controls.Add(Me.Panel4)
        Me.TabStatusreihenfolge.Text = "Status"
        Me.TabStatusreihenfolge.Name = "TabStatusreihenfolge"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Statuslist)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox7)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Size = New System.Drawing.Size(992, 270)
        Me.SplitContainer1.SplitterDistance = 430
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnsave)
        Me.Panel4.Controls.Add(Me.txtDokumentstatus_barcode)
        Me.Panel4.Controls.Add(Me.rbEtikette)
        Me.Panel4.Controls.Add(Me.txtDokumentstatus)
        Me.Panel4.Controls.Add(Me.rbDokStatusStandard)
        Me.Panel4.Controls.Add(Me.cbStatustyp)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Size = New System.Drawing.Size(992, 56)
        Me.Panel4.Name = "Panel4"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 8)
        Me.Label20.Size = New System.Drawing.Size(60, 16)
        Me.Label20.Text = "Statustyp"
        Me.Label20.Name = "Label20"
        '
        'cbStatustyp
        '
        Me.cbStatustyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStatustyp.Location = New System.Drawing.Point(70, 6)
        Me.cbStatustyp.Size = New System.Drawing.Size(200, 21)
        Me.cbStatustyp.Name = "cbStatustyp"
        '
        'rbDokStatusStandard
        '
        Me.rbDokStatusStandard.Location = New System.Drawing.Point(290, 6)
        Me.rbDokStatusStandard.Size = New System.Drawing.Size(90, 20)
        Me.rbDokStatusStandard.Text = "Standard"
        Me.rbDokStatusStandard.Name = "rbDokStatusStandard"
        '
        'txtDokumentstatus
        '
        Me.txtDokumentstatus.Location = New System.Drawing.Point(380, 6)
        Me.txtDokumentstatus.ReadOnly = True
        Me.txtDokumentstatus.Size = New System.Drawing.Size(50, 20)
        Me.txtDokumentstatus.Name = "txtDokumentstatus"
        '
        'rbEtikette
        '
        Me.rbEtikette.Location = New System.Drawing.Point(290, 30)
        Me.rbEtikette.Size = New System.Drawing.Size(90, 20)
        Me.rbEtikette.Text = "Etikette"
        Me.rbEtikette.Name = "rbEtikette"
        '
        'txtDokumentstatus_barcode
        '
        Me.txtDokumentstatus_barcode.Location = New System.Drawing.Point(380, 30)
        Me.txtDokumentstatus_barcode.ReadOnly = True
        Me.txtDokumentstatus_barcode.Size = New System.Drawing.Size(50, 20)
        Me.txtDokumentstatus_barcode.Name = "txtDokumentstatus_barcode"
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(450, 6)
        Me.btnsave.Size = New System.Drawing.Size(120, 24)
        Me.btnsave.Text = "Status speichern"
        Me.btnsave.Name = "btnsave"
        '
        'Statuslist
        '
        Me.Statuslist.AllowAddNew = False
        Me.Statuslist.AllowDelete = False
        Me.Statuslist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statuslist.Name = "Statuslist"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.InfomeldungList)
        Me.GroupBox6.Controls.Add(Me.Panel6)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Text = "Info-Empfänger"
        Me.GroupBox6.Name = "GroupBox6"
        '
        'InfomeldungList
        '
        Me.InfomeldungList.AllowAddNew = False
        Me.InfomeldungList.AllowDelete = False
        Me.InfomeldungList.AllowUpdate = False
        Me.InfomeldungList.ContextMenu = Me.ContextMenu4
        Me.InfomeldungList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfomeldungList.Name = "InfomeldungList"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Size = New System.Drawing.Size(480, 32)
        Me.Panel6.Name = "Panel6"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(6, 8)
        Me.Label28.Size = New System.Drawing.Size(300, 16)
        Me.Label28.Text = "Rechte Maustaste: Empfänger hinzufügen / entfernen"
        Me.Label28.Name = "Label28"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(310, 4)
        Me.Button4.Size = New System.Drawing.Size(110, 24)
        Me.Button4.Text = "Speichern"
        Me.Button4.Name = "Button4"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DokumentstatusRolle_Liste)
        Me.GroupBox7.Controls.Add(Me.Panel8)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Size = New System.Drawing.Size(540, 160)
        Me.GroupBox7.Text = "Rollen, die den Status setzen"
        Me.GroupBox7.Name = "GroupBox7"
        '
        'DokumentstatusRolle_Liste
        '
        Me.DokumentstatusRolle_Liste.AllowAddNew = False
        Me.DokumentstatusRolle_Liste.AllowDelete = True
        Me.DokumentstatusRolle_Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DokumentstatusRolle_Liste.Name = "DokumentstatusRolle_Liste"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.BtnSaveRollen)
        Me.Panel8.Controls.Add(Me.btnNeueRolle)
        Me.Panel8.Controls.Add(Me.Label24)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Size = New System.Drawing.Size(480, 32)
        Me.Panel8.Name = "Panel8"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(240, 8)
        Me.Label24.Size = New System.Drawing.Size(290, 16)
        Me.Label24.Text = "Rolle in der Spalte rollenr wählen"
        Me.Label24.Name = "Label24"
        '
        'btnNeueRolle
        '
        Me.btnNeueRolle.Location = New System.Drawing.Point(6, 4)
        Me.btnNeueRolle.Size = New System.Drawing.Size(110, 24)
        Me.btnNeueRolle.Text = "Neue Rolle"
        Me.btnNeueRolle.Name = "btnNeueRolle"
        '
        'BtnSaveRollen
        '
        Me.BtnSaveRollen.Location = New System.Drawing.Point(122, 4)
        Me.BtnSaveRollen.Size = New System.Drawing.Size(110, 24)
        Me.BtnSaveRollen.Text = "Rollen speichern"
        Me.BtnSaveRollen.Name = "BtnSaveRollen"
        '
        'TabDokumentfelder
        '
        Me.TabDokumentfelder.Controls.Add(Me.pnlVorlagenfeld)
        Me.TabDokumentfelder.Text = "Dokumentfelder"
        Me.TabDokumentfelder.Name = "TabDokumentfelder"
        '
        'pnlVorlagenfeld
        '
        Me.pnlVorlagenfeld.Controls.Add(Me.vorlagenfeldlist)
        Me.pnlVorlagenfeld.Controls.Add(Me.Panel11)
        Me.pnlVorlagenfeld.Controls.Add(Me.Panel3)
        Me.pnlVorlagenfeld.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVorlagenfeld.Name = "pnlVorlagenfeld"
        '
        'vorlagenfeldlist
        '
        Me.vorlagenfeldlist.AllowAddNew = False
        Me.vorlagenfeldlist.AllowDelete = False
        Me.vorlagenfeldlist.ContextMenu = Me.ContextMenu1
        Me.vorlagenfeldlist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vorlagenfeldlist.Name = "vorlagenfeldlist"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.vorlagenfeldbezeichnunglist)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Size = New System.Drawing.Size(320, 292)
        Me.Panel3.Name = "Panel3"
        '
        'vorlagenfeldbezeichnunglist
        '
        Me.vorlagenfeldbezeichnunglist.AllowAddNew = False
        Me.vorlagenfeldbezeichnunglist.AllowDelete = False
        Me.vorlagenfeldbezeichnunglist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vorlagenfeldbezeichnunglist.Name = "vorlagenfeldbezeichnunglist"
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.Size = New System.Drawing.Size(320, 18)
        Me.Label25.Text = "Bezeichnungen des Feldes"
        Me.Label25.Name = "Label25"
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button3.Size = New System.Drawing.Size(320, 24)
        Me.Button3.Text = "Bezeichnungen speichern"
        Me.Button3.Name = "Button3"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.BtnHelp)
        Me.Panel11.Controls.Add(Me.Button9)
        Me.Panel11.Controls.Add(Me.btnsavevorlagenfeldlist)
        Me.Panel11.Controls.Add(Me.BtnStandard)
        Me.Panel11.Controls.Add(Me.btnVorlagenfeld)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel11.Size = New System.Drawing.Size(660, 34)
        Me.Panel11.Name = "Panel11"
        '
        'btnVorlagenfeld
        '
        Me.btnVorlagenfeld.Location = New System.Drawing.Point(4, 4)
        Me.btnVorlagenfeld.Size = New System.Drawing.Size(150, 26)
        Me.btnVorlagenfeld.Text = "Vorlagenfeld hinzufügen"
        Me.btnVorlagenfeld.Name = "btnVorlagenfeld"
        '
        'BtnStandard
        '
        Me.BtnStandard.Location = New System.Drawing.Point(160, 4)
        Me.BtnStandard.Size = New System.Drawing.Size(110, 26)
        Me.BtnStandard.Text = "Standardfelder"
        Me.BtnStandard.Name = "BtnStandard"
        '
        'btnsavevorlagenfeldlist
        '
        Me.btnsavevorlagenfeldlist.Location = New System.Drawing.Point(276, 4)
        Me.btnsavevorlagenfeldlist.Size = New System.Drawing.Size(90, 26)
        Me.btnsavevorlagenfeldlist.Text = "Speichern"
        Me.btnsavevorlagenfeldlist.Name = "btnsavevorlagenfeldlist"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(372, 4)
        Me.Button9.Size = New System.Drawing.Size(130, 26)
        Me.Button9.Text = "AMS-Vorlagenfelder"
        Me.Button9.Name = "Button9"
        '
        'BtnHelp
        '
        Me.BtnHelp.Location = New System.Drawing.Point(508, 4)
        Me.BtnHelp.Size = New System.Drawing.Size(70, 26)
        Me.BtnHelp.Text = "Hilfe"
        Me.BtnHelp.Name = "BtnHelp"
        '
        'TbSerienbrief
        '
        Me.TbSerienbrief.Controls.Add(Me.GroupBox9)
        Me.TbSerienbrief.Controls.Add(Me.GroupBox8)
        Me.TbSerienbrief.Controls.Add(Me.Panel7)
        Me.TbSerienbrief.Text = "Serienbrief / Funktionen"
        Me.TbSerienbrief.Name = "TbSerienbrief"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cbsbimport)
        Me.Panel7.Controls.Add(Me.cbsbedituser)
        Me.Panel7.Controls.Add(Me.cbsbnur)
        Me.Panel7.Controls.Add(Me.cbsb)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Size = New System.Drawing.Size(992, 30)
        Me.Panel7.Name = "Panel7"
        '
        'cbsb
        '
        Me.cbsb.Location = New System.Drawing.Point(8, 6)
        Me.cbsb.Size = New System.Drawing.Size(110, 20)
        Me.cbsb.Text = "Serienbrief"
        Me.cbsb.Name = "cbsb"
        '
        'cbsbnur
        '
        Me.cbsbnur.Location = New System.Drawing.Point(126, 6)
        Me.cbsbnur.Size = New System.Drawing.Size(140, 20)
        Me.cbsbnur.Text = "Nur als Serienbrief"
        Me.cbsbnur.Name = "cbsbnur"
        '
        'cbsbedituser
        '
        Me.cbsbedituser.Location = New System.Drawing.Point(274, 6)
        Me.cbsbedituser.Size = New System.Drawing.Size(180, 20)
        Me.cbsbedituser.Text = "Bearbeitung durch Benutzer"
        Me.cbsbedituser.Name = "cbsbedituser"
        '
        'cbsbimport
        '
        Me.cbsbimport.Location = New System.Drawing.Point(462, 6)
        Me.cbsbimport.Size = New System.Drawing.Size(170, 20)
        Me.cbsbimport.Text = "Import der Partnerliste"
        Me.cbsbimport.Name = "cbsbimport"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Aufhebungliste)
        Me.GroupBox9.Controls.Add(Me.Panel9)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Text = "Löschung nach Abschluss (Funktionsgruppen)"
        Me.GroupBox9.Name = "GroupBox9"
        '
        'Aufhebungliste
        '
        Me.Aufhebungliste.AllowAddNew = False
        Me.Aufhebungliste.AllowDelete = True
        Me.Aufhebungliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aufhebungliste.Name = "Aufhebungliste"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Button7)
        Me.Panel9.Controls.Add(Me.Button8)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel9.Size = New System.Drawing.Size(480, 32)
        Me.Panel9.Name = "Panel9"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(6, 4)
        Me.Button8.Size = New System.Drawing.Size(160, 24)
        Me.Button8.Text = "Funktionsgruppe hinzufügen"
        Me.Button8.Name = "Button8"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(172, 4)
        Me.Button7.Size = New System.Drawing.Size(100, 24)
        Me.Button7.Text = "Speichern"
        Me.Button7.Name = "Button7"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.indexmutationliste)
        Me.GroupBox8.Controls.Add(Me.Panel10)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox8.Size = New System.Drawing.Size(490, 296)
        Me.GroupBox8.Text = "Indexmutation nach Abschluss (Funktionsgruppen)"
        Me.GroupBox8.Name = "GroupBox8"
        '
        'indexmutationliste
        '
        Me.indexmutationliste.AllowAddNew = False
        Me.indexmutationliste.AllowDelete = True
        Me.indexmutationliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.indexmutationliste.Name = "indexmutationliste"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Button5)
        Me.Panel10.Controls.Add(Me.Button6)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Size = New System.Drawing.Size(480, 32)
        Me.Panel10.Name = "Panel10"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 4)
        Me.Button6.Size = New System.Drawing.Size(160, 24)
        Me.Button6.Text = "Funktionsgruppe hinzufügen"
        Me.Button6.Name = "Button6"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(172, 4)
        Me.Button5.Size = New System.Drawing.Size(100, 24)
        Me.Button5.Text = "Speichern"
        Me.Button5.Name = "Button5"
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = ""
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.DeleteCommand = Me.SqlDeleteCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "vorlagenfeld")})
        Me.SqlDataAdapter1.UpdateCommand = Me.SqlUpdateCommand1
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[sp_dokumenttyp_vorlagenfeld_select]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        '
        'SqlUpdateCommand1
        '
        Me.SqlUpdateCommand1.CommandText = "[pv_vorlagenfeld_update]"
        Me.SqlUpdateCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand1.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@vorlagenfeldnr", System.Data.SqlDbType.Int, 4, "vorlagenfeldnr"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@feldname", System.Data.SqlDbType.VarChar, 255, "feldname"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@beginntextmarke", System.Data.SqlDbType.VarChar, 255, "beginntextmarke"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@endetextmarke", System.Data.SqlDbType.VarChar, 255, "endetextmarke"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ausstiegsmakro", System.Data.SqlDbType.Bit, 1, "ausstiegsmakro"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@einstiegsmakro", System.Data.SqlDbType.Bit, 1, "einstiegsmakro"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@testdaten", System.Data.SqlDbType.VarChar, 255, "testdaten"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "[pv_vorlagenfeld_delete]"
        Me.SqlDeleteCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand1.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_vorlagenfeldnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "vorlagenfeldnr", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlDataAdapter2
        '
        Me.SqlDataAdapter2.DeleteCommand = Me.SqlDeleteCommand2
        Me.SqlDataAdapter2.InsertCommand = Me.SqlInsertCommand2
        Me.SqlDataAdapter2.SelectCommand = Me.SqlSelectCommand2
        Me.SqlDataAdapter2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "dokumentstatus_rolle")})
        Me.SqlDataAdapter2.UpdateCommand = Me.SqlUpdateCommand2
        '
        'SqlSelectCommand2
        '
        Me.SqlSelectCommand2.CommandText = "[sp_dokumentstatus_rolle_select]"
        Me.SqlSelectCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand2.Connection = Me.SqlConnection1
        '
        'SqlInsertCommand2
        '
        Me.SqlInsertCommand2.CommandText = "[pv_dokumentstatus_rolle_insert]"
        Me.SqlInsertCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand2.Connection = Me.SqlConnection1
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentstatus_rollenr", System.Data.SqlDbType.Int, 4, "dokumentstatus_rollenr"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentstatusnr", System.Data.SqlDbType.Int, 4, "dokumentstatusnr"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rollenr", System.Data.SqlDbType.Int, 4, "rollenr"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8, "erstellt_am"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SqlInsertCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        '
        'SqlUpdateCommand2
        '
        Me.SqlUpdateCommand2.CommandText = "[pv_dokumentstatus_rolle_update]"
        Me.SqlUpdateCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand2.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentstatus_rollenr", System.Data.SqlDbType.Int, 4, "dokumentstatus_rollenr"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@rollenr", System.Data.SqlDbType.Int, 4, "rollenr"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SqlUpdateCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        '
        'SqlDeleteCommand2
        '
        Me.SqlDeleteCommand2.CommandText = "[pv_dokumentstatus_rolle_delete]"
        Me.SqlDeleteCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand2.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand2.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_dokumentstatus_rollenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "dokumentstatus_rollenr", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlDataAdapter3
        '
        Me.SqlDataAdapter3.DeleteCommand = Me.SqlDeleteCommand3
        Me.SqlDataAdapter3.SelectCommand = Me.SqlSelectCommand3
        Me.SqlDataAdapter3.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "vorlagenfeldbezeichnung")})
        Me.SqlDataAdapter3.UpdateCommand = Me.SQLUpdateCommand3
        '
        'SqlSelectCommand3
        '
        Me.SqlSelectCommand3.CommandText = "[pv_vorlagenfeldbezeichnung_select]"
        Me.SqlSelectCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand3.Connection = Me.SqlConnection1
        Me.SqlSelectCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@vorlagenfeld", System.Data.SqlDbType.Int, 4))
        '
        'SQLUpdateCommand3
        '
        Me.SQLUpdateCommand3.CommandText = "[pv_vorlagenfeldbezeichnung_update]"
        Me.SQLUpdateCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SQLUpdateCommand3.Connection = Me.SqlConnection1
        Me.SQLUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@vorlagenfeldbezeichnungnr", System.Data.SqlDbType.Int, 4, "vorlagenfeldbezeichnungnr"))
        Me.SQLUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@sprache", System.Data.SqlDbType.Int, 4, "sprache"))
        Me.SQLUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 255, "bezeichnung"))
        Me.SQLUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SQLUpdateCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        '
        'SqlDeleteCommand3
        '
        Me.SqlDeleteCommand3.CommandText = "[pv_vorlagenfeldbezeichnung_delete]"
        Me.SqlDeleteCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand3.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand3.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_vorlagenfeldbezeichnungnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "vorlagenfeldbezeichnungnr", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlDataAdapter5
        '
        Me.SqlDataAdapter5.DeleteCommand = Me.SqlDeleteCommand4
        Me.SqlDataAdapter5.SelectCommand = Me.SqlSelectCommand5
        Me.SqlDataAdapter5.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "dokumentindexmutation")})
        Me.SqlDataAdapter5.UpdateCommand = Me.SqlUpdateCommand4
        '
        'SqlSelectCommand5
        '
        Me.SqlSelectCommand5.CommandText = "[sp_dokumentindexmutation_select]"
        Me.SqlSelectCommand5.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand5.Connection = Me.SqlConnection1
        '
        'SqlUpdateCommand4
        '
        Me.SqlUpdateCommand4.CommandText = "[pv_dokumentindexmutation_update]"
        Me.SqlUpdateCommand4.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand4.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand4.Parameters.Add(New System.Data.SqlClient.SqlParameter("@indexmutationnr", System.Data.SqlDbType.Int, 4, "indexmutationnr"))
        Me.SqlUpdateCommand4.Parameters.Add(New System.Data.SqlClient.SqlParameter("@funktionnr", System.Data.SqlDbType.Int, 4, "funktionnr"))
        Me.SqlUpdateCommand4.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlUpdateCommand4.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SqlUpdateCommand4.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        '
        'SqlDeleteCommand4
        '
        Me.SqlDeleteCommand4.CommandText = "[pv_dokumentindexmutation_delete]"
        Me.SqlDeleteCommand4.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand4.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand4.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_indexmutationnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "indexmutationnr", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlDataAdapter6
        '
        Me.SqlDataAdapter6.DeleteCommand = Me.SqlDeleteCommand5
        Me.SqlDataAdapter6.SelectCommand = Me.SqlSelectCommand6
        Me.SqlDataAdapter6.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "dokumentaufhebung")})
        Me.SqlDataAdapter6.UpdateCommand = Me.SqlUpdateCommand5
        '
        'SqlSelectCommand6
        '
        Me.SqlSelectCommand6.CommandText = "[sp_dokumentaufhebung_select]"
        Me.SqlSelectCommand6.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand6.Connection = Me.SqlConnection1
        '
        'SqlUpdateCommand5
        '
        Me.SqlUpdateCommand5.CommandText = "[pv_dokumentaufhebung_update]"
        Me.SqlUpdateCommand5.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand5.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand5.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aufhebungnr", System.Data.SqlDbType.Int, 4, "aufhebungnr"))
        Me.SqlUpdateCommand5.Parameters.Add(New System.Data.SqlClient.SqlParameter("@funktionnr", System.Data.SqlDbType.Int, 4, "funktionnr"))
        Me.SqlUpdateCommand5.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlUpdateCommand5.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SqlUpdateCommand5.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        '
        'SqlDeleteCommand5
        '
        Me.SqlDeleteCommand5.CommandText = "[pv_dokumentaufhebung_delete]"
        Me.SqlDeleteCommand5.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand5.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand5.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_aufhebungnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "aufhebungnr", System.Data.DataRowVersion.Original, Nothing))
        '
        'SqlUpdateCommand
        '
        Me.SqlUpdateCommand.CommandText = "[pv_status_update]"
        Me.SqlUpdateCommand.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@statusnr", System.Data.SqlDbType.Int, 4, "statusnr"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@statustypnr", System.Data.SqlDbType.Int, 4, "statustypnr"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@status_bezeichnungnr", System.Data.SqlDbType.Int, 4, "status_bezeichnungnr"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@reihenfolge", System.Data.SqlDbType.Int, 4, "reihenfolge"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@folgestatus_durch_anderen_verantwortlichen", System.Data.SqlDbType.Bit, 1, "folgestatus_durch_anderen_verantwortlichen"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@folgestatus_durch_andere_rolle", System.Data.SqlDbType.Int, 4, "folgestatus_durch_andere_rolle"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokumentbearbeitung_moeglich", System.Data.SqlDbType.Bit, 1, "dokumentbearbeitung_moeglich"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erledigung_ab", System.Data.SqlDbType.Int, 4, "erledigung_ab"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokument_ausgangsarchivieren", System.Data.SqlDbType.Bit, 1, "dokument_ausgangsarchivieren"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@dokument_bearbeitung_abgeschlossen", System.Data.SqlDbType.Bit, 1, "dokument_bearbeitung_abgeschlossen"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8, "erstellt_am"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"))
        Me.SqlUpdateCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_statusnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "statusnr", System.Data.DataRowVersion.Original, Nothing))
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'DataSet2
        '
        Me.DataSet2.DataSetName = "NewDataSet"
        '
        'DataSet3
        '
        Me.DataSet3.DataSetName = "NewDataSet"
        '
        'DataSet5
        '
        Me.DataSet5.DataSetName = "NewDataSet"
        '
        'DataSet6
        '
        Me.DataSet6.DataSetName = "NewDataSet"
        '
        'frmDomainDokumenttypDetail
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 760)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Name = "frmDomainDokumenttypDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokumenttyp"
        CType(Me.Statuslist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfomeldungList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DokumentstatusRolle_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vorlagenfeldlist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vorlagenfeldbezeichnunglist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Aufhebungliste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.indexmutationliste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Grp1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabStruktur.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabStatusreihenfolge.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TabDokumentfelder.ResumeLayout(False)
        Me.pnlVorlagenfeld.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TbSerienbrief.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
