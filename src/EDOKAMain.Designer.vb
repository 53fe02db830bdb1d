Partial Public Class EDOKAMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EDOKAMain))
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem56 = New System.Windows.Forms.MenuItem
        Me.MenuItem57 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem52 = New System.Windows.Forms.MenuItem
        Me.MenuItem53 = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.MenuItem62 = New System.Windows.Forms.MenuItem
        Me.MenuItem63 = New System.Windows.Forms.MenuItem
        Me.MenuItem64 = New System.Windows.Forms.MenuItem
        Me.mnudp1 = New System.Windows.Forms.MenuItem
        Me.mnudp2 = New System.Windows.Forms.MenuItem
        Me.mnudp3 = New System.Windows.Forms.MenuItem
        Me.mnudp4 = New System.Windows.Forms.MenuItem
        Me.mnudp5 = New System.Windows.Forms.MenuItem
        Me.mnudp6 = New System.Windows.Forms.MenuItem
        Me.mnudp7 = New System.Windows.Forms.MenuItem
        Me.mnudp8 = New System.Windows.Forms.MenuItem
        Me.mnudp9 = New System.Windows.Forms.MenuItem
        Me.mnudp10 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MnuNewLogin = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MnuSystemadministration = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem71 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem65 = New System.Windows.Forms.MenuItem
        Me.mnuauslieferungen = New System.Windows.Forms.MenuItem
        Me.mnublpartneruebersicht = New System.Windows.Forms.MenuItem
        Me.MenuItem66 = New System.Windows.Forms.MenuItem
        Me.mnuserienbriefe = New System.Windows.Forms.MenuItem
        Me.mnuPartnerlisten = New System.Windows.Forms.MenuItem
        Me.MenuItem67 = New System.Windows.Forms.MenuItem
        Me.menuSpooler = New System.Windows.Forms.MenuItem
        Me.MenuItem69 = New System.Windows.Forms.MenuItem
        Me.MenuItem68 = New System.Windows.Forms.MenuItem
        Me.MnuSystemadministration_Neu = New System.Windows.Forms.MenuItem
        Me.Mnu_DokumenteSelbstanzeigen = New System.Windows.Forms.MenuItem
        Me.Mnu_DokumenteMehrfachdruck = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem58 = New System.Windows.Forms.MenuItem
        Me.MenuItem60 = New System.Windows.Forms.MenuItem
        Me.MenuItem59 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem61 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuitemErweiterungen = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin1 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin2 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin3 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin4 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin5 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin6 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin7 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin8 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin9 = New System.Windows.Forms.MenuItem
        Me.MnuItemPlugin10 = New System.Windows.Forms.MenuItem
        Me.MenuItem70 = New System.Windows.Forms.MenuItem
        Me.MenuItem72 = New System.Windows.Forms.MenuItem
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.DataSet1 = New System.Data.DataSet
        Me.Timer1 = New System.Timers.Timer
        Me.Timer2 = New System.Timers.Timer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer3 = New System.Timers.Timer
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStipComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBtnSuche = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Timer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Timer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.Name = "StatusBar1"
        Me.HelpProvider1.SetShowHelp(Me.StatusBar1, CType(resources.GetObject("StatusBar1.ShowHelp"), Boolean))
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem17, Me.MnuSystemadministration, Me.MenuItem16, Me.MenuItem21, Me.MenuItem10, Me.MenuItem19, Me.MenuItem39, Me.MenuitemErweiterungen, Me.MenuItem70, Me.MenuItem72})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem45, Me.MenuItem62, Me.MenuItem7, Me.MenuItem4, Me.MenuItem8, Me.MenuItem9, Me.MenuItem6, Me.MnuNewLogin})
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22, Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27, Me.MenuItem28, Me.MenuItem29, Me.MenuItem30, Me.MenuItem31})
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 0
        resources.ApplyResources(Me.MenuItem22, "MenuItem22")
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 1
        resources.ApplyResources(Me.MenuItem23, "MenuItem23")
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 2
        resources.ApplyResources(Me.MenuItem24, "MenuItem24")
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 3
        resources.ApplyResources(Me.MenuItem25, "MenuItem25")
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 4
        resources.ApplyResources(Me.MenuItem26, "MenuItem26")
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 5
        resources.ApplyResources(Me.MenuItem27, "MenuItem27")
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 6
        resources.ApplyResources(Me.MenuItem28, "MenuItem28")
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 7
        resources.ApplyResources(Me.MenuItem29, "MenuItem29")
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 8
        resources.ApplyResources(Me.MenuItem30, "MenuItem30")
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 9
        resources.ApplyResources(Me.MenuItem31, "MenuItem31")
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 1
        Me.MenuItem45.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem43, Me.MenuItem56, Me.MenuItem57, Me.MenuItem46, Me.MenuItem47, Me.MenuItem48, Me.MenuItem49, Me.MenuItem50, Me.MenuItem51, Me.MenuItem52, Me.MenuItem53, Me.MenuItem54, Me.MenuItem55})
        resources.ApplyResources(Me.MenuItem45, "MenuItem45")
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 0
        resources.ApplyResources(Me.MenuItem43, "MenuItem43")
        '
        'MenuItem56
        '
        Me.MenuItem56.Index = 1
        resources.ApplyResources(Me.MenuItem56, "MenuItem56")
        '
        'MenuItem57
        '
        Me.MenuItem57.Index = 2
        resources.ApplyResources(Me.MenuItem57, "MenuItem57")
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 3
        resources.ApplyResources(Me.MenuItem46, "MenuItem46")
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 4
        resources.ApplyResources(Me.MenuItem47, "MenuItem47")
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 5
        resources.ApplyResources(Me.MenuItem48, "MenuItem48")
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 6
        resources.ApplyResources(Me.MenuItem49, "MenuItem49")
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 7
        resources.ApplyResources(Me.MenuItem50, "MenuItem50")
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 8
        resources.ApplyResources(Me.MenuItem51, "MenuItem51")
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 9
        resources.ApplyResources(Me.MenuItem52, "MenuItem52")
        '
        'MenuItem53
        '
        Me.MenuItem53.Index = 10
        resources.ApplyResources(Me.MenuItem53, "MenuItem53")
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 11
        resources.ApplyResources(Me.MenuItem54, "MenuItem54")
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 12
        resources.ApplyResources(Me.MenuItem55, "MenuItem55")
        '
        'MenuItem62
        '
        Me.MenuItem62.Index = 2
        Me.MenuItem62.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem63, Me.MenuItem64, Me.mnudp1, Me.mnudp2, Me.mnudp3, Me.mnudp4, Me.mnudp5, Me.mnudp6, Me.mnudp7, Me.mnudp8, Me.mnudp9, Me.mnudp10})
        resources.ApplyResources(Me.MenuItem62, "MenuItem62")
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 0
        resources.ApplyResources(Me.MenuItem63, "MenuItem63")
        '
        'MenuItem64
        '
        Me.MenuItem64.Index = 1
        resources.ApplyResources(Me.MenuItem64, "MenuItem64")
        '
        'mnudp1
        '
        Me.mnudp1.Index = 2
        resources.ApplyResources(Me.mnudp1, "mnudp1")
        '
        'mnudp2
        '
        Me.mnudp2.Index = 3
        resources.ApplyResources(Me.mnudp2, "mnudp2")
        '
        'mnudp3
        '
        Me.mnudp3.Index = 4
        resources.ApplyResources(Me.mnudp3, "mnudp3")
        '
        'mnudp4
        '
        Me.mnudp4.Index = 5
        resources.ApplyResources(Me.mnudp4, "mnudp4")
        '
        'mnudp5
        '
        Me.mnudp5.Index = 6
        resources.ApplyResources(Me.mnudp5, "mnudp5")
        '
        'mnudp6
        '
        Me.mnudp6.Index = 7
        resources.ApplyResources(Me.mnudp6, "mnudp6")
        '
        'mnudp7
        '
        Me.mnudp7.Index = 8
        resources.ApplyResources(Me.mnudp7, "mnudp7")
        '
        'mnudp8
        '
        Me.mnudp8.Index = 9
        resources.ApplyResources(Me.mnudp8, "mnudp8")
        '
        'mnudp9
        '
        Me.mnudp9.Index = 10
        resources.ApplyResources(Me.mnudp9, "mnudp9")
        '
        'mnudp10
        '
        Me.mnudp10.Index = 11
        resources.ApplyResources(Me.mnudp10, "mnudp10")
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'MenuItem8
        '
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        Me.MenuItem8.Index = 5
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 6
        resources.ApplyResources(Me.MenuItem9, "MenuItem9")
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 7
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'MnuNewLogin
        '
        Me.MnuNewLogin.Index = 8
        resources.ApplyResources(Me.MnuNewLogin, "MnuNewLogin")
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 1
        Me.MenuItem17.MergeOrder = 96
        resources.ApplyResources(Me.MenuItem17, "MenuItem17")
        '
        'MnuSystemadministration
        '
        Me.MnuSystemadministration.Index = 2
        Me.MnuSystemadministration.MergeOrder = 97
        resources.ApplyResources(Me.MnuSystemadministration, "MnuSystemadministration")
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 3
        resources.ApplyResources(Me.MenuItem16, "MenuItem16")
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 4
        Me.MenuItem21.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem18, Me.MenuItem11, Me.MenuItem3, Me.MenuItem5, Me.MenuItem32, Me.MenuItem33, Me.MenuItem44, Me.MenuItem36, Me.MenuItem40, Me.MenuItem71, Me.MenuItem41, Me.MenuItem42, Me.MenuItem65, Me.mnuauslieferungen, Me.mnublpartneruebersicht, Me.MenuItem66, Me.mnuserienbriefe, Me.mnuPartnerlisten, Me.MenuItem67, Me.menuSpooler, Me.MenuItem69, Me.MenuItem68, Me.MnuSystemadministration_Neu, Me.Mnu_DokumenteSelbstanzeigen, Me.Mnu_DokumenteMehrfachdruck})
        Me.MenuItem21.MergeOrder = 97
        resources.ApplyResources(Me.MenuItem21, "MenuItem21")
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 0
        resources.ApplyResources(Me.MenuItem18, "MenuItem18")
        '
        'MenuItem11
        '
        resources.ApplyResources(Me.MenuItem11, "MenuItem11")
        Me.MenuItem11.Index = 1
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 4
        resources.ApplyResources(Me.MenuItem32, "MenuItem32")
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 5
        resources.ApplyResources(Me.MenuItem33, "MenuItem33")
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 6
        resources.ApplyResources(Me.MenuItem44, "MenuItem44")
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 7
        resources.ApplyResources(Me.MenuItem36, "MenuItem36")
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 8
        resources.ApplyResources(Me.MenuItem40, "MenuItem40")
        '
        'MenuItem71
        '
        Me.MenuItem71.Index = 9
        resources.ApplyResources(Me.MenuItem71, "MenuItem71")
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 10
        resources.ApplyResources(Me.MenuItem41, "MenuItem41")
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 11
        resources.ApplyResources(Me.MenuItem42, "MenuItem42")
        '
        'MenuItem65
        '
        Me.MenuItem65.Index = 12
        resources.ApplyResources(Me.MenuItem65, "MenuItem65")
        '
        'mnuauslieferungen
        '
        Me.mnuauslieferungen.Index = 13
        resources.ApplyResources(Me.mnuauslieferungen, "mnuauslieferungen")
        '
        'mnublpartneruebersicht
        '
        Me.mnublpartneruebersicht.Index = 14
        resources.ApplyResources(Me.mnublpartneruebersicht, "mnublpartneruebersicht")
        '
        'MenuItem66
        '
        Me.MenuItem66.Index = 15
        resources.ApplyResources(Me.MenuItem66, "MenuItem66")
        '
        'mnuserienbriefe
        '
        Me.mnuserienbriefe.Index = 16
        resources.ApplyResources(Me.mnuserienbriefe, "mnuserienbriefe")
        '
        'mnuPartnerlisten
        '
        Me.mnuPartnerlisten.Index = 17
        resources.ApplyResources(Me.mnuPartnerlisten, "mnuPartnerlisten")
        '
        'MenuItem67
        '
        Me.MenuItem67.Index = 18
        resources.ApplyResources(Me.MenuItem67, "MenuItem67")
        '
        'menuSpooler
        '
        Me.menuSpooler.Index = 19
        resources.ApplyResources(Me.menuSpooler, "menuSpooler")
        '
        'MenuItem69
        '
        Me.MenuItem69.Index = 20
        resources.ApplyResources(Me.MenuItem69, "MenuItem69")
        '
        'MenuItem68
        '
        Me.MenuItem68.Index = 21
        resources.ApplyResources(Me.MenuItem68, "MenuItem68")
        '
        'MnuSystemadministration_Neu
        '
        Me.MnuSystemadministration_Neu.Index = 22
        resources.ApplyResources(Me.MnuSystemadministration_Neu, "MnuSystemadministration_Neu")
        '
        'Mnu_DokumenteSelbstanzeigen
        '
        Me.Mnu_DokumenteSelbstanzeigen.Index = 23
        resources.ApplyResources(Me.Mnu_DokumenteSelbstanzeigen, "Mnu_DokumenteSelbstanzeigen")
        '
        'Mnu_DokumenteMehrfachdruck
        '
        Me.Mnu_DokumenteMehrfachdruck.Index = 24
        resources.ApplyResources(Me.Mnu_DokumenteMehrfachdruck, "Mnu_DokumenteMehrfachdruck")
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 5
        Me.MenuItem10.MdiList = True
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15})
        Me.MenuItem10.MergeOrder = 99
        resources.ApplyResources(Me.MenuItem10, "MenuItem10")
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        resources.ApplyResources(Me.MenuItem12, "MenuItem12")
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        resources.ApplyResources(Me.MenuItem13, "MenuItem13")
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        resources.ApplyResources(Me.MenuItem14, "MenuItem14")
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 3
        resources.ApplyResources(Me.MenuItem15, "MenuItem15")
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 6
        Me.MenuItem19.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem34, Me.MenuItem58, Me.MenuItem60, Me.MenuItem59, Me.MenuItem37, Me.MenuItem35, Me.MenuItem61, Me.MenuItem38, Me.MenuItem20})
        Me.MenuItem19.MergeOrder = 100
        resources.ApplyResources(Me.MenuItem19, "MenuItem19")
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 0
        resources.ApplyResources(Me.MenuItem34, "MenuItem34")
        '
        'MenuItem58
        '
        Me.MenuItem58.Index = 1
        resources.ApplyResources(Me.MenuItem58, "MenuItem58")
        '
        'MenuItem60
        '
        Me.MenuItem60.Index = 2
        resources.ApplyResources(Me.MenuItem60, "MenuItem60")
        '
        'MenuItem59
        '
        Me.MenuItem59.Index = 3
        resources.ApplyResources(Me.MenuItem59, "MenuItem59")
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 4
        resources.ApplyResources(Me.MenuItem37, "MenuItem37")
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 5
        resources.ApplyResources(Me.MenuItem35, "MenuItem35")
        '
        'MenuItem61
        '
        Me.MenuItem61.Index = 6
        resources.ApplyResources(Me.MenuItem61, "MenuItem61")
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 7
        resources.ApplyResources(Me.MenuItem38, "MenuItem38")
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 8
        resources.ApplyResources(Me.MenuItem20, "MenuItem20")
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 7
        Me.MenuItem39.MergeOrder = 101
        Me.MenuItem39.OwnerDraw = True
        resources.ApplyResources(Me.MenuItem39, "MenuItem39")
        '
        'MenuitemErweiterungen
        '
        Me.MenuitemErweiterungen.Index = 8
        Me.MenuitemErweiterungen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuItemPlugin1, Me.MnuItemPlugin2, Me.MnuItemPlugin3, Me.MnuItemPlugin4, Me.MnuItemPlugin5, Me.MnuItemPlugin6, Me.MnuItemPlugin7, Me.MnuItemPlugin8, Me.MnuItemPlugin9, Me.MnuItemPlugin10})
        Me.MenuitemErweiterungen.MergeOrder = 98
        resources.ApplyResources(Me.MenuitemErweiterungen, "MenuitemErweiterungen")
        '
        'MnuItemPlugin1
        '
        Me.MnuItemPlugin1.Index = 0
        resources.ApplyResources(Me.MnuItemPlugin1, "MnuItemPlugin1")
        '
        'MnuItemPlugin2
        '
        Me.MnuItemPlugin2.Index = 1
        resources.ApplyResources(Me.MnuItemPlugin2, "MnuItemPlugin2")
        '
        'MnuItemPlugin3
        '
        Me.MnuItemPlugin3.Index = 2
        resources.ApplyResources(Me.MnuItemPlugin3, "MnuItemPlugin3")
        '
        'MnuItemPlugin4
        '
        Me.MnuItemPlugin4.Index = 3
        resources.ApplyResources(Me.MnuItemPlugin4, "MnuItemPlugin4")
        '
        'MnuItemPlugin5
        '
        Me.MnuItemPlugin5.Index = 4
        resources.ApplyResources(Me.MnuItemPlugin5, "MnuItemPlugin5")
        '
        'MnuItemPlugin6
        '
        Me.MnuItemPlugin6.Index = 5
        resources.ApplyResources(Me.MnuItemPlugin6, "MnuItemPlugin6")
        '
        'MnuItemPlugin7
        '
        Me.MnuItemPlugin7.Index = 6
        resources.ApplyResources(Me.MnuItemPlugin7, "MnuItemPlugin7")
        '
        'MnuItemPlugin8
        '
        Me.MnuItemPlugin8.Index = 7
        resources.ApplyResources(Me.MnuItemPlugin8, "MnuItemPlugin8")
        '
        'MnuItemPlugin9
        '
        Me.MnuItemPlugin9.Index = 8
        resources.ApplyResources(Me.MnuItemPlugin9, "MnuItemPlugin9")
        '
        'MnuItemPlugin10
        '
        Me.MnuItemPlugin10.Index = 9
        resources.ApplyResources(Me.MnuItemPlugin10, "MnuItemPlugin10")
        '
        'MenuItem70
        '
        Me.MenuItem70.Index = 9
        resources.ApplyResources(Me.MenuItem70, "MenuItem70")
        '
        'MenuItem72
        '
        Me.MenuItem72.Index = 10
        Me.MenuItem72.MergeOrder = 10000
        resources.ApplyResources(Me.MenuItem72, "MenuItem72")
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
        Me.SqlInsertCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@profilnr", System.Data.SqlDbType.Int, 4, "profilnr"), New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, "mitarbeiternr"), New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 255, "bezeichnung"), New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 255, "beschreibung"), New System.Data.SqlClient.SqlParameter("@standard", System.Data.SqlDbType.Bit, 1, "standard"), New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr"), New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1, "aktiv"), New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8, "erstellt_am"), New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8, "mutiert_am"), New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, "mutierer"), New System.Data.SqlClient.SqlParameter("@color1", System.Data.SqlDbType.VarChar, 50, "color1"), New System.Data.SqlClient.SqlParameter("@color2", System.Data.SqlDbType.VarChar, 50, "color2"), New System.Data.SqlClient.SqlParameter("@color3", System.Data.SqlDbType.VarChar, 50, "color3"), New System.Data.SqlClient.SqlParameter("@color4", System.Data.SqlDbType.VarChar, 50, "color4"), New System.Data.SqlClient.SqlParameter("@color5", System.Data.SqlDbType.VarChar, 50, "color5"), New System.Data.SqlClient.SqlParameter("@color6", System.Data.SqlDbType.VarChar, 50, "color6"), New System.Data.SqlClient.SqlParameter("@color7", System.Data.SqlDbType.VarChar, 50, "color7"), New System.Data.SqlClient.SqlParameter("@color8", System.Data.SqlDbType.VarChar, 50, "color8"), New System.Data.SqlClient.SqlParameter("@unterschriftlinks", System.Data.SqlDbType.Int, 4, "unterschriftlinks"), New System.Data.SqlClient.SqlParameter("@unterschriftrechts", System.Data.SqlDbType.Int, 4, "unterschriftrechts"), New System.Data.SqlClient.SqlParameter("@hw1", System.Data.SqlDbType.Int, 4, "hw1"), New System.Data.SqlClient.SqlParameter("@hw2", System.Data.SqlDbType.Int, 4, "hw2"), New System.Data.SqlClient.SqlParameter("@hw3", System.Data.SqlDbType.Int, 4, "hw3"), New System.Data.SqlClient.SqlParameter("@hw4", System.Data.SqlDbType.Int, 4, "hw4"), New System.Data.SqlClient.SqlParameter("@hw5", System.Data.SqlDbType.Int, 4, "hw5"), New System.Data.SqlClient.SqlParameter("@hw6", System.Data.SqlDbType.Int, 4, "hw6"), New System.Data.SqlClient.SqlParameter("@hw7", System.Data.SqlDbType.Int, 4, "hw7"), New System.Data.SqlClient.SqlParameter("@hw8", System.Data.SqlDbType.Int, 4, "hw8"), New System.Data.SqlClient.SqlParameter("@hw9", System.Data.SqlDbType.Int, 4, "hw9"), New System.Data.SqlClient.SqlParameter("@hw10", System.Data.SqlDbType.Int, 4, "hw10"), New System.Data.SqlClient.SqlParameter("@hw11", System.Data.SqlDbType.Int, 4, "hw11"), New System.Data.SqlClient.SqlParameter("@vmb", System.Data.SqlDbType.VarChar, 255, "vmb"), New System.Data.SqlClient.SqlParameter("@vnl", System.Data.SqlDbType.VarChar, 255, "vnl"), New System.Data.SqlClient.SqlParameter("@vkost", System.Data.SqlDbType.VarChar, 255, "vkost"), New System.Data.SqlClient.SqlParameter("@vteam", System.Data.SqlDbType.VarChar, 255, "vteam"), New System.Data.SqlClient.SqlParameter("@vma", System.Data.SqlDbType.VarChar, 255, "vma"), New System.Data.SqlClient.SqlParameter("@mmb", System.Data.SqlDbType.VarChar, 255, "mmb"), New System.Data.SqlClient.SqlParameter("@mnl", System.Data.SqlDbType.VarChar, 255, "mnl"), New System.Data.SqlClient.SqlParameter("@mkost", System.Data.SqlDbType.VarChar, 255, "mkost"), New System.Data.SqlClient.SqlParameter("@mteam", System.Data.SqlDbType.VarChar, 255, "mteam"), New System.Data.SqlClient.SqlParameter("@mma", System.Data.SqlDbType.VarChar, 255, "mma"), New System.Data.SqlClient.SqlParameter("@emb", System.Data.SqlDbType.VarChar, 255, "emb"), New System.Data.SqlClient.SqlParameter("@enl", System.Data.SqlDbType.VarChar, 255, "enl"), New System.Data.SqlClient.SqlParameter("@ekost", System.Data.SqlDbType.VarChar, 255, "ekost"), New System.Data.SqlClient.SqlParameter("@eteam", System.Data.SqlDbType.VarChar, 255, "eteam"), New System.Data.SqlClient.SqlParameter("@ema", System.Data.SqlDbType.VarChar, 255, "ema"), New System.Data.SqlClient.SqlParameter("@dpartner", System.Data.SqlDbType.VarChar, 255, "dpartner"), New System.Data.SqlClient.SqlParameter("@ddokart", System.Data.SqlDbType.VarChar, 255, "ddokart"), New System.Data.SqlClient.SqlParameter("@ddokstatus", System.Data.SqlDbType.VarChar, 255, "ddokstatus"), New System.Data.SqlClient.SqlParameter("@datum1", System.Data.SqlDbType.VarChar, 50, "datum1"), New System.Data.SqlClient.SqlParameter("@datum2", System.Data.SqlDbType.VarChar, 50, "datum2"), New System.Data.SqlClient.SqlParameter("@datum3", System.Data.SqlDbType.VarChar, 50, "datum3"), New System.Data.SqlClient.SqlParameter("@datum4", System.Data.SqlDbType.VarChar, 50, "datum4"), New System.Data.SqlClient.SqlParameter("@datum5", System.Data.SqlDbType.VarChar, 50, "datum5"), New System.Data.SqlClient.SqlParameter("@datum6", System.Data.SqlDbType.VarChar, 50, "datum6"), New System.Data.SqlClient.SqlParameter("@datum7", System.Data.SqlDbType.VarChar, 50, "datum7"), New System.Data.SqlClient.SqlParameter("@datum8", System.Data.SqlDbType.VarChar, 50, "datum8"), New System.Data.SqlClient.SqlParameter("@erstaelterals", System.Data.SqlDbType.VarChar, 50, "erstaelterals"), New System.Data.SqlClient.SqlParameter("@mutaelterasl", System.Data.SqlDbType.VarChar, 50, "mutaelterasl"), New System.Data.SqlClient.SqlParameter("@team", System.Data.SqlDbType.Int, 4, "team"), New System.Data.SqlClient.SqlParameter("@sort", System.Data.SqlDbType.VarChar, 1024, "sort"), New System.Data.SqlClient.SqlParameter("@aktive", System.Data.SqlDbType.Bit, 1, "aktive"), New System.Data.SqlClient.SqlParameter("@profiltyp", System.Data.SqlDbType.Int, 4, "profiltyp")})
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[pv_profil_select]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        Me.SqlSelectCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, "mitarbeiternr"), New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, "mandantnr")})
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "data source=dbhost.example;initial catalog=edoka;persist security info=False;user id=sa;work" & _
            "station id=devhost.example;packet size=4096"
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Locale = New System.Globalization.CultureInfo("de-CH")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 900000
        Me.Timer1.SynchronizingObject = Me
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5000
        Me.Timer2.SynchronizingObject = Me
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        Me.HelpProvider1.SetShowHelp(Me.Panel1, CType(resources.GetObject("Panel1.ShowHelp"), Boolean))
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Name = "Label1"
        Me.HelpProvider1.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        '
        'Timer3
        '
        Me.Timer3.Interval = 750
        Me.Timer3.SynchronizingObject = Me
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripLabel1, Me.ToolStipComboBox1, Me.ToolStripSeparator1, Me.TSBtnSuche, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripButton3})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.HelpProvider1.SetShowHelp(Me.ToolStrip1, CType(resources.GetObject("ToolStrip1.ShowHelp"), Boolean))
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'ToolStipComboBox1
        '
        Me.ToolStipComboBox1.Name = "ToolStipComboBox1"
        resources.ApplyResources(Me.ToolStipComboBox1, "ToolStipComboBox1")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'TSBtnSuche
        '
        Me.TSBtnSuche.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TSBtnSuche, "TSBtnSuche")
        Me.TSBtnSuche.Name = "TSBtnSuche"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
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
        '
        'EDOKAMain
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "EDOKAMain"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Timer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
