' Drives the result list form. Selecting or expanding a node in the structure tree derives the
' partner number and document type from the node's Tag. The document grid is then reloaded from
' Dokumente_lesen and formatted. refresh_list rebuilds the tree in one of two ways: for a single
' partner search all at once, or page by page, keeping each page's entry bounds in
' tpagemin/tpagemax so CurrentPage can move back and forth. The flags on_refresh, OnAfterExpand
' and OnExpandAll and the counter ExpandCount are shared between the handlers, so selection and
' expansion done by code neither reload the grid nor recurse without end. Helper routines load the
' profile data set and the staff lookup used by the notes grid.
Imports EDOKALib.edokaDB
Imports System.Drawing.Printing
Imports ElneVex.EDOKA.clsDivFnkt

Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form
#Region "Variablendeklarationen"

    'variablen für seitenweise scrollerei
    'the minimum and maximum dok-nr sub-totals
    'the array starts at zero for the baseline (no
    'pages have been displayed yet)
    'the current page
    'the number of pages available (in the recordset)

    'Hilfsvariable die gesetzt wird, wenn kein Treeview_Refresh mehr erfolgen soll

#End Region

#Region "Mouse Click Eventhandlervarianten"

    ''' <summary>
    ''' Runs when a tree node is selected. It skips work during refreshes and programmatic
    ''' expansions, marks the chosen node red, and reloads the grid for the document type carried in
    ''' the node's Tag.
    ''' </summary>
    Private Sub tvstruktur_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvstruktur.AfterSelect
        Dim dokartarray() As String
        ' When Check_Dockartfolder returns true nothing else happens, not even showing the grid.
        If Check_Dockartfolder() Then Exit Sub
        DokList.Visible = True
        'Abbruch, wenn ExpandAll für HOST-Node aufgerufen oder BP1 Node
        ExpandCount = 0
        m_OrgData_change = False
        ' These checks come after ExpandCount is reset, so a selection caused by refresh_list, or
        ' by ExpandAll inside AfterExpand, returns without reloading the grid.
        If on_refresh Then Exit Sub
        If OnAfterExpand Then Exit Sub

        ' The compared text includes a trailing space; the host grouping node has no document list
        ' of its own.
        If tvstruktur.SelectedNode.Text = "HOST " Then Exit Sub

        Try
            Try
                ' A non-BP1 Tag shorter than 10 characters after trimming sets on_refresh. That
                ' makes Update_Doklist below clear the grid instead of loading it, and the flag is
                ' cleared again at the end of this handler.
                If Is_BPOne(tvstruktur.SelectedNode.Tag.ToString) Then
                Else
                    If Len(Trim(tvstruktur.SelectedNode.Tag)) < 10 Then on_refresh = True
                End If
            Catch ex As Exception
                ' An error while reading the Tag shows a short message, and the selection handling
                ' continues.
                MsgBox("Fehler 1")
                Exit Try
            End Try
        Catch eq As Exception

        End Try

        PerfMon.insert_entry("Start Auswahl Strukturbaum (Click)")

        Dim intx As Integer
        ' Called for its effect on Partnernr; intx is reused as the loop index below.
        intx = getnodedepth(tvstruktur.SelectedNode)

        Try
            ' On the first selection savenode holds no node yet; that exception is swallowed.
            savenode.ForeColor = Color.Black
        Catch
        End Try

        ' The selected node stays red until the next selection resets it through savenode.
        tvstruktur.SelectedNode.ForeColor = Color.Red
        savenode = tvstruktur.SelectedNode

        tvstruktur.BeginUpdate()

        'Hier wird nur die Dokumentart geben (Nicht bei BP1)
        If InStr(LTrim(tvstruktur.SelectedNode.Tag), " ") > 0 Then
            ' The Tag holds a value, a space and the document type, so the second element is the
            ' type; for a Tag "12345 7" SelectedDocart becomes "7".
            dokartarray = Split(LTrim(CType(tvstruktur.SelectedNode.Tag, String)), " ")
            Try
                SelectedDocart = dokartarray(1)
                Update_Doklist()
                'Für bestimmte Dokumentarten gibt es keine Kontextmenüs -> Menüpunkte müssen gesperrt werden
                For intx = 0 To ContextMenu2.MenuItems.Count - 1
                    ContextMenu2.MenuItems(intx).Enabled = True
                Next
            Catch
                'Für bestimmte Dokumentarten gibt es keine Kontextmenüs -> Menüpunkte müssen gesperrt werden
                SelectedDocart = ""
                ' On failure the type is cleared and every context menu entry is disabled.
                For intx = 0 To ContextMenu2.MenuItems.Count - 1
                    ContextMenu2.MenuItems(intx).Enabled = False
                Next
            End Try
        Else
            ' Tags without a space load the grid with SelectedDocart empty and all menu entries
            ' enabled.
            SelectedDocart = ""
            Update_Doklist()
            'Für bestimmte Dokumentarten gibt es keine Kontextmenüs -> Menüpunkte müssen gesperrt werden
            For intx = 0 To ContextMenu2.MenuItems.Count - 1
                ContextMenu2.MenuItems(intx).Enabled = True
            Next
        End If


        ' Pairs with BeginUpdate above, so the tree redraws once after all changes.
        tvstruktur.EndUpdate()
        Me.Cursor = Cursors.Default
        ' Clearing on_refresh here undoes the flag set for short tags, so later selections load
        ' the grid again.
        on_refresh = False

        Remove_Scrollbar()
        PerfMon.insert_entry("Stop Auswahl Strukturbaum (Click)")
    End Sub
    ''' <summary>
    ''' Sets the form's Partnernr from the node's Tag: the trimmed part before the first hyphen when
    ''' a hyphen follows position 0, otherwise the whole trimmed Tag. For "4711 - 3" it yields
    ''' "4711".
    ''' </summary>
    Private Function getnodedepth(ByVal node As Windows.Forms.TreeNode) As Long
        If node.Tag.ToString.IndexOf("-") > 0 Then
            Partnernr = Trim(node.Tag.ToString.Substring(0, node.Tag.ToString.IndexOf("-")))

        Else
            Try
                Partnernr = Trim(CType(node.Tag, String))
            Catch
                ' The catch only decides whether to leave; a non-string Tag leaves Partnernr
                ' unchanged.
                If TypeOf (node.Tag) Is String Then

                Else
                    Exit Function

                End If
            End Try
        End If
    End Function
    ''' <summary>
    ''' Handles expansion in three ways. The host node is fully expanded under the OnAfterExpand
    ''' guard, and a person node is expanded one level with duplicate self-references removed. Any
    ''' other node is expanded completely, once per selection, through ExpandCount.
    ''' </summary>
    Private Sub tvstruktur_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvstruktur.AfterExpand
        ' Windows selects the tree's first node when the tree gets focus; Mono leaves none.
        If tvstruktur.SelectedNode Is Nothing Then tvstruktur.SelectedNode = tvstruktur.Nodes(0)
        ' ExpandAll raises AfterExpand again for each child; OnAfterExpand makes those nested
        ' calls return at once and also blocks reloads in AfterSelect.
        If tvstruktur.SelectedNode.Text = "HOST " Then
            OnAfterExpand = True
            tvstruktur.SelectedNode.ExpandAll()
            OnAfterExpand = False

        Else
            ' AfterSelect resets ExpandCount to zero, so each selection allows one full expansion.
            If ExpandCount > 0 Then Exit Sub
            If OnAfterExpand Then Exit Sub

            on_refresh = False

            Try   'Falls Partner Person
                ' PartnerTyp classifies the Tag string. For a person, the first child is fully
                ' expanded only when its Tag contains " - ".
                If DivFnkt.PartnerTyp(CType(tvstruktur.SelectedNode.Tag, String)) = ENUM_Partnertyp.Person Then
                    tvstruktur.SelectedNode.Expand()
                    If tvstruktur.SelectedNode.Nodes.Count > 0 Then
                        If tvstruktur.SelectedNode.Nodes(0).Tag.ToString.IndexOf(" - ") > 0 Then
                            tvstruktur.SelectedNode.Nodes(0).ExpandAll()
                        End If
                    End If

                    ' Children whose Tag equals the person's own Tag are removed, so the same
                    ' person does not appear beneath itself.
                    For Each t As TreeNode In tvstruktur.SelectedNode.Nodes  'Falls zum 2. Mal die gleiche Person im Node steht.
                        If t.Tag.ToString = tvstruktur.SelectedNode.Tag.ToString Then
                            t.Remove()
                        End If
                    Next

                Else
                    ' The counter is raised before ExpandAll so the nested AfterExpand events it
                    ' triggers stop at the count check.
                    ExpandCount += 1
                    OnExpandAll = True
                    OnAfterExpand = True
                    tvstruktur.SelectedNode.ExpandAll()
                    OnExpandAll = False
                    OnAfterExpand = False
                End If

                Remove_Scrollbar()


                ' With only one root node the collapse pass is skipped.
                If tvstruktur.Nodes.Count > 1 Then
                    Collapse_if_neccesary(tvstruktur.SelectedNode)
                End If

            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Walks the subtree depth first and collapses the parent of every node whose text is empty,
    ''' hiding such placeholder children.
    ''' </summary>
    Private Sub Collapse_if_neccesary(ByVal n As TreeNode)
        For Each nn As TreeNode In n.Nodes
            If nn.Text = "" Then nn.Parent.Collapse()
            Collapse_if_neccesary(nn)
        Next

    End Sub
    ''' <summary>
    ''' Selects the node under the mouse on any button press, before the click's own handling.
    ''' on_refresh is cleared so the resulting AfterSelect loads the grid.
    ''' </summary>
    Private Sub TVstruktur_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvstruktur.MouseDown
        Try
            With e
                selectPoint.Y = .Y
                selectPoint.X = .X
            End With
            on_refresh = False
            ' GetNodeAt returns Nothing over empty space, which clears the selection.
            tvstruktur.SelectedNode = tvstruktur.GetNodeAt(selectPoint)
            PreviewAlleDokumente = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Neuordnung der Profile"
    ''' <summary>
    ''' Fills DataSet1 with the profile rows for the current employee and client. Clear runs first
    ''' so earlier rows do not remain, and all three connections are pointed at the configured
    ''' connection string.
    ''' </summary>
    Private Sub Load_Profiles()
        DataSet1.Clear()
        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection2.ConnectionString = sConnectionString
        SqlConnection3.ConnectionString = sConnectionString

        Me.SqlDataAdapter1.SelectCommand.Parameters("@mitarbeiternr").Value = MitarbeiterNr
        Me.SqlDataAdapter1.SelectCommand.Parameters("@mandantnr").Value = MandantNr
        Me.SqlDataAdapter1.Fill(DataSet1)

    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the window caption: it keeps the current title up to and including the first hyphen
    ''' and appends a name. For example "Trefferliste - Alt" with node text "Neu" becomes
    ''' "Trefferliste - Neu".
    ''' </summary>
    Private Sub Name_of_Trefferliste()
        Try
            Dim z As Integer
            Dim rn As String

            If Partner_Eingegeben Then
                ' Without a hyphen InStr returns 0 and the prefix is empty, so the caption becomes
                ' a space plus the name.
                z = InStr(Text, "-")
                rn = Microsoft.VisualBasic.Left(Text, z)
                ' The node's own text is used when it is the searched partner or a root; otherwise
                ' its parent's text names the partner it belongs to.
                If tvstruktur.SelectedNode.Tag = txtnrpar00.Text Then
                    rn &= " " & tvstruktur.SelectedNode.Text
                Else
                    If tvstruktur.SelectedNode.Parent Is Nothing Then
                        rn &= " " & tvstruktur.SelectedNode.Text
                    Else
                        rn &= " " & tvstruktur.SelectedNode.Parent.Text
                    End If
                End If
            Else
                ' When no partner was entered, the combo text is appended instead.
                z = InStr(Text, "-")
                rn = Microsoft.VisualBasic.Left(Text, z)
                rn &= " " & ImgCombo.Text
            End If
            Text = rn
        Catch
            ' Any failure, such as no selected node, falls back to the combo text alone.
            Text = ImgCombo.Text
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the structure tree. In partner-search mode all nodes for one partner load at once
    ''' without paging. Otherwise one page of entries loads between stored bounds, and the paging
    ''' buttons and page label are updated. A nonzero Partnernr argument replaces the number typed
    ''' into the search box.
    ''' </summary>
    Public Sub refresh_list(Optional ByVal Partnernr As Int32 = 0)
        ' Skipped while the form is still loading.
        If On_Load Then Exit Sub
        PerfMon.insert_entry("'-- Begin Aufbau Strukturbaum")

        Me.Cursor = Cursors.WaitCursor
        ' The grid is unbound and hidden first, so the previous partner's documents are not shown
        ' while the tree is rebuilt.
        DokList.DataSource = Nothing
        TabControl1.Visible = False
        DokList.Enabled = False
        'Problembehebung Trefferlistenaufbau 
        Dim m As New ElneVex.edokaDB.clsMyDokumentart
        'hiermit wird im refresh-aufruf ermittelt, ob partnersuche oder profilanzeige erfolgen soll:
        hasmessage = 0
        tvstruktur.BeginUpdate()
        m.SelectPartner = True
        ' LblSearch's text without its last character is compared with the menu entry's caption;
        ' only a match selects partner-search mode.
        If Partner_Eingegeben And Microsoft.VisualBasic.Left(LblSearch.Text, Len(LblSearch.Text) - 1) = MenuItemPartnersuche.Text Then
            'wenn hier angekommen, UND LBLSEARCH='Partnersuche', dann wird partnersuche festgesetzt
            'zudem gibt's keine seiten...
            on_refresh = True
            ' on_refresh is held during loading so the selections made here do not reload the
            ' grid; it is cleared before this branch ends.
            If Partnernr = 0 Then
                m.LoadTreeMenu_Profil(tvstruktur, Profilnr, txtnrpar00.Text, Nothing, 1, 1, True)
            Else
                m.LoadTreeMenu_Profil(tvstruktur, Profilnr, Partnernr, Nothing, 1, 1, True)
            End If

            ' An empty result gets a placeholder root, which the check after the branch detects to
            ' finish early.
            If tvstruktur.GetNodeCount(False) = 0 Then
                tvstruktur.Nodes.Add("Keine Daten vorhanden")
            End If
            Select_Relevanter_Treenode()

            Try
                ' The form's Partnernr is overwritten with the trimmed search input, replacing the
                ' value set by Select_Relevanter_Treenode.
                Me.Partnernr = LTrim(RTrim(txtnrpar00.Text))
            Catch
            End Try

            Name_of_Trefferliste()
            ' For a person with children only the root is left expanded one level; otherwise the
            ' selected node's whole subtree is opened.
            If DivFnkt.PartnerTyp(Me.Partnernr) = ENUM_Partnertyp.Person Then
                If tvstruktur.Nodes(0).Nodes.Count > 0 Then
                    tvstruktur.CollapseAll()

                    If tvstruktur.SelectedNode Is Nothing Then
                        tvstruktur.SelectedNode = tvstruktur.Nodes(0)
                    End If
                    tvstruktur.Nodes(0).Expand()

                Else
                    tvstruktur.SelectedNode.ExpandAll()
                End If

            Else
                tvstruktur.SelectedNode.ExpandAll()
            End If
            ' Both paging buttons are disabled and the label reset to 1, since partner search has
            ' a single page.
            Button3.Enabled = False
            Button4.Enabled = False
            lblpageno.Text = 1
            on_refresh = False
        Else
            'Wenn hier angekommen, und LBLSEARCH KEIN 'Partnersuche', dann wird seitenweise scrollerei durchgeführt

            'die anzuzeigende seite festsetzen
            If Partner_Eingegeben Then
                ' The search string is the label's first two characters, a colon and the entered
                ' number, upper-cased; "Pa" and "123" give "PA:123".
                m.SearchString = UCase(Microsoft.VisualBasic.Left(LblSearch.Text, 2) & ":" & txtnrpar00.Text)
                ' Page 1 uses tpagemax(0) as its baseline lower bound, reset to zero here.
                If CurrentPage = 1 Then
                    tpagemax(0) = 0
                End If
            Else
                m.SearchString = ""
            End If

            ' A page not yet visited has minimum 0. It is loaded from the previous page's upper
            ' bound with an open upper limit, for example page 2 from tpagemax(1) to 999999999. A
            ' visited page reloads with exactly its stored range.
            If tpagemin(CurrentPage) = 0 Then
                m.FirstEntry = tpagemax(CurrentPage - 1)
                m.LastEntry = 999999999
            Else

                m.FirstEntry = tpagemin(CurrentPage)
                m.LastEntry = tpagemax(CurrentPage)
            End If
            m.PageDirection = PageDirection
            If Partner_Eingegeben Then
                m.LoadTreeMenu_Profil(tvstruktur, Profilnr, 0, Nothing, 1, 0, True)
            Else
                m.LoadTreeMenu_Profil(tvstruktur, Profilnr, 0, Nothing, 1, 0, False)
            End If
            'falls erste scroller-seite, (max  ist eins vor der reihe), dann die Seitengrenzwerte auch setzen:
            If tpagemin(CurrentPage) = 0 Then
                ' FirstEntry and LastEntry as they stand after the load become this page's stored
                ' bounds, so revisiting it reproduces the same entries.
                tpagemin(CurrentPage) = m.FirstEntry
                tpagemax(CurrentPage) = m.LastEntry
            End If
            If CurrentPage = 1 Then

                Button3.Enabled = False
            Else

                Button3.Enabled = True
            End If

            ' PageDirection becomes 1 when the loader set a positive direction or later pages were
            ' already visited, otherwise 0.
            If m.PageDirection > 0 Or maxpage > CurrentPage Then
                PageDirection = 1

            Else

                PageDirection = 0
            End If
            ' maxpage records the highest page reached so far.
            If CurrentPage < maxpage Then
            Else
                maxpage = CurrentPage
            End If
            lblpageno.Text = CurrentPage.ToString()
        End If
        Try
            ' On an empty tree Nodes(0) throws; the exception is swallowed and the placeholder
            ' check at the end adds the root.
            If tvstruktur.Nodes(0).Text = "Keine Daten vorhanden" Then
                DokList.Enabled = True
                tvstruktur.EndUpdate()
                Me.Cursor = Cursors.Default
                PerfMon.insert_entry("'-- Ende Aufbau Strukturbaum")
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        ' A single root node is selected automatically. The partner number, caption and partner
        ' structure follow it as if the user had clicked it.
        If tvstruktur.GetNodeCount(False) = 1 Then
            Select_Relevanter_Treenode()
            getnodedepth(tvstruktur.SelectedNode)
            Name_of_Trefferliste()
            Update_Partnerstruktur()
            Try
                If DivFnkt.PartnerTyp(CType(tvstruktur.SelectedNode.Tag, String)) = ENUM_Partnertyp.Person Then
                    tvstruktur.SelectedNode.Nodes(0).ExpandAll()
                Else
                    tvstruktur.SelectedNode.ExpandAll()
                End If
            Catch ex As Exception

            End Try
        End If


        If tvstruktur.GetNodeCount(False) = 0 Then
            tvstruktur.Nodes.Add("Keine Daten vorhanden")
        End If

        DokList.Enabled = True
        tvstruktur.EndUpdate()
        Me.Cursor = Cursors.Default
        PerfMon.insert_entry("'-- Ende Aufbau Strukturbaum")

    End Sub

    ''' <summary>
    ''' Chooses the node to select after loading. Without a partner number the first root is taken.
    ''' A non-person partner selects the first child of the first root, falling back to the root; a
    ''' person selects the root itself.
    ''' </summary>
    Public Sub Select_Relevanter_Treenode()

        Try
            If IsNothing(Partnernr) Then
                tvstruktur.SelectedNode = tvstruktur.Nodes(0)
                Partnernr = CType(tvstruktur.SelectedNode.Tag, String)
                Exit Sub
            End If
        Catch
        End Try


        If DivFnkt.PartnerTyp(Partnernr) <> ENUM_Partnertyp.Person Then

            Try

                tvstruktur.SelectedNode = tvstruktur.Nodes(0).Nodes(0)
            Catch ex As Exception
                tvstruktur.SelectedNode = tvstruktur.Nodes(0)
            End Try
        Else    'Bei Person kontrollieren, welcher Knoten selektiert wird -> wird Hostknoten ausgegeben?
            Try
                tvstruktur.SelectedNode = tvstruktur.Nodes(0)
            Catch ex As Exception

            End Try
        End If

        Try
            ' Partnernr follows the selected node's Tag; a node without Tag leaves it unchanged.
            Partnernr = CType(tvstruktur.SelectedNode.Tag, String)
        Catch
        End Try

    End Sub
