' Lets the user pick a document template or package, either from the template tree (narrowed by a
' filter combo and a search box) or from a per-user favourites tree. The favourites tree is edited
' in place and saved through data classes and stored procedures. The pick is returned through
' Dokumentvorlage, DialogResult OK and shared globals such as Globals.DokumentPaket,
' EinzelDokument and bckdokument, all set just before the form closes. Both trees encode a node's
' kind in its image index and its key in a Tag made of a three-character prefix plus a number. An
' ItemMove flag and an On_Load guard link the event handlers.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports ElneVex.edokadb

Public Class frmVorlagenauswahl_Serienbriefe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created here only to satisfy WithEvents. Load replaces it with an instance bound to
    ''' ComboBox1, and because the field is WithEvents the SelectedValueChanged handler follows the
    ''' new instance.
    ''' </summary>
    Private WithEvents mcbfilter As New MultiComboBox
    Private todelete(50) As Integer
    Private itodelete As Integer

    Private ssort As Integer

    Private m_dokumentvorlage As Long
    Private m_profilnr As Long
    Private m_profile As DataTable
    Private m_dokumentart As String
    Private m_barcodeid As String

    ''' <summary>
    ''' While True, mcbfilter_SelectedValueChanged returns at once, so Load can set the filter combo
    ''' without each assignment reloading the template tree.
    ''' </summary>
    Private On_Load As Boolean = False

    ''' <summary>
    ''' Written by both MouseDown handlers with the click position and read back through GetNodeAt,
    ''' so the node under the cursor is selected before a context menu opens.
    ''' </summary>
    Friend selectPoint As New System.Drawing.Point

    ''' <summary>
    ''' Number of images ImageList1 held before Load appended TVStruktur's images to it. It is
    ''' passed to Load_FavoritenStruktur as the image offset for favourites.
    ''' </summary>
    Private m_iImagesOffestImagelist1 As Integer
    Private m_favoriten As Boolean
    Private m_iWindowWidth As Integer
    ''' <summary>
    ''' When True, Check_Barcode is bypassed, and Load disables ToolBarButton4 and removes the node
    ''' tagged "DP_0" from the template tree.
    ''' </summary>
    Private m_edex_Vorlagenauswahl As Boolean = False

#Region "Enums"
    ''' <summary>
    ''' Answer of DocumentAllreadyExists: Einfuegen when no matching favourite row exists, otherwise
    ''' Ueberschreiben or NichtUebreschreiben depending on the user's Yes/No reply.
    ''' </summary>
    Public Enum EnumFavoritenDokumentenAktion
        NichtUebreschreiben
        Einfuegen
        Ueberschreiben
    End Enum
#End Region

#Region "Properties"
    Public Property edex_vorlagenauswahl() As Boolean
        Get
            Return m_edex_Vorlagenauswahl
        End Get
        Set(ByVal Value As Boolean)
            m_edex_Vorlagenauswahl = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by TVStruktur_AfterSelect: True only while a node with image 68 is selected in the
    ''' template tree, False for any other selection.
    ''' </summary>
    Public Property Dokumentpaket() As Boolean
        Get
            Return m_Dokumentpaket
        End Get
        Set(ByVal Value As Boolean)
            m_Dokumentpaket = Value
        End Set
    End Property
    ''' <summary>
    ''' Output of the form: the number of the chosen document type or package. Load resets it to 0,
    ''' and within this form only the selection handlers set it, right before closing with
    ''' DialogResult OK.
    ''' </summary>
    Public Property Dokumentvorlage() As Long
        Get
            Return m_dokumentvorlage
        End Get
        Set(ByVal value As Long)
            m_dokumentvorlage = value
        End Set
    End Property
    ''' <summary>
    ''' Optional input. When non-empty, Load searches the template tree for the tag "DA_" plus this
    ''' value, selects that node and then clears the property, so the jump happens once per load.
    ''' </summary>
    Public Property Dokumentart() As String
        Get
            Return m_dokumentart
        End Get
        Set(ByVal value As String)
            m_dokumentart = value
        End Set
    End Property
    Public Property ProfilNr() As Long
        Get
            Return m_profilnr
        End Get
        Set(ByVal value As Long)
            m_profilnr = value
        End Set
    End Property
    Public Property Profile() As DataTable
        Get
            Return m_profile
        End Get
        Set(ByVal value As DataTable)
            m_profile = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this pushes toolbar button 3 and releases button 2, so one assignment before showing
    ''' the form decides whether Load opens the favourites pane or the template tree.
    ''' </summary>
    Public Property Show_Favoriten() As Boolean
        Get
            Return m_favoriten
        End Get
        Set(ByVal Value As Boolean)
            m_favoriten = Value
            'Toolbar-Favoten buttons umschalten
            ToolBar1.Buttons(3).Pushed = m_favoriten
            ToolBar1.Buttons(2).Pushed = Not m_favoriten
        End Set
    End Property

    Private m_Dokumentpaket As Boolean = False
    ''' <summary>
    ''' Check_Barcode clears this for every document type it checks; it is filled only when the
    ''' barcode dialog returns OK.
    ''' </summary>
    Public Property BarcodeID() As String
        Get
            Return m_barcodeid
        End Get
        Set(ByVal value As String)
            m_barcodeid = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Order matters here. The images are merged before any tree is filled, and the filter combo is
    ''' built while On_Load is set. ShowControls lays out the panes before they are loaded, and the
    ''' saved filter is reapplied last, so the template tree is reloaded a second time only when a
    ''' filter other than 0 was active.
    ''' </summary>
    Private Sub Vorlagenauswahl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On_Load = True
        Dim i As Integer
        Dim strMsg As String
        ' Taken before appending: image i of TVStruktur's list ends up at ImageList1 index offset
        ' + i. For example, with 10 own images, TVStruktur image 3 becomes index 13.
        m_iImagesOffestImagelist1 = ImageList1.Images.Count()
        '   Hier muss das zweite Imagelist in die Einzelteilen zerlegt werden damit ein merge passiert.
        Dim anzahl As Integer = TVStruktur.ImageList.Images.Count - 1
        For i = 0 To anzahl
            ImageList1.Images.Add(TVStruktur.ImageList.Images.Item(i).Clone())
        Next

        mcbfilter = New MultiComboBox(ComboBox1)
        mcbfilter.BeginUpdate()
        mcbfilter.DisplayColumnName = "Bezeichnung"
        mcbfilter.ValueColumnName = "Type"
        ' Rows come from Get_Filter. Bezeichnung is shown, and Type is the value later stored in
        ' Globals.Vorlagenfilter.
        mcbfilter.Fill_Data(Get_Filter(), False)
        mcbfilter.NullValueMessage() = MyMsg.Get_Meldungstext(18)
        mcbfilter.CheckNullValue() = True
        mcbfilter.BringToFront()
        ComboBox1.Visible() = True
        On_Load = False

        ' Reset so that a value set before the form was shown is not returned when the user closes
        ' without choosing.
        Dokumentvorlage = 0
        'Cursor setzen
        Cursor = Cursors.WaitCursor

        'Controls anzeigen/verstecken
        ShowControls()

        If ToolBar1.Buttons(3).Pushed = True Then
            'Favoritenstruktur laden
            FavoritenStruktur.Select()
            FavoritenStruktur.HideSelection() = False
            ' Loads the favourites tree. The Try below ignores the case where the tree is empty
            ' and Nodes.Item(0) throws.
            Load_Struktur("", True)
            Try
                FavoritenStruktur.SelectedNode() = FavoritenStruktur.Nodes.Item(0)
            Catch
            End Try
        End If

        If ToolBar1.Buttons(2).Pushed = True Then
            'Sichten ist die Vorlagenstruktur - Befehl der durch FULL-Text-Suche im Ereignis der Vorlagenstuktur ausgelöst wird!
            If Dokumentart <> "" Then
                ' A jump to a document type needs the unfiltered tree, so the filter and its saved
                ' global are reset to 0 before loading.
                mcbfilter.SelectedValue = 0
                Globals.Vorlagenfilter = 0
            End If

            Load_Struktur("", False)
            '
            TVStruktur.ContextMenu = ContextMenu1
            If Dokumentart <> "" Then
                ' Searchnode1 leaves its result in DivFnkt.found and DivFnkt.FoundNode, which are
                ' read right after. Dokumentart is cleared first, so a later reload does not jump
                ' again.
                DivFnkt.Searchnode1(TVStruktur, "DA_" & Dokumentart, 0)
                Dokumentart = ""
                If DivFnkt.found Then
                    ' Collapsing everything and then expanding only the found node's branch leaves
                    ' just the matched entry open.
                    TVStruktur.CollapseAll()
                    TVStruktur.SelectedNode = DivFnkt.FoundNode
                    TVStruktur.SelectedNode.ExpandAll()
                    TVStruktur.SelectedNode = DivFnkt.FoundNode
                    ' Falls back to the first root node if the found node could not be selected.
                    If TVStruktur.SelectedNode Is Nothing AndAlso TVStruktur.Nodes.Count > 0 Then
                        TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
                    End If
                End If
            End If
        End If

        formatForm()
        Try
            TxtSearch.Select()
        Catch
        End Try
        On_Load = True
        ' Restores the filter that mcbfilter_SelectedValueChanged saved during an earlier use of
        ' the form. On_Load keeps this assignment from reloading, so the reload below runs
        ' explicitly and only when the filter is not 0.
        mcbfilter.SelectedValue = Globals.Vorlagenfilter
        If Globals.Vorlagenfilter <> 0 Then
            Load_Struktur(TxtSearch.Text, False)
            '
            If TVStruktur.Nodes.Count > 0 Then
                TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
            End If
        End If
        mcbfilter.EndUpdate()
        On_Load = False
        strMsg = "- CTRL+N: Neuer Ordner erstellen" & vbNewLine & _
            "- CTRL+UP: Aktueller Eintrag nach oben verschieben" & vbNewLine & _
            "- CTRL+Down: Aktueller Eintrag nach untern verschieben" & vbNewLine & _
            "- Enter: Ordner önnen/Schliessen bzw. Dokument/Dokumentpaket erstellen" & vbNewLine & _
            "- Del: Eintrag löschen" & vbNewLine & _
            "- Up: Selektion nach oben verschieben" & vbNewLine & _
            "- Down: Selektion nach unten Vershcieben"
        Cursor = Cursors.Default
        ' In edex mode, the node with tag "DP_0" is removed from the already loaded template tree,
        ' and the toolbar button is disabled.
        If edex_vorlagenauswahl = True Then
            ToolBarButton4.Enabled = False
            DivFnkt.Searchnode(TVStruktur, "DP_0", 0)
            If DivFnkt.found = True Then
                DivFnkt.FoundNode.Remove()
            End If
        End If
    End Sub

    Private Sub frmVorlagenauswahl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' Only re-applies the window width; ShowControls must already have set the pane visibility
    ''' that formatForm reads.
    ''' </summary>
    Private Sub ResizeForm()
        formatForm()
    End Sub

    ''' <summary>
    ''' Buttons are identified by position: 0 closes, 2 toggles the template tree, 3 toggles the
    ''' favourites, and 5 reloads the template tree with the current search text. Any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim warGedrueckt As Boolean
        Try

            Select Case ToolBar1.Buttons.IndexOf(e.Button)
                Case 0
                    Close()

                Case 3
                    'Favoriten ein-ausblenden
                    If ToolBar1.Buttons(3).Pushed = True Then
                        warGedrueckt = True
                    Else : warGedrueckt = False
                    End If
                    ' Pushed is toggled by hand here. warGedrueckt holds the state from before the
                    ' toggle, so the favourites are reloaded only when the pane is being switched on.
                    ToolBar1.Buttons.Item(3).Pushed = Not ToolBar1.Buttons.Item(3).Pushed
                    ShowControls()
                    If warGedrueckt = False Then
                        Load_Struktur("", True)
                    End If
                    If FavoritenStruktur.Nodes.Count > 0 Then
                        FavoritenStruktur.SelectedNode = FavoritenStruktur.Nodes.Item(0)
                    End If
                    ResizeForm()

                Case 2
                    'Vorlagenstruktur ein-ausblenden
                    If ToolBar1.Buttons(2).Pushed = True Then
                        warGedrueckt = True
                    Else : warGedrueckt = False
                    End If
                    ' As with button 3, the template tree is loaded only when it is being switched
                    ' on; hiding it leaves its nodes as they are.
                    ToolBar1.Buttons.Item(2).Pushed = Not ToolBar1.Buttons.Item(2).Pushed
                    ShowControls()
                    TxtSearch.Select()
                    If warGedrueckt = False Then
                        'Sichten ist die Vorlagenstruktur - Befehl der durch FULL-Text-Suche im Ereignis der Vorlagenstuktur ausgelöst wird!
                        Load_Struktur("", False)
                    End If
                    TVStruktur.ContextMenu = ContextMenu1
                    If TVStruktur.Nodes.Count > 0 Then
                        TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
                    End If
                    ResizeForm()

                Case 5 'Refresh

                    ' Refresh keeps the current search text, so a filtered search result is
                    ' rebuilt rather than reset.
                    Load_Struktur(TxtSearch.Text, False)
                    TVStruktur.ContextMenu = ContextMenu1
                    If TVStruktur.Nodes.Count > 0 Then
                        TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
                    End If
            End Select


        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Update_Menu enables this menu entry, and with it Ctrl+N, only while a folder node (image 1
    ''' or 68) is selected. Both branches below use the selected node, so the new folder always
    ''' becomes its child. The tree node is created before its database row and carries the tag
    ''' "tmp" until Insert returns a number.
    ''' </summary>
    Private Sub mnuNeuerOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNeuerOrdner.Click
        'Neuen Favoritenordner einfügen
        Dim node As TreeNode
        Dim neodenode As TreeNode
        Dim strOrdnername As String
        Dim upTempParentid As Integer
        strOrdnername = InputBox("Neuer Ordnername", "Neuer Favoritenordner hinzufügen")

        'Abbruch wenn leer
        If strOrdnername = "" Then
            ' InputBox returns an empty string both on Cancel and on empty input, so both end here
            ' without any change.
            Exit Sub
        End If


        If Not FavoritenStruktur.SelectedNode.ImageIndex() = 1 And Not FavoritenStruktur.SelectedNode.ImageIndex() = 68 Then
            node = FavoritenStruktur.SelectedNode()
            upTempParentid = CType(TagValue(FavoritenStruktur.SelectedNode.Parent.Tag), Integer)
        Else
            upTempParentid = CType(TagValue(FavoritenStruktur.SelectedNode.Tag), Integer)
            node = FavoritenStruktur.SelectedNode()
        End If

        neodenode = node.Nodes.Add(strOrdnername)
        ' The new folder copies the parent's icons, so a folder created inside an image-68 node is
        ' itself shown with image 68.
        neodenode.ImageIndex() = node.ImageIndex()
        neodenode.SelectedImageIndex = node.SelectedImageIndex()
        'Tag
        neodenode.Tag = "tmp"

        Dim itemp As Integer
        Dim oedexfav As New clsEDEX_Favoriten

        oedexfav.cpMainConnectionProvider = conn
        oedexfav.sBezeichnung = strOrdnername
        oedexfav.bAktiv = True
        oedexfav.daErstellt_am = Now()
        oedexfav.daMutiert_am = Now()
        oedexfav.iMandantnr = MandantNr
        oedexfav.iMitarbeiternr = MitarbeiterNr
        oedexfav.iMutierer = MitarbeiterNr
        ' The parent id is the selected node's number, which is the folder the new node was just
        ' added to.
        oedexfav.iParentid = CType(TagValue(FavoritenStruktur.SelectedNode.Tag), Integer)
        ' Nodes.Add appends at the end, so the sort value is the new node's position, e.g. 2 for a
        ' third child.
        oedexfav.iSort = neodenode.Index
        oedexfav.iSprache = Globals.Sprache
        'Imageindex und selected image index muss in die Db gespeichert werden!
        If Not FavoritenStruktur.SelectedNode.ImageIndex() = 68 Then
            oedexfav.iImageindex = neodenode.ImageIndex()
            oedexfav.iImageindexopen = neodenode.SelectedImageIndex
        Else
            ' Under an image-68 node the displayed index is stored minus 8, so 68 is saved as 60.
            ' Dragdrop_insert uses the same shift the other way, showing dropped entries 8 above
            ' their stored index.
            oedexfav.iImageindex = neodenode.ImageIndex() - 8
            oedexfav.iImageindexopen = neodenode.SelectedImageIndex - 8
        End If

        oedexfav.bDp = 0
        oedexfav.bStddp = 0
        oedexfav.iDtnr_dpnr = 0
        ' Marks the row as a folder; entries created by drag and drop are saved with 0.
        oedexfav.bStrukturelement = 1

        'Der gerade erstelle Ordner kann auch ein Dokumentpaket sein, 
        If node.ImageIndex = 68 Then
            ' bDp is set only when the folder is created under an image-68 node.
            oedexfav.bDp = True

        End If

        ' The connection is opened before the Try and closed in Finally, whether Insert succeeds
        ' or not.
        conn.OpenConnection()

        Try
            ' Str puts a leading space before a non-negative number, which LTrim removes: 15
            ' becomes " 15" and then "15". If Insert throws, the error is shown and the node keeps
            ' the tag "tmp".
            oedexfav.Insert()
            'Als Tag muss wiederum ein Wert für die Definition des Nodes eingetragen werden.
            neodenode.Tag = TagArt(node.Tag) & LTrim(Str(oedexfav.iNreintrag.Value))
            ' Präfix des Eltern-Tags (z.B. DP_) + die eigentliche NrEintrag aus der DB
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            '
            conn.CloseConnection(True)
            oedexfav.Dispose()
        End Try
        node.ExpandAll()


    End Sub

    ''' <summary>
    ''' The tree is hidden while it collapses. The Visible reset sits outside the Try, so the tree
    ''' reappears even when the call throws.
    ''' </summary>
    Private Sub MenuUnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnExpand.Click
        Try
            TVStruktur.Visible = False
            TVStruktur.CollapseAll()
        Catch
        End Try
        TVStruktur.Visible = True
    End Sub

    Private Sub MenuExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuExpand.Click
        Try
            TVStruktur.Visible = False
            TVStruktur.ExpandAll()
        Catch
        End Try
        TVStruktur.Visible = True
    End Sub

    Private Sub MenuUnexpandsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnexpandsel.Click
        Try
            TVStruktur.Visible = False
            ' With no selected node, Collapse throws and the exception is swallowed; the tree is
            ' still made visible again afterwards.
            TVStruktur.SelectedNode.Collapse()
        Catch
        End Try
        TVStruktur.Visible = True
    End Sub

    Private Sub MnuExpandSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuExpandSel.Click
        Try
            TVStruktur.Visible = False
            TVStruktur.SelectedNode.Expand()
        Catch
        End Try
        TVStruktur.Visible = True
    End Sub

    ''' <summary>
    ''' Hands the selected template's number (the Tag without its prefix) and its text to
    ''' frmFavoritenZuordnung, then waits for the dialog.
    ''' </summary>
    Private Sub MnuAddFavoriten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddFavoriten.Click
        Dim frmFav As New frmFavoritenZuordnung
        frmFav.Dokumenttypnr = CType(TagValue(TVStruktur.SelectedNode.Tag), Long)
        frmFav.TextBox1.Text = TVStruktur.SelectedNode.Text
        frmFav.ShowDialog()
    End Sub

    Private Sub MnuFavoritentfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '
        Dim myfav As New clsDokumentfavoriten
        Dim myscheme As New clsMyKey_Tabelle

        myscheme.cpMainConnectionProvider = conn
        myfav.iDokumenttypnr = CType(TagValue(TVStruktur.SelectedNode.Tag), Integer)
        myfav.bAktiv = False
        myfav.daMutiert_am = Now()
        myfav.iMutierer = MitarbeiterNr
        myfav.Update()
        conn.CloseConnection(True)
        myfav.Dispose()
        myscheme.Dispose()
        Dim ret As Long
    End Sub

    ''' <summary>
    ''' Also handles double click, and Enter through TVStruktur_KeyDown. Only DT_ and DP_ nodes are
    ''' accepted. Image 62 is taken as a document package and skips the barcode check. Other nodes
    ''' are document types that must pass Check_Barcode before the form closes with OK.
    ''' </summary>
    Private Sub MnuDokumenterstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokumenterstellen.Click, TVStruktur.DoubleClick
        If TagArt(TVStruktur.SelectedNode.Tag) <> "DT_" And TagArt(TVStruktur.SelectedNode.Tag) <> "DP_" Then Exit Sub
        If TVStruktur.SelectedNode.ImageIndex = 62 Then
            'Die Vorlage ist ein Dokumentpaket. Es kann kein Dokumentpaket in ein Dokumentpaket eingelesen werden!
            Dokumentvorlage = CType(TagValue(TVStruktur.SelectedNode.Tag), Long)
            'Dokumentvorlage ist ein DP
            bckdokument = False
            EinzelDokument = False
            'Zuerst muss das Dokumentpaket gewählt werden
            Globals.DokumentPaket = True
            ' Individuelles_Dokumentpaket stays False here; only DokumentErstellen sets it True,
            ' for image-69 favourites.
            Individuelles_Dokumentpaket = False
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' Dokumentvorlage must be set before Check_Barcode, which loads the document type by
            ' this number.
            Dokumentvorlage = CType(TagValue(TVStruktur.SelectedNode.Tag), Long)
            bckdokument = False
            EinzelDokument = False
            Globals.DokumentPaket = False
            'Barcodebehandlung
            'Es wird hier geprüft ob das Dokument aufgrund des Doktyps ein Barcodeblatt benötigt
            If Not Check_Barcode() Then
                Exit Sub
            End If
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The node text is changed before the database. RenameNodeFavoritenstruktur skips the update
    ''' when the tag number is 0.
    ''' </summary>
    Private Sub mnuUmbenennen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUmbenennen.Click
        Dim newname As String
        'Favoritenordner umbenennen
        newname = InputBox("Neuer Name:", "")

        'Abbruch wenn leer
        If newname = "" Then
            Exit Sub
        End If
        FavoritenStruktur.SelectedNode.Text = newname

        'dann die DB updaten
        RenameNodeFavoritenstruktur(CType(TagValue(FavoritenStruktur.SelectedNode.Tag), Integer), FavoritenStruktur.SelectedNode.Text)
    End Sub
    ''' <summary>
    ''' Deletes the database rows of every descendant of pn, each child before its own children,
    ''' without removing any tree node. pn itself is not deleted here, which is why
    ''' mnuLoeschen_Click calls DelNode on it afterwards.
    ''' </summary>
    Sub DeleteNodes(ByVal pn As TreeNode)
        Dim tn As TreeNode
        Dim ret As Integer

        For Each tn In pn.Nodes
            DelNode(tn)
            '
            ' If the node has child nodes, handle them recursively.
            If tn.GetNodeCount(False) > 0 Then
                DeleteNodes(tn)
            End If
            '
        Next
    End Sub

    ''' <summary>
    ''' For image-69 nodes, the package row is kept: SelectOne reloads it and it is only set
    ''' inactive. For all other nodes, the favourites row is deleted by its number.
    ''' </summary>
    Private Sub DelNode(ByVal tn As TreeNode)
        If tn.ImageIndex = 69 Then
            Dim mydp As New clsEdex_dokumentpaket
            mydp.cpMainConnectionProvider = conn
            mydp.iDokumentpaketnr = CType(TagValue(tn.Tag), Integer)
            conn.OpenConnection()
            mydp.SelectOne()
            mydp.bAktiv = False
            mydp.Update()
            conn.CloseConnection(True)
            mydp.Dispose()
        Else
            Dim myedexfav As New clsEDEX_Favoriten
            myedexfav.cpMainConnectionProvider = conn
            myedexfav.iNreintrag = CType(TagValue(tn.Tag), Integer)
            conn.OpenConnection()
            myedexfav.Delete()
            conn.CloseConnection(True)
            myedexfav.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The root node (no parent) cannot be deleted. The confirmation text depends on the node kind:
    ''' 403 for entries, 402 for image-1 folders and 401 for image-68 nodes. Rows of the descendants
    ''' are removed first via DeleteNodes, then the node's own row, and only then the tree node.
    ''' </summary>
    Private Sub mnuLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoeschen.Click
        Dim upNode As TreeNode
        Dim Res As MsgBoxResult
        upNode = FavoritenStruktur.SelectedNode()
        'Favoritenordner löschen
        If upNode.Parent Is Nothing Then
            MyMsg.show_standardmessage(400, MsgBoxStyle.Information)
            '
            Exit Sub
        End If

        If Not upNode.ImageIndex = 1 And Not upNode.ImageIndex = 68 Then
            'Dokument aus Favoritenordner löschen. 
            'Es wird ja lediglich das Dokument aus dem Fav-Ordner entfernt.

            Res = MyMsg.show_MessageYesNo_ReplaceText(403, upNode.Text, "")
        Else
            If upNode.ImageIndex = 1 Then
                Res = MyMsg.show_MessageYesNo_ReplaceText(402, upNode.Text, "")
            Else
                Res = MyMsg.show_MessageYesNo_ReplaceText(401, upNode.Text, "")
            End If
        End If
        If Res = MsgBoxResult.No Then
            Exit Sub
        End If
        'löschen
        'die geänderten node items aus der db entfernen

        DeleteNodes(FavoritenStruktur.SelectedNode)
        DelNode(upNode)
        upNode.Remove()


    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim ntemp As Integer

        Dim bfound As Boolean = False

        ' The result of DivFnkt.leererstellung(3, ntemp) is passed on unchanged as the third
        ' argument of show_officevorlage. ContextMenu1_Popup enables this item only for DT_ nodes.
        ntemp = CType(TagValue((TVStruktur.SelectedNode.Tag)), Integer)
        If DivFnkt.leererstellung(3, ntemp) Then
            bfound = True
        Else
            bfound = False
        End If
        DivFnkt.show_officevorlage(CStr(ntemp), Me, bfound)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        ' Shows package information for image 62 and document-type information otherwise, keyed by
        ' the tag number. The empty Catch hides errors, and Finally disposes the dialog in every
        ' case.
        If TagArt(CType((TVStruktur.SelectedNode.Tag), String)) <> "DT_" And TagArt(CType((TVStruktur.SelectedNode.Tag), String)) <> "DP_" Then Exit Sub
        If TVStruktur.SelectedNode.ImageIndex = 62 Then
            'dokumentpaket
            Dim dokumentpaketinfo As New frmDokumentpaketInfo
            Try
                dokumentpaketinfo.Key = CType(TagValue((TVStruktur.SelectedNode.Tag)), Integer)
                dokumentpaketinfo.Titel = TVStruktur.SelectedNode.Text
                dokumentpaketinfo.ShowDialog()
                dokumentpaketinfo.Dispose()
            Catch
            Finally
                dokumentpaketinfo.Dispose()
            End Try

        Else
            Dim dokumenttyp As New frmDokumenttypInfo
            Try
                dokumenttyp.Key = CType((TagValue((TVStruktur.SelectedNode.Tag))), Integer)
                dokumenttyp.Text = dokumenttyp.Text & TVStruktur.SelectedNode.Text

                dokumenttyp.ShowDialog()
            Catch
            Finally
                dokumenttyp.Dispose()
            End Try
        End If
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' Enables MenuItem6 only when the selected template node carries the DT_ prefix.
        If TagArt((CType((TVStruktur.SelectedNode.Tag), String))) <> "DT_" Then
            MenuItem6.Enabled = False
        Else
            MenuItem6.Enabled = True
        End If
    End Sub

    Private Sub MnuShowFavoriten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShowFavoriten.Click
        ' Shows the panel and reloads the favourites without touching button 3. ShowControls sets
        ' the panel's visibility from that button again on its next call.
        pnlFavoriten.Visible = True
        Load_Struktur("", True)
    End Sub

    Private Sub mnuDokument_erstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDokument_erstellen.Click
        DokumentErstellen()
    End Sub

    Private Sub mnuInfoDokumentvorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoDokumentvorlage.Click
        ' Image 68 and above use the package dialog: image 70 entries are resolved to their
        ' package number through Get_dtnr_dpnr, while others pass the tag number directly. Below
        ' 68, the entry is resolved to its document type through the same lookup.
        If Not FavoritenStruktur.SelectedNode.ImageIndex < 68 Then
            Dim dokumentpaketinfo As New frmDokumentpaketInfo
            Try
                If FavoritenStruktur.SelectedNode.ImageIndex = 70 Then
                    dokumentpaketinfo.Key = Get_dtnr_dpnr(CType((TagValue((FavoritenStruktur.SelectedNode.Tag))), Integer))
                Else
                    dokumentpaketinfo.Key = CType((TagValue((FavoritenStruktur.SelectedNode.Tag))), Integer)
                End If
                dokumentpaketinfo.Titel = FavoritenStruktur.SelectedNode.Text
                dokumentpaketinfo.ShowDialog()
                dokumentpaketinfo.Dispose()
            Catch
            Finally
                dokumentpaketinfo.Dispose()
            End Try
        Else
            Dim dokumenttyp As New frmDokumenttypInfo
            Try
                dokumenttyp.Key = Get_dtnr_dpnr(CType((TagValue((FavoritenStruktur.SelectedNode.Tag))), Integer))
                dokumenttyp.Text = dokumenttyp.Text & FavoritenStruktur.SelectedNode.Text

                dokumenttyp.ShowDialog()
            Catch
            Finally
                dokumenttyp.Dispose()
            End Try
        End If

    End Sub

    Private Sub TVStruktur_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TVStruktur.AfterSelect
        Dokumentpaket = False
        If TVStruktur.SelectedNode.ImageIndex = 68 Then
            Dokumentpaket = True
        End If

    End Sub

    Private Sub TVStruktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TVStruktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same selection logic as the menu entry and double click.
            MnuDokumenterstellen_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selects the node under the mouse so a right-click menu acts on it. The menu is then
    ''' relabelled: below image 60 as a document, otherwise as a package. Both items are enabled
    ''' only for leaf nodes. A click on empty space sets no node, the next access throws, and the
    ''' swallowed exception leaves the menu unchanged.
    ''' </summary>
    Private Sub TVStruktur_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TVStruktur.MouseDown
        Try
            With e

                selectPoint.Y = .Y

                selectPoint.X = .X
                ' Re-enables dropping on the favourites, which Dragdrop_insert turns off after
                ' each insert.
                FavoritenStruktur.AllowDrop = True
                'Cursor setzen
                Try
                    TVStruktur.SelectedNode = TVStruktur.GetNodeAt(selectPoint)
                Catch
                End Try

                If TVStruktur.SelectedNode.ImageIndex < 60 Then
                    MnuDokumenterstellen.Text() = "Dokument erstellen"
                    MenuItem8.Text() = "Informationen zur Dokumentvorlage"
                Else
                    MnuDokumenterstellen.Text() = "Dokumentpaket auswählen"
                    MenuItem8.Text() = "Informationen zum Dokumentpaket"

                End If
                If TVStruktur.SelectedNode.GetNodeCount(False) < 1 Then
                    MnuDokumenterstellen.Enabled() = True
                    MenuItem8.Enabled() = True
                Else
                    MnuDokumenterstellen.Enabled() = False
                    MenuItem8.Enabled() = False
                End If


            End With
        Catch
        End Try
    End Sub

    Private Const DP_Imagepos As Integer = 8
    ''' <summary>
    ''' False when a drag starts in the template tree, so the drop inserts a new favourite. True
    ''' when it starts in the favourites, so the drop moves the node. Favoritenstruktur_DragDrop
    ''' branches on this flag.
    ''' </summary>
    Dim ItemMove As Boolean = False

    Private Sub TVStruktur_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TVStruktur.ItemDrag
        ItemMove = False
        ' ItemMove=false entspricht beim  FavoritenStruktur_DragDrop dem Einfügen aus der Vorlagenstruktur

        If e.Button = MouseButtons.Left Then
            ' Only DT_ and DP_ nodes start a copy drag; any other node starts a drag with effect
            ' None. The selected node is the one TVStruktur_MouseDown placed under the cursor.
            Select Case TagArt(CType(TVStruktur.SelectedNode.Tag, String))
                Case "DT_" 'Dokumenttyp-Vorlage
                    'FavoritenStruktur = Copy 
                    TVStruktur.DoDragDrop(e.Item, DragDropEffects.Copy)

                Case "DP_" 'Dokumenpaket
                    'FavoritenStruktur = Copy
                    TVStruktur.DoDragDrop(e.Item, DragDropEffects.Copy)
                Case Else
                    TVStruktur.DoDragDrop(e.Item, DragDropEffects.None)
            End Select
        End If
    End Sub

    Private Sub FavoritenStruktur_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles FavoritenStruktur.BeforeSelect

        Try

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Selects the node under the click and refreshes the context menu for it, so the mouse and
    ''' keyboard shortcuts follow the same enabling rules.
    ''' </summary>
    Private Sub FavoritenStruktur_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoritenStruktur.MouseDown
        With e
            selectPoint.Y = .Y
            selectPoint.X = .X
        End With
        Try
            'Selektion des Selected Nodes 
            FavoritenStruktur.SelectedNode = FavoritenStruktur.GetNodeAt(selectPoint)
        Catch
        End Try

        'Menu - Mit Right Click das Menu einstellen
        Update_Menu()
    End Sub

    ''' <summary>
    ''' Case order matters. Images 1 and 68 are tested before the ranges, so 68 gets folder rights
    ''' although it is above 60. Then 61 to 67 and 69 upward count as packages, 2 to 60 as document
    ''' types, and anything else disables everything. For example, image 69 falls into Case Is &gt;
    ''' 60. With no selection all items are disabled, and the labels stay as they were.
    ''' </summary>
    Private Sub Update_Menu()
        If Not FavoritenStruktur.SelectedNode Is Nothing Then
            Select Case FavoritenStruktur.SelectedNode.ImageIndex
                Case 1 'Favoritenstruktur
                    mnuUmbenennen.Enabled = True
                    mnuNeuerOrdner.Enabled = True
                    mnuLoeschen.Enabled = True
                    mnuInfoDokumentvorlage.Enabled = False
                    mnuDokument_erstellen.Enabled = False
                    mnuDokument_erstellen.Text = "Dokument erstellen"
                    mnuInfoDokumentvorlage.Text = "Informationen zur Dokumentvorlage"
                Case 68
                    mnuUmbenennen.Enabled = True
                    mnuNeuerOrdner.Enabled = True
                    mnuLoeschen.Enabled = True
                    mnuInfoDokumentvorlage.Enabled = False
                    mnuDokument_erstellen.Enabled = False
                    mnuDokument_erstellen.Text = "Dokumentpaket erstellen"
                    mnuInfoDokumentvorlage.Text = "Informationen zum Dokumentpaket"

                Case Is > 60 'Dokumentpakete
                    mnuUmbenennen.Enabled = False
                    mnuNeuerOrdner.Enabled = False
                    mnuLoeschen.Enabled = True
                    mnuInfoDokumentvorlage.Enabled = True
                    mnuDokument_erstellen.Enabled = True
                    mnuDokument_erstellen.Enabled = True
                    mnuDokument_erstellen.Text = "Dokumentpaket auswählen"
                    mnuInfoDokumentvorlage.Text = "Informationen zum Dokumentpaket"

                Case Is > 1 'Dokumenttyp
                    mnuUmbenennen.Enabled = False
                    mnuNeuerOrdner.Enabled = False
                    mnuLoeschen.Enabled = True
                    mnuInfoDokumentvorlage.Enabled = True
                    mnuDokument_erstellen.Enabled = True
                    mnuDokument_erstellen.Text = "Dokument erstellen"
                    mnuInfoDokumentvorlage.Text = "Informationen zur Dokumentvorlage"

                Case Else
                    mnuUmbenennen.Enabled = False
                    mnuNeuerOrdner.Enabled = False
                    mnuLoeschen.Enabled = False
                    mnuInfoDokumentvorlage.Enabled = False
                    mnuDokument_erstellen.Enabled = False
                    mnuDokument_erstellen.Text = "Dokument erstellen"
                    mnuInfoDokumentvorlage.Text = "Informationen zur Dokumentvorlage"
            End Select
        Else
            mnuUmbenennen.Enabled = False
            mnuNeuerOrdner.Enabled = False
            mnuLoeschen.Enabled = False
            mnuInfoDokumentvorlage.Enabled = False
            mnuDokument_erstellen.Enabled = False
        End If
    End Sub
    Private Sub FavoritenStruktur_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FavoritenStruktur.DoubleClick
        DokumentErstellen()
    End Sub

    Private Sub FavoritenStruktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FavoritenStruktur.KeyDown
        ' Ctrl combinations are checked first. Unmodified keys are handled only when no Ctrl, Alt
        ' or Shift is held. Ctrl+N, F2 and Delete call their menu handlers only while the matching
        ' item is enabled.
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.N
                    If mnuNeuerOrdner.Enabled = True Then
                        mnuNeuerOrdner_Click(sender, e)
                    End If
                Case Keys.Up
                    MoveNode(1)
                Case Keys.Down
                    MoveNode(2)
            End Select
        End If

        If e.Control = False And e.Alt = False And e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter on a folder (image 1 or 68) toggles it open or closed. On other nodes
                    ' it creates the document, if Update_Menu left that item enabled.
                    If FavoritenStruktur.SelectedNode.ImageIndex = 1 Or FavoritenStruktur.SelectedNode.ImageIndex = 68 Then
                        If FavoritenStruktur.SelectedNode.IsExpanded Then
                            FavoritenStruktur.SelectedNode.Collapse()
                        Else
                            FavoritenStruktur.SelectedNode.Expand()
                        End If
                    Else
                        If mnuDokument_erstellen.Enabled Then
                            DokumentErstellen()
                        End If
                    End If


                Case Keys.F2
                    If mnuUmbenennen.Enabled = True Then
                        mnuUmbenennen_Click(sender, e)
                    End If
                Case Keys.Delete
                    If mnuLoeschen.Enabled = True Then
                        mnuLoeschen_Click(sender, e)
                    End If
                Case Keys.Up
                    Update_Menu()
                Case Keys.Down
                    Update_Menu()
            End Select
        End If

    End Sub

    Private Sub TxtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reloads the template tree with the search text and selects its first node. An
            ' empty result makes Item(0) throw, which is ignored.
            Load_Struktur(TxtSearch.Text, False)
            Try
                TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills one tree under a wait cursor: either the favourites tree (cleared, loaded, root
    ''' created if missing) or the template tree with Searchstring. Errors are shown in a message
    ''' box, and the cursor is reset after the Try in every case.
    ''' </summary>
    Private Sub Load_Struktur(ByVal Searchstring As String, ByVal favoriten As Boolean)
        Try
            'Cursor setzen
            Cursor = Cursors.WaitCursor

            Dim DokSer As New ElneVex.edokaDB.clsMyDokumentart
            'imagesOffset ist eine Integer-Variable die mitgibt um wievieles die Imageindex höher sind.
            'Dies entspricht der Anzahl der Images in der Imagelist!

            If favoriten = True Then

                FavoritenStruktur.BeginUpdate()
                FavoritenStruktur.Nodes.Clear()

                DokSer.Load_FavoritenStruktur(FavoritenStruktur, Searchstring, True, m_iImagesOffestImagelist1)
                ' With an empty search, an empty tree means no root row exists yet.
                ' RootNodesFavoritenStrukturExist inserts one and returns False, and the tree is
                ' then loaded a second time to show it.
                If Searchstring = "" Then
                    If Not RootNodesFavoritenStrukturExist("Favoriten") Then
                        'Nach dem Erstellen des root-Node muss nochmals geladen werden!
                        DokSer.Load_FavoritenStruktur(FavoritenStruktur, Searchstring, True, m_iImagesOffestImagelist1)
                    End If
                End If

                ' Expects at least two root nodes; with fewer, Item(1) throws and control passes
                ' to the Catch.
                FavoritenStruktur.Nodes.Item(0).Expand()
                FavoritenStruktur.Nodes.Item(1).Expand()

                FavoritenStruktur.EndUpdate()
                'nullten element selektieren
                'Das nullte Element der Favoritenstruktur ist jeweils der Favoriten Knoten
                If FavoritenStruktur.Nodes.Count > 0 Then
                    FavoritenStruktur.SelectedNode = FavoritenStruktur.Nodes.Item(0)
                End If
                'refresh damit das erste Element selektiert wird
                FavoritenStruktur.Refresh()
                FavoritenStruktur.SelectedNode.Checked = True
            Else
                TVStruktur.BeginUpdate()
                DokSer.Load_Neue_Dokumente(TVStruktur, Searchstring, False, 9)
                ' The template tree is fully expanded after each load. Filling and expanding
                ' happen between BeginUpdate and EndUpdate, so the tree repaints once.
                TVStruktur.ExpandAll()
                TVStruktur.EndUpdate()

                If TVStruktur.Nodes.Count > 0 Then
                    TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
                    'refresh damit das erste Element selektiert wird
                    TVStruktur.Refresh()
                    TVStruktur.SelectedNode.Checked = True
                End If
            End If
            DokSer.Dispose()
        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

        'Cursor setzen
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Reads the row first so columns not set here keep their stored values, then overwrites the
    ''' name, language, client, modifier and change date. Number 0 skips the update entirely.
    ''' </summary>
    Private Sub RenameNodeFavoritenstruktur(ByVal dokumentfavoritennr As Integer, ByVal NodeText As String)
        If dokumentfavoritennr <> 0 Then
            Dim edexFav As New clsEDEX_Favoriten
            edexFav.cpMainConnectionProvider = conn
            conn.OpenConnection()
            edexFav.iNreintrag = dokumentfavoritennr
            edexFav.SelectOne()
            edexFav.daMutiert_am = Now()
            edexFav.iMutierer = MitarbeiterNr
            edexFav.sBezeichnung = NodeText
            edexFav.bAktiv = True
            edexFav.iSprache = Globals.Sprache
            edexFav.iMandantnr = Globals.MandantNr
            edexFav.Update()
            conn.CloseConnection(True)
        End If
    End Sub

    ''' <summary>
    ''' Runs SP_Favorit_bereits_vorhanden for the given strukturnr and doktypnr. If it returns any
    ''' row, message 23 asks whether to overwrite; with no rows the answer is Einfuegen without a
    ''' prompt. Errors are rethrown with the procedure name prepended.
    ''' </summary>
    Private Function DocumentAllreadyExists(ByVal strukturnr As Integer, ByVal doktypnr As Integer) As EnumFavoritenDokumentenAktion
        Dim Res As EnumFavoritenDokumentenAktion
        Dim cmd As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        'a) NichtÜberschreiben
        'b) Einfügen
        'c) Überschreiben
        Res = EnumFavoritenDokumentenAktion.Einfuegen

        Try
            cmd.CommandText = "dbo.SP_Favorit_bereits_vorhanden"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn.scoDBConnection
            cmd.Parameters.Add(New SqlClient.SqlParameter("@strukturnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, strukturnr))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@doktypnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, doktypnr))
            da.Fill(dt)
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
        If dt.Rows.Count > 0 Then
            If MyMsg.Show_MessageYesNo(23) = MsgBoxResult.Yes Then
                Res = EnumFavoritenDokumentenAktion.Ueberschreiben
            Else
                Res = EnumFavoritenDokumentenAktion.NichtUebreschreiben
            End If
        End If

        Return Res

    End Function

    Private Function Get_dtnr_dpnr(ByVal nreintrag As Integer) As Integer
        Dim sqlconn As New SqlConnection
        Dim sqlcomm As New SqlCommand
        sqlconn = conn.scoDBConnection
        sqlconn.Open()
        With sqlcomm
            .CommandType = CommandType.StoredProcedure
            .CommandText = "dbo.edex_sp_get_dtdp_key"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@nreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Default, nreintrag))
            .Parameters.Add(New SqlClient.SqlParameter("@key", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            .Connection = sqlconn
            Try
                .ExecuteNonQuery()
            Finally
                sqlcomm.Dispose()
                sqlconn.Close()
            End Try
            Return CInt(.Parameters.Item("@key").Value)
        End With
    End Function

    ''' <summary>
    ''' Looks up the favourite number for the current employee (MitarbeiterNr) and the given
    ''' document type through the output parameter of sp_get_DokumentFavoritNr.
    ''' </summary>
    Private Function GetDokumentFavoritNr(ByVal DokumenttypNr As Integer) As Integer
        Dim upDokumentFavoritenNr As Integer
        Dim sqlconn As New SqlConnection
        Dim sqlcomm As New SqlCommand
        sqlconn = conn.scoDBConnection
        sqlconn.Open()
        With sqlcomm
            .CommandType = CommandType.StoredProcedure
            .CommandText = "sp_get_DokumentFavoritNr"
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@MitarbeiterNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Default, MitarbeiterNr))
            .Parameters.Add(New SqlClient.SqlParameter("@DokumenttypNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Default, DokumenttypNr))
            .Parameters.Add(New SqlClient.SqlParameter("@DokumentFavoritNr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, upDokumentFavoritenNr))
            .Connection = sqlconn
            .ExecuteNonQuery()
            upDokumentFavoritenNr = CType(.Parameters.Item("@DokumentFavoritNr").Value, SqlTypes.SqlInt32).Value
            sqlcomm.Dispose()
            sqlconn.Close()
            Return upDokumentFavoritenNr
        End With
    End Function

    ''' <summary>
    ''' Walks the tree depth first by recursion, over the first child and the next sibling of each
    ''' node. A node whose Tag equals Tag is selected, and neither its children nor its following
    ''' siblings are searched. A match in a later branch can still replace the selection, and
    ''' recursion depth grows with the number of siblings.
    ''' </summary>
    Private Sub SearchDokFavoritenNode(ByRef TV As TreeView, ByVal tn As TreeNode, ByRef Tag As String)
        '
        'Nodeliste rekursiv durchsuchen. Falls Node mit dem gesuchten Tag gefunden wird,
        'wird dieser Node selektiert.
        '
        If tn.Tag <> Tag Then
            If tn.FirstNode Is Nothing Then
                If Not tn.NextNode Is Nothing Then
                    SearchDokFavoritenNode(TV, tn.NextNode, Tag)
                End If
            Else
                SearchDokFavoritenNode(TV, tn.FirstNode, Tag)
                If Not tn.NextNode Is Nothing Then
                    SearchDokFavoritenNode(TV, tn.NextNode, Tag)
                End If
            End If
        Else
            TV.SelectedNode = tn
        End If

    End Sub

    ''' <summary>
    ''' Lays out the panes from toolbar buttons 2 and 3. With both on, the template tree is docked
    ''' left with Splitter2 beside it and the favourites fill the rest; with only one on, that pane
    ''' fills the form. Button 5 and the search box follow the template tree's visibility.
    ''' </summary>
    Private Sub ShowControls()
        TVStruktur.Visible = ToolBar1.Buttons(2).Pushed
        ToolBar1.Buttons(5).Visible = TVStruktur.Visible
        TxtSearch.Visible = TVStruktur.Visible

        pnlFavoriten.Visible = ToolBar1.Buttons(3).Pushed
        If TVStruktur.Visible = True Then
            If pnlFavoriten.Visible = True Then
                TVStruktur.Dock = DockStyle.Left
                Splitter2.Visible = True
                Splitter2.Dock = DockStyle.Left
                FavoritenStruktur.AllowDrop = True
                pnlFavoriten.Dock = DockStyle.Fill
            Else
                Splitter2.Visible = False
                TVStruktur.Dock = DockStyle.Fill
            End If
        Else
            If pnlFavoriten.Visible = True Then
                Splitter2.Visible = False
                pnlFavoriten.Dock = DockStyle.Fill
            End If
        End If

    End Sub

    ''' <summary>
    ''' The window width follows the panes: 960 when both are shown, 560 in every other case.
    ''' </summary>
    Private Sub formatForm()
        If TVStruktur.Visible = True And pnlFavoriten.Visible = False Then
            Me.Width = 560
        End If
        If TVStruktur.Visible = True And pnlFavoriten.Visible = True Then
            Me.Width = 960
        End If
        If TVStruktur.Visible = False And pnlFavoriten.Visible = True Then
            Me.Width = 560
        End If
        If TVStruktur.Visible = False And pnlFavoriten.Visible = False Then
            Me.Width = 560
        End If
    End Sub

    ''' <summary>
    ''' Folders (images 1 and 68) do nothing. Image 69 returns the tag number directly as an
    ''' individual package, and image 70 returns a package number looked up with Get_dtnr_dpnr. Any
    ''' other entry returns a document type looked up the same way, and only this case must pass
    ''' Check_Barcode. Each successful path sets DialogResult OK and closes the form.
    ''' </summary>
    Private Sub DokumentErstellen()
        If FavoritenStruktur.SelectedNode.ImageIndex <> 1 And FavoritenStruktur.SelectedNode.ImageIndex <> 68 Then
            'Responsible für FavoritenStruktur.Selectednode.DoubeClick. In diesem Fall soll das Doubleclick in einzeldokumente unterschieden werden.
            If FavoritenStruktur.SelectedNode.ImageIndex() = 69 Then
                'es muss über DP gelöst werden:
                Dokumentvorlage = CType(TagValue(FavoritenStruktur.SelectedNode.Tag), Long)

                Globals.DokumentPaket = True
                Individuelles_Dokumentpaket = True
                bckdokument = False
                EinzelDokument = False
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            Else
                If FavoritenStruktur.SelectedNode.ImageIndex() = 70 Then
                    Dim nreintrag As Integer
                    nreintrag = Get_dtnr_dpnr(CType(TagValue(FavoritenStruktur.SelectedNode.Tag), Integer))
                    Dokumentvorlage = nreintrag
                    Globals.DokumentPaket = True
                    Individuelles_Dokumentpaket = False
                    bckdokument = False
                    EinzelDokument = False
                    DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                    Exit Sub
                Else
                    Dokumentvorlage = Get_dtnr_dpnr(CType(TagValue(FavoritenStruktur.SelectedNode.Tag), Integer))
                    bckdokument = False
                    EinzelDokument = False
                End If
            End If


            'Barcodebehandlung
            'Es wird hier geprüft ob das Dokument aufgrund des Doktyps ein Barcodeblatt benötigt
            If Not Check_Barcode() Then
                Exit Sub
            End If
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True at once in edex mode. Otherwise it loads the document type numbered
    ''' Dokumentvorlage and clears BarcodeID; a type with bNurnative sets EinzelDokument and returns
    ''' True. The result is set to True up front, so the remaining path returns True unless the
    ''' barcode dialog below decides otherwise.
    ''' </summary>
    Private Function Check_Barcode() As Boolean
        If edex_vorlagenauswahl Then Return True
        Dim doktyp As New clsDokumenttyp
        doktyp.cpMainConnectionProvider = conn
        doktyp.iDokumenttypnr = Dokumentvorlage
        doktyp.SelectOne()
        BarcodeID = ""
        Check_Barcode = True
        Dim bRet_bar As Boolean = False
        If doktyp.bNurnative.Value Then
            EinzelDokument = True
            Return True
        End If
        If doktyp.bDokument_wird_retourniert.Value And Not doktyp.bDokument_wird_erstellt.Value Then
            bRet_bar = True
        End If
        bRet_bar = False
        If bRet_bar Then
            ' The dialog outcome decides the result: OK stores the dialog's BarcodeID and sets
            ' bckdokument. Abort or any other result returns False, which keeps the selection form
            ' open.
            Dim oBarInfo As New frmBarcodeKleber
            oBarInfo.ShowDialog()
            If oBarInfo.DialogResult = Windows.Forms.DialogResult.Abort Then
                Check_Barcode = False
            ElseIf oBarInfo.DialogResult = Windows.Forms.DialogResult.OK Then
                BarcodeID = oBarInfo.BarcodeID
                Check_Barcode = True
                bckdokument = True
            Else
                Check_Barcode = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when the tree already has a node. Otherwise it inserts a root row for the
    ''' current employee (parent 0, sort 0, image 1) and returns False, which tells Load_Struktur to
    ''' reload.
    ''' </summary>
    Private Function RootNodesFavoritenStrukturExist(Optional ByVal RootNodetext As String = "Favoriten") As Boolean
        RootNodesFavoritenStrukturExist = True

        If FavoritenStruktur.Nodes.Count < 1 Then
            'Es ist kein Root-ordner vorhanden. Es muss daher ein rootordner erstellt werden
            Dim favstruktnode As New clsDokumentfavoriten_struktur
            RootNodesFavoritenStrukturExist = False
            favstruktnode.cpMainConnectionProvider = conn
            conn.OpenConnection()
            favstruktnode.iMitarbeiternr = MitarbeiterNr
            favstruktnode.sBezeichnung = RootNodetext 'Standardname definierbar machen
            favstruktnode.iParentid = 0
            favstruktnode.iSort = 0
            favstruktnode.iImageindex = 1
            favstruktnode.iImageindexopen = 1
            favstruktnode.sBeschreibung = "Root Knoten"
            favstruktnode.iMandantnr = MandantNr
            favstruktnode.iSprache = 1
            favstruktnode.bAktiv = True
            favstruktnode.iMutierer = MitarbeiterNr
            favstruktnode.daErstellt_am = Now
            favstruktnode.daMutiert_am = Now
            favstruktnode.Insert()
            conn.CloseConnection(True)
        End If
    End Function

