<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKundendossier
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKundendossier))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SchliessenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBtnQuit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.GrpKundendossier = New System.Windows.Forms.GroupBox
        Me.ListBoxAdv1 = New DevComponents.DotNetBar.ListBoxAdv
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NeuesKundendossierAnlegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KundendossierLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.DossierAufbereitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DossierZurücksetzenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListBoxItem1 = New DevComponents.DotNetBar.ListBoxItem
        Me.ListBoxItem2 = New DevComponents.DotNetBar.ListBoxItem
        Me.ListBoxItem3 = New DevComponents.DotNetBar.ListBoxItem
        Me.lbKundendossier = New System.Windows.Forms.ListBox
        Me.GrpDokumente = New System.Windows.Forms.GroupBox
        Me.DokList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DokumentHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DokumentLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DokumentAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GrpAufbereiteteDokumente = New System.Windows.Forms.GroupBox
        Me.ListBoxAdv2 = New DevComponents.DotNetBar.ListBoxAdv
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DateiSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DateiLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListBoxItem4 = New DevComponents.DotNetBar.ListBoxItem
        Me.ListBoxItem5 = New DevComponents.DotNetBar.ListBoxItem
        Me.ListBoxItem6 = New DevComponents.DotNetBar.ListBoxItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GrpKundendossier.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GrpDokumente.SuspendLayout()
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.GrpAufbereiteteDokumente.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(934, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchliessenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "&Datei"
        '
        'SchliessenToolStripMenuItem
        '
        Me.SchliessenToolStripMenuItem.Name = "SchliessenToolStripMenuItem"
        Me.SchliessenToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.SchliessenToolStripMenuItem.Text = "Schliessen"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBtnQuit, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(934, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSBtnQuit
        '
        Me.TSBtnQuit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBtnQuit.Image = CType(resources.GetObject("TSBtnQuit.Image"), System.Drawing.Image)
        Me.TSBtnQuit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBtnQuit.Name = "TSBtnQuit"
        Me.TSBtnQuit.Size = New System.Drawing.Size(23, 22)
        Me.TSBtnQuit.Text = "Schliessen"
        Me.TSBtnQuit.ToolTipText = "Fenster schliessen"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Aktualisieren"
        '
        'GrpKundendossier
        '
        Me.GrpKundendossier.Controls.Add(Me.ListBoxAdv1)
        Me.GrpKundendossier.Controls.Add(Me.lbKundendossier)
        Me.GrpKundendossier.Dock = System.Windows.Forms.DockStyle.Left
        Me.GrpKundendossier.Location = New System.Drawing.Point(0, 49)
        Me.GrpKundendossier.Name = "GrpKundendossier"
        Me.GrpKundendossier.Size = New System.Drawing.Size(200, 316)
        Me.GrpKundendossier.TabIndex = 2
        Me.GrpKundendossier.TabStop = False
        Me.GrpKundendossier.Text = "Kundendossier"
        '
        'ListBoxAdv1
        '
        Me.ListBoxAdv1.AutoScroll = True
        Me.ListBoxAdv1.BackgroundStyle.Class = "ListBoxAdv"
        Me.ListBoxAdv1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ListBoxAdv1.ContainerControlProcessDialogKey = True
        Me.ListBoxAdv1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBoxAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxAdv1.DragDropSupport = True
        Me.ListBoxAdv1.Items.Add(Me.ListBoxItem1)
        Me.ListBoxAdv1.Items.Add(Me.ListBoxItem2)
        Me.ListBoxAdv1.Items.Add(Me.ListBoxItem3)
        Me.ListBoxAdv1.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.ListBoxAdv1.Location = New System.Drawing.Point(3, 16)
        Me.ListBoxAdv1.Name = "ListBoxAdv1"
        Me.ListBoxAdv1.Size = New System.Drawing.Size(194, 297)
        Me.ListBoxAdv1.TabIndex = 28
        Me.ListBoxAdv1.Text = "ListBoxAdv1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuesKundendossierAnlegenToolStripMenuItem, Me.KundendossierLöschenToolStripMenuItem, Me.ToolStripMenuItem1, Me.DossierAufbereitenToolStripMenuItem, Me.DossierZurücksetzenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(234, 98)
        '
        'NeuesKundendossierAnlegenToolStripMenuItem
        '
        Me.NeuesKundendossierAnlegenToolStripMenuItem.Name = "NeuesKundendossierAnlegenToolStripMenuItem"
        Me.NeuesKundendossierAnlegenToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.NeuesKundendossierAnlegenToolStripMenuItem.Text = "Neues Kundendossier anlegen"
        '
        'KundendossierLöschenToolStripMenuItem
        '
        Me.KundendossierLöschenToolStripMenuItem.Name = "KundendossierLöschenToolStripMenuItem"
        Me.KundendossierLöschenToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.KundendossierLöschenToolStripMenuItem.Text = "Kundendossier löschen"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(230, 6)
        '
        'DossierAufbereitenToolStripMenuItem
        '
        Me.DossierAufbereitenToolStripMenuItem.Name = "DossierAufbereitenToolStripMenuItem"
        Me.DossierAufbereitenToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.DossierAufbereitenToolStripMenuItem.Text = "Dossier aufbereiten"
        '
        'DossierZurücksetzenToolStripMenuItem
        '
        Me.DossierZurücksetzenToolStripMenuItem.Name = "DossierZurücksetzenToolStripMenuItem"
        Me.DossierZurücksetzenToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.DossierZurücksetzenToolStripMenuItem.Text = "Dossier zurücksetzen"
        '
        'ListBoxItem1
        '
        Me.ListBoxItem1.Image = CType(resources.GetObject("ListBoxItem1.Image"), System.Drawing.Image)
        Me.ListBoxItem1.Name = "ListBoxItem1"
        Me.ListBoxItem1.Text = "1032777 Testkonto (19.02.2017)"
        '
        'ListBoxItem2
        '
        Me.ListBoxItem2.Image = CType(resources.GetObject("ListBoxItem2.Image"), System.Drawing.Image)
        Me.ListBoxItem2.IsSelected = True
        Me.ListBoxItem2.Name = "ListBoxItem2"
        Me.ListBoxItem2.Text = "1032777 Testkonto (19.02.2017)"
        '
        'ListBoxItem3
        '
        Me.ListBoxItem3.Image = CType(resources.GetObject("ListBoxItem3.Image"), System.Drawing.Image)
        Me.ListBoxItem3.Name = "ListBoxItem3"
        Me.ListBoxItem3.Text = "1032777 Testkonto (19.02.2017)"
        '
        'lbKundendossier
        '
        Me.lbKundendossier.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lbKundendossier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbKundendossier.FormattingEnabled = True
        Me.lbKundendossier.Items.AddRange(New Object() {"1032777 Testkonto (19.02.2017)"})
        Me.lbKundendossier.Location = New System.Drawing.Point(3, 16)
        Me.lbKundendossier.Name = "lbKundendossier"
        Me.lbKundendossier.Size = New System.Drawing.Size(194, 297)
        Me.lbKundendossier.TabIndex = 0
        '
        'GrpDokumente
        '
        Me.GrpDokumente.Controls.Add(Me.DokList)
        Me.GrpDokumente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpDokumente.Location = New System.Drawing.Point(200, 49)
        Me.GrpDokumente.Name = "GrpDokumente"
        Me.GrpDokumente.Size = New System.Drawing.Size(534, 316)
        Me.GrpDokumente.TabIndex = 3
        Me.GrpDokumente.TabStop = False
        Me.GrpDokumente.Text = "Dokumente"
        '
        'DokList
        '
        Me.DokList.AllowDrop = True
        Me.DokList.AllowUpdate = False
        Me.DokList.AllowUpdateOnBlur = False
        Me.DokList.AlternatingRows = True
        Me.DokList.ContextMenuStrip = Me.ContextMenuStrip2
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
        Me.DokList.Size = New System.Drawing.Size(528, 297)
        Me.DokList.TabIndex = 26
        Me.DokList.Text = "C1TrueDBGrid1"
        Me.DokList.PropBag = resources.GetString("DokList.PropBag")
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DokumentHinzufügenToolStripMenuItem, Me.DokumentLöschenToolStripMenuItem, Me.DokumentAnzeigenToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(194, 70)
        '
        'DokumentHinzufügenToolStripMenuItem
        '
        Me.DokumentHinzufügenToolStripMenuItem.Name = "DokumentHinzufügenToolStripMenuItem"
        Me.DokumentHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DokumentHinzufügenToolStripMenuItem.Text = "Dokument hinzufügen"
        '
        'DokumentLöschenToolStripMenuItem
        '
        Me.DokumentLöschenToolStripMenuItem.Name = "DokumentLöschenToolStripMenuItem"
        Me.DokumentLöschenToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DokumentLöschenToolStripMenuItem.Text = "Dokument löschen"
        '
        'DokumentAnzeigenToolStripMenuItem
        '
        Me.DokumentAnzeigenToolStripMenuItem.Name = "DokumentAnzeigenToolStripMenuItem"
        Me.DokumentAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.DokumentAnzeigenToolStripMenuItem.Text = "Dokument anzeigen"
        '
        'GrpAufbereiteteDokumente
        '
        Me.GrpAufbereiteteDokumente.Controls.Add(Me.ListBoxAdv2)
        Me.GrpAufbereiteteDokumente.Dock = System.Windows.Forms.DockStyle.Right
        Me.GrpAufbereiteteDokumente.Location = New System.Drawing.Point(734, 49)
        Me.GrpAufbereiteteDokumente.Name = "GrpAufbereiteteDokumente"
        Me.GrpAufbereiteteDokumente.Size = New System.Drawing.Size(200, 316)
        Me.GrpAufbereiteteDokumente.TabIndex = 4
        Me.GrpAufbereiteteDokumente.TabStop = False
        Me.GrpAufbereiteteDokumente.Text = "Aufbereitete Dokumente"
        '
        'ListBoxAdv2
        '
        Me.ListBoxAdv2.AutoScroll = True
        Me.ListBoxAdv2.BackgroundStyle.Class = "ListBoxAdv"
        Me.ListBoxAdv2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ListBoxAdv2.ContainerControlProcessDialogKey = True
        Me.ListBoxAdv2.ContextMenuStrip = Me.ContextMenuStrip3
        Me.ListBoxAdv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxAdv2.DragDropSupport = True
        Me.ListBoxAdv2.Items.Add(Me.ListBoxItem4)
        Me.ListBoxAdv2.Items.Add(Me.ListBoxItem5)
        Me.ListBoxAdv2.Items.Add(Me.ListBoxItem6)
        Me.ListBoxAdv2.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.ListBoxAdv2.Location = New System.Drawing.Point(3, 16)
        Me.ListBoxAdv2.Name = "ListBoxAdv2"
        Me.ListBoxAdv2.Size = New System.Drawing.Size(194, 297)
        Me.ListBoxAdv2.TabIndex = 29
        Me.ListBoxAdv2.Text = "ListBoxAdv2"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiSpeichernToolStripMenuItem, Me.DateiLöschenToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(156, 48)
        '
        'DateiSpeichernToolStripMenuItem
        '
        Me.DateiSpeichernToolStripMenuItem.Name = "DateiSpeichernToolStripMenuItem"
        Me.DateiSpeichernToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.DateiSpeichernToolStripMenuItem.Text = "&Datei speichern"
        '
        'DateiLöschenToolStripMenuItem
        '
        Me.DateiLöschenToolStripMenuItem.Name = "DateiLöschenToolStripMenuItem"
        Me.DateiLöschenToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.DateiLöschenToolStripMenuItem.Text = "&Datei löschen"
        '
        'ListBoxItem4
        '
        Me.ListBoxItem4.Image = CType(resources.GetObject("ListBoxItem4.Image"), System.Drawing.Image)
        Me.ListBoxItem4.IsSelected = True
        Me.ListBoxItem4.Name = "ListBoxItem4"
        Me.ListBoxItem4.Text = "1032777 Testkonto (19.02.2017)"
        '
        'ListBoxItem5
        '
        Me.ListBoxItem5.Image = CType(resources.GetObject("ListBoxItem5.Image"), System.Drawing.Image)
        Me.ListBoxItem5.Name = "ListBoxItem5"
        Me.ListBoxItem5.Text = "1032777 Testkonto (19.02.2017)"
        '
        'ListBoxItem6
        '
        Me.ListBoxItem6.Image = CType(resources.GetObject("ListBoxItem6.Image"), System.Drawing.Image)
        Me.ListBoxItem6.Name = "ListBoxItem6"
        Me.ListBoxItem6.Text = "1032777 Testkonto (19.02.2017)"
        '
        'SaveFileDialog1
        '
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "InBearbeitung.png")
        Me.ImageList1.Images.SetKeyName(1, "Aufbereitung.png")
        Me.ImageList1.Images.SetKeyName(2, "OK.png")
        '
        'frmKundendossier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 365)
        Me.Controls.Add(Me.GrpDokumente)
        Me.Controls.Add(Me.GrpAufbereiteteDokumente)
        Me.Controls.Add(Me.GrpKundendossier)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmKundendossier"
        Me.Text = "Kundendossier"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GrpKundendossier.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GrpDokumente.ResumeLayout(False)
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.GrpAufbereiteteDokumente.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GrpKundendossier As System.Windows.Forms.GroupBox
    Friend WithEvents lbKundendossier As System.Windows.Forms.ListBox
    Friend WithEvents GrpDokumente As System.Windows.Forms.GroupBox
    Friend WithEvents DokList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GrpAufbereiteteDokumente As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeuesKundendossierAnlegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KundendossierLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DokumentHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokumentLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokumentAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DateiSpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateiLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBtnQuit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListBoxAdv1 As DevComponents.DotNetBar.ListBoxAdv
    Friend WithEvents ListBoxItem1 As DevComponents.DotNetBar.ListBoxItem
    Friend WithEvents ListBoxItem2 As DevComponents.DotNetBar.ListBoxItem
    Friend WithEvents ListBoxItem3 As DevComponents.DotNetBar.ListBoxItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DossierAufbereitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBoxAdv2 As DevComponents.DotNetBar.ListBoxAdv
    Friend WithEvents ListBoxItem4 As DevComponents.DotNetBar.ListBoxItem
    Friend WithEvents ListBoxItem5 As DevComponents.DotNetBar.ListBoxItem
    Friend WithEvents ListBoxItem6 As DevComponents.DotNetBar.ListBoxItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SchliessenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DossierZurücksetzenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
