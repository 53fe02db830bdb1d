<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtxtBemerkung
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
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtBemerkung = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtBemerkung
        '
        Me.txtBemerkung.Multiline = True
        Me.txtBemerkung.Location = New System.Drawing.Point(16, 16)
        Me.txtBemerkung.Size = New System.Drawing.Size(360, 180)
        Me.txtBemerkung.Name = "txtBemerkung"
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
        'frmtxtBemerkung
        '
        Me.ClientSize = New System.Drawing.Size(400, 250)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtBemerkung, Me.btnOK, Me.btnAbbrechen})
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAbbrechen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmtxtBemerkung"
        Me.Text = "Bemerkung für den Verantwortlichen"
        Me.ResumeLayout(False)
    End Sub

End Class
