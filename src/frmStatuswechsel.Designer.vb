<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatuswechsel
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
    Friend WithEvents lblAktuell As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblNeu As System.Windows.Forms.Label
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblVerantwortlich As System.Windows.Forms.Label
    Friend WithEvents cboVerantwortlich As System.Windows.Forms.ComboBox
    Friend WithEvents lblBemerkung As System.Windows.Forms.Label
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAktuell = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblNeu = New System.Windows.Forms.Label
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.lblVerantwortlich = New System.Windows.Forms.Label
        Me.cboVerantwortlich = New System.Windows.Forms.ComboBox
        Me.lblBemerkung = New System.Windows.Forms.Label
        Me.txtBemerkung = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblAktuell
        '
        Me.lblAktuell.Location = New System.Drawing.Point(12, 15)
        Me.lblAktuell.Name = "lblAktuell"
        Me.lblAktuell.Size = New System.Drawing.Size(130, 18)
        Me.lblAktuell.TabIndex = 0
        Me.lblAktuell.Text = "Aktueller Status:"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(150, 15)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(250, 18)
        Me.lblStatus.TabIndex = 1
        '
        'lblNeu
        '
        Me.lblNeu.Location = New System.Drawing.Point(12, 45)
        Me.lblNeu.Name = "lblNeu"
        Me.lblNeu.Size = New System.Drawing.Size(130, 18)
        Me.lblNeu.TabIndex = 2
        Me.lblNeu.Text = "Neuer Status:"
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.Location = New System.Drawing.Point(150, 42)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(250, 21)
        Me.cboStatus.TabIndex = 3
        '
        'lblVerantwortlich
        '
        Me.lblVerantwortlich.Location = New System.Drawing.Point(12, 75)
        Me.lblVerantwortlich.Name = "lblVerantwortlich"
        Me.lblVerantwortlich.Size = New System.Drawing.Size(130, 18)
        Me.lblVerantwortlich.TabIndex = 4
        Me.lblVerantwortlich.Text = "Verantwortlich:"
        '
        'cboVerantwortlich
        '
        Me.cboVerantwortlich.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVerantwortlich.Location = New System.Drawing.Point(150, 72)
        Me.cboVerantwortlich.Name = "cboVerantwortlich"
        Me.cboVerantwortlich.Size = New System.Drawing.Size(250, 21)
        Me.cboVerantwortlich.TabIndex = 5
        '
        'lblBemerkung
        '
        Me.lblBemerkung.Location = New System.Drawing.Point(12, 105)
        Me.lblBemerkung.Name = "lblBemerkung"
        Me.lblBemerkung.Size = New System.Drawing.Size(300, 18)
        Me.lblBemerkung.TabIndex = 6
        Me.lblBemerkung.Text = "Bemerkung an den Verantwortlichen:"
        '
        'txtBemerkung
        '
        Me.txtBemerkung.Multiline = True
        Me.txtBemerkung.Location = New System.Drawing.Point(12, 125)
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.Size = New System.Drawing.Size(388, 75)
        Me.txtBemerkung.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(214, 213)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 24)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbbrechen.Location = New System.Drawing.Point(310, 213)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        Me.btnAbbrechen.Size = New System.Drawing.Size(90, 24)
        Me.btnAbbrechen.TabIndex = 9
        Me.btnAbbrechen.Text = "Abbrechen"
        '
        'frmStatuswechsel
        '
        Me.CancelButton = Me.btnAbbrechen
        Me.ClientSize = New System.Drawing.Size(420, 250)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblAktuell, Me.lblStatus, Me.lblNeu, Me.cboStatus, Me.lblVerantwortlich, Me.cboVerantwortlich, Me.lblBemerkung, Me.txtBemerkung, Me.btnOK, Me.btnAbbrechen})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmStatuswechsel"
        Me.Text = "Statuswechsel"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