#Region "Filterauswahl von UserIDV"

    ''' <summary>
    ''' Fills a new DataTable from sp_get_Filter_NeueDokumente. Errors are rethrown with a prefix
    ''' and, since Load calls this outside any Try, propagate out of Load.
    ''' </summary>
    Private Function Get_Filter() As System.Data.DataTable
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter(cmd)


        Try
            cmd.CommandText = "dbo.sp_get_Filter_NeueDokumente"
            cmd.CommandType = CommandType.StoredProcedure
            Dim dt1 As New DataTable
            cmd.Connection = conn.scoDBConnection()
            da.Fill(dt1)

            Return dt1
        Catch ex As Exception
            Throw New Exception("Get_Filter_NeueDokumente::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Stores the new filter in Globals.Vorlagenfilter, where Load reads it the next time the form
    ''' opens, then reloads the template tree with the current search text. Skipped while On_Load is
    ''' set.
    ''' </summary>
    Private Sub mcbfilter_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbfilter.SelectedValueChanged

        If On_Load Then Exit Sub
        'Cursor setzen
        Cursor = Cursors.WaitCursor
        Globals.Vorlagenfilter = mcbfilter.SelectedValue
        Load_Struktur(TxtSearch.Text, False)
        Try
            TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
        Catch
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        ' The help topic follows button 2: template help while the template tree is shown,
        ' favourites help otherwise.
        If ToolBar1.Buttons(2).Pushed = False Then
            HTMLHelp.ShowHelpToc("favoriten")
        Else
            HTMLHelp.ShowHelpToc("vorlagenauswahl")
        End If
    End Sub
    Private Sub FavoritenStruktur_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles FavoritenStruktur.ItemDrag
        ' A drag inside the favourites is a move, so ItemMove is set to True for
        ' Favoritenstruktur_DragDrop. The Copy effect here is only what DragEnter and DragOver
        ' allow.
        ItemMove = True
        FavoritenStruktur.AllowDrop = True
        If e.Button = MouseButtons.Left Then

            FavoritenStruktur.DoDragDrop(e.Item, DragDropEffects.Copy)

        End If
    End Sub

    Private Sub Favoritenstruktur_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FavoritenStruktur.DragEnter
        'Check if the data contains treenode data.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
            'Set the allowDrop property so that the TreeView allows the drop.
            FavoritenStruktur.AllowDrop = True
            'Allow the copy of the treenode.
            e.Effect = DragDropEffects.Copy
        Else
            'If there's no treenode, don't allow the drop.
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Runs repeatedly during a drag and selects the node under the cursor, which DragDrop later
    ''' uses as the target of a move. Copy is allowed only when the image indices fit: a dragged
    ''' node up to image 60 must land on an image-1 folder, and one above 60 on an image-68 node.
    ''' For example, dragging image 12 onto 68 gives None.
    ''' </summary>
    Public Sub Favoritenstruktur_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FavoritenStruktur.DragOver
        'Make sure that the sender of the event contains a treenode.
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub

        'Store the sending treeview in a local var.
        Dim oTV As TreeView = CType(sender, TreeView)

        'Store the dragged node in a local var.
        Dim oDragNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        'Get the location of the cursor on the treeview.
        Dim oPoint As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

        'Select the node at the current position, and store it.
        Dim oDropNode As TreeNode = oTV.GetNodeAt(oPoint)

        'If the mouse isn't on a node, don't allow the drop.
        If oDropNode Is Nothing Then Exit Sub

        'Select the node at the mouse position.
        oTV.SelectedNode = oDropNode

        'Don't allow drops onto the same node where the drag started. Lower the drop effects so the drop cursor indicates that a drop is not allowed.
        If oDragNode.ImageIndex <= 60 And Not oDropNode.ImageIndex = 1 Then
            e.Effect = DragDropEffects.None
        ElseIf oDragNode.ImageIndex >= 60 And oDropNode.ImageIndex <> 68 Then
            e.Effect = DragDropEffects.None
        Else
            '
            'Prüfen ob Node 1 oder Node 2 ein Child des anderen Nodes ist, dann nicht kopieren
            If Not oDropNode Is Nothing Then
                oTV.SelectedNode = oDropNode
                Dim oDragChildsNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                ' Climbs from the drop node up to the root. Meeting the dragged node means the
                ' target lies inside the dragged branch, so the drop is refused.
                While Not oDropNode Is Nothing
                    If oDropNode Is oDragChildsNode Then
                        e.Effect = DragDropEffects.None
                        Exit Sub
                    End If
                    oDropNode = oDropNode.Parent
                End While
            End If
            e.Effect = DragDropEffects.Copy
        End If

    End Sub



    Private Sub Favoritenstruktur_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FavoritenStruktur.DragDrop
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub

        Dim oTVSender As TreeView = CType(sender, TreeView)

        ' ItemMove chooses the action. False inserts a new favourite for a template dragged from
        ' TVStruktur. True moves the favourites node under the node DragOver last selected.
        If ItemMove = False Then
            FavoritenStruktur_Dragdrop_insert(sender, e)
        Else
            'Store the node that holds the event in a local var.
            Dim oDragNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            'Store the node where the drop took place in an object.
            Dim oDropNode As TreeNode = oTVSender.SelectedNode

            'Remove the drag node from its current location
            'and insert it into the new location as a child of the drop node.
            oDragNode.Remove()
            ' The moved node is appended as the last child of the target, together with its whole
            ' subtree.
            If oDropNode Is Nothing Then
                oTVSender.Nodes.Add(oDragNode)
            Else
                oDropNode.Nodes.Add(oDragNode)
            End If

            'Update the new location.
            oDragNode.EnsureVisible()

            'Select the node in the new location for visual confirmation of the drop.
            oTVSender.SelectedNode = oDragNode

            Dim mynode As TreeNode
            mynode = oDropNode

            'in jedem Fall muss der branch upgedatet werden, da sich ev. nur der node.index ändert.
            Dim cnt As Integer = mynode.GetNodeCount(True)

            ' Every direct child of the drop node is saved, since appending shifts the indices.
            ' For example, moving a node into a folder with 3 children gives it index 3, and
            ' indices 0 to 3 are written.
            For cnt = 0 To (oDropNode.GetNodeCount(False) - 1)
                Save_Nodedata(mynode.Nodes.Item(cnt))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes one node's number, its parent's number, its index among its siblings and a package
    ''' flag (1 for image 69) through edex_sp_dokumentpaketstruktur_update. The node must have a
    ''' parent. Errors are rethrown with the procedure name, and the connection is closed in
    ''' Finally.
    ''' </summary>
    Private Sub Save_Nodedata(ByVal tn As TreeNode)
        Dim itagvalue As Integer
        Dim iparentvalue As Integer
        Dim iindexvalue As Integer
        Dim idp As Integer

        If tn.ImageIndex = 69 Then
            'dp
            idp = 1
            itagvalue = CType(TagValue(tn.Tag), Integer)
        Else
            'dt
            itagvalue = CType(TagValue(tn.Tag), Integer)
            idp = 0
        End If
        iindexvalue = tn.Index
        iparentvalue = CType(TagValue(tn.Parent.Tag), Integer)

        Dim cmd As New SqlCommand
        cmd.CommandText = "edex_sp_dokumentpaketstruktur_update"
        cmd.CommandType = CommandType.StoredProcedure
        Dim dt1 As New DataTable

        Dim da As New SqlDataAdapter(cmd)

        cmd.Parameters.Add(New SqlClient.SqlParameter("@key", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, itagvalue))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, iparentvalue))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@indexnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, iindexvalue))
        cmd.Parameters.Add(New SqlClient.SqlParameter("@idp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, idp))
        cmd.Connection = conn.scoDBConnection

        Try
            conn.OpenConnection()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw New Exception("Dokumentpaket::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            conn.CloseConnection(True)
            cmd.Dispose()
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Dropped onto a folder (image 1 or 68), the new entry becomes its child; dropped onto another
    ''' entry, it becomes that entry's sibling. The new tree node shows the template's images
    ''' shifted by 8 (image 61 appears as 69), while the row stores the unshifted indices. bDp is
    ''' set when the drop node's image is 68 or more.
    ''' </summary>
    Private Sub FavoritenStruktur_Dragdrop_insert(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim oDragNode As TreeNode
        Dim oDropNode As TreeNode
        Dim oNewNode As TreeNode 'also tags need to set
        Dim oParentNode As TreeNode
        Dim oPoint As Point
        Dim imyIDValue As Integer
        'Prüfen ob es sich bein DragNode um einen Dokumenttyp handelt aus VorlagenStuktur.
        'Prüfen ob eine dokumentenschablone reinkopiert wird.
        oDragNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
        oPoint = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        oDropNode = CType(sender, TreeView).GetNodeAt(oPoint)

        '
        'Den Drop-node und parent-node suchen
        '   wenn dokumenttyp dann parent übernehmen, andernfalls den Ordner selbst
        '

        If Not oDropNode.ImageIndex = 1 And Not oDropNode.ImageIndex = 68 Then
            oParentNode = oDropNode.Parent
            imyIDValue = CType(TagValue(oParentNode.Tag), Integer)
        Else
            oParentNode = oDropNode
            imyIDValue = CType(TagValue(oParentNode.Tag), Integer)
        End If
        '
        oNewNode = oParentNode.Nodes.Add(oDragNode.Text)
        oNewNode.ImageIndex = oDragNode.ImageIndex + 8
        oNewNode.SelectedImageIndex = oDragNode.SelectedImageIndex + 8

        Dim nodeedexfav As New clsEDEX_Favoriten
        '
        'Upjusting the newnode setting
        '
        nodeedexfav.cpMainConnectionProvider = conn
        nodeedexfav.sBezeichnung = oDragNode.Text
        nodeedexfav.bAktiv = True
        nodeedexfav.daErstellt_am = Now()
        nodeedexfav.daMutiert_am = Now()
        nodeedexfav.iMandantnr = MandantNr
        nodeedexfav.iMitarbeiternr = MitarbeiterNr
        nodeedexfav.iMutierer = MitarbeiterNr
        nodeedexfav.iParentid = CType(TagValue(oDropNode.Tag), Integer)
        nodeedexfav.iSort = oNewNode.Index
        nodeedexfav.iSprache = Globals.Sprache
        nodeedexfav.iImageindex = oDragNode.ImageIndex
        nodeedexfav.iImageindexopen = oDragNode.SelectedImageIndex
        If Not oDropNode.ImageIndex < 68 Then
            nodeedexfav.bDp = True
            nodeedexfav.iDtnr_dpnr = CType(TagValue(oDragNode.Tag), Integer)
        Else
            nodeedexfav.bDp = False
            nodeedexfav.iDtnr_dpnr = CType(TagValue(oDragNode.Tag), Integer)
        End If
        nodeedexfav.bStddp = 0
        '
        nodeedexfav.bStrukturelement = 0

        conn.OpenConnection()
        ' On success the node gets its parent's prefix plus the new row number. On failure the
        ' message is shown and the node is removed, so the tree holds no entry without a row.
        Try
            nodeedexfav.Insert()
            imyIDValue = nodeedexfav.iNreintrag.Value
            oNewNode.Tag = TagArt(oParentNode.Tag) & LTrim(Str(imyIDValue))
            oParentNode.ExpandAll()
        Catch ex As Exception
            MsgBox(ex.Message)
            oNewNode.Remove()
        Finally

            conn.CloseConnection(True)
            nodeedexfav.Dispose()
        End Try
        ' Dropping is switched off after each insert; TVStruktur_MouseDown,
        ' FavoritenStruktur_ItemDrag and ShowControls turn it back on.
        FavoritenStruktur.AllowDrop = False
        e.Effect = DragDropEffects.None
        oDragNode = Nothing
        oDropNode = Nothing
        e.Effect = DragDropEffects.None
    End Sub

    ''' <summary>
    ''' Direction 1 moves the selected node one place up and 2 one place down, by removing it and
    ''' reinserting it under the same parent. Root nodes are ignored. Afterwards every sibling is
    ''' saved with Save_Nodedata so the stored indices match the tree, and the node is searched
    ''' again by its tag.
    ''' </summary>
    Private Sub MoveNode(ByVal direction As Integer)
        Dim oNode As TreeNode
        Dim oParentNode As TreeNode
        oNode = FavoritenStruktur.SelectedNode
        If oNode.Parent Is Nothing Then
            Exit Sub
        End If
        oParentNode = oNode.Parent
        If oParentNode.GetNodeCount(True) < 1 Then
            Exit Sub
        End If
        Dim idx As Integer
        ' For example, a node at index 2 is removed and reinserted at 1. At index 0 nothing moves,
        ' but the siblings are still saved.
        If direction = 1 And oNode.Index > 0 Then
            idx = oNode.Index - 1
            oNode.Remove()
            oParentNode.Nodes.Insert(idx, oNode)
        End If
        If direction = 2 And oNode.Index < oParentNode.GetNodeCount(True) Then
            idx = oNode.Index + 1
            oNode.Remove()
            oParentNode.Nodes.Insert(idx, oNode)
        End If
        'Die db muss aktualisiert werden, wobei die ganze Struktur neu upgedatet werden soll.
        'Dafür müssen die Nodes mit den index-werten geupdated werden
        Dim cnt As Integer
        For cnt = 0 To oParentNode.GetNodeCount(False) - 1
            Save_Nodedata(oParentNode.Nodes.Item(cnt))
        Next
        'Der verschobene selektierte node muss wohl selektiert bleiben!
        DivFnkt.Searchnode(FavoritenStruktur, oNode.Tag, 0)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        MoveNode(1)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        MoveNode(2)
    End Sub
    ''' <summary>
    ''' Tags are a three-character kind prefix followed by a number: "DT_42" gives "DT_" here and
    ''' "42" from TagValue. A Tag shorter than three characters makes Substring throw.
    ''' </summary>
    Private Function TagArt(ByVal tag As String) As String
        Dim stmp As String
        stmp = tag
        Return stmp.Substring(0, 3)
    End Function

    ''' <summary>
    ''' Returns everything after the prefix. For "tmp" that is an empty string, which the callers'
    ''' Integer conversions cannot convert.
    ''' </summary>
    Private Function TagValue(ByVal tag As String) As String
        Dim stmp As String
        stmp = tag
        Return stmp.Substring(3, Len(stmp) - 3)
    End Function

    ''' <summary>
    ''' Every package item is disabled first and then enabled by image index: Paketverwaltung and
    ''' new package from 68 up, editing and employee copy only on 69, and copy on 69 and 70. With no
    ''' node selected, the exception leaves Paketverwaltung disabled.
    ''' </summary>
    Private Sub ContextMenu3_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu3.Popup
        Try
            MnuNeuesDokumentpaket.Enabled = False
            MnuDokumentpaketKopieren.Enabled = False
            MnuIDVBearbeitung.Enabled = False
            MnuMAKopie.Enabled = False
            If FavoritenStruktur.SelectedNode.ImageIndex < 68 Then
                MnuPaketverwaltung.Enabled = False
            Else
                MnuPaketverwaltung.Enabled = True

                If FavoritenStruktur.SelectedNode.ImageIndex > 67 Then
                    MnuNeuesDokumentpaket.Enabled = True
                End If

                If FavoritenStruktur.SelectedNode.ImageIndex = 69 Then
                    MnuIDVBearbeitung.Enabled = True
                    MnuMAKopie.Enabled = True
                    MnuDokumentpaketKopieren.Enabled = True
                End If

                If FavoritenStruktur.SelectedNode.ImageIndex = 70 Then
                    MnuDokumentpaketKopieren.Enabled = True
                End If
            End If
        Catch
            MnuPaketverwaltung.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' After the package definition dialog closes, the favourites are cleared and reloaded so the
    ''' new package appears.
    ''' </summary>
    Private Sub MnuNeuesDokumentpaket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeuesDokumentpaket.Click
        Dim dpdef As New frmDokumentpaketdefinition(True, 0, True)
        dpdef.ShowDialog()
        FavoritenStruktur.Nodes.Clear()
        Load_Struktur("", True)
    End Sub

    Private Sub MnuIDVBearbeitung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuIDVBearbeitung.Click
        Dim dpdef As New frmDokumentpaketdefinition(False, CType(TagValue((FavoritenStruktur.SelectedNode.Tag)), Integer), True)
        dpdef.ShowDialog()
        dpdef.Dispose()
        FavoritenStruktur.Nodes.Clear()
        Load_Struktur("", True)
    End Sub

    Private Sub MnuDokumentpaketKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokumentpaketKopieren.Click
        Dim dpdef As frmDokumentpaketdefinition
        ' Image 70 entries are resolved to their package number through Get_dtnr_dpnr; other nodes
        ' pass their tag number directly. Kopie is set before ShowDialog.
        If FavoritenStruktur.SelectedNode.ImageIndex() = 70 Then
            'Dokumentpaket

            dpdef = New frmDokumentpaketdefinition(False, Get_dtnr_dpnr(CType(TagValue((FavoritenStruktur.SelectedNode.Tag)), Integer)), True)
        Else
            dpdef = New frmDokumentpaketdefinition(False, CType(TagValue((FavoritenStruktur.SelectedNode.Tag)), Integer), True)
        End If

        dpdef.Kopie = True

        dpdef.ShowDialog()
        dpdef.Dispose()
        FavoritenStruktur.Nodes.Clear()
        Load_Struktur("", True)
    End Sub

    Private Sub MnuMaKopie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuMAKopie.Click
        Dim frmMA As New frmMitarbeiterSelektion
        Dim val As Integer
        ' CInt of the dialog result is 1 only for DialogResult.OK, so any other way of closing the
        ' employee selection ends here. val is then reused for the chosen employee number.
        val = CInt(frmMA.ShowDialog)
        If Not val = 1 Then Exit Sub
        val = CInt(frmMA.Mitarbeiternr)
        frmMA.Dispose()
        Dim dpdef As New frmDokumentpaketdefinition(CType(TagValue((FavoritenStruktur.SelectedNode.Tag)), Integer), val)
        dpdef.Show()
        dpdef.Dispose()
        MyMsg.show_standardmessage(415, MsgBoxStyle.Information)
    End Sub

End Class
