<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchDoc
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
    Friend WithEvents txtbcknr As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtbcknr = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtbcknr
        '
        Me.txtbcknr.Location = New System.Drawing.Point(16, 16)
        Me.txtbcknr.Size = New System.Drawing.Size(200, 20)
        Me.txtbcknr.Name = "txtbcknr"
        '
        'frmSearchDoc
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtbcknr})
        Me.Name = "frmSearchDoc"
        Me.Text = "Dokument suchen"
        Me.ResumeLayout(False)
    End Sub

End Class
