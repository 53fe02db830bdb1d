Option Explicit On 

Imports C1.Win.C1TrueDBGrid
Imports System.Collections.Generic
#Region "Direktiven"
#End Region

#Region "Imports"
#End Region

Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrefferliste))
        Dim CaptionStyle1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim EvenRowStyle1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim FooterStyle1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim HeadingStyle1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim HighLightRowStyle1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim OddRowStyle1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim RecordSelectorStyle1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnExit = New System.Windows.Forms.ToolBarButton
        Me.BtnPrint = New System.Windows.Forms.ToolBarButton
        Me.bntNewDoc = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.mnu_gelversant = New System.Windows.Forms.ToolBarButton
        Me.mnu_gelabgesch = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.BtnProfil = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.DataSet1 = New System.Data.DataSet
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlConnection3 = New System.Data.SqlClient.SqlConnection
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlConnection2 = New System.Data.SqlClient.SqlConnection
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.MnuProfil = New System.Windows.Forms.ContextMenu
        Me.txtnrpar00 = New System.Windows.Forms.TextBox
        Me.MnuSearch = New System.Windows.Forms.ContextMenu
        Me.MenuItemPartnersuche = New System.Windows.Forms.MenuItem
        Me.MenuItemVVSuche = New System.Windows.Forms.MenuItem
        Me.MenuItemValorSuche = New System.Windows.Forms.MenuItem
        Me.MenuItemISINSUche = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlSearch = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.tvstruktur = New System.Windows.Forms.TreeView
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.mnuFreitextSuche = New System.Windows.Forms.MenuItem
        Me.mnublkunde = New System.Windows.Forms.MenuItem
        Me.MnuEigenerDokumentordner = New System.Windows.Forms.MenuItem
        Me.MenuItem58 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblpageno = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.ImageList3_Sik = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MnuAbgeschlossen = New System.Windows.Forms.MenuItem
        Me.MnuABDokLoeschen = New System.Windows.Forms.MenuItem
        Me.MnuABDokAufheben = New System.Windows.Forms.MenuItem
        Me.MnuDokumentreaktivieren = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.mnuDokKopieren = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.mnuSendMessage = New System.Windows.Forms.MenuItem
        Me.mnuDokTypInfo = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuFilterbeibehalten = New System.Windows.Forms.MenuItem
        Me.mnuHostNotizenAnzeigen = New System.Windows.Forms.MenuItem
        Me.MnuElektrDossierTrenner = New System.Windows.Forms.MenuItem
        Me.MnuElektrDossierMultiSelect = New System.Windows.Forms.MenuItem
        Me.MnuElektrDossierDragDrop = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.MenuItem57 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageAllgemein = New System.Windows.Forms.TabPage
        Me.ContextMenuAllgemein = New System.Windows.Forms.ContextMenu
        Me.mnuDruckAllgemein = New System.Windows.Forms.MenuItem
        Me.pnlzensur1 = New System.Windows.Forms.Panel
        Me.lblzensur1 = New System.Windows.Forms.Label
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPageStatus = New System.Windows.Forms.TabPage
        Me.Statuslist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenu9 = New System.Windows.Forms.ContextMenu
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.mnuDruckDokStatus = New System.Windows.Forms.MenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RBStatusHistory = New System.Windows.Forms.RadioButton
        Me.RBStatusAktuell = New System.Windows.Forms.RadioButton
        Me.TabPageDokumentwerte = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.pnlzensur2 = New System.Windows.Forms.Panel
        Me.ColdList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.lblzensur2 = New System.Windows.Forms.Label
        Me.ColdListDokumente = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenu8 = New System.Windows.Forms.ContextMenu
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.mnuDruckDokumentwerte = New System.Windows.Forms.MenuItem
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.TabPageZuordnung = New System.Windows.Forms.TabPage
        Me.pnlzensur4 = New System.Windows.Forms.Panel
        Me.lblzensur4 = New System.Windows.Forms.Label
        Me.Zuordnungslist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenu7 = New System.Windows.Forms.ContextMenu
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.mnuDruckZuordnung = New System.Windows.Forms.MenuItem
        Me.TabPageNotizen = New System.Windows.Forms.TabPage
        Me.pnlzensur5 = New System.Windows.Forms.Panel
        Me.drpMiatarbeiter = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown
        Me.lblzensur5 = New System.Windows.Forms.Label
        Me.Notizlist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenu4 = New System.Windows.Forms.ContextMenu
        Me.MnuNotizanzeigen = New System.Windows.Forms.MenuItem
        Me.mnuDruckNotizen = New System.Windows.Forms.MenuItem
        Me.TabPageInfomeldung = New System.Windows.Forms.TabPage
        Me.pnlzensur3 = New System.Windows.Forms.Panel
        Me.lblzensur3 = New System.Windows.Forms.Label
        Me.InfoMeldungList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenuInfoMeldung = New System.Windows.Forms.ContextMenu
        Me.mnuDruckInfoMeldung = New System.Windows.Forms.MenuItem
        Me.TabPageBerechtigung = New System.Windows.Forms.TabPage
        Me.DokumentFunktionenList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenuBerechtigung = New System.Windows.Forms.ContextMenu
        Me.mnuDruckBerechtigung = New System.Windows.Forms.MenuItem
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.pnlzensur6 = New System.Windows.Forms.Panel
        Me.lblzensur6 = New System.Windows.Forms.Label
        Me.ErsetzteDokumenteList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenu10 = New System.Windows.Forms.ContextMenu
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.mnuDruckErsetzte = New System.Windows.Forms.MenuItem
        Me.ContextMenu6 = New System.Windows.Forms.ContextMenu
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.cbProfile = New System.Windows.Forms.ComboBox
        Me.LblSearch = New System.Windows.Forms.Label
        Me.btnPartnersuche = New System.Windows.Forms.Button
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu
        Me.MnuDokumentSelect = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MnuClose = New System.Windows.Forms.MenuItem
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenu5 = New System.Windows.Forms.ContextMenu
        Me.DokList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.cmitprofil = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtbcknr = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.BtnHelp = New System.Windows.Forms.Button
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlElektr_Dossier = New System.Windows.Forms.Panel
        Me.btnDossier = New System.Windows.Forms.Button
        Me.cbdragdrop = New System.Windows.Forms.CheckBox
        Me.cbmultiselect = New System.Windows.Forms.CheckBox
        Me.GrpBoxDokartFolder = New System.Windows.Forms.GroupBox
        Me.ctxmenumultidelete = New System.Windows.Forms.ContextMenu
        Me.mnuDokumenteAufhebenLoeschen = New System.Windows.Forms.MenuItem
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageAllgemein.SuspendLayout()
        Me.pnlzensur1.SuspendLayout()
        Me.TabPageStatus.SuspendLayout()
        CType(Me.Statuslist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPageDokumentwerte.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ColdList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColdListDokumente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPageZuordnung.SuspendLayout()
        Me.pnlzensur4.SuspendLayout()
        CType(Me.Zuordnungslist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageNotizen.SuspendLayout()
        Me.pnlzensur5.SuspendLayout()
        CType(Me.drpMiatarbeiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Notizlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInfomeldung.SuspendLayout()
        Me.pnlzensur3.SuspendLayout()
        CType(Me.InfoMeldungList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBerechtigung.SuspendLayout()
        CType(Me.DokumentFunktionenList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.pnlzensur6.SuspendLayout()
        CType(Me.ErsetzteDokumenteList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlElektr_Dossier.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnExit, Me.BtnPrint, Me.bntNewDoc, Me.ToolBarButton2, Me.ToolBarButton4, Me.ToolBarButton3, Me.mnu_gelversant, Me.mnu_gelabgesch, Me.ToolBarButton7, Me.BtnProfil, Me.ToolBarButton1})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(984, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.ImageIndex = 0
        Me.btnExit.Name = "btnExit"
        Me.btnExit.ToolTipText = "Trefferliste schliessen"
        '
        'BtnPrint
        '
        Me.BtnPrint.ImageIndex = 1
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.ToolTipText = "Trefferliste drucken"
        '
        'bntNewDoc
        '
        Me.bntNewDoc.ImageIndex = 2
        Me.bntNewDoc.Name = "bntNewDoc"
        Me.bntNewDoc.ToolTipText = "Neues Dokument erstellen"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 4
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.ToolTipText = "Dokument-Favoriten anzeigen"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 7
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.ToolTipText = "Partnerstruktur aktualisieren"
        '
        'mnu_gelversant
        '
        Me.mnu_gelversant.ImageIndex = 14
        Me.mnu_gelversant.Name = "mnu_gelversant"
        Me.mnu_gelversant.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'mnu_gelabgesch
        '
        Me.mnu_gelabgesch.ImageIndex = 15
        Me.mnu_gelabgesch.Name = "mnu_gelabgesch"
        Me.mnu_gelabgesch.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BtnProfil
        '
        Me.BtnProfil.ImageIndex = 3
        Me.BtnProfil.Name = "BtnProfil"
        Me.BtnProfil.ToolTipText = "Profil bearbeiten"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        Me.ImageList1.Images.SetKeyName(14, "")
        Me.ImageList1.Images.SetKeyName(15, "")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        Me.MenuItem1.Text = "&Trefferliste"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "&Schliessen"
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "profil", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("profilnr", "profilnr"), New System.Data.Common.DataColumnMapping("mitarbeiternr", "mitarbeiternr"), New System.Data.Common.DataColumnMapping("bezeichnung", "bezeichnung"), New System.Data.Common.DataColumnMapping("beschreibung", "beschreibung"), New System.Data.Common.DataColumnMapping("standard", "standard"), New System.Data.Common.DataColumnMapping("mandantnr", "mandantnr"), New System.Data.Common.DataColumnMapping("aktiv", "aktiv"), New System.Data.Common.DataColumnMapping("erstellt_am", "erstellt_am"), New System.Data.Common.DataColumnMapping("mutiert_am", "mutiert_am"), New System.Data.Common.DataColumnMapping("mutierer", "mutierer"), New System.Data.Common.DataColumnMapping("color1", "color1"), New System.Data.Common.DataColumnMapping("color2", "color2"), New System.Data.Common.DataColumnMapping("color3", "color3"), New System.Data.Common.DataColumnMapping("color4", "color4"), New System.Data.Common.DataColumnMapping("color5", "color5"), New System.Data.Common.DataColumnMapping("color6", "color6"), New System.Data.Common.DataColumnMapping("color7", "color7"), New System.Data.Common.DataColumnMapping("color8", "color8"), New System.Data.Common.DataColumnMapping("unterschriftlinks", "unterschriftlinks"), New System.Data.Common.DataColumnMapping("unterschriftrechts", "unterschriftrechts"), New System.Data.Common.DataColumnMapping("hw1", "hw1"), New System.Data.Common.DataColumnMapping("hw2", "hw2"), New System.Data.Common.DataColumnMapping("hw3", "hw3"), New System.Data.Common.DataColumnMapping("hw4", "hw4"), New System.Data.Common.DataColumnMapping("hw5", "hw5"), New System.Data.Common.DataColumnMapping("hw6", "hw6"), New System.Data.Common.DataColumnMapping("hw7", "hw7"), New System.Data.Common.DataColumnMapping("hw8", "hw8"), New System.Data.Common.DataColumnMapping("hw9", "hw9"), New System.Data.Common.DataColumnMapping("hw10", "hw10"), New System.Data.Common.DataColumnMapping("hw11", "hw11"), New System.Data.Common.DataColumnMapping("vmb", "vmb"), New System.Data.Common.DataColumnMapping("vnl", "vnl"), New System.Data.Common.DataColumnMapping("vkost", "vkost"), New System.Data.Common.DataColumnMapping("vteam", "vteam"), New System.Data.Common.DataColumnMapping("vma", "vma"), New System.Data.Common.DataColumnMapping("mmb", "mmb"), New System.Data.Common.DataColumnMapping("mnl", "mnl"), New System.Data.Common.DataColumnMapping("mkost", "mkost"), New System.Data.Common.DataColumnMapping("mteam", "mteam"), New System.Data.Common.DataColumnMapping("mma", "mma"), New System.Data.Common.DataColumnMapping("emb", "emb"), New System.Data.Common.DataColumnMapping("enl", "enl"), New System.Data.Common.DataColumnMapping("ekost", "ekost"), New System.Data.Common.DataColumnMapping("eteam", "eteam"), New System.Data.Common.DataColumnMapping("ema", "ema"), New System.Data.Common.DataColumnMapping("dpartner", "dpartner"), New System.Data.Common.DataColumnMapping("ddokart", "ddokart"), New System.Data.Common.DataColumnMapping("ddokstatus", "ddokstatus"), New System.Data.Common.DataColumnMapping("datum1", "datum1"), New System.Data.Common.DataColumnMapping("datum2", "datum2"), New System.Data.Common.DataColumnMapping("datum3", "datum3"), New System.Data.Common.DataColumnMapping("datum4", "datum4"), New System.Data.Common.DataColumnMapping("datum5", "datum5"), New System.Data.Common.DataColumnMapping("datum6", "datum6"), New System.Data.Common.DataColumnMapping("datum7", "datum7"), New System.Data.Common.DataColumnMapping("datum8", "datum8"), New System.Data.Common.DataColumnMapping("erstaelterals", "erstaelterals"), New System.Data.Common.DataColumnMapping("mutaelterasl", "mutaelterasl"), New System.Data.Common.DataColumnMapping("team", "team"), New System.Data.Common.DataColumnMapping("sort", "sort"), New System.Data.Common.DataColumnMapping("aktive", "aktive"), New System.Data.Common.DataColumnMapping("profiltyp", "profiltyp")})})
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "[pv_profil_insert]"
        Me.SqlInsertCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand1.Connection = Me.SqlConnection3
        Me.SqlInsertCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@profilnr", System.Data.SqlDbType.Int, 4, "profilnr"), New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, "mitarbeiternr"), New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 255, "bezeichnung"), New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 255, "beschreibung"), New System.Data.SqlClient.SqlParameter("@standard", System.Data.SqlDbType.Bit, 1, "standard"), New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr"), New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"), New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8, "erstellt_am"), New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"), New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"), New System.Data.SqlClient.SqlParameter("@color1", System.Data.SqlDbType.VarChar, 50, "color1"), New System.Data.SqlClient.SqlParameter("@color2", System.Data.SqlDbType.VarChar, 50, "color2"), New System.Data.SqlClient.SqlParameter("@color3", System.Data.SqlDbType.VarChar, 50, "color3"), New System.Data.SqlClient.SqlParameter("@color4", System.Data.SqlDbType.VarChar, 50, "color4"), New System.Data.SqlClient.SqlParameter("@color5", System.Data.SqlDbType.VarChar, 50, "color5"), New System.Data.SqlClient.SqlParameter("@color6", System.Data.SqlDbType.VarChar, 50, "color6"), New System.Data.SqlClient.SqlParameter("@color7", System.Data.SqlDbType.VarChar, 50, "color7"), New System.Data.SqlClient.SqlParameter("@color8", System.Data.SqlDbType.VarChar, 50, "color8"), New System.Data.SqlClient.SqlParameter("@unterschriftlinks", System.Data.SqlDbType.Int, 4, "unterschriftlinks"), New System.Data.SqlClient.SqlParameter("@unterschriftrechts", System.Data.SqlDbType.Int, 4, "unterschriftrechts"), New System.Data.SqlClient.SqlParameter("@hw1", System.Data.SqlDbType.Int, 4, "hw1"), New System.Data.SqlClient.SqlParameter("@hw2", System.Data.SqlDbType.Int, 4, "hw2"), New System.Data.SqlClient.SqlParameter("@hw3", System.Data.SqlDbType.Int, 4, "hw3"), New System.Data.SqlClient.SqlParameter("@hw4", System.Data.SqlDbType.Int, 4, "hw4"), New System.Data.SqlClient.SqlParameter("@hw5", System.Data.SqlDbType.Int, 4, "hw5"), New System.Data.SqlClient.SqlParameter("@hw6", System.Data.SqlDbType.Int, 4, "hw6"), New System.Data.SqlClient.SqlParameter("@hw7", System.Data.SqlDbType.Int, 4, "hw7"), New System.Data.SqlClient.SqlParameter("@hw8", System.Data.SqlDbType.Int, 4, "hw8"), New System.Data.SqlClient.SqlParameter("@hw9", System.Data.SqlDbType.Int, 4, "hw9"), New System.Data.SqlClient.SqlParameter("@hw10", System.Data.SqlDbType.Int, 4, "hw10"), New System.Data.SqlClient.SqlParameter("@hw11", System.Data.SqlDbType.Int, 4, "hw11"), New System.Data.SqlClient.SqlParameter("@vmb", System.Data.SqlDbType.VarChar, 255, "vmb"), New System.Data.SqlClient.SqlParameter("@vnl", System.Data.SqlDbType.VarChar, 255, "vnl"), New System.Data.SqlClient.SqlParameter("@vkost", System.Data.SqlDbType.VarChar, 255, "vkost"), New System.Data.SqlClient.SqlParameter("@vteam", System.Data.SqlDbType.VarChar, 255, "vteam"), New System.Data.SqlClient.SqlParameter("@vma", System.Data.SqlDbType.VarChar, 255, "vma"), New System.Data.SqlClient.SqlParameter("@mmb", System.Data.SqlDbType.VarChar, 255, "mmb"), New System.Data.SqlClient.SqlParameter("@mnl", System.Data.SqlDbType.VarChar, 255, "mnl"), New System.Data.SqlClient.SqlParameter("@mkost", System.Data.SqlDbType.VarChar, 255, "mkost"), New System.Data.SqlClient.SqlParameter("@mteam", System.Data.SqlDbType.VarChar, 255, "mteam"), New System.Data.SqlClient.SqlParameter("@mma", System.Data.SqlDbType.VarChar, 255, "mma"), New System.Data.SqlClient.SqlParameter("@emb", System.Data.SqlDbType.VarChar, 255, "emb"), New System.Data.SqlClient.SqlParameter("@enl", System.Data.SqlDbType.VarChar, 255, "enl"), New System.Data.SqlClient.SqlParameter("@ekost", System.Data.SqlDbType.VarChar, 255, "ekost"), New System.Data.SqlClient.SqlParameter("@eteam", System.Data.SqlDbType.VarChar, 255, "eteam"), New System.Data.SqlClient.SqlParameter("@ema", System.Data.SqlDbType.VarChar, 255, "ema"), New System.Data.SqlClient.SqlParameter("@dpartner", System.Data.SqlDbType.VarChar, 255, "dpartner"), New System.Data.SqlClient.SqlParameter("@ddokart", System.Data.SqlDbType.VarChar, 255, "ddokart"), New System.Data.SqlClient.SqlParameter("@ddokstatus", System.Data.SqlDbType.VarChar, 255, "ddokstatus"), New System.Data.SqlClient.SqlParameter("@datum1", System.Data.SqlDbType.VarChar, 50, "datum1"), New System.Data.SqlClient.SqlParameter("@datum2", System.Data.SqlDbType.VarChar, 50, "datum2"), New System.Data.SqlClient.SqlParameter("@datum3", System.Data.SqlDbType.VarChar, 50, "datum3"), New System.Data.SqlClient.SqlParameter("@datum4", System.Data.SqlDbType.VarChar, 50, "datum4"), New System.Data.SqlClient.SqlParameter("@datum5", System.Data.SqlDbType.VarChar, 50, "datum5"), New System.Data.SqlClient.SqlParameter("@datum6", System.Data.SqlDbType.VarChar, 50, "datum6"), New System.Data.SqlClient.SqlParameter("@datum7", System.Data.SqlDbType.VarChar, 50, "datum7"), New System.Data.SqlClient.SqlParameter("@datum8", System.Data.SqlDbType.VarChar, 50, "datum8"), New System.Data.SqlClient.SqlParameter("@erstaelterals", System.Data.SqlDbType.VarChar, 50, "erstaelterals"), New System.Data.SqlClient.SqlParameter("@mutaelterasl", System.Data.SqlDbType.VarChar, 50, "mutaelterasl"), New System.Data.SqlClient.SqlParameter("@team", System.Data.SqlDbType.Int, 4, "team"), New System.Data.SqlClient.SqlParameter("@sort", System.Data.SqlDbType.VarChar, 1024, "sort"), New System.Data.SqlClient.SqlParameter("@aktive", System.Data.SqlDbType.Bit, 1, "aktive"), New System.Data.SqlClient.SqlParameter("@profiltyp", System.Data.SqlDbType.Int, 4, "profiltyp")})
        '
        'SqlConnection3
        '
        Me.SqlConnection3.ConnectionString = "data source=devhost.example;initial catalog=edoka_quavarel;integrated security=SSPI;persist securi" & _
            "ty info=False;workstation id=devhost.example;packet size=4096"
        Me.SqlConnection3.FireInfoMessageEventOnUserErrors = False
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[pv_profil_select]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection3
        Me.SqlSelectCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, "mitarbeiternr"), New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr")})
        '
        'SqlConnection2
        '
        Me.SqlConnection2.ConnectionString = "data source=dbhost2.example;initial catalog=edoka_parameter;persist security info=False" & _
            ";user id=sa;workstation id=ws2.example;packet size=4096"
        Me.SqlConnection2.FireInfoMessageEventOnUserErrors = False
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "data source=devhost.example;initial catalog=edoka;persist security info=False;user id=sa;work" & _
            "station id=devhost.example;packet size=4096"
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'txtnrpar00
        '
        Me.txtnrpar00.ContextMenu = Me.MnuSearch
        Me.txtnrpar00.Location = New System.Drawing.Point(444, 3)
        Me.txtnrpar00.Name = "txtnrpar00"
        Me.txtnrpar00.Size = New System.Drawing.Size(112, 20)
        Me.txtnrpar00.TabIndex = 7
        '
        'MnuSearch
        '
        Me.MnuSearch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemPartnersuche, Me.MenuItemVVSuche, Me.MenuItemValorSuche, Me.MenuItemISINSUche})
        '
        'MenuItemPartnersuche
        '
        Me.MenuItemPartnersuche.Index = 0
        Me.MenuItemPartnersuche.Text = "Partner"
        '
        'MenuItemVVSuche
        '
        Me.MenuItemVVSuche.Index = 1
        Me.MenuItemVVSuche.Text = "VV-Nr."
        '
        'MenuItemValorSuche
        '
        Me.MenuItemValorSuche.Index = 2
        Me.MenuItemValorSuche.Text = "Valor"
        '
        'MenuItemISINSUche
        '
        Me.MenuItemISINSUche.Index = 3
        Me.MenuItemISINSUche.Text = "ISIN"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(265, 521)
        Me.Panel1.TabIndex = 8
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.Panel4)
        Me.pnlSearch.Controls.Add(Me.Panel3)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(265, 521)
        Me.pnlSearch.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.tvstruktur)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(265, 495)
        Me.Panel4.TabIndex = 1
        '
        'tvstruktur
        '
        Me.tvstruktur.ContextMenu = Me.ContextMenu2
        Me.tvstruktur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvstruktur.ImageIndex = 0
        Me.tvstruktur.ImageList = Me.ImageList3
        Me.tvstruktur.Location = New System.Drawing.Point(0, 0)
        Me.tvstruktur.Name = "tvstruktur"
        Me.tvstruktur.SelectedImageIndex = 0
        Me.tvstruktur.Size = New System.Drawing.Size(265, 495)
        Me.tvstruktur.TabIndex = 4
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem15, Me.MenuItem12, Me.MenuItem8, Me.MenuItem9, Me.MenuItem19, Me.MenuItem22, Me.MenuItem20, Me.MenuItem10, Me.MenuItem11, Me.MenuItem46, Me.MenuItem52, Me.mnuFreitextSuche, Me.mnublkunde, Me.MnuEigenerDokumentordner, Me.MenuItem58, Me.MenuItem59})
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.MenuItem7.Text = "Partnerdossier öffnen"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 1
        Me.MenuItem15.Text = "&Dokument für gewählten Partner erstellen"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "Dokument erstellen"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuItem8.Text = "Aktualisieren"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 4
        Me.MenuItem9.Text = "-"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 5
        Me.MenuItem19.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.MenuItem19.Text = "Alle Dokumente des Partners"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 6
        Me.MenuItem22.Text = "&Partnerdetails anzeigen"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 7
        Me.MenuItem20.Text = "-"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 8
        Me.MenuItem10.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.MenuItem10.Text = "Knoten öffnen"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 9
        Me.MenuItem11.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.MenuItem11.Text = "Knoten schliessen"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 10
        Me.MenuItem46.Text = "E-Mail senden"
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 11
        Me.MenuItem52.Text = "-"
        Me.MenuItem52.Visible = False
        '
        'mnuFreitextSuche
        '
        Me.mnuFreitextSuche.Index = 12
        Me.mnuFreitextSuche.Text = "Freitextsuche"
        '
        'mnublkunde
        '
        Me.mnublkunde.Index = 13
        Me.mnublkunde.Text = "Banklagernd-Dossier anzeigen"
        '
        'MnuEigenerDokumentordner
        '
        Me.MnuEigenerDokumentordner.Index = 14
        Me.MnuEigenerDokumentordner.Text = "Eigener Dokumentordner erstellen"
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 15
        Me.MenuItem58.Text = "-"
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 16
        Me.MenuItem59.Text = "Link auf Ordner versenden"
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        Me.ImageList3.Images.SetKeyName(1, "")
        Me.ImageList3.Images.SetKeyName(2, "")
        Me.ImageList3.Images.SetKeyName(3, "")
        Me.ImageList3.Images.SetKeyName(4, "")
        Me.ImageList3.Images.SetKeyName(5, "")
        Me.ImageList3.Images.SetKeyName(6, "")
        Me.ImageList3.Images.SetKeyName(7, "")
        Me.ImageList3.Images.SetKeyName(8, "")
        Me.ImageList3.Images.SetKeyName(9, "")
        Me.ImageList3.Images.SetKeyName(10, "")
        Me.ImageList3.Images.SetKeyName(11, "")
        Me.ImageList3.Images.SetKeyName(12, "")
        Me.ImageList3.Images.SetKeyName(13, "")
        Me.ImageList3.Images.SetKeyName(14, "")
        Me.ImageList3.Images.SetKeyName(15, "")
        Me.ImageList3.Images.SetKeyName(16, "")
        Me.ImageList3.Images.SetKeyName(17, "")
        Me.ImageList3.Images.SetKeyName(18, "")
        Me.ImageList3.Images.SetKeyName(19, "")
        Me.ImageList3.Images.SetKeyName(20, "")
        Me.ImageList3.Images.SetKeyName(21, "")
        Me.ImageList3.Images.SetKeyName(22, "")
        Me.ImageList3.Images.SetKeyName(23, "")
        Me.ImageList3.Images.SetKeyName(24, "")
        Me.ImageList3.Images.SetKeyName(25, "")
        Me.ImageList3.Images.SetKeyName(26, "")
        Me.ImageList3.Images.SetKeyName(27, "")
        Me.ImageList3.Images.SetKeyName(28, "")
        Me.ImageList3.Images.SetKeyName(29, "")
        Me.ImageList3.Images.SetKeyName(30, "")
        Me.ImageList3.Images.SetKeyName(31, "")
        Me.ImageList3.Images.SetKeyName(32, "")
        Me.ImageList3.Images.SetKeyName(33, "")
        Me.ImageList3.Images.SetKeyName(34, "")
        Me.ImageList3.Images.SetKeyName(35, "")
        Me.ImageList3.Images.SetKeyName(36, "")
        Me.ImageList3.Images.SetKeyName(37, "")
        Me.ImageList3.Images.SetKeyName(38, "")
        Me.ImageList3.Images.SetKeyName(39, "")
        Me.ImageList3.Images.SetKeyName(40, "")
        Me.ImageList3.Images.SetKeyName(41, "")
        Me.ImageList3.Images.SetKeyName(42, "")
        Me.ImageList3.Images.SetKeyName(43, "")
        Me.ImageList3.Images.SetKeyName(44, "")
        Me.ImageList3.Images.SetKeyName(45, "")
        Me.ImageList3.Images.SetKeyName(46, "")
        Me.ImageList3.Images.SetKeyName(47, "")
        Me.ImageList3.Images.SetKeyName(48, "")
        Me.ImageList3.Images.SetKeyName(49, "")
        Me.ImageList3.Images.SetKeyName(50, "")
        Me.ImageList3.Images.SetKeyName(51, "")
        Me.ImageList3.Images.SetKeyName(52, "")
        Me.ImageList3.Images.SetKeyName(53, "")
        Me.ImageList3.Images.SetKeyName(54, "")
        Me.ImageList3.Images.SetKeyName(55, "")
        Me.ImageList3.Images.SetKeyName(56, "")
        Me.ImageList3.Images.SetKeyName(57, "")
        Me.ImageList3.Images.SetKeyName(58, "")
        Me.ImageList3.Images.SetKeyName(59, "")
        Me.ImageList3.Images.SetKeyName(60, "")
        Me.ImageList3.Images.SetKeyName(61, "")
        Me.ImageList3.Images.SetKeyName(62, "")
        Me.ImageList3.Images.SetKeyName(63, "")
        Me.ImageList3.Images.SetKeyName(64, "")
        Me.ImageList3.Images.SetKeyName(65, "")
        Me.ImageList3.Images.SetKeyName(66, "")
        Me.ImageList3.Images.SetKeyName(67, "sbo.ico")
        Me.ImageList3.Images.SetKeyName(68, "pdf.png")
        Me.ImageList3.Images.SetKeyName(69, "Person1.png")
        Me.ImageList3.Images.SetKeyName(70, "Partner.png")
        Me.ImageList3.Images.SetKeyName(71, "pdfform.png")
        Me.ImageList3.Images.SetKeyName(72, "pdf.png")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblpageno)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 495)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(265, 26)
        Me.Panel3.TabIndex = 0
        '
        'lblpageno
        '
        Me.lblpageno.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblpageno.Location = New System.Drawing.Point(116, 4)
        Me.lblpageno.Name = "lblpageno"
        Me.lblpageno.Size = New System.Drawing.Size(40, 16)
        Me.lblpageno.TabIndex = 6
        Me.lblpageno.Text = "1"
        Me.lblpageno.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button8
        '
        Me.Button8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button8.Location = New System.Drawing.Point(244, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(32, 22)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "Button8"
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button7.Location = New System.Drawing.Point(244, -4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(32, 22)
        Me.Button7.TabIndex = 4
        Me.Button7.Text = "Button7"
        Me.Button7.Visible = False
        '
        'Button6
        '
        Me.Button6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(156, 4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(56, 16)
        Me.Button6.TabIndex = 3
        '
        'Button5
        '
        Me.Button5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(60, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(56, 16)
        Me.Button5.TabIndex = 2
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(212, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(48, 16)
        Me.Button4.TabIndex = 1
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(56, 16)
        Me.Button3.TabIndex = 0
        '
        'ImageList3_Sik
        '
        Me.ImageList3_Sik.ImageStream = CType(resources.GetObject("ImageList3_Sik.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3_Sik.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3_Sik.Images.SetKeyName(0, "")
        Me.ImageList3_Sik.Images.SetKeyName(1, "")
        Me.ImageList3_Sik.Images.SetKeyName(2, "")
        Me.ImageList3_Sik.Images.SetKeyName(3, "")
        Me.ImageList3_Sik.Images.SetKeyName(4, "")
        Me.ImageList3_Sik.Images.SetKeyName(5, "")
        Me.ImageList3_Sik.Images.SetKeyName(6, "")
        Me.ImageList3_Sik.Images.SetKeyName(7, "")
        Me.ImageList3_Sik.Images.SetKeyName(8, "")
        Me.ImageList3_Sik.Images.SetKeyName(9, "")
        Me.ImageList3_Sik.Images.SetKeyName(10, "")
        Me.ImageList3_Sik.Images.SetKeyName(11, "")
        Me.ImageList3_Sik.Images.SetKeyName(12, "")
        Me.ImageList3_Sik.Images.SetKeyName(13, "")
        Me.ImageList3_Sik.Images.SetKeyName(14, "")
        Me.ImageList3_Sik.Images.SetKeyName(15, "")
        Me.ImageList3_Sik.Images.SetKeyName(16, "")
        Me.ImageList3_Sik.Images.SetKeyName(17, "")
        Me.ImageList3_Sik.Images.SetKeyName(18, "")
        Me.ImageList3_Sik.Images.SetKeyName(19, "")
        Me.ImageList3_Sik.Images.SetKeyName(20, "")
        Me.ImageList3_Sik.Images.SetKeyName(21, "")
        Me.ImageList3_Sik.Images.SetKeyName(22, "")
        Me.ImageList3_Sik.Images.SetKeyName(23, "")
        Me.ImageList3_Sik.Images.SetKeyName(24, "")
        Me.ImageList3_Sik.Images.SetKeyName(25, "")
        Me.ImageList3_Sik.Images.SetKeyName(26, "")
        Me.ImageList3_Sik.Images.SetKeyName(27, "")
        Me.ImageList3_Sik.Images.SetKeyName(28, "")
        Me.ImageList3_Sik.Images.SetKeyName(29, "")
        Me.ImageList3_Sik.Images.SetKeyName(30, "")
        Me.ImageList3_Sik.Images.SetKeyName(31, "")
        Me.ImageList3_Sik.Images.SetKeyName(32, "")
        Me.ImageList3_Sik.Images.SetKeyName(33, "")
        Me.ImageList3_Sik.Images.SetKeyName(34, "")
        Me.ImageList3_Sik.Images.SetKeyName(35, "")
        Me.ImageList3_Sik.Images.SetKeyName(36, "")
        Me.ImageList3_Sik.Images.SetKeyName(37, "")
        Me.ImageList3_Sik.Images.SetKeyName(38, "")
        Me.ImageList3_Sik.Images.SetKeyName(39, "")
        Me.ImageList3_Sik.Images.SetKeyName(40, "")
        Me.ImageList3_Sik.Images.SetKeyName(41, "")
        Me.ImageList3_Sik.Images.SetKeyName(42, "")
        Me.ImageList3_Sik.Images.SetKeyName(43, "")
        Me.ImageList3_Sik.Images.SetKeyName(44, "")
        Me.ImageList3_Sik.Images.SetKeyName(45, "")
        Me.ImageList3_Sik.Images.SetKeyName(46, "")
        Me.ImageList3_Sik.Images.SetKeyName(47, "")
        Me.ImageList3_Sik.Images.SetKeyName(48, "")
        Me.ImageList3_Sik.Images.SetKeyName(49, "")
        Me.ImageList3_Sik.Images.SetKeyName(50, "")
        Me.ImageList3_Sik.Images.SetKeyName(51, "")
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(265, 28)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 521)
        Me.Splitter1.TabIndex = 9
        Me.Splitter1.TabStop = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem3, Me.MenuItem16, Me.MnuAbgeschlossen, Me.MenuItem36, Me.MenuItem33, Me.MenuItem44, Me.MenuItem49, Me.MenuItem5, Me.MenuItem6, Me.MenuItem21, Me.MenuItem13, Me.MenuItem29, Me.MenuItem31, Me.mnuDokKopieren, Me.MenuItem53, Me.MenuItem30, Me.MenuItem23, Me.mnuSendMessage, Me.mnuDokTypInfo, Me.MenuItem56, Me.MenuItem42, Me.MenuItem45, Me.MenuItem14, Me.mnuFilterbeibehalten, Me.mnuHostNotizenAnzeigen, Me.MnuElektrDossierTrenner, Me.MnuElektrDossierMultiSelect, Me.MnuElektrDossierDragDrop, Me.MenuItem54, Me.MenuItem55, Me.MenuItem57})
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "Dokument &anzeigen"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "Dokument &bearbeiten"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.Text = "Dokument &löschen"
        '
        'MnuAbgeschlossen
        '
        Me.MnuAbgeschlossen.Index = 3
        Me.MnuAbgeschlossen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuABDokLoeschen, Me.MnuABDokAufheben, Me.MnuDokumentreaktivieren})
        Me.MnuAbgeschlossen.Text = "&Abgeschlossenes Dokument"
        '
        'MnuABDokLoeschen
        '
        Me.MnuABDokLoeschen.Index = 0
        Me.MnuABDokLoeschen.Text = "Löschen"
        '
        'MnuABDokAufheben
        '
        Me.MnuABDokAufheben.Index = 1
        Me.MnuABDokAufheben.Text = "Aufheben"
        '
        'MnuDokumentreaktivieren
        '
        Me.MnuDokumentreaktivieren.Index = 2
        Me.MnuDokumentreaktivieren.Text = "Dokument reaktivieren"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 4
        Me.MenuItem36.Text = "-"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 5
        Me.MenuItem33.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem34, Me.MenuItem35})
        Me.MenuItem33.Text = "Dokument &drucken"
        Me.MenuItem33.Visible = False
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 0
        Me.MenuItem34.Text = "&Office-Dokument drucken"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 1
        Me.MenuItem35.Text = "&Cold-Dokument drucken"
        Me.MenuItem35.Visible = False
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 6
        Me.MenuItem44.Text = "Office-Dokument anzeigen"
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 7
        Me.MenuItem49.Text = "&Alle Dokumente des Geschäftsfalles anzeigen"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 8
        Me.MenuItem5.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 9
        Me.MenuItem6.Text = "&Status/Verantwortlicher wechseln"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 10
        Me.MenuItem21.Text = "Dokument&informationen bearbeiten"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 11
        Me.MenuItem13.Text = "-"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 12
        Me.MenuItem29.Text = "Dokument für gewählten Partner &erstellen"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 13
        Me.MenuItem31.Text = "D&okument erstellen"
        '
        'mnuDokKopieren
        '
        Me.mnuDokKopieren.Index = 14
        Me.mnuDokKopieren.Text = "Dokument kopieren"
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 15
        Me.MenuItem53.Text = "-"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 16
        Me.MenuItem30.Text = "-"
        Me.MenuItem30.Visible = False
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 17
        Me.MenuItem23.Text = "-"
        Me.MenuItem23.Visible = False
        '
        'mnuSendMessage
        '
        Me.mnuSendMessage.Index = 18
        Me.mnuSendMessage.Text = "EDOKA-&Meldung versenden"
        '
        'mnuDokTypInfo
        '
        Me.mnuDokTypInfo.Index = 19
        Me.mnuDokTypInfo.Text = "Information zur Dokumentvorlage"
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 20
        Me.MenuItem56.Text = "-"
        Me.MenuItem56.Visible = False
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 21
        Me.MenuItem42.Text = "-"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 22
        Me.MenuItem45.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem24, Me.MenuItem25, Me.MenuItem43})
        Me.MenuItem45.Text = "Spalten-Definitionen"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 0
        Me.MenuItem24.Text = "Spalten-Selektion"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 1
        Me.MenuItem25.Text = "Spalten-Darstellung sichern"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 2
        Me.MenuItem43.Text = "Standard-Spalten-Darstellung"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 23
        Me.MenuItem14.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.MenuItem14.Text = "Aktualisieren"
        '
        'mnuFilterbeibehalten
        '
        Me.mnuFilterbeibehalten.Index = 24
        Me.mnuFilterbeibehalten.Text = "Filter beibehalten"
        '
        'mnuHostNotizenAnzeigen
        '
        Me.mnuHostNotizenAnzeigen.Index = 25
        Me.mnuHostNotizenAnzeigen.Text = "Notizen anzeigen"
        '
        'MnuElektrDossierTrenner
        '
        Me.MnuElektrDossierTrenner.Index = 26
        Me.MnuElektrDossierTrenner.Text = "-"
        '
        'MnuElektrDossierMultiSelect
        '
        Me.MnuElektrDossierMultiSelect.Index = 27
        Me.MnuElektrDossierMultiSelect.Text = "Mehrfach-Auswahl "
        '
        'MnuElektrDossierDragDrop
        '
        Me.MnuElektrDossierDragDrop.Index = 28
        Me.MnuElektrDossierDragDrop.Text = "Drag&Drop"
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 29
        Me.MenuItem54.Text = "-"
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 30
        Me.MenuItem55.Text = "Link versenden (Dokument anzeigen)"
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 31
        Me.MenuItem57.Text = "Link versenden (Dokument positionieren)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageAllgemein)
        Me.TabControl1.Controls.Add(Me.TabPageStatus)
        Me.TabControl1.Controls.Add(Me.TabPageDokumentwerte)
        Me.TabControl1.Controls.Add(Me.TabPageZuordnung)
        Me.TabControl1.Controls.Add(Me.TabPageNotizen)
        Me.TabControl1.Controls.Add(Me.TabPageInfomeldung)
        Me.TabControl1.Controls.Add(Me.TabPageBerechtigung)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl1.Location = New System.Drawing.Point(268, 301)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(716, 248)
        Me.TabControl1.TabIndex = 12
        '
        'TabPageAllgemein
        '
        Me.TabPageAllgemein.BackColor = System.Drawing.Color.Transparent
        Me.TabPageAllgemein.ContextMenu = Me.ContextMenuAllgemein
        Me.TabPageAllgemein.Controls.Add(Me.pnlzensur1)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox18)
        Me.TabPageAllgemein.Controls.Add(Me.Label19)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox14)
        Me.TabPageAllgemein.Controls.Add(Me.Label15)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox13)
        Me.TabPageAllgemein.Controls.Add(Me.Label14)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox12)
        Me.TabPageAllgemein.Controls.Add(Me.Label12)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox11)
        Me.TabPageAllgemein.Controls.Add(Me.Label11)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox10)
        Me.TabPageAllgemein.Controls.Add(Me.Label10)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox9)
        Me.TabPageAllgemein.Controls.Add(Me.Label9)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox8)
        Me.TabPageAllgemein.Controls.Add(Me.Label8)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox7)
        Me.TabPageAllgemein.Controls.Add(Me.Label7)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox6)
        Me.TabPageAllgemein.Controls.Add(Me.Label6)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox5)
        Me.TabPageAllgemein.Controls.Add(Me.Label5)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox4)
        Me.TabPageAllgemein.Controls.Add(Me.Label4)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox3)
        Me.TabPageAllgemein.Controls.Add(Me.Label3)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox2)
        Me.TabPageAllgemein.Controls.Add(Me.Label2)
        Me.TabPageAllgemein.Controls.Add(Me.TextBox1)
        Me.TabPageAllgemein.Controls.Add(Me.Label1)
        Me.TabPageAllgemein.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAllgemein.Name = "TabPageAllgemein"
        Me.TabPageAllgemein.Size = New System.Drawing.Size(708, 222)
        Me.TabPageAllgemein.TabIndex = 0
        Me.TabPageAllgemein.Text = "Allgemein"
        '
        'ContextMenuAllgemein
        '
        Me.ContextMenuAllgemein.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDruckAllgemein})
        '
        'mnuDruckAllgemein
        '
        Me.mnuDruckAllgemein.Index = 0
        Me.mnuDruckAllgemein.Text = "Allgemeine Daten drucken"
        '
        'pnlzensur1
        '
        Me.pnlzensur1.Controls.Add(Me.lblzensur1)
        Me.pnlzensur1.Location = New System.Drawing.Point(96, 184)
        Me.pnlzensur1.Name = "pnlzensur1"
        Me.pnlzensur1.Size = New System.Drawing.Size(512, 32)
        Me.pnlzensur1.TabIndex = 30
        '
        'lblzensur1
        '
        Me.lblzensur1.Location = New System.Drawing.Point(0, 8)
        Me.lblzensur1.Name = "lblzensur1"
        Me.lblzensur1.Size = New System.Drawing.Size(650, 23)
        Me.lblzensur1.TabIndex = 0
        Me.lblzensur1.Text = "Label21"
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox18.ForeColor = System.Drawing.Color.Black
        Me.TextBox18.Location = New System.Drawing.Point(96, 64)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.ReadOnly = True
        Me.TextBox18.Size = New System.Drawing.Size(208, 20)
        Me.TextBox18.TabIndex = 29
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 16)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Barcodekleber"
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox14.ForeColor = System.Drawing.Color.Black
        Me.TextBox14.Location = New System.Drawing.Point(392, 160)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(208, 20)
        Me.TextBox14.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(312, 160)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 23)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Termin"
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox13.ForeColor = System.Drawing.Color.Black
        Me.TextBox13.Location = New System.Drawing.Point(96, 160)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(208, 20)
        Me.TextBox13.TabIndex = 25
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 160)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 23)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Verantwortlich"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox12.ForeColor = System.Drawing.Color.Black
        Me.TextBox12.Location = New System.Drawing.Point(96, 192)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(504, 24)
        Me.TextBox12.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 192)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 23)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Bemerkung"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox11.ForeColor = System.Drawing.Color.Black
        Me.TextBox11.Location = New System.Drawing.Point(96, 136)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(208, 20)
        Me.TextBox11.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 23)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Dokumentstatus"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox10.ForeColor = System.Drawing.Color.Black
        Me.TextBox10.Location = New System.Drawing.Point(392, 88)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(208, 20)
        Me.TextBox10.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(312, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Mutiert durch"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox9.ForeColor = System.Drawing.Color.Black
        Me.TextBox9.Location = New System.Drawing.Point(392, 64)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(208, 20)
        Me.TextBox9.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(312, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Mutiert am"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(392, 136)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(208, 20)
        Me.TextBox8.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(312, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 23)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Gesperrt durch"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox7.ForeColor = System.Drawing.Color.Black
        Me.TextBox7.Location = New System.Drawing.Point(392, 112)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(208, 20)
        Me.TextBox7.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(312, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 23)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Gesperrt am"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Location = New System.Drawing.Point(392, 40)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(208, 20)
        Me.TextBox6.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(312, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 23)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Erstellt durch"
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox5.ForeColor = System.Drawing.Color.Black
        Me.TextBox5.Location = New System.Drawing.Point(392, 16)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(208, 20)
        Me.TextBox5.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(312, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 23)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Erstellt am"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(96, 112)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(208, 20)
        Me.TextBox4.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 23)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bezeichnung"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(96, 88)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(208, 20)
        Me.TextBox3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Dokumentart"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(96, 16)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(208, 20)
        Me.TextBox2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Partner"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(96, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(208, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dokument-ID"
        '
        'TabPageStatus
        '
        Me.TabPageStatus.Controls.Add(Me.Statuslist)
        Me.TabPageStatus.Controls.Add(Me.Panel2)
        Me.TabPageStatus.Location = New System.Drawing.Point(4, 22)
        Me.TabPageStatus.Name = "TabPageStatus"
        Me.TabPageStatus.Size = New System.Drawing.Size(544, 222)
        Me.TabPageStatus.TabIndex = 1
        Me.TabPageStatus.Text = "Dokumentstatus"
        '
        'Statuslist
        '
        Me.Statuslist.AllowArrows = False
        Me.Statuslist.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Statuslist.CollapseColor = System.Drawing.Color.Transparent
        Me.Statuslist.ContextMenu = Me.ContextMenu9
        Me.Statuslist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statuslist.ExpandColor = System.Drawing.Color.Transparent
        Me.Statuslist.GroupByCaption = "Drag a column header here to group by that column"
        Me.Statuslist.Images.Add(CType(resources.GetObject("Statuslist.Images"), System.Drawing.Image))
        Me.Statuslist.Location = New System.Drawing.Point(0, 32)
        Me.Statuslist.Name = "Statuslist"
        Me.Statuslist.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.Statuslist.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.Statuslist.PreviewInfo.ZoomFactor = 75
        Me.Statuslist.PrintInfo.PageSettings = CType(resources.GetObject("Statuslist.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.Statuslist.RowSubDividerColor = System.Drawing.Color.Transparent
        Me.Statuslist.Size = New System.Drawing.Size(544, 190)
        Me.Statuslist.TabIndex = 3
        Me.Statuslist.Text = "C1TrueDBGrid1"
        Me.Statuslist.PropBag = resources.GetString("Statuslist.PropBag")
        '
        'ContextMenu9
        '
        Me.ContextMenu9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem32, Me.mnuDruckDokStatus})
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 0
        Me.MenuItem32.Text = "Status setzen"
        '
        'mnuDruckDokStatus
        '
        Me.mnuDruckDokStatus.Index = 1
        Me.mnuDruckDokStatus.Text = "Dokumentstatus drucken"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RBStatusHistory)
        Me.Panel2.Controls.Add(Me.RBStatusAktuell)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(544, 32)
        Me.Panel2.TabIndex = 1
        '
        'RBStatusHistory
        '
        Me.RBStatusHistory.Location = New System.Drawing.Point(88, 6)
        Me.RBStatusHistory.Name = "RBStatusHistory"
        Me.RBStatusHistory.Size = New System.Drawing.Size(64, 24)
        Me.RBStatusHistory.TabIndex = 4
        Me.RBStatusHistory.Text = "History"
        '
        'RBStatusAktuell
        '
        Me.RBStatusAktuell.Checked = True
        Me.RBStatusAktuell.Location = New System.Drawing.Point(16, 6)
        Me.RBStatusAktuell.Name = "RBStatusAktuell"
        Me.RBStatusAktuell.Size = New System.Drawing.Size(56, 24)
        Me.RBStatusAktuell.TabIndex = 3
        Me.RBStatusAktuell.TabStop = True
        Me.RBStatusAktuell.Text = "Aktuell"
        '
        'TabPageDokumentwerte
        '
        Me.TabPageDokumentwerte.Controls.Add(Me.TabControl2)
        Me.TabPageDokumentwerte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDokumentwerte.Name = "TabPageDokumentwerte"
        Me.TabPageDokumentwerte.Size = New System.Drawing.Size(544, 222)
        Me.TabPageDokumentwerte.TabIndex = 2
        Me.TabPageDokumentwerte.Text = "Dokumentwerte"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(544, 222)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlzensur2)
        Me.TabPage1.Controls.Add(Me.ColdList)
        Me.TabPage1.Controls.Add(Me.Splitter2)
        Me.TabPage1.Controls.Add(Me.ColdListDokumente)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(536, 196)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dokumentarchivierung"
        '
        'pnlzensur2
        '
        Me.pnlzensur2.Controls.Add(Me.lblzensur2)
        Me.pnlzensur2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlzensur2.Location = New System.Drawing.Point(339, 0)
        Me.pnlzensur2.Name = "pnlzensur2"
        Me.pnlzensur2.Size = New System.Drawing.Size(197, 196)
        Me.pnlzensur2.TabIndex = 19
        '
        'ColdList
        '
        Me.ColdList.AllowUpdate = False
        Me.ColdList.AllowUpdateOnBlur = False
        Me.ColdList.AlternatingRows = True
        Me.ColdList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColdList.GroupByCaption = "Drag a column header here to group by that column"
        Me.ColdList.Images.Add(CType(resources.GetObject("ColdList.Images"), System.Drawing.Image))
        Me.ColdList.Location = New System.Drawing.Point(339, 0)
        Me.ColdList.Name = "ColdList"
        Me.ColdList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.ColdList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.ColdList.PreviewInfo.ZoomFactor = 75
        Me.ColdList.PrintInfo.PageSettings = CType(resources.GetObject("ColdList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.ColdList.Size = New System.Drawing.Size(197, 196)
        Me.ColdList.TabIndex = 18
        Me.ColdList.Text = "C1TrueDBGrid1"
        Me.ColdList.PropBag = resources.GetString("ColdList.PropBag")
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(336, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 196)
        Me.Splitter2.TabIndex = 17
        Me.Splitter2.TabStop = False
        '
        'lblzensur2
        '
        Me.lblzensur2.Location = New System.Drawing.Point(8, 8)
        Me.lblzensur2.Name = "lblzensur2"
        Me.lblzensur2.Size = New System.Drawing.Size(624, 23)
        Me.lblzensur2.TabIndex = 16
        Me.lblzensur2.Text = "Label21"
        '
        'ColdListDokumente
        '
        Me.ColdListDokumente.AllowUpdate = False
        Me.ColdListDokumente.AllowUpdateOnBlur = False
        Me.ColdListDokumente.ContextMenu = Me.ContextMenu8
        Me.ColdListDokumente.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColdListDokumente.DataView = C1.Win.C1TrueDBGrid.DataViewEnum.Default
        Me.ColdListDokumente.Dock = System.Windows.Forms.DockStyle.Left
        Me.ColdListDokumente.FlatStyle = C1.Win.C1TrueDBGrid.FlatModeEnum.Flat
        Me.ColdListDokumente.GroupByCaption = "Drag a column header here to group by that column"
        Me.ColdListDokumente.Images.Add(CType(resources.GetObject("ColdListDokumente.Images"), System.Drawing.Image))
        Me.ColdListDokumente.Location = New System.Drawing.Point(0, 0)
        Me.ColdListDokumente.Name = "ColdListDokumente"
        Me.ColdListDokumente.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.ColdListDokumente.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.ColdListDokumente.PreviewInfo.ZoomFactor = 75
        Me.ColdListDokumente.PrintInfo.PageSettings = CType(resources.GetObject("ColdListDokumente.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.ColdListDokumente.RowDivider.Color = System.Drawing.Color.Transparent
        Me.ColdListDokumente.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.None
        Me.ColdListDokumente.RowSubDividerColor = System.Drawing.Color.Transparent
        Me.ColdListDokumente.Size = New System.Drawing.Size(336, 196)
        Me.ColdListDokumente.TabIndex = 13
        Me.ColdListDokumente.Text = "C1TrueDBGrid1"
        Me.ColdListDokumente.PropBag = resources.GetString("ColdListDokumente.PropBag")
        '
        'ContextMenu8
        '
        Me.ContextMenu8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem28, Me.MenuItem38, Me.MenuItem50, Me.MenuItem51, Me.mnuDruckDokumentwerte})
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 0
        Me.MenuItem28.Text = "Dokument anzeigen"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 1
        Me.MenuItem38.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem40, Me.MenuItem41, Me.MenuItem39})
        Me.MenuItem38.Text = "&Status-Mutation"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 0
        Me.MenuItem40.Text = "&Alt"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 1
        Me.MenuItem41.Text = "&Aktuell"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 2
        Me.MenuItem39.Text = "&Ungültig"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 2
        Me.MenuItem50.Text = "Eintrag Löschen"
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 3
        Me.MenuItem51.Text = "Eintrag 'Aktiv' setzen"
        '
        'mnuDruckDokumentwerte
        '
        Me.mnuDruckDokumentwerte.Index = 4
        Me.mnuDruckDokumentwerte.Text = "Dokumentwerte drucken"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBox17)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.TextBox16)
        Me.TabPage3.Controls.Add(Me.TextBox15)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(537, 199)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Diverse"
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TextBox17.Location = New System.Drawing.Point(104, 72)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.ReadOnly = True
        Me.TextBox17.Size = New System.Drawing.Size(296, 20)
        Me.TextBox17.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 23)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Zuständig"
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TextBox16.Location = New System.Drawing.Point(104, 32)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(296, 20)
        Me.TextBox16.TabIndex = 3
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.SystemColors.HighlightText
        Me.TextBox15.Location = New System.Drawing.Point(104, 8)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(296, 20)
        Me.TextBox15.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 23)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Unterschrift rechts"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 23)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Unterschrift links"
        '
        'TabPageZuordnung
        '
        Me.TabPageZuordnung.Controls.Add(Me.pnlzensur4)
        Me.TabPageZuordnung.Controls.Add(Me.Zuordnungslist)
        Me.TabPageZuordnung.Location = New System.Drawing.Point(4, 22)
        Me.TabPageZuordnung.Name = "TabPageZuordnung"
        Me.TabPageZuordnung.Size = New System.Drawing.Size(544, 222)
        Me.TabPageZuordnung.TabIndex = 6
        Me.TabPageZuordnung.Text = "Dokumentzuordnungen"
        '
        'pnlzensur4
        '
        Me.pnlzensur4.Controls.Add(Me.lblzensur4)
        Me.pnlzensur4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlzensur4.Location = New System.Drawing.Point(0, 0)
        Me.pnlzensur4.Name = "pnlzensur4"
        Me.pnlzensur4.Size = New System.Drawing.Size(544, 222)
        Me.pnlzensur4.TabIndex = 15
        '
        'lblzensur4
        '
        Me.lblzensur4.Location = New System.Drawing.Point(8, 8)
        Me.lblzensur4.Name = "lblzensur4"
        Me.lblzensur4.Size = New System.Drawing.Size(640, 23)
        Me.lblzensur4.TabIndex = 0
        Me.lblzensur4.Text = "Label21"
        '
        'Zuordnungslist
        '
        Me.Zuordnungslist.AllowUpdate = False
        Me.Zuordnungslist.AllowUpdateOnBlur = False
        Me.Zuordnungslist.AlternatingRows = True
        Me.Zuordnungslist.ContextMenu = Me.ContextMenu7
        Me.Zuordnungslist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Zuordnungslist.GroupByCaption = "Drag a column header here to group by that column"
        Me.Zuordnungslist.Images.Add(CType(resources.GetObject("Zuordnungslist.Images"), System.Drawing.Image))
        Me.Zuordnungslist.Location = New System.Drawing.Point(0, 0)
        Me.Zuordnungslist.Name = "Zuordnungslist"
        Me.Zuordnungslist.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.Zuordnungslist.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.Zuordnungslist.PreviewInfo.ZoomFactor = 75
        Me.Zuordnungslist.PrintInfo.PageSettings = CType(resources.GetObject("Zuordnungslist.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.Zuordnungslist.Size = New System.Drawing.Size(544, 222)
        Me.Zuordnungslist.TabIndex = 14
        Me.Zuordnungslist.Text = "C1TrueDBGrid1"
        Me.Zuordnungslist.PropBag = resources.GetString("Zuordnungslist.PropBag")
        '
        'ContextMenu7
        '
        Me.ContextMenu7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem26, Me.MenuItem47, Me.MenuItem48, Me.mnuDruckZuordnung})
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 0
        Me.MenuItem26.Text = "Dokument anzeigen"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 1
        Me.MenuItem47.Text = "Partner-Dossier anzeigen"
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 2
        Me.MenuItem48.Text = "&Alle Dokumente des Geschäftsfalles anzeigen"
        '
        'mnuDruckZuordnung
        '
        Me.mnuDruckZuordnung.Index = 3
        Me.mnuDruckZuordnung.Text = "Dokumentzuordnungen drucken"
        '
        'TabPageNotizen
        '
        Me.TabPageNotizen.Controls.Add(Me.pnlzensur5)
        Me.TabPageNotizen.Controls.Add(Me.Notizlist)
        Me.TabPageNotizen.Location = New System.Drawing.Point(4, 22)
        Me.TabPageNotizen.Name = "TabPageNotizen"
        Me.TabPageNotizen.Size = New System.Drawing.Size(544, 222)
        Me.TabPageNotizen.TabIndex = 5
        Me.TabPageNotizen.Text = "Notizen"
        '
        'pnlzensur5
        '
        Me.pnlzensur5.Controls.Add(Me.drpMiatarbeiter)
        Me.pnlzensur5.Controls.Add(Me.lblzensur5)
        Me.pnlzensur5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlzensur5.Location = New System.Drawing.Point(0, 0)
        Me.pnlzensur5.Name = "pnlzensur5"
        Me.pnlzensur5.Size = New System.Drawing.Size(544, 222)
        Me.pnlzensur5.TabIndex = 14
        '
        'drpMiatarbeiter
        '
        Me.drpMiatarbeiter.AllowColMove = True
        Me.drpMiatarbeiter.AllowColSelect = True
        Me.drpMiatarbeiter.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
        Me.drpMiatarbeiter.AlternatingRows = True
        Me.drpMiatarbeiter.CaptionStyle = CaptionStyle1
        Me.drpMiatarbeiter.ColumnCaptionHeight = 17
        Me.drpMiatarbeiter.ColumnFooterHeight = 17
        Me.drpMiatarbeiter.EvenRowStyle = EvenRowStyle1
        Me.drpMiatarbeiter.FetchRowStyles = False
        Me.drpMiatarbeiter.FooterStyle = FooterStyle1
        Me.drpMiatarbeiter.HeadingStyle = HeadingStyle1
        Me.drpMiatarbeiter.HighLightRowStyle = HighLightRowStyle1
        Me.drpMiatarbeiter.Images.Add(CType(resources.GetObject("drpMiatarbeiter.Images"), System.Drawing.Image))
        Me.drpMiatarbeiter.Location = New System.Drawing.Point(322, 71)
        Me.drpMiatarbeiter.Name = "drpMiatarbeiter"
        Me.drpMiatarbeiter.OddRowStyle = OddRowStyle1
        Me.drpMiatarbeiter.RecordSelectorStyle = RecordSelectorStyle1
        Me.drpMiatarbeiter.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.drpMiatarbeiter.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
        Me.drpMiatarbeiter.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.drpMiatarbeiter.ScrollTips = False
        Me.drpMiatarbeiter.Size = New System.Drawing.Size(40, 80)
        Me.drpMiatarbeiter.Style = Style1
        Me.drpMiatarbeiter.TabIndex = 3
        Me.drpMiatarbeiter.Text = "C1TrueDBDropdown1"
        Me.drpMiatarbeiter.Visible = False
        Me.drpMiatarbeiter.PropBag = resources.GetString("drpMiatarbeiter.PropBag")
        '
        'lblzensur5
        '
        Me.lblzensur5.Location = New System.Drawing.Point(8, 8)
        Me.lblzensur5.Name = "lblzensur5"
        Me.lblzensur5.Size = New System.Drawing.Size(648, 23)
        Me.lblzensur5.TabIndex = 0
        Me.lblzensur5.Text = "Label21"
        '
        'Notizlist
        '
        Me.Notizlist.AllowUpdate = False
        Me.Notizlist.AllowUpdateOnBlur = False
        Me.Notizlist.AlternatingRows = True
        Me.Notizlist.ContextMenu = Me.ContextMenu4
        Me.Notizlist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notizlist.GroupByCaption = "Drag a column header here to group by that column"
        Me.Notizlist.Images.Add(CType(resources.GetObject("Notizlist.Images"), System.Drawing.Image))
        Me.Notizlist.Location = New System.Drawing.Point(0, 0)
        Me.Notizlist.Name = "Notizlist"
        Me.Notizlist.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.Notizlist.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.Notizlist.PreviewInfo.ZoomFactor = 75
        Me.Notizlist.PrintInfo.PageSettings = CType(resources.GetObject("Notizlist.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.Notizlist.Size = New System.Drawing.Size(544, 222)
        Me.Notizlist.TabIndex = 13
        Me.Notizlist.Text = "C1TrueDBGrid1"
        Me.Notizlist.PropBag = resources.GetString("Notizlist.PropBag")
        '
        'ContextMenu4
        '
        Me.ContextMenu4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuNotizanzeigen, Me.mnuDruckNotizen})
        '
        'MnuNotizanzeigen
        '
        Me.MnuNotizanzeigen.Index = 0
        Me.MnuNotizanzeigen.Text = "&Notiz anzeigen"
        '
        'mnuDruckNotizen
        '
        Me.mnuDruckNotizen.Index = 1
        Me.mnuDruckNotizen.Text = "Notizen &drucken"
        '
        'TabPageInfomeldung
        '
        Me.TabPageInfomeldung.Controls.Add(Me.pnlzensur3)
        Me.TabPageInfomeldung.Controls.Add(Me.InfoMeldungList)
        Me.TabPageInfomeldung.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInfomeldung.Name = "TabPageInfomeldung"
        Me.TabPageInfomeldung.Size = New System.Drawing.Size(544, 222)
        Me.TabPageInfomeldung.TabIndex = 4
        Me.TabPageInfomeldung.Text = "Informationsmeldungen"
        '
        'pnlzensur3
        '
        Me.pnlzensur3.Controls.Add(Me.lblzensur3)
        Me.pnlzensur3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlzensur3.Location = New System.Drawing.Point(0, 0)
        Me.pnlzensur3.Name = "pnlzensur3"
        Me.pnlzensur3.Size = New System.Drawing.Size(544, 222)
        Me.pnlzensur3.TabIndex = 13
        '
        'lblzensur3
        '
        Me.lblzensur3.Location = New System.Drawing.Point(8, 8)
        Me.lblzensur3.Name = "lblzensur3"
        Me.lblzensur3.Size = New System.Drawing.Size(624, 23)
        Me.lblzensur3.TabIndex = 0
        Me.lblzensur3.Text = "Label21"
        '
        'InfoMeldungList
        '
        Me.InfoMeldungList.AllowUpdate = False
        Me.InfoMeldungList.AllowUpdateOnBlur = False
        Me.InfoMeldungList.AlternatingRows = True
        Me.InfoMeldungList.ContextMenu = Me.ContextMenuInfoMeldung
        Me.InfoMeldungList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoMeldungList.FetchRowStyles = True
        Me.InfoMeldungList.GroupByCaption = "Drag a column header here to group by that column"
        Me.InfoMeldungList.Images.Add(CType(resources.GetObject("InfoMeldungList.Images"), System.Drawing.Image))
        Me.InfoMeldungList.Location = New System.Drawing.Point(0, 0)
        Me.InfoMeldungList.Name = "InfoMeldungList"
        Me.InfoMeldungList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.InfoMeldungList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.InfoMeldungList.PreviewInfo.ZoomFactor = 75
        Me.InfoMeldungList.PrintInfo.PageSettings = CType(resources.GetObject("InfoMeldungList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.InfoMeldungList.Size = New System.Drawing.Size(544, 222)
        Me.InfoMeldungList.TabIndex = 12
        Me.InfoMeldungList.Text = "C1TrueDBGrid1"
        Me.InfoMeldungList.PropBag = resources.GetString("InfoMeldungList.PropBag")
        '
        'ContextMenuInfoMeldung
        '
        Me.ContextMenuInfoMeldung.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDruckInfoMeldung})
        '
        'mnuDruckInfoMeldung
        '
        Me.mnuDruckInfoMeldung.Index = 0
        Me.mnuDruckInfoMeldung.Text = "Informationsmeldungen drucken"
        '
        'TabPageBerechtigung
        '
        Me.TabPageBerechtigung.Controls.Add(Me.DokumentFunktionenList)
        Me.TabPageBerechtigung.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBerechtigung.Name = "TabPageBerechtigung"
        Me.TabPageBerechtigung.Size = New System.Drawing.Size(544, 222)
        Me.TabPageBerechtigung.TabIndex = 7
        Me.TabPageBerechtigung.Text = "Berechtigungseinschränkung"
        '
        'DokumentFunktionenList
        '
        Me.DokumentFunktionenList.AllowUpdate = False
        Me.DokumentFunktionenList.AllowUpdateOnBlur = False
        Me.DokumentFunktionenList.AlternatingRows = True
        Me.DokumentFunktionenList.ContextMenu = Me.ContextMenuBerechtigung
        Me.DokumentFunktionenList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DokumentFunktionenList.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokumentFunktionenList.Images.Add(CType(resources.GetObject("DokumentFunktionenList.Images"), System.Drawing.Image))
        Me.DokumentFunktionenList.Location = New System.Drawing.Point(0, 0)
        Me.DokumentFunktionenList.Name = "DokumentFunktionenList"
        Me.DokumentFunktionenList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokumentFunktionenList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokumentFunktionenList.PreviewInfo.ZoomFactor = 75
        Me.DokumentFunktionenList.PrintInfo.PageSettings = CType(resources.GetObject("DokumentFunktionenList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokumentFunktionenList.Size = New System.Drawing.Size(544, 222)
        Me.DokumentFunktionenList.TabIndex = 14
        Me.DokumentFunktionenList.Text = "C1TrueDBGrid1"
        Me.DokumentFunktionenList.PropBag = resources.GetString("DokumentFunktionenList.PropBag")
        '
        'ContextMenuBerechtigung
        '
        Me.ContextMenuBerechtigung.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDruckBerechtigung})
        '
        'mnuDruckBerechtigung
        '
        Me.mnuDruckBerechtigung.Index = 0
        Me.mnuDruckBerechtigung.Text = "Berechtigungseinschränkung drucken"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlzensur6)
        Me.TabPage2.Controls.Add(Me.ErsetzteDokumenteList)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(544, 222)
        Me.TabPage2.TabIndex = 8
        Me.TabPage2.Text = "Ersetzte Dokumente"
        '
        'pnlzensur6
        '
        Me.pnlzensur6.Controls.Add(Me.lblzensur6)
        Me.pnlzensur6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlzensur6.Location = New System.Drawing.Point(0, 0)
        Me.pnlzensur6.Name = "pnlzensur6"
        Me.pnlzensur6.Size = New System.Drawing.Size(544, 222)
        Me.pnlzensur6.TabIndex = 14
        '
        'lblzensur6
        '
        Me.lblzensur6.Location = New System.Drawing.Point(16, 16)
        Me.lblzensur6.Name = "lblzensur6"
        Me.lblzensur6.Size = New System.Drawing.Size(616, 23)
        Me.lblzensur6.TabIndex = 0
        Me.lblzensur6.Text = "Label21"
        '
        'ErsetzteDokumenteList
        '
        Me.ErsetzteDokumenteList.AllowUpdate = False
        Me.ErsetzteDokumenteList.AllowUpdateOnBlur = False
        Me.ErsetzteDokumenteList.AlternatingRows = True
        Me.ErsetzteDokumenteList.ContextMenu = Me.ContextMenu10
        Me.ErsetzteDokumenteList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ErsetzteDokumenteList.GroupByCaption = "Drag a column header here to group by that column"
        Me.ErsetzteDokumenteList.Images.Add(CType(resources.GetObject("ErsetzteDokumenteList.Images"), System.Drawing.Image))
        Me.ErsetzteDokumenteList.Location = New System.Drawing.Point(0, 0)
        Me.ErsetzteDokumenteList.Name = "ErsetzteDokumenteList"
        Me.ErsetzteDokumenteList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.ErsetzteDokumenteList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.ErsetzteDokumenteList.PreviewInfo.ZoomFactor = 75
        Me.ErsetzteDokumenteList.PrintInfo.PageSettings = CType(resources.GetObject("ErsetzteDokumenteList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.ErsetzteDokumenteList.Size = New System.Drawing.Size(544, 222)
        Me.ErsetzteDokumenteList.TabIndex = 13
        Me.ErsetzteDokumenteList.Text = "C1TrueDBGrid1"
        Me.ErsetzteDokumenteList.PropBag = resources.GetString("ErsetzteDokumenteList.PropBag")
        '
        'ContextMenu10
        '
        Me.ContextMenu10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem27, Me.mnuDruckErsetzte})
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 0
        Me.MenuItem27.Text = "&Dokument anzeigen"
        '
        'mnuDruckErsetzte
        '
        Me.mnuDruckErsetzte.Index = 1
        Me.mnuDruckErsetzte.Text = "Ersetzte Dokumente drucken"
        '
        'ContextMenu6
        '
        Me.ContextMenu6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem17, Me.MenuItem18})
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 0
        Me.MenuItem17.Text = "&Ausgangsarchiviert"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "&Eingangsarchiviert"
        '
        'cbProfile
        '
        Me.cbProfile.AllowDrop = True
        Me.cbProfile.Location = New System.Drawing.Point(200, 4)
        Me.cbProfile.Name = "cbProfile"
        Me.cbProfile.Size = New System.Drawing.Size(172, 21)
        Me.cbProfile.TabIndex = 24
        Me.cbProfile.Text = "ComboBox1"
        '
        'LblSearch
        '
        Me.LblSearch.Location = New System.Drawing.Point(400, 6)
        Me.LblSearch.Name = "LblSearch"
        Me.LblSearch.Size = New System.Drawing.Size(58, 16)
        Me.LblSearch.TabIndex = 13
        Me.LblSearch.Text = "Partner:"
        '
        'btnPartnersuche
        '
        Me.btnPartnersuche.Image = CType(resources.GetObject("btnPartnersuche.Image"), System.Drawing.Image)
        Me.btnPartnersuche.Location = New System.Drawing.Point(556, 1)
        Me.btnPartnersuche.Name = "btnPartnersuche"
        Me.btnPartnersuche.Size = New System.Drawing.Size(24, 23)
        Me.btnPartnersuche.TabIndex = 14
        '
        'ContextMenu3
        '
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuDokumentSelect, Me.MenuItem37, Me.MnuClose})
        '
        'MnuDokumentSelect
        '
        Me.MnuDokumentSelect.Index = 0
        Me.MnuDokumentSelect.Text = "&Dokument auswählen"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 1
        Me.MenuItem37.Text = "Dokument anzeigen"
        '
        'MnuClose
        '
        Me.MnuClose.Index = 2
        Me.MnuClose.Text = "Fenster schliessen"
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList4.Images.SetKeyName(0, "")
        Me.ImageList4.Images.SetKeyName(1, "")
        Me.ImageList4.Images.SetKeyName(2, "")
        Me.ImageList4.Images.SetKeyName(3, "")
        Me.ImageList4.Images.SetKeyName(4, "Mail-icon.png")
        Me.ImageList4.Images.SetKeyName(5, "InfoMail.png")
        '
        'DokList
        '
        Me.DokList.AllowUpdateOnBlur = False
        Me.DokList.AlternatingRows = True
        Me.DokList.ContextMenu = Me.ContextMenu1
        Me.DokList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DokList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DokList.FetchRowStyles = True
        Me.DokList.FilterBar = True
        Me.DokList.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokList.Images.Add(CType(resources.GetObject("DokList.Images"), System.Drawing.Image))
        Me.DokList.Location = New System.Drawing.Point(268, 28)
        Me.DokList.Name = "DokList"
        Me.DokList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokList.PreviewInfo.ZoomFactor = 75
        Me.DokList.PrintInfo.PageSettings = CType(resources.GetObject("DokList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokList.ScrollTips = True
        Me.DokList.Size = New System.Drawing.Size(716, 273)
        Me.DokList.TabIndex = 25
        Me.DokList.Text = "C1TrueDBGrid1"
        Me.DokList.PropBag = resources.GetString("DokList.PropBag")
        '
        'cmitprofil
        '
        Me.cmitprofil.Checked = True
        Me.cmitprofil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmitprofil.Location = New System.Drawing.Point(470, 2)
        Me.cmitprofil.Name = "cmitprofil"
        Me.cmitprofil.Size = New System.Drawing.Size(16, 24)
        Me.cmitprofil.TabIndex = 26
        Me.cmitprofil.Text = "CheckBox1"
        Me.cmitprofil.Visible = False
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(904, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.TabIndex = 27
        Me.Button2.Visible = False
        '
        'txtbcknr
        '
        Me.txtbcknr.Location = New System.Drawing.Point(760, 3)
        Me.txtbcknr.Name = "txtbcknr"
        Me.txtbcknr.Size = New System.Drawing.Size(144, 20)
        Me.txtbcknr.TabIndex = 28
        Me.txtbcknr.Visible = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(720, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 16)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Dok-ID/BCK-Nr."
        Me.Label20.Visible = False
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.SystemColors.Control
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(556, 1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 23)
        Me.Button1.TabIndex = 30
        '
        'Button9
        '
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button9.ForeColor = System.Drawing.SystemColors.Control
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(372, 2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(26, 23)
        Me.Button9.TabIndex = 31
        '
        'BtnHelp
        '
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(960, 2)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(24, 23)
        Me.BtnHelp.TabIndex = 67
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        '
        'PnlElektr_Dossier
        '
        Me.PnlElektr_Dossier.Controls.Add(Me.btnDossier)
        Me.PnlElektr_Dossier.Controls.Add(Me.cbdragdrop)
        Me.PnlElektr_Dossier.Controls.Add(Me.cbmultiselect)
        Me.PnlElektr_Dossier.Location = New System.Drawing.Point(593, 3)
        Me.PnlElektr_Dossier.Name = "PnlElektr_Dossier"
        Me.PnlElektr_Dossier.Size = New System.Drawing.Size(311, 23)
        Me.PnlElektr_Dossier.TabIndex = 69
        '
        'btnDossier
        '
        Me.btnDossier.Location = New System.Drawing.Point(0, 0)
        Me.btnDossier.Name = "btnDossier"
        Me.btnDossier.Size = New System.Drawing.Size(95, 23)
        Me.btnDossier.TabIndex = 2
        Me.btnDossier.Text = "Dossier öffnen"
        Me.btnDossier.UseVisualStyleBackColor = True
        '
        'cbdragdrop
        '
        Me.cbdragdrop.AutoSize = True
        Me.cbdragdrop.Location = New System.Drawing.Point(221, 3)
        Me.cbdragdrop.Name = "cbdragdrop"
        Me.cbdragdrop.Size = New System.Drawing.Size(72, 17)
        Me.cbdragdrop.TabIndex = 1
        Me.cbdragdrop.Text = "Drag&Drop"
        Me.cbdragdrop.UseVisualStyleBackColor = True
        '
        'cbmultiselect
        '
        Me.cbmultiselect.AutoSize = True
        Me.cbmultiselect.Location = New System.Drawing.Point(101, 3)
        Me.cbmultiselect.Name = "cbmultiselect"
        Me.cbmultiselect.Size = New System.Drawing.Size(114, 17)
        Me.cbmultiselect.TabIndex = 0
        Me.cbmultiselect.Text = "Mehrfach-Auswahl"
        Me.cbmultiselect.UseVisualStyleBackColor = True
        '
        'GrpBoxDokartFolder
        '
        Me.GrpBoxDokartFolder.Location = New System.Drawing.Point(623, 119)
        Me.GrpBoxDokartFolder.Name = "GrpBoxDokartFolder"
        Me.GrpBoxDokartFolder.Size = New System.Drawing.Size(200, 100)
        Me.GrpBoxDokartFolder.TabIndex = 70
        Me.GrpBoxDokartFolder.TabStop = False
        Me.GrpBoxDokartFolder.Visible = False
        '
        'ctxmenumultidelete
        '
        Me.ctxmenumultidelete.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDokumenteAufhebenLoeschen})
        '
        'mnuDokumenteAufhebenLoeschen
        '
        Me.mnuDokumenteAufhebenLoeschen.Index = 0
        Me.mnuDokumenteAufhebenLoeschen.Text = "Dokumente aufheben / löschen"
        '
        'frmTrefferliste
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(984, 549)
        Me.Controls.Add(Me.GrpBoxDokartFolder)
        Me.Controls.Add(Me.PnlElektr_Dossier)
        Me.Controls.Add(Me.BtnHelp)
        Me.Controls.Add(Me.cbProfile)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtbcknr)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnPartnersuche)
        Me.Controls.Add(Me.cmitprofil)
        Me.Controls.Add(Me.txtnrpar00)
        Me.Controls.Add(Me.DokList)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LblSearch)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTrefferliste"
        Me.ShowInTaskbar = False
        Me.Text = "Trefferliste - Profil XX"
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageAllgemein.ResumeLayout(False)
        Me.TabPageAllgemein.PerformLayout()
        Me.pnlzensur1.ResumeLayout(False)
        Me.TabPageStatus.ResumeLayout(False)
        CType(Me.Statuslist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabPageDokumentwerte.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.ColdList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColdListDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPageZuordnung.ResumeLayout(False)
        Me.pnlzensur4.ResumeLayout(False)
        CType(Me.Zuordnungslist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageNotizen.ResumeLayout(False)
        Me.pnlzensur5.ResumeLayout(False)
        CType(Me.drpMiatarbeiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Notizlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInfomeldung.ResumeLayout(False)
        Me.pnlzensur3.ResumeLayout(False)
        CType(Me.InfoMeldungList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBerechtigung.ResumeLayout(False)
        CType(Me.DokumentFunktionenList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.pnlzensur6.ResumeLayout(False)
        CType(Me.ErsetzteDokumenteList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlElektr_Dossier.ResumeLayout(False)
        Me.PnlElektr_Dossier.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
