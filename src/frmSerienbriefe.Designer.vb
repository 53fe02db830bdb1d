<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerienbriefe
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
    Friend WithEvents tsbBefuellung As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVorschau As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAusloesen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAbschluss As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBearbeiten As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPartnerlisten As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSchliessen As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgSerienbriefe As System.Windows.Forms.DataGridView
    Friend WithEvents dgDruckjobs As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNeu = New System.Windows.Forms.ToolStripButton("Neu")
        Me.tsbBefuellung = New System.Windows.Forms.ToolStripButton("Dokumentbefüllung")
        Me.tsbVorschau = New System.Windows.Forms.ToolStripButton("Vorschau")
        Me.tsbAusloesen = New System.Windows.Forms.ToolStripButton("Auslösen")
        Me.tsbDrucken = New System.Windows.Forms.ToolStripButton("Drucken")
        Me.tsbAbschluss = New System.Windows.Forms.ToolStripButton("Druckabschluss")
        Me.tsbBearbeiten = New System.Windows.Forms.ToolStripButton("Bearbeiten")
        Me.tsbPartnerlisten = New System.Windows.Forms.ToolStripButton("Partnerlisten")
        Me.tsbAktualisieren = New System.Windows.Forms.ToolStripButton("Aktualisieren")
        Me.tsbSchliessen = New System.Windows.Forms.ToolStripButton("Schliessen")
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgSerienbriefe = New System.Windows.Forms.DataGridView()
        Me.dgDruckjobs = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNeu, Me.tsbBefuellung, Me.tsbVorschau, Me.tsbAusloesen, Me.tsbDrucken, Me.tsbAbschluss, Me.tsbBearbeiten, New System.Windows.Forms.ToolStripSeparator(), Me.tsbPartnerlisten, Me.tsbAktualisieren, Me.tsbSchliessen})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgSerienbriefe)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgDruckjobs)
        Me.SplitContainer1.Size = New System.Drawing.Size(940, 470)
        Me.SplitContainer1.SplitterDistance = 300
        '
        'dgSerienbriefe
        '
        Me.dgSerienbriefe.AllowUserToAddRows = False
        Me.dgSerienbriefe.AllowUserToDeleteRows = False
        Me.dgSerienbriefe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgSerienbriefe.MultiSelect = False
        Me.dgSerienbriefe.Name = "dgSerienbriefe"
        Me.dgSerienbriefe.ReadOnly = True
        Me.dgSerienbriefe.RowHeadersVisible = False
        Me.dgSerienbriefe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'dgDruckjobs
        '
        Me.dgDruckjobs.AllowUserToAddRows = False
        Me.dgDruckjobs.AllowUserToDeleteRows = False
        Me.dgDruckjobs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDruckjobs.Name = "dgDruckjobs"
        Me.dgDruckjobs.ReadOnly = True
        Me.dgDruckjobs.RowHeadersVisible = False
        Me.dgDruckjobs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'frmSerienbriefe
        '
        Me.ClientSize = New System.Drawing.Size(940, 520)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmSerienbriefe"
        Me.Text = "Serienbriefe"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
