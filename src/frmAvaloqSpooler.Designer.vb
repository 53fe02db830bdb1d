<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvaloqSpooler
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
    Friend WithEvents lvAuftraege As System.Windows.Forms.ListView
    Friend WithEvents colDatei As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEingang As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPartner As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDokumenttyp As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnVerarbeiten As System.Windows.Forms.Button
    Friend WithEvents btnLoeschen As System.Windows.Forms.Button
    Friend WithEvents btnAktualisieren As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
    Friend WithEvents tmrSpooler As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lvAuftraege = New System.Windows.Forms.ListView
        Me.colDatei = New System.Windows.Forms.ColumnHeader
        Me.colEingang = New System.Windows.Forms.ColumnHeader
        Me.colPartner = New System.Windows.Forms.ColumnHeader
        Me.colDokumenttyp = New System.Windows.Forms.ColumnHeader
        Me.colStatus = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnVerarbeiten = New System.Windows.Forms.Button
        Me.btnLoeschen = New System.Windows.Forms.Button
        Me.btnAktualisieren = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.tmrSpooler = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvAuftraege
        '
        Me.lvAuftraege.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDatei, Me.colEingang, Me.colPartner, Me.colDokumenttyp, Me.colStatus})
        Me.lvAuftraege.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvAuftraege.FullRowSelect = True
        Me.lvAuftraege.HideSelection = False
        Me.lvAuftraege.Name = "lvAuftraege"
        Me.lvAuftraege.TabIndex = 0
        Me.lvAuftraege.View = System.Windows.Forms.View.Details
        '
        Me.colDatei.Text = "Datei"
        Me.colDatei.Width = 200
        Me.colEingang.Text = "Eingang"
        Me.colEingang.Width = 120
        Me.colPartner.Text = "Partner"
        Me.colPartner.Width = 80
        Me.colDokumenttyp.Text = "Dokumenttyp"
        Me.colDokumenttyp.Width = 80
        Me.colStatus.Text = "Status"
        Me.colStatus.Width = 260
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnVerarbeiten, Me.btnLoeschen, Me.btnAktualisieren, Me.btnSchliessen})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 40)
        Me.Panel1.TabIndex = 1
        '
        'btnVerarbeiten
        '
        Me.btnVerarbeiten.Location = New System.Drawing.Point(8, 8)
        Me.btnVerarbeiten.Name = "btnVerarbeiten"
        Me.btnVerarbeiten.Size = New System.Drawing.Size(110, 24)
        Me.btnVerarbeiten.TabIndex = 0
        Me.btnVerarbeiten.Text = "&Verarbeiten"
        '
        'btnLoeschen
        '
        Me.btnLoeschen.Location = New System.Drawing.Point(126, 8)
        Me.btnLoeschen.Name = "btnLoeschen"
        Me.btnLoeschen.Size = New System.Drawing.Size(110, 24)
        Me.btnLoeschen.TabIndex = 1
        Me.btnLoeschen.Text = "&Löschen"
        '
        'btnAktualisieren
        '
        Me.btnAktualisieren.Location = New System.Drawing.Point(244, 8)
        Me.btnAktualisieren.Name = "btnAktualisieren"
        Me.btnAktualisieren.Size = New System.Drawing.Size(110, 24)
        Me.btnAktualisieren.TabIndex = 2
        Me.btnAktualisieren.Text = "&Aktualisieren"
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(362, 8)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(110, 24)
        Me.btnSchliessen.TabIndex = 3
        Me.btnSchliessen.Text = "&Schliessen"
        '
        'tmrSpooler
        '
        Me.tmrSpooler.Interval = 5000
        '
        'frmAvaloqSpooler
        '
        Me.ClientSize = New System.Drawing.Size(760, 300)
        Me.Controls.Add(Me.lvAuftraege)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmAvaloqSpooler"
        Me.Text = "Avaloq-Spooler"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
