Imports System.Windows.Forms
Imports EDOKALib.BusinessFacade
Imports EDOKALib.QUAVARELAppInterfaces
Imports System.IO

''' <summary>
''' Form for editing one document folder of a partner. AdvTree1 lists documents that can be added.
''' AdvTree2 and TreeFolderDoks show what the folder holds. Every action that adds content first
''' saves the folder if DokumentartFoldernr is still 0, so that a folder number exists before
''' documents are linked to it.
''' </summary>
Public Class FrmDokartFolder
    ''' <summary>
    ''' Expected as text of the form "partner - number". Load splits it at "-", shows the first part
    ''' as the partner and uses the trimmed second part as the document type number.
    ''' </summary>
    Private m_dokart As String
    Private m_partnernr As Integer
    ''' <summary>
    ''' When True, Load skips filling AdvTree1 and hides the controls used for editing, saving and
    ''' deleting.
    ''' </summary>
    Private m_readonly As Boolean = False
    ''' <summary>
    ''' Starts True. It becomes False when Load opens an existing folder or after the first save. It
    ''' is passed to save together with the folder number, and ToolStripButton2 passes 0 as the
    ''' number while it is still True.
    ''' </summary>
    Private m_isnew As Boolean = True
    ''' <summary>
    ''' Set by Load when the requested folder row is missing. In that case the form hides itself
    ''' rather than closing.
    ''' </summary>
    Private m_doclose As Boolean = False
    ''' <summary>
    ''' Business object through which every read, save, delete and copy in this form goes.
    ''' </summary>
    Private Dokartfolder As New clsDokArtFolder
    ''' <summary>
    ''' Kept equal to OrdnerNr by the OrdnerNr setter. A value of 0 means the folder has not been
    ''' stored yet, which triggers a save before documents are added.
    ''' </summary>
    Private DokumentartFoldernr As Integer = 0
    ''' <summary>
    ''' First parsed from the Dokart text. For an existing folder it is then replaced by column 2 of
    ''' the folder's row.
    ''' </summary>
    Private dokumentartnr As Integer
    Public Property Dokart() As String
        Get
            Return m_dokart
        End Get
        Set(ByVal value As String)
            m_dokart = value
        End Set
    End Property
    Public Property Partnernr() As Integer
        Get
            Return m_partnernr
        End Get
        Set(ByVal value As Integer)
            m_partnernr = value
        End Set
    End Property

    Public Property IsReadonly() As Boolean
        Get
            Return m_readonly
        End Get
        Set(ByVal value As Boolean)
            m_readonly = value
        End Set
    End Property

    Public Property NeuerOrdner() As Boolean
        Get
            Return m_isnew
        End Get
        Set(ByVal value As Boolean)
            m_isnew = value
        End Set
    End Property
    Public Property Do_Close() As Boolean
        Get
            Return m_doclose
        End Get
        Set(ByVal value As Boolean)
            m_doclose = value
        End Set
    End Property

    Private m_Ordnernr As Integer = 0
    ''' <summary>
    ''' The setter also writes DokumentartFoldernr. Assigning save's return value here therefore
    ''' marks the folder as stored for all later "= 0" checks.
    ''' </summary>
    Public Property OrdnerNr() As Integer
        Get
            Return m_Ordnernr
        End Get
        Set(ByVal value As Integer)
            m_Ordnernr = value
            DokumentartFoldernr = value
        End Set
    End Property

    Private Sub FrmDokartFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt_doc As DataTable
        AdvTree2.AllowDrop = True
        Me.AdvTree1.Nodes.Clear()
        Me.AdvTree2.Nodes.Clear()
        ' Split with a String argument splits on the character "-". For example, "Muster - 100005"
        ' gives arr(0) = "Muster " and arr(1) = " 100005", which Trim reduces to "100005".
        Dim arr As String() = Dokart.Split("-")

        Me.lblpartner.Text = arr(0)
        If arr.Count > 1 Then
            Me.lbldokart.Text = Trim(arr(1))
        Else
            ' With no "-" in the text, the label receives 2 (shown as "2"), so the document type
            ' becomes 2.
            Me.lbldokart.Text = 2
        End If
        ' Implicit string-to-Integer conversion. Text after "-" that is not numeric throws here.
        dokumentartnr = lbldokart.Text

        ' Numbers above 100000 are taken as a folder number rather than a document type. For
        ' example, "X - 100005" opens folder 100005, and that folder's row then supplies the real
        ' dokumentartnr.
        If dokumentartnr > 100000 Then
            OrdnerNr = dokumentartnr
        End If
        ImageList1 = Globals.DokumentartenImages
        If OrdnerNr > 0 Then
            NeuerOrdner = False
            DokumentartFoldernr = OrdnerNr
            dt_doc = New DataTable()
            ' The row is read by column position: 3 is the name, 2 the document type, 10 the flag
            ' (0 ticks cballgemein) and 9 the valid-until date.
            dt_doc = Dokartfolder.Get_Data(OrdnerNr)
            If dt_doc.Rows.Count = 0 Then
                MsgBox("Der ausgewählte Ordner wurde gelöscht und kann nicht mehr angezeigt werden.", MsgBoxStyle.Information)
                Me.Visible = False
                Do_Close = True
                Exit Sub
            End If
            txtBezeichnung.Text = dt_doc.Rows(0)(3)
            dokumentartnr = dt_doc.Rows(0)(2)
            cballgemein.Checked = (dt_doc.Rows(0)(10) = 0)
            dtGueltigBis.Value = dt_doc.Rows(0)(9)
        End If
        ' In edit mode an exception, including Nodes.Item(0) on an empty AdvTree1, is swallowed
        ' and also skips Refresh_Folderdoks. In read-only mode only the folder contents are
        ' loaded.
        If Not IsReadonly Then

            Try
                Dokartfolder.Load_TreeviewADV(AdvTree1, Partnernr, 1, dokumentartnr)
                AdvTree1.ExpandAll()
                AdvTree1.SelectedNode = AdvTree1.Nodes.Item(0)
                AdvTree1.MultiSelect = True

                Refresh_Folderdoks()
            Catch
            End Try

        Else
            Refresh_Folderdoks()
        End If

        If IsReadonly Then
            txtBezeichnung.ReadOnly = True
            cballgemein.Visible = False
            dtGueltigBis.Visible = False
            Me.ToolStripButton2.Visible = False
            Me.GroupBox1.Visible = False
            ToolStripMenuItem2.Visible = False
            ToolStripButton3.Visible = False
            Label2.Visible = False
            ExternesDokumentHinzufügenToolStripMenuItem.Visible = False
        End If
        ' A new folder has no row to load, so it defaults to the latest allowed date with
        ' cballgemein ticked.
        If m_isnew Then
            dtGueltigBis.Value = dtGueltigBis.MaxDate
            cballgemein.Checked = True
        End If
        ' Appends ImageList4's images to whatever ImageList3 already holds, then assigns
        ' ImageList3 to AdvTree2.
        For i As Integer = 0 To ImageList4.Images.Count - 1
            ImageList3.Images.Add(ImageList4.Images.Item(i))
        Next
        AdvTree2.ImageList = ImageList3
    End Sub

    ''' <summary>
    ''' type 0 reloads both trees, 1 only TreeFolderDoks, and 2 only AdvTree2. Every exception is
    ''' swallowed. With type 0, a failure in the first part, such as an empty TreeFolderDoks, also
    ''' skips the AdvTree2 reload.
    ''' </summary>
    Public Sub Refresh_Folderdoks(Optional ByVal type As Integer = 0)
        Try
            If type = 1 Or type = 0 Then
                Dokartfolder.Load_Treeview(TreeFolderDoks, OrdnerNr, 2, 0)
                TreeFolderDoks.ExpandAll()
                TreeFolderDoks.SelectedNode = TreeFolderDoks.Nodes.Item(0)

            End If

            If type = 2 Or type = 0 Then
                ' Only AdvTree2 is cleared here before Load_TreeviewADV fills it.
                Me.AdvTree2.Nodes.Clear()

                Dokartfolder.Load_TreeviewADV(AdvTree2, OrdnerNr, 2, dokumentartnr)
                AdvTree2.ExpandAll()
                AdvTree2.SelectedNode = AdvTree2.Nodes.Item(0)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmDokartFolder_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Half the form width, converted to Integer for the Width property.
        GroupBox1.Width = Me.Width / 2
    End Sub

    Private Sub TreeAllDoks_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TreeAllDoks.DoubleClick
        ' Saves the folder first if it has no number yet, then links the selected node's Tag to
        ' the folder and reloads only AdvTree2.
        If DokumentartFoldernr = 0 Then
            OrdnerNr = Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, OrdnerNr)
            NeuerOrdner = False
        End If
        Dokartfolder.Save_Dokument(TreeAllDoks.SelectedNode.Tag, OrdnerNr)
        Refresh_Folderdoks(2)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' A new folder is saved with number 0 and keeps the returned number. An existing folder is
        ' saved under OrdnerNr, and the return value is ignored.
        If NeuerOrdner Then
            OrdnerNr = Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, 0)
            NeuerOrdner = False
        Else
            Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, OrdnerNr)
        End If

    End Sub

    Private Sub TreeAllDoks_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeAllDoks.AfterSelect

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()


    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Has no Handles clause. It is reached through TreeFolderDoks_DoubleClick and shows the node
    ''' selected in TreeFolderDoks.
    ''' </summary>
    Private Sub DokumentAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Globals.DivFnkt.ShowDoc(TreeFolderDoks.SelectedNode.Tag, Me)
    End Sub

    Private Sub TreeFolderDoks_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeFolderDoks.AfterSelect


    End Sub

    Private Sub TreeFolderDoks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeFolderDoks.DoubleClick
        DokumentAnzeigenToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Has no Handles clause. After a Yes answer it unlinks the selected TreeFolderDoks document
    ''' from this folder and reloads both trees.
    ''' </summary>
    Private Sub DokumentLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Dokument aus dem Ordner entfernen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dokartfolder.Delete_Dokument(TreeFolderDoks.SelectedNode.Tag, OrdnerNr)
            Refresh_Folderdoks()

        End If

    End Sub

    ''' <summary>
    ''' Same sequence as the TreeAllDoks double-click, but for AdvTree1.
    ''' DokumentHinzufügenToolStripMenuItem_Click also calls it for a single selection.
    ''' </summary>
    Private Sub AdvTree1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvTree1.DoubleClick
        If DokumentartFoldernr = 0 Then
            OrdnerNr = Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, OrdnerNr)
            NeuerOrdner = False
        End If
        Dokartfolder.Save_Dokument(AdvTree1.SelectedNode.Tag, OrdnerNr)
        Refresh_Folderdoks(2)
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Tags are routed by value. A numeric tag below 9999999 (for example 42) goes to
        ' Dokartfolder.Show_Doc, with any error shown in a message box. A larger number (for
        ' example 12000000) or a non-numeric tag goes to Globals.DivFnkt.ShowDoc.
        If IsNumeric(AdvTree2.SelectedNode.Tag) Then
            If AdvTree2.SelectedNode.Tag < 9999999 Then
                Try
                    Dokartfolder.Show_Doc(AdvTree2.SelectedNode.Tag)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                End Try
            Else
                Globals.DivFnkt.ShowDoc(AdvTree2.SelectedNode.Tag, Me)
            End If
        Else
            Globals.DivFnkt.ShowDoc(AdvTree2.SelectedNode.Tag, Me)
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' The parent is taken before the reload so the selection can move back to it afterwards.
        ' Both steps are in Try because the selection may be empty and the node belongs to the
        ' tree before it was cleared.
        Dim back_nde As DevComponents.AdvTree.Node
        Try
            back_nde = AdvTree2.SelectedNode.Parent
        Catch ex As Exception
        End Try

        If MsgBox("Dokument aus dem Ordner entfernen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Uses the same split as ToolStripMenuItem1_Click. Numeric tags below 9999999 go to
            ' Delete_Externes_Dokumnet with the tag alone. All other tags are unlinked from this
            ' folder through Delete_Dokument.
            If IsNumeric(AdvTree2.SelectedNode.Tag) Then
                If AdvTree2.SelectedNode.Tag < 9999999 Then
                    Dokartfolder.Delete_Externes_Dokumnet(AdvTree2.SelectedNode.Tag)
                Else
                    Dokartfolder.Delete_Dokument(AdvTree2.SelectedNode.Tag, OrdnerNr)
                End If

            Else
                Dokartfolder.Delete_Dokument(AdvTree2.SelectedNode.Tag, OrdnerNr)
            End If

            Refresh_Folderdoks(2)
            Try
                AdvTree2.SelectedNode = back_nde
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub AdvTree2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdvTree2.DoubleClick
        ToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Deletes this folder's entry by OrdnerNr and closes the form without reloading anything.
        If MsgBox("Eigener ordner löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dokartfolder.Delete_Entry(OrdnerNr)
            Me.Close()
        End If
    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        Try
            ' Show and remove are disabled when the selected row's second cell is empty. With no
            ' selection, the exception is ignored and the items keep their previous Enabled state.
            If AdvTree2.SelectedNode.Cells.Item(1).Text = "" Then
                ToolStripMenuItem1.Enabled = False
                ToolStripMenuItem2.Enabled = False
            Else
                ToolStripMenuItem1.Enabled = True
                ToolStripMenuItem2.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DokumentHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentHinzufügenToolStripMenuItem.Click
        ' With several nodes selected, every selected Tag is linked in turn. A single selection
        ' goes through AdvTree1_DoubleClick, which refreshes on its own, so AdvTree2 is reloaded
        ' twice in that case.
        If Me.AdvTree1.SelectedNodes.Count > 1 Then
            If DokumentartFoldernr = 0 Then
                OrdnerNr = Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, OrdnerNr)
                NeuerOrdner = False
            End If
            For Each node As DevComponents.AdvTree.Node In Me.AdvTree1.SelectedNodes
                Dokartfolder.Save_Dokument(node.Tag, OrdnerNr)
            Next

        Else
            AdvTree1_DoubleClick(sender, e)
        End If
        Refresh_Folderdoks(2)
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening


        Try
            ' Adding is allowed only for rows whose second cell has text, which matches the rule
            ' used for AdvTree2's menu.
            If AdvTree1.SelectedNode.Cells.Item(1).Text <> "" Then
                Me.DokumentHinzufügenToolStripMenuItem.Enabled = True
            Else
                Me.DokumentHinzufügenToolStripMenuItem.Enabled = False
            End If
        Catch
        End Try
        ' The caption switches between singular and plural to match the number of selected nodes.
        Try
            If AdvTree1.SelectedNodes.Count > 1 Then
                DokumentHinzufügenToolStripMenuItem.Text = "Dokumente hinzufügen"
            Else
                DokumentHinzufügenToolStripMenuItem.Text = "Dokument hinzufügen"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DokumentAnzeigenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentAnzeigenToolStripMenuItem.Click
        Globals.DivFnkt.ShowDoc(AdvTree1.SelectedNode.Tag, Me)
    End Sub

    Private Sub ExternesDokumentHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExternesDokumentHinzufügenToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.FileName <> "" Then
                ' If the input box is cancelled, InputBox returns an empty string, and the file is
                ' stored with that empty name.
                Dim dokname As String = InputBox("Bitte Bezeichnung für das Dokument eingeben:")

                If DokumentartFoldernr = 0 Then
                    OrdnerNr = Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, OrdnerNr)
                    NeuerOrdner = False
                End If
                ' Save_File_To_DB returns a Boolean. AdvTree2 is reloaded only when it returns
                ' True.
                If Dokartfolder.Save_File_To_DB(OpenFileDialog1.FileName, OrdnerNr, dokname) Then
                    Refresh_Folderdoks(2)
                End If
            End If
        End If

    End Sub

    Private Sub AdvTree2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles AdvTree2.DragEnter
        ' Drops are accepted only while AdvTree1 is visible and the data carries file paths.
        ' Otherwise Effect stays None, so DragDrop does not fire.
        If AdvTree1.Visible Then
            'ist ein Datenformat dabei, welches wir verarbeiten wollen ?
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                'soll kopiert werden ?
                e.Effect = DragDropEffects.Copy
            Else
                'kein Format für uns dabei, also nicht annehmen
            End If
        End If
    End Sub

    Private Sub AdvTree2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles AdvTree2.DragDrop
        If DokumentartFoldernr = 0 Then
            OrdnerNr = Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, OrdnerNr)
            NeuerOrdner = False
        End If

        ' FileDrop data is an array of paths. Each file is stored under its file name alone, so
        ' "C:\a\b.pdf" is saved as "b.pdf". The return value of Save_File_To_DB is not checked.
        Dim objGet As Object = e.Data.GetData(DataFormats.FileDrop)
        Dim Filename As String() = objGet


        For i As Integer = 0 To Filename.Count - 1
            Dokartfolder.Save_File_To_DB(Filename(i), OrdnerNr, IO.Path.GetFileName(Filename(i)))
        Next
        Refresh_Folderdoks(2)

    End Sub

    Private Sub DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumenteVonEinemAnderenOrnderKopierenToolStripMenuItem.Click

        ' The folder is saved first so that Get_Folders receives a real number. It is called with
        ' this folder's number and the partner number.
        If DokumentartFoldernr = 0 Then
            OrdnerNr = Dokartfolder.save(Partnernr, txtBezeichnung.Text, cballgemein.Checked, dtGueltigBis.Value, dokumentartnr, NeuerOrdner, OrdnerNr)
            NeuerOrdner = False

        End If

        Dim dt As New DataTable
        dt = Dokartfolder.Get_Folders(OrdnerNr, Partnernr)
        If dt.Rows.Count < 1 Then
            MsgBox("Keine Ordner vorhanden.", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' The list box shows only the Bezeichnung column, so CopyDoc receives the selected name
        ' rather than a folder number. Exit Sub inside Using still disposes the dialog.
        Using dlg As New frmDokartFolder_Folderselect()
        dlg.ListBox1.Items.Clear()
        For Each row As DataRow In dt.Rows

            dlg.ListBox1.Items.Add(row("Bezeichnung"))

        Next
        dlg.ShowDialog()


        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            If dlg.ListBox1.SelectedItems.Count < 1 Then
                MsgBox("Es wurde kein Ordner ausgewählt.", MsgBoxStyle.Information)
                Exit Sub

            End If
            Dokartfolder.CopyDoc(dlg.ListBox1.SelectedItem, Partnernr, OrdnerNr, Globals.MitarbeiterNr)
            Refresh_Folderdoks(2)
        End If
        End Using


    End Sub
End Class
