<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVorlagenauswahl_Serienbriefe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents TVStruktur As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TxtSearch As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MnuDokumenterstellen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuAddFavoriten As System.Windows.Forms.MenuItem
    Friend WithEvents MnuShowFavoriten As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuUnExpand As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExpand As System.Windows.Forms.MenuItem
    Friend WithEvents MenuUnexpandsel As System.Windows.Forms.MenuItem
    Friend WithEvents MnuExpandSel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlFavoriten As System.Windows.Forms.Panel
    Friend WithEvents FavoritenStruktur As System.Windows.Forms.TreeView
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents mnuNeuerOrdner As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLoeschen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUmbenennen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInfoDokumentvorlage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDokument_erstellen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuIDVBearbeitung As System.Windows.Forms.MenuItem
    Friend WithEvents MnuNeuesDokumentpaket As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDokumentpaketKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPaketverwaltung As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMAKopie As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVorlagenauswahl_Serienbriefe))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TVStruktur = New System.Windows.Forms.TreeView
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MnuDokumenterstellen = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MnuAddFavoriten = New System.Windows.Forms.MenuItem
        Me.MnuShowFavoriten = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuUnExpand = New System.Windows.Forms.MenuItem
        Me.MenuExpand = New System.Windows.Forms.MenuItem
        Me.MenuUnexpandsel = New System.Windows.Forms.MenuItem
        Me.MnuExpandSel = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtSearch = New System.Windows.Forms.TextBox
        Me.pnlFavoriten = New System.Windows.Forms.Panel
        Me.FavoritenStruktur = New System.Windows.Forms.TreeView
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu
        Me.mnuDokument_erstellen = New System.Windows.Forms.MenuItem
        Me.mnuInfoDokumentvorlage = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MnuPaketverwaltung = New System.Windows.Forms.MenuItem
        Me.MnuIDVBearbeitung = New System.Windows.Forms.MenuItem
        Me.MnuNeuesDokumentpaket = New System.Windows.Forms.MenuItem
        Me.MnuDokumentpaketKopieren = New System.Windows.Forms.MenuItem
        Me.MnuMAKopie = New System.Windows.Forms.MenuItem
        Me.mnuLoeschen = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuUmbenennen = New System.Windows.Forms.MenuItem
        Me.mnuNeuerOrdner = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand
        Me.DataSet1 = New System.Data.DataSet
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.BtnHelp = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlFavoriten.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton5, Me.ToolBarButton4, Me.ToolBarButton6, Me.ToolBarButton3})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(552, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Name = "ToolBarButton1"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton2.Visible = False
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 1
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Visible = False
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 2
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.ToolTipText = "Favoriten anzeigen"
        Me.ToolBarButton4.Visible = False
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 3
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 3
        Me.ToolBarButton3.Name = "ToolBarButton3"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        '
        'TVStruktur
        '
        Me.TVStruktur.ContextMenu = Me.ContextMenu1
        Me.TVStruktur.Dock = System.Windows.Forms.DockStyle.Left
        Me.TVStruktur.HideSelection = False
        Me.TVStruktur.ImageIndex = 0
        Me.TVStruktur.ImageList = Me.ImageList4
        Me.TVStruktur.Location = New System.Drawing.Point(0, 28)
        Me.TVStruktur.Name = "TVStruktur"
        Me.TVStruktur.SelectedImageIndex = 0
        Me.TVStruktur.Size = New System.Drawing.Size(552, 617)
        Me.TVStruktur.TabIndex = 1
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuDokumenterstellen, Me.MenuItem8, Me.MenuItem2, Me.MnuAddFavoriten, Me.MnuShowFavoriten, Me.MenuItem1, Me.MenuUnExpand, Me.MenuExpand, Me.MenuUnexpandsel, Me.MnuExpandSel, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
        '
        'MnuDokumenterstellen
        '
        Me.MnuDokumenterstellen.Index = 0
        Me.MnuDokumenterstellen.Text = "&Dokument erstellen"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "Informationen zur Dokumentvorlage"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        Me.MenuItem2.Visible = False
        '
        'MnuAddFavoriten
        '
        Me.MnuAddFavoriten.Index = 3
        Me.MnuAddFavoriten.Text = "&Vorlage zu den Favoriten hinzufügen..."
        Me.MnuAddFavoriten.Visible = False
        '
        'MnuShowFavoriten
        '
        Me.MnuShowFavoriten.Index = 4
        Me.MnuShowFavoriten.Text = "&Favoriten anzeigen"
        Me.MnuShowFavoriten.Visible = False
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "-"
        '
        'MenuUnExpand
        '
        Me.MenuUnExpand.Index = 6
        Me.MenuUnExpand.Text = "Alle Knoten Schliessen"
        '
        'MenuExpand
        '
        Me.MenuExpand.Index = 7
        Me.MenuExpand.Text = "Alle Knoten öffnen"
        '
        'MenuUnexpandsel
        '
        Me.MenuUnexpandsel.Index = 8
        Me.MenuUnexpandsel.Text = "Selektierter Knoten schliessen"
        '
        'MnuExpandSel
        '
        Me.MnuExpandSel.Index = 9
        Me.MnuExpandSel.Text = "Selektierter Knoten öffnen"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 10
        Me.MenuItem5.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 11
        Me.MenuItem6.Text = "Dokumentvorschau"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 12
        Me.MenuItem7.Text = "-"
        Me.MenuItem7.Visible = False
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList4.Images.SetKeyName(0, "")
        Me.ImageList4.Images.SetKeyName(1, "")
        Me.ImageList4.Images.SetKeyName(2, "")
        Me.ImageList4.Images.SetKeyName(3, "")
        Me.ImageList4.Images.SetKeyName(4, "")
        Me.ImageList4.Images.SetKeyName(5, "")
        Me.ImageList4.Images.SetKeyName(6, "")
        Me.ImageList4.Images.SetKeyName(7, "")
        Me.ImageList4.Images.SetKeyName(8, "")
        Me.ImageList4.Images.SetKeyName(9, "")
        Me.ImageList4.Images.SetKeyName(10, "")
        Me.ImageList4.Images.SetKeyName(11, "")
        Me.ImageList4.Images.SetKeyName(12, "")
        Me.ImageList4.Images.SetKeyName(13, "")
        Me.ImageList4.Images.SetKeyName(14, "")
        Me.ImageList4.Images.SetKeyName(15, "")
        Me.ImageList4.Images.SetKeyName(16, "")
        Me.ImageList4.Images.SetKeyName(17, "")
        Me.ImageList4.Images.SetKeyName(18, "")
        Me.ImageList4.Images.SetKeyName(19, "")
        Me.ImageList4.Images.SetKeyName(20, "")
        Me.ImageList4.Images.SetKeyName(21, "")
        Me.ImageList4.Images.SetKeyName(22, "")
        Me.ImageList4.Images.SetKeyName(23, "")
        Me.ImageList4.Images.SetKeyName(24, "")
        Me.ImageList4.Images.SetKeyName(25, "")
        Me.ImageList4.Images.SetKeyName(26, "")
        Me.ImageList4.Images.SetKeyName(27, "")
        Me.ImageList4.Images.SetKeyName(28, "")
        Me.ImageList4.Images.SetKeyName(29, "")
        Me.ImageList4.Images.SetKeyName(30, "")
        Me.ImageList4.Images.SetKeyName(31, "")
        Me.ImageList4.Images.SetKeyName(32, "")
        Me.ImageList4.Images.SetKeyName(33, "")
        Me.ImageList4.Images.SetKeyName(34, "")
        Me.ImageList4.Images.SetKeyName(35, "")
        Me.ImageList4.Images.SetKeyName(36, "")
        Me.ImageList4.Images.SetKeyName(37, "")
        Me.ImageList4.Images.SetKeyName(38, "")
        Me.ImageList4.Images.SetKeyName(39, "")
        Me.ImageList4.Images.SetKeyName(40, "")
        Me.ImageList4.Images.SetKeyName(41, "")
        Me.ImageList4.Images.SetKeyName(42, "")
        Me.ImageList4.Images.SetKeyName(43, "")
        Me.ImageList4.Images.SetKeyName(44, "")
        Me.ImageList4.Images.SetKeyName(45, "")
        Me.ImageList4.Images.SetKeyName(46, "")
        Me.ImageList4.Images.SetKeyName(47, "")
        Me.ImageList4.Images.SetKeyName(48, "")
        Me.ImageList4.Images.SetKeyName(49, "")
        Me.ImageList4.Images.SetKeyName(50, "")
        Me.ImageList4.Images.SetKeyName(51, "")
        Me.ImageList4.Images.SetKeyName(52, "")
        Me.ImageList4.Images.SetKeyName(53, "")
        Me.ImageList4.Images.SetKeyName(54, "")
        Me.ImageList4.Images.SetKeyName(55, "")
        Me.ImageList4.Images.SetKeyName(56, "")
        Me.ImageList4.Images.SetKeyName(57, "")
        Me.ImageList4.Images.SetKeyName(58, "")
        Me.ImageList4.Images.SetKeyName(59, "")
        Me.ImageList4.Images.SetKeyName(60, "")
        Me.ImageList4.Images.SetKeyName(61, "")
        Me.ImageList4.Images.SetKeyName(62, "")
        Me.ImageList4.Images.SetKeyName(63, "")
        Me.ImageList4.Images.SetKeyName(64, "")
        Me.ImageList4.Images.SetKeyName(65, "")
        Me.ImageList4.Images.SetKeyName(66, "")
        '
        'ImageList3
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'TxtSearch
        '
        Me.TxtSearch.Location = New System.Drawing.Point(56, 4)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(248, 20)
        Me.TxtSearch.TabIndex = 2
        '
        'pnlFavoriten
        '
        Me.pnlFavoriten.Controls.Add(Me.FavoritenStruktur)
        Me.pnlFavoriten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFavoriten.Location = New System.Drawing.Point(557, 28)
        Me.pnlFavoriten.Name = "pnlFavoriten"
        Me.pnlFavoriten.Size = New System.Drawing.Size(0, 617)
        Me.pnlFavoriten.TabIndex = 3
        Me.pnlFavoriten.Visible = False
        '
        'FavoritenStruktur
        '
        Me.FavoritenStruktur.AllowDrop = True
        Me.FavoritenStruktur.ContextMenu = Me.ContextMenu3
        Me.FavoritenStruktur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FavoritenStruktur.FullRowSelect = True
        Me.FavoritenStruktur.HideSelection = False
        Me.FavoritenStruktur.ImageIndex = 0
        Me.FavoritenStruktur.ImageList = Me.ImageList1
        Me.FavoritenStruktur.Location = New System.Drawing.Point(0, 0)
        Me.FavoritenStruktur.Name = "FavoritenStruktur"
        Me.FavoritenStruktur.SelectedImageIndex = 0
        Me.FavoritenStruktur.Size = New System.Drawing.Size(0, 617)
        Me.FavoritenStruktur.TabIndex = 0
        '
        'ContextMenu3
        '
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDokument_erstellen, Me.mnuInfoDokumentvorlage, Me.MenuItem3, Me.MnuPaketverwaltung, Me.mnuLoeschen, Me.MenuItem12, Me.mnuUmbenennen, Me.mnuNeuerOrdner, Me.MenuItem4, Me.MenuItem9, Me.MenuItem10})
        '
        'mnuDokument_erstellen
        '
        Me.mnuDokument_erstellen.Index = 0
        Me.mnuDokument_erstellen.Text = "&Dokument erstellen"
        '
        'mnuInfoDokumentvorlage
        '
        Me.mnuInfoDokumentvorlage.Index = 1
        Me.mnuInfoDokumentvorlage.Text = "Informationen zur Dokumentvorlage"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'MnuPaketverwaltung
        '
        Me.MnuPaketverwaltung.Index = 3
        Me.MnuPaketverwaltung.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuIDVBearbeitung, Me.MnuNeuesDokumentpaket, Me.MnuDokumentpaketKopieren, Me.MnuMAKopie})
        Me.MnuPaketverwaltung.Text = "Dokumentpaket-Verwaltung"
        '
        'MnuIDVBearbeitung
        '
        Me.MnuIDVBearbeitung.Index = 0
        Me.MnuIDVBearbeitung.Text = "&Dokumentpaket bearbeiten"
        '
        'MnuNeuesDokumentpaket
        '
        Me.MnuNeuesDokumentpaket.Index = 1
        Me.MnuNeuesDokumentpaket.Text = "&Neues Dokumentpaket erstellen"
        '
        'MnuDokumentpaketKopieren
        '
        Me.MnuDokumentpaketKopieren.Index = 2
        Me.MnuDokumentpaketKopieren.Text = "Dokumentpaket &kopieren"
        '
        'MnuMAKopie
        '
        Me.MnuMAKopie.Index = 3
        Me.MnuMAKopie.Text = "Dokument für ... kopieren"
        '
        'mnuLoeschen
        '
        Me.mnuLoeschen.Index = 4
        Me.mnuLoeschen.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.mnuLoeschen.Text = "&Löschen"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 5
        Me.MenuItem12.Text = "-"
        '
        'mnuUmbenennen
        '
        Me.mnuUmbenennen.Index = 6
        Me.mnuUmbenennen.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.mnuUmbenennen.Text = "&Umbenennen"
        '
        'mnuNeuerOrdner
        '
        Me.mnuNeuerOrdner.Index = 7
        Me.mnuNeuerOrdner.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuNeuerOrdner.Text = "Neuer Ordner"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 8
        Me.MenuItem4.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 9
        Me.MenuItem9.Text = "&Aufwärts"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 10
        Me.MenuItem10.Text = "A&bwärts"
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.DeleteCommand = Me.SqlDeleteCommand1
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "sp_dokumentfavoriten_select", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("dokumenttypnr", "dokumenttypnr"), New System.Data.Common.DataColumnMapping("bezeichnung", "bezeichnung")})})
        Me.SqlDataAdapter1.UpdateCommand = Me.SqlUpdateCommand1
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "[NewDeleteCommand]"
        Me.SqlDeleteCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlDeleteCommand1.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() { _
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_beschreibung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Original, Nothing)})
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "data source=dbhost.example;initial catalog=edoka;persist security info=False;user id=sa;workstation id=dbhost.example;packet size=4096"
        Me.SqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "[NewInsertCommand]"
        Me.SqlInsertCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlInsertCommand1.Connection = Me.SqlConnection1
        Me.SqlInsertCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() { _
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"), _
            New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 50), _
            New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1), _
            New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8), _
            New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8), _
            New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "[sp_dokumentfavoriten_select]"
        Me.SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        Me.SqlSelectCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() { _
            New System.Data.SqlClient.SqlParameter("@dokumentfavoritenstruktur", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing)})
        '
        'SqlUpdateCommand1
        '
        Me.SqlUpdateCommand1.CommandText = "[NewUpdateCommand]"
        Me.SqlUpdateCommand1.CommandType = System.Data.CommandType.StoredProcedure
        Me.SqlUpdateCommand1.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand1.Parameters.AddRange(New System.Data.SqlClient.SqlParameter() { _
            New System.Data.SqlClient.SqlParameter("@RETURN_VALUE", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.ReturnValue, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@bezeichnung", System.Data.SqlDbType.VarChar, 50, "bezeichnung"), _
            New System.Data.SqlClient.SqlParameter("@beschreibung", System.Data.SqlDbType.VarChar, 50), _
            New System.Data.SqlClient.SqlParameter("@Param1", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@aktiv", System.Data.SqlDbType.Bit, 1), _
            New System.Data.SqlClient.SqlParameter("@erstellt_am", System.Data.SqlDbType.DateTime, 8), _
            New System.Data.SqlClient.SqlParameter("@mutiert_am", System.Data.SqlDbType.DateTime, 8), _
            New System.Data.SqlClient.SqlParameter("@mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_funktionsgruppenr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_aktiv", System.Data.SqlDbType.Bit, 1), _
            New System.Data.SqlClient.SqlParameter("@Original_beschreibung", System.Data.SqlDbType.VarChar, 50), _
            New System.Data.SqlClient.SqlParameter("@Original_bezeichnung", System.Data.SqlDbType.VarChar, 50), _
            New System.Data.SqlClient.SqlParameter("@Original_erstellt_am", System.Data.SqlDbType.DateTime, 8), _
            New System.Data.SqlClient.SqlParameter("@Original_mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_mutierer", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Current, Nothing), _
            New System.Data.SqlClient.SqlParameter("@Original_mutiert_am", System.Data.SqlDbType.DateTime, 8)})
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(344, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(176, 21)
        Me.ComboBox1.TabIndex = 4
        Me.ComboBox1.Text = "ComboBox1"
        Me.ComboBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(312, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Filter:"
        Me.Label1.Visible = False
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(552, 28)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(5, 617)
        Me.Splitter2.TabIndex = 6
        Me.Splitter2.TabStop = False
        '
        'BtnHelp
        '
        Me.BtnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(528, 2)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(24, 23)
        Me.BtnHelp.TabIndex = 36
        '
        'frmVorlagenauswahl_Serienbriefe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(552, 645)
        Me.Controls.Add(Me.BtnHelp)
        Me.Controls.Add(Me.pnlFavoriten)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtSearch)
        Me.Controls.Add(Me.TVStruktur)
        Me.Controls.Add(Me.ToolBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVorlagenauswahl_Serienbriefe"
        Me.ShowInTaskbar = False
        Me.Text = "Vorlagenauswahl"
        Me.pnlFavoriten.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
