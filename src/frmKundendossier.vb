' Shows and edits the electronic customer dossiers of one partner: a list of dossiers, the ZIP
' files of the selected dossier, and that dossier's documents in a grid. Almost every database
' action calls the stored procedure dbo.sp_elektr_dossier, choosing the action with the integer
' @fnkt and passing values as @param1 to @param7 strings; only the ZIP download reads the
' elektr_dossier_zip table directly. Selecting a dossier reloads the ZIP list and the document
' grid, and later actions read the dossier number from the selected list item's Tag. Documents
' come in by dragging grid rows or tree nodes onto the grid, or by picking one in frmTrefferliste;
' each is inserted and then the views are reloaded. Parnternr must be set before the form loads,
' because loading queries by it.
Imports System.Data.SqlClient
Imports C1.Win.C1TrueDBGrid
Imports System.ComponentModel
Imports System.IO
Public Class frmKundendossier
    ''' <summary>
    ''' Shared event hub taken from Globals. The form uses it to fire Fire_Dokument_Dropend with
    ''' parentid after a successful drop.
    ''' </summary>
    Private WithEvents evh As Generic_Event_Handler = Globals.Generic_Event_Handler
    ''' <summary>
    ''' Partner whose dossiers are shown. It is sent as the partner parameter of the dossier queries
    ''' and compared with dragged items to reject other partners' documents.
    ''' </summary>
    Private m_partnernr As Integer
    Private m_mitarbeiternr As Integer
    ''' <summary>
    ''' Inside this form it is only passed on with the drop event.
    ''' </summary>
    Private m_parentid As Integer
    ''' <summary>
    ''' Must be assigned before the form is shown, since Load, the dossier queries and both drag
    ''' checks read it.
    ''' </summary>
    Property Parnternr() As Integer
        Get
            Return m_partnernr
        End Get
        Set(ByVal value As Integer)
            m_partnernr = value
        End Set
    End Property
    Property Mitarbeiternr() As Integer
        Get
            Return m_mitarbeiternr
        End Get
        Set(ByVal value As Integer)
            m_mitarbeiternr = value
        End Set
    End Property
    Property parentid() As Integer
        Get
            Return m_parentid
        End Get
        Set(ByVal value As Integer)
            m_parentid = value
        End Set
    End Property
    ''' <summary>
    ''' Clears both lists, sets the title from the partner record, then fills the dossier list and
    ''' the views for the first dossier.
    ''' </summary>
    Private Sub frmKundendossier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBoxAdv2.Items.Clear()
        ListBoxAdv1.Items.Clear()
        ' Loads the partner record by Parnternr only to build the window title from its sBKPAR00
        ' field.
        Dim myPartner As New edokadb.clsPartner
        With myPartner
            .cpMainConnectionProvider = Globals.conn
            .iNRPAR00 = Parnternr
            .SelectOne()
            Text = "Kundendossier " & .sBKPAR00.ToString
            ' The partner object is disposed right after the title is set, because nothing else
            ' here uses it.
            .Dispose()
        End With
        Refresh_Dossiers()
        ' Called directly, not through a click, so the ZIP list and grid show the dossier that
        ' Refresh_Dossiers selected as index 0.
        ListBoxAdv1_ItemClick(sender, e)
    End Sub
    ''' <summary>
    ''' Rebuilds the dossier list from procedure action 7 for the current staff number and partner.
    ''' Each item shows column 1 and column 3 in brackets, and keeps column 0, the dossier number,
    ''' in its Tag. The other handlers read that Tag.
    ''' </summary>
    Sub Refresh_Dossiers()
        Dim dt As New DataTable
        dt = Get_Dossierdata(1)
        ListBoxAdv1.Items.Clear()
        ' A failed query returns Nothing, which leaves the list empty instead of throwing.
        If dt Is Nothing Then Exit Sub
        For Each dr As DataRow In dt.Rows
            Dim lbi As New DevComponents.DotNetBar.ListBoxItem
            lbi.Text = dr(1).ToString + " (" + dr(3) + ")"
            lbi.Tag = dr(0)
            ' The status picks the icon. The icon's Tag keeps the status that
            ' ContextMenuStrip1_Opening later tests. Status 0 uses image 0, status 4 uses image 2,
            ' and status 1 uses image 1. Any other status also uses image 1 and is stored as 1.
            ' For example, status 3 shows image 1 with Tag 1, which enables the reset entry.
            Select Case dr("status")
                Case 0
                    ' Each item gets its own Bitmap copy, so setting Image.Tag on one item does
                    ' not change the icon of another item.
                    Dim bm As New Bitmap(ImageList1.Images(0))
                    lbi.Image = bm
                    lbi.Image.Tag = 0
                Case 1
                    Dim bm As New Bitmap(ImageList1.Images(1))
                    lbi.Image = bm
                    lbi.Image.Tag = 1
                Case 4
                    Dim bm As New Bitmap(ImageList1.Images(2))
                    lbi.Image = bm
                    lbi.Image.Tag = 4
                Case Else
                    Dim bm As New Bitmap(ImageList1.Images(1))
                    lbi.Image = bm
                    lbi.Image.Tag = 1
            End Select
            ListBoxAdv1.Items.Add(lbi)
        Next
        ' Selects the first dossier after a refresh. The empty Catch ignores any error from
        ' selecting index 0 when the list has no items.
        Try
            ListBoxAdv1.SelectedIndex = 0
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Decides whether a drag over the document grid may drop. Nothing is accepted without a
    ''' selected dossier. Tree nodes get Move only if they belong to this partner and are outside
    ''' the excluded branches. Grid rows get Copy unless their first selected row belongs to another
    ''' partner or carries an order number.
    ''' </summary>
    Private Sub C1TrueDBGrid2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DokList.DragEnter
        If ListBoxAdv1.SelectedIndex = -1 Then
            e.Effect = DragDropEffects.None
        Else
            ' Tree nodes come from a document tree. Their Tag holds "partner-kind", which both
            ' this check and DragDrop split on "-".
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = True Then
                Dim tNode As New Windows.Forms.TreeNode
                Dim elternknoten As New Windows.Forms.TreeNode
                tNode = e.Data.GetData("System.Windows.Forms.TreeNode")
                elternknoten = tNode
                Try
                    ' Walks up from the dragged node, testing each node before its parent. The
                    ' root node itself is never tested, because the loop stops once Parent is
                    ' Nothing.
                    Do Until elternknoten.Parent Is Nothing
                        ' The text match is exact, including the trailing space, so "HOST" without
                        ' the space passes.
                        If elternknoten.Text = "HOST " Then
                            e.Effect = DragDropEffects.None
                            Exit Sub
                        End If
                        ' Nodes under the payment branch, or under any node whose text contains
                        ' "ZV Belege", cannot be dropped.
                        If elternknoten.Text = "Zahlungsverkehr" Or elternknoten.Text.IndexOf("ZV Belege") > -1 Then
                            e.Effect = DragDropEffects.None
                            Exit Sub
                        End If
                        elternknoten = elternknoten.Parent
                    Loop
                Catch

                End Try

                ' Compares the partner part of the Tag with Parnternr. For example, a Tag of
                ' "4711-3" passes only when Parnternr is 4711.
                Dim pk() As String = tNode.Tag.ToString.Split("-")
                If pk(0) <> Parnternr Then

                    e.Effect = DragDropEffects.None
                Else
                    e.Effect = DragDropEffects.Move
                End If
            Else
                e.Effect = DragDropEffects.None

                ' Reading the Tag as an Integer fails when no item is selected or the Tag is not
                ' numeric. Either case rejects the drop.
                Try
                    Dim lbi As DevComponents.DotNetBar.ListBoxItem
                    lbi = ListBoxAdv1.SelectedItem
                    Dim u As Integer = lbi.Tag
                Catch
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End Try
                ' Copy is set first, and the checks below can only lower it to None.
                e.Effect = DragDropEffects.Copy


                Dim c1s As New C1TrueDBGrid
                ' Any data that is not a C1TrueDBGrid gives Nothing here, and the drag is
                ' rejected.
                c1s = e.Data.GetData(GetType(c1.Win.C1TrueDBGrid.C1TrueDBGrid))
                If c1s Is Nothing Then
                    e.Effect = DragDropEffects.None
                    Exit Sub
                End If
                Dim rowcoll As SelectedRowCollection = c1s.SelectedRows

                ' Only the first selected row is checked here, so mixed selections can still show
                ' Copy. DragDrop filters each row again.
                If Fremder_Partner(c1s, rowcoll(0)) Then
                    e.Effect = DragDropEffects.None
                End If

                Try
                    ' Rows with a non-empty Auftragsnummer are refused. Grids without that column
                    ' throw here, and the empty Catch keeps the current effect.
                    If c1s.Columns("Auftragsnummer").CellValue(rowcoll(0)) <> "" Then
                        e.Effect = DragDropEffects.None
                    End If
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' True when the source grid's row belongs to another partner. Each check throws when the grid
    ''' lacks that column, and the empty Catch then skips it, so a check applies only to grids that
    ''' have the column. When a "Partnernr. Inhaber" column exists, its value decides.
    ''' </summary>
    Private Function Fremder_Partner(ByVal c1s As C1TrueDBGrid, ByVal row As Integer) As Boolean
        Dim fremd As Boolean = False
        Try
            fremd = c1s.Columns("PARTNER-NR").CellValue(row) <> Parnternr
        Catch
        End Try
        Try
            fremd = c1s.Columns("Partnernr. Inhaber").CellValue(row) <> Parnternr
        Catch
        End Try
        Return fremd
    End Function
    ''' <summary>
    ''' Collects the dropped documents into a two-column table of id and description, inserts them
    ''' into the selected dossier, and then reloads the views. Any exception, including a failed
    ''' insert, is shown as a message, and the reload and drop event are then skipped.
    ''' </summary>
    Private Sub C1TrueDBGrid2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DokList.DragDrop
        Dim dokdt As New DataTable
        dokdt.Columns.Add("Dokumentid")
        dokdt.Columns.Add("Bezeichnung")
        Try
            ' Grid drop: each selected row of this partner becomes one document row.
            If e.Data.GetDataPresent("C1.Win.C1TrueDBGrid.C1TrueDBGrid", True) = True Then
                Dim c1s As New C1TrueDBGrid
                c1s = e.Data.GetData(GetType(c1.Win.C1TrueDBGrid.C1TrueDBGrid))
                Dim rowcoll As SelectedRowCollection = c1s.SelectedRows

                ' Every selected row of this partner is taken, because DragEnter only checked the
                ' partner of the first selected row.
                For i As Integer = 0 To rowcoll.Count - 1
                    If Fremder_Partner(c1s, rowcoll(i)) Then Continue For
                    Dim dr As DataRow = dokdt.NewRow
                    dr(0) = c1s.Columns("dokumentid").CellValue(rowcoll(i)).ToString
                    Try
                        ' The description comes from "bezeichnung" when the grid has that column.
                        ' Otherwise the Catch uses "Mailingproductbezeichnung", and if that is
                        ' empty, "Dokumenttyp".
                        dr(1) = c1s.Columns("bezeichnung").CellValue(rowcoll(i)).ToString
                    Catch
                        dr(1) = c1s.Columns("Mailingproductbezeichnung").CellValue(rowcoll(i)).ToString
                        If dr(1) = "" Then
                            dr(1) = c1s.Columns("Dokumenttyp").CellValue(rowcoll(i)).ToString
                        End If
                    End Try

                    dokdt.Rows.Add(dr)
                Next

            End If
            ' Tree drop: the node stands for a whole document group, so every document that action
            ' 23 returns for the tag's kind is added.
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
                Dim sourceNode As New Windows.Forms.TreeNode
                sourceNode = e.Data.GetData("System.Windows.Forms.TreeNode")
                Dim nodeids() As String = sourceNode.Tag.ToString.Split("-")
                Dim dt As New DataTable
                ' Clears any rows collected from a grid, so a tree node's documents replace them
                ' instead of being added to them.
                dokdt.Rows.Clear()
                ' The second part of the node Tag is passed as the document kind.
                dt = Get_Dokumentdata(nodeids(0), nodeids(1))
                For Each dr As DataRow In dt.Rows
                    Dim ndr As DataRow = dokdt.NewRow
                    ndr(0) = dr(0)
                    ndr(1) = dr(1)
                    dokdt.Rows.Add(ndr)
                Next
            End If
            ' Inserts stop at the first failure, so documents that come before it in the table
            ' stay in the dossier.
            update_dokumente(dokdt)
            ListBoxAdv1_ItemClick(sender, e)
            ' Fired only after every insert succeeded, because an exception jumps to the Catch
            ' first.
            evh.Fire_Dokument_Dropend(parentid)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts each row of a table shaped like (Dokumentid, Bezeichnung) into the dossier selected
    ''' in ListBoxAdv1. The selected item is read for each row, but it does not change during the
    ''' loop.
    ''' </summary>
    Sub update_dokumente(ByVal dt As DataTable)
        For Each dr As DataRow In dt.Rows
            Dim lbi As DevComponents.DotNetBar.ListBoxItem
            lbi = ListBoxAdv1.SelectedItem
            Dim uid As Integer = lbi.Tag
            Dim Dokumentstatus As String
            ' Insert_Dokument returns Nothing when the procedure ran and a boxed 0 when it threw,
            ' so any non-Nothing result counts as a failure.
            If Insert_Dokument(dr(0), dr(1), Dokumentstatus, uid) IsNot Nothing Then
                Throw New Exception("Das Dokument " & dr(0).ToString & " konnte nicht in das Dossier eingefügt werden.")
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs action 20 for the selected dossier, then reloads the list so its status icon is
    ''' current. This handler and the reset handler use Globals.conn's own open and close methods,
    ''' while the helper functions open the command's connection directly.
    ''' </summary>
    Private Sub DossierAufbereitenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DossierAufbereitenToolStripMenuItem.Click
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)

        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        Dim item As DevComponents.DotNetBar.ListBoxItem
        item = ListBoxAdv1.SelectedItem
        command.Connection = Globals.conn.scoDBConnection
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 20))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, item.Tag))
        Try
            Globals.conn.OpenConnection()
            command.ExecuteNonQuery()

        Catch ex As Exception
            ' Errors are only shown. The Finally block and the refresh after it still run.
            MsgBox(ex.Message)

        Finally
            Globals.conn.CloseConnection(True)
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
        Refresh_Dossiers()
    End Sub


    ''' <summary>
    ''' Creates a dossier through action 6, then reloads the list. The new dossier's number is not
    ''' used here; it appears through the refresh.
    ''' </summary>
    Private Sub NeuesKundendossierAnlegenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuesKundendossierAnlegenToolStripMenuItem.Click
        Neues_Dossier_Erstellen()
        Refresh_Dossiers()
    End Sub
    ''' <summary>
    ''' Action 11 takes, in order: dossier number, document id, document type, staff number, the two
    ''' optional values, and the description. The function returns Nothing when the call succeeds
    ''' and 0 when it throws, which is the contract update_dokumente relies on.
    ''' </summary>
    Function Insert_Dokument(ByVal dokumentid As String, ByVal bezeichnung As String, ByVal dokumenttyp As String, ByVal dossiernr As Integer, Optional ByVal zvtyp As String = "", Optional ByVal zvauftrag As String = "")
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = Globals.conn.scoDBConnection
        ' Every value after @fnkt is sent as VarChar(255), so numbers travel as text.
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 11))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dossiernr))
        command.Parameters.Add(New SqlParameter("@param2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
        command.Parameters.Add(New SqlParameter("@param3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttyp))
        command.Parameters.Add(New SqlParameter("@param4", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
        command.Parameters.Add(New SqlParameter("@param5", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, zvtyp))
        command.Parameters.Add(New SqlParameter("@param6", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, zvauftrag))
        command.Parameters.Add(New SqlParameter("@param7", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, bezeichnung))
        command.Connection.Open()
        Try
            command.ExecuteNonQuery()

        Catch ex As Exception
            Return 0
        Finally
            command.Connection.Close()
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Action 6 takes the staff number and then the partner number. The result is 0 whenever the
    ''' call or the read after it throws.
    ''' </summary>
    Function Neues_Dossier_Erstellen() As Integer
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = Globals.conn.scoDBConnection
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 6))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
        command.Parameters.Add(New SqlParameter("@param2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Parnternr))
        command.Connection.Open()
        Try
            Dim erg As Integer
            command.ExecuteNonQuery()
            erg = command.Parameters("@Dossiernr").ToString
            Return erg
        Catch ex As Exception
            Return 0
        Finally
            command.Connection.Close()
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Action 21 takes the staff number and then the dossier number. The function returns that
    ''' dossier number when the call runs and 0 when it throws.
    ''' </summary>
    Function Dossier_Loeschen(ByVal Dossiernr As Integer) As Integer
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = Globals.conn.scoDBConnection
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 21))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
        command.Parameters.Add(New SqlParameter("@param2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dossiernr))
        command.Connection.Open()
        Try
            Dim erg As Integer
            command.ExecuteNonQuery()
            erg = Dossiernr
            Return erg

        Catch ex As Exception
            Return 0
        Finally
            command.Connection.Close()
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Maps a local selector to a procedure action. Selector 1 becomes action 7 (dossiers of the
    ''' partner for the staff number), 2 becomes action 8 (ZIP files of a dossier), and 3 becomes
    ''' action 9 (documents of a dossier). Any other selector adds no parameters. The function
    ''' returns Nothing on error.
    ''' </summary>
    Function Get_Dossierdata(ByVal fnkt As Integer, Optional ByVal dossiernr As Integer = 0) As DataTable
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = Globals.conn.scoDBConnection

        Select Case fnkt
            ' Only this case sends the staff number and partner, and dossiernr is ignored. Cases 2
            ' and 3 send only dossiernr.
            Case 1
                command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 7))
                command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
                command.Parameters.Add(New SqlParameter("@param2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Parnternr))
            Case 2
                command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 8))
                command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dossiernr))
            Case 3
                command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 9))
                command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dossiernr))
        End Select

        command.Connection.Open()
        Try
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            Return Nothing
        Finally
            command.Connection.Close()
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Action 23 takes the staff number, the form's partner and the document kind. The Partnernr
    ''' argument is not sent; the procedure receives Parnternr instead. The function returns Nothing
    ''' on error.
    ''' </summary>
    Function Get_Dokumentdata(ByVal Partnernr As Integer, ByVal dokumentart As Integer) As DataTable
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = Globals.conn.scoDBConnection
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 23))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
        command.Parameters.Add(New SqlParameter("@param2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Parnternr))
        command.Parameters.Add(New SqlParameter("@param3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentart))
 
        command.Connection.Open()
        Try
            da.Fill(dt)
            Return dt

        Catch ex As Exception
            Return Nothing
        Finally
            command.Connection.Close()
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Action 22 takes the staff number, the dossier number and the document id. The function
    ''' returns the dossier number when the call runs and 0 when it throws.
    ''' </summary>
    Function Dokument_Loeschen(ByVal dokumentid As String, ByVal Dossiernr As Integer) As Integer
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = Globals.conn.scoDBConnection
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 22))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
        command.Parameters.Add(New SqlParameter("@param2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dossiernr))
        command.Parameters.Add(New SqlParameter("@param3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
        command.Connection.Open()
        Try
            Dim erg As Integer
            command.ExecuteNonQuery()
            erg = Dossiernr
            Return erg
        Catch ex As Exception
            Return 0
        Finally
            command.Connection.Close()
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Several handlers call this directly with unrelated EventArgs to reload the ZIP list and the
    ''' grid. Errors are ignored, such as no selected dossier (SelectedItem Nothing) or a query that
    ''' returned Nothing. That can leave the ZIP list cleared while the grid still shows the earlier
    ''' data.
    ''' </summary>
    Private Sub ListBoxAdv1_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxAdv1.ItemClick
        Try
            update_zip()
            update_doks()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the ZIP list for the selected dossier through selector 2. Each item shows column 1
    ''' and keeps column 0, the ZIP number, in its Tag. Saving and deleting use that Tag.
    ''' </summary>
    Sub update_zip()
        ' Cleared first, so a failure below leaves an empty list instead of entries from the
        ' previous dossier.
        ListBoxAdv2.Items.Clear()
        Dim dossnr As Integer = ListBoxAdv1.SelectedItem.tag
        Dim dt As New DataTable
        dt = Get_Dossierdata(2, dossnr)
        For Each dr As DataRow In dt.Rows
            Dim lbi As New DevComponents.DotNetBar.ListBoxItem
            lbi.Text = dr(1)
            lbi.Tag = dr(0)
            ListBoxAdv2.Items.Add(lbi)
        Next
    End Sub
    ''' <summary>
    ''' Binds the selected dossier's documents, from selector 3, to the grid.
    ''' </summary>
    Sub update_doks()
        Dim dossnr As Integer = ListBoxAdv1.SelectedItem.tag
        Dim dt As New DataTable
        dt = Get_Dossierdata(3, dossnr)
        ' The grid is unbound first, so the new table's columns replace the old ones instead of
        ' being merged with them.
        DokList.DataSource = Nothing
        DokList.DataSource = dt
        DokList.DataMember = dt.TableName
        ' Sizes each display column of the first split to its contents after every rebind.
        For i As Integer = 0 To DokList.Splits(0).DisplayColumns.Count - 1
            DokList.Splits(0).DisplayColumns(i).AutoSize()
        Next
    End Sub

    Private Sub DokList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DokList.DoubleClick
        ' Opens the document whose "dokumentid" is in the grid's current row, with this form
        ' passed to ShowDoc.
        Globals.DivFnkt.ShowDoc(DokList.Columns("dokumentid").Value, Me)
    End Sub

    ''' <summary>
    ''' Saves the selected ZIP file. The default name is the list text plus ".zip". After saving,
    ''' the user may open the file with its associated program.
    ''' </summary>
    Private Sub DateiSpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateiSpeichernToolStripMenuItem.Click
        Dim lbi As DevComponents.DotNetBar.ListBoxItem
        lbi = ListBoxAdv2.SelectedItem
        SaveFileDialog1.FileName = ListBoxAdv2.SelectedItem.text + ".zip"
        SaveFileDialog1.Filter = "Zip-Datei|*.zip|Alle Dateien|*.*"
        ' "And" evaluates both sides, so the dialog is shown before the file name is tested.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK And SaveFileDialog1.FileName <> "" Then
            Try
                Save_Zip_File(SaveFileDialog1.FileName, lbi.Tag)
                If MsgBox("Die Datei wurde unter '" & SaveFileDialog1.FileName & "' gespeichert. Wollen Sie die Datei öffnen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                    Process.Start(SaveFileDialog1.FileName)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads the ZIP row by its number with a parameterized query on its own connection, then
    ''' writes column 2's bytes to the file. If the number has no row, Rows(0) throws and the
    ''' message is shown.
    ''' </summary>
    Sub Save_Zip_File(ByVal Dateiname As String, ByVal Fileid As Integer)
        Dim conn As New SqlConnection
        Dim sqladapter As New SqlDataAdapter("Select * From elektr_dossier_zip where elektr_dossier_zipnr=@zipnr", conn)
        sqladapter.SelectCommand.Parameters.Add("@zipnr", SqlDbType.Int).Value = Fileid
        Dim CommandBuilder As New SqlCommandBuilder(sqladapter)
        Dim ds As New DataSet()
        Try
            conn.ConnectionString = Globals.sConnectionString
            conn.Open()
            sqladapter.Fill(ds, "docs")
            Dim dRow As DataRow = ds.Tables(0).Rows(0)
            Dim values As Byte() = CType(dRow.Item(2), Byte())
            Dim MaxSize As Long
            ' UBound is the last index, so adding 1 gives the byte count. For example, a 1024-byte
            ' array has UBound 1023, and all 1024 bytes are written.
            MaxSize = UBound(values) + 1

            Dim nFileNumber As FileStream
            ' FileMode.Create overwrites any existing file of that name.
            nFileNumber = New FileStream(Dateiname, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Try
                nFileNumber.Write(values, 0, MaxSize)
            Finally
                nFileNumber.Close()
            End Try
            nFileNumber = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        CommandBuilder = Nothing
        ds = Nothing
        sqladapter = Nothing
        ' Reached after both success and a handled error, so the connection is closed in either
        ' case.
        conn.Close()
        conn = Nothing
    End Sub


    ''' <summary>
    ''' Asks for confirmation, deletes the selected ZIP by its Tag, and then reloads the ZIP list.
    ''' </summary>
    Private Sub DateiLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateiLöschenToolStripMenuItem.Click
        If MsgBox("ZIP-Datei wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
            Dim lbi As DevComponents.DotNetBar.ListBoxItem
            lbi = ListBoxAdv2.SelectedItem
            Delete_Zip_File(lbi.Tag)
            update_zip()
        End If
    End Sub
    ''' <summary>
    ''' fnkt 10 takes the staff number, then the ZIP number. Errors are shown, and the list is
    ''' reloaded afterwards.
    ''' </summary>
    Sub Delete_Zip_File(ByVal ZipFileNr As Integer)
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        command.Connection = Globals.conn.scoDBConnection
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 10))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
        command.Parameters.Add(New SqlParameter("@param2", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ZipFileNr))

        command.Connection.Open()
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            command.Connection.Close()
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar button that reloads the dossier list.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Refresh_Dossiers()
    End Sub

    Private Sub TSBtnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnQuit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected dossier. The grid is unbound before the list is
    ''' rebuilt, so the deleted dossier's documents stop showing even if no other dossier remains to
    ''' select.
    ''' </summary>
    Private Sub KundendossierLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KundendossierLöschenToolStripMenuItem.Click
        If MsgBox("Dossier löschen?", MsgBoxStyle.YesNo) = vbYes Then
            Dim item As DevComponents.DotNetBar.ListBoxItem
            item = ListBoxAdv1.SelectedItem
            Dossier_Loeschen(item.Tag)
            DokList.DataSource = Nothing
            Refresh_Dossiers()
            ' Reloads the ZIP list and the grid for whichever dossier the refresh selected.
            ListBoxAdv1_ItemClick(sender, e)
        End If
    End Sub

    Private Sub DokumentAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentAnzeigenToolStripMenuItem.Click
        DokList_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' After confirmation, removes the grid's current document from the selected dossier and
    ''' rebinds the grid. The ZIP list is not reloaded.
    ''' </summary>
    Private Sub DokumentLöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentLöschenToolStripMenuItem.Click
        If MsgBox("Dokumenteintrag löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
            Dim item As DevComponents.DotNetBar.ListBoxItem = ListBoxAdv1.SelectedItem
            Dokument_Loeschen(DokList.Columns("Dokumentid").Value, item.Tag)
            update_doks()
        End If
    End Sub

    Private Sub SchliessenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchliessenToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmTrefferliste as a picker for this partner's documents. Search, navigation and extra
    ''' buttons are hidden, and the tree context menu is removed. After the modal dialog, the chosen
    ''' id and description are inserted like a dropped document.
    ''' </summary>
    Private Sub DokumentHinzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokumentHinzufügenToolStripMenuItem.Click
        Dim frmtrefferliste As New frmTrefferliste
        frmtrefferliste.OnlySelect = True
        frmtrefferliste.txtnrpar00.Text = Parnternr
        frmtrefferliste.Partner_Eingegeben = True
        frmtrefferliste.ToolBar1.Visible = False
        frmtrefferliste.txtnrpar00.Visible = False
        frmtrefferliste.tvstruktur.ContextMenu = Nothing
        frmtrefferliste.Text = "Dokument für elektronosches Dossier auswählen"
        frmtrefferliste.ImgCombo.Visible = False
        frmtrefferliste.btnPartnersuche.Visible = False
        frmtrefferliste.LblSearch.Visible = False
        frmtrefferliste.DokList.ContextMenu = frmtrefferliste.ContextMenu3
        ' Cleared before showing, so a non-empty id after ShowDialog means the user picked a
        ' document.
        frmtrefferliste.SelectedDokumentid = ""
        frmtrefferliste.Button9.Visible = False
        frmtrefferliste.BtnHelp.Visible = False
        frmtrefferliste.DoRefresh = True
        frmtrefferliste.ShowDialog()
        Try
            If frmtrefferliste.SelectedDokumentid <> "" Then
                Dim dt As New DataTable
                dt.Columns.Add("Dokumentid")
                dt.Columns.Add("Bezeichnung")
                Dim dr As DataRow = dt.NewRow
                dr(0) = frmtrefferliste.SelectedDokumentid
                Try
                    dr(1) = frmtrefferliste.Dokumentbezeichnung
                Catch
                    dr(1) = frmtrefferliste.Dokumentbezeichnung
                    If dr(1) = "" Then
                        dr(1) = frmtrefferliste.Dokumentbezeichnung
                    End If
                End Try

                dt.Rows.Add(dr)
                update_dokumente(dt)
                ListBoxAdv1_ItemClick(sender, e)
            End If
        Catch ex As Exception
            ' A failed insert is shown here, and the views are not reloaded.
            MsgBox(ex.Message)
        End Try
        frmtrefferliste.Dispose()
    End Sub

    ''' <summary>
    ''' The whole document menu is disabled without a selected dossier. Show and delete also need at
    ''' least one row in the grid's first split.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        If ListBoxAdv1.SelectedIndex = -1 Then
            ContextMenuStrip2.Enabled = False
        Else
            ContextMenuStrip2.Enabled = True
        End If
        If DokList.Splits(0).Rows.Count = 0 Then
            DokumentLöschenToolStripMenuItem.Enabled = False
            DokumentAnzeigenToolStripMenuItem.Enabled = False
        Else
            DokumentLöschenToolStripMenuItem.Enabled = True
            DokumentAnzeigenToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Delete and prepare need a selected dossier. Reset is also enabled only when the icon Tag
    ''' stored by Refresh_Dossiers is 1 or 4; status 0 disables it. If the item has no image or Tag,
    ''' the Catch keeps it disabled.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If ListBoxAdv1.SelectedIndex = -1 Then
            KundendossierLöschenToolStripMenuItem.Enabled = False
            DossierAufbereitenToolStripMenuItem.Enabled = False
            DossierZurücksetzenToolStripMenuItem.Enabled = False
        Else
            KundendossierLöschenToolStripMenuItem.Enabled = True
            DossierAufbereitenToolStripMenuItem.Enabled = True
            Try
                Dim lbi As DevComponents.DotNetBar.ListBoxItem
                lbi = ListBoxAdv1.SelectedItem
                If lbi.Image.Tag = 1 Or lbi.Image.Tag = 4 Then
                    DossierZurücksetzenToolStripMenuItem.Enabled = True
                Else
                    DossierZurücksetzenToolStripMenuItem.Enabled = False
                End If

            Catch
                DossierZurücksetzenToolStripMenuItem.Enabled = False
            End Try

        End If
    End Sub

    ''' <summary>
    ''' The ZIP menu is enabled only while a ZIP entry is selected, which save and delete both rely
    ''' on.
    ''' </summary>
    Private Sub ContextMenuStrip3_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip3.Opening
        If ListBoxAdv2.SelectedIndex = -1 Then
            ContextMenuStrip3.Enabled = False
        Else
            ContextMenuStrip3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs action 19 with the selected dossier number to reset it. Errors are shown, and the list
    ''' is always reloaded so the status icons match the database.
    ''' </summary>
    Private Sub DossierZurücksetzenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DossierZurücksetzenToolStripMenuItem.Click
        Dim command As New SqlCommand
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        command.CommandText = "dbo.sp_elektr_dossier"
        command.CommandType = CommandType.StoredProcedure
        Dim item As DevComponents.DotNetBar.ListBoxItem
        item = ListBoxAdv1.SelectedItem
        command.Connection = Globals.conn.scoDBConnection
        command.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 19))
        command.Parameters.Add(New SqlParameter("@param1", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, item.Tag))
        Try
            Globals.conn.OpenConnection()
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            Globals.conn.CloseConnection(True)

            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
        Refresh_Dossiers()
    End Sub

End Class
