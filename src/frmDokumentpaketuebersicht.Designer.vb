<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentpaketuebersicht
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents grdPakete As System.Windows.Forms.DataGridView
    Friend WithEvents grdVorlagen As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOeffnen As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdPakete = New System.Windows.Forms.DataGridView
        Me.grdVorlagen = New System.Windows.Forms.DataGridView
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOeffnen = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        CType(Me.grdPakete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVorlagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdPakete
        '
        Me.grdPakete.AllowUserToAddRows = False
        Me.grdPakete.AllowUserToDeleteRows = False
        Me.grdPakete.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdPakete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPakete.MultiSelect = False
        Me.grdPakete.Name = "grdPakete"
        Me.grdPakete.ReadOnly = True
        Me.grdPakete.RowHeadersVisible = False
        Me.grdPakete.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Name = "Splitter1"
        '
        'grdVorlagen
        '
        Me.grdVorlagen.AllowUserToAddRows = False
        Me.grdVorlagen.AllowUserToDeleteRows = False
        Me.grdVorlagen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdVorlagen.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grdVorlagen.Height = 160
        Me.grdVorlagen.Name = "grdVorlagen"
        Me.grdVorlagen.ReadOnly = True
        Me.grdVorlagen.RowHeadersVisible = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOeffnen)
        Me.pnlButtons.Controls.Add(Me.btnSchliessen)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Height = 40
        Me.pnlButtons.Name = "pnlButtons"
        '
        'btnOeffnen
        '
        Me.btnOeffnen.Location = New System.Drawing.Point(8, 8)
        Me.btnOeffnen.Name = "btnOeffnen"
        Me.btnOeffnen.Size = New System.Drawing.Size(100, 24)
        Me.btnOeffnen.Text = "Öffnen"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(116, 8)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(100, 24)
        Me.btnSchliessen.Text = "Schliessen"
        '
        'frmDokumentpaketuebersicht
        '
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.grdPakete)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.grdVorlagen)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "frmDokumentpaketuebersicht"
        Me.Text = "Dokumentpaketübersicht"
        CType(Me.grdPakete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVorlagen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
