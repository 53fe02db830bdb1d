<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHinweismeldung1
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.MaximumSize = New System.Drawing.Size(600, 0)
        Me.Label1.Name = "Label1"
        '
        'btnOK
        '
        Me.btnOK.Text = "OK"
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(200, 210)
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.Name = "btnOK"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.Text = "Abbrechen"
        Me.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbbrechen.Location = New System.Drawing.Point(290, 210)
        Me.btnAbbrechen.Size = New System.Drawing.Size(80, 24)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        '
        'frmHinweismeldung1
        '
        Me.ClientSize = New System.Drawing.Size(400, 250)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.btnOK, Me.btnAbbrechen})
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAbbrechen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmHinweismeldung1"
        Me.Text = "Hinweis"
        Me.ResumeLayout(False)
    End Sub

End Class
