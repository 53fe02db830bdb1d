''' <summary>
''' The document kinds (table dokumentart) as a tree: each node carries its DataRow in Tag; new
''' entries, renaming, deleting and the symbol change the rows, Speichern writes them.
''' </summary>
Public Class frmDomainDokumentart

    Private Dokumentarten As Sysadmin.DomainTable

    Private ReadOnly Property Tabelle() As DataTable
        Get
            ' The kinds are the first table of the DomainTable's dataset, and every tree node
            ' points at one of its rows.
            Return Dokumentarten.Tabledata.Tables(0)
        End Get
    End Property

    Private Sub frmDomainDokumentart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The image list is set before the nodes are built, so their image indexes resolve.
        TVDokumentart.ImageList = Globals.DokumentartenImages
        ' The DomainTable is created here and not earlier, so frmClose checks for Nothing before
        ' it uses it.
        Dokumentarten = New Sysadmin.DomainTable("dokumentart", 0, "")
        Baum_Laden()
        Try
            ' An error while restoring the window position is ignored.
            WinPos.Get_Position(Me)
        Catch
        End Try
    End Sub

    ''' <summary>A row whose parentid is 0 or names no loaded row becomes a root.</summary>
    Private Sub Baum_Laden()
        Dim knoten As New Hashtable
        ' Select with the default row-state filter skips deleted rows, and sorting by parentid,
        ' sort and bezeichnung adds the siblings in that order.
        Dim rows() As DataRow = Tabelle.Select("", "parentid, [sort], bezeichnung")
        Dim row As DataRow
        TVDokumentart.BeginUpdate()
        TVDokumentart.Nodes.Clear()
        For Each row In rows
            ' All nodes are created in a first pass, so the second pass finds each parent
            ' regardless of where it appears in the sort order.
            knoten(CInt(row("dokumentartnr"))) = Knoten_Neu(row)
        Next
        For Each row In rows
            Dim n As TreeNode = knoten(CInt(row("dokumentartnr")))
            Dim p As TreeNode = Nothing
            If Not IsDBNull(row("parentid")) Then p = knoten(CInt(row("parentid")))
            ' A row whose parentid is its own key is placed at the root as well.
            If p Is Nothing OrElse p Is n Then TVDokumentart.Nodes.Add(n) Else p.Nodes.Add(n)
        Next
        TVDokumentart.EndUpdate()
    End Sub

    Private Function Knoten_Neu(ByVal row As DataRow) As TreeNode
        Dim n As New TreeNode(row("bezeichnung").ToString)
        n.Tag = row
        If Not IsDBNull(row("imageindex")) Then n.ImageIndex = CInt(row("imageindex"))
        If Not IsDBNull(row("imageindexopen")) Then n.SelectedImageIndex = CInt(row("imageindexopen"))
        Return n
    End Function

    Private Sub Stempeln(ByVal row As DataRow)
        ' Records when and by which employee the row was last changed; every edit in this form
        ' calls it.
        row("mutiert_am") = Now
        row("mutierer") = MitarbeiterNr
    End Sub

    ''' <summary>A new kind under parent (Nothing: a root) with a key from the key table, ready to be named.</summary>
    Private Sub Neuer_Eintrag(ByVal parent As TreeNode)
        Dim key As New edokadb.clsMyKey_Tabelle
        Dim row As DataRow = Tabelle.NewRow
        key.cpMainConnectionProvider = conn
        Try
            ' The key is fetched before anything else; if this fails, a message is shown and no
            ' row is added.
            row("dokumentartnr") = key.get_dbkey("dokumentart")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            key.Dispose()
        End Try
        row("bezeichnung") = "Neue Dokumentart"
        row("imageindex") = 0
        row("imageindexopen") = 0
        If parent Is Nothing Then
            row("parentid") = 0
            ' sort is one past the current number of siblings, e.g. three root nodes give the new
            ' entry sort 4.
            row("sort") = TVDokumentart.Nodes.Count + 1
        Else
            Dim prow As DataRow = parent.Tag
            row("parentid") = prow("dokumentartnr")
            row("sort") = parent.Nodes.Count + 1
            ' A child starts with its parent's symbols, replacing the 0 defaults set above.
            row("imageindex") = prow("imageindex")
            row("imageindexopen") = prow("imageindexopen")
        End If
        row("mandantnr") = MandantNr
        row("sprache") = Sprache
        row("aktiv") = True
        row("erstellt_am") = Now
        Stempeln(row)
        Tabelle.Rows.Add(row)
        Dim n As TreeNode = Knoten_Neu(row)
        ' The node is added directly instead of reloading the tree, and then opened for renaming.
        If parent Is Nothing Then TVDokumentart.Nodes.Add(n) Else parent.Nodes.Add(n)
        TVDokumentart.SelectedNode = n
        n.BeginEdit()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Adds a sibling of the selected node; for a root node, or with no selection, Parent is
        ' Nothing and the new entry becomes a root.
        If TVDokumentart.SelectedNode Is Nothing Then Neuer_Eintrag(Nothing) Else Neuer_Eintrag(TVDokumentart.SelectedNode.Parent)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Adds a child of the selected node, or a root entry if nothing is selected.
        Neuer_Eintrag(TVDokumentart.SelectedNode)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If Not TVDokumentart.SelectedNode Is Nothing Then TVDokumentart.SelectedNode.BeginEdit()
    End Sub

    Private Sub TVDokumentart_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TVDokumentart.AfterLabelEdit
        ' A cancelled edit gives a null label, and an empty label is ignored, so the row keeps its
        ' name.
        If e.Label Is Nothing OrElse Trim(e.Label) = "" Then Exit Sub
        Dim row As DataRow = e.Node.Tag
        Dim laenge As Integer = Tabelle.Columns("bezeichnung").MaxLength
        Dim text As String = e.Label
        ' A MaxLength of 0 or less means no limit, so the check only applies to a positive length.
        If laenge > 0 AndAlso text.Length > laenge Then
            text = text.Substring(0, laenge)
            ' The tree is stopped from applying the long label and shows the cut text instead,
            ' e.g. with MaxLength 50 a 60-character name keeps its first 50 characters.
            e.CancelEdit = True
            e.Node.Text = text
        End If
        row("bezeichnung") = text
        Stempeln(row)
    End Sub

    ''' <summary>Only a kind without sub-entries is deleted.</summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim n As TreeNode = TVDokumentart.SelectedNode
        If n Is Nothing Then Exit Sub
        If n.Nodes.Count > 0 Then
            MsgBox("Die Dokumentart hat Untereinträge und kann nicht gelöscht werden.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Dokumentart """ & n.Text & """ löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        ' The row is only marked as deleted; the deletion reaches the database when Save_Data
        ' runs.
        CType(n.Tag, DataRow).Delete()
        n.Remove()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim n As TreeNode = TVDokumentart.SelectedNode
        If n Is Nothing Then Exit Sub
        Dim f As New frmIconSelector
        f.SelectedImage = n.ImageIndex
        If f.ShowDialog() = DialogResult.OK Then
            Dim row As DataRow = n.Tag
            row("imageindex") = f.SelectedImage
            row("imageindexopen") = f.SelectedImage
            Stempeln(row)
            n.ImageIndex = f.SelectedImage
            n.SelectedImageIndex = f.SelectedImage
        End If
        f.Dispose()
    End Sub

    ''' <summary>All columns of the kinds in the table editor; open changes are saved first.</summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' Open changes are written first; if saving fails, the editor is not opened.
        If Dokumentarten.Tabledata.HasChanges AndAlso Not Save_Data() Then Exit Sub
        Dim f As New frmDomainDokumentartDaten
        f.MdiParent = Me.MdiParent
        f.Show()
    End Sub

    Private Sub TVDokumentart_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TVDokumentart.NodeMouseClick
        ' A right-click selects the node, so the context menu items act on the node that was
        ' clicked.
        If e.Button = MouseButtons.Right Then TVDokumentart.SelectedNode = e.Node
    End Sub

    Private Function Save_Data() As Boolean
        Return Dokumentarten.Save_Data()
    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' The toolbar buttons are told apart by position: 0 closes the form and 1 saves.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Close()
            Case 1
                Save_Data()
        End Select
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not Dokumentarten Is Nothing AndAlso Dokumentarten.Tabledata.HasChanges Then
            Select Case MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.Yes
                    ' If saving fails, the form stays open so the changes are not lost.
                    If Not Save_Data() Then e.Cancel = True
                Case MsgBoxResult.Cancel
                    ' Answering No lets the form close without saving.
                    e.Cancel = True
            End Select
        End If
        ' The window position is stored only when the form really closes.
        If Not e.Cancel Then
            Try
                WinPos.Set_Position(Me)
            Catch
            End Try
        End If
    End Sub

End Class
