' Keeps the state and properties of a document hit-list window, and wires its startup, toolbar and
' partner entry to routines defined outside this part of the class. The constructor fills an image
' combo box from profile rows in DataSet1 and chooses a starting profile: one handed over in
' Globals.profilnr, or else the row flagged as standard. Load then hooks the combo's change
' handler, refreshes the list and adjusts controls to the mode and to partner rights. The toolbar
' and the Enter key in the partner box lead to the profile dialog, printing, document creation or
' a tree refresh. Two toolbar toggles mirror flags stored in the profile record: they are read
' from it at load and written back on each click.
Imports ElneVex.EDOKA.EDOKAApi
Imports System.Data.SqlTypes
Imports Reporting20.Print
Imports C1.Win.C1TrueDBGrid
Imports ElneVex.EDOKA
Imports ElneVex.EDOKALib.Haendler.BusinessFacade
Imports ElneVex.EDOKA.EDOKAApi.EDOKAAttributes

Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

#Region "private controls"
#End Region

#Region "private member"
    ''' <summary>
    ''' WithEvents binds this field to the shared handler instance held in Globals, so events raised
    ''' by that instance reach handlers declared on this field.
    ''' </summary>
    Private WithEvents evh As Generic_Event_Handler = Globals.Generic_Event_Handler
    Private DragDrop_Enabled As Boolean = False
    Private m_ExpandColdListDokumente As Integer = 0
    Private m_ColdListDokumenteDefaultWidth As Integer = 336
    Private PreviewAlleDokumente As Boolean = False
    Private colornotset As Boolean = False
    Private update_host As Boolean = False
    ''' <summary>
    ''' This flag and the next are read from the current profile in SetDataFromProfil and set the
    ''' pushed state of toolbar buttons 7 and 6.
    ''' </summary>
    Private m_bInakAlt As Boolean = False
    Private m_bInakVersant As Boolean = False
    Private m_OrgData_change As Boolean = False
    Private M_FROMMENU As Boolean = False
    Private vertraulich As Boolean = False
    Private m_refresh As Boolean = False
    Friend selectPoint As New Point
    Public WithEvents ImgCombo As ImageComboBox
    ''' <summary>
    ''' Filled with one ImgGenericList per profile row in the constructor and then bound as
    ''' ImgCombo's DataSource.
    ''' </summary>
    Private al As New ArrayList
    ''' <summary>
    ''' VB array bounds are inclusive, so this array and tpagemax each hold 100 entries, indexes 0
    ''' to 99.
    ''' </summary>
    Private tpagemin(99) As Integer
    Private tpagemax(99) As Integer
    Private savenode As New TreeNode
    ''' <summary>
    ''' True only while the constructor fills ImgCombo and picks the starting profile.
    ''' </summary>
    Private LoadProfiles As Boolean = False
    Private m_onlyselect As Boolean = False
    ''' <summary>
    ''' Set during the toolbar refresh (button 5) and cleared after Refresh_All or at the end of
    ''' Load.
    ''' </summary>
    Private on_refresh As Boolean = False
    Private AlleDokumente As Boolean = False
    Private SearchTip As New ToolTip
    Public Event Dokument_Erstellen As Dokument_ErstellenEventHandler
    Public donotrefresh As Boolean = False
    Private New_Partnerdossier As Boolean = False
    Private MA_Message_Show As Boolean = True
    Private OnExpandAll As Boolean = False
    Private ExpandCount As Integer = 0
    Private filtercollection As New Collection
    Private ttip As New ToolTip
    Private IsMaximized As Boolean = False
    Public OnAfterExpand As Boolean = False
    Public FromAvaloq As Boolean = False
    Private is_beforexpand As Boolean = False
    Private tt As New ToolTip
    Private selp As New Point
    Private tmpfiltercollection As New Collection
#End Region

#Region "public properties"
    Public Property FromMenu() As Boolean
        Get
            Return M_FROMMENU
        End Get
        Set(ByVal Value As Boolean)
            M_FROMMENU = Value
        End Set
    End Property
    Public Property DoRefresh() As Boolean
        Get
            Return m_refresh
        End Get
        Set(ByVal Value As Boolean)
            m_refresh = Value
        End Set
    End Property
    Public Property Profilnr() As Long
        Get
            Return m_profilnr
        End Get
        Set(ByVal Value As Long)
            m_profilnr = Value
        End Set
    End Property
    Public Property Partnernr() As String
        Get
            Return m_partnernr
        End Get
        Set(ByVal Value As String)
            m_partnernr = Value
        End Set
    End Property
    ''' <summary>
    ''' Has no declared type, so it exposes Object; the setter turns whatever is assigned into a
    ''' string with CStr before storing it.
    ''' </summary>
    Public Property SelectedBeschreibung()
        Get
            Return m_selectedbeschreibung
        End Get
        Set(ByVal Value)
            m_selectedbeschreibung = CStr(Value)
        End Set
    End Property
    Public Property SelectedDocart() As String
        Get
            Return m_selecteddocart
        End Get
        Set(ByVal Value As String)
            m_selecteddocart = Value
        End Set
    End Property
    Public Property OnlySelect() As Boolean
        Get
            Return m_onlyselect
        End Get
        Set(ByVal Value As Boolean)
            m_onlyselect = Value
        End Set
    End Property
    Public Property SelectedDokumentid() As String
        Get
            Return m_selecteddokumentid
        End Get
        Set(ByVal Value As String)
            m_selecteddokumentid = Value
        End Set
    End Property
    Public Property Dokumentbezeichnung() As String
        Get
            Return m_dokumentbezeichnung
        End Get
        Set(ByVal Value As String)
            m_dokumentbezeichnung = Value
        End Set
    End Property
    Public Property dokumentdatum() As Date
        Get
            Return m_dokumentdatum
        End Get
        Set(ByVal Value As Date)
            m_dokumentdatum = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter enables Button4 only for values above 0. The Try matters because the constructor
    ''' assigns 0 before InitializeComponent has created Button4; the resulting exception is
    ''' swallowed.
    ''' </summary>
    Public Property PageDirection() As Integer
        'Media=1 default, Sequenz=2, Sparte=3, Partner=0
        'Aufruf aus Heft mit Partnernr. = 0
        ' aus ungleich Heft mit PartnerNr > 0
        Get
            Return m_pagedirection
        End Get
        Set(ByVal Value As Integer)
            m_pagedirection = Value
            Try
                If m_pagedirection > 0 Then
                    Button4.Enabled = True
                Else
                    Button4.Enabled = False
                End If
            Catch
            End Try
        End Set
    End Property
    Public Property FirstEntry() As Integer
        'Min. Zensurstufe aller zulässigen dokumente
        Get
            Return m_FirstEntry
        End Get
        Set(ByVal Value As Integer)
            m_FirstEntry = Value
        End Set
    End Property
    Public Property LastEntry() As Integer
        'Max. Zensurstufe aller zulässigen dokumente
        Get
            Return m_LastEntry
        End Get
        Set(ByVal Value As Integer)
            m_LastEntry = Value
        End Set
    End Property
    Public Property Geschaeftsfall() As String
        Get
            Return m_geschaeftsfall
        End Get
        Set(ByVal Value As String)
            m_geschaeftsfall = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Order matters here: the Entry and PageDirection defaults come first, then the designer
    ''' controls, then the combo wrapper and the profile rows. The starting profile is selected with
    ''' On_Load set to True, and colors, tips and the tree handle are set afterwards.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        FirstEntry = 0
        LastEntry = 0
        PageDirection = 0

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        On_Load = True

        ' Wraps cbProfile, so this must follow InitializeComponent, which creates that control.
        ImgCombo = New ImageComboBox(cbProfile)
        ImgCombo.ImageList = ImageList2

        Dim i As Integer
        Dim Item As String
        ' Runs before the loop below, which reads the profile rows from DataSet1.Tables(0).
        Load_Profiles() '1. Profile Laden

        Dim alkey As Integer
        Dim itype As Integer
        al.Clear()

        ' If a row fails, for example on a DBNull in bezeichnung, the exception is swallowed and
        ' the combo keeps only the rows added before the failure.
        Try
            LoadProfiles = True
            'list collection einrichten und über datarow ihnhalte in Array list
            'bei verwnedung von SP-Aufruf
            'hinzufügen
            For i = 0 To Me.DataSet1.Tables(0).Rows.Count - 1

                Item = CStr(Me.DataSet1.Tables(0).Rows(i).Item("bezeichnung"))
                alkey = Me.DataSet1.Tables(0).Rows(i).Item("profilnr")
                itype = Me.DataSet1.Tables(0).Rows(i).Item("Profiltyp") - 1
                ' Every entry gets image index -1, whatever its profile type.
                al.Add(New ImgGenericList(Item, alkey, -1))
            Next
        Catch ex As Exception
            Dim _ex As Exception = ex
        End Try

        ImgCombo.DataSource = al
        ImgCombo.DisplayMember = "Display"
        ImgCombo.ValueMember = "ID"
        ImgCombo.ImageIndexMember = "Index"


        'Bei Aufruf aus EDE nach Profilerstellung
        ImgCombo.BringToFront()
        ImgCombo.Enabled = True
        ImgCombo.Visible = True
        ' A nonzero Globals.profilnr is a preselected profile. Otherwise the first row flagged
        ' standard wins, because Profilnr stops being 0 once it is assigned. Example: standard
        ' flags False, True, True select the second row and skip the third.
        If Globals.profilnr = 0 Then
            For i = 0 To Me.DataSet1.Tables(0).Rows.Count - 1
                If Me.DataSet1.Tables(0).Rows(i).Item("standard") = True And Profilnr = 0 Then
                    ImgCombo.SelectedValue = Me.DataSet1.Tables(0).Rows(i).Item("profilnr")
                    Me.Profilnr = CLng(Me.DataSet1.Tables(0).Rows(i).Item("profilnr"))
                End If
            Next
        Else
            ImgCombo.SelectedValue = Globals.profilnr
            Me.Profilnr = Globals.profilnr
            ' Resetting the global consumes the handover, so the next instance created falls back
            ' to the standard profile.
            Globals.profilnr = 0
        End If
        LoadProfiles = False

        Name_of_Trefferliste()
        Globals.DokumentartenImages = Me.ImageList3

        On_Load = False
        Set_Colors()
        set_tips()
        ' Reading Handle creates the tree's window handle if it does not exist yet and stores it
        ' in tvhwnd.
        tvhwnd = tvstruktur.Handle

    End Sub

    ''' <summary>
    ''' Steps SelectedIndex through every item, so the combo passes through each entry. The
    ''' selection that remains comes from the SelectedValue assignment after the loop. Profilnr is
    ''' also set to pnr and OnlySelect is cleared. On_Load is set to True here and is not reset in
    ''' this method.
    ''' </summary>
    Public Sub set_combo(ByVal pnr As Integer)
        Dim i, i1 As Integer
        On_Load = True
        For i = 0 To ImgCombo.Items.Count - 1
            ImgCombo.SelectedIndex = i
            i1 = CInt(ImgCombo.SelectedValue)
            If i1 = pnr Then
                ImgCombo.SelectedIndex = i
            End If
        Next
        ImgCombo.SelectedValue = pnr
        Profilnr = pnr
        OnlySelect = False

    End Sub

    ''' <summary>
    ''' The handler is attached here, after the constructor has already chosen the profile, so those
    ''' constructor selections never reach imgcombo_SelectedIndexChanged_1.
    ''' </summary>
    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Selected value fürs erste Listenelement wird bei jedem show initialisiert => deshalb neu gesetzt
        AddHandler ImgCombo.SelectedValueChanged, AddressOf imgcombo_SelectedIndexChanged_1

        Init_Pages()

        'Init auf beiden Seiten durchführen 
        lblzensur1.Text = Globals.MyTxt.gettext(22009) 'History
        lblzensur2.Text = Globals.MyTxt.gettext(22009) 'History
        lblzensur3.Text = Globals.MyTxt.gettext(22009) 'History
        lblzensur4.Text = Globals.MyTxt.gettext(22009) 'History
        lblzensur5.Text = Globals.MyTxt.gettext(22009) 'History
        lblzensur6.Text = Globals.MyTxt.gettext(22009) 'History

        TabControl1.SelectedIndex = 1
        ' donotrefresh lets a caller skip the initial refresh_list(0); DoRefresh adds a full
        ' Refresh_All on top of it.
        If Not donotrefresh Then refresh_list(0)
        If DoRefresh Then Refresh_All(True)
        on_refresh = False

        Dim tips As New ToolTip
        tips.SetToolTip(Button2, Globals.MyTxt.gettext(22003))
        tips.SetToolTip(btnPartnersuche, Globals.MyTxt.gettext(22004))
        tips.SetToolTip(txtbcknr, Globals.MyTxt.gettext(22005))
        tips.SetToolTip(cbProfile, Globals.MyTxt.gettext(22006))

        ' Tests LblSearch before the branch below changes its visibility, so this check uses its
        ' visibility from earlier setup.
        If LblSearch.Visible = False Then
            Label20.Visible = False
            txtbcknr.Visible = False
            Button2.Visible = False
        End If

        ' In problem-document mode, creation, profile choice and partner search are switched off
        ' and the help button is shown.
        If Globals.Bearbeitung_Problemdokumente = True Then
            bntNewDoc.Enabled = False
            Me.ToolBarButton2.Enabled = False
            Me.cbProfile.Visible = False
            Me.LblSearch.Visible = False
            Me.txtnrpar00.Visible = False
            Me.btnPartnersuche.Visible = False
            Me.Button1.Visible = False
            Me.MenuItem29.Enabled = False
            Me.MenuItem31.Enabled = False
            Me.MenuItem15.Enabled = False
            Me.MenuItem12.Enabled = False
            Me.BtnHelp.Visible = True
            Me.Button9.Visible = False
        Else
            bntNewDoc.Enabled = True
            Me.ToolBarButton2.Enabled = True
            Me.cbProfile.Visible = True
            Me.LblSearch.Visible = True
            Me.txtnrpar00.Visible = True
            Me.btnPartnersuche.Visible = True
            ' With the profile combo hidden, the partner entry, its search button and Button1 are
            ' hidden as well.
            If Me.ImgCombo.Visible = False Then
                Me.txtnrpar00.Visible = False
                Me.btnPartnersuche.Visible = False
                Me.Button1.Visible = False
            End If

            Me.MenuItem29.Enabled = True
            Me.MenuItem31.Enabled = True
            Me.MenuItem15.Enabled = True
            Me.MenuItem12.Enabled = True
        End If

        Create_Search_Menu() 'Keine Suche für Anwender
        SetDataFromProfil()


        m_ColdListWidthOrg = Me.Splitter2.SplitPosition

        ' CInt needs Partnernr to hold a number here; an empty or non-numeric string raises
        ' InvalidCastException, and no Try surrounds this call.
        If Globals.DivFnkt.Is_Elektr_Kundendossier_Berechtigt(CInt(Me.Partnernr)) Then
            Me.PnlElektr_Dossier.Visible = True
        Else
            Me.PnlElektr_Dossier.Visible = False
        End If
        ' A hidden partner box always hides the dossier panel, whatever the permission check above
        ' decided.
        If Me.txtnrpar00.Visible = False Then
            Me.PnlElektr_Dossier.Visible = False
        End If

        Globals.PerfMon.insert_entry("Ende Show")
    End Sub

    ''' <summary>
    ''' The horizontal bar shows the caption of the column being scrolled to. The vertical bar shows
    ''' a 1-based position, so Row 4 with doklistrowcount 120 gives "5 of 120". Any failure leaves
    ''' the default tip.
    ''' </summary>
    Private Sub Doklist_FetchScrollTips(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchScrollTipsEventArgs) Handles DokList.FetchScrollTips
        Try
            Select Case e.ScrollBar
                Case C1.Win.C1TrueDBGrid.ScrollBarEnum.HScrollBar
                    e.ScrollTip = DokList.Columns(e.ColIndex).Caption
                Case C1.Win.C1TrueDBGrid.ScrollBarEnum.VScrollBar
                    e.ScrollTip = CStr(e.Row + 1) + " of " + CStr(doklistrowcount)
            End Select
            e.TipStyle.ForeColor = Color.Blue
        Catch
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The case numbers are button positions from IndexOf, so reordering toolbar buttons
        ' changes which branch runs; positions 4 and 8 have no branch.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 ' Close Button 
                Me.Close()

            Case 1 'Druck Button
                Dim prnhead As New Font("Arial", 12, FontStyle.Bold)
                Dim prnsubhead As New Font("Arial", 12, FontStyle.Regular)
                Try
                    With DokList.PrintInfo
                        .PageHeaderStyle.Font = prnhead
                        .PageSettings.Margins.Bottom = 20
                        .PageSettings.Margins.Top = 80
                        .PageSettings.Landscape = True
                        ' The \p and \P placeholders are replaced by the grid's print engine with
                        ' the current page and the total page count; Chr(10) starts the second
                        ' footer line.
                        .PageFooter = "Seite \p von \P"
                        .PageFooter &= Chr(10)
                        .PageFooter &= " Druckdatum " & Now()
                        ' When all documents are previewed, only the first segment of the tree
                        ' path becomes the header. For example, "Kunde\Akten\Briefe" gives
                        ' "Kunde".
                        If PreviewAlleDokumente Then
                            Dim hu() As String
                            hu = Split(tvstruktur.SelectedNode.FullPath, "\")
                            .PageHeader = Trim(hu(LBound(hu)))
                        Else
                            .PageHeader = tvstruktur.SelectedNode.FullPath
                        End If
                        .ShowProgressForm = True
                        .UseGridColors = True
                        .RepeatColumnHeaders = True
                        .VarRowHeight = PrintInfo.RowHeightEnum.rhNone
                        .WrapText = PrintInfo.WrapTextEnum.Auto
                        .PageBreak = PrintInfo.PageBreaksEnum.Columns
                        .FillAreaWidth = PrintInfo.FillEmptyEnum.ZoomType
                        .PrintPreview()
                    End With
                Catch
                End Try

            Case 2 ' Neu Dokument 
                ' Clearing SelectedDocart before Create_Dokument means no document type is
                ' preselected; cases 2 and 3 differ only in the second argument.
                SelectedDocart = ""
                Create_Dokument(False, False) 'normal create

            Case 3 ' Neu Unterlagenbestand			
                SelectedDocart = ""
                Create_Dokument(False, True) 'normal create

            Case 6 'Inaktive Versanddokumente anzeigen
                ' Pushed already holds the state after the click. The tooltip is updated, and the
                ' flag is written to the profile, which can reload the list.
                If ToolBar1.Buttons(6).Pushed Then 'Button unten
                    Me.SetToolbar1Buttons(6, True)
                    Me.SaveButtonToProfil(6, True)
                Else              'Button Hoch
                    Me.SetToolbar1Buttons(6, False)
                    Me.SaveButtonToProfil(6, False)
                End If

            Case 7 'Inaktive Dokumente anzeigen
                If ToolBar1.Buttons(7).Pushed Then
                    Me.SetToolbar1Buttons(7, True)
                    Me.SaveButtonToProfil(7, True)
                Else
                    Me.SetToolbar1Buttons(7, False)
                    Me.SaveButtonToProfil(7, False)
                End If

            Case 9 ' Neu Profil

                'Profilverwaltung aufrufen
                Dim dlgPR As New frmProfil
                Me.Cursor = Cursors.WaitCursor
                Profilnr = cbProfile.SelectedValue
                Me.Profilnr = ImgCombo.SelectedValue
                dlgPR.ProfilNr = CInt(Me.Profilnr)
                dlgPR.ShowDialog()

                Init_Pages()
                'ONLINE-19335 Keine Neuladung der Trefferliste bei Änderung Profil aus Trefferliste.
                dlgPR.Hide()
                Application.DoEvents()
                ToolBar1.Buttons(5).ImageIndex = 7

                Load_Profiles()

                ' When the dialog reports changed profiles, a message is shown and the handler
                ' returns before the list or layout is reloaded.
                If dlgPR.Profile_Geaendert Then
                    Me.Cursor = Cursors.Default
                    Globals.MyMsg.show_standardmessage(50, MsgBoxStyle.Information)
                    dlgPR.Dispose()
                    Exit Sub
                End If

                Me.txtnrpar00.Text = ""
                ' If a different profile was chosen in the dialog, it is selected and everything
                ' is refreshed. Otherwise the combo change handler is rerun for the current
                ' profile. Load_Layout runs in both cases.
                If dlgPR.ProfilNr <> Me.Profilnr Then
                    Me.Profilnr = dlgPR.ProfilNr
                    cbProfile.SelectedValue = Me.Profilnr
                    ImgCombo.SelectedValue = Me.Profilnr

                    Dim pnr As Integer
                    pnr = dlgPR.ProfilNr

                    ImgCombo.SelectedValue = pnr

                    Refresh_All(True)
                    Name_of_Trefferliste()
                    tvstruktur.Focus()
                    Update_Doklist()
                Else
                    imgcombo_SelectedIndexChanged_1(sender, e)
                End If
                Load_Layout()
                dlgPR.Dispose()

            Case 5 'Aktualisieren Trefferliste
                'Profil selektiert ?
                Globals.PerfMon.insert_entry("Start Strukturbaum aktualisieren (Toolbar)")

                on_refresh = True

                Dim tmpnode As New TreeNode

                Try
                    tmpnode = tvstruktur.SelectedNode
                    ' With no tree node selected, both selection handlers are rerun instead of
                    ' Refresh_All, and the handler returns early.
                    If IsNothing(tmpnode) Then
                        imgcombo_SelectedIndexChanged_1(sender, e)
                        cbProfile_SelectedIndexChanged(sender, e)
                        Globals.PerfMon.insert_entry("Stop Strukturbaum aktualisieren (Toolbar)")
                        Exit Sub
                    Else
                        Refresh_All(True)
                    End If
                    Me.Cursor = Cursors.Default
                    on_refresh = False

                    ToolBar1.Buttons(5).ImageIndex = 7
                Catch
                    ' Any failure during the refresh falls back to the cbProfile selection
                    ' handler.
                    cbProfile_SelectedIndexChanged(sender, e)
                Finally
                    tmpnode = Nothing
                End Try

                Globals.PerfMon.insert_entry("Stop Strukturbaum aktualisieren (Toolbar)")
        End Select

    End Sub

    Private Sub nrpar00_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtnrpar00.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Dots are stripped before the number is used, so "12.345.678" becomes "12345678".
            txtnrpar00.Text = txtnrpar00.Text.Replace(".", "")
            Partnernr = txtnrpar00.Text
            DoKeyenter()
        End If
    End Sub

    ''' <summary>
    ''' Every exit after BeginUpdate reaches EndUpdate: the early exits call it themselves, and the
    ''' main path runs it in the Finally block.
    ''' </summary>
    Public Sub DoKeyenter()
        tvstruktur.BeginUpdate()

        If txtnrpar00.Text = "" Then
            txtnrpar00.Focus()
            tvstruktur.EndUpdate()
            Exit Sub
        End If

        txtnrpar00.Text = txtnrpar00.Text.Replace(".", "")
        Dim ippartnr As Integer
        Init_Pages()
        'Neue ID Verwaltung einsetzen
        If LblSearch.Text = Me.MenuItemPartnersuche.Text + ":" Then
            Try
                ippartnr = Val(CStr(Me.txtnrpar00.Text))
                Me.txtnrpar00.Text = CStr(ippartnr)
            Catch
                Globals.MyMsg.show_standardmessage(22, MsgBoxStyle.Critical)
                txtnrpar00.Focus()
                txtnrpar00.SelectAll()
                tvstruktur.EndUpdate()
                Exit Sub
            End Try
        End If

        Globals.PerfMon.insert_entry("Start Partner ausgewählt")
        Me.Cursor = Cursors.WaitCursor
        Partner_Eingegeben = True
        Try
        refresh_list(0)

        Me.Cursor = Cursors.Default
        Try
            tvstruktur.SelectedNode.EnsureVisible()
            Remove_Scrollbar()
        Catch ex As Exception
            Dim _ex As Exception = ex
        End Try
        Globals.PerfMon.insert_entry("Stop Partner ausgewählt")

        ' Moving the splitter out and back leaves its position unchanged but makes the panes lay
        ' themselves out again.
        Splitter1.SplitPosition = Splitter1.SplitPosition + 10
        Splitter1.SplitPosition = Splitter1.SplitPosition - 10

        ' The whole tree is opened first. The loop then collapses first-level nodes with fewer
        ' than two children whose Tag contains no "-". For example, a node with one child and Tag
        ' "12" collapses, while one with Tag "12-3" stays open. A node with no Tag throws and is
        ' skipped by the empty Catch.
        tvstruktur.SelectedNode = tvstruktur.Nodes(0)
        tvstruktur.SelectedNode.Collapse()
        tvstruktur.SelectedNode.ExpandAll()

        Dim root As New TreeNode

        root = tvstruktur.Nodes(0)

        For Each r As TreeNode In root.Nodes

            Try
                If r.Nodes.Count < 2 And r.Tag.ToString.IndexOf("-") < 0 Then
                    r.Collapse()
                End If
            Catch
            End Try
        Next


        Try
            ' For an EDOKA_Interessent partner the selected root is expanded again in full, which
            ' reopens the nodes collapsed above.
            If Globals.DivFnkt.PartnerTyp(txtnrpar00.Text) = clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                tvstruktur.SelectedNode.ExpandAll()
            End If

            tvstruktur.Nodes.Item(0).EnsureVisible()

        Catch
        End Try

        Finally
        tvstruktur.EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the shared connection only long enough to read the profile m_profilnr. It copies the
    ''' two inactive-document flags into the fields, then sets the pushed state and tooltip of
    ''' buttons 7 and 6 to match.
    ''' </summary>
    Private Sub SetDataFromProfil()
        Dim iProfil As New ElneVex.edokadb.clsProfil
        iProfil.cpMainConnectionProvider = Globals.conn
        Globals.conn.OpenConnection()
        iProfil.iProfilnr = m_profilnr
        iProfil.SelectOne()

        m_bInakAlt = iProfil.bInklalt.Value
        m_bInakVersant = iProfil.bInkInaktVersant.Value

        Globals.conn.CloseConnection(True)
        iProfil.Dispose()


        ToolBar1.Buttons(7).Pushed = m_bInakAlt
        ToolBar1.Buttons(6).Pushed = m_bInakVersant

        SetToolbar1Buttons(7, m_bInakAlt)
        SetToolbar1Buttons(6, m_bInakVersant)
    End Sub

    ''' <summary>
    ''' Case conInaktPushed matches True, so a pushed button takes status text 273 and a released
    ''' one text 274. The button picks the base message, 271 for 7 and 272 for 6, and the status
    ''' text is substituted into it.
    ''' </summary>
    Private Sub SetToolbar1Buttons(ByVal iButton As Integer, ByVal bPushed As Boolean)
        Dim conInaktPushed As Boolean = True

        Dim sPushStatus As String
        Select Case bPushed
            Case False
                sPushStatus = Globals.MyMsg.Get_Meldungstext(274)
            Case conInaktPushed
                sPushStatus = Globals.MyMsg.Get_Meldungstext(273)
        End Select
        Dim lMsgIndex As Integer
        Select Case iButton
            Case 7 'inaktiv
                lMsgIndex = 271
            Case 6
                lMsgIndex = 272
        End Select

        ToolBar1.Buttons(iButton).ToolTipText = Globals.MyMsg.ReplaceTextinMSG(Globals.MyMsg.Get_Meldungstext(lMsgIndex), sPushStatus, "")
    End Sub

    ''' <summary>
    ''' Only buttons 6 and 7 have a stored flag, so other indexes return at once. The record is
    ''' reread, the one flag is set and Update writes it. The grid reloads only if it already has
    ''' columns, meaning a list has been shown before.
    ''' </summary>
    Private Sub SaveButtonToProfil(ByVal ButtonIndex As Integer, ByVal bStatus As Boolean)
        If ButtonIndex <> 6 And ButtonIndex <> 7 Then
            Exit Sub
        End If
        Dim iProfil As New ElneVex.edokadb.clsProfil
        iProfil.cpMainConnectionProvider = Globals.conn
        Globals.conn.OpenConnection()
        iProfil.iProfilnr = m_profilnr
        iProfil.SelectOne()

        Select Case ButtonIndex
            Case 7
                iProfil.bInklalt = bStatus
                iProfil.Update()
            Case 6
                iProfil.bInkInaktVersant = bStatus
                iProfil.Update()
        End Select
        Globals.conn.CloseConnection(True)
        iProfil.Dispose()

        'Liste Refreshen
        If Me.DokList.Columns.Count > 0 Then
            Update_Doklist()
        End If
    End Sub
End Class
