<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatenliste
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
    Friend WithEvents grdDaten As System.Windows.Forms.DataGridView
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdDaten = New System.Windows.Forms.DataGridView
        Me.btnSchliessen = New System.Windows.Forms.Button
        CType(Me.grdDaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdDaten
        '
        Me.grdDaten.AllowUserToAddRows = False
        Me.grdDaten.AllowUserToDeleteRows = False
        Me.grdDaten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDaten.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdDaten.Location = New System.Drawing.Point(12, 12)
        Me.grdDaten.Name = "grdDaten"
        Me.grdDaten.ReadOnly = True
        Me.grdDaten.RowHeadersVisible = False
        Me.grdDaten.Size = New System.Drawing.Size(460, 344)
        Me.grdDaten.TabIndex = 2
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSchliessen.Location = New System.Drawing.Point(372, 366)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(100, 24)
        Me.btnSchliessen.TabIndex = 3
        Me.btnSchliessen.Text = "&Schliessen"
        '
        'frmDatenliste
        '
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(484, 402)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grdDaten, Me.btnSchliessen})
        Me.MinimizeBox = False
        Me.Name = "frmDatenliste"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.grdDaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
