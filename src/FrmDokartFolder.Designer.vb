<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDokartFolder
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDokartFolder))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtGueltigBis = New System.Windows.Forms.DateTimePicker
        Me.lbldokart = New System.Windows.Forms.Label
        Me.lblpartner = New System.Windows.Forms.Label
        Me.cballgemein = New System.Windows.Forms.CheckBox
        Me.txtBezeichnung = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.AdvTree1 = New DevComponents.AdvTree.AdvTree
        Me.ColumnHeader1 = New DevComponents.AdvTree.ColumnHeader
        Me.ColumnHeader2 = New DevComponents.AdvTree.ColumnHeader
        Me.ColumnHeader3 = New DevComponents.AdvTree.ColumnHeader
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DokumentHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DokumentAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.Node1 = New DevComponents.AdvTree.Node
        Me.NodeConnector1 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle1 = New DevComponents.DotNetBar.ElementStyle
        Me.TreeAllDoks = New System.Windows.Forms.TreeView
        Me.DokList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.AdvTree2 = New DevComponents.AdvTree.AdvTree
        Me.ColumnHeader4 = New DevComponents.AdvTree.ColumnHeader
        Me.ColumnHeader5 = New DevComponents.AdvTree.ColumnHeader
        Me.ColumnHeader6 = New DevComponents.AdvTree.ColumnHeader
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExternesDokumentHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Node2 = New DevComponents.AdvTree.Node
        Me.NodeConnector2 = New DevComponents.AdvTree.NodeConnector
        Me.ElementStyle2 = New DevComponents.DotNetBar.ElementStyle
        Me.TreeFolderDoks = New System.Windows.Forms.TreeView
        Me.C1TrueDBGrid1 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AdvTree1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AdvTree2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(849, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "&Datei"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.BeendenToolStripMenuItem.Text = "&Beenden"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(849, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Schliessen"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "Speichern"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Ornder löschen"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtGueltigBis)
        Me.Panel1.Controls.Add(Me.lbldokart)
        Me.Panel1.Controls.Add(Me.lblpartner)
        Me.Panel1.Controls.Add(Me.cballgemein)
        Me.Panel1.Controls.Add(Me.txtBezeichnung)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(849, 34)
        Me.Panel1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(669, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Gültig bis"
        '
        'dtGueltigBis
        '
        Me.dtGueltigBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtGueltigBis.Location = New System.Drawing.Point(725, 10)
        Me.dtGueltigBis.Name = "dtGueltigBis"
        Me.dtGueltigBis.Size = New System.Drawing.Size(102, 20)
        Me.dtGueltigBis.TabIndex = 7
        '
        'lbldokart
        '
        Me.lbldokart.AutoSize = True
        Me.lbldokart.Location = New System.Drawing.Point(779, 10)
        Me.lbldokart.Name = "lbldokart"
        Me.lbldokart.Size = New System.Drawing.Size(39, 13)
        Me.lbldokart.TabIndex = 6
        Me.lbldokart.Text = "Label3"
        Me.lbldokart.Visible = False
        '
        'lblpartner
        '
        Me.lblpartner.AutoSize = True
        Me.lblpartner.Location = New System.Drawing.Point(734, 13)
        Me.lblpartner.Name = "lblpartner"
        Me.lblpartner.Size = New System.Drawing.Size(39, 13)
        Me.lblpartner.TabIndex = 5
        Me.lblpartner.Text = "Label2"
        Me.lblpartner.Visible = False
        '
        'cballgemein
        '
        Me.cballgemein.AutoSize = True
        Me.cballgemein.Location = New System.Drawing.Point(449, 9)
        Me.cballgemein.Name = "cballgemein"
        Me.cballgemein.Size = New System.Drawing.Size(71, 17)
        Me.cballgemein.TabIndex = 4
        Me.cballgemein.Text = "Allgemein"
        Me.cballgemein.UseVisualStyleBackColor = True
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Location = New System.Drawing.Point(122, 6)
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.Size = New System.Drawing.Size(307, 20)
        Me.txtBezeichnung.TabIndex = 3
        Me.txtBezeichnung.Text = "Neuer Ordner"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ordner-Bezeichnung"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AdvTree1)
        Me.GroupBox1.Controls.Add(Me.TreeAllDoks)
        Me.GroupBox1.Controls.Add(Me.DokList)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(403, 405)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Verfügbare Dokumente"
        '
        'AdvTree1
        '
        Me.AdvTree1.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.AdvTree1.AllowDrop = True
        Me.AdvTree1.AllowExternalDrop = False
        Me.AdvTree1.BackColor = System.Drawing.SystemColors.Window
        Me.AdvTree1.BackgroundStyle.Class = "TreeBorderKey"
        Me.AdvTree1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdvTree1.Columns.Add(Me.ColumnHeader1)
        Me.AdvTree1.Columns.Add(Me.ColumnHeader2)
        Me.AdvTree1.Columns.Add(Me.ColumnHeader3)
        Me.AdvTree1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.AdvTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvTree1.DragDropEnabled = False
        Me.AdvTree1.DragDropNodeCopyEnabled = False
        Me.AdvTree1.ImageList = Me.ImageList3
        Me.AdvTree1.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.AdvTree1.Location = New System.Drawing.Point(3, 16)
        Me.AdvTree1.Name = "AdvTree1"
        Me.AdvTree1.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.Node1})
        Me.AdvTree1.NodesConnector = Me.NodeConnector1
        Me.AdvTree1.NodeStyle = Me.ElementStyle1
        Me.AdvTree1.PathSeparator = ";"
        Me.AdvTree1.Size = New System.Drawing.Size(397, 386)
        Me.AdvTree1.Styles.Add(Me.ElementStyle1)
        Me.AdvTree1.TabIndex = 28
        Me.AdvTree1.Text = "AdvTree1"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Name = "ColumnHeader1"
        Me.ColumnHeader1.SortingEnabled = False
        Me.ColumnHeader1.Text = "Struktur / Dokument"
        Me.ColumnHeader1.Width.Absolute = 150
        Me.ColumnHeader1.Width.AutoSize = True
        Me.ColumnHeader1.Width.AutoSizeMinHeader = True
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Name = "ColumnHeader2"
        Me.ColumnHeader2.Text = "Dokumentid"
        Me.ColumnHeader2.Width.Absolute = 150
        Me.ColumnHeader2.Width.AutoSize = True
        Me.ColumnHeader2.Width.AutoSizeMinHeader = True
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Name = "ColumnHeader3"
        Me.ColumnHeader3.Text = "Status"
        Me.ColumnHeader3.Width.Absolute = 150
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DokumentHinzufügenToolStripMenuItem, Me.DokumentAnzeigenToolStripMenuItem, Me.DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(331, 70)
        '
        'DokumentHinzufügenToolStripMenuItem
        '
        Me.DokumentHinzufügenToolStripMenuItem.Name = "DokumentHinzufügenToolStripMenuItem"
        Me.DokumentHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.DokumentHinzufügenToolStripMenuItem.Text = "Dokument hinzufügen"
        '
        'DokumentAnzeigenToolStripMenuItem
        '
        Me.DokumentAnzeigenToolStripMenuItem.Name = "DokumentAnzeigenToolStripMenuItem"
        Me.DokumentAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.DokumentAnzeigenToolStripMenuItem.Text = "Dokument anzeigen"
        '
        'DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem
        '
        Me.DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem.Name = "DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem"
        Me.DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem.Text = "Dokumente von einem anderen Ordner kopieren"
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
        'Node1
        '
        Me.Node1.Expanded = True
        Me.Node1.Name = "Node1"
        Me.Node1.Text = "Node1"
        '
        'NodeConnector1
        '
        Me.NodeConnector1.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle1
        '
        Me.ElementStyle1.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle1.Name = "ElementStyle1"
        Me.ElementStyle1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'TreeAllDoks
        '
        Me.TreeAllDoks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeAllDoks.ImageIndex = 0
        Me.TreeAllDoks.ImageList = Me.ImageList3
        Me.TreeAllDoks.Location = New System.Drawing.Point(3, 16)
        Me.TreeAllDoks.Name = "TreeAllDoks"
        Me.TreeAllDoks.SelectedImageIndex = 0
        Me.TreeAllDoks.Size = New System.Drawing.Size(397, 386)
        Me.TreeAllDoks.TabIndex = 27
        '
        'DokList
        '
        Me.DokList.AllowDrag = True
        Me.DokList.AllowUpdateOnBlur = False
        Me.DokList.AlternatingRows = True
        Me.DokList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DokList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DokList.FetchRowStyles = True
        Me.DokList.FilterBar = True
        Me.DokList.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokList.Images.Add(CType(resources.GetObject("DokList.Images"), System.Drawing.Image))
        Me.DokList.Location = New System.Drawing.Point(3, 16)
        Me.DokList.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
        Me.DokList.Name = "DokList"
        Me.DokList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokList.PreviewInfo.ZoomFactor = 75
        Me.DokList.PrintInfo.PageSettings = CType(resources.GetObject("DokList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokList.ScrollTips = True
        Me.DokList.Size = New System.Drawing.Size(397, 386)
        Me.DokList.TabIndex = 26
        Me.DokList.Text = "C1TrueDBGrid1"
        Me.DokList.PropBag = resources.GetString("DokList.PropBag")
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AdvTree2)
        Me.GroupBox2.Controls.Add(Me.TreeFolderDoks)
        Me.GroupBox2.Controls.Add(Me.C1TrueDBGrid1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(403, 83)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(446, 405)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dokumente im Ordner"
        '
        'AdvTree2
        '
        Me.AdvTree2.AccessibleRole = System.Windows.Forms.AccessibleRole.Outline
        Me.AdvTree2.AllowDrop = True
        Me.AdvTree2.BackColor = System.Drawing.SystemColors.Window
        Me.AdvTree2.BackgroundStyle.Class = "TreeBorderKey"
        Me.AdvTree2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AdvTree2.Columns.Add(Me.ColumnHeader4)
        Me.AdvTree2.Columns.Add(Me.ColumnHeader5)
        Me.AdvTree2.Columns.Add(Me.ColumnHeader6)
        Me.AdvTree2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.AdvTree2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvTree2.DragDropEnabled = False
        Me.AdvTree2.DragDropNodeCopyEnabled = False
        Me.AdvTree2.ImageList = Me.ImageList3
        Me.AdvTree2.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.AdvTree2.Location = New System.Drawing.Point(3, 16)
        Me.AdvTree2.Name = "AdvTree2"
        Me.AdvTree2.Nodes.AddRange(New DevComponents.AdvTree.Node() {Me.Node2})
        Me.AdvTree2.NodesConnector = Me.NodeConnector2
        Me.AdvTree2.NodeStyle = Me.ElementStyle2
        Me.AdvTree2.PathSeparator = ";"
        Me.AdvTree2.Size = New System.Drawing.Size(440, 386)
        Me.AdvTree2.Styles.Add(Me.ElementStyle2)
        Me.AdvTree2.TabIndex = 29
        Me.AdvTree2.Text = "AdvTree2"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Name = "ColumnHeader4"
        Me.ColumnHeader4.Text = "Struktur / Dokument"
        Me.ColumnHeader4.Width.Absolute = 150
        Me.ColumnHeader4.Width.AutoSize = True
        Me.ColumnHeader4.Width.AutoSizeMinHeader = True
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Name = "ColumnHeader5"
        Me.ColumnHeader5.Text = "Dokumentid"
        Me.ColumnHeader5.Width.Absolute = 150
        Me.ColumnHeader5.Width.AutoSize = True
        Me.ColumnHeader5.Width.AutoSizeMinHeader = True
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Name = "ColumnHeader6"
        Me.ColumnHeader6.Text = "Status"
        Me.ColumnHeader6.Width.Absolute = 150
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ExternesDokumentHinzufügenToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(241, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem1.Text = "&Dokument anzeigen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(240, 22)
        Me.ToolStripMenuItem2.Text = "&Dokument löschen"
        '
        'ExternesDokumentHinzufügenToolStripMenuItem
        '
        Me.ExternesDokumentHinzufügenToolStripMenuItem.Name = "ExternesDokumentHinzufügenToolStripMenuItem"
        Me.ExternesDokumentHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ExternesDokumentHinzufügenToolStripMenuItem.Text = "Externes Dokument hinzufügen"
        '
        'Node2
        '
        Me.Node2.Expanded = True
        Me.Node2.Name = "Node2"
        Me.Node2.Text = "Node1"
        '
        'NodeConnector2
        '
        Me.NodeConnector2.LineColor = System.Drawing.SystemColors.ControlText
        '
        'ElementStyle2
        '
        Me.ElementStyle2.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ElementStyle2.Name = "ElementStyle2"
        Me.ElementStyle2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'TreeFolderDoks
        '
        Me.TreeFolderDoks.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeFolderDoks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeFolderDoks.ImageIndex = 0
        Me.TreeFolderDoks.ImageList = Me.ImageList3
        Me.TreeFolderDoks.Location = New System.Drawing.Point(3, 16)
        Me.TreeFolderDoks.Name = "TreeFolderDoks"
        Me.TreeFolderDoks.SelectedImageIndex = 0
        Me.TreeFolderDoks.Size = New System.Drawing.Size(440, 386)
        Me.TreeFolderDoks.TabIndex = 27
        '
        'C1TrueDBGrid1
        '
        Me.C1TrueDBGrid1.AllowDrag = True
        Me.C1TrueDBGrid1.AllowUpdateOnBlur = False
        Me.C1TrueDBGrid1.AlternatingRows = True
        Me.C1TrueDBGrid1.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1TrueDBGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TrueDBGrid1.FetchRowStyles = True
        Me.C1TrueDBGrid1.FilterBar = True
        Me.C1TrueDBGrid1.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGrid1.Images.Add(CType(resources.GetObject("C1TrueDBGrid1.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid1.Location = New System.Drawing.Point(3, 16)
        Me.C1TrueDBGrid1.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
        Me.C1TrueDBGrid1.Name = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 75
        Me.C1TrueDBGrid1.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGrid1.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGrid1.ScrollTips = True
        Me.C1TrueDBGrid1.Size = New System.Drawing.Size(440, 386)
        Me.C1TrueDBGrid1.TabIndex = 26
        Me.C1TrueDBGrid1.Text = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.PropBag = resources.GetString("C1TrueDBGrid1.PropBag")
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList4.Images.SetKeyName(0, "Excel.JPG")
        Me.ImageList4.Images.SetKeyName(1, "Word.JPG")
        Me.ImageList4.Images.SetKeyName(2, "PowerPoint.JPG")
        Me.ImageList4.Images.SetKeyName(3, "Access.JPG")
        Me.ImageList4.Images.SetKeyName(4, "OneNote.JPG")
        Me.ImageList4.Images.SetKeyName(5, "Acrobat.JPG")
        Me.ImageList4.Images.SetKeyName(6, "Spec.ico")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FrmDokartFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(849, 488)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmDokartFolder"
        Me.Text = "Struktur-Ordner"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.AdvTree1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AdvTree2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cballgemein As System.Windows.Forms.CheckBox
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbldokart As System.Windows.Forms.Label
    Friend WithEvents lblpartner As System.Windows.Forms.Label
    Friend WithEvents DokList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1TrueDBGrid1 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents dtGueltigBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TreeAllDoks As System.Windows.Forms.TreeView
    Friend WithEvents TreeFolderDoks As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AdvTree1 As DevComponents.AdvTree.AdvTree
    Friend WithEvents Node1 As DevComponents.AdvTree.Node
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ColumnHeader1 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader2 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader3 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents AdvTree2 As DevComponents.AdvTree.AdvTree
    Friend WithEvents ColumnHeader4 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader5 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ColumnHeader6 As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents Node2 As DevComponents.AdvTree.Node
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DokumentHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokumentAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents ExternesDokumentHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
