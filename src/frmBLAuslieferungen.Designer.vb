<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBLAuslieferungen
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

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuDatei As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAktualisieren As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSchliessen As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents AuslList As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuDossier As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuittungAnzeigen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuittungBearbeiten As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDrucken As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuittungDrucken As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintOK As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintNOK As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckArchiv As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDruckAbbruch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAgain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStatuszurueck As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSep5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuDatei = New System.Windows.Forms.MenuItem
        Me.mnuAktualisieren = New System.Windows.Forms.MenuItem
        Me.mnuSep1 = New System.Windows.Forms.MenuItem
        Me.mnuSchliessen = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbStatus = New System.Windows.Forms.ComboBox
        Me.AuslList = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.mnuDossier = New System.Windows.Forms.MenuItem
        Me.mnuSep2 = New System.Windows.Forms.MenuItem
        Me.mnuQuittungAnzeigen = New System.Windows.Forms.MenuItem
        Me.mnuQuittungBearbeiten = New System.Windows.Forms.MenuItem
        Me.mnuSep3 = New System.Windows.Forms.MenuItem
        Me.mnuDrucken = New System.Windows.Forms.MenuItem
        Me.mnuQuittungDrucken = New System.Windows.Forms.MenuItem
        Me.mnuPrintOK = New System.Windows.Forms.MenuItem
        Me.mnuPrintNOK = New System.Windows.Forms.MenuItem
        Me.mnuDruckArchiv = New System.Windows.Forms.MenuItem
        Me.mnuSep4 = New System.Windows.Forms.MenuItem
        Me.mnuDruckAbbruch = New System.Windows.Forms.MenuItem
        Me.mnuAgain = New System.Windows.Forms.MenuItem
        Me.mnuStatuszurueck = New System.Windows.Forms.MenuItem
        Me.mnuSep5 = New System.Windows.Forms.MenuItem
        Me.mnuDelete = New System.Windows.Forms.MenuItem
        Me.Panel1.SuspendLayout()
        CType(Me.AuslList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDatei})
        Me.mnuDatei.Index = 0
        Me.mnuDatei.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAktualisieren, Me.mnuSep1, Me.mnuSchliessen})
        Me.mnuDatei.Text = "&Aushändigungen"
        Me.mnuAktualisieren.Index = 0
        Me.mnuAktualisieren.Text = "&Aktualisieren"
        Me.mnuSep1.Index = 1
        Me.mnuSep1.Text = "-"
        Me.mnuSchliessen.Index = 2
        Me.mnuSchliessen.Text = "&Schliessen"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbStatus)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 32)
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.Text = "Status:"
        Me.cbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStatus.Location = New System.Drawing.Point(64, 5)
        Me.cbStatus.Name = "cbStatus"
        Me.cbStatus.Size = New System.Drawing.Size(220, 21)
        '
        'AuslList
        '
        Me.AuslList.AllowUpdate = False
        Me.AuslList.ContextMenu = Me.ContextMenu1
        Me.AuslList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AuslList.Name = "AuslList"
        Me.AuslList.TabIndex = 1
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDossier, Me.mnuSep2, Me.mnuQuittungAnzeigen, Me.mnuQuittungBearbeiten, Me.mnuSep3, Me.mnuDrucken, Me.mnuQuittungDrucken, Me.mnuPrintOK, Me.mnuPrintNOK, Me.mnuDruckArchiv, Me.mnuSep4, Me.mnuDruckAbbruch, Me.mnuAgain, Me.mnuStatuszurueck, Me.mnuSep5, Me.mnuDelete})
        Me.mnuDossier.Index = 0
        Me.mnuDossier.Text = "Banklagernd-&Dossier öffnen"
        Me.mnuSep2.Index = 1
        Me.mnuSep2.Text = "-"
        Me.mnuQuittungAnzeigen.Index = 2
        Me.mnuQuittungAnzeigen.Text = "Aushändigungs-Quittung &anzeigen"
        Me.mnuQuittungBearbeiten.Index = 3
        Me.mnuQuittungBearbeiten.Text = "Aushändigungs-Quittung &bearbeiten"
        Me.mnuSep3.Index = 4
        Me.mnuSep3.Text = "-"
        Me.mnuDrucken.Index = 5
        Me.mnuDrucken.Text = "Aushändigungs-Quittung und Dokumente &drucken"
        Me.mnuQuittungDrucken.Index = 6
        Me.mnuQuittungDrucken.Text = "Nur Aushändigungs-&Quittung drucken"
        Me.mnuPrintOK.Index = 7
        Me.mnuPrintOK.Text = "Ausdruck &erfolgreich"
        Me.mnuPrintNOK.Index = 8
        Me.mnuPrintNOK.Text = "Ausdruck &nicht erfolgreich"
        Me.mnuDruckArchiv.Index = 9
        Me.mnuDruckArchiv.Text = "Quittung drucken und a&rchivieren"
        Me.mnuSep4.Index = 10
        Me.mnuSep4.Text = "-"
        Me.mnuDruckAbbruch.Index = 11
        Me.mnuDruckAbbruch.Text = "Druck&auftrag abbrechen"
        Me.mnuAgain.Index = 12
        Me.mnuAgain.Text = "Dokumente neu auf&bereiten"
        Me.mnuStatuszurueck.Index = 13
        Me.mnuStatuszurueck.Text = "Aushändigungsstatus &zurücksetzen"
        Me.mnuSep5.Index = 14
        Me.mnuSep5.Text = "-"
        Me.mnuDelete.Index = 15
        Me.mnuDelete.Text = "Aushändigung &löschen"
        '
        'frmBLAuslieferungen
        '
        Me.ClientSize = New System.Drawing.Size(792, 453)
        Me.Controls.Add(Me.AuslList)
        Me.Controls.Add(Me.Panel1)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmBLAuslieferungen"
        Me.Text = "Banklagernd-Aushändigungen"
        Me.Panel1.ResumeLayout(False)
        CType(Me.AuslList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
