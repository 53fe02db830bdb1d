<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOffeneDPInstanzen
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
    Friend WithEvents grdInstanzen As System.Windows.Forms.DataGridView
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnFortsetzen As System.Windows.Forms.Button
    Friend WithEvents btnLoeschen As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdInstanzen = New System.Windows.Forms.DataGridView
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnFortsetzen = New System.Windows.Forms.Button
        Me.btnLoeschen = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        CType(Me.grdInstanzen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdInstanzen
        '
        Me.grdInstanzen.AllowUserToAddRows = False
        Me.grdInstanzen.AllowUserToDeleteRows = False
        Me.grdInstanzen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdInstanzen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdInstanzen.MultiSelect = False
        Me.grdInstanzen.Name = "grdInstanzen"
        Me.grdInstanzen.ReadOnly = True
        Me.grdInstanzen.RowHeadersVisible = False
        Me.grdInstanzen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnFortsetzen)
        Me.pnlButtons.Controls.Add(Me.btnLoeschen)
        Me.pnlButtons.Controls.Add(Me.btnSchliessen)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Height = 40
        Me.pnlButtons.Name = "pnlButtons"
        '
        'btnFortsetzen
        '
        Me.btnFortsetzen.Location = New System.Drawing.Point(8, 8)
        Me.btnFortsetzen.Name = "btnFortsetzen"
        Me.btnFortsetzen.Size = New System.Drawing.Size(130, 24)
        Me.btnFortsetzen.Text = "Fortsetzen"
        '
        'btnLoeschen
        '
        Me.btnLoeschen.Location = New System.Drawing.Point(146, 8)
        Me.btnLoeschen.Name = "btnLoeschen"
        Me.btnLoeschen.Size = New System.Drawing.Size(100, 24)
        Me.btnLoeschen.Text = "Löschen"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(254, 8)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(100, 24)
        Me.btnSchliessen.Text = "Schliessen"
        '
        'frmOffeneDPInstanzen
        '
        Me.ClientSize = New System.Drawing.Size(720, 300)
        Me.Controls.Add(Me.grdInstanzen)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "frmOffeneDPInstanzen"
        Me.Text = "Offene Dokumentpakete"
        CType(Me.grdInstanzen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
