<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentKopieren
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblDokument As System.Windows.Forms.Label
    Friend WithEvents lblPartner As System.Windows.Forms.Label
    Friend WithEvents txtPartner As System.Windows.Forms.TextBox
    Friend WithEvents btnPartnersuche As System.Windows.Forms.Button
    Friend WithEvents lblPartnername As System.Windows.Forms.Label
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDokument = New System.Windows.Forms.Label
        Me.lblPartner = New System.Windows.Forms.Label
        Me.txtPartner = New System.Windows.Forms.TextBox
        Me.btnPartnersuche = New System.Windows.Forms.Button
        Me.lblPartnername = New System.Windows.Forms.Label
        Me.lblBezeichnung = New System.Windows.Forms.Label
        Me.txtBezeichnung = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblDokument
        '
        Me.lblDokument.Location = New System.Drawing.Point(12, 12)
        Me.lblDokument.Name = "lblDokument"
        Me.lblDokument.Size = New System.Drawing.Size(430, 36)
        Me.lblDokument.TabIndex = 0
        '
        'lblPartner
        '
        Me.lblPartner.Location = New System.Drawing.Point(12, 60)
        Me.lblPartner.Name = "lblPartner"
        Me.lblPartner.Size = New System.Drawing.Size(120, 18)
        Me.lblPartner.TabIndex = 1
        Me.lblPartner.Text = "Für Partner-Nr.:"
        '
        'txtPartner
        '
        Me.txtPartner.Location = New System.Drawing.Point(140, 57)
        Me.txtPartner.Name = "txtPartner"
        Me.txtPartner.Size = New System.Drawing.Size(150, 20)
        Me.txtPartner.TabIndex = 2
        '
        'btnPartnersuche
        '
        Me.btnPartnersuche.Location = New System.Drawing.Point(300, 55)
        Me.btnPartnersuche.Name = "btnPartnersuche"
        Me.btnPartnersuche.Size = New System.Drawing.Size(140, 24)
        Me.btnPartnersuche.TabIndex = 3
        Me.btnPartnersuche.Text = "&Partnersuche..."
        '
        'lblPartnername
        '
        Me.lblPartnername.Location = New System.Drawing.Point(140, 82)
        Me.lblPartnername.Name = "lblPartnername"
        Me.lblPartnername.Size = New System.Drawing.Size(300, 18)
        Me.lblPartnername.TabIndex = 4
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.Location = New System.Drawing.Point(12, 110)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(120, 18)
        Me.lblBezeichnung.TabIndex = 5
        Me.lblBezeichnung.Text = "Bezeichnung:"
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Location = New System.Drawing.Point(140, 107)
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.Size = New System.Drawing.Size(300, 20)
        Me.txtBezeichnung.TabIndex = 6
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(254, 160)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 24)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbbrechen.Location = New System.Drawing.Point(350, 160)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        Me.btnAbbrechen.Size = New System.Drawing.Size(90, 24)
        Me.btnAbbrechen.TabIndex = 8
        Me.btnAbbrechen.Text = "Abbrechen"
        '
        'frmDokumentKopieren
        '
        Me.CancelButton = Me.btnAbbrechen
        Me.ClientSize = New System.Drawing.Size(460, 200)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDokument, Me.lblPartner, Me.txtPartner, Me.btnPartnersuche, Me.lblPartnername, Me.lblBezeichnung, Me.txtBezeichnung, Me.btnOK, Me.btnAbbrechen})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmDokumentKopieren"
        Me.Text = "Dokument kopieren"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
