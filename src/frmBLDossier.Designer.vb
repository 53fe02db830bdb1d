Partial Class frmBLDossier
#Region " Vom Windows Form Designer generierter Code "

    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Für Windows Form-Designer erforderlich
    Private components As System.ComponentModel.IContainer

    'Das Windows Form hat Probleme bei der Verwendung des Windows Form Designer.
    'Das folgende Verfahren für den Designer-Support nicht verändern.
    'Die Verwendung des Code-Editors zum Verändern ist zwecklos.
    Friend WithEvents ToolBar1 As ToolBar
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents btnexit As ToolBarButton
    Friend WithEvents DokList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents btnDruck As ToolBarButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuShow As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPartnerdossier As System.Windows.Forms.MenuItem
    Friend WithEvents MnuIndexInfo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MnuZuweisung As System.Windows.Forms.MenuItem
    Friend WithEvents btnblkparameter As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnblvzuweisung As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnrefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlleft As System.Windows.Forms.Panel
    Friend WithEvents pnltree As System.Windows.Forms.Panel
    Friend WithEvents TDokart As System.Windows.Forms.TreeView
    Friend WithEvents GrpDossier As System.Windows.Forms.GroupBox
    Friend WithEvents tvdossier As System.Windows.Forms.TreeView
    Friend WithEvents ctmenuTVDossier As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckAbbruch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAgain As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAuslieferungen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowDoc As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckArchiv As System.Windows.Forms.MenuItem
    Friend WithEvents ImgListSteuerung As System.Windows.Forms.ImageList
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents MNUStatuszurueck As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDruck As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPrintAll As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPrintAQ As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPrintBestaetigen As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPrintOK As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPrintNOK As System.Windows.Forms.MenuItem
    Friend WithEvents btnfilter As System.Windows.Forms.Button
    Friend WithEvents mnu_mfDruck As System.Windows.Forms.MenuItem
    'Hinweis: Die folgende Prozedur ist für den Windows Form Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBLDossier))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumente ohne Aushändigung", 0, 4)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumente mit Aushändigung", 0, 4)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Vollständiges Dossier", 0, 4, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("EDOKA-Verträge", 0, 4)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("EDOKA-BCK-Dokumente", 0, 4)
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("EDOKA-Korrespondenz", 0, 4)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HOST-Dokumente", 0, 4)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Banklagernd-Dossier", 0, 4, New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnexit = New System.Windows.Forms.ToolBarButton
        Me.btnDruck = New System.Windows.Forms.ToolBarButton
        Me.btnblkparameter = New System.Windows.Forms.ToolBarButton
        Me.btnblvzuweisung = New System.Windows.Forms.ToolBarButton
        Me.btnrefresh = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DokList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MnuShow = New System.Windows.Forms.MenuItem
        Me.MnuPartnerdossier = New System.Windows.Forms.MenuItem
        Me.MnuIndexInfo = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.MnuZuweisung = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnu_mfDruck = New System.Windows.Forms.MenuItem
        Me.pnlleft = New System.Windows.Forms.Panel
        Me.GrpDossier = New System.Windows.Forms.GroupBox
        Me.tvdossier = New System.Windows.Forms.TreeView
        Me.ctmenuTVDossier = New System.Windows.Forms.ContextMenu
        Me.MnuDruck = New System.Windows.Forms.MenuItem
        Me.MnuPrintAll = New System.Windows.Forms.MenuItem
        Me.MnuPrintAQ = New System.Windows.Forms.MenuItem
        Me.MnuPrintBestaetigen = New System.Windows.Forms.MenuItem
        Me.MnuPrintOK = New System.Windows.Forms.MenuItem
        Me.MnuPrintNOK = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuAgain = New System.Windows.Forms.MenuItem
        Me.mnuDruckAbbruch = New System.Windows.Forms.MenuItem
        Me.MNUStatuszurueck = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mnuAuslieferungen = New System.Windows.Forms.MenuItem
        Me.mnuShowDoc = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuDruckArchiv = New System.Windows.Forms.MenuItem
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.ImgListSteuerung = New System.Windows.Forms.ImageList(Me.components)
        Me.pnltree = New System.Windows.Forms.Panel
        Me.TDokart = New System.Windows.Forms.TreeView
        Me.BtnHelp = New System.Windows.Forms.Button
        Me.btnfilter = New System.Windows.Forms.Button
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlleft.SuspendLayout()
        Me.GrpDossier.SuspendLayout()
        Me.pnltree.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnexit, Me.btnDruck, Me.btnblkparameter, Me.btnblvzuweisung, Me.btnrefresh})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(960, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'btnexit
        '
        Me.btnexit.ImageIndex = 0
        Me.btnexit.Name = "btnexit"
        '
        'btnDruck
        '
        Me.btnDruck.ImageIndex = 11
        Me.btnDruck.Name = "btnDruck"
        Me.btnDruck.ToolTipText = "Aushändigung erstellen"
        '
        'btnblkparameter
        '
        Me.btnblkparameter.ImageIndex = 12
        Me.btnblkparameter.Name = "btnblkparameter"
        Me.btnblkparameter.ToolTipText = "Periodische Aushändigung verwalten"
        '
        'btnblvzuweisung
        '
        Me.btnblvzuweisung.ImageIndex = 1
        Me.btnblvzuweisung.Name = "btnblvzuweisung"
        '
        'btnrefresh
        '
        Me.btnrefresh.ImageIndex = 10
        Me.btnrefresh.Name = "btnrefresh"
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
        Me.DokList.Location = New System.Drawing.Point(230, 28)
        Me.DokList.Name = "DokList"
        Me.DokList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokList.PreviewInfo.ZoomFactor = 75
        Me.DokList.PrintInfo.PageSettings = CType(resources.GetObject("DokList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokList.ScrollTips = True
        Me.DokList.Size = New System.Drawing.Size(730, 481)
        Me.DokList.TabIndex = 26
        Me.DokList.Text = "C1TrueDBGrid1"
        Me.DokList.PropBag = resources.GetString("DokList.PropBag")
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuShow, Me.MnuPartnerdossier, Me.MnuIndexInfo, Me.MenuItem4, Me.mnuPrint, Me.MnuZuweisung, Me.MenuItem7, Me.mnu_mfDruck})
        '
        'MnuShow
        '
        Me.MnuShow.Index = 0
        Me.MnuShow.Text = "&Dokument aus Partnerdossier anzeigen"
        '
        'MnuPartnerdossier
        '
        Me.MnuPartnerdossier.Index = 1
        Me.MnuPartnerdossier.Text = "&Partnerdossier öffnen"
        '
        'MnuIndexInfo
        '
        Me.MnuIndexInfo.Index = 2
        Me.MnuIndexInfo.Text = "Dokumentinformationen anzeigen"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 4
        Me.mnuPrint.Text = "&Banklagernd-Dossier ausdrucken"
        '
        'MnuZuweisung
        '
        Me.MnuZuweisung.Index = 5
        Me.MnuZuweisung.Text = "Dossier an BLV &zusweisen"
        Me.MnuZuweisung.Visible = False
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "&Aushändigung löschen"
        Me.MenuItem7.Visible = False
        '
        'mnu_mfDruck
        '
        Me.mnu_mfDruck.Index = 7
        Me.mnu_mfDruck.Text = "&Dokument(e) drucken"
        '
        'pnlleft
        '
        Me.pnlleft.Controls.Add(Me.GrpDossier)
        Me.pnlleft.Controls.Add(Me.pnltree)
        Me.pnlleft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlleft.Location = New System.Drawing.Point(0, 28)
        Me.pnlleft.Name = "pnlleft"
        Me.pnlleft.Size = New System.Drawing.Size(230, 481)
        Me.pnlleft.TabIndex = 27
        '
        'GrpDossier
        '
        Me.GrpDossier.Controls.Add(Me.tvdossier)
        Me.GrpDossier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpDossier.Location = New System.Drawing.Point(0, 216)
        Me.GrpDossier.Name = "GrpDossier"
        Me.GrpDossier.Size = New System.Drawing.Size(230, 265)
        Me.GrpDossier.TabIndex = 1
        Me.GrpDossier.TabStop = False
        Me.GrpDossier.Text = "Aushändigungen"
        '
        'tvdossier
        '
        Me.tvdossier.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tvdossier.ContextMenu = Me.ctmenuTVDossier
        Me.tvdossier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvdossier.ImageIndex = 0
        Me.tvdossier.ImageList = Me.ImgListSteuerung
        Me.tvdossier.Location = New System.Drawing.Point(3, 16)
        Me.tvdossier.Name = "tvdossier"
        TreeNode1.ImageIndex = 0
        TreeNode1.Name = ""
        TreeNode1.SelectedImageIndex = 4
        TreeNode1.Text = "Dokumente ohne Aushändigung"
        TreeNode2.ImageIndex = 0
        TreeNode2.Name = ""
        TreeNode2.SelectedImageIndex = 4
        TreeNode2.Text = "Dokumente mit Aushändigung"
        TreeNode3.ImageIndex = 0
        TreeNode3.Name = ""
        TreeNode3.SelectedImageIndex = 4
        TreeNode3.Text = "Vollständiges Dossier"
        Me.tvdossier.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        Me.tvdossier.SelectedImageIndex = 0
        Me.tvdossier.Size = New System.Drawing.Size(224, 246)
        Me.tvdossier.TabIndex = 0
        '
        'ctmenuTVDossier
        '
        Me.ctmenuTVDossier.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuDruck, Me.MnuPrintBestaetigen, Me.MenuItem3, Me.mnuAgain, Me.mnuDruckAbbruch, Me.MNUStatuszurueck, Me.MenuItem9, Me.mnuAuslieferungen, Me.mnuDelete})
        '
        'MnuDruck
        '
        Me.MnuDruck.Index = 0
        Me.MnuDruck.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuPrintAll, Me.MnuPrintAQ})
        Me.MnuDruck.Text = "Dokumente ausdrucken"
        '
        'MnuPrintAll
        '
        Me.MnuPrintAll.Index = 0
        Me.MnuPrintAll.Text = "Aushändigungs-Quittung und Dokumente"
        '
        'MnuPrintAQ
        '
        Me.MnuPrintAQ.Index = 1
        Me.MnuPrintAQ.Text = "Nur Aushändigungs-Quittung"
        Me.MnuPrintAQ.Visible = False
        '
        'MnuPrintBestaetigen
        '
        Me.MnuPrintBestaetigen.Index = 1
        Me.MnuPrintBestaetigen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuPrintOK, Me.MnuPrintNOK})
        Me.MnuPrintBestaetigen.Text = "Ausdruck bestätigen"
        '
        'MnuPrintOK
        '
        Me.MnuPrintOK.Index = 0
        Me.MnuPrintOK.Text = "Erfolgreich"
        '
        'MnuPrintNOK
        '
        Me.MnuPrintNOK.Index = 1
        Me.MnuPrintNOK.Text = "Nicht erfolgreich"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'mnuAgain
        '
        Me.mnuAgain.Index = 3
        Me.mnuAgain.Text = "Dokumente neu aufbereiten"
        '
        'mnuDruckAbbruch
        '
        Me.mnuDruckAbbruch.Index = 4
        Me.mnuDruckAbbruch.Text = "Druck&auftrag abbrechen"
        '
        'MNUStatuszurueck
        '
        Me.MNUStatuszurueck.Index = 5
        Me.MNUStatuszurueck.Text = "Aushändigungsstatus zurücksetzen"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 6
        Me.MenuItem9.Text = "-"
        '
        'mnuAuslieferungen
        '
        Me.mnuAuslieferungen.Index = 7
        Me.mnuAuslieferungen.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowDoc, Me.mnuEdit, Me.mnuDruckArchiv})
        Me.mnuAuslieferungen.Text = "Aushändigungs-Quittung"
        '
        'mnuShowDoc
        '
        Me.mnuShowDoc.Index = 0
        Me.mnuShowDoc.Text = "Anzeigen"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.Text = "Bearbeiten"
        '
        'mnuDruckArchiv
        '
        Me.mnuDruckArchiv.Index = 2
        Me.mnuDruckArchiv.Text = "Drucken"
        Me.mnuDruckArchiv.Visible = False
        '
        'mnuDelete
        '
        Me.mnuDelete.Index = 8
        Me.mnuDelete.Text = "Aushändigung löschen"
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
        Me.ImgListSteuerung.Images.SetKeyName(7, "")
        '
        'pnltree
        '
        Me.pnltree.Controls.Add(Me.TDokart)
        Me.pnltree.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnltree.Location = New System.Drawing.Point(0, 0)
        Me.pnltree.Name = "pnltree"
        Me.pnltree.Size = New System.Drawing.Size(230, 216)
        Me.pnltree.TabIndex = 0
        '
        'TDokart
        '
        Me.TDokart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TDokart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TDokart.ImageIndex = 0
        Me.TDokart.ImageList = Me.ImgListSteuerung
        Me.TDokart.Location = New System.Drawing.Point(0, 0)
        Me.TDokart.Name = "TDokart"
        TreeNode4.ImageIndex = 0
        TreeNode4.Name = ""
        TreeNode4.SelectedImageIndex = 4
        TreeNode4.Text = "EDOKA-Verträge"
        TreeNode5.ImageIndex = 0
        TreeNode5.Name = ""
        TreeNode5.SelectedImageIndex = 4
        TreeNode5.Text = "EDOKA-BCK-Dokumente"
        TreeNode6.ImageIndex = 0
        TreeNode6.Name = ""
        TreeNode6.SelectedImageIndex = 4
        TreeNode6.Text = "EDOKA-Korrespondenz"
        TreeNode7.ImageIndex = 0
        TreeNode7.Name = ""
        TreeNode7.SelectedImageIndex = 4
        TreeNode7.Text = "HOST-Dokumente"
        TreeNode8.ImageIndex = 0
        TreeNode8.Name = ""
        TreeNode8.SelectedImageIndex = 4
        TreeNode8.Text = "Banklagernd-Dossier"
        Me.TDokart.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8})
        Me.TDokart.SelectedImageIndex = 0
        Me.TDokart.Size = New System.Drawing.Size(230, 216)
        Me.TDokart.TabIndex = 2
        '
        'BtnHelp
        '
        Me.BtnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(936, 2)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(24, 23)
        Me.BtnHelp.TabIndex = 68
        '
        'btnfilter
        '
        Me.btnfilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnfilter.ForeColor = System.Drawing.SystemColors.Control
        Me.btnfilter.Image = CType(resources.GetObject("btnfilter.Image"), System.Drawing.Image)
        Me.btnfilter.Location = New System.Drawing.Point(908, 2)
        Me.btnfilter.Name = "btnfilter"
        Me.btnfilter.Size = New System.Drawing.Size(24, 23)
        Me.btnfilter.TabIndex = 69
        '
        'frmBLDossier
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(960, 509)
        Me.Controls.Add(Me.btnfilter)
        Me.Controls.Add(Me.BtnHelp)
        Me.Controls.Add(Me.DokList)
        Me.Controls.Add(Me.pnlleft)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBLDossier"
        Me.Text = "Banklagernd-Dossier: "
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlleft.ResumeLayout(False)
        Me.GrpDossier.ResumeLayout(False)
        Me.pnltree.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
