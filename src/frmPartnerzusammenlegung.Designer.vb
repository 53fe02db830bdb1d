<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartnerzusammenlegung
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents grdZusammenlegungen As System.Windows.Forms.DataGridView
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnZusammenlegen As System.Windows.Forms.Button
    Friend WithEvents btnAktualisieren As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdZusammenlegungen = New System.Windows.Forms.DataGridView
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnZusammenlegen = New System.Windows.Forms.Button
        Me.btnAktualisieren = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        CType(Me.grdZusammenlegungen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdZusammenlegungen
        '
        Me.grdZusammenlegungen.AllowUserToAddRows = False
        Me.grdZusammenlegungen.AllowUserToDeleteRows = False
        Me.grdZusammenlegungen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdZusammenlegungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdZusammenlegungen.MultiSelect = False
        Me.grdZusammenlegungen.Name = "grdZusammenlegungen"
        Me.grdZusammenlegungen.ReadOnly = True
        Me.grdZusammenlegungen.RowHeadersVisible = False
        Me.grdZusammenlegungen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnZusammenlegen)
        Me.pnlButtons.Controls.Add(Me.btnAktualisieren)
        Me.pnlButtons.Controls.Add(Me.btnSchliessen)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Height = 40
        Me.pnlButtons.Name = "pnlButtons"
        '
        'btnZusammenlegen
        '
        Me.btnZusammenlegen.Location = New System.Drawing.Point(8, 8)
        Me.btnZusammenlegen.Name = "btnZusammenlegen"
        Me.btnZusammenlegen.Size = New System.Drawing.Size(130, 24)
        Me.btnZusammenlegen.Text = "Zusammenlegen"
        '
        'btnAktualisieren
        '
        Me.btnAktualisieren.Location = New System.Drawing.Point(146, 8)
        Me.btnAktualisieren.Name = "btnAktualisieren"
        Me.btnAktualisieren.Size = New System.Drawing.Size(100, 24)
        Me.btnAktualisieren.Text = "Aktualisieren"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(254, 8)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(100, 24)
        Me.btnSchliessen.Text = "Schliessen"
        '
        'frmPartnerzusammenlegung
        '
        Me.ClientSize = New System.Drawing.Size(720, 300)
        Me.Controls.Add(Me.grdZusammenlegungen)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "frmPartnerzusammenlegung"
        Me.Text = "Partnerzusammenlegung"
        CType(Me.grdZusammenlegungen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
