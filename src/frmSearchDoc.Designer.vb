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
    Friend WithEvents lblbcknr As System.Windows.Forms.Label
    Friend WithEvents txtbcknr As System.Windows.Forms.TextBox
    Friend WithEvents btnSuchen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblbcknr = New System.Windows.Forms.Label
        Me.txtbcknr = New System.Windows.Forms.TextBox
        Me.btnSuchen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblbcknr
        '
        Me.lblbcknr.Location = New System.Drawing.Point(12, 15)
        Me.lblbcknr.Name = "lblbcknr"
        Me.lblbcknr.Size = New System.Drawing.Size(140, 18)
        Me.lblbcknr.TabIndex = 0
        Me.lblbcknr.Text = "Dokument-ID / BCK-Nr.:"
        '
        'txtbcknr
        '
        Me.txtbcknr.Location = New System.Drawing.Point(155, 12)
        Me.txtbcknr.Name = "txtbcknr"
        Me.txtbcknr.Size = New System.Drawing.Size(250, 20)
        Me.txtbcknr.TabIndex = 1
        '
        'btnSuchen
        '
        Me.btnSuchen.Location = New System.Drawing.Point(295, 42)
        Me.btnSuchen.Name = "btnSuchen"
        Me.btnSuchen.Size = New System.Drawing.Size(110, 24)
        Me.btnSuchen.TabIndex = 2
        Me.btnSuchen.Text = "Dokument &öffnen"
        '
        'frmSearchDoc
        '
        Me.AcceptButton = Me.btnSuchen
        Me.ClientSize = New System.Drawing.Size(420, 80)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblbcknr, Me.txtbcknr, Me.btnSuchen})
        Me.Name = "frmSearchDoc"
        Me.Text = "Dokument suchen"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
