<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMetaDatenSelector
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
    Friend WithEvents cbxAllg As System.Windows.Forms.CheckBox
    Friend WithEvents cbxBerEinschr As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDokStatus As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDokWerte As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDokZuordnung As System.Windows.Forms.CheckBox
    Friend WithEvents cbxErsetzteDok As System.Windows.Forms.CheckBox
    Friend WithEvents cbxInfomeldung As System.Windows.Forms.CheckBox
    Friend WithEvents cbxNotizen As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbxAllg = New System.Windows.Forms.CheckBox
        Me.cbxBerEinschr = New System.Windows.Forms.CheckBox
        Me.cbxDokStatus = New System.Windows.Forms.CheckBox
        Me.cbxDokWerte = New System.Windows.Forms.CheckBox
        Me.cbxDokZuordnung = New System.Windows.Forms.CheckBox
        Me.cbxErsetzteDok = New System.Windows.Forms.CheckBox
        Me.cbxInfomeldung = New System.Windows.Forms.CheckBox
        Me.cbxNotizen = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbbrechen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cbxAllg
        '
        Me.cbxAllg.Text = "Allgemeine Informationen"
        Me.cbxAllg.Location = New System.Drawing.Point(16, 16)
        Me.cbxAllg.Size = New System.Drawing.Size(300, 20)
        Me.cbxAllg.Name = "cbxAllg"
        '
        'cbxBerEinschr
        '
        Me.cbxBerEinschr.Text = "Berechtigungseinschränkungen"
        Me.cbxBerEinschr.Location = New System.Drawing.Point(16, 40)
        Me.cbxBerEinschr.Size = New System.Drawing.Size(300, 20)
        Me.cbxBerEinschr.Name = "cbxBerEinschr"
        '
        'cbxDokStatus
        '
        Me.cbxDokStatus.Text = "Dokumentstatus"
        Me.cbxDokStatus.Location = New System.Drawing.Point(16, 64)
        Me.cbxDokStatus.Size = New System.Drawing.Size(300, 20)
        Me.cbxDokStatus.Name = "cbxDokStatus"
        '
        'cbxDokWerte
        '
        Me.cbxDokWerte.Text = "Dokumentwerte"
        Me.cbxDokWerte.Location = New System.Drawing.Point(16, 88)
        Me.cbxDokWerte.Size = New System.Drawing.Size(300, 20)
        Me.cbxDokWerte.Name = "cbxDokWerte"
        '
        'cbxDokZuordnung
        '
        Me.cbxDokZuordnung.Text = "Dokumentzuordnungen"
        Me.cbxDokZuordnung.Location = New System.Drawing.Point(16, 112)
        Me.cbxDokZuordnung.Size = New System.Drawing.Size(300, 20)
        Me.cbxDokZuordnung.Name = "cbxDokZuordnung"
        '
        'cbxErsetzteDok
        '
        Me.cbxErsetzteDok.Text = "Ersetzte Dokumente"
        Me.cbxErsetzteDok.Location = New System.Drawing.Point(16, 136)
        Me.cbxErsetzteDok.Size = New System.Drawing.Size(300, 20)
        Me.cbxErsetzteDok.Name = "cbxErsetzteDok"
        '
        'cbxInfomeldung
        '
        Me.cbxInfomeldung.Text = "Informationsmeldungen"
        Me.cbxInfomeldung.Location = New System.Drawing.Point(16, 160)
        Me.cbxInfomeldung.Size = New System.Drawing.Size(300, 20)
        Me.cbxInfomeldung.Name = "cbxInfomeldung"
        '
        'cbxNotizen
        '
        Me.cbxNotizen.Text = "Notizen"
        Me.cbxNotizen.Location = New System.Drawing.Point(16, 184)
        Me.cbxNotizen.Size = New System.Drawing.Size(300, 20)
        Me.cbxNotizen.Name = "cbxNotizen"
        '
        'btnOK
        '
        Me.btnOK.Text = "OK"
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(200, 220)
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.Name = "btnOK"
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.Text = "Abbrechen"
        Me.btnAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbbrechen.Location = New System.Drawing.Point(290, 220)
        Me.btnAbbrechen.Size = New System.Drawing.Size(80, 24)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        '
        'frmMetaDatenSelector
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxAllg, Me.cbxBerEinschr, Me.cbxDokStatus, Me.cbxDokWerte, Me.cbxDokZuordnung, Me.cbxErsetzteDok, Me.cbxInfomeldung, Me.cbxNotizen, Me.btnOK, Me.btnAbbrechen})
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnAbbrechen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmMetaDatenSelector"
        Me.Text = "Metadaten drucken"
        Me.ResumeLayout(False)
    End Sub

End Class
