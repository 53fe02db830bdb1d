<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentpaketdefinition
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents grpAllgemein As System.Windows.Forms.GroupBox
    Friend WithEvents TreeSelektion As System.Windows.Forms.TreeView
    Friend WithEvents RichTextBoxHS1 As ElneVex.RichTextBoxHS
    Friend WithEvents pnlDokumentvorlagen As System.Windows.Forms.GroupBox
    Friend WithEvents pnlSelVorlagen As System.Windows.Forms.GroupBox
    Friend WithEvents pnlBeschreibung As System.Windows.Forms.GroupBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents btnExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlStruktur As System.Windows.Forms.GroupBox
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents cboowner As System.Windows.Forms.ComboBox
    Friend WithEvents lblOwner As System.Windows.Forms.Label
    Friend WithEvents lblErstelltam As System.Windows.Forms.Label
    Friend WithEvents lblMutiertam As System.Windows.Forms.Label
    Friend WithEvents dterstelltam As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtmutiertam As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbAktiv As System.Windows.Forms.CheckBox
    Friend WithEvents TreeStruktur As System.Windows.Forms.TreeView
    Friend WithEvents pnlTrenner As System.Windows.Forms.Panel
    Friend WithEvents TreeDokVorlagen As System.Windows.Forms.TreeView
    Friend WithEvents lblSuche As System.Windows.Forms.Label
    Friend WithEvents txtSuchbegriff As System.Windows.Forms.TextBox
    Friend WithEvents btnsuche As System.Windows.Forms.Button
    Friend WithEvents ImageList3_sik As System.Windows.Forms.ImageList
    Friend WithEvents treeSelVorlagen As System.Windows.Forms.TreeView
    Friend WithEvents ctmenuTreeDokVorlagen As System.Windows.Forms.ContextMenu
    Friend WithEvents ctmnuVorlageSelect As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnuKnotenSchliessen As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnuKnotenOeffnen As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnuAktKnotenSchliessen As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnuAktKnotenOeffnen As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnuVorlageInfo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents ctmenuSelVorlagen As System.Windows.Forms.ContextMenu
    Friend WithEvents ctmnuselvorlagenVorlageLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents ctmnuselVorlagenInfo As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ctmenuBeschreibung As System.Windows.Forms.ContextMenu
    Friend WithEvents ImgListSteuerung As System.Windows.Forms.ImageList
    Friend WithEvents ctMenuStruktur As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblWichtigeHinweise As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtWichtigeHinweise As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMoveItemUp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMoveItemDown As System.Windows.Forms.MenuItem
    Friend WithEvents btnnew As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents btnopen As System.Windows.Forms.ToolBarButton
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentpaketdefinition))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Vorlagen-Selektion", 0, 0)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Beschreibung", 0, 0)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Struktur", 0, 0)
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Definition Dokumentpaket", 0, 0, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnExit = New System.Windows.Forms.ToolBarButton
        Me.btnSave = New System.Windows.Forms.ToolBarButton
        Me.btnnew = New System.Windows.Forms.ToolBarButton
        Me.btnopen = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grpAllgemein = New System.Windows.Forms.GroupBox
        Me.cbAktiv = New System.Windows.Forms.CheckBox
        Me.dtmutiertam = New System.Windows.Forms.DateTimePicker
        Me.dterstelltam = New System.Windows.Forms.DateTimePicker
        Me.lblErstelltam = New System.Windows.Forms.Label
        Me.lblMutiertam = New System.Windows.Forms.Label
        Me.cboowner = New System.Windows.Forms.ComboBox
        Me.txtBezeichnung = New System.Windows.Forms.TextBox
        Me.lblBezeichnung = New System.Windows.Forms.Label
        Me.lblOwner = New System.Windows.Forms.Label
        Me.TreeSelektion = New System.Windows.Forms.TreeView
        Me.ImgListSteuerung = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlDokumentvorlagen = New System.Windows.Forms.GroupBox
        Me.TreeDokVorlagen = New System.Windows.Forms.TreeView
        Me.ctmenuTreeDokVorlagen = New System.Windows.Forms.ContextMenu
        Me.ctmnuVorlageSelect = New System.Windows.Forms.MenuItem
        Me.ctmnuVorlageInfo = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.ctmnuKnotenSchliessen = New System.Windows.Forms.MenuItem
        Me.ctmnuKnotenOeffnen = New System.Windows.Forms.MenuItem
        Me.ctmnuAktKnotenSchliessen = New System.Windows.Forms.MenuItem
        Me.ctmnuAktKnotenOeffnen = New System.Windows.Forms.MenuItem
        Me.pnlTrenner = New System.Windows.Forms.Panel
        Me.btnsuche = New System.Windows.Forms.Button
        Me.txtSuchbegriff = New System.Windows.Forms.TextBox
        Me.lblSuche = New System.Windows.Forms.Label
        Me.ImageList3_sik = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlSelVorlagen = New System.Windows.Forms.GroupBox
        Me.treeSelVorlagen = New System.Windows.Forms.TreeView
        Me.ctmenuSelVorlagen = New System.Windows.Forms.ContextMenu
        Me.ctmnuselvorlagenVorlageLoeschen = New System.Windows.Forms.MenuItem
        Me.ctmnuselVorlagenInfo = New System.Windows.Forms.MenuItem
        Me.pnlBeschreibung = New System.Windows.Forms.GroupBox
        Me.RichTextBoxHS1 = New ElneVex.RichTextBoxHS
        Me.ctmenuBeschreibung = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtWichtigeHinweise = New System.Windows.Forms.TextBox
        Me.lblWichtigeHinweise = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.pnlStruktur = New System.Windows.Forms.GroupBox
        Me.TreeStruktur = New System.Windows.Forms.TreeView
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ctMenuStruktur = New System.Windows.Forms.ContextMenu
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuMoveItemUp = New System.Windows.Forms.MenuItem
        Me.mnuMoveItemDown = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.BtnHelp = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.grpAllgemein.SuspendLayout()
        Me.pnlDokumentvorlagen.SuspendLayout()
        Me.pnlTrenner.SuspendLayout()
        Me.pnlSelVorlagen.SuspendLayout()
        Me.pnlBeschreibung.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlStruktur.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnExit, Me.btnSave, Me.btnnew, Me.btnopen})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(816, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.ImageIndex = 0
        Me.btnExit.Name = "btnExit"
        Me.btnExit.ToolTipText = "Verlassen"
        '
        'btnSave
        '
        Me.btnSave.ImageIndex = 2
        Me.btnSave.Name = "btnSave"
        Me.btnSave.ToolTipText = "Speichern"
        '
        'btnnew
        '
        Me.btnnew.ImageIndex = 3
        Me.btnnew.Name = "btnnew"
        Me.btnnew.ToolTipText = "Neues Dokumentpaket erstellen"
        '
        'btnopen
        '
        Me.btnopen.ImageIndex = 9
        Me.btnopen.Name = "btnopen"
        Me.btnopen.ToolTipText = "Übersicht vorhandener Dokumentpakete und Auswahl"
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
        '
        'grpAllgemein
        '
        Me.grpAllgemein.Controls.Add(Me.cbAktiv)
        Me.grpAllgemein.Controls.Add(Me.dtmutiertam)
        Me.grpAllgemein.Controls.Add(Me.dterstelltam)
        Me.grpAllgemein.Controls.Add(Me.lblErstelltam)
        Me.grpAllgemein.Controls.Add(Me.lblMutiertam)
        Me.grpAllgemein.Controls.Add(Me.cboowner)
        Me.grpAllgemein.Controls.Add(Me.txtBezeichnung)
        Me.grpAllgemein.Controls.Add(Me.lblBezeichnung)
        Me.grpAllgemein.Controls.Add(Me.lblOwner)
        Me.grpAllgemein.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpAllgemein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAllgemein.Location = New System.Drawing.Point(179, 28)
        Me.grpAllgemein.Name = "grpAllgemein"
        Me.grpAllgemein.Size = New System.Drawing.Size(637, 71)
        Me.grpAllgemein.TabIndex = 1
        Me.grpAllgemein.TabStop = False
        Me.grpAllgemein.Text = "Allgemeine Informationen"
        '
        'cbAktiv
        '
        Me.cbAktiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAktiv.Location = New System.Drawing.Point(576, 16)
        Me.cbAktiv.Name = "cbAktiv"
        Me.cbAktiv.Size = New System.Drawing.Size(48, 24)
        Me.cbAktiv.TabIndex = 2
        Me.cbAktiv.Text = "Aktiv"
        '
        'dtmutiertam
        '
        Me.dtmutiertam.Enabled = False
        Me.dtmutiertam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtmutiertam.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtmutiertam.Location = New System.Drawing.Point(456, 40)
        Me.dtmutiertam.Name = "dtmutiertam"
        Me.dtmutiertam.Size = New System.Drawing.Size(88, 20)
        Me.dtmutiertam.TabIndex = 7
        Me.dtmutiertam.TabStop = False
        '
        'dterstelltam
        '
        Me.dterstelltam.Enabled = False
        Me.dterstelltam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dterstelltam.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dterstelltam.Location = New System.Drawing.Point(456, 16)
        Me.dterstelltam.Name = "dterstelltam"
        Me.dterstelltam.Size = New System.Drawing.Size(88, 20)
        Me.dterstelltam.TabIndex = 6
        Me.dterstelltam.TabStop = False
        '
        'lblErstelltam
        '
        Me.lblErstelltam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErstelltam.Location = New System.Drawing.Point(400, 16)
        Me.lblErstelltam.Name = "lblErstelltam"
        Me.lblErstelltam.Size = New System.Drawing.Size(88, 23)
        Me.lblErstelltam.TabIndex = 4
        Me.lblErstelltam.Text = "Erstellt am"
        '
        'lblMutiertam
        '
        Me.lblMutiertam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMutiertam.Location = New System.Drawing.Point(400, 40)
        Me.lblMutiertam.Name = "lblMutiertam"
        Me.lblMutiertam.Size = New System.Drawing.Size(88, 23)
        Me.lblMutiertam.TabIndex = 5
        Me.lblMutiertam.Text = "Mutiert am"
        '
        'cboowner
        '
        Me.cboowner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboowner.Location = New System.Drawing.Point(88, 40)
        Me.cboowner.Name = "cboowner"
        Me.cboowner.Size = New System.Drawing.Size(296, 21)
        Me.cboowner.TabIndex = 3
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBezeichnung.Location = New System.Drawing.Point(88, 16)
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.Size = New System.Drawing.Size(296, 20)
        Me.txtBezeichnung.TabIndex = 1
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBezeichnung.Location = New System.Drawing.Point(16, 16)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(88, 23)
        Me.lblBezeichnung.TabIndex = 0
        Me.lblBezeichnung.Text = "Bezeichnung"
        '
        'lblOwner
        '
        Me.lblOwner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOwner.Location = New System.Drawing.Point(16, 40)
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.Size = New System.Drawing.Size(64, 23)
        Me.lblOwner.TabIndex = 3
        Me.lblOwner.Text = "Owner"
        '
        'TreeSelektion
        '
        Me.TreeSelektion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TreeSelektion.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeSelektion.HideSelection = False
        Me.TreeSelektion.ImageIndex = 0
        Me.TreeSelektion.ImageList = Me.ImgListSteuerung
        Me.TreeSelektion.Location = New System.Drawing.Point(0, 28)
        Me.TreeSelektion.Name = "TreeSelektion"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = ""
        TreeNode1.SelectedImageIndex = 0
        TreeNode1.Text = "Vorlagen-Selektion"
        TreeNode2.ImageIndex = 0
        TreeNode2.Name = ""
        TreeNode2.SelectedImageIndex = 0
        TreeNode2.Text = "Beschreibung"
        TreeNode3.ImageIndex = 0
        TreeNode3.Name = ""
        TreeNode3.SelectedImageIndex = 0
        TreeNode3.Text = "Struktur"
        TreeNode4.ImageIndex = 0
        TreeNode4.Name = ""
        TreeNode4.SelectedImageIndex = 0
        TreeNode4.Text = "Definition Dokumentpaket"
        Me.TreeSelektion.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        Me.TreeSelektion.SelectedImageIndex = 0
        Me.TreeSelektion.Size = New System.Drawing.Size(176, 473)
        Me.TreeSelektion.TabIndex = 2
        Me.TreeSelektion.TabStop = False
        '
        'ImgListSteuerung
        '
        Me.ImgListSteuerung.ImageStream = CType(resources.GetObject("ImgListSteuerung.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListSteuerung.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListSteuerung.Images.SetKeyName(0, "")
        Me.ImgListSteuerung.Images.SetKeyName(1, "")
        Me.ImgListSteuerung.Images.SetKeyName(2, "")
        Me.ImgListSteuerung.Images.SetKeyName(3, "")
        Me.ImgListSteuerung.Images.SetKeyName(4, "")
        Me.ImgListSteuerung.Images.SetKeyName(5, "")
        Me.ImgListSteuerung.Images.SetKeyName(6, "")
        '
        'pnlDokumentvorlagen
        '
        Me.pnlDokumentvorlagen.Controls.Add(Me.TreeDokVorlagen)
        Me.pnlDokumentvorlagen.Controls.Add(Me.pnlTrenner)
        Me.pnlDokumentvorlagen.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDokumentvorlagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlDokumentvorlagen.Location = New System.Drawing.Point(179, 107)
        Me.pnlDokumentvorlagen.Name = "pnlDokumentvorlagen"
        Me.pnlDokumentvorlagen.Size = New System.Drawing.Size(389, 394)
        Me.pnlDokumentvorlagen.TabIndex = 3
        Me.pnlDokumentvorlagen.TabStop = False
        Me.pnlDokumentvorlagen.Text = "Dokumentvorlagen"
        '
        'TreeDokVorlagen
        '
        Me.TreeDokVorlagen.ContextMenu = Me.ctmenuTreeDokVorlagen
        Me.TreeDokVorlagen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeDokVorlagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeDokVorlagen.ImageIndex = 0
        Me.TreeDokVorlagen.ImageList = Me.ImageList3
        Me.TreeDokVorlagen.Location = New System.Drawing.Point(3, 40)
        Me.TreeDokVorlagen.Name = "TreeDokVorlagen"
        Me.TreeDokVorlagen.SelectedImageIndex = 0
        Me.TreeDokVorlagen.Size = New System.Drawing.Size(383, 351)
        Me.TreeDokVorlagen.TabIndex = 1
        Me.TreeDokVorlagen.TabStop = False
        '
        'ctmenuTreeDokVorlagen
        '
        Me.ctmenuTreeDokVorlagen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmnuVorlageSelect, Me.ctmnuVorlageInfo, Me.MenuItem10, Me.ctmnuKnotenSchliessen, Me.ctmnuKnotenOeffnen, Me.ctmnuAktKnotenSchliessen, Me.ctmnuAktKnotenOeffnen})
        '
        'ctmnuVorlageSelect
        '
        Me.ctmnuVorlageSelect.Index = 0
        Me.ctmnuVorlageSelect.Text = "&Vorlage auswählen"
        '
        'ctmnuVorlageInfo
        '
        Me.ctmnuVorlageInfo.Index = 1
        Me.ctmnuVorlageInfo.Text = "&Informationen zur Vorlagen"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "-"
        '
        'ctmnuKnotenSchliessen
        '
        Me.ctmnuKnotenSchliessen.Index = 3
        Me.ctmnuKnotenSchliessen.Text = "&Alle Knoten schliessen"
        '
        'ctmnuKnotenOeffnen
        '
        Me.ctmnuKnotenOeffnen.Index = 4
        Me.ctmnuKnotenOeffnen.Text = "A&lle Knoten öffnen"
        '
        'ctmnuAktKnotenSchliessen
        '
        Me.ctmnuAktKnotenSchliessen.Index = 5
        Me.ctmnuAktKnotenSchliessen.Text = "&Selektierter Knoten schliessen"
        '
        'ctmnuAktKnotenOeffnen
        '
        Me.ctmnuAktKnotenOeffnen.Index = 6
        Me.ctmnuAktKnotenOeffnen.Text = "&Selektierter Knoten öffnen"
        '
        'pnlTrenner
        '
        Me.pnlTrenner.Controls.Add(Me.btnsuche)
        Me.pnlTrenner.Controls.Add(Me.txtSuchbegriff)
        Me.pnlTrenner.Controls.Add(Me.lblSuche)
        Me.pnlTrenner.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTrenner.Location = New System.Drawing.Point(3, 16)
        Me.pnlTrenner.Name = "pnlTrenner"
        Me.pnlTrenner.Size = New System.Drawing.Size(383, 24)
        Me.pnlTrenner.TabIndex = 0
        '
        'btnsuche
        '
        Me.btnsuche.Image = CType(resources.GetObject("btnsuche.Image"), System.Drawing.Image)
        Me.btnsuche.Location = New System.Drawing.Point(362, 0)
        Me.btnsuche.Name = "btnsuche"
        Me.btnsuche.Size = New System.Drawing.Size(21, 21)
        Me.btnsuche.TabIndex = 5
        '
        'txtSuchbegriff
        '
        Me.txtSuchbegriff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuchbegriff.Location = New System.Drawing.Point(56, 0)
        Me.txtSuchbegriff.Name = "txtSuchbegriff"
        Me.txtSuchbegriff.Size = New System.Drawing.Size(246, 20)
        Me.txtSuchbegriff.TabIndex = 4
        '
        'lblSuche
        '
        Me.lblSuche.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuche.Location = New System.Drawing.Point(8, 2)
        Me.lblSuche.Name = "lblSuche"
        Me.lblSuche.Size = New System.Drawing.Size(96, 23)
        Me.lblSuche.TabIndex = 0
        Me.lblSuche.Text = "Suchen"
        '
        'ImageList3_sik
        '
        Me.ImageList3_sik.ImageStream = CType(resources.GetObject("ImageList3_sik.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3_sik.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3_sik.Images.SetKeyName(0, "")
        Me.ImageList3_sik.Images.SetKeyName(1, "")
        Me.ImageList3_sik.Images.SetKeyName(2, "")
        Me.ImageList3_sik.Images.SetKeyName(3, "")
        Me.ImageList3_sik.Images.SetKeyName(4, "")
        Me.ImageList3_sik.Images.SetKeyName(5, "")
        Me.ImageList3_sik.Images.SetKeyName(6, "")
        Me.ImageList3_sik.Images.SetKeyName(7, "")
        Me.ImageList3_sik.Images.SetKeyName(8, "")
        Me.ImageList3_sik.Images.SetKeyName(9, "")
        Me.ImageList3_sik.Images.SetKeyName(10, "")
        Me.ImageList3_sik.Images.SetKeyName(11, "")
        Me.ImageList3_sik.Images.SetKeyName(12, "")
        Me.ImageList3_sik.Images.SetKeyName(13, "")
        Me.ImageList3_sik.Images.SetKeyName(14, "")
        Me.ImageList3_sik.Images.SetKeyName(15, "")
        Me.ImageList3_sik.Images.SetKeyName(16, "")
        Me.ImageList3_sik.Images.SetKeyName(17, "")
        Me.ImageList3_sik.Images.SetKeyName(18, "")
        Me.ImageList3_sik.Images.SetKeyName(19, "")
        Me.ImageList3_sik.Images.SetKeyName(20, "")
        Me.ImageList3_sik.Images.SetKeyName(21, "")
        Me.ImageList3_sik.Images.SetKeyName(22, "")
        Me.ImageList3_sik.Images.SetKeyName(23, "")
        Me.ImageList3_sik.Images.SetKeyName(24, "")
        Me.ImageList3_sik.Images.SetKeyName(25, "")
        Me.ImageList3_sik.Images.SetKeyName(26, "")
        Me.ImageList3_sik.Images.SetKeyName(27, "")
        Me.ImageList3_sik.Images.SetKeyName(28, "")
        Me.ImageList3_sik.Images.SetKeyName(29, "")
        Me.ImageList3_sik.Images.SetKeyName(30, "")
        Me.ImageList3_sik.Images.SetKeyName(31, "")
        Me.ImageList3_sik.Images.SetKeyName(32, "")
        Me.ImageList3_sik.Images.SetKeyName(33, "")
        Me.ImageList3_sik.Images.SetKeyName(34, "")
        Me.ImageList3_sik.Images.SetKeyName(35, "")
        Me.ImageList3_sik.Images.SetKeyName(36, "")
        Me.ImageList3_sik.Images.SetKeyName(37, "")
        Me.ImageList3_sik.Images.SetKeyName(38, "")
        Me.ImageList3_sik.Images.SetKeyName(39, "")
        Me.ImageList3_sik.Images.SetKeyName(40, "")
        Me.ImageList3_sik.Images.SetKeyName(41, "")
        Me.ImageList3_sik.Images.SetKeyName(42, "")
        Me.ImageList3_sik.Images.SetKeyName(43, "")
        Me.ImageList3_sik.Images.SetKeyName(44, "")
        Me.ImageList3_sik.Images.SetKeyName(45, "")
        Me.ImageList3_sik.Images.SetKeyName(46, "")
        Me.ImageList3_sik.Images.SetKeyName(47, "")
        Me.ImageList3_sik.Images.SetKeyName(48, "")
        Me.ImageList3_sik.Images.SetKeyName(49, "")
        Me.ImageList3_sik.Images.SetKeyName(50, "")
        Me.ImageList3_sik.Images.SetKeyName(51, "")
        '
        'pnlSelVorlagen
        '
        Me.pnlSelVorlagen.Controls.Add(Me.treeSelVorlagen)
        Me.pnlSelVorlagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSelVorlagen.Location = New System.Drawing.Point(600, 112)
        Me.pnlSelVorlagen.Name = "pnlSelVorlagen"
        Me.pnlSelVorlagen.Size = New System.Drawing.Size(200, 100)
        Me.pnlSelVorlagen.TabIndex = 4
        Me.pnlSelVorlagen.TabStop = False
        Me.pnlSelVorlagen.Text = "Ausgewählte Vorlagen"
        '
        'treeSelVorlagen
        '
        Me.treeSelVorlagen.CheckBoxes = True
        Me.treeSelVorlagen.ContextMenu = Me.ctmenuSelVorlagen
        Me.treeSelVorlagen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeSelVorlagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeSelVorlagen.Location = New System.Drawing.Point(3, 16)
        Me.treeSelVorlagen.Name = "treeSelVorlagen"
        Me.treeSelVorlagen.Size = New System.Drawing.Size(194, 81)
        Me.treeSelVorlagen.TabIndex = 0
        Me.treeSelVorlagen.TabStop = False
        '
        'ctmenuSelVorlagen
        '
        Me.ctmenuSelVorlagen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctmnuselvorlagenVorlageLoeschen, Me.ctmnuselVorlagenInfo})
        '
        'ctmnuselvorlagenVorlageLoeschen
        '
        Me.ctmnuselvorlagenVorlageLoeschen.Index = 0
        Me.ctmnuselvorlagenVorlageLoeschen.Text = "Vorlage aus Dokumentpaket löschen"
        '
        'ctmnuselVorlagenInfo
        '
        Me.ctmnuselVorlagenInfo.Index = 1
        Me.ctmnuselVorlagenInfo.Text = "Informationen zur Dokumentvorlage"
        '
        'pnlBeschreibung
        '
        Me.pnlBeschreibung.Controls.Add(Me.RichTextBoxHS1)
        Me.pnlBeschreibung.Controls.Add(Me.Panel1)
        Me.pnlBeschreibung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBeschreibung.Location = New System.Drawing.Point(600, 216)
        Me.pnlBeschreibung.Name = "pnlBeschreibung"
        Me.pnlBeschreibung.Size = New System.Drawing.Size(200, 136)
        Me.pnlBeschreibung.TabIndex = 5
        Me.pnlBeschreibung.TabStop = False
        Me.pnlBeschreibung.Text = "Beschreibung"
        '
        'RichTextBoxHS1
        '
        Me.RichTextBoxHS1.AcceptsTab = True
        Me.RichTextBoxHS1.ContextMenu = Me.ctmenuBeschreibung
        Me.RichTextBoxHS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxHS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxHS1.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBoxHS1.Name = "RichTextBoxHS1"
        Me.RichTextBoxHS1.Size = New System.Drawing.Size(194, 37)
        Me.RichTextBoxHS1.TabIndex = 6
        Me.RichTextBoxHS1.Text = ""
        '
        'ctmenuBeschreibung
        '
        Me.ctmenuBeschreibung.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Schriftart..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "Gelb markieren"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "&Markierungen löschen"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtWichtigeHinweise)
        Me.Panel1.Controls.Add(Me.lblWichtigeHinweise)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(194, 80)
        Me.Panel1.TabIndex = 4
        '
        'txtWichtigeHinweise
        '
        Me.txtWichtigeHinweise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWichtigeHinweise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWichtigeHinweise.Location = New System.Drawing.Point(0, 24)
        Me.txtWichtigeHinweise.MaxLength = 1024
        Me.txtWichtigeHinweise.Multiline = True
        Me.txtWichtigeHinweise.Name = "txtWichtigeHinweise"
        Me.txtWichtigeHinweise.Size = New System.Drawing.Size(194, 56)
        Me.txtWichtigeHinweise.TabIndex = 7
        '
        'lblWichtigeHinweise
        '
        Me.lblWichtigeHinweise.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWichtigeHinweise.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWichtigeHinweise.Location = New System.Drawing.Point(0, 8)
        Me.lblWichtigeHinweise.Name = "lblWichtigeHinweise"
        Me.lblWichtigeHinweise.Size = New System.Drawing.Size(194, 16)
        Me.lblWichtigeHinweise.TabIndex = 0
        Me.lblWichtigeHinweise.Text = "Wichtige Hinweise"
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(194, 8)
        Me.Panel2.TabIndex = 1
        '
        'pnlStruktur
        '
        Me.pnlStruktur.Controls.Add(Me.TreeStruktur)
        Me.pnlStruktur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlStruktur.Location = New System.Drawing.Point(600, 352)
        Me.pnlStruktur.Name = "pnlStruktur"
        Me.pnlStruktur.Size = New System.Drawing.Size(200, 100)
        Me.pnlStruktur.TabIndex = 6
        Me.pnlStruktur.TabStop = False
        Me.pnlStruktur.Text = "Struktur"
        '
        'TreeStruktur
        '
        Me.TreeStruktur.AllowDrop = True
        Me.TreeStruktur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeStruktur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeStruktur.ImageIndex = 0
        Me.TreeStruktur.ImageList = Me.ImageList2
        Me.TreeStruktur.Location = New System.Drawing.Point(3, 16)
        Me.TreeStruktur.Name = "TreeStruktur"
        Me.TreeStruktur.SelectedImageIndex = 0
        Me.TreeStruktur.Size = New System.Drawing.Size(194, 81)
        Me.TreeStruktur.TabIndex = 0
        Me.TreeStruktur.TabStop = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        '
        'ctMenuStruktur
        '
        Me.ctMenuStruktur.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.mnuMoveItemUp, Me.mnuMoveItemDown})
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.MenuItem4.Text = "Umbenennen"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.MenuItem5.Text = "Löschen"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MenuItem6.Text = "Neuer Ordner"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        '
        'mnuMoveItemUp
        '
        Me.mnuMoveItemUp.Index = 4
        Me.mnuMoveItemUp.Text = "&Aufwärts"
        '
        'mnuMoveItemDown
        '
        Me.mnuMoveItemDown.Index = 5
        Me.mnuMoveItemDown.Text = "Abbwärts"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(176, 28)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 473)
        Me.Splitter1.TabIndex = 7
        Me.Splitter1.TabStop = False
        '
        'BtnHelp
        '
        Me.BtnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(790, 6)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(24, 23)
        Me.BtnHelp.TabIndex = 68
        Me.BtnHelp.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(179, 99)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(637, 8)
        Me.Panel3.TabIndex = 69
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
        'frmDokumentpaketdefinition
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(816, 501)
        Me.Controls.Add(Me.pnlStruktur)
        Me.Controls.Add(Me.pnlBeschreibung)
        Me.Controls.Add(Me.pnlSelVorlagen)
        Me.Controls.Add(Me.pnlDokumentvorlagen)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BtnHelp)
        Me.Controls.Add(Me.grpAllgemein)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.TreeSelektion)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentpaketdefinition"
        Me.ShowInTaskbar = False
        Me.Text = "Dokumentpaket-Definition"
        Me.grpAllgemein.ResumeLayout(False)
        Me.grpAllgemein.PerformLayout()
        Me.pnlDokumentvorlagen.ResumeLayout(False)
        Me.pnlTrenner.ResumeLayout(False)
        Me.pnlTrenner.PerformLayout()
        Me.pnlSelVorlagen.ResumeLayout(False)
        Me.pnlBeschreibung.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlStruktur.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
