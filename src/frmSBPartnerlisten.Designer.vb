<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSBPartnerlisten
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLoeschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPartner As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEntfernen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAuswahl As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSchliessen As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgListen As System.Windows.Forms.DataGridView
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents lblBeschreibung As System.Windows.Forms.Label
    Friend WithEvents txtBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents chkAktiv As System.Windows.Forms.CheckBox
    Friend WithEvents dgEmpfaenger As System.Windows.Forms.DataGridView
    Friend WithEvents ofdImport As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNeu = New System.Windows.Forms.ToolStripButton("Neu")
        Me.tsbSpeichern = New System.Windows.Forms.ToolStripButton("Speichern")
        Me.tsbLoeschen = New System.Windows.Forms.ToolStripButton("Löschen")
        Me.tsbPartner = New System.Windows.Forms.ToolStripButton("Partner hinzufügen")
        Me.tsbEntfernen = New System.Windows.Forms.ToolStripButton("Partner entfernen")
        Me.tsbImport = New System.Windows.Forms.ToolStripButton("Importieren")
        Me.tsbAuswahl = New System.Windows.Forms.ToolStripButton("Übernehmen")
        Me.tsbSchliessen = New System.Windows.Forms.ToolStripButton("Schliessen")
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgListen = New System.Windows.Forms.DataGridView()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.lblBezeichnung = New System.Windows.Forms.Label()
        Me.txtBezeichnung = New System.Windows.Forms.TextBox()
        Me.lblBeschreibung = New System.Windows.Forms.Label()
        Me.txtBeschreibung = New System.Windows.Forms.TextBox()
        Me.chkAktiv = New System.Windows.Forms.CheckBox()
        Me.dgEmpfaenger = New System.Windows.Forms.DataGridView()
        Me.ofdImport = New System.Windows.Forms.OpenFileDialog()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNeu, Me.tsbSpeichern, Me.tsbLoeschen, New System.Windows.Forms.ToolStripSeparator(), Me.tsbPartner, Me.tsbEntfernen, Me.tsbImport, New System.Windows.Forms.ToolStripSeparator(), Me.tsbAuswahl, Me.tsbSchliessen})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgListen)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgEmpfaenger)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlDetail)
        Me.SplitContainer1.Size = New System.Drawing.Size(900, 495)
        Me.SplitContainer1.SplitterDistance = 300
        '
        'dgListen
        '
        Me.dgListen.AllowUserToAddRows = False
        Me.dgListen.AllowUserToDeleteRows = False
        Me.dgListen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgListen.MultiSelect = False
        Me.dgListen.Name = "dgListen"
        Me.dgListen.ReadOnly = True
        Me.dgListen.RowHeadersVisible = False
        Me.dgListen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.lblBezeichnung)
        Me.pnlDetail.Controls.Add(Me.txtBezeichnung)
        Me.pnlDetail.Controls.Add(Me.lblBeschreibung)
        Me.pnlDetail.Controls.Add(Me.txtBeschreibung)
        Me.pnlDetail.Controls.Add(Me.chkAktiv)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(500, 88)
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.Location = New System.Drawing.Point(8, 11)
        Me.lblBezeichnung.Size = New System.Drawing.Size(90, 16)
        Me.lblBezeichnung.Text = "Bezeichnung"
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Location = New System.Drawing.Point(100, 8)
        Me.txtBezeichnung.MaxLength = 255
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.Size = New System.Drawing.Size(300, 20)
        '
        'lblBeschreibung
        '
        Me.lblBeschreibung.Location = New System.Drawing.Point(8, 37)
        Me.lblBeschreibung.Size = New System.Drawing.Size(90, 16)
        Me.lblBeschreibung.Text = "Beschreibung"
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.Location = New System.Drawing.Point(100, 34)
        Me.txtBeschreibung.MaxLength = 1024
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.Size = New System.Drawing.Size(300, 20)
        '
        'chkAktiv
        '
        Me.chkAktiv.Location = New System.Drawing.Point(100, 60)
        Me.chkAktiv.Name = "chkAktiv"
        Me.chkAktiv.Size = New System.Drawing.Size(120, 20)
        Me.chkAktiv.Text = "Aktiv"
        '
        'dgEmpfaenger
        '
        Me.dgEmpfaenger.AllowUserToAddRows = False
        Me.dgEmpfaenger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgEmpfaenger.Name = "dgEmpfaenger"
        Me.dgEmpfaenger.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ofdImport
        '
        Me.ofdImport.Filter = "Excel (*.xls;*.xlsx)|*.xls;*.xlsx"
        Me.ofdImport.Title = "Partnerliste importieren"
        '
        'frmSBPartnerlisten
        '
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmSBPartnerlisten"
        Me.Text = "Partnerlisten für Serienbriefe"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
