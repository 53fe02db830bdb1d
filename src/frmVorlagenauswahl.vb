' Shows a dialog for picking a document template or document package, with two trees: a template
' tree filled from the database by filter and search text, and a personal favourites tree. The
' user builds the favourites tree by dragging template nodes into it, and edits it with folders,
' moves, renames and deletes, each of which is written back at once. Every node's Tag is a
' three-character prefix followed by a numeric key, split by TagArt and TagValue, and the node's
' ImageIndex decides which menus, drops and creation paths apply. Choosing an entry runs
' Check_Barcode and then one of the Start_ methods. These set Dokumentvorlage, DocType_To_Create,
' BestehenderBP, several Globals flags and DialogResult OK, and the caller reads them after the
' form closes.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ElneVex.EDOKA.clsDivFnkt
Public Class frmVorlagenauswahl
    Inherits System.Windows.Forms.Form

    Private todelete(50) As Integer
    Private itodelete As Integer
    Private ssort As Integer
    Private m_dokumentvorlage As Long
    Private m_profilnr As Long
    Private m_profile As DataTable
    Private m_dokumentart As String
    Private m_barcodeid As String

    ''' <summary>
    ''' Stays True while Load sets the filter combo, so mcbfilter_SelectedValueChanged returns at
    ''' once instead of reloading the template tree in the middle of setup.
    ''' </summary>
    Private On_Load As Boolean = False

    ''' <summary>
    ''' Holds the last mouse-down position in either tree, so GetNodeAt can select the node under
    ''' the pointer before a context menu or drag acts on it.
    ''' </summary>
    Friend selectPoint As New System.Drawing.Point

    ''' <summary>
    ''' Count of images ImageList1 held before Load appended copies of the template tree's images.
    ''' Load_FavoritenStruktur receives it to shift template image indexes into the favourites image
    ''' list.
    ''' </summary>
    Dim m_iImagesOffestImagelist1 As Integer
    Dim m_favoriten As Boolean

    Dim m_iWindowWidth As Integer
    Dim m_Dokumentpaket As Boolean = False 'If True a Dokumentpaket is selected otherwise a Dokumentart
    Private Const DP_Imagepos As Integer = 8

    ''' <summary>
    ''' Tells Favoritenstruktur_DragDrop where a drag began. FavoritenStruktur_ItemDrag sets it
    ''' True, so the drop moves a node inside favourites. TVStruktur_ItemDrag sets it False, so the
    ''' drop inserts a new favourite record.
    ''' </summary>
    Dim ItemMove As Boolean = False
    Private m_edex_Vorlagenauswahl As Boolean = False

    ''' <summary>
    ''' When True, Check_Barcode skips all barcode questions and returns True, and Load disables
    ''' toolbar button 4 and removes the template node tagged DP_0.
    ''' </summary>
    Public Property edex_vorlagenauswahl() As Boolean
        Get
            Return m_edex_Vorlagenauswahl
        End Get
        Set(ByVal Value As Boolean)
            m_edex_Vorlagenauswahl = Value
        End Set
    End Property

    Public Event Dokument_Erstellen()
    Private m_bestehenderpartner As Boolean

    Private m_bestbpnr As Integer

    Private m_bestehenderBP As String


    Private m_DocType_To_Create As String

    ''' <summary>
    ''' Gets or Sets the property Bestehenderpartner 
    ''' </summary><remarks></remarks>
    Public Property Bestehenderpartner() As Boolean
        Get
            Return Me.m_bestehenderpartner
        End Get
        Set(ByVal Value As Boolean)
            Me.m_bestehenderpartner = Value
        End Set
    End Property

    Public Property BestBPNr() As Integer
        Get
            Return Me.m_bestbpnr
        End Get
        Set(ByVal Value As Integer)
            Me.m_bestbpnr = Value
        End Set
    End Property

    Public Property BestehenderBP() As String
        Get
            Return Me.m_bestehenderBP
        End Get
        Set(ByVal Value As String)
            Me.m_bestehenderBP = Value
        End Set
    End Property

    Public Property DocType_To_Create() As String
        Get
            Return Me.m_DocType_To_Create
        End Get
        Set(ByVal Value As String)
            Me.m_DocType_To_Create = Value
        End Set
    End Property



    ''' <summary>
    ''' Get or Set the property Dokumentpaket
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Dokumentpaket() As Boolean
        Get
            Return m_Dokumentpaket
        End Get
        Set(ByVal Value As Boolean)
            m_Dokumentpaket = Value
        End Set
    End Property

    ''' <summary>
    ''' Property Dokumentvorlage 
    ''' Holds the Dokumentpaket or Dokumentart which must be created
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Dokumentvorlage() As Long
        Get
            Return m_dokumentvorlage
        End Get
        Set(ByVal Value As Long)
            m_dokumentvorlage = Value
        End Set
    End Property


    ''' <summary>
    ''' Property Dokumentart
    ''' If not "" older Parameter usage
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Dokumentart() As String
        Get
            Return m_dokumentart
        End Get
        Set(ByVal Value As String)
            m_dokumentart = Value
        End Set
    End Property


    Public Property ProfilNr() As Long
        Get
            Return m_profilnr
        End Get
        Set(ByVal Value As Long)
            m_profilnr = Value
        End Set

    End Property

    Public Property Profile() As DataTable
        Get
            Return m_profile
        End Get
        Set(ByVal Value As DataTable)
            m_profile = Value
        End Set
    End Property


    ''' <summary>
    ''' Keeps toolbar buttons 3 (favourites) and 2 (templates) pushed in opposite states. Set it
    ''' before the form loads, because Load reads these buttons to decide which tree to fill first.
    ''' </summary>
    Public Property Show_Favoriten() As Boolean
        Get
            Return m_favoriten
        End Get
        Set(ByVal Value As Boolean)
            m_favoriten = Value
            ToolBar1.Buttons(3).Pushed = m_favoriten
            ToolBar1.Buttons(2).Pushed = Not m_favoriten
        End Set
    End Property

    Public Property BarcodeID() As String
        Get
            Return m_barcodeid
        End Get
        Set(ByVal Value As String)
            m_barcodeid = Value
        End Set
    End Property


    ''' <summary>
    ''' Wraps ComboBox1 as a filter list. Load replaces this instance with one bound to ComboBox1
    ''' before any data is filled in.
    ''' </summary>
    Private WithEvents mcbfilter As New MultiComboBox


    Private Sub Vorlagenauswahl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On_Load covers the filter setup below. It is cleared at 199 and raised again at 251
        ' while the saved filter value is restored.
        On_Load = True

        Dim i As Integer
        ' Appends clones of the template tree's images after ImageList1's own images. For example,
        ' if ImageList1 starts with 10 images, template image 5 becomes image 15 here.
        m_iImagesOffestImagelist1 = ImageList1.Images.Count
        For i = 0 To TVStruktur.ImageList.Images.Count - 1
            ImageList1.Images.Add(TVStruktur.ImageList.Images(i).Clone)
        Next

        ' The combo shows the Bezeichnung column, uses the Type column as its value, and refuses
        ' an empty selection, showing message text 18.
        mcbfilter = New MultiComboBox(ComboBox1)
        mcbfilter.BeginUpdate()
        mcbfilter.DisplayColumnName = "Bezeichnung"
        mcbfilter.ValueColumnName = "Type"
        mcbfilter.Fill_Data(Get_Filter, False)
        mcbfilter.NullValueMessage = MyMsg.Get_Meldungstext(18)
        mcbfilter.CheckNullValue = True
        mcbfilter.BringToFront()
        Label1.Visible = True
        mcbfilter.Visible = True
        ComboBox1.Visible = True

        On_Load = False
        Dim prfilename As String
        ' Resets the return value, so a form closed without a choice hands 0 back to the caller.
        Dokumentvorlage = 0
        Me.Cursor = Cursors.WaitCursor
        ShowControls()
        'Fill Favoritenstruktur
        If ToolBar1.Buttons(3).Pushed Then
            FavoritenStruktur.Select()
            FavoritenStruktur.HideSelection = False
            Load_Struktur("", True)

            Try
                FavoritenStruktur.SelectedNode = FavoritenStruktur.Nodes.Item(0)
            Catch

            End Try
        End If

        If ToolBar1.Buttons(2).Pushed Then

            ' A preset Dokumentart means the caller wants that type highlighted. The filter drops
            ' to 0 first so the filtered tree cannot hide it. With On_Load False at this point,
            ' the value-changed handler also runs.
            If Not Dokumentart = "" Then
                'reset the filter in order to ensure that the Dokumenttype to be created will be visible in the tree
                mcbfilter.SelectedValue = 0
                Globals.Vorlagenfilter = 0
            End If

            Load_Struktur("", False)
            TVStruktur.ContextMenu = ContextMenu1

            If Not Dokumentart = "" Then
                ' Looks for the node tagged DA_ plus the preset Dokumentart, then clears
                ' Dokumentart so the preset is used for this load only. A found node is selected
                ' and expanded before the first root node takes the selection back.
                DivFnkt.Searchnode1(TVStruktur, "DA_" & Dokumentart, 0)
                Dokumentart = ""
                If DivFnkt.found Then
                    TVStruktur.CollapseAll()
                    TVStruktur.SelectedNode = DivFnkt.FoundNode
                    TVStruktur.SelectedNode.ExpandAll()
                    TVStruktur.SelectedNode = DivFnkt.FoundNode
                    If TVStruktur.Nodes.Count > 0 Then
                        TVStruktur.SelectedNode = TVStruktur.Nodes(0)
                    End If
                End If
            End If

        End If
        formatForm()


        Try
            TxtSearch.Select()
        Catch
        End Try

        ' Reapplies the filter saved in Globals from an earlier use of the dialog. On_Load keeps
        ' the change handler quiet, so the tree reloads here only once, and only when the filter
        ' is not 0.
        On_Load = True
        mcbfilter.SelectedValue = Globals.Vorlagenfilter

        If Globals.Vorlagenfilter <> 0 Then
            Load_Struktur(TxtSearch.Text, False)
            If TVStruktur.Nodes.Count > 0 Then
                TVStruktur.SelectedNode = TVStruktur.Nodes(0)
            End If

        End If
        mcbfilter.EndUpdate()
        On_Load = False
        Dim tmp As String = "- CTRL+N: Neuer Ordner erstellen" & vbCrLf & _
"- CTRL+UP: Aktueller Eintrag nach oben verschieben" & vbCrLf & _
"- CTRL+Down: Aktueller Eintrag nach untern verschieben" & vbCrLf & _
"- Enter: Ordner önnen/Schliessen bzw. Dokument/Dokumentpaket erstellen" & vbCrLf & _
"- Del: Eintrag löschen" & vbCrLf & _
"- Up: Selektion nach oben verschieben" & vbCrLf & _
"- Down: Selektion nach unten Vershcieben"

        Me.Cursor = Cursors.Default

        ' In the edex mode the default package node tagged DP_0 is taken out of the template tree,
        ' and toolbar button 4 is disabled.
        If edex_vorlagenauswahl Then
            ToolBarButton4.Enabled = False
            DivFnkt.Searchnode(TVStruktur, "DP_0", 0)
            If DivFnkt.found Then
                DivFnkt.FoundNode.Remove()
            End If

        End If
    End Sub

    Private Sub frmVorlagenauswahl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' Runs whenever a toolbar toggle changes which panes are visible, so the window width follows
    ''' the new layout.
    ''' </summary>
    Private Sub ResizeForm()
        formatForm()
    End Sub


    ''' <summary>
    ''' Dispatches on the button's position: 0 closes, 3 toggles the favourites pane, 2 toggles the
    ''' template tree, 5 reloads the template tree with the search text. Any exception is swallowed,
    ''' so a failed click changes nothing visible.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            Select Case ToolBar1.Buttons.IndexOf(e.Button)
                Case 0  ' Schliessen
                    Me.Close()
                Case 3 'Favoriten anzeigen
                    ' Pushed is toggled here by hand. For example, when the button was up,
                    ' warGedrueckt is False, the pane is shown, and the favourites tree is
                    ' reloaded from the database.
                    Dim warGedrueckt As Boolean
                    ' Pushed is toggled here by hand. warGedrueckt keeps the state before the click, so
                    ' the tree is reloaded only when its pane is switched on.
                    If ToolBar1.Buttons(3).Pushed Then
                        warGedrueckt = True
                    Else
                        warGedrueckt = False
                    End If
                    ToolBar1.Buttons(3).Pushed = Not (ToolBar1.Buttons(3).Pushed)
                    ShowControls()


                    If Not warGedrueckt Then
                        Load_Struktur("", True)

                    End If
                    If FavoritenStruktur.Nodes.Count > 0 Then
                        FavoritenStruktur.SelectedNode = FavoritenStruktur.Nodes.Item(0)
                    End If
                    ResizeForm()
                Case 2  'Dokumenten anzeigen
                    ' Same toggle pattern as the favourites button. The template tree is reloaded
                    ' only when it is being switched on, and focus goes to the search box.
                    Dim warGedrueckt As Boolean
                    If ToolBar1.Buttons(2).Pushed Then
                        warGedrueckt = True
                    Else
                        warGedrueckt = False
                    End If
                    ToolBar1.Buttons(2).Pushed = Not (ToolBar1.Buttons(2).Pushed)
                    ShowControls()
                    TxtSearch.Select()
                    If Not warGedrueckt Then
                        Load_Struktur("", False)

                    End If
                    TVStruktur.ContextMenu = ContextMenu1
                    If TVStruktur.Nodes.Count > 0 Then
                        TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
                    End If
                    ResizeForm()
                Case 5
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
    ''' Creates a folder under the selected favourites node and stores it as a structure element.
    ''' The node is added with the temporary tag "tmp" and gets its real tag only after the database
    ''' insert returns the new record number.
    ''' </summary>
    Private Sub mnuNeuerOrdner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNeuerOrdner.Click
        Dim strukturnr As Integer
        Dim tn_parent As TreeNode
        Dim NewImageindex As Integer
        Dim tn As TreeNode
        Dim sNeueVorlage As String = InputBox("Neuer Ordnername", "Neuer Favoritenordner hinzufügen")
        ' An empty answer, including Cancel on the input box, leaves the tree and database
        ' unchanged.
        If sNeueVorlage = "" Then Exit Sub
        ' Image indexes 1 and 68 are the folder kinds in this tree. For other nodes strukturnr
        ' comes from the parent, but the new folder is still added under the selected node in both
        ' branches.
        If FavoritenStruktur.SelectedNode.ImageIndex <> 1 And FavoritenStruktur.SelectedNode.ImageIndex <> 68 Then
            tn_parent = FavoritenStruktur.SelectedNode
            strukturnr = TagValue(FavoritenStruktur.SelectedNode.Parent.Tag)
        Else
            strukturnr = TagValue(FavoritenStruktur.SelectedNode.Tag)
            tn_parent = FavoritenStruktur.SelectedNode
        End If


        tn = tn_parent.Nodes.Add(sNeueVorlage)

        ' The new folder copies its parent's icons, so a folder inside a 68-type folder is drawn
        ' as a 68 folder.
        tn.ImageIndex = tn_parent.ImageIndex
        tn.SelectedImageIndex = tn_parent.SelectedImageIndex

        tn.Tag = "tmp"
        Dim myFavoriten As edokadb.clsEDEX_Favoriten
        myFavoriten = New edokadb.clsEDEX_Favoriten


        myFavoriten.cpMainConnectionProvider = conn
        myFavoriten.sBezeichnung = sNeueVorlage
        myFavoriten.bAktiv = True
        myFavoriten.daErstellt_am = Now
        myFavoriten.daMutiert_am = Now
        myFavoriten.iMandantnr = Globals.MandantNr
        myFavoriten.iMitarbeiternr = Globals.MitarbeiterNr
        myFavoriten.iMutierer = Globals.MitarbeiterNr
        ' The parent record id is the number part of the selected node's tag, so the selected node
        ' must carry a tag of at least three characters.
        myFavoriten.iParentid = CType(TagValue(FavoritenStruktur.SelectedNode.Tag), Integer)
        myFavoriten.iSort = tn.Index
        myFavoriten.iSprache = Globals.Sprache

        ' Under a 68 folder the stored icon indexes are the tree values minus 8. For example, a
        ' tree index of 68 is saved as 60.
        If Not FavoritenStruktur.SelectedNode.ImageIndex = 68 Then
            myFavoriten.iImageindex = tn.ImageIndex
            myFavoriten.iImageindexopen = tn.SelectedImageIndex
        Else
            myFavoriten.iImageindex = tn.ImageIndex - 8
            myFavoriten.iImageindexopen = tn.SelectedImageIndex - 8
        End If


        myFavoriten.bDp = False
        myFavoriten.bStddp = False
        myFavoriten.iDtnr_dpnr = 0
        myFavoriten.bStrukturelement = True

        ' Folders created beneath a 68 folder are flagged as belonging to a package.
        If tn_parent.ImageIndex = 68 Then myFavoriten.bDp = True

        conn.OpenConnection()

        Try

            myFavoriten.Insert()
            ' The tag is rebuilt as the parent's three-character prefix plus the new record
            ' number. Str puts a leading space before positive numbers, and LTrim removes it, so
            ' record 57 gives the prefix followed by "57".
            tn.Tag = TagArt(tn_parent.Tag) & LTrim(Str(myFavoriten.iNreintrag.Value))
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.CloseConnection(True)
            myFavoriten.Dispose()
        End Try
        ' The folder stays in the tree even when the insert fails. In that case its tag remains
        ' "tmp" and the error is only shown in a message box.
        tn_parent.ExpandAll()

    End Sub

    ''' <summary>
    ''' Hiding the tree during the bulk collapse avoids repainting each node. Visible is restored
    ''' outside the Try, so the tree reappears even if the collapse throws.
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

    ''' <summary>
    ''' Same hide-and-restore pattern, applied to the selected node only. With no selection the
    ''' exception is caught and the tree is shown again.
    ''' </summary>
    Private Sub MenuUnexpandsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnexpandsel.Click
        Try
            TVStruktur.Visible = False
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
    ''' Opens the assignment dialog for the selected template, passing its numeric key and display
    ''' text.
    ''' </summary>
    Private Sub MnuAddFavoriten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddFavoriten.Click
        Dim f As New frmFavoritenZuordnung
        f.Dokumenttypnr = TagValue(TVStruktur.SelectedNode.Tag)
        f.TextBox1.Text = TVStruktur.SelectedNode.Text
        f.ShowDialog()
    End Sub

    Private Sub MnuFavoritentfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim strukturnr As Integer


        Dim myDokumentFavoriten As edokadb.clsDokumentfavoriten
        myDokumentFavoriten = New edokadb.clsDokumentfavoriten
        Dim myKey As edokadb.clsMyKey_Tabelle
        myKey = New edokadb.clsMyKey_Tabelle
        myKey.cpMainConnectionProvider = conn
        myDokumentFavoriten.iDokumenttypnr = CType(TagValue(TVStruktur.SelectedNode.Tag), Integer)

        myDokumentFavoriten.bAktiv = False
        myDokumentFavoriten.daMutiert_am = Now
        myDokumentFavoriten.iMutierer = Globals.MitarbeiterNr
        myDokumentFavoriten.Update()
        conn.CloseConnection(True)
        myDokumentFavoriten.Dispose()
        myKey.Dispose()


        Dim x As Long

    End Sub

    ''' <summary>
    ''' Shared by the menu item, double-click and the Enter key (through TVStruktur_KeyDown). Only
    ''' nodes whose tag prefix is DT_ or DP_ can start a creation, so folders and other nodes return
    ''' at once.
    ''' </summary>
    Private Sub MnuDokumenterstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokumenterstellen.Click, TVStruktur.DoubleClick
        Me.Cursor = Cursors.Default
        If TagArt(TVStruktur.SelectedNode.Tag) <> "DT_" And TagArt(TVStruktur.SelectedNode.Tag) <> "DP_" Then
            Exit Sub
        End If
        ' ImageIndex 62 marks a package in the template tree. It skips the barcode check and goes
        ' straight to Start_DP with the package flags set.
        If TVStruktur.SelectedNode.ImageIndex = 62 Then 'Dokumentpaket
            'This value will be returned to the calling method
            Dokumentvorlage = TagValue(TVStruktur.SelectedNode.Tag)
            'globale variables in order to select the correct sword submitter
            Globals.bckdokument = False
            Globals.EinzelDokument = False
            Globals.DokumentPaket = True
            Globals.Individuelles_Dokumentpaket = False

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Start_DP()
            Me.Close()
        Else 'It is a Dokument
            'this variable is used to differentiate between bck dokument and normal documents used when bc is not scanable
            Globals.EinzelDokument = False
            Globals.bckdokument = False
            Dokumentvorlage = TagValue(TVStruktur.SelectedNode.Tag)
            'Function tests if barcode must be fixed on the document to transfer


            If Not Check_Barcode() Then Exit Sub 'Cancel selected
            'as we don' t want messages if we are comming from frmedexvorlagenauswahl
            If Not Globals.bckdokument And Not Globals.EinzelDokument Then
                'This value will be returned to the calling method
                Dokumentvorlage = TagValue(TVStruktur.SelectedNode.Tag)
                'globale variables in order to select the correct sword submitter
                Globals.bckdokument = False
                Globals.EinzelDokument = False
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Start_Doc()
                Me.Close()
            Else
                If Globals.bckdokument Then
                    Start_BCK()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    Start_Einzeldokument()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The tree text changes before the database update. RenameNodeFavoritenstruktur ignores key 0,
    ''' so such nodes are renamed only on screen.
    ''' </summary>
    Private Sub mnuUmbenennen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUmbenennen.Click
        Dim newtext As String
        newtext = InputBox("Neuer Name:")
        If newtext = "" Then Exit Sub
        FavoritenStruktur.SelectedNode.Text = newtext
        RenameNodeFavoritenstruktur(TagValue(FavoritenStruktur.SelectedNode.Tag), FavoritenStruktur.SelectedNode.Text)
    End Sub


    ''' <summary>
    ''' Delete all Child Nodes
    ''' </summary>
    ''' <param name="pn">Parent Node</param>
    ''' <remarks></remarks>
    Public Sub DeleteNodes(ByVal pn As TreeNode)
        Dim tn As TreeNode
        For Each tn In pn.Nodes
            DelNode(tn)
            If (tn.GetNodeCount(False) > 0) Then DeleteNodes(tn)
        Next
    End Sub

    'Delete Node
    Private Sub DelNode(ByVal tn As TreeNode)

        Dim iNreintrag As Integer
        ' Nodes with image 69 are package records and are only marked inactive after reloading
        ' them. All other nodes are favourite rows deleted by record number. Each branch opens and
        ' closes the shared connection around its own call.
        If tn.ImageIndex = 69 Then

            Dim mydp As New edokadb.clsEdex_dokumentpaket
            mydp.cpMainConnectionProvider = conn
            mydp.iDokumentpaketnr = TagValue(tn.Tag)
            conn.OpenConnection()
            mydp.SelectOne()
            mydp.bAktiv = False
            mydp.Update()
            conn.CloseConnection(True)
            mydp.Dispose()
        Else
            Dim myFavoriten As edokadb.clsEDEX_Favoriten
            myFavoriten = New edokadb.clsEDEX_Favoriten
            myFavoriten.cpMainConnectionProvider = conn
            myFavoriten.iNreintrag = TagValue(tn.Tag)
            conn.OpenConnection()
            myFavoriten.Delete()
            conn.CloseConnection(True)
            myFavoriten.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' Deletes the selected favourites node together with its whole subtree, from the database and
    ''' from the tree, after the user confirms.
    ''' </summary>
    Private Sub mnuLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoeschen.Click

        Dim tn As TreeNode = FavoritenStruktur.SelectedNode




        Dim iKindNode As Integer
        Dim iNreintrag As Integer

        ' Root nodes cannot be deleted. Message 400 is shown instead.
        If tn.Parent Is Nothing Then
            MyMsg.show_standardmessage(400, MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim answer As MsgBoxResult
        ' The confirmation text depends on the node kind: 403 for entries, 402 for folders with
        ' image 1, and 401 for 68 folders. Each receives the node text as a placeholder.
        If tn.ImageIndex <> 1 And tn.ImageIndex <> 68 Then
            answer = MyMsg.show_MessageYesNo_ReplaceText(403, tn.Text, "")
        Else
            If tn.ImageIndex = 1 Then
                answer = MyMsg.show_MessageYesNo_ReplaceText(402, tn.Text, "")
            Else
                answer = MyMsg.show_MessageYesNo_ReplaceText(401, tn.Text, "")
            End If

        End If

        If answer = MsgBoxResult.No Then
            Exit Sub
        Else
            ' Children go first, then the node's own record, and only then is the node removed
            ' from the tree, so a database error leaves the node visible.
            DeleteNodes(FavoritenStruktur.SelectedNode)
            DelNode(tn)
            tn.Remove()
        End If

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim did As Integer
        Dim leererstellung As Boolean = False
        did = TagValue(TVStruktur.SelectedNode.Tag)
        ' DivFnkt.leererstellung decides whether the Office template is opened for empty creation.
        ' Its answer is passed straight to show_officevorlage along with the template key.
        If DivFnkt.leererstellung(3, did) Then leererstellung = True Else leererstellung = False
        DivFnkt.show_officevorlage(did, Me, leererstellung)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        If TagArt(TVStruktur.SelectedNode.Tag) <> "DT_" And TagArt(TVStruktur.SelectedNode.Tag) <> "DP_" Then
            Exit Sub
        End If

        ' Image 62 marks a package and opens the package info dialog with the key and title. All
        ' other nodes open the template info dialog, whose caption gets the node text appended.
        If TVStruktur.SelectedNode.ImageIndex = 62 Then
            Dim f As New frmDokumentpaketInfo
            Try
                f.Key = TagValue(TVStruktur.SelectedNode.Tag)
                f.Titel = TVStruktur.SelectedNode.Text
                f.ShowDialog()
                f.Dispose()

            Catch
            Finally
                f.Dispose()
            End Try
        Else
            Dim f As New frmDokumenttypInfo
            Try
                f.Key = TagValue(TVStruktur.SelectedNode.Tag)
                f.Text = f.Text & TVStruktur.SelectedNode.Text
                f.ShowDialog()
            Catch
            Finally
                f.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Enables the template preview item only for DT_ nodes. The empty-document item is shown only
    ''' when DivFnkt.leererstellung approves the selected key, so the menu matches the node
    ''' right-clicked.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        ' Windows selects the tree's first node when the tree gets focus; Mono leaves none.
        If TVStruktur.SelectedNode Is Nothing Then TVStruktur.SelectedNode = TVStruktur.Nodes(0)
        If TagArt(TVStruktur.SelectedNode.Tag) <> "DT_" Then
            MenuItem6.Enabled = False
        Else
            MenuItem6.Enabled = True
        End If

        Dim did As Integer = 0
        Dim leererstellung As Boolean = False
        did = TagValue(TVStruktur.SelectedNode.Tag)
        If DivFnkt.leererstellung(3, did) Then MnuEmptyDoc.Visible = True Else MnuEmptyDoc.Visible = False

    End Sub


    Private Sub MnuShowFavoriten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShowFavoriten.Click
        pnlFavoriten.Visible = True
        Load_Struktur("", True)
    End Sub


    Private Sub mnuDokument_erstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDokument_erstellen.Click
        DokumentErstellen()
    End Sub


    Private Sub mnuInfoDokumentvorlage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoDokumentvorlage.Click

        ' Images 68 and above are package kinds. A 70 node is a favourite entry pointing at a
        ' package, so its real package key is fetched with Get_dtnr_dpnr. Other package nodes use
        ' their tag number directly.
        If FavoritenStruktur.SelectedNode.ImageIndex >= 68 Then
            Dim f As New frmDokumentpaketInfo
            Try
                If FavoritenStruktur.SelectedNode.ImageIndex = 70 Then
                    f.Key = Get_dtnr_dpnr(TagValue(FavoritenStruktur.SelectedNode.Tag))
                Else
                    f.Key = TagValue(FavoritenStruktur.SelectedNode.Tag)
                End If

                f.Titel = FavoritenStruktur.SelectedNode.Text
                f.ShowDialog()
                f.Dispose()

            Catch
            Finally
                f.Dispose()
            End Try
        Else
            ' Document favourites always resolve their template key through Get_dtnr_dpnr, because
            ' the tag holds the favourite record number, not the template number.
            Dim f As New frmDokumenttypInfo
            Try
                f.Key = Get_dtnr_dpnr(TagValue(FavoritenStruktur.SelectedNode.Tag))

                f.Text = f.Text & FavoritenStruktur.SelectedNode.Text
                f.ShowDialog()
            Catch
            Finally
                f.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Dokumentpaket tells the caller whether the last selected template node has image 68.
    ''' </summary>
    Private Sub TVStruktur_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TVStruktur.AfterSelect
        Me.Dokumentpaket = False
        If TVStruktur.SelectedNode.ImageIndex = 68 Then Me.Dokumentpaket = True

    End Sub

    Private Sub TVStruktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TVStruktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            MnuDokumenterstellen_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Selects the node under the pointer so the context menu acts on it, then relabels the menu.
    ''' Images 60 to 67 get package wording, everything else document wording. Create and info are
    ''' enabled only on leaf nodes.
    ''' </summary>
    Private Sub TVStruktur_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TVStruktur.MouseDown

        Try

            With e
                selectPoint.Y = .Y
                selectPoint.X = .X
            End With
            FavoritenStruktur.AllowDrop = True
            Try
                TVStruktur.SelectedNode = TVStruktur.GetNodeAt(selectPoint)
            Catch
            End Try
            If TVStruktur.SelectedNode.ImageIndex < 60 Or TVStruktur.SelectedNode.ImageIndex > 67 Then
                MnuDokumenterstellen.Text = "Dokument erstellen"
                MenuItem8.Text = "Informationen zur Dokumentvorlage"
            Else
                MnuDokumenterstellen.Text = "Dokumentpaket auswählen"
                MenuItem8.Text = "Informationen zum Dokumentpaket"
            End If
            If TVStruktur.SelectedNode.GetNodeCount(False) < 1 Then
                MnuDokumenterstellen.Enabled = True
                MenuItem8.Enabled = True
            Else
                MnuDokumenterstellen.Enabled = False
                MenuItem8.Enabled = False
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' A drag from the template tree clears ItemMove, so a drop into favourites inserts a new
    ''' record. Only DT_ and DP_ nodes are dragged with the Copy effect.
    ''' </summary>
    Private Sub TVStruktur_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TVStruktur.ItemDrag
        ItemMove = False
        ' Set the drop effect to the Move effect and then start the drag. 
        If e.Button = MouseButtons.Left Then
            Select Case TagArt(TVStruktur.SelectedNode.Tag)
                Case "DT_"
                    TVStruktur.DoDragDrop(e.Item, DragDropEffects.Copy)
                Case "DP_"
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
    ''' Selects the node under the pointer before the context menu opens, then refreshes which menu
    ''' items apply to it.
    ''' </summary>
    Private Sub FavoritenStruktur_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FavoritenStruktur.MouseDown
        'Select the nodes where the mouse is at the time of the click
        With e
            selectPoint.Y = .Y
            selectPoint.X = .X
        End With
        Try
            FavoritenStruktur.SelectedNode = FavoritenStruktur.GetNodeAt(selectPoint)

        Catch
        End Try
        Update_Menu()
    End Sub

    ''' <summary>
    ''' Case order matters. 1 and 68 are folders and are tested first. The Is &gt; 60 case catches
    ''' 61 to 67 and 69 and above as packages before Is &gt; 1 catches 2 to 60 as documents. For
    ''' example, 70 gets package wording and 5 gets document wording. 0 disables everything.
    ''' </summary>
    Private Sub Update_Menu()
        If Not FavoritenStruktur.SelectedNode Is Nothing Then
            Select Case FavoritenStruktur.SelectedNode.ImageIndex
                Case 1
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

                Case Is > 60
                    mnuUmbenennen.Enabled = False
                    mnuNeuerOrdner.Enabled = False
                    mnuLoeschen.Enabled = True
                    mnuInfoDokumentvorlage.Enabled = True
                    mnuDokument_erstellen.Enabled = True
                    mnuDokument_erstellen.Enabled = True
                    mnuDokument_erstellen.Text = "Dokumentpaket auswählen"
                    mnuInfoDokumentvorlage.Text = "Informationen zum Dokumentpaket"

                Case Is > 1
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

    'Dokument erstellen
    Private Sub FavoritenStruktur_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FavoritenStruktur.DoubleClick
        DokumentErstellen()
    End Sub


    'Verschieben von Dokumenten, Ornder...
    Private Sub FavoritenStruktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FavoritenStruktur.KeyDown
        ' Ctrl+N creates a folder only if the menu allows it here. Ctrl+Up and Ctrl+Down reorder
        ' the selected node among its siblings through MoveNode.
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.N
                    If mnuNeuerOrdner.Enabled Then mnuNeuerOrdner_Click(sender, e)
                Case Keys.Up

                    MoveNode(1)
                Case Keys.Down

                    MoveNode(2)
            End Select
        End If


        If e.Control = False And e.Alt = False And e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.Enter
                    ' On folders (1 or 68) Enter toggles expansion. On any other node it creates
                    ' the document, but only if Update_Menu enabled creation for it.
                    If FavoritenStruktur.SelectedNode.ImageIndex = 1 Or FavoritenStruktur.SelectedNode.ImageIndex = 68 Then
                        If FavoritenStruktur.SelectedNode.IsExpanded Then
                            FavoritenStruktur.SelectedNode.Collapse()
                        Else
                            FavoritenStruktur.SelectedNode.Expand()
                        End If
                    Else
                        If mnuDokument_erstellen.Enabled Then DokumentErstellen()
                    End If
                Case Keys.F2
                    If mnuUmbenennen.Enabled Then mnuUmbenennen_Click(sender, e)
                Case Keys.Delete
                    If mnuLoeschen.Enabled Then mnuLoeschen_Click(sender, e)
                Case Keys.Up
                    Update_Menu()
                Case Keys.Down
                    Update_Menu()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Enter reloads the template tree with the search text and the current filter, then selects
    ''' the first root node if one exists.
    ''' </summary>
    Private Sub TxtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            Load_Struktur(TxtSearch.Text, False)
            Try
                TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds one of the two trees inside BeginUpdate and EndUpdate. Any failure is shown as a
    ''' message box, and the wait cursor is always reset at the end.
    ''' </summary>
    Private Sub Load_Struktur(ByVal Searchstring As String, ByVal favoriten As Boolean)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim doc As edokaDB.clsMyDokumentart

            doc = New edokaDB.clsMyDokumentart


            If favoriten Then
                FavoritenStruktur.BeginUpdate()
                FavoritenStruktur.Nodes.Clear()
                ' The image offset lets the loader point favourite nodes at the template images
                ' copied to the end of ImageList1.
                doc.Load_FavoritenStruktur(FavoritenStruktur, Searchstring, True, m_iImagesOffestImagelist1) 'allways include Dokumenttypbezeichnung 

                ' With no search text and an empty tree, a root record named Favoriten is inserted
                ' and the tree is loaded again, so it then shows the new root.
                If Searchstring = "" Then
                    If Not RootNodesFavoritenStrukturExist("Favoriten") Then
                        doc.Load_FavoritenStruktur(FavoritenStruktur, Searchstring, True, m_iImagesOffestImagelist1)
                    End If
                End If
                ' Expands the first two root nodes. With fewer than two roots this raises, and the
                ' Catch shows the error, so the selection steps after it are skipped.
                FavoritenStruktur.Nodes.Item(0).Expand()
                FavoritenStruktur.Nodes.Item(1).Expand()

                FavoritenStruktur.EndUpdate()
                If FavoritenStruktur.Nodes.Count > 0 Then
                    FavoritenStruktur.SelectedNode = FavoritenStruktur.Nodes.Item(0)
                End If
                FavoritenStruktur.Refresh()
                FavoritenStruktur.SelectedNode.Checked = True


            Else
                TVStruktur.BeginUpdate()
                ' The template tree is filled using the current filter combo value, then fully
                ' expanded so search hits are visible at once.
                doc.Load_Neue_Dokumente(TVStruktur, Searchstring, False, CType(mcbfilter.SelectedValue, Integer))
                TVStruktur.ExpandAll()
                TVStruktur.EndUpdate()
                If TVStruktur.Nodes.Count > 0 Then
                    TVStruktur.SelectedNode = TVStruktur.Nodes.Item(0)
                    TVStruktur.Refresh()
                    TVStruktur.SelectedNode.Checked = True

                End If
            End If


            doc.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads the favourite record, overwrites its name together with the editor, timestamp,
    ''' language and client number, and saves it. Key 0 returns without any database work.
    ''' </summary>
    Private Sub RenameNodeFavoritenstruktur(ByVal dokumentfavoritennr As Integer, ByVal NodeText As String)
        Dim MyDoc_Favorit As edokadb.clsEDEX_Favoriten


        If dokumentfavoritennr = 0 Then Exit Sub
        MyDoc_Favorit = New edokadb.clsEDEX_Favoriten
        MyDoc_Favorit.cpMainConnectionProvider = conn

        conn.OpenConnection()
        MyDoc_Favorit.iNreintrag = dokumentfavoritennr
        MyDoc_Favorit.SelectOne()
        MyDoc_Favorit.daMutiert_am = Now
        MyDoc_Favorit.iMutierer = Globals.MitarbeiterNr
        MyDoc_Favorit.sBezeichnung = NodeText
        MyDoc_Favorit.bAktiv = True
        MyDoc_Favorit.iSprache = Globals.Sprache
        MyDoc_Favorit.iMandantnr = Globals.MandantNr
        MyDoc_Favorit.Update()

        conn.CloseConnection(True)

    End Sub

    ''' <summary>
    ''' Answer of DocumentAllreadyExists: insert a new favourite, overwrite the existing one, or
    ''' leave it unchanged.
    ''' </summary>
    Public Enum EnumFavoritenDokumentenAktion
        NichtUebreschreiben = 0
        Einfuegen = 1
        Ueberschreiben = 2
    End Enum

    ''' <summary>
    ''' Asks a stored procedure whether the structure already holds the template. Any returned row
    ''' counts as a duplicate. The user then chooses between overwriting (message 23, Yes) and
    ''' keeping it. No rows means a plain insert.
    ''' </summary>
    Private Function DocumentAllreadyExists(ByVal strukturnr As Integer, ByVal doktypnr As Integer) As EnumFavoritenDokumentenAktion
        Dim cmd As New SqlClient.SqlCommand
        Dim tbl As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim retwert As EnumFavoritenDokumentenAktion = EnumFavoritenDokumentenAktion.Einfuegen

        Try

            cmd.CommandText = "dbo.SP_Favorit_bereits_vorhanden"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn.scoDBConnection

            cmd.Parameters.Add(New SqlClient.SqlParameter("@strukturnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, strukturnr))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@doktypnr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, doktypnr))

            da.Fill(tbl)

        Catch ex As Exception
            ' Database errors are rethrown with the procedure name in the message, and the
            ' original exception is kept as the inner exception.
            Throw New Exception("Dokumenterstellung::" & "Generic_Select" & "::" & cmd.CommandText & "::" & "Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
        If tbl.Rows.Count > 0 Then
            If MyMsg.Show_MessageYesNo(23) = MsgBoxResult.Yes Then
                retwert = EnumFavoritenDokumentenAktion.Ueberschreiben
            Else
                retwert = EnumFavoritenDokumentenAktion.NichtUebreschreiben
            End If
        Else
            retwert = EnumFavoritenDokumentenAktion.Einfuegen
        End If

        Return retwert

    End Function

    Private Function Get_dtnr_dpnr(ByVal nreintrag As Integer) As Integer
        Dim con As New SqlConnection
        Dim cmd As New SqlCommand
        Dim da As SqlDataAdapter
        con = conn.scoDBConnection
        con.Open()
        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "dbo.edex_sp_get_dtdp_key"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@nreintrag", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Default, nreintrag))
            .Parameters.Add(New SqlParameter("@key", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            .Connection = con
            .ExecuteNonQuery()

        End With
        cmd.Dispose()
        con.Close()

        Return cmd.Parameters("@key").Value
    End Function


    ''' <summary>
    ''' Looks up the favourite record number for a template and the current employee through an
    ''' output parameter.
    ''' </summary>
    Private Function GetDokumentFavoritNr(ByVal DokumenttypNr As Integer) As Integer

        Dim DokumentFavoritNr As Integer

        Dim con As New SqlConnection
        Dim cmd As New SqlCommand

        con = conn.scoDBConnection
        con.Open()
        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = "sp_get_DokumentFavoritNr"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@MitarbeiterNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Default, Globals.MitarbeiterNr))
            .Parameters.Add(New SqlParameter("@DokumenttypNr", SqlDbType.Int, 4, ParameterDirection.Input, False, 10, 0, "", DataRowVersion.Default, DokumenttypNr))
            .Parameters.Add(New SqlParameter("@DokumentFavoritNr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, DokumentFavoritNr))

            .Connection = con
            .ExecuteNonQuery()
            DokumentFavoritNr = CType(.Parameters("@DokumentFavoritNr").Value, Integer)
        End With
        cmd.Dispose()
        con.Close()

        Return DokumentFavoritNr

    End Function

    ''' <summary>
    ''' Depth-first search over a node and all its following siblings, using FirstNode and NextNode.
    ''' A match becomes the selected node, and its own children and later siblings are not searched.
    ''' </summary>
    Private Sub SearchDokFavoritenNode(ByRef TV As TreeView, ByVal tn As TreeNode, ByRef Tag As String)
        If tn.Tag = Tag Then
            TV.SelectedNode = tn
        Else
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
        End If
    End Sub


    ''' <summary>
    ''' The toolbar buttons decide the layout. With both panes shown, the template tree docks left,
    ''' a splitter follows, and favourites fill the rest. With one pane shown, that pane fills the
    ''' form. The filter and search controls follow the template tree's visibility.
    ''' </summary>
    Private Sub ShowControls()
        TVStruktur.Visible = ToolBar1.Buttons(2).Pushed
        Label1.Visible = TVStruktur.Visible
        mcbfilter.Visible = TVStruktur.Visible
        ComboBox1.Visible = TVStruktur.Visible
        ToolBar1.Buttons(5).Visible = TVStruktur.Visible
        TxtSearch.Visible = TVStruktur.Visible

        pnlFavoriten.Visible = ToolBar1.Buttons(3).Pushed

        If TVStruktur.Visible Then
            If pnlFavoriten.Visible Then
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
            If pnlFavoriten.Visible Then
                Splitter2.Visible = False
                pnlFavoriten.Dock = DockStyle.Fill
            End If
        End If


    End Sub

    ''' <summary>
    ''' The window is first restored to normal size, then set to 960 pixels wide when both panes are
    ''' shown and to 560 in every other case.
    ''' </summary>
    Private Sub formatForm()
        'Std 560
        Me.WindowState = FormWindowState.Normal

        If TVStruktur.Visible And Not pnlFavoriten.Visible Then Me.Width = 560
        If TVStruktur.Visible And pnlFavoriten.Visible Then Me.Width = 960
        If Not TVStruktur.Visible And pnlFavoriten.Visible Then Me.Width = 560
        If Not TVStruktur.Visible And Not pnlFavoriten.Visible Then Me.Width = 560
    End Sub

    ''' <summary>
    ''' Starts creation from the favourites tree. Folders (1 and 68) do nothing. The image decides
    ''' the path: 69 is a personal package, 70 a favourite pointing at a package, and anything else
    ''' a favourite pointing at a template.
    ''' </summary>
    Private Sub DokumentErstellen()
        Dim DokumentFavoritenNr As Integer
        If FavoritenStruktur.SelectedNode.ImageIndex <> 1 And FavoritenStruktur.SelectedNode.ImageIndex <> 68 Then
            'Dokumenterstellung aus Favoritenfenster heraus
            If FavoritenStruktur.SelectedNode.ImageIndex = 69 Then
                'Dokumentpaket

                'Set the return value for the calling Funktion 
                Dokumentvorlage = TagValue(FavoritenStruktur.SelectedNode.Tag)

                Dim dp As New edokadb.clsEdex_dokumentpaket

                dp.cpMainConnectionProvider = conn
                dp.iDokumentpaketnr = Dokumentvorlage

                dp.SelectOne()

                If dp.bAktiv = False Then


                    MyMsg.show_standardmessage(50104, MsgBoxStyle.Exclamation)  ' Record has been deleted

                    dp.Dispose()
                    Exit Sub
                End If

                dp.Dispose()

                'set the gobals
                'DokumentPaket defines which sword manager will be loaded
                Globals.DokumentPaket = True
                ' Individuelles_Dokumentpaket is True only on this path. Package favourites under
                ' 70 set it False.
                Globals.Individuelles_Dokumentpaket = True
                Globals.bckdokument = False
                Globals.EinzelDokument = False
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Start_DP()
                Me.Close()
            ElseIf FavoritenStruktur.SelectedNode.ImageIndex = 70 Then  '68 + 8
                'Get Real Dokumenttypnr

                DokumentFavoritenNr = Get_dtnr_dpnr(TagValue(FavoritenStruktur.SelectedNode.Tag))
                Dokumentvorlage = DokumentFavoritenNr


                'Selection of Dokumentpaket
                Dim dp As New edokadb.clsEdex_dokumentpaket

                dp.cpMainConnectionProvider = conn
                dp.iDokumentpaketnr = Dokumentvorlage

                dp.SelectOne()
                If dp.bAktiv = False Then

                    MyMsg.show_standardmessage(50104, MsgBoxStyle.Exclamation)
                    dp.Dispose()
                    Exit Sub
                End If
                dp.Dispose()
                'Selected Dokumentpaket
                'set Globals: sword manager will be selected during generation


                Globals.DokumentPaket = True
                Globals.Individuelles_Dokumentpaket = False
                Globals.bckdokument = False
                Globals.EinzelDokument = False

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Start_DP()
                Me.Close()
            Else
                'Dokumenttyp
                'Set the return Value for the calling Funktion

                'Get Real Dokumenttypnr

                DokumentFavoritenNr = Get_dtnr_dpnr(TagValue(FavoritenStruktur.SelectedNode.Tag))
                Dokumentvorlage = DokumentFavoritenNr


                Dim dt As New edokadb.clsDokumenttyp

                dt.cpMainConnectionProvider = conn
                dt.iDokumenttypnr = Dokumentvorlage

                dt.SelectOne()
                If dt.bAktiv.Value = False Or dt.bAnzeigeZurDokumenterstellung = False Then


                    MyMsg.show_standardmessage(50103, MsgBoxStyle.Exclamation)  ' Record has been deleted
                    dt.Dispose()
                    Exit Sub
                End If
                dt.Dispose()

                'set the gobals
                'DokumentPaket defines which sword manager will be loaded
                Globals.bckdokument = False
                Globals.EinzelDokument = False


                ' As in the template tree, Check_Barcode sets the flags that choose between
                ' barcode, native-only and ordinary creation. Cancelling inside it aborts without
                ' closing.
                If Not Check_Barcode() Then Exit Sub
                Me.DialogResult = Windows.Forms.DialogResult.OK

                If Globals.bckdokument Then
                    Start_BCK()
                Else
                    If Globals.EinzelDokument Then
                        Start_Einzeldokument()

                    Else
                        Start_Doc()
                    End If
                End If

                Me.Close()


            End If
        End If

    End Sub

    ''' <summary>
    ''' Decides whether a barcode label step is needed for the template in Dokumentvorlage. It
    ''' returns False when the user cancels, and sets BarcodeID, Globals.bckdokument or
    ''' Globals.EinzelDokument for the callers to read.
    ''' </summary>
    Private Function Check_Barcode() As Boolean



        If Not edex_vorlagenauswahl Then
            'check if barcode must be fixed on the document to transfer
            Dim myDoctype As New edokadb.clsDokumenttyp
            myDoctype.cpMainConnectionProvider = conn
            myDoctype.iDokumenttypnr = Dokumentvorlage
            myDoctype.SelectOne()
            BarcodeID = ""
            Check_Barcode = True
            Dim tmp As Boolean = False
            Dim Import_tmp As Boolean = False
            ' Native-only types skip all label questions. They set EinzelDokument and succeed,
            ' which later routes them to Start_Einzeldokument.
            If myDoctype.bNurnative.Value Then
                Globals.EinzelDokument = True
                Check_Barcode = True
            Else

                If myDoctype.bElDokImport.Value Then Import_tmp = True

                ' Example: a type returned but not created gets tmp True, so the label dialog
                ' always opens. A type both returned and created asks the user unless
                ' DivFnkt.BC_Uebersteuerung applies, which also leads to the label dialog.
                If myDoctype.bDokument_wird_retourniert.Value And Not myDoctype.bDokument_wird_erstellt.Value Then
                    'the document already is a bc document no need to add one
                    tmp = True
                End If
                If myDoctype.bDokument_wird_retourniert.Value And myDoctype.bDokument_wird_erstellt.Value Then
                    If Not DivFnkt.BC_Uebersteuerung(myDoctype.iDokumenttypnr.Value) Then

                        'ask the user if there is a barcode on the document
                        Dim frmbcquestion As New frmbcquestion

                        frmbcquestion.ShowDialog()

                        ' In the question dialog, Abort means "no barcode on the document", so a
                        ' label is needed (tmp True). OK means a barcode is already present.
                        If frmbcquestion.DialogResult = Windows.Forms.DialogResult.Abort Then
                            'transfer without barcodekleber
                            tmp = True
                        End If
                        If frmbcquestion.DialogResult = Windows.Forms.DialogResult.OK Then
                            tmp = False
                        End If
                        frmbcquestion.Dispose()
                    Else
                        tmp = True
                    End If

                End If
                If tmp Then

                    'A solution must be found to sort within the doctypenr
                    'if a document has more than one doctype attached.
                    'One posibility would be to include sort in the 
                    'runt_z... programs / update of edok has to be acceessed

                    Dim bk As New frmBarcodeKleber

                    bk.ShowDialog()
                    ' An OK label dialog stores its barcode and marks a barcode creation. Abort or
                    ' any other result cancels the whole creation.
                    If bk.DialogResult = Windows.Forms.DialogResult.Abort Then
                        'Don't create sword package
                        'INFO::OK is different because ttflabel is included in ed package
                        Check_Barcode = False
                    ElseIf bk.DialogResult = Windows.Forms.DialogResult.OK Then
                        BarcodeID = bk.BarcodeID
                        Check_Barcode = True
                        Globals.bckdokument = True
                    Else
                        Check_Barcode = False
                    End If
                End If
                ' Types with electronic import open the label dialog in import mode. On OK it also
                ' records the chosen import file name from the dialog's label.
                If Import_tmp Then

                    'A solution must be found to sort within the doctypenr
                    'if a document has more than one doctype attached.
                    'One posibility would be to include sort in the 
                    'runt_z... programs / update of edok has to be acceessed

                    Dim bk As New frmBarcodeKleber(True)

                    bk.ShowDialog()
                    If bk.DialogResult = Windows.Forms.DialogResult.Abort Then
                        'Don't create sword package
                        'INFO::OK is different because ttflabel is included in ed package
                        Check_Barcode = False
                    ElseIf bk.DialogResult = Windows.Forms.DialogResult.OK Then
                        Dokument_Importfilename = bk.Label2.Text
                        BarcodeID = bk.BarcodeID
                        Check_Barcode = True
                        Globals.bckdokument = True
                    Else
                        Check_Barcode = False
                    End If
                End If

            End If

        Else
            Check_Barcode = True
        End If

    End Function

    ''' <summary>
    ''' Returns True when the favourites tree already has nodes. Otherwise it inserts a root
    ''' structure record (parent 0, sort 0, image 1) and returns False, so the caller reloads the
    ''' tree.
    ''' </summary>
    Private Function RootNodesFavoritenStrukturExist(Optional ByVal RootNodetext As String = "Favoriten") As Boolean
        Dim tmp As Boolean = True
        If FavoritenStruktur.Nodes.Count < 1 Then

            Dim myFavoriten As edokadb.clsDokumentfavoriten_struktur
            myFavoriten = New edokadb.clsDokumentfavoriten_struktur
            tmp = False
            myFavoriten.cpMainConnectionProvider = conn
            conn.OpenConnection()
            myFavoriten.iMitarbeiternr = Globals.MitarbeiterNr
            myFavoriten.sBezeichnung = RootNodetext
            myFavoriten.iParentid = 0
            myFavoriten.iSort = 0
            myFavoriten.iImageindex = 1
            myFavoriten.iImageindexopen = 1
            myFavoriten.sBeschreibung = "Root Knoten"
            myFavoriten.iMandantnr = Globals.MandantNr
            myFavoriten.iSprache = 1
            myFavoriten.bAktiv = True
            myFavoriten.iMutierer = Globals.MitarbeiterNr
            myFavoriten.daErstellt_am = Now
            myFavoriten.daMutiert_am = Now
            myFavoriten.Insert()
            conn.CloseConnection(True)

        End If
        Return tmp
    End Function

    ''' <summary>
    ''' Loads the filter choices for the template tree from a stored procedure. Any failure is
    ''' rethrown with a prefix naming the filter.
    ''' </summary>
    Private Function Get_Filter() As DataTable
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Try
            cmd.CommandText = "dbo.sp_get_Filter_NeueDokumente"
            cmd.CommandType = CommandType.StoredProcedure
            Dim dt As New DataTable
            cmd.Connection = conn.scoDBConnection
            da.Fill(dt)

            Return dt
        Catch ex As Exception
            Throw New Exception("Get_Filter_NeueDokumente::" & "Error occured." & ex.Message, ex)
        Finally

            cmd.Dispose()
            da.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' A user change of the filter is saved in Globals so the next dialog restores it, and the
    ''' template tree is reloaded with the current search text.
    ''' </summary>
    Private Sub mcbfilter_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbfilter.SelectedValueChanged
        If On_Load Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Globals.Vorlagenfilter = mcbfilter.SelectedValue
        Load_Struktur(TxtSearch.Text, False)
        Try
            TVStruktur.SelectedNode = TVStruktur.Nodes(0)
        Catch
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        If Not ToolBar1.Buttons(2).Pushed Then
            Globals.HTMLHelp.ShowHelpToc("favoriten")
        Else
            Globals.HTMLHelp.ShowHelpToc("vorlagenauswahl")
        End If
    End Sub

    ''' <summary>
    ''' A drag that starts inside favourites sets ItemMove, so the drop relocates the existing node
    ''' instead of inserting a copy.
    ''' </summary>
    Private Sub FavoritenStruktur_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles FavoritenStruktur.ItemDrag
        ItemMove = True
        FavoritenStruktur.AllowDrop = True
        If e.Button = MouseButtons.Left Then

            FavoritenStruktur.DoDragDrop(e.Item, DragDropEffects.Copy)
        End If
    End Sub

    Private Sub Favoritenstruktur_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FavoritenStruktur.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
            FavoritenStruktur.AllowDrop = True
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Sets the drop effect while a node is dragged over favourites and selects the node under the
    ''' pointer, which the move drop later uses as its target.
    ''' </summary>
    Public Sub Favoritenstruktur_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FavoritenStruktur.DragOver
        Dim destinationNode As TreeNode
        Dim NodeAtLoc As TreeNode


        ' Check whether the current data format can be dragged. 

        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub

        Dim tv As TreeView = CType(sender, TreeView)

        ' Convert the e.X, e.Y coordinate to coordinate within the TreeView control. 
        Dim NodeBeingDragged As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        Dim namePoint As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

        ' Get the node underneath the mouse pointer.
        NodeAtLoc = tv.GetNodeAt(namePoint)

        ' See whether the TreeNode is being dragged within the TreeView control. 
        If NodeAtLoc Is Nothing Then
            ' The TreeNode is not being dragged within the TreeView control.
            'Copy is ajusted in dragdrop

            Exit Sub
        End If

        ' Select the node underneath the TreeNode.
        tv.SelectedNode = NodeAtLoc
        'If the node where the dragig TreeNode is hooked on had a Dokumenttype ImageOffset = 60
        'The TreeNode can not be dragged

        If (NodeBeingDragged.ImageIndex <= 60 Or NodeBeingDragged.ImageIndex = 75 Or NodeBeingDragged.ImageIndex = 76) And Not NodeAtLoc.ImageIndex = 1 Then
            e.Effect = DragDropEffects.None
        ElseIf NodeBeingDragged.ImageIndex >= 60 And Not NodeBeingDragged.ImageIndex = 71 And Not NodeBeingDragged.ImageIndex = 72 And Not NodeBeingDragged.ImageIndex = 67 And Not NodeBeingDragged.ImageIndex = 68 And Not NodeBeingDragged.ImageIndex = 75 And Not NodeBeingDragged.ImageIndex = 76 And Not NodeAtLoc.ImageIndex = 68 Then
            e.Effect = DragDropEffects.None
        Else
            'To avoid reposition to the same folder
            If Not tv.SelectedNode Is NodeAtLoc Then


                tv.SelectedNode = NodeAtLoc
            End If


            Dim draggedNode As TreeNode = _
            CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' Do not allow parent folders to be dropped into one of their child folders.
            Dim parentNode As TreeNode = NodeAtLoc
            While Not parentNode Is Nothing
                If parentNode Is draggedNode Then
                    'cancel the drag if the location isn't valid.
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If
                parentNode = parentNode.Parent
            End While
            e.Effect = DragDropEffects.Copy

        End If

    End Sub

    ''' <summary>
    ''' Template-tree drags insert a new favourite. Favourites drags move the dragged node under the
    ''' node DragOver selected, and then every child of that target is saved again so stored parents
    ''' and sort positions match the tree.
    ''' </summary>
    Private Sub Favoritenstruktur_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FavoritenStruktur.DragDrop
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub
        Dim tv As TreeView = CType(sender, TreeView)
        ' Check whether the current data format can be dragged. 

        If Not ItemMove Then
            FavoritenStruktur_Dragdrop_insert(sender, e)
        Else

            Dim draggedNode As TreeNode = _
                CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            Dim secNode As TreeNode = tv.SelectedNode

            draggedNode.Remove()

            If secNode Is Nothing Then
                tv.Nodes.Add(draggedNode)
            Else
                secNode.Nodes.Add(draggedNode)
            End If
            draggedNode.EnsureVisible()

            ' Show the user that the drop has completed.
            tv.SelectedNode = draggedNode


            'Update Tag Values in Database
            Dim tn As TreeNode = secNode
            Dim i As Integer = tn.GetNodeCount(True)

            For i = 0 To secNode.GetNodeCount(False) - 1
                Save_Nodedata(tn.Nodes(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes a node's parent key (from the parent's tag) and its position among siblings through a
    ''' stored procedure. The idp flag is 1 for package nodes with image 69. The node must have a
    ''' parent.
    ''' </summary>
    Private Sub Save_Nodedata(ByVal tn As TreeNode)
        Dim iKey As Integer
        Dim Isidp As Integer
        Dim iIndex As Integer
        Dim iValue As Integer

        If tn.ImageIndex = 69 Then
            Isidp = 1
            iKey = TagValue(tn.Tag)
        Else
            iKey = TagValue(tn.Tag)
            Isidp = 0
        End If

        iIndex = tn.Index
        iValue = TagValue(tn.Parent.Tag)
        Dim cmd As New SqlCommand
        cmd.CommandText = "edex_sp_dokumentpaketstruktur_update"
        cmd.CommandType = CommandType.StoredProcedure
        Dim tbl As New DataTable
        Dim da As New SqlDataAdapter(cmd)

        cmd.Parameters.Add(New SqlParameter("@key", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, iKey))
        cmd.Parameters.Add(New SqlParameter("@value", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, iValue))
        cmd.Parameters.Add(New SqlParameter("@indexnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, iIndex))
        cmd.Parameters.Add(New SqlParameter("@idp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Isidp))
        cmd.Connection = conn.scoDBConnection

        Try
            conn.OpenConnection()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw New Exception("Vorlagenauswahl::" & cmd.CommandText & "::" & "Error occured." & ex.Message, ex)
        Finally
            conn.CloseConnection(True)
            cmd.Dispose()
            da.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Adds a favourite for a template dragged from the template tree. Dropping onto an entry
    ''' instead of a folder puts the new node beside it, under the entry's parent.
    ''' </summary>
    Private Sub FavoritenStruktur_Dragdrop_insert(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim Strukturnr As Integer
        Dim destinationNode As TreeNode
        Dim NewNode As TreeNode
        Dim NodeAtLoc, NewParentnode As TreeNode

        Dim NodeBeeingDragged As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        Dim namePoint As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

        ' Get the node underneath the mouse pointer.
        NodeAtLoc = DirectCast(sender, TreeView).GetNodeAt(namePoint)

        If NodeAtLoc.ImageIndex <> 1 And NodeAtLoc.ImageIndex <> 68 Then
            NewParentnode = NodeAtLoc.Parent
            Strukturnr = TagValue(NewParentnode.Tag)
        Else
            NewParentnode = NodeAtLoc
            Strukturnr = TagValue(NewParentnode.Tag)
        End If

        NewNode = NewParentnode.Nodes.Add(NodeBeeingDragged.Text)

        ' Favourite copies are drawn 8 positions further in the image list. For example, a package
        ' with image 62 appears as 70, the value DokumentErstellen treats as a package favourite.
        ' The record keeps the original index.
        NewNode.ImageIndex = NodeBeeingDragged.ImageIndex + 8
        NewNode.SelectedImageIndex = NodeBeeingDragged.SelectedImageIndex + 8


        Dim MyDoc_Favorit As edokadb.clsEDEX_Favoriten


        MyDoc_Favorit = New edokadb.clsEDEX_Favoriten

        MyDoc_Favorit.cpMainConnectionProvider = conn
        MyDoc_Favorit.sBezeichnung = NodeBeeingDragged.Text
        MyDoc_Favorit.bAktiv = True
        MyDoc_Favorit.daErstellt_am = Now
        MyDoc_Favorit.daMutiert_am = Now
        MyDoc_Favorit.iMandantnr = Globals.MandantNr
        MyDoc_Favorit.iMitarbeiternr = Globals.MitarbeiterNr
        MyDoc_Favorit.iMutierer = Globals.MitarbeiterNr
        MyDoc_Favorit.iParentid = CType(TagValue(NodeAtLoc.Tag), Integer)
        MyDoc_Favorit.iSort = NewNode.Index
        MyDoc_Favorit.iSprache = Globals.Sprache


        MyDoc_Favorit.iImageindex = NodeBeeingDragged.ImageIndex
        MyDoc_Favorit.iImageindexopen = NodeBeeingDragged.SelectedImageIndex


        ' Drops onto a node with image 68 or above flag the favourite as a package. Either way the
        ' dragged node's tag number is stored as the referenced template or package key.
        If NodeAtLoc.ImageIndex >= 68 Then ' tmp = 68 is a documentpackage
            MyDoc_Favorit.bDp = True
            MyDoc_Favorit.iDtnr_dpnr = TagValue(NodeBeeingDragged.Tag)
        Else
            MyDoc_Favorit.bDp = False
            MyDoc_Favorit.iDtnr_dpnr = TagValue(NodeBeeingDragged.Tag)
        End If

        MyDoc_Favorit.bStddp = False
        MyDoc_Favorit.bStrukturelement = False


        conn.OpenConnection()


        Try
            MyDoc_Favorit.Insert()
            Strukturnr = MyDoc_Favorit.iNreintrag.Value
            ' The new node gets a tag only if the insert succeeds. After a failure it stays in the
            ' tree without a tag, and the error is swallowed.
            NewNode.Tag = TagArt(NewParentnode.Tag) & LTrim(Str(Strukturnr))
            NewParentnode.ExpandAll()
        Catch
        Finally
            conn.CloseConnection(True)
            MyDoc_Favorit.Dispose()

        End Try

        ' Drops stay disabled until a mouse-down in the template tree or the next favourites drag
        ' enables them again.
        FavoritenStruktur.AllowDrop = False
        e.Effect = DragDropEffects.None
        NodeBeeingDragged = Nothing
        NodeAtLoc = Nothing
        e.Effect = DragDropEffects.None
    End Sub

    ''' <summary>
    ''' Direction 1 moves the selected node one place up, 2 one place down, by removing it and
    ''' inserting it again at the new index. Afterwards every sibling is saved, so stored sort
    ''' numbers equal tree indexes. For example, moving index 2 up swaps it with index 1.
    ''' </summary>
    Private Sub MoveNode(ByVal direction As Integer)

        Dim thenode As TreeNode
        Dim theparent As TreeNode
        Dim newindex As Integer
        Dim i As Integer

        thenode = FavoritenStruktur.SelectedNode

        If thenode.Parent Is Nothing Then Exit Sub
        theparent = thenode.Parent

        If theparent.GetNodeCount(True) < 1 Then Exit Sub

        'up
        If direction = 1 And thenode.Index > 0 Then
            newindex = thenode.Index - 1
            thenode.Remove()
            theparent.Nodes.Insert(newindex, thenode)
        End If

        'down
        If direction = 2 And thenode.Index < theparent.GetNodeCount(True) Then
            newindex = thenode.Index + 1
            thenode.Remove()
            theparent.Nodes.Insert(newindex, thenode)
        End If

        'Update Tag Values in Database

        For i = 0 To theparent.GetNodeCount(False) - 1

            Save_Nodedata(theparent.Nodes(i))
        Next

        ' Searches the tree again by the moved node's tag, so the moved entry can be found and
        ' kept selected.
        DivFnkt.Searchnode(FavoritenStruktur, thenode.Tag, 0)

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        MoveNode(1)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        MoveNode(2)
    End Sub

    ''' <summary>
    ''' Returns the three-character kind prefix of a tag. For example, "DT_123" gives "DT_". Tags
    ''' shorter than three characters raise an exception.
    ''' </summary>
    Private Function TagArt(ByVal tag As String) As String
        Return tag.Substring(0, 3)
    End Function

    ''' <summary>
    ''' Returns everything after the prefix, so "DT_123" gives "123". The string is converted
    ''' implicitly wherever an Integer or Long is assigned.
    ''' </summary>
    Private Function TagValue(ByVal tag As String) As String
        Return tag.Substring(3, Len(tag) - 3)
    End Function

    ''' <summary>
    ''' Every item starts disabled. Images from 68 up enable package management and new packages.
    ''' Personal packages (69) can also be edited, copied and copied for another employee. Package
    ''' favourites (70) can only be copied.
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
    ''' After any package dialog the favourites tree is cleared and fully reloaded, so new or
    ''' changed packages show up.
    ''' </summary>
    Private Sub MnuNeuesDokumentpaket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeuesDokumentpaket.Click
        Dim dl As New frmDokumentpaketdefinition(True, 0, True)
        dl.ShowDialog()
        FavoritenStruktur.Nodes.Clear()
        Load_Struktur("", True)
    End Sub

    Private Sub MnuIDVBearbeitung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuIDVBearbeitung.Click
        Dim dl As New frmDokumentpaketdefinition(False, TagValue(FavoritenStruktur.SelectedNode.Tag), True)
        dl.ShowDialog()
        dl.Dispose()
        FavoritenStruktur.Nodes.Clear()
        Load_Struktur("", True)
    End Sub

    Private Sub MnuDokumentpaketKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokumentpaketKopieren.Click
        Dim dl As frmDokumentpaketdefinition
        ' A 70 favourite is resolved to its package key before copying. A personal package uses
        ' its tag number directly.
        If FavoritenStruktur.SelectedNode.ImageIndex = 70 Then
            dl = New frmDokumentpaketdefinition(False, Get_dtnr_dpnr(TagValue(FavoritenStruktur.SelectedNode.Tag)), True)
        Else
            dl = New frmDokumentpaketdefinition(False, TagValue(FavoritenStruktur.SelectedNode.Tag), True)
        End If

        dl.Kopie = True
        dl.ShowDialog()
        dl.Dispose()
        FavoritenStruktur.Nodes.Clear()
        Load_Struktur("", True)
    End Sub

    Private Sub MnuMaKopie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMAKopie.Click

        Dim i As Integer
        Dim MyMitarbeiterselektion As frmMitarbeiterSelektion = New frmMitarbeiterSelektion
        i = MyMitarbeiterselektion.ShowDialog()
        ' 1 is the value of DialogResult.OK, so any other result from the employee picker cancels
        ' the copy.
        If i <> 1 Then Exit Sub 'geändert
        i = MyMitarbeiterselektion.Mitarbeiternr
        MyMitarbeiterselektion.Dispose()

        Dim dl As New frmDokumentpaketdefinition(TagValue(FavoritenStruktur.SelectedNode.Tag), i)
        dl.Show()
        dl.Dispose()

        MyMsg.show_standardmessage(415, MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' For an existing partner, the template must suit the partner type, DivFnkt.Erstellung_Erlaubt
    ''' must return 0 (1 and 2 show their own messages), and Check_Dokumenterstellung must not
    ''' return 1. Passing these sets the result type "N" for the caller.
    ''' </summary>
    Private Sub Start_Doc()

        If Bestehenderpartner Then 'check if DT can be used
            'Memberprofile disabled
            If DivFnkt.PartnerTyp(BestBPNr) = ENUM_Partnertyp.EDOKA_Interessent And Not DivFnkt.EDOKA_Partner_Dokument(3, Dokumentvorlage) Then
                MyMsg.show_standardmessage(110, MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Select Case DivFnkt.Erstellung_Erlaubt(BestBPNr, Dokumentvorlage)
                Case 0 'ok
                Case 1
                    MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Case 2
                    MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
            'Test if Doc can be created
            If DivFnkt.Check_Dokumenterstellung(1, Dokumentvorlage, BestBPNr) = 1 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        Dim ProfilName As String

        ProfilName = ""


        ' BestBPNr is an Integer assigned to a String property, so partner 4711 becomes "4711".
        ' Without a partner the value is empty.
        If Bestehenderpartner Then BestehenderBP = BestBPNr Else BestehenderBP = ""

        DocType_To_Create = "N"
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Cursor = Cursors.Default

        Me.Close()
    End Sub

    ''' <summary>
    ''' Packages skip the partner checks, use "0" instead of an empty string when there is no
    ''' partner, record the package use for the current employee, and return type "DP".
    ''' </summary>
    Private Sub Start_DP()
        'Dokumentart DP 

        If Bestehenderpartner Then BestehenderBP = BestBPNr Else BestehenderBP = "0"
        If Globals.DokumentPaket Then
            DocType_To_Create = "DP"
            Me.DialogResult = Windows.Forms.DialogResult.OK


            Me.Cursor = Cursors.Default

            insert_used_dp(Dokumentvorlage, 0)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same partner checks as Start_Doc except Check_Dokumenterstellung, and the result type "BCK"
    ''' marks creation with a barcode label.
    ''' </summary>
    Private Sub Start_BCK()
        If Bestehenderpartner Then
            If DivFnkt.PartnerTyp(BestBPNr) = ENUM_Partnertyp.EDOKA_Interessent And Not DivFnkt.EDOKA_Partner_Dokument(3, Dokumentvorlage) Then
                MyMsg.show_standardmessage(110, MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Select Case DivFnkt.Erstellung_Erlaubt(BestBPNr, Dokumentvorlage)
                Case 0 'ok
                Case 1
                    MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Case 2
                    MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        If Bestehenderpartner Then BestehenderBP = BestBPNr Else BestehenderBP = ""

        DocType_To_Create = "BCK"
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Cursor = Cursors.Default

        Me.Close()
    End Sub

    ''' <summary>
    ''' Same checks as Start_BCK. The result type "ED" marks native-only creation.
    ''' </summary>
    Private Sub Start_Einzeldokument()
        If Bestehenderpartner Then
            If DivFnkt.PartnerTyp(BestBPNr) = ENUM_Partnertyp.EDOKA_Interessent And Not DivFnkt.EDOKA_Partner_Dokument(3, Dokumentvorlage) Then
                MyMsg.show_standardmessage(110, MsgBoxStyle.Critical)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Select Case DivFnkt.Erstellung_Erlaubt(BestBPNr, Dokumentvorlage)
                Case 0 'ok
                Case 1
                    MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Case 2
                    MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        If Bestehenderpartner Then BestehenderBP = BestBPNr Else BestehenderBP = ""

        DocType_To_Create = "ED"
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Cursor = Cursors.Default

        Me.Close()
    End Sub

    ''' <summary>
    ''' Records through a stored procedure that the current employee used a package, passing the
    ''' standard flag as an integer. Any exception is swallowed, and the command, adapter and table
    ''' are always disposed.
    ''' </summary>
    Private Function insert_used_dp(ByVal dpnr As Integer, ByVal standard As Integer)
        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "dbo.sp_register_used_dp"
        cmd.CommandType = CommandType.StoredProcedure
        Dim tbl As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        Try
            cmd.Connection = conn.scoDBConnection
            cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dpnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dpnr))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@std", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, standard))
            da.Fill(tbl)
            If cmd.Parameters("@blkunde").Value = 0 Then

                Return False
            Else

                Return True
            End If

        Catch ex As Exception

        Finally
            cmd.Dispose()
            da.Dispose()
            tbl.Dispose()
        End Try

    End Function

    Private Sub frmVorlagenauswahl_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Creates an empty Word document for the selected template key. Keys of 0 or below are
    ''' skipped, and errors are shown in a message box.
    ''' </summary>
    Private Sub MnuEmptyDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEmptyDoc.Click
        Dim did As Integer
        Dim myword As WordLib
        myword = New WordLib
        Try
            did = TagValue(TVStruktur.SelectedNode.Tag)
            If did > 0 Then
                myword.Create_Empty_Doc(did)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myword = Nothing
        End Try
    End Sub

End Class
