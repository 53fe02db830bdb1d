<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Selektion_Mandant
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
    Friend WithEvents cbMandant As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbMandant = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Text = "Für welchen Mandanten möchten Sie arbeiten?"
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Size = New System.Drawing.Size(350, 20)
        Me.Label1.Name = "Label1"
        '
        'cbMandant
        '
        Me.cbMandant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMandant.Location = New System.Drawing.Point(16, 40)
        Me.cbMandant.Size = New System.Drawing.Size(350, 21)
        Me.cbMandant.Name = "cbMandant"
        '
        'btnOK
        '
        Me.btnOK.Text = "OK"
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(286, 76)
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.Name = "btnOK"
        '
        'Selektion_Mandant
        '
        Me.ClientSize = New System.Drawing.Size(384, 112)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cbMandant, Me.btnOK})
        Me.AcceptButton = Me.btnOK
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Selektion_Mandant"
        Me.Text = "Mandant auswählen"
        Me.ResumeLayout(False)
    End Sub

End Class
