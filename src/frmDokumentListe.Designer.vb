<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentListe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentListe))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DokList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.menuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DokumentBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PartnerdossierAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1.SuspendLayout()
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DokList)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 424)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'DokList
        '
        Me.DokList.AllowUpdate = False
        Me.DokList.AllowUpdateOnBlur = False
        Me.DokList.AlternatingRows = True
        Me.DokList.ContextMenuStrip = Me.menuStrip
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
        Me.DokList.Size = New System.Drawing.Size(738, 405)
        Me.DokList.TabIndex = 12
        Me.DokList.Text = "C1TrueDBGrid2"
        Me.DokList.PropBag = resources.GetString("DokList.PropBag")
        '
        'menuStrip
        '
        Me.menuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DokumentBearbeitenToolStripMenuItem, Me.PartnerdossierAnzeigenToolStripMenuItem})
        Me.menuStrip.Name = "menuStrip"
        Me.menuStrip.Size = New System.Drawing.Size(219, 48)
        '
        'DokumentBearbeitenToolStripMenuItem
        '
        Me.DokumentBearbeitenToolStripMenuItem.Name = "DokumentBearbeitenToolStripMenuItem"
        Me.DokumentBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.DokumentBearbeitenToolStripMenuItem.Text = "Dokument bearbeiten"
        '
        'PartnerdossierAnzeigenToolStripMenuItem
        '
        Me.PartnerdossierAnzeigenToolStripMenuItem.Name = "PartnerdossierAnzeigenToolStripMenuItem"
        Me.PartnerdossierAnzeigenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.PartnerdossierAnzeigenToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.PartnerdossierAnzeigenToolStripMenuItem.Text = "Partnerdossier anzeigen"
        '
        'frmDokumentListe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(768, 462)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentListe"
        Me.ShowInTaskbar = False
        Me.Text = "Dokumentauswahl"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DokList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents menuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DokumentBearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartnerdossierAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DokList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
