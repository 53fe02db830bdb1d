<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlPartnerUebersicht
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBlPartnerUebersicht))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.btnexit = New System.Windows.Forms.ToolBarButton
        Me.btnDruck = New System.Windows.Forms.ToolBarButton
        Me.btnDoklist = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SchliessenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GrpBLKunden = New System.Windows.Forms.GroupBox
        Me.lbblpartner = New System.Windows.Forms.ListBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.C1DefPeriode = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.GrpAushaendigungen = New System.Windows.Forms.GroupBox
        Me.C1Aushaendigungen = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.CtxMenuAushaendigung = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.QuittungAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GrpBLDokumente = New System.Windows.Forms.GroupBox
        Me.DokList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.lblaelterals = New System.Windows.Forms.Label
        Me.lbljahre = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.GrpBLKunden.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.C1DefPeriode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAushaendigungen.SuspendLayout()
        CType(Me.C1Aushaendigungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CtxMenuAushaendigung.SuspendLayout()
        Me.GrpBLDokumente.SuspendLayout()
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnexit, Me.btnDruck, Me.btnDoklist})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(919, 28)
        Me.ToolBar1.TabIndex = 1
        '
        'btnexit
        '
        Me.btnexit.ImageIndex = 0
        Me.btnexit.Name = "btnexit"
        '
        'btnDruck
        '
        Me.btnDruck.ImageIndex = 4
        Me.btnDruck.Name = "btnDruck"
        Me.btnDruck.ToolTipText = "Partnerliste nach Excel"
        '
        'btnDoklist
        '
        Me.btnDoklist.ImageIndex = 4
        Me.btnDoklist.Name = "btnDoklist"
        Me.btnDoklist.ToolTipText = "Dokumentliste nach Excel"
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(919, 24)
        Me.MenuStrip1.TabIndex = 2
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
        Me.SchliessenToolStripMenuItem.Text = "&Schliessen"
        '
        'GrpBLKunden
        '
        Me.GrpBLKunden.Controls.Add(Me.lbblpartner)
        Me.GrpBLKunden.Dock = System.Windows.Forms.DockStyle.Left
        Me.GrpBLKunden.Location = New System.Drawing.Point(0, 52)
        Me.GrpBLKunden.Name = "GrpBLKunden"
        Me.GrpBLKunden.Size = New System.Drawing.Size(200, 433)
        Me.GrpBLKunden.TabIndex = 3
        Me.GrpBLKunden.TabStop = False
        Me.GrpBLKunden.Text = "Banklagernd-Partner"
        '
        'lbblpartner
        '
        Me.lbblpartner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbblpartner.FormattingEnabled = True
        Me.lbblpartner.Location = New System.Drawing.Point(3, 16)
        Me.lbblpartner.Name = "lbblpartner"
        Me.lbblpartner.Size = New System.Drawing.Size(194, 414)
        Me.lbblpartner.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(200, 52)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GrpAushaendigungen)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GrpBLDokumente)
        Me.SplitContainer1.Size = New System.Drawing.Size(719, 433)
        Me.SplitContainer1.SplitterDistance = 239
        Me.SplitContainer1.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.C1DefPeriode)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 246)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(239, 187)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Definierte peroid. Auslieferungen"
        '
        'C1DefPeriode
        '
        Me.C1DefPeriode.AllowUpdateOnBlur = False
        Me.C1DefPeriode.AlternatingRows = True
        Me.C1DefPeriode.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1DefPeriode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DefPeriode.FetchRowStyles = True
        Me.C1DefPeriode.FilterBar = True
        Me.C1DefPeriode.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1DefPeriode.Images.Add(CType(resources.GetObject("C1DefPeriode.Images"), System.Drawing.Image))
        Me.C1DefPeriode.Location = New System.Drawing.Point(3, 16)
        Me.C1DefPeriode.Name = "C1DefPeriode"
        Me.C1DefPeriode.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1DefPeriode.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1DefPeriode.PreviewInfo.ZoomFactor = 75
        Me.C1DefPeriode.PrintInfo.PageSettings = CType(resources.GetObject("C1DefPeriode.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1DefPeriode.ScrollTips = True
        Me.C1DefPeriode.Size = New System.Drawing.Size(233, 168)
        Me.C1DefPeriode.TabIndex = 28
        Me.C1DefPeriode.Text = "C1TrueDBGrid1"
        Me.C1DefPeriode.PropBag = resources.GetString("C1DefPeriode.PropBag")
        '
        'GrpAushaendigungen
        '
        Me.GrpAushaendigungen.Controls.Add(Me.C1Aushaendigungen)
        Me.GrpAushaendigungen.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpAushaendigungen.Location = New System.Drawing.Point(0, 0)
        Me.GrpAushaendigungen.Name = "GrpAushaendigungen"
        Me.GrpAushaendigungen.Size = New System.Drawing.Size(239, 246)
        Me.GrpAushaendigungen.TabIndex = 0
        Me.GrpAushaendigungen.TabStop = False
        Me.GrpAushaendigungen.Text = "Aushändigungen"
        '
        'C1Aushaendigungen
        '
        Me.C1Aushaendigungen.AllowUpdateOnBlur = False
        Me.C1Aushaendigungen.AlternatingRows = True
        Me.C1Aushaendigungen.ContextMenuStrip = Me.CtxMenuAushaendigung
        Me.C1Aushaendigungen.Cursor = System.Windows.Forms.Cursors.Default
        Me.C1Aushaendigungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Aushaendigungen.FetchRowStyles = True
        Me.C1Aushaendigungen.FilterBar = True
        Me.C1Aushaendigungen.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1Aushaendigungen.Images.Add(CType(resources.GetObject("C1Aushaendigungen.Images"), System.Drawing.Image))
        Me.C1Aushaendigungen.Location = New System.Drawing.Point(3, 16)
        Me.C1Aushaendigungen.Name = "C1Aushaendigungen"
        Me.C1Aushaendigungen.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1Aushaendigungen.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1Aushaendigungen.PreviewInfo.ZoomFactor = 75
        Me.C1Aushaendigungen.PrintInfo.PageSettings = CType(resources.GetObject("C1Aushaendigungen.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1Aushaendigungen.ScrollTips = True
        Me.C1Aushaendigungen.Size = New System.Drawing.Size(233, 227)
        Me.C1Aushaendigungen.TabIndex = 28
        Me.C1Aushaendigungen.Text = "C1TrueDBGrid1"
        Me.C1Aushaendigungen.PropBag = resources.GetString("C1Aushaendigungen.PropBag")
        '
        'CtxMenuAushaendigung
        '
        Me.CtxMenuAushaendigung.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuittungAnzeigenToolStripMenuItem})
        Me.CtxMenuAushaendigung.Name = "CtxMenuAushaendigung"
        Me.CtxMenuAushaendigung.Size = New System.Drawing.Size(173, 26)
        '
        'QuittungAnzeigenToolStripMenuItem
        '
        Me.QuittungAnzeigenToolStripMenuItem.Name = "QuittungAnzeigenToolStripMenuItem"
        Me.QuittungAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.QuittungAnzeigenToolStripMenuItem.Text = "&Quittung anzeigen"
        '
        'GrpBLDokumente
        '
        Me.GrpBLDokumente.Controls.Add(Me.DokList)
        Me.GrpBLDokumente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpBLDokumente.Location = New System.Drawing.Point(0, 0)
        Me.GrpBLDokumente.Name = "GrpBLDokumente"
        Me.GrpBLDokumente.Size = New System.Drawing.Size(476, 433)
        Me.GrpBLDokumente.TabIndex = 5
        Me.GrpBLDokumente.TabStop = False
        Me.GrpBLDokumente.Text = "Nicht ausgelieferte Dokumente"
        '
        'DokList
        '
        Me.DokList.AllowUpdateOnBlur = False
        Me.DokList.AlternatingRows = True
        Me.DokList.Cursor = System.Windows.Forms.Cursors.Default
        Me.DokList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DokList.FetchRowStyles = True
        Me.DokList.FilterBar = True
        Me.DokList.GroupByCaption = "Drag a column header here to group by that column"
        Me.DokList.Images.Add(CType(resources.GetObject("DokList.Images"), System.Drawing.Image))
        Me.DokList.Location = New System.Drawing.Point(3, 16)
        Me.DokList.Name = "DokList"
        Me.DokList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DokList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DokList.PreviewInfo.ZoomFactor = 75
        Me.DokList.PrintInfo.PageSettings = CType(resources.GetObject("DokList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.DokList.ScrollTips = True
        Me.DokList.Size = New System.Drawing.Size(470, 414)
        Me.DokList.TabIndex = 27
        Me.DokList.Text = "C1TrueDBGrid1"
        Me.DokList.PropBag = resources.GetString("DokList.PropBag")
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Alle Partner", "BP mit Aushändigung(en)", "BP ohne Aushändigung", "BP mit nicht ausgelieferten Dokumenten", "Saldierte BP mit nicht ausgelieferten Dokumenten", "BP mit aktiven periodischen Auslieferungen"})
        Me.ComboBox1.Location = New System.Drawing.Point(73, 27)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(283, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"0 (alle)", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ComboBox2.Location = New System.Drawing.Point(413, 27)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(56, 21)
        Me.ComboBox2.TabIndex = 6
        Me.ComboBox2.Visible = False
        '
        'lblaelterals
        '
        Me.lblaelterals.AutoSize = True
        Me.lblaelterals.Location = New System.Drawing.Point(364, 32)
        Me.lblaelterals.Name = "lblaelterals"
        Me.lblaelterals.Size = New System.Drawing.Size(43, 13)
        Me.lblaelterals.TabIndex = 7
        Me.lblaelterals.Text = "älter als"
        Me.lblaelterals.Visible = False
        '
        'lbljahre
        '
        Me.lbljahre.AutoSize = True
        Me.lbljahre.Location = New System.Drawing.Point(475, 30)
        Me.lbljahre.Name = "lbljahre"
        Me.lbljahre.Size = New System.Drawing.Size(33, 13)
        Me.lbljahre.TabIndex = 8
        Me.lbljahre.Text = "Jahre"
        Me.lbljahre.Visible = False
        '
        'frmBlPartnerUebersicht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 485)
        Me.Controls.Add(Me.lbljahre)
        Me.Controls.Add(Me.lblaelterals)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GrpBLKunden)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmBlPartnerUebersicht"
        Me.Text = "Übersicht Banklagernd"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GrpBLKunden.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.C1DefPeriode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAushaendigungen.ResumeLayout(False)
        CType(Me.C1Aushaendigungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CtxMenuAushaendigung.ResumeLayout(False)
        Me.GrpBLDokumente.ResumeLayout(False)
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents btnexit As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnBPList As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchliessenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrpBLKunden As System.Windows.Forms.GroupBox
    Friend WithEvents lbblpartner As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpAushaendigungen As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBLDokumente As System.Windows.Forms.GroupBox
    Friend WithEvents DokList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1DefPeriode As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1Aushaendigungen As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CtxMenuAushaendigung As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QuittungAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDoklist As System.Windows.Forms.ToolBarButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnDruck As System.Windows.Forms.ToolBarButton
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblaelterals As System.Windows.Forms.Label
    Friend WithEvents lbljahre As System.Windows.Forms.Label
End Class
