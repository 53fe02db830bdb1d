<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentinformationen
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmDokumentinformationen
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Name = "frmDokumentinformationen"
        Me.Text = "Dokumentinformationen"
        Me.ResumeLayout(False)
    End Sub

End Class
