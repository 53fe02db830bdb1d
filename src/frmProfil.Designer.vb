<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProfil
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
    Friend WithEvents lblProfile As System.Windows.Forms.Label
    Friend WithEvents lstProfile As System.Windows.Forms.ListBox
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents lblBeschreibung As System.Windows.Forms.Label
    Friend WithEvents txtBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents chkStandard As System.Windows.Forms.CheckBox
    Friend WithEvents chkEigene As System.Windows.Forms.CheckBox
    Friend WithEvents lblPartner As System.Windows.Forms.Label
    Friend WithEvents txtPartner As System.Windows.Forms.TextBox
    Friend WithEvents lblDokumenttypen As System.Windows.Forms.Label
    Friend WithEvents txtDokumenttypen As System.Windows.Forms.TextBox
    Friend WithEvents lblHinweis As System.Windows.Forms.Label
    Friend WithEvents chkInaktive As System.Windows.Forms.CheckBox
    Friend WithEvents btnNeu As System.Windows.Forms.Button
    Friend WithEvents btnLoeschen As System.Windows.Forms.Button
    Friend WithEvents btnSpeichern As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProfile = New System.Windows.Forms.Label
        Me.lstProfile = New System.Windows.Forms.ListBox
        Me.lblBezeichnung = New System.Windows.Forms.Label
        Me.txtBezeichnung = New System.Windows.Forms.TextBox
        Me.lblBeschreibung = New System.Windows.Forms.Label
        Me.txtBeschreibung = New System.Windows.Forms.TextBox
        Me.chkStandard = New System.Windows.Forms.CheckBox
        Me.chkEigene = New System.Windows.Forms.CheckBox
        Me.lblPartner = New System.Windows.Forms.Label
        Me.txtPartner = New System.Windows.Forms.TextBox
        Me.lblDokumenttypen = New System.Windows.Forms.Label
        Me.txtDokumenttypen = New System.Windows.Forms.TextBox
        Me.lblHinweis = New System.Windows.Forms.Label
        Me.chkInaktive = New System.Windows.Forms.CheckBox
        Me.btnNeu = New System.Windows.Forms.Button
        Me.btnLoeschen = New System.Windows.Forms.Button
        Me.btnSpeichern = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblProfile
        '
        Me.lblProfile.Location = New System.Drawing.Point(12, 12)
        Me.lblProfile.Name = "lblProfile"
        Me.lblProfile.Size = New System.Drawing.Size(200, 18)
        Me.lblProfile.TabIndex = 0
        Me.lblProfile.Text = "Profile:"
        '
        'lstProfile
        '
        Me.lstProfile.Location = New System.Drawing.Point(12, 32)
        Me.lstProfile.Name = "lstProfile"
        Me.lstProfile.Size = New System.Drawing.Size(200, 250)
        Me.lstProfile.TabIndex = 1
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.Location = New System.Drawing.Point(225, 34)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(110, 18)
        Me.lblBezeichnung.TabIndex = 2
        Me.lblBezeichnung.Text = "Bezeichnung:"
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.Location = New System.Drawing.Point(340, 32)
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.Size = New System.Drawing.Size(260, 20)
        Me.txtBezeichnung.TabIndex = 3
        '
        'lblBeschreibung
        '
        Me.lblBeschreibung.Location = New System.Drawing.Point(225, 62)
        Me.lblBeschreibung.Name = "lblBeschreibung"
        Me.lblBeschreibung.Size = New System.Drawing.Size(110, 18)
        Me.lblBeschreibung.TabIndex = 4
        Me.lblBeschreibung.Text = "Beschreibung:"
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.Location = New System.Drawing.Point(340, 60)
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.Size = New System.Drawing.Size(260, 20)
        Me.txtBeschreibung.TabIndex = 5
        '
        'chkStandard
        '
        Me.chkStandard.Location = New System.Drawing.Point(340, 88)
        Me.chkStandard.Name = "chkStandard"
        Me.chkStandard.Size = New System.Drawing.Size(260, 20)
        Me.chkStandard.TabIndex = 6
        Me.chkStandard.Text = "Standardprofil"
        '
        'chkEigene
        '
        Me.chkEigene.Location = New System.Drawing.Point(340, 114)
        Me.chkEigene.Name = "chkEigene"
        Me.chkEigene.Size = New System.Drawing.Size(280, 20)
        Me.chkEigene.TabIndex = 7
        Me.chkEigene.Text = "Nur Dokumente, für die ich verantwortlich bin"
        '
        'lblPartner
        '
        Me.lblPartner.Location = New System.Drawing.Point(225, 144)
        Me.lblPartner.Name = "lblPartner"
        Me.lblPartner.Size = New System.Drawing.Size(110, 18)
        Me.lblPartner.TabIndex = 8
        Me.lblPartner.Text = "Partner-Nr.:"
        '
        'txtPartner
        '
        Me.txtPartner.Location = New System.Drawing.Point(340, 142)
        Me.txtPartner.Name = "txtPartner"
        Me.txtPartner.Size = New System.Drawing.Size(260, 20)
        Me.txtPartner.TabIndex = 9
        '
        'lblDokumenttypen
        '
        Me.lblDokumenttypen.Location = New System.Drawing.Point(225, 172)
        Me.lblDokumenttypen.Name = "lblDokumenttypen"
        Me.lblDokumenttypen.Size = New System.Drawing.Size(110, 18)
        Me.lblDokumenttypen.TabIndex = 10
        Me.lblDokumenttypen.Text = "Dokumenttyp-Nr.:"
        '
        'txtDokumenttypen
        '
        Me.txtDokumenttypen.Location = New System.Drawing.Point(340, 170)
        Me.txtDokumenttypen.Name = "txtDokumenttypen"
        Me.txtDokumenttypen.Size = New System.Drawing.Size(260, 20)
        Me.txtDokumenttypen.TabIndex = 11
        '
        'lblHinweis
        '
        Me.lblHinweis.Location = New System.Drawing.Point(340, 194)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(280, 18)
        Me.lblHinweis.TabIndex = 12
        Me.lblHinweis.Text = "Mehrere Nummern durch Komma trennen; leer = alle."
        '
        'chkInaktive
        '
        Me.chkInaktive.Location = New System.Drawing.Point(340, 218)
        Me.chkInaktive.Name = "chkInaktive"
        Me.chkInaktive.Size = New System.Drawing.Size(260, 20)
        Me.chkInaktive.TabIndex = 13
        Me.chkInaktive.Text = "Inaktive Dokumente anzeigen"
        '
        'btnNeu
        '
        Me.btnNeu.Location = New System.Drawing.Point(12, 300)
        Me.btnNeu.Name = "btnNeu"
        Me.btnNeu.Size = New System.Drawing.Size(90, 24)
        Me.btnNeu.TabIndex = 14
        Me.btnNeu.Text = "&Neu"
        '
        'btnLoeschen
        '
        Me.btnLoeschen.Location = New System.Drawing.Point(108, 300)
        Me.btnLoeschen.Name = "btnLoeschen"
        Me.btnLoeschen.Size = New System.Drawing.Size(90, 24)
        Me.btnLoeschen.TabIndex = 15
        Me.btnLoeschen.Text = "&Löschen"
        '
        'btnSpeichern
        '
        Me.btnSpeichern.Location = New System.Drawing.Point(410, 300)
        Me.btnSpeichern.Name = "btnSpeichern"
        Me.btnSpeichern.Size = New System.Drawing.Size(90, 24)
        Me.btnSpeichern.TabIndex = 16
        Me.btnSpeichern.Text = "&Speichern"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(510, 300)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(90, 24)
        Me.btnSchliessen.TabIndex = 17
        Me.btnSchliessen.Text = "S&chliessen"
        '
        'frmProfil
        '
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(632, 336)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblProfile, Me.lstProfile, Me.lblBezeichnung, Me.txtBezeichnung, Me.lblBeschreibung, Me.txtBeschreibung, Me.chkStandard, Me.chkEigene, Me.lblPartner, Me.txtPartner, Me.lblDokumenttypen, Me.txtDokumenttypen, Me.lblHinweis, Me.chkInaktive, Me.btnNeu, Me.btnLoeschen, Me.btnSpeichern, Me.btnSchliessen})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProfil"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Profile der Trefferliste"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
