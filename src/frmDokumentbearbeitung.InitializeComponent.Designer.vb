Imports System.Data.SqlClient

Partial Public Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuNeueNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDeleteNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents btnWeiter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents SqlDataAdapter2 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlDeleteCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlSelectCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand2 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet2 As System.Data.DataSet
    Friend WithEvents SqlDataAdapter3 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlDeleteCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlSelectCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand3 As System.Data.SqlClient.SqlCommand
    Friend WithEvents DataSet3 As System.Data.DataSet
    Friend WithEvents DataSet4 As System.Data.DataSet
    Public WithEvents TabControl2 As System.Windows.Forms.TabControl
    Public WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Public WithEvents DokWertList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbUnterschriftrechts As System.Windows.Forms.ComboBox
    Friend WithEvents cbUnterschriftlinks As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBZustaendigZustaendiger As System.Windows.Forms.RadioButton
    Friend WithEvents rbZustaendigKube As System.Windows.Forms.RadioButton
    Friend WithEvents cbzust As System.Windows.Forms.ComboBox
    Friend WithEvents cbKube As System.Windows.Forms.ComboBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbPostzustellung As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Public WithEvents InfoMeldungList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents ZuordnungList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents pnlBerechtigungen As System.Windows.Forms.GroupBox
    Public WithEvents DokumentFunktionenList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents ContextMenu6 As System.Windows.Forms.ContextMenu
    Public WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Public WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cGesperrt As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Public WithEvents Notizlist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Public WithEvents TabPage8 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Public WithEvents DokWertListBR As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents TabPage9 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Public WithEvents InFoMeldungListBR As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Public WithEvents ZuordnunglistBR As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Public WithEvents coldlistbr As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents TabPage10 As System.Windows.Forms.TabPage
    Public WithEvents pnlBerechtigungenBR As System.Windows.Forms.GroupBox
    Public WithEvents DokumentFunktionenListBR As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents ContextMenu13 As System.Windows.Forms.ContextMenu
    Public WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Public WithEvents Notizlistbr As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Public WithEvents cbVerantwortlich As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents cbdokumentstatus As System.Windows.Forms.ComboBox
    Public WithEvents txtPartnerInhaberNr As System.Windows.Forms.TextBox
    Public WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents btnPartnerInhaber As System.Windows.Forms.Button
    Public WithEvents txtPartnerZusteller As System.Windows.Forms.TextBox
    Public WithEvents txtPartnerInhaber As System.Windows.Forms.TextBox
    Public WithEvents cdokumentwerteanzeigen As System.Windows.Forms.CheckBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents cbmoeglicheStati As System.Windows.Forms.ComboBox
    Public WithEvents btntxtBemerkung As System.Windows.Forms.Button
    Public WithEvents Dataset1BR As System.Data.DataSet
    Public WithEvents ContextMenu8 As System.Windows.Forms.ContextMenu
    Public WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Public WithEvents DataSet5 As System.Data.DataSet
    Public WithEvents pnlAddrMessage As System.Windows.Forms.Panel
    Public WithEvents lblAddrmessage As System.Windows.Forms.TextBox
    Public WithEvents PBoxQuestion As System.Windows.Forms.PictureBox
    Public WithEvents txtInhaber As System.Windows.Forms.RichTextBox
    Public WithEvents txtZusteller As System.Windows.Forms.RichTextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentbearbeitung))
        Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style2 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style3 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style4 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style5 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style6 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style7 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style8 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MnuNeueNotiz = New System.Windows.Forms.MenuItem()
        Me.MnuEditNotiz = New System.Windows.Forms.MenuItem()
        Me.MnuDeleteNotiz = New System.Windows.Forms.MenuItem()
        Me.btnWeiter = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection()
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.DataSet1 = New System.Data.DataSet()
        Me.SqlDataAdapter2 = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlDeleteCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.SqlInsertCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.SqlSelectCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.SqlUpdateCommand2 = New System.Data.SqlClient.SqlCommand()
        Me.DataSet2 = New System.Data.DataSet()
        Me.SqlDataAdapter3 = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlDeleteCommand3 = New System.Data.SqlClient.SqlCommand()
        Me.SqlInsertCommand3 = New System.Data.SqlClient.SqlCommand()
        Me.SqlSelectCommand3 = New System.Data.SqlClient.SqlCommand()
        Me.SqlUpdateCommand3 = New System.Data.SqlClient.SqlCommand()
        Me.DataSet3 = New System.Data.DataSet()
        Me.DataSet4 = New System.Data.DataSet()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.cbteam = New System.Windows.Forms.ComboBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.DokWertList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu()
        Me.MnuValueSelect = New System.Windows.Forms.MenuItem()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbUnterschriftrechts = New System.Windows.Forms.ComboBox()
        Me.cbUnterschriftlinks = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBZustaendigZustaendiger = New System.Windows.Forms.RadioButton()
        Me.rbZustaendigKube = New System.Windows.Forms.RadioButton()
        Me.cbzust = New System.Windows.Forms.ComboBox()
        Me.cbKube = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.cbPostzustellung = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.InfoMeldungList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu4 = New System.Windows.Forms.ContextMenu()
        Me.mnuInfoEmpfaengerAdd = New System.Windows.Forms.MenuItem()
        Me.mnuInfoEmpfaengerDelete = New System.Windows.Forms.MenuItem()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ZuordnungList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu()
        Me.MnuDokZuordnungAdd = New System.Windows.Forms.MenuItem()
        Me.MnuDokzuordnungDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MnuShowDoc = New System.Windows.Forms.MenuItem()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ColdList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu7 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New C1.Win.C1Input.C1DateEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtBemerkung = New System.Windows.Forms.TextBox()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.pnlBerechtigungen = New System.Windows.Forms.GroupBox()
        Me.DokumentFunktionenList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu6 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cvertraulich = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cGesperrt = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.drpMiatarbeiter = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown()
        Me.Notizlist = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAnredeZusteller = New System.Windows.Forms.TextBox()
        Me.txtZustelladresse = New System.Windows.Forms.TextBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.txtbezeichnungbr = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.bemerkungbr = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.DokWertListBR = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu14 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem22 = New System.Windows.Forms.MenuItem()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.InFoMeldungListBR = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu9 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.ZuordnunglistBR = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu11 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.coldlistbr = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu10 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.pnlBerechtigungenBR = New System.Windows.Forms.GroupBox()
        Me.DokumentFunktionenListBR = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu13 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.MenuItem21 = New System.Windows.Forms.MenuItem()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Button3Br = New System.Windows.Forms.Button()
        Me.cVertraulichBR = New System.Windows.Forms.CheckBox()
        Me.Label18BR = New System.Windows.Forms.Label()
        Me.cGesperrtBR = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Notizlistbr = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.ContextMenu12 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem17 = New System.Windows.Forms.MenuItem()
        Me.MenuItem18 = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.cbVerantwortlich = New System.Windows.Forms.ComboBox()
        Me.ContextMenu5 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbdokumentstatus = New System.Windows.Forms.ComboBox()
        Me.txtPartnerInhaberNr = New System.Windows.Forms.TextBox()
        Me.txtBezeichnung = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnPartnerInhaber = New System.Windows.Forms.Button()
        Me.txtPartnerZusteller = New System.Windows.Forms.TextBox()
        Me.txtPartnerInhaber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cdokumentwerteanzeigen = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cbsave = New System.Windows.Forms.ComboBox()
        Me.cbmoeglicheStati = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtstatus = New System.Windows.Forms.Label()
        Me.btntxtBemerkung = New System.Windows.Forms.Button()
        Me.LabelVIBeachten = New System.Windows.Forms.Label()
        Me.PicVIBeachten = New System.Windows.Forms.PictureBox()
        Me.Dataset1BR = New System.Data.DataSet()
        Me.ContextMenu8 = New System.Windows.Forms.ContextMenu()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.DataSet5 = New System.Data.DataSet()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.pnlAddrMessage = New System.Windows.Forms.Panel()
        Me.lblAddrmessage = New System.Windows.Forms.TextBox()
        Me.PBoxQuestion = New System.Windows.Forms.PictureBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.txtInhaber = New System.Windows.Forms.RichTextBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.txtZusteller = New System.Windows.Forms.RichTextBox()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.DokWertList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.InfoMeldungList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.ZuordnungList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.ColdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DateTimePicker2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.pnlBerechtigungen.SuspendLayout()
        CType(Me.DokumentFunktionenList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.drpMiatarbeiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Notizlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.DokWertListBR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.InFoMeldungListBR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.ZuordnunglistBR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.coldlistbr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        Me.pnlBerechtigungenBR.SuspendLayout()
        CType(Me.DokumentFunktionenListBR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.Notizlistbr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicVIBeachten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dataset1BR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddrMessage.SuspendLayout()
        CType(Me.PBoxQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuNeueNotiz, Me.MnuEditNotiz, Me.MnuDeleteNotiz})
        '
        'MnuNeueNotiz
        '
        Me.MnuNeueNotiz.Index = 0
        Me.MnuNeueNotiz.Text = "&Neue Notiz"
        '
        'MnuEditNotiz
        '
        Me.MnuEditNotiz.Index = 1
        Me.MnuEditNotiz.Text = "&Notiz bearbeiten"
        '
        'MnuDeleteNotiz
        '
        Me.MnuDeleteNotiz.Index = 2
        Me.MnuDeleteNotiz.Text = "Notiz &löschen"
        '
        'btnWeiter
        '
        Me.btnWeiter.Location = New System.Drawing.Point(696, 497)
        Me.btnWeiter.Name = "btnWeiter"
        Me.btnWeiter.Size = New System.Drawing.Size(104, 23)
        Me.btnWeiter.TabIndex = 16
        Me.btnWeiter.Text = "&Weiter>>"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(40, 497)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "&Abbruch"
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.DeleteCommand = Me.SqlDeleteCommand1
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "SP_Dokumentbearbeitung_Dokumentwerte", New System.Data.Common.DataColumnMapping() {
            New System.Data.Common.DataColumnMapping("bezeichnung", "bezeichnung"),
            New System.Data.Common.DataColumnMapping("vorlagenfeldnr", "vorlagenfeldnr"),
            New System.Data.Common.DataColumnMapping("vorlagenfeldregelnr", "vorlagenfeldregelnr"),
            New System.Data.Common.DataColumnMapping("feldtyp", "feldtyp"),
            New System.Data.Common.DataColumnMapping("datenherkunft", "datenherkunft"),
            New System.Data.Common.DataColumnMapping("Feldwert", "Feldwert")})})
        Me.SqlDataAdapter1.UpdateCommand = Me.SqlUpdateCommand1
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "[NewDeleteCommand]"
        Me.SqlDeleteCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand1.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_beschreibung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing)})
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "data source=devhost.example;initial catalog=edoka;persist security info=False;user id=sa;workstation id=devhost.example;packet size=4096"
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "[NewInsertCommand]"
        Me.SqlInsertCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand1.Connection = Me.SqlConnection1
        Me.SqlInsertCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"),
            New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 50),
            New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1),
            New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8),
            New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8),
            New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[SP_Dokumentbearbeitung_Dokumentwerte]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        Me.SqlSelectCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Dokumentid", System.Data.SqlDbType.VarChar, 20),
            New System.Data.SqlClient.SqlParameter("@Dokumenttypnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@CreateNew", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SqlUpdateCommand1
        '
        Me.SqlUpdateCommand1.CommandText = "[NewUpdateCommand]"
        Me.SqlUpdateCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand1.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"),
            New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 50),
            New System.Data.SqlClient.SqlParameter("@Param1", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1),
            New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8),
            New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8),
            New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1),
            New System.Data.SqlClient.SqlParameter("@Original_beschreibung", System.Data.SqlDbType.VarChar, 50),
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50),
            New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8),
            New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8)})
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'SqlDataAdapter2
        '
        Me.SqlDataAdapter2.DeleteCommand = Me.SqlDeleteCommand2
        Me.SqlDataAdapter2.InsertCommand = Me.SqlInsertCommand2
        Me.SqlDataAdapter2.SelectCommand = Me.SqlSelectCommand2
        Me.SqlDataAdapter2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Postzustellung", New System.Data.Common.DataColumnMapping() {
            New System.Data.Common.DataColumnMapping("nreintrag", "nreintrag"),
            New System.Data.Common.DataColumnMapping("sprache", "sprache"),
            New System.Data.Common.DataColumnMapping("bezeichnung", "bezeichnung"),
            New System.Data.Common.DataColumnMapping("mandantnr", "mandantnr"),
            New System.Data.Common.DataColumnMapping("aktiv", "aktiv"),
            New System.Data.Common.DataColumnMapping("erstellt_am", "erstellt_am"),
            New System.Data.Common.DataColumnMapping("mutiert_am", "mutiert_am"),
            New System.Data.Common.DataColumnMapping("mutierer", "mutierer")})})
        Me.SqlDataAdapter2.UpdateCommand = Me.SqlUpdateCommand2
        '
        'SqlDeleteCommand2
        '
        Me.SqlDeleteCommand2.CommandText = "[pv_postzustellung_delete]"
        Me.SqlDeleteCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand2.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand2.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_nreintrag", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nreintrag", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "aktiv", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "bezeichnung", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "erstellt_am", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mandantnr", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mutierer", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mutiert_am", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_sprache", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "sprache", System.Data.DataRowVersion.Original, Nothing)})
        '
        'SqlInsertCommand2
        '
        Me.SqlInsertCommand2.CommandText = "[pv_postzustellung_insert]"
        Me.SqlInsertCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand2.Connection = Me.SqlConnection1
        Me.SqlInsertCommand2.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@sprache", System.Data.SqlDbType.Int, 4, "sprache"),
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"),
            New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr"),
            New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"),
            New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8, "erstellt_am"),
            New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"),
            New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer")})
        '
        'SqlSelectCommand2
        '
        Me.SqlSelectCommand2.CommandText = "[pv_postzustellung_select]"
        Me.SqlSelectCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand2.Connection = Me.SqlConnection1
        Me.SqlSelectCommand2.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr"),
            New System.Data.SqlClient.SqlParameter("@sprache", System.Data.SqlDbType.Int, 4, "sprache")})
        '
        'SqlUpdateCommand2
        '
        Me.SqlUpdateCommand2.CommandText = "[pv_postzustellung_update]"
        Me.SqlUpdateCommand2.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand2.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand2.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Param1", System.Data.SqlDbType.Int, 4, "sprache"),
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"),
            New System.Data.SqlClient.SqlParameter("@Param2", System.Data.SqlDbType.Int, 4, "mandantnr"),
            New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"),
            New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8, "erstellt_am"),
            New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"),
            New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"),
            New System.Data.SqlClient.SqlParameter("@Original_nreintrag", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "nreintrag", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "aktiv", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "bezeichnung", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "erstellt_am", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mandantnr", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mutierer", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "mutiert_am", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_sprache", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "sprache", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@nreintrag", System.Data.SqlDbType.Int, 4, "nreintrag")})
        '
        'DataSet2
        '
        Me.DataSet2.DataSetName = "NewDataSet"
        '
        'SqlDataAdapter3
        '
        Me.SqlDataAdapter3.DeleteCommand = Me.SqlDeleteCommand3
        Me.SqlDataAdapter3.InsertCommand = Me.SqlInsertCommand3
        Me.SqlDataAdapter3.SelectCommand = Me.SqlSelectCommand3
        Me.SqlDataAdapter3.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "funktionsgruppe", New System.Data.Common.DataColumnMapping() {
            New System.Data.Common.DataColumnMapping("funktionsgruppenr", "funktionsgruppenr"),
            New System.Data.Common.DataColumnMapping("bezeichnung", "bezeichnung")})})
        Me.SqlDataAdapter3.UpdateCommand = Me.SqlUpdateCommand3
        '
        'SqlDeleteCommand3
        '
        Me.SqlDeleteCommand3.CommandText = "[pv_funktionsgruppe_aktiv_delete]"
        Me.SqlDeleteCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand3.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand3.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "funktionsgruppenr", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "bezeichnung", System.Data.DataRowVersion.Original, Nothing)})
        '
        'SqlInsertCommand3
        '
        Me.SqlInsertCommand3.CommandText = "[pv_funktionsgruppe_aktiv_insert]"
        Me.SqlInsertCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand3.Connection = Me.SqlConnection1
        Me.SqlInsertCommand3.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, "funktionsgruppenr"),
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung")})
        '
        'SqlSelectCommand3
        '
        Me.SqlSelectCommand3.CommandText = "[pv_funktionsgruppe_aktiv_select]"
        Me.SqlSelectCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand3.Connection = Me.SqlConnection1
        Me.SqlSelectCommand3.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr")})
        '
        'SqlUpdateCommand3
        '
        Me.SqlUpdateCommand3.CommandText = "[pv_funktionsgruppe_aktiv_update]"
        Me.SqlUpdateCommand3.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand3.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand3.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing),
            New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, "funktionsgruppenr"),
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"),
            New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "funktionsgruppenr", System.Data.DataRowVersion.Original, Nothing),
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "bezeichnung", System.Data.DataRowVersion.Original, Nothing)})
        '
        'DataSet3
        '
        Me.DataSet3.DataSetName = "NewDataSet"
        '
        'DataSet4
        '
        Me.DataSet4.DataSetName = "NewDataSet"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Enabled = False
        Me.TabControl2.Location = New System.Drawing.Point(8, 138)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(800, 352)
        Me.TabControl2.TabIndex = 11
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(792, 326)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Dokumentinhalt"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cbteam)
        Me.GroupBox12.Location = New System.Drawing.Point(8, 272)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(368, 48)
        Me.GroupBox12.TabIndex = 37
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Team"
        '
        'cbteam
        '
        Me.cbteam.Location = New System.Drawing.Point(128, 16)
        Me.cbteam.Name = "cbteam"
        Me.cbteam.Size = New System.Drawing.Size(232, 21)
        Me.cbteam.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.DokWertList)
        Me.GroupBox10.Location = New System.Drawing.Point(384, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(400, 312)
        Me.GroupBox10.TabIndex = 38
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Dokumentspezifisch"
        '
        'DokWertList
        '
        Me.DokWertList.AllowFilter = False
        Me.DokWertList.AllowSort = False
        Me.DokWertList.AlternatingRows = True
        Me.DokWertList.ContextMenu = Me.ContextMenu2
        Me.DokWertList.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokWertList.Images.Add(CType(resources.GetObject("DokWertList.Images"), System.Drawing.Image))
        Me.DokWertList.Location = New System.Drawing.Point(8, 16)
        Me.DokWertList.Name = "DokWertList"
        Me.DokWertList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokWertList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokWertList.PreviewInfo.ZoomFactor = 75.0R
        Me.DokWertList.PrintInfo.PageSettings = CType(resources.GetObject("DokWertList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokWertList.Size = New System.Drawing.Size(384, 288)
        Me.DokWertList.TabIndex = 0
        Me.DokWertList.Text = "C1TrueDBGrid1"
        Me.DokWertList.PropBag = resources.GetString("DokWertList.PropBag")
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuValueSelect})
        '
        'MnuValueSelect
        '
        Me.MnuValueSelect.Index = 0
        Me.MnuValueSelect.Text = "&Wert auswählen"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbUnterschriftrechts)
        Me.GroupBox3.Controls.Add(Me.cbUnterschriftlinks)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 184)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(368, 80)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Unterschrift"
        '
        'cbUnterschriftrechts
        '
        Me.cbUnterschriftrechts.Location = New System.Drawing.Point(128, 43)
        Me.cbUnterschriftrechts.Name = "cbUnterschriftrechts"
        Me.cbUnterschriftrechts.Size = New System.Drawing.Size(232, 21)
        Me.cbUnterschriftrechts.TabIndex = 1
        '
        'cbUnterschriftlinks
        '
        Me.cbUnterschriftlinks.Location = New System.Drawing.Point(128, 19)
        Me.cbUnterschriftlinks.Name = "cbUnterschriftlinks"
        Me.cbUnterschriftlinks.Size = New System.Drawing.Size(232, 21)
        Me.cbUnterschriftlinks.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 23)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Unterschrift rechts"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 23)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Unterschrift links"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBZustaendigZustaendiger)
        Me.GroupBox1.Controls.Add(Me.rbZustaendigKube)
        Me.GroupBox1.Controls.Add(Me.cbzust)
        Me.GroupBox1.Controls.Add(Me.cbKube)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 80)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zuständigkeit"
        '
        'RBZustaendigZustaendiger
        '
        Me.RBZustaendigZustaendiger.Location = New System.Drawing.Point(14, 42)
        Me.RBZustaendigZustaendiger.Name = "RBZustaendigZustaendiger"
        Me.RBZustaendigZustaendiger.Size = New System.Drawing.Size(98, 24)
        Me.RBZustaendigZustaendiger.TabIndex = 1
        Me.RBZustaendigZustaendiger.Text = "Zuständiger"
        '
        'rbZustaendigKube
        '
        Me.rbZustaendigKube.Location = New System.Drawing.Point(14, 18)
        Me.rbZustaendigKube.Name = "rbZustaendigKube"
        Me.rbZustaendigKube.Size = New System.Drawing.Size(106, 24)
        Me.rbZustaendigKube.TabIndex = 0
        Me.rbZustaendigKube.Text = "Kundenberater"
        '
        'cbzust
        '
        Me.cbzust.Location = New System.Drawing.Point(128, 47)
        Me.cbzust.Name = "cbzust"
        Me.cbzust.Size = New System.Drawing.Size(232, 21)
        Me.cbzust.TabIndex = 3
        '
        'cbKube
        '
        Me.cbKube.Location = New System.Drawing.Point(128, 21)
        Me.cbKube.Name = "cbKube"
        Me.cbKube.Size = New System.Drawing.Size(232, 21)
        Me.cbKube.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.cbPostzustellung)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 80)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Allgemein"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(128, 48)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(104, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'cbPostzustellung
        '
        Me.cbPostzustellung.Location = New System.Drawing.Point(128, 24)
        Me.cbPostzustellung.Name = "cbPostzustellung"
        Me.cbPostzustellung.Size = New System.Drawing.Size(232, 21)
        Me.cbPostzustellung.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Dokument-Datum"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Post-Zustellung"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(792, 326)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Zusammenhänge"
        Me.TabPage4.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.InfoMeldungList)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 216)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(776, 100)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Informationsmeldungen"
        Me.GroupBox7.Visible = False
        '
        'InfoMeldungList
        '
        Me.InfoMeldungList.AllowUpdate = False
        Me.InfoMeldungList.AlternatingRows = True
        Me.InfoMeldungList.ContextMenu = Me.ContextMenu4
        Me.InfoMeldungList.GroupByCaption = "Drag a column header here to group by that column"
        Me.InfoMeldungList.Images.Add(CType(resources.GetObject("InfoMeldungList.Images"), System.Drawing.Image))
        Me.InfoMeldungList.Location = New System.Drawing.Point(8, 16)
        Me.InfoMeldungList.Name = "InfoMeldungList"
        Me.InfoMeldungList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.InfoMeldungList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.InfoMeldungList.PreviewInfo.ZoomFactor = 75.0R
        Me.InfoMeldungList.PrintInfo.PageSettings = CType(resources.GetObject("InfoMeldungList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.InfoMeldungList.Size = New System.Drawing.Size(760, 72)
        Me.InfoMeldungList.TabIndex = 0
        Me.InfoMeldungList.Text = "C1TrueDBGrid1"
        Me.InfoMeldungList.PropBag = resources.GetString("InfoMeldungList.PropBag")
        '
        'ContextMenu4
        '
        Me.ContextMenu4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuInfoEmpfaengerAdd, Me.mnuInfoEmpfaengerDelete})
        '
        'mnuInfoEmpfaengerAdd
        '
        Me.mnuInfoEmpfaengerAdd.Index = 0
        Me.mnuInfoEmpfaengerAdd.Text = "Neuer Info-Empfänger"
        '
        'mnuInfoEmpfaengerDelete
        '
        Me.mnuInfoEmpfaengerDelete.Index = 1
        Me.mnuInfoEmpfaengerDelete.Text = "Info-Empfänger löschen"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ZuordnungList)
        Me.GroupBox6.Location = New System.Drawing.Point(384, 112)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(400, 96)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Dokument-Zuordnung"
        Me.GroupBox6.Visible = False
        '
        'ZuordnungList
        '
        Me.ZuordnungList.AlternatingRows = True
        Me.ZuordnungList.ContextMenu = Me.ContextMenu3
        Me.ZuordnungList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZuordnungList.GroupByCaption = "Drag a column header here to group by that column"
        Me.ZuordnungList.Images.Add(CType(resources.GetObject("ZuordnungList.Images"), System.Drawing.Image))
        Me.ZuordnungList.Location = New System.Drawing.Point(3, 16)
        Me.ZuordnungList.Name = "ZuordnungList"
        Me.ZuordnungList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.ZuordnungList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.ZuordnungList.PreviewInfo.ZoomFactor = 75.0R
        Me.ZuordnungList.PrintInfo.PageSettings = CType(resources.GetObject("ZuordnungList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.ZuordnungList.Size = New System.Drawing.Size(394, 77)
        Me.ZuordnungList.TabIndex = 0
        Me.ZuordnungList.Text = "C1TrueDBGrid1"
        Me.ZuordnungList.PropBag = resources.GetString("ZuordnungList.PropBag")
        '
        'ContextMenu3
        '
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuDokZuordnungAdd, Me.MnuDokzuordnungDelete, Me.MenuItem1, Me.MnuShowDoc})
        '
        'MnuDokZuordnungAdd
        '
        Me.MnuDokZuordnungAdd.Index = 0
        Me.MnuDokZuordnungAdd.Text = "Dokument hinzufügen"
        '
        'MnuDokzuordnungDelete
        '
        Me.MnuDokzuordnungDelete.Index = 1
        Me.MnuDokzuordnungDelete.Text = "Dokument entfernen"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'MnuShowDoc
        '
        Me.MnuShowDoc.Index = 3
        Me.MnuShowDoc.Text = "Dokument anzeigen"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ColdList)
        Me.GroupBox5.Location = New System.Drawing.Point(384, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(400, 100)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dokumente ersetzen"
        Me.GroupBox5.Visible = False
        '
        'ColdList
        '
        Me.ColdList.AllowUpdate = False
        Me.ColdList.AlternatingRows = True
        Me.ColdList.ContextMenu = Me.ContextMenu7
        Me.ColdList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ColdList.GroupByCaption = "Drag a column header here to group by that column"
        Me.ColdList.Images.Add(CType(resources.GetObject("ColdList.Images"), System.Drawing.Image))
        Me.ColdList.Location = New System.Drawing.Point(3, 16)
        Me.ColdList.Name = "ColdList"
        Me.ColdList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.ColdList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.ColdList.PreviewInfo.ZoomFactor = 75.0R
        Me.ColdList.PrintInfo.PageSettings = CType(resources.GetObject("ColdList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.ColdList.Size = New System.Drawing.Size(394, 81)
        Me.ColdList.TabIndex = 0
        Me.ColdList.Text = "C1TrueDBGrid1"
        Me.ColdList.PropBag = resources.GetString("ColdList.PropBag")
        '
        'ContextMenu7
        '
        Me.ContextMenu7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem6})
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "&Dokument auswählen"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "Dokument entfernen"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txtBemerkung)
        Me.GroupBox4.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(368, 200)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Allgemein"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.DateTimePicker2.Location = New System.Drawing.Point(88, 21)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(96, 20)
        Me.DateTimePicker2.TabIndex = 1
        Me.DateTimePicker2.Tag = Nothing
        Me.DateTimePicker2.VisibleButtons = CType(2, C1.Win.C1Input.DropDownControlButtonFlags)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 23)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Bemerkung"
        Me.Label20.Visible = False
        '
        'txtBemerkung
        '
        Me.txtBemerkung.Location = New System.Drawing.Point(88, 72)
        Me.txtBemerkung.Multiline = True
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.Size = New System.Drawing.Size(272, 112)
        Me.txtBemerkung.TabIndex = 2
        Me.txtBemerkung.Visible = False
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker3.Location = New System.Drawing.Point(88, 24)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(96, 20)
        Me.DateTimePicker3.TabIndex = 0
        Me.DateTimePicker3.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Archiv-Datum"
        Me.Label10.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 23)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Termin"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.pnlBerechtigungen)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(792, 326)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Notizen / Rechte"
        Me.TabPage5.Visible = False
        '
        'pnlBerechtigungen
        '
        Me.pnlBerechtigungen.Controls.Add(Me.DokumentFunktionenList)
        Me.pnlBerechtigungen.Location = New System.Drawing.Point(168, 168)
        Me.pnlBerechtigungen.Name = "pnlBerechtigungen"
        Me.pnlBerechtigungen.Size = New System.Drawing.Size(616, 152)
        Me.pnlBerechtigungen.TabIndex = 3
        Me.pnlBerechtigungen.TabStop = False
        Me.pnlBerechtigungen.Text = "Berechtigungseinschränkung"
        '
        'DokumentFunktionenList
        '
        Me.DokumentFunktionenList.AlternatingRows = True
        Me.DokumentFunktionenList.ContextMenu = Me.ContextMenu6
        Me.DokumentFunktionenList.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokumentFunktionenList.Images.Add(CType(resources.GetObject("DokumentFunktionenList.Images"), System.Drawing.Image))
        Me.DokumentFunktionenList.Location = New System.Drawing.Point(8, 16)
        Me.DokumentFunktionenList.Name = "DokumentFunktionenList"
        Me.DokumentFunktionenList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokumentFunktionenList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokumentFunktionenList.PreviewInfo.ZoomFactor = 75.0R
        Me.DokumentFunktionenList.PrintInfo.PageSettings = CType(resources.GetObject("DokumentFunktionenList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokumentFunktionenList.Size = New System.Drawing.Size(600, 128)
        Me.DokumentFunktionenList.TabIndex = 0
        Me.DokumentFunktionenList.Text = "C1TrueDBGrid1"
        Me.DokumentFunktionenList.PropBag = resources.GetString("DokumentFunktionenList.PropBag")
        '
        'ContextMenu6
        '
        Me.ContextMenu6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem4})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Berechtigungseinschränkung hinzufügen"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "Berechtigungseinschränkung entfernen"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Button3)
        Me.GroupBox9.Controls.Add(Me.cvertraulich)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Controls.Add(Me.cGesperrt)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(152, 152)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Schutz"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(16, 96)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 48)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Liste der berechtigten Mitarbeiter"
        '
        'cvertraulich
        '
        Me.cvertraulich.Location = New System.Drawing.Point(80, 46)
        Me.cvertraulich.Name = "cvertraulich"
        Me.cvertraulich.Size = New System.Drawing.Size(48, 24)
        Me.cvertraulich.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 23)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Vertraulich"
        '
        'cGesperrt
        '
        Me.cGesperrt.Enabled = False
        Me.cGesperrt.Location = New System.Drawing.Point(80, 24)
        Me.cGesperrt.Name = "cGesperrt"
        Me.cGesperrt.Size = New System.Drawing.Size(48, 24)
        Me.cGesperrt.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 23)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Gesperrt"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.drpMiatarbeiter)
        Me.GroupBox8.Controls.Add(Me.Notizlist)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(776, 152)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Notizen"
        '
        'drpMiatarbeiter
        '
        Me.drpMiatarbeiter.AllowColMove = True
        Me.drpMiatarbeiter.AllowColSelect = True
        Me.drpMiatarbeiter.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
        Me.drpMiatarbeiter.AlternatingRows = True
        Me.drpMiatarbeiter.CaptionStyle = Style1
        Me.drpMiatarbeiter.ColumnCaptionHeight = 17
        Me.drpMiatarbeiter.ColumnFooterHeight = 17
        Me.drpMiatarbeiter.EvenRowStyle = Style2
        Me.drpMiatarbeiter.FetchRowStyles = False
        Me.drpMiatarbeiter.FooterStyle = Style3
        Me.drpMiatarbeiter.HeadingStyle = Style4
        Me.drpMiatarbeiter.HighLightRowStyle = Style5
        Me.drpMiatarbeiter.Images.Add(CType(resources.GetObject("drpMiatarbeiter.Images"), System.Drawing.Image))
        Me.drpMiatarbeiter.Location = New System.Drawing.Point(368, 36)
        Me.drpMiatarbeiter.Name = "drpMiatarbeiter"
        Me.drpMiatarbeiter.OddRowStyle = Style6
        Me.drpMiatarbeiter.RecordSelectorStyle = Style7
        Me.drpMiatarbeiter.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.drpMiatarbeiter.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.Single
        Me.drpMiatarbeiter.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.drpMiatarbeiter.ScrollTips = False
        Me.drpMiatarbeiter.Size = New System.Drawing.Size(40, 80)
        Me.drpMiatarbeiter.Style = Style8
        Me.drpMiatarbeiter.TabIndex = 3
        Me.drpMiatarbeiter.Text = "C1TrueDBDropdown1"
        Me.drpMiatarbeiter.Visible = False
        Me.drpMiatarbeiter.PropBag = resources.GetString("drpMiatarbeiter.PropBag")
        '
        'Notizlist
        '
        Me.Notizlist.AlternatingRows = True
        Me.Notizlist.ContextMenu = Me.ContextMenu1
        Me.Notizlist.GroupByCaption = "Drag a column header here to group by that column"
        Me.Notizlist.Images.Add(CType(resources.GetObject("Notizlist.Images"), System.Drawing.Image))
        Me.Notizlist.Location = New System.Drawing.Point(8, 16)
        Me.Notizlist.Name = "Notizlist"
        Me.Notizlist.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.Notizlist.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.Notizlist.PreviewInfo.ZoomFactor = 75.0R
        Me.Notizlist.PrintInfo.PageSettings = CType(resources.GetObject("Notizlist.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.Notizlist.Size = New System.Drawing.Size(760, 128)
        Me.Notizlist.TabIndex = 0
        Me.Notizlist.Text = "C1TrueDBGrid1"
        Me.Notizlist.PropBag = resources.GetString("Notizlist.PropBag")
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(792, 326)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Zustelladresse"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(312, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 23)
        Me.Button2.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.txtAnredeZusteller)
        Me.GroupBox11.Controls.Add(Me.txtZustelladresse)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(296, 200)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Zustelladresse"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 150)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(192, 16)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Anrede (z.B.: Herr Muster)"
        '
        'txtAnredeZusteller
        '
        Me.txtAnredeZusteller.Location = New System.Drawing.Point(8, 168)
        Me.txtAnredeZusteller.Name = "txtAnredeZusteller"
        Me.txtAnredeZusteller.Size = New System.Drawing.Size(280, 20)
        Me.txtAnredeZusteller.TabIndex = 1
        '
        'txtZustelladresse
        '
        Me.txtZustelladresse.Location = New System.Drawing.Point(8, 16)
        Me.txtZustelladresse.Multiline = True
        Me.txtZustelladresse.Name = "txtZustelladresse"
        Me.txtZustelladresse.Size = New System.Drawing.Size(280, 128)
        Me.txtZustelladresse.TabIndex = 0
        Me.txtZustelladresse.Text = "TextBox1"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TabControl1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(792, 326)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Bedingte Retournierung"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(792, 326)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox16)
        Me.TabPage8.Controls.Add(Me.GroupBox17)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(784, 300)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "Dokumentinhalt"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtbezeichnungbr)
        Me.GroupBox16.Controls.Add(Me.Label14)
        Me.GroupBox16.Controls.Add(Me.Label12)
        Me.GroupBox16.Controls.Add(Me.bemerkungbr)
        Me.GroupBox16.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(368, 288)
        Me.GroupBox16.TabIndex = 41
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Allgemein"
        '
        'txtbezeichnungbr
        '
        Me.txtbezeichnungbr.Location = New System.Drawing.Point(88, 24)
        Me.txtbezeichnungbr.Name = "txtbezeichnungbr"
        Me.txtbezeichnungbr.ReadOnly = True
        Me.txtbezeichnungbr.Size = New System.Drawing.Size(272, 20)
        Me.txtbezeichnungbr.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 23)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Bezeichnung"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 23)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Bemerkung"
        '
        'bemerkungbr
        '
        Me.bemerkungbr.Location = New System.Drawing.Point(88, 56)
        Me.bemerkungbr.Multiline = True
        Me.bemerkungbr.Name = "bemerkungbr"
        Me.bemerkungbr.Size = New System.Drawing.Size(272, 80)
        Me.bemerkungbr.TabIndex = 1
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.DokWertListBR)
        Me.GroupBox17.Location = New System.Drawing.Point(376, 8)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(400, 288)
        Me.GroupBox17.TabIndex = 38
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Dokumentspezifisch"
        '
        'DokWertListBR
        '
        Me.DokWertListBR.AllowFilter = False
        Me.DokWertListBR.AllowSort = False
        Me.DokWertListBR.AlternatingRows = True
        Me.DokWertListBR.ContextMenu = Me.ContextMenu14
        Me.DokWertListBR.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokWertListBR.Images.Add(CType(resources.GetObject("DokWertListBR.Images"), System.Drawing.Image))
        Me.DokWertListBR.Location = New System.Drawing.Point(8, 16)
        Me.DokWertListBR.Name = "DokWertListBR"
        Me.DokWertListBR.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokWertListBR.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokWertListBR.PreviewInfo.ZoomFactor = 75.0R
        Me.DokWertListBR.PrintInfo.PageSettings = CType(resources.GetObject("DokWertListBR.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokWertListBR.Size = New System.Drawing.Size(384, 264)
        Me.DokWertListBR.TabIndex = 0
        Me.DokWertListBR.Text = "C1TrueDBGrid1"
        Me.DokWertListBR.PropBag = resources.GetString("DokWertListBR.PropBag")
        '
        'ContextMenu14
        '
        Me.ContextMenu14.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22})
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 0
        Me.MenuItem22.Text = "&Wert auswählen"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox13)
        Me.TabPage9.Controls.Add(Me.GroupBox14)
        Me.TabPage9.Controls.Add(Me.GroupBox15)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(784, 300)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Zusammenhänge"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox13.Controls.Add(Me.InFoMeldungListBR)
        Me.GroupBox13.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(776, 152)
        Me.GroupBox13.TabIndex = 9
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Informationsmeldungen"
        '
        'InFoMeldungListBR
        '
        Me.InFoMeldungListBR.AllowUpdate = False
        Me.InFoMeldungListBR.AlternatingRows = True
        Me.InFoMeldungListBR.ContextMenu = Me.ContextMenu9
        Me.InFoMeldungListBR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InFoMeldungListBR.GroupByCaption = "Drag a column header here to group by that column"
        Me.InFoMeldungListBR.Images.Add(CType(resources.GetObject("InFoMeldungListBR.Images"), System.Drawing.Image))
        Me.InFoMeldungListBR.Location = New System.Drawing.Point(3, 16)
        Me.InFoMeldungListBR.Name = "InFoMeldungListBR"
        Me.InFoMeldungListBR.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.InFoMeldungListBR.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.InFoMeldungListBR.PreviewInfo.ZoomFactor = 75.0R
        Me.InFoMeldungListBR.PrintInfo.PageSettings = CType(resources.GetObject("InFoMeldungListBR.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.InFoMeldungListBR.Size = New System.Drawing.Size(770, 133)
        Me.InFoMeldungListBR.TabIndex = 0
        Me.InFoMeldungListBR.Text = "C1TrueDBGrid1"
        Me.InFoMeldungListBR.PropBag = resources.GetString("InFoMeldungListBR.PropBag")
        '
        'ContextMenu9
        '
        Me.ContextMenu9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8})
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Text = "Neuer Info-Empfänger"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "Info-Empfänger löschen"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.ZuordnunglistBR)
        Me.GroupBox14.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(400, 128)
        Me.GroupBox14.TabIndex = 8
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Dokument-Zuordnung"
        '
        'ZuordnunglistBR
        '
        Me.ZuordnunglistBR.AlternatingRows = True
        Me.ZuordnunglistBR.ContextMenu = Me.ContextMenu11
        Me.ZuordnunglistBR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZuordnunglistBR.GroupByCaption = "Drag a column header here to group by that column"
        Me.ZuordnunglistBR.Images.Add(CType(resources.GetObject("ZuordnunglistBR.Images"), System.Drawing.Image))
        Me.ZuordnunglistBR.Location = New System.Drawing.Point(3, 16)
        Me.ZuordnunglistBR.Name = "ZuordnunglistBR"
        Me.ZuordnunglistBR.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.ZuordnunglistBR.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.ZuordnunglistBR.PreviewInfo.ZoomFactor = 75.0R
        Me.ZuordnunglistBR.PrintInfo.PageSettings = CType(resources.GetObject("ZuordnunglistBR.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.ZuordnunglistBR.Size = New System.Drawing.Size(394, 109)
        Me.ZuordnunglistBR.TabIndex = 1
        Me.ZuordnunglistBR.Text = "C1TrueDBGrid1"
        Me.ZuordnunglistBR.PropBag = resources.GetString("ZuordnunglistBR.PropBag")
        '
        'ContextMenu11
        '
        Me.ContextMenu11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16})
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 0
        Me.MenuItem13.Text = "Dokument hinzufügen"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 1
        Me.MenuItem14.Text = "Dokument entfernen"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 2
        Me.MenuItem15.Text = "-"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 3
        Me.MenuItem16.Text = "Dokument anzeigen"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.coldlistbr)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(400, 96)
        Me.GroupBox15.TabIndex = 7
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Dokumente ersetzen"
        Me.GroupBox15.Visible = False
        '
        'coldlistbr
        '
        Me.coldlistbr.AlternatingRows = True
        Me.coldlistbr.ContextMenu = Me.ContextMenu10
        Me.coldlistbr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.coldlistbr.GroupByCaption = "Drag a column header here to group by that column"
        Me.coldlistbr.Images.Add(CType(resources.GetObject("coldlistbr.Images"), System.Drawing.Image))
        Me.coldlistbr.Location = New System.Drawing.Point(3, 16)
        Me.coldlistbr.Name = "coldlistbr"
        Me.coldlistbr.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.coldlistbr.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.coldlistbr.PreviewInfo.ZoomFactor = 75.0R
        Me.coldlistbr.PrintInfo.PageSettings = CType(resources.GetObject("coldlistbr.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.coldlistbr.Size = New System.Drawing.Size(394, 77)
        Me.coldlistbr.TabIndex = 2
        Me.coldlistbr.Text = "C1TrueDBGrid1"
        Me.coldlistbr.Visible = False
        Me.coldlistbr.PropBag = resources.GetString("coldlistbr.PropBag")
        '
        'ContextMenu10
        '
        Me.ContextMenu10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem11, Me.MenuItem12})
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 0
        Me.MenuItem11.Text = "&Dokument auswählen"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "Dokument entfernen"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.pnlBerechtigungenBR)
        Me.TabPage10.Controls.Add(Me.GroupBox18)
        Me.TabPage10.Controls.Add(Me.GroupBox19)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(784, 300)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "Notizen / Rechte"
        '
        'pnlBerechtigungenBR
        '
        Me.pnlBerechtigungenBR.Controls.Add(Me.DokumentFunktionenListBR)
        Me.pnlBerechtigungenBR.Location = New System.Drawing.Point(160, 144)
        Me.pnlBerechtigungenBR.Name = "pnlBerechtigungenBR"
        Me.pnlBerechtigungenBR.Size = New System.Drawing.Size(616, 152)
        Me.pnlBerechtigungenBR.TabIndex = 7
        Me.pnlBerechtigungenBR.TabStop = False
        Me.pnlBerechtigungenBR.Text = "Berechtigungseinschränkung"
        '
        'DokumentFunktionenListBR
        '
        Me.DokumentFunktionenListBR.AlternatingRows = True
        Me.DokumentFunktionenListBR.ContextMenu = Me.ContextMenu13
        Me.DokumentFunktionenListBR.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokumentFunktionenListBR.Images.Add(CType(resources.GetObject("DokumentFunktionenListBR.Images"), System.Drawing.Image))
        Me.DokumentFunktionenListBR.Location = New System.Drawing.Point(8, 16)
        Me.DokumentFunktionenListBR.Name = "DokumentFunktionenListBR"
        Me.DokumentFunktionenListBR.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokumentFunktionenListBR.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokumentFunktionenListBR.PreviewInfo.ZoomFactor = 75.0R
        Me.DokumentFunktionenListBR.PrintInfo.PageSettings = CType(resources.GetObject("DokumentFunktionenListBR.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokumentFunktionenListBR.Size = New System.Drawing.Size(600, 128)
        Me.DokumentFunktionenListBR.TabIndex = 1
        Me.DokumentFunktionenListBR.Text = "C1TrueDBGrid1"
        Me.DokumentFunktionenListBR.PropBag = resources.GetString("DokumentFunktionenListBR.PropBag")
        '
        'ContextMenu13
        '
        Me.ContextMenu13.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem20, Me.MenuItem21})
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 0
        Me.MenuItem20.Text = "Berechtigungseinschränkung hinzufügen"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 1
        Me.MenuItem21.Text = "Berechtigungseinschränkung entfernen"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Button3Br)
        Me.GroupBox18.Controls.Add(Me.cVertraulichBR)
        Me.GroupBox18.Controls.Add(Me.Label18BR)
        Me.GroupBox18.Controls.Add(Me.cGesperrtBR)
        Me.GroupBox18.Controls.Add(Me.Label15)
        Me.GroupBox18.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(152, 152)
        Me.GroupBox18.TabIndex = 6
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Schutz"
        '
        'Button3Br
        '
        Me.Button3Br.Location = New System.Drawing.Point(16, 96)
        Me.Button3Br.Name = "Button3Br"
        Me.Button3Br.Size = New System.Drawing.Size(120, 48)
        Me.Button3Br.TabIndex = 19
        Me.Button3Br.Text = "Liste der berechtigten Mitarbeiter"
        '
        'cVertraulichBR
        '
        Me.cVertraulichBR.Location = New System.Drawing.Point(80, 46)
        Me.cVertraulichBR.Name = "cVertraulichBR"
        Me.cVertraulichBR.Size = New System.Drawing.Size(48, 24)
        Me.cVertraulichBR.TabIndex = 18
        '
        'Label18BR
        '
        Me.Label18BR.Location = New System.Drawing.Point(16, 48)
        Me.Label18BR.Name = "Label18BR"
        Me.Label18BR.Size = New System.Drawing.Size(64, 23)
        Me.Label18BR.TabIndex = 17
        Me.Label18BR.Text = "Vertraulich"
        '
        'cGesperrtBR
        '
        Me.cGesperrtBR.Enabled = False
        Me.cGesperrtBR.Location = New System.Drawing.Point(80, 24)
        Me.cGesperrtBR.Name = "cGesperrtBR"
        Me.cGesperrtBR.Size = New System.Drawing.Size(48, 24)
        Me.cGesperrtBR.TabIndex = 16
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 23)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Gesperrt"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Notizlistbr)
        Me.GroupBox19.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(768, 128)
        Me.GroupBox19.TabIndex = 5
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Notizen"
        '
        'Notizlistbr
        '
        Me.Notizlistbr.AlternatingRows = True
        Me.Notizlistbr.ContextMenu = Me.ContextMenu12
        Me.Notizlistbr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notizlistbr.GroupByCaption = "Drag a column header here to group by that column"
        Me.Notizlistbr.Images.Add(CType(resources.GetObject("Notizlistbr.Images"), System.Drawing.Image))
        Me.Notizlistbr.Location = New System.Drawing.Point(3, 16)
        Me.Notizlistbr.Name = "Notizlistbr"
        Me.Notizlistbr.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.Notizlistbr.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.Notizlistbr.PreviewInfo.ZoomFactor = 75.0R
        Me.Notizlistbr.PrintInfo.PageSettings = CType(resources.GetObject("Notizlistbr.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.Notizlistbr.Size = New System.Drawing.Size(762, 109)
        Me.Notizlistbr.TabIndex = 1
        Me.Notizlistbr.PropBag = resources.GetString("Notizlistbr.PropBag")
        '
        'ContextMenu12
        '
        Me.ContextMenu12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem17, Me.MenuItem18, Me.MenuItem19})
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 0
        Me.MenuItem17.Text = "&Neue Notiz"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "&Notiz bearbeiten"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 2
        Me.MenuItem19.Text = "Notiz &löschen"
        '
        'cbVerantwortlich
        '
        Me.cbVerantwortlich.ContextMenu = Me.ContextMenu5
        Me.cbVerantwortlich.ItemHeight = 13
        Me.cbVerantwortlich.Location = New System.Drawing.Point(520, 64)
        Me.cbVerantwortlich.Name = "cbVerantwortlich"
        Me.cbVerantwortlich.Size = New System.Drawing.Size(224, 21)
        Me.cbVerantwortlich.TabIndex = 8
        '
        'ContextMenu5
        '
        Me.ContextMenu5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "&Berechtigte Mitarbeiter"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(416, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 23)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Verantwortlicher"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(416, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 23)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Dokumentstatus"
        '
        'cbdokumentstatus
        '
        Me.cbdokumentstatus.ItemHeight = 13
        Me.cbdokumentstatus.Location = New System.Drawing.Point(520, 40)
        Me.cbdokumentstatus.Name = "cbdokumentstatus"
        Me.cbdokumentstatus.Size = New System.Drawing.Size(264, 21)
        Me.cbdokumentstatus.TabIndex = 7
        '
        'txtPartnerInhaberNr
        '
        Me.txtPartnerInhaberNr.Location = New System.Drawing.Point(344, 72)
        Me.txtPartnerInhaberNr.Name = "txtPartnerInhaberNr"
        Me.txtPartnerInhaberNr.ReadOnly = True
        Me.txtPartnerInhaberNr.Size = New System.Drawing.Size(56, 20)
        Me.txtPartnerInhaberNr.TabIndex = 5
        Me.txtPartnerInhaberNr.Visible = False
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Location = New System.Drawing.Point(520, 16)
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.ReadOnly = True
        Me.txtBezeichnung.Size = New System.Drawing.Size(264, 20)
        Me.txtBezeichnung.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(416, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Bezeichnung"
        '
        'btnPartnerInhaber
        '
        Me.btnPartnerInhaber.Image = CType(resources.GetObject("btnPartnerInhaber.Image"), System.Drawing.Image)
        Me.btnPartnerInhaber.Location = New System.Drawing.Point(352, 16)
        Me.btnPartnerInhaber.Name = "btnPartnerInhaber"
        Me.btnPartnerInhaber.Size = New System.Drawing.Size(24, 24)
        Me.btnPartnerInhaber.TabIndex = 2
        '
        'txtPartnerZusteller
        '
        Me.txtPartnerZusteller.Location = New System.Drawing.Point(112, 40)
        Me.txtPartnerZusteller.Name = "txtPartnerZusteller"
        Me.txtPartnerZusteller.ReadOnly = True
        Me.txtPartnerZusteller.Size = New System.Drawing.Size(240, 20)
        Me.txtPartnerZusteller.TabIndex = 1
        Me.txtPartnerZusteller.Visible = False
        '
        'txtPartnerInhaber
        '
        Me.txtPartnerInhaber.Location = New System.Drawing.Point(112, 16)
        Me.txtPartnerInhaber.Name = "txtPartnerInhaber"
        Me.txtPartnerInhaber.ReadOnly = True
        Me.txtPartnerInhaber.Size = New System.Drawing.Size(240, 20)
        Me.txtPartnerInhaber.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Partner-Zusteller"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Partner-Inhaber"
        '
        'cdokumentwerteanzeigen
        '
        Me.cdokumentwerteanzeigen.Location = New System.Drawing.Point(536, 492)
        Me.cdokumentwerteanzeigen.Name = "cdokumentwerteanzeigen"
        Me.cdokumentwerteanzeigen.Size = New System.Drawing.Size(160, 32)
        Me.cdokumentwerteanzeigen.TabIndex = 15
        Me.cdokumentwerteanzeigen.Text = "Dokumentinhalte anzeigen"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(376, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 24)
        Me.Button1.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(328, 64)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 24)
        Me.Button4.TabIndex = 4
        Me.Button4.Visible = False
        '
        'cbsave
        '
        Me.cbsave.Items.AddRange(New Object() {"abc", "def", "gagas d sd", "sdf sdf sfd "})
        Me.cbsave.Location = New System.Drawing.Point(744, 64)
        Me.cbsave.Name = "cbsave"
        Me.cbsave.Size = New System.Drawing.Size(21, 21)
        Me.cbsave.TabIndex = 49
        Me.cbsave.Text = "ComboBox1"
        Me.cbsave.Visible = False
        '
        'cbmoeglicheStati
        '
        Me.cbmoeglicheStati.Items.AddRange(New Object() {"abc", "def", "gagas d sd", "sdf sdf sfd "})
        Me.cbmoeglicheStati.Location = New System.Drawing.Point(743, 64)
        Me.cbmoeglicheStati.Name = "cbmoeglicheStati"
        Me.cbmoeglicheStati.Size = New System.Drawing.Size(21, 21)
        Me.cbmoeglicheStati.TabIndex = 9
        Me.cbmoeglicheStati.Text = "ComboBox1"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(784, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(24, 100)
        Me.Panel1.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(416, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 32)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Berechtigt für Folgestatus"
        Me.Label11.Visible = False
        '
        'txtstatus
        '
        Me.txtstatus.Location = New System.Drawing.Point(520, 88)
        Me.txtstatus.Name = "txtstatus"
        Me.txtstatus.Size = New System.Drawing.Size(224, 16)
        Me.txtstatus.TabIndex = 51
        Me.txtstatus.Text = "Label3"
        Me.txtstatus.Visible = False
        '
        'btntxtBemerkung
        '
        Me.btntxtBemerkung.Image = CType(resources.GetObject("btntxtBemerkung.Image"), System.Drawing.Image)
        Me.btntxtBemerkung.Location = New System.Drawing.Point(764, 64)
        Me.btntxtBemerkung.Name = "btntxtBemerkung"
        Me.btntxtBemerkung.Size = New System.Drawing.Size(21, 21)
        Me.btntxtBemerkung.TabIndex = 10
        '
        'LabelVIBeachten
        '
        Me.LabelVIBeachten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVIBeachten.ForeColor = System.Drawing.Color.Red
        Me.LabelVIBeachten.Location = New System.Drawing.Point(49, 78)
        Me.LabelVIBeachten.Name = "LabelVIBeachten"
        Me.LabelVIBeachten.Size = New System.Drawing.Size(176, 23)
        Me.LabelVIBeachten.TabIndex = 54
        Me.LabelVIBeachten.Text = "VI beachten"
        Me.LabelVIBeachten.Visible = False
        '
        'PicVIBeachten
        '
        Me.PicVIBeachten.Image = CType(resources.GetObject("PicVIBeachten.Image"), System.Drawing.Image)
        Me.PicVIBeachten.Location = New System.Drawing.Point(3, 58)
        Me.PicVIBeachten.Name = "PicVIBeachten"
        Me.PicVIBeachten.Size = New System.Drawing.Size(40, 46)
        Me.PicVIBeachten.TabIndex = 58
        Me.PicVIBeachten.TabStop = False
        Me.PicVIBeachten.Visible = False
        '
        'Dataset1BR
        '
        Me.Dataset1BR.DataSetName = "NewDataSet"
        '
        'ContextMenu8
        '
        Me.ContextMenu8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem10})
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 0
        Me.MenuItem9.Text = "Neuer Info-Empfänger"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "Info-Empfänger löschen"
        '
        'DataSet5
        '
        Me.DataSet5.DataSetName = "NewDataSet"
        '
        'BtnHelp
        '
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(8, 497)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(24, 23)
        Me.BtnHelp.TabIndex = 60
        '
        'pnlAddrMessage
        '
        Me.pnlAddrMessage.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.pnlAddrMessage.Controls.Add(Me.lblAddrmessage)
        Me.pnlAddrMessage.Controls.Add(Me.PBoxQuestion)
        Me.pnlAddrMessage.Location = New System.Drawing.Point(521, 107)
        Me.pnlAddrMessage.Name = "pnlAddrMessage"
        Me.pnlAddrMessage.Size = New System.Drawing.Size(277, 48)
        Me.pnlAddrMessage.TabIndex = 61
        Me.pnlAddrMessage.Visible = False
        '
        'lblAddrmessage
        '
        Me.lblAddrmessage.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblAddrmessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblAddrmessage.Location = New System.Drawing.Point(4, 5)
        Me.lblAddrmessage.Multiline = True
        Me.lblAddrmessage.Name = "lblAddrmessage"
        Me.lblAddrmessage.ReadOnly = True
        Me.lblAddrmessage.Size = New System.Drawing.Size(225, 40)
        Me.lblAddrmessage.TabIndex = 62
        '
        'PBoxQuestion
        '
        Me.PBoxQuestion.BackgroundImage = CType(resources.GetObject("PBoxQuestion.BackgroundImage"), System.Drawing.Image)
        Me.PBoxQuestion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PBoxQuestion.Location = New System.Drawing.Point(235, 4)
        Me.PBoxQuestion.Name = "PBoxQuestion"
        Me.PBoxQuestion.Size = New System.Drawing.Size(39, 41)
        Me.PBoxQuestion.TabIndex = 61
        Me.PBoxQuestion.TabStop = False
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.txtInhaber)
        Me.GroupBox20.Location = New System.Drawing.Point(8, 42)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(188, 87)
        Me.GroupBox20.TabIndex = 62
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Inhaber-Adresse"
        '
        'txtInhaber
        '
        Me.txtInhaber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInhaber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInhaber.Location = New System.Drawing.Point(3, 16)
        Me.txtInhaber.Name = "txtInhaber"
        Me.txtInhaber.ReadOnly = True
        Me.txtInhaber.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtInhaber.Size = New System.Drawing.Size(182, 68)
        Me.txtInhaber.TabIndex = 2
        Me.txtInhaber.Text = ""
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.txtZusteller)
        Me.GroupBox21.Location = New System.Drawing.Point(212, 42)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(188, 87)
        Me.GroupBox21.TabIndex = 63
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Zustelladresse"
        '
        'txtZusteller
        '
        Me.txtZusteller.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtZusteller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtZusteller.Location = New System.Drawing.Point(3, 16)
        Me.txtZusteller.Name = "txtZusteller"
        Me.txtZusteller.ReadOnly = True
        Me.txtZusteller.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtZusteller.Size = New System.Drawing.Size(182, 68)
        Me.txtZusteller.TabIndex = 1
        Me.txtZusteller.Text = ""
        '
        'frmDokumentbearbeitung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(810, 532)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox21)
        Me.Controls.Add(Me.GroupBox20)
        Me.Controls.Add(Me.pnlAddrMessage)
        Me.Controls.Add(Me.LabelVIBeachten)
        Me.Controls.Add(Me.PicVIBeachten)
        Me.Controls.Add(Me.txtPartnerZusteller)
        Me.Controls.Add(Me.btntxtBemerkung)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtstatus)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cbmoeglicheStati)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cdokumentwerteanzeigen)
        Me.Controls.Add(Me.cbVerantwortlich)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cbdokumentstatus)
        Me.Controls.Add(Me.txtPartnerInhaberNr)
        Me.Controls.Add(Me.txtBezeichnung)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnPartnerInhaber)
        Me.Controls.Add(Me.txtPartnerInhaber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnWeiter)
        Me.Controls.Add(Me.cbsave)
        Me.Controls.Add(Me.BtnHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDokumentbearbeitung"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokumentbearbeitung"
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.DokWertList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.InfoMeldungList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.ZuordnungList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.ColdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DateTimePicker2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.pnlBerechtigungen.ResumeLayout(False)
        CType(Me.DokumentFunktionenList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.drpMiatarbeiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Notizlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.DokWertListBR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.InFoMeldungListBR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.ZuordnunglistBR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.coldlistbr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.pnlBerechtigungenBR.ResumeLayout(False)
        CType(Me.DokumentFunktionenListBR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        CType(Me.Notizlistbr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicVIBeachten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dataset1BR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddrMessage.ResumeLayout(False)
        Me.pnlAddrMessage.PerformLayout()
        CType(Me.PBoxQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