#Region "Update_Doklist"
    ''' <summary>
    ''' Loads documents through Dokumente_lesen into the grid and detects from the column names
    ''' which kind of data came back. For ordinary documents it installs status icons in the first
    ''' four columns and reapplies saved filters.
    ''' </summary>
    Private Sub Update_Doklist()

        Try
            ' While on_refresh is set the grid is only cleared and hidden; AfterSelect relies on
            ' this for short tags and during tree rebuilds.
            If on_refresh Then
                Try
                    DokList.DataSource = Nothing
                    TabControl1.Visible = False
                Catch
                End Try

                Exit Sub
            End If

            ' Multi-selection is off while loading and is switched to Extended again only for
            ' ordinary documents.
            DokList.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None

            Me.Cursor = Cursors.WaitCursor
            DokList.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            Dim I As Integer
            Dim DT As DataTable
            Try
                DT = Dokumente_lesen()
            Catch ex As Exception
                ' A failed read is reported; the grid stays disabled.
                MsgBox(ex.Message)
                ' The cursor is still reset by the Finally block below.
                Exit Sub
            End Try

            doklistrowcount = DT.Rows.Count
            DokList.DataSource = DT

            Try
                ' An empty result unbinds the grid and hides the tab control.
                If DT.Rows.Count = 0 Then
                    DokList.DataSource = Nothing
                    TabControl1.Visible = False
                End If
            Catch
            End Try

            HOSTDATEN = False
            UVMDaten = False
            ZVDaten = False

            'Spaltentitel zurücksetzen -> da nicht jedes mal Dokumentenart besucht wird.
            DivFnkt.SpaltenTitel_Aktualisieren(DokList, DT, "trefferliste")

            ' A column named PARTNERNR_INHABER sets HOSTDATEN, NRAUF00 sets UVMDaten, and NRBCL00
            ' or CDVAR00 sets ZVDaten; names are compared in upper case.
            For I = 0 To DokList.Splits(0).DisplayColumns.Count - 1
                If UCase(DokList.Columns(I).DataField) = "PARTNERNR_INHABER" Then
                    HOSTDATEN = True
                End If
                If UCase(DokList.Columns(I).DataField) = "NRAUF00" Then
                    UVMDaten = True
                End If
                If UCase(DokList.Columns(I).DataField) = "NRBCL00" Then
                    ZVDaten = True
                End If
                If UCase(DokList.Columns(I).DataField) = "CDVAR00" Then
                    ZVDaten = True
                End If
                DokList.Splits(0).DisplayColumns(I).AutoSize()
            Next
            Load_Layout()

            Try
                ' With ZVDaten the third column and the "Betrag" column are right-aligned, each in
                ' its own Try so a missing column does not stop the other.
                If ZVDaten Then DokList.Splits(0).DisplayColumns(2).Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
            Catch
            End Try
            Try
                If ZVDaten Then DokList.Splits(0).DisplayColumns("Betrag").Style.HorizontalAlignment = C1.Win.C1TrueDBGrid.AlignHorzEnum.Far
            Catch
            End Try

            ' Icons and filters are applied only when none of the three flags is set; otherwise
            ' the grid is just reenabled.
            If HOSTDATEN = False And ZVDaten = False And UVMDaten = False Then
                ' FetchStyle makes the grid request the style for each cell of the "bemerkung"
                ' column through its fetch-style event.
                DokList.Splits(0).DisplayColumns("bemerkung").FetchStyle = True
                Me.Cursor = Cursors.Default

                Try
                    Dim dim_t(DokList.Splits(0).DisplayColumns.Count - 1) As C1.Win.C1TrueDBGrid.C1DisplayColumn
                    Dim Oldest0Column As Integer
                    Oldest0Column = DokList.Splits(0).DisplayColumns.Count


                    Update_DetailInformation()

                    Dim YellowDot As New Bitmap(ImageList4.Images(0))
                    Dim YellowWithNum As New Bitmap(ImageList4.Images(1))
                    Dim RedDot As New Bitmap(ImageList4.Images(2))
                    Dim RedWithNum As New Bitmap(ImageList4.Images(3))
                    Dim GreenDot As New Bitmap(ImageList4.Images(4))
                    Dim GreenWithNum As New Bitmap(ImageList4.Images(5))

                    Dim vis As New C1.Win.C1TrueDBGrid.ValueItem
                    Dim wiis As New C1.Win.C1TrueDBGrid.ValueItem
                    Dim ris As New C1.Win.C1TrueDBGrid.ValueItem
                    Dim ers As New C1.Win.C1TrueDBGrid.ValueItem
                    Dim gis As New C1.Win.C1TrueDBGrid.ValueItem
                    Dim gns As New C1.Win.C1TrueDBGrid.ValueItem

                    ' Status values 1 to 6 map to yellow, red and green icons, each in a plain and
                    ' a numbered variant, taken by index from ImageList4, which must hold at least
                    ' six images.
                    vis.DisplayValue = YellowDot
                    vis.Value = 1
                    wiis.DisplayValue = YellowWithNum
                    wiis.Value = 2
                    ris.DisplayValue = RedDot
                    ris.Value = 3
                    ers.DisplayValue = RedWithNum
                    ers.Value = 4
                    gis.DisplayValue = GreenDot
                    gis.Value = 5
                    gns.DisplayValue = GreenWithNum
                    gns.Value = 6

                    ' The mapping is added to columns 0 through 3; Translate makes the grid show
                    ' the bitmap instead of the stored number.
                    I = 0
                    Do
                        DokList.Columns(I).ValueItems.Values.Add(vis)
                        DokList.Columns(I).ValueItems.Values.Add(wiis)
                        DokList.Columns(I).ValueItems.Values.Add(ris)
                        DokList.Columns(I).ValueItems.Values.Add(ers)
                        DokList.Columns(I).ValueItems.Values.Add(gis)
                        DokList.Columns(I).ValueItems.Values.Add(gns)

                        DokList.Columns(I).ValueItems.Translate = True 'Replace Rückgabevalue with Displayvalue
                        I += 1
                    Loop While I <= 3
                    ' With the keep-filter menu item checked, each saved Filterclass is applied to
                    ' the column whose DataField equals its column name; the collection is read
                    ' from index 1 to Count.
                    If Me.mnuFilterbeibehalten.Checked Then
                        For I = 1 To filtercollection.Count
                            Dim t As New Filterclass

                            t = filtercollection.Item(I)

                            For ii As Integer = 0 To DokList.Columns.Count - 1
                                If DokList.Columns(ii).DataField.ToString = t.Columname Then

                                    DokList.Columns(ii).FilterText = t.FilterValue
                                    Exit For
                                End If
                            Next
                        Next
                    End If

                    ' The grid is enabled only after every step above succeeds; an exception
                    ' earlier leaves it disabled.
                    DokList.Enabled = True
                    DokList.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.Extended
                Catch
                End Try
            Else
                DokList.Enabled = True
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
        Finally
            ' Runs on every path, including the early exit after a failed read.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Binds the staff dropdown to the notes grid column "mutierer" so stored staff numbers display
    ''' as full names. The staff table is fetched once and cached in m_DTMitarbeiter.
    ''' </summary>
    Private Sub Mitarbeiter_Laden()
        conn.OpenConnection()
        Try
            If m_DTMitarbeiter Is Nothing Then m_DTMitarbeiter = Generic_Select(17)
            drpMiatarbeiter.DataSource = m_DTMitarbeiter
            drpMiatarbeiter.ListField = "FullName"
            drpMiatarbeiter.DataField = "mitarbeiternr"
            drpMiatarbeiter.ValueTranslate = True
            Notizlist.Columns("mutierer").DropDown = drpMiatarbeiter
        Finally
            ' The connection is closed even if binding fails.
            conn.CloseConnection(True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a stored procedure chosen by typ into a new DataTable on the shared connection. Type 17
    ''' calls SP_ValueSelect with the source "&amp;AlleMitarbeiter&amp;". The connection must
    ''' already be open, as Mitarbeiter_Laden arranges, and errors are rethrown with the procedure
    ''' name in the message.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable
        Dim scmCmdToExecute As New System.Data.SqlClient.SqlCommand
        Dim dtbResult As DataTable
        Dim sdaAdapter As System.Data.SqlClient.SqlDataAdapter

        Select Case typ
            Case 17
                scmCmdToExecute.CommandText = "dbo.SP_ValueSelect"
        End Select
        scmCmdToExecute.CommandType = CommandType.StoredProcedure
        dtbResult = New DataTable
        sdaAdapter = New System.Data.SqlClient.SqlDataAdapter(scmCmdToExecute)
        scmCmdToExecute.Connection = conn.scoDBConnection
        Try
            Select Case typ
                Case 17
                    ' An input VarChar of 255 that accepts null, with precision 10, scale 0 and
                    ' the Proposed row version.
                    scmCmdToExecute.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Datenherkunft", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CByte(10), CByte(0), "", DataRowVersion.Proposed, "&AlleMitarbeiter&"))
            End Select
            sdaAdapter.Fill(dtbResult)
            Return dtbResult
        Catch ex As Exception
            Throw New Exception("Trefferliste::Generic_Select::" & scmCmdToExecute.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            ' Command and adapter are disposed whether the fill succeeds or not.
            scmCmdToExecute.Dispose()
            sdaAdapter.Dispose()
        End Try
    End Function

End Class
