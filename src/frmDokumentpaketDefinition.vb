' Windows Forms dialog for defining a document package: a named, ordered list of document
' templates tied to a structure node, with an owner, an active flag, important notes and an RTF
' description. Load fills the template catalog, the owner combo, the navigation tree (Definition,
' Vorlagen, Beschreibung, Struktur) and the structure tree, then either sets defaults for a new
' package or reads an existing one through Load_Dokumentpaket. Edits to treeSelVorlagen, made by
' drag-and-drop, double-click or the context menu, set haschanges and call FormValidator(False),
' which recolours the navigation icons. Save_Dokumentpaket validates, inserts or updates the
' package row, deletes and reinserts every template row in list order, then writes the description
' bytes. Folder edits in the structure tree (new, rename, delete, move, drag) write directly to
' the favourites table and do not wait for Save.
Imports ElneVex.edokadb
Imports System.Data.SqlClient
Imports System.math


Public Class frmDokumentpaketdefinition
    Inherits System.Windows.Forms.Form

#Region "FormInitializatio"
    ''' <summary>
    ''' When True, Load hides the Save button at its end and the Closing handler skips the
    ''' unsaved-changes prompt entirely.
    ''' </summary>
    Private m_anzeige As Boolean = False

    ''' <summary>
    ''' True while a drag started inside treeSelVorlagen, False for a drag from the catalog;
    ''' treeSelVorlagen_DragDrop uses it to choose between reordering an existing node and adding a
    ''' copy.
    ''' </summary>
    Private Moveitem As Boolean = False

    ''' <summary>
    ''' Replaced in Load_Owners by an instance bound to cboowner; because the field is WithEvents,
    ''' that assignment moves the SelectedValueChanged hookup (handled by
    ''' txtBezeichnung_TextChanged) to the new instance.
    ''' </summary>
    Private WithEvents mcbowner As New MultiComboBox
    ''' <summary>
    ''' Individual-package mode: enables the structure context menu and favourites structure, uses
    ''' the reduced template catalog, fixes the owner and drops the description requirement in
    ''' FormValidator.
    ''' </summary>
    Private m_individuell As Boolean
    Private m_neu As Boolean
    ''' <summary>
    ''' When set for an existing package, Load resets dates, owner and StrukturNr and sets Neu, so
    ''' the next save inserts a new row with the loaded templates; the name gets the prefix "Kopie
    ''' von ".
    ''' </summary>
    Private m_kopie As Boolean
    ''' <summary>
    ''' Set only by the (Dokumentpaketnr, mitarbeiternr) constructor; Load then copies the package
    ''' for that employee and saves it immediately.
    ''' </summary>
    Private m_Mitarbeiterkopie As Boolean
    Private m_mitarbeiternr As Integer
    ''' <summary>
    ''' Display name of the source package's owner, captured before the owner is switched so it can
    ''' be appended to the copied name.
    ''' </summary>
    Private vonmitarbeiter As String = ""

    ''' <summary>
    ''' Shared by the three MouseDown handlers as the hit-test point for GetNodeAt.
    ''' </summary>
    Friend selectPoint As New Point
    ''' <summary>
    ''' Class-level scratch value reused for owner numbers and as the row loop index in
    ''' Load_Dokumentpaket; load_dokumentpaket_dt declares its own local i instead.
    ''' </summary>
    Dim i As Integer

    ''' <summary>
    ''' Key of the package row; Generic_Select, Load_Beschreibung and Save_Beschreibung all read it,
    ''' and Save_Dokumentpaket replaces it with a fresh key when Neu is True.
    ''' </summary>
    Private m_dokumentpaketnr As Integer

    Property Anzeige() As Boolean
        Get
            Return m_anzeige
        End Get
        Set(ByVal Value As Boolean)
            m_anzeige = Value
        End Set
    End Property

    Property Individuelles_DP() As Boolean
        Get
            Return m_individuell
        End Get
        Set(ByVal Value As Boolean)
            m_individuell = Value
        End Set
    End Property
    ''' <summary>
    ''' Decides between Insert and Update in Save_Dokumentpaket; Save sets it back to False after a
    ''' successful run, so later saves update the same row.
    ''' </summary>
    Property Neu() As Boolean
        Get
            Return m_neu
        End Get
        Set(ByVal Value As Boolean)
            m_neu = Value
        End Set
    End Property
    Property Kopie() As Boolean
        Get
            Return m_kopie
        End Get
        Set(ByVal Value As Boolean)
            m_kopie = Value
        End Set
    End Property
    Property MitarbeiterKopie() As Boolean
        Get
            Return m_Mitarbeiterkopie
        End Get
        Set(ByVal Value As Boolean)
            m_Mitarbeiterkopie = Value
        End Set
    End Property
    Property Mitarbeiternr() As Integer
        Get
            Return m_mitarbeiternr
        End Get
        Set(ByVal Value As Integer)
            m_mitarbeiternr = Value
        End Set
    End Property
    Property Dokumentpaketnr() As Integer
        Get
            Return m_dokumentpaketnr
        End Get
        Set(ByVal Value As Integer)
            m_dokumentpaketnr = Value
        End Set
    End Property

    ''' <summary>
    ''' Each constructor must call InitializeComponent before touching controls, because the
    ''' context-menu assignment needs TreeStruktur to exist.
    ''' </summary>
    Sub New(ByVal Neues_DP As Boolean, ByVal dokumentpaketnr As Integer, ByVal individuelles_DP As Boolean)
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Me.Dokumentpaketnr = dokumentpaketnr
        Me.Individuelles_DP = individuelles_DP
        Me.Neu = Neues_DP


        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        If Individuelles_DP Then
            ' Only individual packages get the structure context menu (new folder, rename, delete,
            ' move); standard packages see a read-only structure.
            TreeStruktur.ContextMenu = ctMenuStruktur
        Else
            TreeStruktur.ContextMenu = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Display variant: ShowOnly hides btnSave from the start, while the rest of the form behaves
    ''' as in the first constructor.
    ''' </summary>
    Sub New(ByVal Neues_DP As Boolean, ByVal dokumentpaketnr As Integer, ByVal individuelles_DP As Boolean, ByVal ShowOnly As Boolean)
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Me.Dokumentpaketnr = dokumentpaketnr
        Me.Individuelles_DP = individuelles_DP
        Me.Neu = Neues_DP
        Me.ShowOnly = ShowOnly
        If ShowOnly Then
            btnSave.Visible = False
        End If

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        If Individuelles_DP Then
            TreeStruktur.ContextMenu = ctMenuStruktur
        Else
            TreeStruktur.ContextMenu = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Variant that takes a semicolon-separated list of document type numbers; when it is
    ''' non-empty, Load skips the normal package load and calls load_dokumentpaket_dt to build the
    ''' template list from it.
    ''' </summary>
    Sub New(ByVal Neues_DP As Boolean, ByVal Dokumentpaketnr As Integer, ByVal individuelles_dp As Boolean, ByVal Dokumenttypnummern As String)
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Me.Dokumentpaketnr = Dokumentpaketnr
        Me.Individuelles_DP = individuelles_dp
        Me.Neu = Neues_DP
        Me.ShowOnly = ShowOnly
        If ShowOnly Then
            btnSave.Visible = False
        End If

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        If Individuelles_DP Then
            TreeStruktur.ContextMenu = ctMenuStruktur
        Else
            TreeStruktur.ContextMenu = Nothing
        End If

        ' Stored for Load; an empty string keeps the normal edit path.
        Me.DokumenttypNummern = Dokumenttypnummern
    End Sub

    ''' <summary>
    ''' Employee-copy variant: forces individual mode and Neu = False so Load first reads the
    ''' existing package, then MitarbeiterKopie makes Load rebuild it for the given employee and
    ''' save it at once.
    ''' </summary>
    Sub New(ByVal Dokumentpaketnr As Integer, ByVal mitarbeiternr As Integer)
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        Me.Dokumentpaketnr = Dokumentpaketnr
        Me.Individuelles_DP = True
        Me.Neu = False
        Me.ShowOnly = False
        Me.MitarbeiterKopie = True
        Me.Mitarbeiternr = mitarbeiternr
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        If Individuelles_DP Then
            TreeStruktur.ContextMenu = ctMenuStruktur
        Else
            TreeStruktur.ContextMenu = Nothing
        End If
    End Sub
#End Region

#Region "FormProperties"
    ''' <summary>
    ''' Navigation nodes built in Load; tn is the root "Definition", tn1 is reused for each child
    ''' page.
    ''' </summary>
    Dim tn As TreeNode
    Dim tn1 As TreeNode
    ''' <summary>
    ''' Tag of the structure node the package belongs to; 0 means none chosen, which FormValidator
    ''' reports as a missing structure assignment.
    ''' </summary>
    Dim m_strukturnr As Integer = 0

    Property StrukturNr() As Integer
        Get
            Return m_strukturnr
        End Get
        Set(ByVal Value As Integer)
            m_strukturnr = Value
        End Set
    End Property

    ''' <summary>
    ''' True only while FormValidator runs; TreeSelektion_AfterSelect exits early while it is set,
    ''' so selection changes made during validation do not swap the visible panels.
    ''' </summary>
    Dim Aus_Formvalidate As Boolean = False
    ''' <summary>
    ''' Set by the edit handlers and cleared after loading and at the start of a save; Closing and
    ''' the New and Open toolbar buttons prompt to save while it is True.
    ''' </summary>
    Dim haschanges As Boolean = False
    Dim ShowOnly As Boolean = False

    ''' <summary>
    ''' Semicolon-separated document type numbers from the third constructor; non-empty switches
    ''' Load to load_dokumentpaket_dt.
    ''' </summary>
    Dim DokumenttypNummern As String = ""
    ''' <summary>
    ''' True only while the toolbar Open path reloads a package, so the TextChanged handler does not
    ''' mark the freshly loaded values as user changes.
    ''' </summary>
    Dim LoadFromUebersicht As Boolean = False
    Dim index As Integer
#End Region


    Private Sub frmDokumentpaketdefinition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order below matters: catalog, owners and structure tree must exist before package
        ' values are pushed into them, and validation runs only after everything is loaded.
        Cursor = Cursors.WaitCursor

        Dim dokart As New edokaDB.clsMyDokumentart

        ' Individual packages keep their owner fixed and use the reduced catalog; standard
        ' packages hide the New and Open buttons and load the complete catalog.
        If Individuelles_DP Then
            mcbowner.Enabled = False
            cboowner.Enabled = False
            dokart.Load_Neue_Dokumente(TreeDokVorlagen, "", False, 0)
        Else
            btnnew.Visible = False
            btnopen.Visible = False
            dokart.Load_Neue_Dokumente_Vollstaendig(TreeDokVorlagen, "", False, 0)
        End If
        dokart.Dispose()
        ' Must run before any mcbowner.SelectedValue assignment below, since it replaces mcbowner
        ' with the instance that actually holds the owner list.
        Load_Owners()
        TreeSelektion.Nodes.Clear()
        ' Navigation tree Tags are 0 to 3; FormValidator finds pages by Tag (1 Vorlagen, 2
        ' Beschreibung, 3 Struktur), while TreeSelektion_AfterSelect switches panels by child
        ' Index (0, 1, 2).
        tn = TreeSelektion.Nodes.Add("Definition")
        tn.Tag = 0
        tn.ImageIndex = 0
        tn.SelectedImageIndex = 0
        tn1 = tn.Nodes.Add("Vorlagen")
        tn1.Tag = 1
        tn1.ImageIndex = 1
        tn1.SelectedImageIndex = 1
        tn1 = tn.Nodes.Add("Beschreibung")
        tn1.Tag = 2
        tn1.ImageIndex = 1
        tn1.SelectedImageIndex = 1
        tn1 = tn.Nodes.Add("Struktur")
        tn1.Tag = 3
        tn1.ImageIndex = 1
        tn1.SelectedImageIndex = 1
        TreeSelektion.ExpandAll()

        DivFnkt.Searchnode(TreeSelektion, 1, 0)

        ' The structure tree has to be filled before Load_Dokumentpaket searches it for the
        ' package's stored structure node.
        Load_Struktur_Daten()

        If Neu Then
            ' New package defaults: current timestamps, active, and the logged-in employee as
            ' owner; StrukturNr stays 0 until a structure node is selected.
            dterstelltam.Value = Now
            dtmutiertam.Value = Now
            cbAktiv.Checked = True
            i = Globals.MitarbeiterNr
            mcbowner.SelectedValue = i
        Else
            If DokumenttypNummern = "" Then
                ' False keeps inactive templates according to the rules in Load_Dokumentpaket;
                ' this also loads the description.
                Load_Dokumentpaket(False)
                'In case that on new Record the Creation is processed of from an Employee
                'copy value Structure, key, Description, Marked By :
                If MitarbeiterKopie Then 'Copy of Default Dokumenttype list
                    ' Employee copy: keep the source owner's name, replace the structure tree with
                    ' that employee's favourite structure, take its first root as structure, make
                    ' the employee the owner and force Neu so Save inserts under a new key.
                    vonmitarbeiter = mcbowner.Text
                    dokart.Load_FavoritenStruktur_dp_MAKopie(Mitarbeiternr, TreeStruktur, "", True, 1)
                    TreeStruktur.ExpandAll()
                    TreeStruktur.AllowDrop = True
                    TreeStruktur.SelectedNode = TreeStruktur.Nodes(0)
                    StrukturNr = TreeStruktur.SelectedNode.Tag
                    dterstelltam.Value = Now
                    dtmutiertam.Value = Now
                    cbAktiv.Checked = True
                    mcbowner.SelectedValue = Mitarbeiternr
                    Neu = True
                    txtBezeichnung.Text += " (von " + vonmitarbeiter + ")"
                    ' Save_Dokumentpaket validates first and shows the error list if validation
                    ' fails; Exit Sub then skips the rest of Load, including the final haschanges
                    ' reset.
                    Save_Dokumentpaket()
                    Exit Sub
                End If
                ' Copy of an existing package: templates loaded above stay in the list, but
                ' StrukturNr 0 forces the user to pick a structure before FormValidator passes,
                ' and Neu makes Save insert a new row.
                If Kopie Then
                    dterstelltam.Value = Now
                    dtmutiertam.Value = Now
                    cbAktiv.Checked = True
                    i = Globals.MitarbeiterNr
                    mcbowner.SelectedValue = i
                    StrukturNr = 0
                    Neu = True
                End If
            End If
        End If

        If DokumenttypNummern <> "" Then
            ' Runs after the normal branch was skipped because DokumenttypNummern is non-empty.
            load_dokumentpaket_dt()
        End If

        FormValidator(False)
        TreeDokVorlagen.ExpandAll()

        ' Assumes the catalog has at least one node; Nodes(0) of an empty tree raises here.
        TreeDokVorlagen.SelectedNode = TreeDokVorlagen.Nodes(0)

        ' Cleared after all programmatic loads, because setting text, owner and check box raised
        ' the change handler.
        haschanges = False
        Cursor = Cursors.Default

        If Anzeige Then
            btnSave.Visible = False
        End If
        If Individuelles_DP Then
            TreeStruktur.ContextMenu = ctMenuStruktur
        Else
            TreeStruktur.ContextMenu = Nothing
        End If

        If Kopie Then
            ' Happens after the reset above, so this TextChanged sets haschanges again and closing
            ' a fresh copy prompts to save.
            txtBezeichnung.Text = "Kopie von " + txtBezeichnung.Text
        End If

    End Sub

    Private Sub load_dokumentpaket_dt()
        ' With True, Load_Dokumentpaket skips every template row, so treeSelVorlagen starts empty
        ' and is filled only from DokumenttypNummern; the package header and description are still
        ' loaded.
        Load_Dokumentpaket(True)

        Dim values
        Dim i As Integer
        i = Globals.MitarbeiterNr
        mcbowner.SelectedValue = i
        ' Split on ";" so "12;15;" gives "12", "15" and "". Both loops below have no upper bound:
        ' they end when values(i) runs past the array and the exception is caught by the empty
        ' Catch.
        values = Split(DokumenttypNummern, ";")
        i = 0
        Try
            While Not values(i) Is Nothing
                If values(i) <> "" Then
                    'check IF value is already availble in list==>Marked on Remove
                    Dim j As Integer
                    ' Marks a number as "X" when a node tagged "DT_" plus that number is already
                    ' in the list, so it is not added twice.
                    For j = 0 To treeSelVorlagen.GetNodeCount(True) - 1
                        If treeSelVorlagen.Nodes(j).Tag = "DT_" + values(i) Then
                            values(i) = "X"
                            Exit For
                        End If
                    Next
                End If
                i += 1
            End While
        Catch
        End Try
        i = 0
        Try
            While Not values(i) Is Nothing
                If values(i) <> "X" Then
                    ' Looks the type up in the catalog by Tag; for "12" that is "DT_12". A found
                    ' node is copied with its text, images and Tag, and the package counts as
                    ' changed.
                    DivFnkt.Searchnode(TreeDokVorlagen, "DT_" + values(i), 0)
                    If DivFnkt.found Then
                        Dim MyNode As TreeNode = treeSelVorlagen.Nodes.Add(DivFnkt.FoundNode.Text)
                        MyNode.ImageIndex = DivFnkt.FoundNode.ImageIndex
                        MyNode.SelectedImageIndex = DivFnkt.FoundNode.SelectedImageIndex
                        MyNode.Tag = DivFnkt.FoundNode.Tag
                        haschanges = True
                    End If
                End If
                i += 1
            End While
        Catch
        End Try

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button position decides the action: 0 close, 1 save, 2 start a new package, 3 open an
        ' existing one from the overview.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()

            Case 1
                Save_Dokumentpaket()

            Case 2
                If haschanges Then
                    ' Return values follow the VB message box codes: 2 Cancel aborts the action, 6
                    ' Yes validates and saves first, 7 No continues without saving.
                    Dim tmpresult As Integer = MyMsg.Show_MessageYesNoCancel(2)
                    If tmpresult = 2 Then
                        Exit Sub
                    End If
                    If tmpresult = 6 Then 'Yes
                        If Not FormValidator(True) Then Exit Sub
                        Save_Dokumentpaket()
                    End If
                End If
                ' Resets the form to a blank new package; catalog and structure tree are left as
                ' loaded, and StrukturNr 0 means a structure must be chosen again.
                Neu = True
                Kopie = False
                TreeSelektion.SelectedNode = TreeSelektion.Nodes(0)
                treeSelVorlagen.Nodes.Clear()
                txtBezeichnung.Text = ""
                dterstelltam.Value = Now
                dtmutiertam.Value = Now
                cbAktiv.Checked = True
                i = Globals.MitarbeiterNr
                mcbowner.SelectedValue = i
                StrukturNr = 0
                RichTextBoxHS1.Text = ""
                txtWichtigeHinweise.Text = ""
                FormValidator(False)

            Case 3
                If haschanges Then
                    Dim tmpresult As Integer = MyMsg.Show_MessageYesNoCancel(2)
                    If tmpresult = 2 Then
                        Exit Sub
                    End If
                    If tmpresult = 6 Then 'Yes
                        If Not FormValidator(True) Then
                            Exit Sub
                        End If
                        Save_Dokumentpaket()
                    End If
                End If
                ' The overview lists the current employee's individual packages; a nonzero
                ' TransferKey is the chosen package key.
                Dim uebersicht As New frmDokumentpaketuebersicht(Globals.MitarbeiterNr)
                uebersicht.individuelles_dp = True
                uebersicht.FormMaximize = False
                uebersicht.StartPosition = FormStartPosition.Manual
                uebersicht.ShowDialog()
                If uebersicht.TransferKey Then
                    haschanges = False
                    ' LoadFromUebersicht stays True during the reload so the change handler
                    ' ignores the values being filled in; Kopie and Neu are cleared so Save
                    ' updates the chosen row.
                    LoadFromUebersicht = True
                    Dokumentpaketnr = uebersicht.TransferKey
                    Kopie = False
                    Neu = False
                    treeSelVorlagen.Nodes.Clear()
                    StrukturNr = 0

                    'Form Validierung wird zum laden der Vorlagen auf false gestellt ==> sonst werden nicht spezifierte Module als
                    'nicht verfügbar resp. Lücken angezeigt 
                    Load_Dokumentpaket(False)
                    LoadFromUebersicht = False
                    FormValidator(False)

                End If
        End Select
    End Sub

    Private Sub frmDokumentpaketdefinition_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Display mode never prompts, so unsaved edits are dropped on close.
        If Anzeige Then Exit Sub

        If haschanges Then
            Dim tmpresult As Integer = MyMsg.Show_MessageYesNoCancel(2)
            ' Cancel keeps the form open; No closes without saving; Yes saves, but an invalid
            ' package keeps the form open so the user can see the listed problems.
            If tmpresult = 2 Then 'chancel
                e.Cancel = True
            End If
            If tmpresult = 7 Then 'No
                Exit Sub
            End If

            If tmpresult = 6 Then 'Yes
                If Not FormValidator(True) Then
                    e.Cancel = True
                Else
                    Save_Dokumentpaket()
                End If
            End If
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim antword As String
        ' InputBox returns "" both for Cancel and for an empty name, and both end the action.
        antword = InputBox("Neuer Ordnername", "Neuer Favoritenordner hinzufügen", "")
        If antword = "" Then
            Exit Sub
        End If
        Dim saveresult As Integer

        Dim clsfavor As New edokadb.clsEDEX_Favoriten

        clsfavor.cpMainConnectionProvider = Globals.conn
        clsfavor.sBezeichnung = antword
        clsfavor.bAktiv = True
        clsfavor.daErstellt_am = Now
        clsfavor.daMutiert_am = Now
        clsfavor.iMandantnr = MandantNr
        clsfavor.iMitarbeiternr = Globals.MitarbeiterNr
        clsfavor.iMutierer = Globals.MitarbeiterNr
        ' The new folder becomes a child of the selected structure node, using that node's Tag as
        ' parent id; it is stored as a structure element of the package favourites (bDp,
        ' bStrukturelement) for the current employee.
        clsfavor.iParentid = CInt(TreeStruktur.SelectedNode.Tag)
        clsfavor.iSort = 0
        clsfavor.iSprache = Sprache
        clsfavor.iImageindex = 60
        clsfavor.iImageindexopen = 60
        clsfavor.bDp = True
        clsfavor.bStddp = False
        clsfavor.iDtnr_dpnr = 0
        clsfavor.bStrukturelement = True
        Globals.conn.OpenConnection()

        Try
            clsfavor.Insert()


            ' The key assigned by Insert is read back here; errors are only shown, and the
            ' connection is closed and the object disposed either way.
            saveresult = clsfavor.iNreintrag.Value
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Globals.conn.CloseConnection(True)
            clsfavor.Dispose()
        End Try

        ' The whole structure tree is reloaded from the database so the new folder appears.
        Load_Struktur_Daten()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim antword As String
        ' Empty input, including Cancel, leaves the name unchanged.
        antword = InputBox("Neuer Name:", "")
        If antword = "" Then
            Exit Sub
        End If
        Dim altername As String = TreeStruktur.SelectedNode.Text
        ' The node is renamed in the tree first; if Update fails, the old text is put back so tree
        ' and database stay the same.
        TreeStruktur.SelectedNode.Text = antword
        Dim clsfavor As New edokadb.clsEDEX_Favoriten

        clsfavor.cpMainConnectionProvider = Globals.conn
        Globals.conn.OpenConnection()

        clsfavor.iNreintrag = CInt(TreeStruktur.SelectedNode.Tag)
        ' Reads the existing favourites row so its other columns are kept when only the name,
        ' mutation data, language and client are overwritten.
        clsfavor.SelectOne()
        clsfavor.daMutiert_am = Now
        clsfavor.iMutierer = Globals.MitarbeiterNr
        clsfavor.sBezeichnung = TreeStruktur.SelectedNode.Text


        clsfavor.bAktiv = True
        clsfavor.iSprache = Sprache
        clsfavor.iMandantnr = MandantNr
        Try
            clsfavor.Update()
        Catch ex As Exception
            TreeStruktur.SelectedNode.Text = altername
            MsgBox(ex.Message)
        Finally
            Globals.conn.CloseConnection(True)
        End Try
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        HTMLHelp.ShowHelpToc("dokumentpaketdefinitionsdialog")
    End Sub

    Sub Save_Dokumentpaket()
        ' Validation is a precondition: when it fails, the error list has been shown and nothing
        ' is written.
        If Not FormValidator(True) Then Exit Sub
        haschanges = False
        Dim tmpdokumentpaketnr As Integer
        Dim DokumentpaketClass As New edokadb.clsEdex_dokumentpaket
        DokumentpaketClass.cpMainConnectionProvider = Globals.conn

        'Die Dokumentpaketvorlagen werden erst beim Speichern des Dokumentpaketes gespeichert.
        Dim DokumentpaketVorlagenClass As edokadb.clsEdex_dokumentpaketvorlage

        ' A new package gets its key from the key table for "edex_dokumentpaket"; it is stored in
        ' Dokumentpaketnr at once because the template rows and the description below are written
        ' under that key.
        If Neu Then
            Dim MyKeyTable As New clsMyKey_Tabelle
            MyKeyTable.cpMainConnectionProvider = Globals.conn
            tmpdokumentpaketnr = CInt(MyKeyTable.get_dbkey("edex_dokumentpaket"))
            MyKeyTable.Dispose()
            Dokumentpaketnr = tmpdokumentpaketnr
        Else
            tmpdokumentpaketnr = Dokumentpaketnr
            DokumentpaketClass.iDokumentpaketnr = tmpdokumentpaketnr
            ' For an existing package the row is read first, so columns this form does not set
            ' keep their values on Update.
            DokumentpaketClass.SelectOne()
        End If
        DokumentpaketClass.sBezeichnung = txtBezeichnung.Text
        DokumentpaketClass.iMandantnr = MandantNr
        ' The text column stays empty; the RTF description is written afterwards as bytes by
        ' Save_Beschreibung.
        DokumentpaketClass.sBeschreibung = ""
        DokumentpaketClass.iOwner = CInt(mcbowner.SelectedValue)
        DokumentpaketClass.bIndividuelles_dp = Individuelles_DP
        ' The structure assignment is stored as the selected structure node's Tag in the
        ' Dokumentartnr column, which Load_Dokumentpaket reads back into StrukturNr.
        DokumentpaketClass.iDokumentartnr = CInt(TreeStruktur.SelectedNode.Tag)

        DokumentpaketClass.daMutiert_am = Now
        DokumentpaketClass.bAktiv = cbAktiv.Checked
        DokumentpaketClass.iMutierer = Globals.MitarbeiterNr
        DokumentpaketClass.sWichtigehinweise = txtWichtigeHinweise.Text

        Globals.conn.OpenConnection()
        If Neu Then
            DokumentpaketClass.iDokumentpaketnr = tmpdokumentpaketnr
            DokumentpaketClass.daErstellt_am = Now
            DokumentpaketClass.iSort = 0
            DokumentpaketClass.Insert()
        Else
            DokumentpaketClass.Update()
        End If
        Globals.conn.CloseConnection(True)
        DokumentpaketClass.Dispose()

        'delete all Dokumentpaketvorlagen for current Dokumentpaket
        Generic_Select(1)
        'new plv table
        DokumentpaketVorlagenClass = New edokadb.clsEdex_dokumentpaketvorlage
        DokumentpaketVorlagenClass.cpMainConnectionProvider = Globals.conn
        Dim MyNode As TreeNode
        ' Generic_Select(1) above deleted all template rows of the package, so one row is inserted
        ' per list node and the table mirrors the list exactly. iSort is the node's position
        ' 0..n-1, a checked node is stored as mandatory (iZwingend 1), and TagValue turns "DT_42"
        ' into 42.
        For Each MyNode In treeSelVorlagen.Nodes
            DokumentpaketVorlagenClass.bAktiv = True
            DokumentpaketVorlagenClass.daErstellt_am = Now
            DokumentpaketVorlagenClass.daMutiert_am = Now
            DokumentpaketVorlagenClass.iDokumentpaketnr = Dokumentpaketnr
            DokumentpaketVorlagenClass.iMandantnr = MandantNr
            DokumentpaketVorlagenClass.iSort = MyNode.Index
            DokumentpaketVorlagenClass.iDokumenttypnr = TagValue(MyNode.Tag)
            DokumentpaketVorlagenClass.iImageindex = MyNode.ImageIndex
            If MyNode.Checked Then
                DokumentpaketVorlagenClass.iZwingend = 1
            Else
                DokumentpaketVorlagenClass.iZwingend = 0
            End If
            Globals.conn.OpenConnection()

            DokumentpaketVorlagenClass.Insert()
            Globals.conn.CloseConnection(True)
        Next
        DokumentpaketVorlagenClass.Dispose()

        ' Runs after the package row exists, because Save_Beschreibung updates that row and needs
        ' Rows(0).
        Save_Beschreibung()
        Neu = False
    End Sub

    Private Sub Load_Dokumentpaket(ByVal Inaktive_Vorlage_Loeschen As Boolean)

        Dim DokumentpaketClass As New edokadb.clsEdex_dokumentpaket
        DokumentpaketClass.cpMainConnectionProvider = Globals.conn
        DokumentpaketClass.iDokumentpaketnr = Dokumentpaketnr
        DokumentpaketClass.SelectOne()

        txtBezeichnung.Text = DokumentpaketClass.sBezeichnung.Value
        i = DokumentpaketClass.iOwner.Value
        mcbowner.SelectedValue = i
        cbAktiv.Checked = DokumentpaketClass.bAktiv.Value
        DivFnkt.Searchnode(TreeStruktur, DokumentpaketClass.iDokumentartnr.Value, 1)
        dterstelltam.Value = DokumentpaketClass.daErstellt_am.Value
        dtmutiertam.Value = DokumentpaketClass.daMutiert_am.Value
        txtWichtigeHinweise.Text = DokumentpaketClass.sWichtigehinweise.Value

        ' If the stored structure number is found in TreeStruktur, StrukturNr takes that node's
        ' Tag; otherwise it falls back to the first root's Tag.
        StrukturNr = DokumentpaketClass.iDokumentartnr.Value
        DivFnkt.Searchnode1(TreeStruktur, StrukturNr, 0)
        If DivFnkt.found Then
            StrukturNr = DivFnkt.FoundNode.Tag
        Else
            StrukturNr = TreeStruktur.Nodes(0).Tag

        End If
        DokumentpaketClass.Dispose()

        Dim tmpdt As DataTable
        tmpdt = Generic_Select(2)
        treeSelVorlagen.Nodes.Clear()
        Dim MyNode As TreeNode
        For i = 0 To tmpdt.Rows.Count - 1
            ' A row is skipped when its document type is inactive and the package is a standard
            ' package or a copy, and every row is skipped when Inaktive_Vorlage_Loeschen is True.
            ' An inactive type in an ordinary individual package is kept but shown struck through.
            If ((tmpdt.Rows(i).Item("dtaktiv") = False) And (Not Individuelles_DP Or Kopie)) Or Inaktive_Vorlage_Loeschen = True Then
            Else
                MyNode = treeSelVorlagen.Nodes.Add(tmpdt.Rows(i).Item("doktypbezeichnung"))
                MyNode.Checked = tmpdt.Rows(i).Item("zwingend") = 1
                MyNode.ImageIndex = tmpdt.Rows(i).Item("imageindex")
                MyNode.SelectedImageIndex = tmpdt.Rows(i).Item("imageindex")
                ' Str puts a leading space before positive numbers and LTrim removes it, so 42
                ' becomes " 42", then "42", then the Tag "DT_42", the same format the catalog
                ' uses.
                MyNode.Tag = "DT_" + LTrim(Str(tmpdt.Rows(i).Item("dokumenttypnr")))
                Try
                    If tmpdt.Rows(i).Item("dtaktiv") = 0 Then
                        MyNode.NodeFont = New Font(treeSelVorlagen.Font.FontFamily, treeSelVorlagen.Font.Size, System.Drawing.FontStyle.Strikeout)
                    End If
                Catch ex As Exception

                End Try
            End If
        Next

        Load_Beschreibung()
    End Sub

    Private Sub Load_Beschreibung()
        ' Reads column 5 of the package row as bytes, writes them to tmp.rtf in the configured
        ' temporary documents folder, and loads that file into the description box;
        ' Save_Beschreibung uses the same file name.
        Dim SQLConnection1 As New SqlConnection
        Dim SQLDataAdapter1 As New SqlDataAdapter("Select * From EDEX_dokumentpaket where dokumentpaketnr=@dokumentpaketnr", SQLConnection1)
        SQLDataAdapter1.SelectCommand.Parameters.AddWithValue("@dokumentpaketnr", Dokumentpaketnr)
        Dim SQLCommandBuilder1 As New SqlCommandBuilder(SQLDataAdapter1)
        Dim DataSet1 As New DataSet


        Dim tmpfilename As String = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") + "tmp.rtf"


        Try
            SQLConnection1.ConnectionString = Globals.sConnectionString
            SQLConnection1.Open()
            SQLDataAdapter1.Fill(DataSet1, "docbeschreibung")
            ' If no row or a null column is found, the exception is caught and the description box
            ' is cleared.
            Dim DataRow1 As DataRow = DataSet1.Tables(0).Rows(0)
            Dim Barray As Byte() = DataRow1(5)
            Dim X As Long = UBound(CType(Barray, Array))  'eof and length value determined
            Dim OFile As New System.IO.FileStream(tmpfilename, IO.FileMode.Create, IO.FileAccess.Write)

            OFile.Write(Barray, 0, X) 'changed to send all bytes read, not just
            'those written to Data
            OFile.Close()
            OFile = Nothing
            RichTextBoxHS1.LoadFile(tmpfilename)
        Catch ex As Exception
            RichTextBoxHS1.Clear()
        Finally
            SQLCommandBuilder1 = Nothing
            DataSet1 = Nothing
            SQLDataAdapter1 = Nothing
            SQLConnection1.Close()
            SQLConnection1 = Nothing
        End Try
    End Sub

    Private Sub Save_Beschreibung()

        ' Saves the description box as RTF to the temporary file, reads the bytes back and stores
        ' them in column 5 of the package row; SqlCommandBuilder generates the UPDATE from the
        ' select on the package key.
        Dim SQLConnection1 As New SqlConnection
        Dim SQLDataAdapter1 As New SqlDataAdapter("Select * From edex_dokumentpaket where dokumentpaketnr=@dokumentpaketnr", SQLConnection1)
        SQLDataAdapter1.SelectCommand.Parameters.AddWithValue("@dokumentpaketnr", Dokumentpaketnr)
        Dim SQLCommandBuilder1 As New SqlCommandBuilder(SQLDataAdapter1)
        Dim DataSet1 As New DataSet


        Dim tmpfilename As String = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") + "tmp.rtf"


        ' The file is overwritten on each save, so it only ever holds the description currently
        ' being written.
        RichTextBoxHS1.SaveFile(tmpfilename)
        Dim filestream As New System.IO.FileStream(tmpfilename, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
        Dim RetVal(filestream.Length) As Byte
        Try
            filestream.Read(RetVal, 0, filestream.Length)
            filestream.Close()

            SQLConnection1.ConnectionString = Globals.sConnectionString
            SQLConnection1.Open()

            SQLDataAdapter1.Fill(DataSet1, "docs")
            ' Requires the package row to exist, so this must run after the Insert or Update of
            ' the package; any failure shows standard message 86 and leaves the stored description
            ' unchanged.
            Dim daTaProCatRow As DataRow = DataSet1.Tables(0).Rows(0)
            daTaProCatRow(5) = RetVal
            SQLDataAdapter1.Update(DataSet1, "docs")
        Catch ex As Exception
            MyMsg.show_standardmessage(86, MsgBoxStyle.Critical)
        Finally
            filestream = Nothing
            SQLCommandBuilder1 = Nothing
            DataSet1 = Nothing
            SQLDataAdapter1 = Nothing
            SQLConnection1.Close()
            SQLConnection1 = Nothing
        End Try
    End Sub

    '================================================ Validator

    Public Function FormValidator(ByVal ShowErrors As Boolean) As Boolean
        ' Checks three pages and marks each navigation node with image 1 (problem) or 2
        ' (complete): Vorlagen needs a name and at least two templates, Beschreibung needs text
        ' only for standard packages, and Struktur needs StrukturNr set and a selected structure
        ' node with a Tag. It returns False if any check fails and shows the collected reasons
        ' only when ShowErrors is True.
        Aus_Formvalidate = True
        Dim result As Boolean = True

        Dim errormessage As String = "Das Dokumentpaket kann aus folgenden Gründen nicht gespeichert werden:"
        Dim Node As TreeNode
        ' The current navigation selection is remembered so it can be restored after the lookups
        ' below.
        Dim selnode As TreeNode = TreeSelektion.SelectedNode


        DivFnkt.Searchnode(TreeSelektion, 1, 0)
        If DivFnkt.found Then
            Node = DivFnkt.FoundNode
            ' Example: name "Paket A" with one template fails with only the two-template reason;
            ' an empty name with three templates fails with only the missing-name reason.
            If txtBezeichnung.Text = "" Or treeSelVorlagen.GetNodeCount(True) < 2 Then
                Node.ImageIndex = 1
                Node.SelectedImageIndex = 1
                result = False

                If ShowErrors Then
                    If txtBezeichnung.Text = "" Then
                        errormessage += vbCrLf & "- Bezeichnung des Dokumentpaketes fehlt"
                    End If
                    If treeSelVorlagen.GetNodeCount(True) < 2 Then
                        errormessage += vbCrLf & "- Es müssen mind. 2 Vorlagen ausgewählt werden"
                    End If
                End If
            Else
                Node.ImageIndex = 2
                Node.SelectedImageIndex = 2
            End If
        End If

        DivFnkt.Searchnode(TreeSelektion, 2, 0)
        If DivFnkt.found Then
            Node = DivFnkt.FoundNode
            ' Individual packages may be saved without a description.
            If RichTextBoxHS1.Text.Length < 1 And Not Individuelles_DP Then
                Node.ImageIndex = 1
                Node.SelectedImageIndex = 1
                result = False
                If ShowErrors Then errormessage += vbCrLf & "- Die Beschreibung fehlt"
            Else
                Node.ImageIndex = 2
                Node.SelectedImageIndex = 2
            End If
        End If

        DivFnkt.Searchnode(TreeSelektion, 3, 0)
        If DivFnkt.found Then
            Node = DivFnkt.FoundNode
            ' StrukturNr is 0 after New, after a copy and on a fresh package until a structure
            ' node is selected.
            If StrukturNr = 0 Then
                Node.ImageIndex = 1
                Node.SelectedImageIndex = 1
                result = False
                If ShowErrors Then errormessage += vbCrLf & "- Die Zuordnung zur Struktur fehlt"
            Else
                Try
                    ' SelectedNode may be Nothing, and reading its Tag then raises; the Catch
                    ' below handles that case.
                    If (TreeStruktur.SelectedNode.Tag Is Nothing) Then
                        Node.ImageIndex = 1
                        Node.SelectedImageIndex = 1
                        result = False
                        If ShowErrors Then errormessage += vbCrLf & "- Die Zuordnung zur Struktur fehlt"
                    Else
                        Node.ImageIndex = 2
                        Node.SelectedImageIndex = 2
                    End If
                Catch
                    'Kommt vor wenn ein Mitarbeiter neu erstellt wird error: objectvariable not set to instance of an object
                    'Dabei ABER wird der erste Node korrekt ausgewählt und resp. StrukturNr wird korrekt gesetzt dennoch auch
                    'bei vorhandendem Mitarbeitererstelltem DP
                    'hier im catch wo der Fehler beobachtet wurde wird dann einfach noch der Code nach gebaut um der Fehler nicht zu provozieren 
                    Dim ersterKnoten As Boolean = False
                    Try
                        ' If the first root node carries StrukturNr, it is selected and the check
                        ' passes; anything else, including an empty tree, counts as a missing
                        ' structure assignment.
                        If TreeStruktur.Nodes(0).Tag = StrukturNr Then
                            Node.ImageIndex = 2
                            Node.SelectedImageIndex = 2
                            TreeStruktur.SelectedNode = TreeStruktur.Nodes(0)
                            DivFnkt.Searchnode(TreeSelektion, selnode.Tag, 0)
                            ersterKnoten = True
                        End If
                    Catch
                    End Try
                    If Not ersterKnoten Then
                        Node.ImageIndex = 1
                        Node.SelectedImageIndex = 1
                        result = False
                        If ShowErrors Then errormessage += vbCrLf & "- Die Zuordnung zur Struktur fehlt"
                    End If
                End Try
            End If
        Else
            ' Without a Struktur page in the navigation tree the package is always invalid.
            result = False
            If ShowErrors Then errormessage += vbCrLf & "- Die Zuordnung zur Struktur fehlt"
        End If

        'recheck selected tab selected node
        DivFnkt.Searchnode(TreeSelektion, selnode.Tag, 0)
        Aus_Formvalidate = False
        If Not result Then
            If ShowErrors Then MsgBox(errormessage, MsgBoxStyle.Critical, "Dokumentpaket speichern")
            FormValidator = False
        Else
            ' Only ever enables btnSave; nothing in this method disables it.
            btnSave.Enabled = True
            FormValidator = True
        End If
    End Function
    Private Sub txtBezeichnung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBezeichnung.Leave, RichTextBoxHS1.Leave
        ' Silent revalidation when leaving the name or description, only to update the page icons.
        FormValidator(False)
    End Sub

    Private Sub txtBezeichnung_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBezeichnung.KeyUp
        FormValidator(False)
    End Sub

    Private Sub RichTextBoxHS1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RichTextBoxHS1.KeyUp
        FormValidator(False)
    End Sub

    'Indicates that data has changed
    Private Sub txtBezeichnung_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBezeichnung.TextChanged, cbAktiv.CheckedChanged, RichTextBoxHS1.TextChanged, mcbowner.SelectedValueChanged
        ' Shared by name, active flag, description and owner; ignored while the toolbar Open path
        ' reloads a package.
        If LoadFromUebersicht Then Exit Sub
        haschanges = True
    End Sub


    '================================================= Beschreibung

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Applies the font and colour from the dialog to the current selection of the description.
        FontDialog1.ShowColor = True
        FontDialog1.ShowApply = True
        FontDialog1.ShowEffects = True
        FontDialog1.ShowDialog()
        RichTextBoxHS1.SelectionFont = FontDialog1.Font
        RichTextBoxHS1.SelectionColor = FontDialog1.Color
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Highlights the current selection with a yellow background.
        RichTextBoxHS1.SelectionBackColor = Color.Yellow
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        RichTextBoxHS1.BackColorSetWhole(System.Drawing.Color.White)
    End Sub

    Private Sub Load_Owners()


        ' The owner list comes from SP_Dokumentbearbeitung_Mitarbeiter, showing the "name" column
        ' and returning "mitarbeiternr" as the value assigned to and read from SelectedValue.
        mcbowner = New MultiComboBox(cboowner)
        mcbowner.DisplayColumnName = "name"
        mcbowner.ValueColumnName = "mitarbeiternr"
        mcbowner.Fill_Data(Generic_Select(3), False)
        cboowner.Visible = True
        mcbowner.Visible = True
    End Sub

    Private Function Generic_Select(ByVal typ As Integer) As DataTable

        ' typ 1 deletes and typ 2 selects the template rows of the current package, both with
        ' @dokumentpaketnr; typ 3 returns the employee list without parameters. Any other value
        ' leaves CommandText empty, so Fill fails.
        Dim Command As New SqlCommand
        Select Case typ
            Case 1 'edex_sp_dokumentpaketvorlagen_delete
                Command.CommandText = "edex_sp_dokumentpaketvorlagen_delete"

            Case 2 ' edex_sp_dokumentpaketvorlagen_select
                Command.CommandText = "edex_sp_dokumentpaketvorlagen_select"

            Case 3 ' sp_dokumentartbearbeitung_mitarbeiter_select
                Command.CommandText = "SP_Dokumentbearbeitung_Mitarbeiter"

        End Select
        Command.CommandType = CommandType.StoredProcedure

        'Creates a Table for Return value
        Dim table As New DataTable
        Dim myDataAdapter As New SqlDataAdapter(Command)

        Select Case typ
            Case 1, 2 ' edex_sp_dokumentpaketvorlagen_delete or select
                Command.Parameters.Add(New SqlParameter("@dokumentpaketnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentpaketnr))
        End Select

        ' Uses the shared connection object; SqlDataAdapter.Fill opens a closed connection itself
        ' and closes it again afterwards.
        Command.Connection = Globals.conn.scoDBConnection
        Try
            myDataAdapter.Fill(table)
            'Be sure end and close the connection
            Return table
        Catch ex As Exception
            ' Errors are rethrown with the procedure name in the message and the original
            ' exception as inner exception.
            Throw New Exception("Dokumentpaket::Generic_Select::" + Command.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            Command.Dispose()
            myDataAdapter.Dispose()
        End Try

    End Function

#Region "Ownfunctions"
    Private Function save_SortID(ByVal wert As Integer, ByVal keyvalue As Integer, ByVal indexnr As Integer)
        ' Stores one structure node's placement through edex_sp_dokumentpaketstruktur_update: @key
        ' is the node's Tag, @value the parent's Tag and @indexnr its position among siblings. The
        ' returned DataTable is always empty.
        Dim Command As New SqlCommand
        Command.CommandText = "edex_sp_dokumentpaketstruktur_update"
        Command.CommandType = CommandType.StoredProcedure

        'Creates a Table for Return value
        Dim table As New DataTable
        Dim myDataAdapter As New SqlDataAdapter(Command)

        Command.Parameters.Add(New SqlParameter("@key", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, keyvalue))
        Command.Parameters.Add(New SqlParameter("@value", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, wert))
        Command.Parameters.Add(New SqlParameter("@indexnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, indexnr))
        Command.Connection = Globals.conn.scoDBConnection
        Try
            Globals.conn.OpenConnection()
            Command.ExecuteNonQuery()

            'Be sure end and close the connection
            Return table
        Catch ex As Exception
            Throw New Exception("Dokumentpaket::Generic_Select::" + Command.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            Globals.conn.CloseConnection(True)
            Command.Dispose()
            myDataAdapter.Dispose()
        End Try

    End Function
#End Region

#Region "GridVorlagen"

    '================================================= Dokumentvorlage

    Private Sub txtSuchbegriff_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuchbegriff.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same search as the search button.
            dokumentvorlage_suchen()
        End If
    End Sub

    Private Sub dokumentvorlage_suchen()
        ' Reloads the catalog filtered by the search text with the same loader Load used;
        ' BeginUpdate and EndUpdate prevent repainting while the tree is rebuilt.
        TreeDokVorlagen.BeginUpdate()

        Dim dokart As New edokaDB.clsMyDokumentart
        If Individuelles_DP Then
            dokart.Load_Neue_Dokumente(TreeDokVorlagen, txtSuchbegriff.Text, False, 0)
        Else
            dokart.Load_Neue_Dokumente_Vollstaendig(TreeDokVorlagen, txtSuchbegriff.Text, False, 0)
        End If
        dokart.Dispose()
        TreeDokVorlagen.ExpandAll()
        TreeDokVorlagen.EndUpdate()
        Try
            ' An empty result has no Nodes(0); the exception is swallowed and nothing is selected.
            TreeDokVorlagen.SelectedNode = TreeDokVorlagen.Nodes(0)
        Catch
        End Try

    End Sub

    Private Sub btnsuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsuche.Click
        dokumentvorlage_suchen()
    End Sub

    Private Sub TreeDokVorlagen_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeDokVorlagen.ItemDrag
        ' Only catalog nodes whose Tag starts with "DT_" (document types) start a copy drag; other
        ' nodes start a drag with no allowed effect, so no drop is accepted. SelectedNode is the
        ' dragged node because the MouseDown handler selected it first.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Set the drag node and initiate the DragDrop
            Moveitem = False
            Dim MyTag As String = TagArt(TreeDokVorlagen.SelectedNode.Tag)

            If MyTag <> "DT_" Then
                ' nothing to do
            Else
                TreeDokVorlagen.DoDragDrop(e.Item, DragDropEffects.Copy)
                Exit Sub
            End If
            TreeDokVorlagen.DoDragDrop(e.Item, DragDropEffects.None)
        End If
    End Sub

    Private Sub treeSelVorlagen_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeSelVorlagen.DragDrop
        Dim nodeCopy As New System.Windows.Forms.TreeNode()

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
            ' nodeCopy is the dragged node itself, from either tree; only its text, images and Tag
            ' are copied further down.
            nodeCopy = e.Data.GetData("System.Windows.Forms.TreeNode")
        End If

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim targetNode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
            'The Elementes are Copyed to the SelectedNode List
            'first check if tree has any node
            If treeSelVorlagen.GetNodeCount(True) = 0 Then
                TreeDokVorlagen_DoubleClick(sender, e)
            Else
                Dim newnode As TreeNode
                ' A move reuses the list's own selected node; a drop from the catalog appends a
                ' new copy at the end first.
                If Moveitem Then
                    newnode = treeSelVorlagen.SelectedNode
                Else
                    newnode = treeSelVorlagen.Nodes.Add(nodeCopy.Text)
                    newnode.ImageIndex = nodeCopy.ImageIndex
                    newnode.SelectedImageIndex = nodeCopy.SelectedImageIndex
                    newnode.Tag = nodeCopy.Tag
                    haschanges = True
                End If
                ' Dropped on empty space: a moved node is recreated at the end and the original
                ' removed, while a new copy simply stays at the end.
                If targetNode Is Nothing Then
                    If Moveitem Then
                        Dim newnode1 As TreeNode
                        newnode1 = treeSelVorlagen.Nodes.Add(newnode.Text)
                        newnode1.ImageIndex = newnode.ImageIndex
                        newnode1.SelectedImageIndex = newnode.SelectedImageIndex
                        newnode1.Tag = newnode.Tag
                        newnode.Remove()
                        haschanges = True
                    End If
                Else
                    ' Dropped on a node: the node is detached and inserted at the target's index
                    ' read after the removal. Example: list A,B,C and a new D dropped on B gives
                    ' A,D,B,C; moving A onto C gives B,A,C.
                    newnode.Remove()
                    treeSelVorlagen.Nodes.Insert(targetNode.Index, newnode)
                    haschanges = True
                End If
            End If
            ' Drops are switched off again after every drop; the MouseDown handlers of both trees
            ' switch them back on.
            treeSelVorlagen.AllowDrop = False
            e.Effect = DragDropEffects.None
            Moveitem = False
            FormValidator(False)
        End If
    End Sub
    Private Sub treeSelVorlagen_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles treeSelVorlagen.DragEnter
        ' Accepts any dragged TreeNode as a copy; DragDrop decides between adding and reordering.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
            treeSelVorlagen.AllowDrop = True
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub treeSelVorlagen_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles treeSelVorlagen.ItemDrag
        ' Set before the button check, so any drag started in this list counts as a move.
        Moveitem = True
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Set the drag node and initiate the DragDrop
            Dim MyTag As String = TagArt(treeSelVorlagen.SelectedNode.Tag)

            If MyTag <> "DT_" Then
                ' nothing to do
            Else
                treeSelVorlagen.DoDragDrop(e.Item, DragDropEffects.Copy)
                Exit Sub
            End If
            treeSelVorlagen.DoDragDrop(e.Item, DragDropEffects.None)
        End If
    End Sub
#End Region

#Region "GridStrutur"
    '================================================= Dokumentstruktur

    Private Sub Load_Struktur_Daten()
        ' Standard packages get the structure from LoadTreeMenu(TreeStruktur, 173) with dropping
        ' disabled; individual packages get the employee's favourites structure, which can be
        ' rearranged by dragging.
        Dim dokart As New clsMyDokumentart
        If Not Individuelles_DP Then
            dokart.LoadTreeMenu(TreeStruktur, 173)
            TreeStruktur.ExpandAll()
            TreeStruktur.AllowDrop = False

        Else
            dokart.Load_FavoritenStruktur_dp(TreeStruktur, "", True, 1)
            TreeStruktur.ExpandAll()
            TreeStruktur.AllowDrop = True

        End If
    End Sub

    Private Sub treeStruktur_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeStruktur.ItemDrag
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Any node of the structure tree can be dragged with the left button; individual
            ' packages alone allow drops here.
            TreeStruktur.DoDragDrop(e.Item, DragDropEffects.Copy)
        End If
    End Sub
    Private Sub treeStruktur_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeStruktur.DragEnter
        ' Only nodes from TreeStruktur itself are accepted, so templates dragged from the other
        ' trees cannot land in the structure.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") AndAlso CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode).TreeView Is TreeStruktur Then
            TreeStruktur.AllowDrop = True
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Sub TreeStruktur_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles TreeStruktur.DragOver

        ' Check that there is a TreeNode being dragged.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Return

        ' Select the node underneath the cursor,
        ' as a visual indicator.
        Dim MyTreeView As TreeView = CType(sender, TreeView)
        ' The node under the cursor becomes the selection, which DragDrop later uses as the new
        ' parent.
        Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        Dim targetNode As TreeNode = MyTreeView.GetNodeAt(pt)
        If Not MyTreeView.SelectedNode Is targetNode Then
            MyTreeView.SelectedNode = targetNode


            ' Prevent dropping a parent node on any of its child nodes.
            Dim MyNode As TreeNode = e.Data.GetData("System.Windows.Forms.TreeNode")
            ' Walks up from the target; if the dragged node is the target or one of its ancestors,
            ' the drop is refused, so a folder cannot be moved into its own subtree. The check
            ' runs only when the node under the cursor changes.
            While Not targetNode Is Nothing
                If targetNode Is MyNode Then
                    e.Effect = DragDropEffects.None

                    Return
                End If
                targetNode = targetNode.Parent
            End While
        End If
    End Sub
    Private Sub treeStruktur_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles TreeStruktur.DragDrop
        ' Check that there is a TreeNode being dragged.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = False Then Return

        Dim MyTreeView As TreeView = CType(sender, TreeView)
        Dim MyNode As TreeNode = e.Data.GetData("System.Windows.Forms.TreeNode")
        ' Ignores nodes dragged from another tree view.
        If Not MyNode.TreeView Is MyTreeView Then Return
        ' The target node should be selected from the DragOver event.
        Dim targetNode As TreeNode = MyTreeView.SelectedNode


        ' Remove the node from its current location.
        MyNode.Remove()
        ' With nothing under the cursor the node becomes a new root; otherwise it becomes the last
        ' child of the target.
        If targetNode Is Nothing Then
            MyTreeView.Nodes.Add(MyNode)
        Else
            targetNode.Nodes.Add(MyNode)
        End If
        ' Ensure that the node being moved is visible
        ' and selected in the TreeView.
        MyNode.EnsureVisible()
        MyTreeView.SelectedNode = MyNode

        ' Every parent and position in the tree is written again after the move.
        Save_Sort()
    End Sub
    Private Sub Save_Sort()
        ' Roots are skipped because they have no parent; every other node is stored through
        ' save_SortID, depth first. Example: root R (Tag 5) with children X (Tag 8) and Y (Tag 9)
        ' gives calls (5, 8, 0) and (5, 9, 1). Each call opens and closes the connection.
        For Each Node As TreeNode In TreeStruktur.Nodes
            If Not Node.Parent Is Nothing Then
                save_SortID(Node.Parent.Tag, Node.Tag, Node.Index)
            End If
            loopother(Node)
        Next

    End Sub
    Private Sub loopother(ByVal PNode As TreeNode)

        ' Recursive part of Save_Sort for the children of PNode.
        For Each Node As TreeNode In PNode.Nodes
            If Not Node.Parent Is Nothing Then
                save_SortID(Node.Parent.Tag, Node.Tag, Node.Index)
            End If
            loopother(Node)
        Next
    End Sub

    Private Sub TreeStruktur_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeStruktur.AfterSelect
        Dim SelectedNode As New TreeNode
        SelectedNode = TreeStruktur.SelectedNode
        SelectedNode = Nothing
        ' StrukturNr follows the selected structure node's Tag, and validation runs so the
        ' Struktur page icon updates at once.
        TreeStruktur.SelectedNode.SelectedImageIndex = 1
        StrukturNr = TreeStruktur.SelectedNode.Tag
        FormValidator(False)
    End Sub

    Private Sub TreeStruktur_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeStruktur.MouseDown
        Try
            Dim mea As MouseEventArgs
            mea = e

            selectPoint.Y = mea.Y
            selectPoint.X = mea.X

            ' Selects the node under the mouse so context menu commands and drags act on it;
            ' GetNodeAt returns Nothing over empty space.
            TreeStruktur.SelectedNode = TreeStruktur.GetNodeAt(selectPoint)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "AuswahlVorlagen"
    Private Sub TreeSelektion_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeSelektion.AfterSelect
        ' Ignored during FormValidator, whose lookups change the navigation selection.
        If Aus_Formvalidate Then Exit Sub
        pnlDokumentvorlagen.Visible = False
        pnlDokumentvorlagen.Dock = DockStyle.None
        pnlSelVorlagen.Visible = False
        pnlSelVorlagen.Dock = DockStyle.None
        pnlBeschreibung.Visible = False
        pnlBeschreibung.Dock = DockStyle.None
        pnlStruktur.Visible = False
        pnlSelVorlagen.Dock = DockStyle.None
        ' Panels are chosen by child index: 0 shows catalog and selected templates, 1 the
        ' description, 2 the structure. The root "Definition" also has Index 0, so selecting it
        ' shows the template panels.
        Select Case TreeSelektion.SelectedNode.Index
            Case 0
                pnlDokumentvorlagen.Visible = True
                pnlDokumentvorlagen.Dock = DockStyle.Left
                pnlSelVorlagen.Visible = True
                pnlSelVorlagen.Dock = DockStyle.Fill
            Case 1
                pnlBeschreibung.Visible = True
                pnlBeschreibung.Dock = DockStyle.Fill
            Case 2
                pnlStruktur.Visible = True
                pnlStruktur.Dock = DockStyle.Fill
        End Select
    End Sub

    Private Sub ctmenuTreeDokVorlagen_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmenuTreeDokVorlagen.Popup
        ' Info and Select are offered only for leaf nodes, the actual templates, not for group
        ' nodes.
        If TreeDokVorlagen.SelectedNode.GetNodeCount(True) = 0 Then
            ctmnuVorlageInfo.Enabled = True
            ctmnuVorlageSelect.Enabled = True
        Else
            ctmnuVorlageInfo.Enabled = False
            ctmnuVorlageSelect.Enabled = False
        End If
    End Sub

    Private Sub TreeDokVorlagen_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeDokVorlagen.DoubleClick
        ' Only leaves are added; the copy goes to the end of the list with the catalog node's
        ' text, images and Tag.
        If TreeDokVorlagen.SelectedNode.GetNodeCount(True) = 0 Then
            Dim MyNode As TreeNode
            MyNode = treeSelVorlagen.Nodes.Add(TreeDokVorlagen.SelectedNode.Text)
            MyNode.ImageIndex = TreeDokVorlagen.SelectedNode.ImageIndex
            MyNode.SelectedImageIndex = TreeDokVorlagen.SelectedNode.SelectedImageIndex
            MyNode.Tag = TreeDokVorlagen.SelectedNode.Tag
            FormValidator(False)
            haschanges = True
        End If
    End Sub

    Private Sub TreeDokVorlagen_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeDokVorlagen.MouseDown
        Try
            Dim mea As MouseEventArgs
            mea = e
            selectPoint.Y = mea.Y
            selectPoint.X = mea.X

            TreeDokVorlagen.SelectedNode = TreeDokVorlagen.GetNodeAt(selectPoint)
            ' Allows the later drop onto treeSelVorlagen, which each drop switches off again.
            treeSelVorlagen.AllowDrop = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctmnuVorlageSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuVorlageSelect.Click
        ' Reuses the double-click path for the menu command.
        TreeDokVorlagen_DoubleClick(sender, e)
    End Sub

    Private Sub ctmnuKnotenSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuKnotenSchliessen.Click
        Try
            ' Hiding the tree during CollapseAll avoids repainting each node; it is shown again
            ' even if the call fails.
            TreeDokVorlagen.Visible = False
            TreeDokVorlagen.CollapseAll()
        Catch ex As Exception
        End Try

        TreeDokVorlagen.Visible = True
    End Sub

    Private Sub ctmnuKnotenOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuKnotenOeffnen.Click
        Try
            TreeDokVorlagen.Visible = False
            TreeDokVorlagen.ExpandAll()
        Catch ex As Exception
        End Try
        TreeDokVorlagen.Visible = True
    End Sub

    Private Sub ctmnuAktKnotenSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuAktKnotenSchliessen.Click
        Try
            TreeDokVorlagen.Visible = False
            TreeDokVorlagen.SelectedNode.Collapse()
        Catch ex As Exception

        End Try
        TreeDokVorlagen.Visible = True
    End Sub

    Private Sub ctmnuAktKnotenOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuAktKnotenOeffnen.Click
        Try
            TreeDokVorlagen.Visible = False
            TreeDokVorlagen.SelectedNode.Expand()
        Catch ex As Exception
        End Try
        TreeDokVorlagen.Visible = True
    End Sub

    Private Sub ctmnuVorlageInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuVorlageInfo.Click
        Dim infodialog As New frmDokumenttypInfo
        Try
            ' The info dialog is opened only for document type nodes, with the number after "DT_"
            ' as key; the dialog is disposed in every case.
            If TagArt(TreeDokVorlagen.SelectedNode.Tag) = "DT_" Then
                infodialog.Key = TagValue(TreeDokVorlagen.SelectedNode.Tag)
                infodialog.Text += TreeDokVorlagen.SelectedNode.Text

                infodialog.ShowDialog()
            End If
        Catch ex As Exception
        Finally
            infodialog.Dispose()
        End Try

    End Sub

#End Region

#Region "VorlagenSteuerungCTMenu"
    Private Sub treeSelVorlagen_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treeSelVorlagen.MouseDown
        Try
            Dim mea As MouseEventArgs
            mea = e

            selectPoint.Y = mea.Y
            selectPoint.X = mea.X

            ' Same selection logic as in the catalog, so delete, info and move-drag act on the
            ' node under the mouse.
            treeSelVorlagen.SelectedNode = treeSelVorlagen.GetNodeAt(selectPoint)
            treeSelVorlagen.AllowDrop = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctmnuselvorlagenVorlageLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuselvorlagenVorlageLoeschen.Click
        Try
            ' With nothing selected the Remove call raises and the command silently does nothing.
            treeSelVorlagen.SelectedNode.Remove()
            FormValidator(False)
            haschanges = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ctmnuselVorlagenInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctmnuselVorlagenInfo.Click
        Dim infodialog As New frmDokumenttypInfo
        Try
            If TagArt(treeSelVorlagen.SelectedNode.Tag) = "DT_" Then
                infodialog.Key = TagValue(treeSelVorlagen.SelectedNode.Tag)
                infodialog.Text += treeSelVorlagen.SelectedNode.Text

                infodialog.ShowDialog()
            End If
        Catch ex As Exception
        Finally
            infodialog.Dispose()
        End Try
    End Sub

    Private Sub ctmenuSelVorlagen_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctmenuSelVorlagen.Popup
        ' Info and Delete are disabled while the selected-template list is empty.
        If treeSelVorlagen.GetNodeCount(True) < 1 Then
            ctmnuselVorlagenInfo.Enabled = False
            ctmnuselvorlagenVorlageLoeschen.Enabled = False
        Else
            ctmnuselVorlagenInfo.Enabled = True
            ctmnuselvorlagenVorlageLoeschen.Enabled = True
        End If
    End Sub


    Private Sub TreeView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeSelektion.MouseMove
    End Sub

#End Region

#Region "Dokumentstruktur"

    Private Sub TreeStruktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeStruktur.KeyDown
        ' Ctrl+N creates a folder, Ctrl+Up and Ctrl+Down move the selected folder; F2 renames and
        ' Delete deletes. Each shortcut runs only if its menu item is enabled, and Enter is
        ' handled as a no-op.
        If e.Control = True Then
            Select Case e.KeyCode
                Case Keys.N
                    If MenuItem6.Enabled Then
                        'new Folder
                        MenuItem6_Click(sender, e)

                    End If
                Case Keys.Up
                    MoveNode(1)
                    'move folder up
                Case Keys.Down
                    MoveNode(2)
                    'move folder down
            End Select
        End If


        If e.Control = False And e.Alt = False And e.Shift = False Then
            Select Case e.KeyCode
                Case Keys.Enter
                Case Keys.F2
                    If MenuItem4.Enabled Then
                        MenuItem4_Click(sender, e)
                    End If
                Case Keys.Delete
                    If MenuItem5.Enabled Then
                        MenuItem5_Click(sender, e)
                    End If

            End Select

        End If
    End Sub
    Private Sub MoveNode(ByVal direction As Integer)
        ' Only individual packages can reorder folders, and root nodes are never moved.
        If Not Individuelles_DP Then Exit Sub

        Dim selnode As TreeNode = TreeStruktur.SelectedNode
        If selnode.Parent Is Nothing Then Exit Sub
        Dim parentNode As TreeNode = selnode.Parent
        If parentNode.GetNodeCount(True) < 1 Then Exit Sub


        Dim newidx As Integer

        'Up; index <> 1
        If direction = 1 And selnode.Index > 0 Then
            newidx = selnode.Index - 1
            selnode.Remove()
            parentNode.Nodes.Insert(newidx, selnode)
        End If
        'Down ==> allwas ok index <> nodecount
        If direction = 2 And selnode.Index < parentNode.GetNodeCount(True) Then
            newidx = selnode.Index + 1
            selnode.Remove()
            parentNode.Nodes.Insert(newidx, selnode)
        End If

        ' Positions are stored for the whole tree, then the moved node is looked up again by its
        ' Tag.
        Save_Sort()
        DivFnkt.Searchnode(TreeStruktur, selnode.Tag, 0)
    End Sub
    Public Sub DeleteNodes(ByVal pn As TreeNode)
        ' Deletes the stored favourites row of every descendant of pn, depth first; tree nodes are
        ' not removed here, so enumerating pn.Nodes stays valid.
        Dim tn As TreeNode
        For Each tn In pn.Nodes
            DelNode(tn)
            If tn.GetNodeCount(False) > 0 Then DeleteNodes(tn)
        Next
    End Sub

    Private Sub DelNode(ByVal tn As TreeNode)

        ' Removes the favourites row whose key is the node's Tag.
        Dim clsfavor As New edokadb.clsEDEX_Favoriten

        clsfavor.cpMainConnectionProvider = Globals.conn
        clsfavor.iNreintrag = CInt(tn.Tag)
        Globals.conn.OpenConnection()
        clsfavor.Delete()
        Globals.conn.CloseConnection(True)
        clsfavor.Dispose()
        'new functionality which inactivates all documentpakete containing the documentart in description ...
        Dim Command As New SqlCommand
        Command.CommandText = "dbo.edex_sp_dokumentpakete_inaktivieren"
        Command.CommandType = CommandType.StoredProcedure

        'Creates a Table for Return value
        Dim table As New DataTable
        Dim myDataAdapter As New SqlDataAdapter(Command)


        Command.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
        Command.Parameters.Add(New SqlParameter("@dokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, tn.Tag))

        Command.Connection = Globals.conn.scoDBConnection
        Try
            Globals.conn.OpenConnection()
            Command.ExecuteNonQuery()
        Catch ex As Exception
            Throw New Exception("Inaktivieren Dokumentpakete fehlgeschlagen::" + Command.CommandText + "::Error occured." + ex.Message, ex)
        Finally
            Globals.conn.CloseConnection(True)
            Command.Dispose()
            myDataAdapter.Dispose()
        End Try

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim SelectedNode As TreeNode = TreeStruktur.SelectedNode
        ' Root nodes cannot be deleted; standard message 400 explains that.
        If SelectedNode.Parent Is Nothing Then
            MyMsg.show_standardmessage(400, MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Antword As MsgBoxResult
        ' Confirmation message 401 shows the node's name; anything but No goes on with the
        ' deletion.
        Antword = MyMsg.show_MessageYesNo_ReplaceText(401, SelectedNode.Text, "")
        If Antword = MsgBoxResult.No Then Exit Sub
        ' Descendants are deleted in the database first, then the node itself, and only then is it
        ' removed from the tree.
        DeleteNodes(TreeStruktur.SelectedNode)
        DelNode(SelectedNode)
        SelectedNode.Remove()
    End Sub

    Private Function TagArt(ByVal tag As String) As String
        Dim str As String
        str = tag
        ' First three characters of a Tag, for example "DT_" from "DT_42"; a Tag shorter than
        ' three characters raises.
        TagArt = str.Substring(0, 3)
    End Function

    Private Function TagValue(ByVal tag As String) As String
        Dim str As String
        str = tag
        ' Everything after the three-character prefix, for example "42" from "DT_42".
        TagValue = str.Substring(3, Len(str) - 3)
    End Function

    Private Sub mnuMoveItemUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMoveItemUp.Click
        MoveNode(1)
    End Sub

    Private Sub mnuMoveItemDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMoveItemDown.Click
        MoveNode(2)
    End Sub

    Private Sub treeSelVorlagen_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeSelVorlagen.Enter
        ' Entering the selected-template list switches on dropping for the whole form.
        Me.AllowDrop = True
    End Sub
#End Region


End Class
