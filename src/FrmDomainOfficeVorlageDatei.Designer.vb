<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDomainOfficeVorlageDatei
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FrmDomainOfficeVorlageDatei
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Name = "FrmDomainOfficeVorlageDatei"
        Me.Text = "Office-Vorlagedatei"
        Me.ResumeLayout(False)
    End Sub

End Class
