<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMassenMail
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
    Friend WithEvents lblEmpfaenger As System.Windows.Forms.Label
    Friend WithEvents grdEmpfaenger As System.Windows.Forms.DataGridView
    Friend WithEvents lblBetreff As System.Windows.Forms.Label
    Friend WithEvents txtBetreff As System.Windows.Forms.TextBox
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents btnSenden As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEmpfaenger = New System.Windows.Forms.Label
        Me.grdEmpfaenger = New System.Windows.Forms.DataGridView
        Me.lblBetreff = New System.Windows.Forms.Label
        Me.txtBetreff = New System.Windows.Forms.TextBox
        Me.txtText = New System.Windows.Forms.TextBox
        Me.btnSenden = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        CType(Me.grdEmpfaenger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblEmpfaenger
        '
        Me.lblEmpfaenger.Location = New System.Drawing.Point(12, 12)
        Me.lblEmpfaenger.Name = "lblEmpfaenger"
        Me.lblEmpfaenger.Size = New System.Drawing.Size(200, 18)
        Me.lblEmpfaenger.TabIndex = 0
        Me.lblEmpfaenger.Text = "Empfänger:"
        '
        'grdEmpfaenger
        '
        Me.grdEmpfaenger.AllowUserToAddRows = False
        Me.grdEmpfaenger.AllowUserToDeleteRows = False
        Me.grdEmpfaenger.ReadOnly = True
        Me.grdEmpfaenger.RowHeadersVisible = False
        Me.grdEmpfaenger.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEmpfaenger.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdEmpfaenger.Location = New System.Drawing.Point(12, 32)
        Me.grdEmpfaenger.Name = "grdEmpfaenger"
        Me.grdEmpfaenger.Size = New System.Drawing.Size(496, 150)
        Me.grdEmpfaenger.TabIndex = 1
        '
        'lblBetreff
        '
        Me.lblBetreff.Location = New System.Drawing.Point(12, 195)
        Me.lblBetreff.Name = "lblBetreff"
        Me.lblBetreff.Size = New System.Drawing.Size(80, 18)
        Me.lblBetreff.TabIndex = 2
        Me.lblBetreff.Text = "Betreff:"
        '
        'txtBetreff
        '
        Me.txtBetreff.Location = New System.Drawing.Point(95, 192)
        Me.txtBetreff.Name = "txtBetreff"
        Me.txtBetreff.Size = New System.Drawing.Size(413, 20)
        Me.txtBetreff.TabIndex = 3
        '
        'txtText
        '
        Me.txtText.Multiline = True
        Me.txtText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtText.Location = New System.Drawing.Point(12, 222)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(496, 150)
        Me.txtText.TabIndex = 4
        '
        'btnSenden
        '
        Me.btnSenden.Location = New System.Drawing.Point(322, 383)
        Me.btnSenden.Name = "btnSenden"
        Me.btnSenden.Size = New System.Drawing.Size(90, 24)
        Me.btnSenden.TabIndex = 5
        Me.btnSenden.Text = "&Senden"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbbrechen.Location = New System.Drawing.Point(418, 383)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        Me.btnAbbrechen.Size = New System.Drawing.Size(90, 24)
        Me.btnAbbrechen.TabIndex = 6
        Me.btnAbbrechen.Text = "Abbrechen"
        '
        'frmMassenMail
        '
        Me.CancelButton = Me.btnAbbrechen
        Me.ClientSize = New System.Drawing.Size(520, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblEmpfaenger, Me.grdEmpfaenger, Me.lblBetreff, Me.txtBetreff, Me.txtText, Me.btnSenden, Me.btnAbbrechen})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmMassenMail"
        Me.Text = "E-Mail an Partner"
        CType(Me.grdEmpfaenger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
