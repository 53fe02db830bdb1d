<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFavoritenZuordnung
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
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 16)
        Me.TextBox1.Size = New System.Drawing.Size(350, 20)
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Name = "TextBox1"
        '
        'btnOK
        '
        Me.btnOK.Text = "OK"
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(200, 230)
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.Name = "btnOK"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.Text = "Abbrechen"
        Me.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbbrechen.Location = New System.Drawing.Point(290, 230)
        Me.btnAbbrechen.Size = New System.Drawing.Size(80, 24)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        '
        'frmFavoritenZuordnung
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBox1, Me.btnOK, Me.btnAbbrechen})
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAbbrechen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmFavoritenZuordnung"
        Me.Text = "Favoriten zuordnen"
        Me.ResumeLayout(False)
    End Sub

End Class
