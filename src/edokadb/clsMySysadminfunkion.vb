' Loads a hierarchy of admin functions for the current employee, language and client from a stored
' procedure, builds it into a TreeView and offers a text search over it. SelectHierarchy supplies
' the rows. LoadTreeMenu turns them into nodes and copies each row into treedata_for_search.
' SearchNode lists matching captions in Treesearch, whose SelectedNode acts as a cursor that the
' Find* methods move before FindNode locates the matching node in the displayed tree by its Tag.
' LoadTreeMenu has to run first, because the search reads only the copied rows.
Imports EDOKALib.EDOKALibDatabasefunctions
Imports EDOKALib.DatabaseFunctions.CPvSQL
Imports EDOKALib.EDOKALibHelpFunctions
Imports System.Data.SqlTypes

Namespace edokadb
Public Class clsMySysadminfunkion
    Inherits clsSysadminfunktion

    ''' <summary>
    ''' Flat copy of every row that LoadTreeMenu received, used as the source for caption matching.
    ''' </summary>
    Public treedata_for_search As New DataTable
    ''' <summary>
    ''' Reset to zero by Init_Search, together with m_sSearchstring.
    ''' </summary>
    Dim FoundNode As Integer = 0
    Dim m_sSearchstring As String = ""
    ''' <summary>
    ''' Never shown on screen; holds one node per search hit, and its SelectedNode marks the current
    ''' hit.
    ''' </summary>
    Public Treesearch As New TreeView

    Public Overloads Function SelectHierarchy() As DataTable
        Dim scoDBCommand As New SqlClient.SqlCommand
        scoDBCommand.CommandText = "dbo.[sp_get_sysadmin_tree]"
        scoDBCommand.CommandType = CommandType.StoredProcedure
        Dim dtDatensatz As New DataTable("sysadminfunktion")
        Dim arsDBAdapter As New SqlClient.SqlDataAdapter(scoDBCommand)

        scoDBCommand.Connection = m_scoMainConnection
        Try
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MitarbeiterNr))
            ' Root id 0 matches the ParentID value that LoadTreeMenu treats as a top-level entry.
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@iroot", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.Sprache))
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Globals.MandantNr))
            scoDBCommand.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, Me.m_iErrorCode))

            ' A locally created connection is opened and closed here; a shared provider's
            ' connection is left open and only joins its pending transaction.
            If Me.m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Open()
            Else
                If m_cpMainConnectionProvider.bIsTransactionPending = True Then scoDBCommand.Transaction = m_cpMainConnectionProvider.stCurrentTransaction
            End If

            arsDBAdapter.Fill(dtDatensatz)

            ' The output parameter is filled only after Fill has run the procedure, so it must be
            ' read after this point; any nonzero code becomes an exception that the Catch below
            ' wraps.
            Me.m_iErrorCode = New SqlInt32(CType(scoDBCommand.Parameters("@iErrorCode").Value, SqlInt32))
            If Me.m_iErrorCode.Equals(New SqlInt32(0)) = False Then Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " & Me.m_iErrorCode.ToString)

            Return dtDatensatz
        Catch ex As System.Exception
            Throw New Exception("clsSysadminfunktion::SelectAll::" & "Error occured." & ex.Message, ex)
        Finally
            If Me.m_bMainConnectionIsCreatedLocal = True Then
                Me.m_scoMainConnection.Close()
            End If
            scoDBCommand.Dispose()
            arsDBAdapter.Dispose()
        End Try
    End Function

    Public Function Check_for_MenuEntries() As Boolean
        Dim treeTable As New DataTable
        treeTable = SelectHierarchy()
        ' True as soon as the procedure returns at least one row, visible or not.
        If treeTable.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub LoadTreeMenu(ByVal otv As TreeView)
        Dim clsSys As New clsMySysadminfunkion
        Dim drTreeData As DataTable
        Dim iRow As Integer
        Dim colTreenodes As Collection
        Dim colFoundNodes As New Collection
        Dim tnNew As TreeNode
        Dim tnParent As TreeNode

        'LOESCHEN, wenn der Baum geladen wird, d.h. wenn die Daten neu geladen werden. Bei jedem Berechtigungswechsel des Users
        colTreenodes = Nothing
        colTreenodes = New Collection

        ' The helper instance uses the application's shared connection provider, so
        ' SelectHierarchy does not open or close its own connection.
        clsSys.cpMainConnectionProvider = ElneVex.Globals.conn

        drTreeData = clsSys.SelectHierarchy

        For iRow = 0 To drTreeData.Rows.Count - 1
            ' Rows with ParentID 0 become root nodes; every other row is attached below a node
            ' found in colFoundNodes, keyed by the parent's sysadminfnktnr.
            If drTreeData.Rows(iRow)("ParentID") = 0 Then
                tnNew = otv.Nodes.Add(drTreeData.Rows(iRow)("bezeichnung"))
                With tnNew
                    .Tag = drTreeData.Rows(iRow)("sysadminfnktnr")
                    .ImageIndex = drTreeData.Rows(iRow)("ImageIndex")
                    .SelectedImageIndex = drTreeData.Rows(iRow)("ImageIndexOpen")
                End With

                ' A duplicate sysadminfnktnr makes Add throw; the node is already in the tree but
                ' cannot serve as a parent, and only a message box appears.
                Try
                    'Gefundenes Element in die Auflistung von Element einfügen
                    colFoundNodes.Add(Item:=tnNew, Key:=CStr(drTreeData.Rows(iRow)("sysadminfnktnr")))
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            Else
                'Das Elternelement aus der Auflistung holen
                Try
                    ' The parent row must come earlier in the result than its children; otherwise
                    ' this lookup throws, a message box appears and the child is skipped.
                    tnParent = colFoundNodes(CStr(drTreeData.Rows(iRow)("ParentID")))
                    'Das neue TreeNode hinzufügen
                    tnNew = tnParent.Nodes.Add(CStr(drTreeData.Rows(iRow)("bezeichnung")))
                    With tnNew
                        ' Child tags are stored as strings while root tags keep the raw column
                        ' value; FindNode compares both against an Integer.
                        .Tag = CStr(drTreeData.Rows(iRow)("sysadminfnktnr"))
                        .ImageIndex = drTreeData.Rows(iRow)("ImageIndex")
                        .SelectedImageIndex = drTreeData.Rows(iRow)("ImageIndexOpen")
                    End With

                    'Gefundenes Element in die Auflistung von Element einfügen
                    colFoundNodes.Add(Item:=tnNew, Key:=CStr(drTreeData.Rows(iRow)("sysadminfnktnr")))
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
            ' Columns are created only while the table is still empty, that is on the first row of
            ' the first load; later rows and later calls just append rows, since the table is not
            ' cleared here.
            If Me.treedata_for_search.Rows.Count < 1 Then
                For Each dc As DataColumn In drTreeData.Columns
                    If dc.ColumnName = "ErweiterteSuche" Then
                        Dim col As DataColumn = New DataColumn()
                        col.ColumnName = "ErweiterteSuche"
                        col.DataType = System.Type.GetType("System.String")
                        ' ErweiterteSuche is typed as String with a space-filled default, unlike
                        ' the other copied columns.
                        col.DefaultValue = "                                                                                                                          "
                        Me.treedata_for_search.Columns.Add(col)
                    Else
                        Me.treedata_for_search.Columns.Add(dc.ColumnName)
                    End If
                Next dc
            End If
            ' ImportRow copies values by matching column names, so the columns built above must
            ' carry the source names.
            Me.treedata_for_search.ImportRow(drTreeData.Rows(iRow))
        Next
    End Sub

    Function Init_Search()
        FoundNode = 0
        m_sSearchstring = ""
        Me.Treesearch.Nodes.Clear()
    End Function

    Function SearchNode(ByRef tree As TreeView, ByVal SearchString As String) As TreeNode
        Me.Treesearch.Nodes.Clear()
        Dim foundresult As TreeNode
        For Each dr As DataRow In Me.treedata_for_search.Rows
            ' Case-insensitive substring match: searching "adm" upper-cases to "ADM", found at
            ' position 4 in "SYSADMIN", so InStr returns 4 and the row is listed.
            If InStr(UCase(dr("Bezeichnung")), UCase(SearchString)) > 0 Then
                Dim tn As New TreeNode()
                tn = Me.Treesearch.Nodes.Add(dr("Bezeichnung"))
                tn.Tag = dr("sysadminfnktnr")
            End If
        Next dr
        ' After the hit list is rebuilt, the first hit is located in the visible tree.
        foundresult = FindFirst(tree)
        Return foundresult
    End Function

    Function FindFirst(ByRef Tree As TreeView) As TreeNode
        Try
            ' With no hits nothing is selected here, the Tag access below throws and the empty
            ' Catch makes the function return Nothing.
            If Me.Treesearch.Nodes.Count > 0 Then Me.Treesearch.SelectedNode = Me.Treesearch.Nodes(0)
            Dim foundresult As TreeNode
            foundresult = FindNode(Tree.Nodes, Me.Treesearch.SelectedNode.Tag, "")
            Return foundresult
        Catch
        End Try
    End Function

    Function FindNextNode(ByRef tree As TreeView) As TreeNode
        Dim foundresult As TreeNode
        Try
            ' Moves the cursor to the next hit; when it runs past the last hit, the search wraps
            ' around to the first.
            Me.Treesearch.SelectedNode = Me.Treesearch.SelectedNode.NextNode
            If Me.Treesearch.SelectedNode Is Nothing Then
                foundresult = FindFirst(tree)
                Return foundresult
            End If
            foundresult = FindNode(tree.Nodes, Me.Treesearch.SelectedNode.Tag, "")
            Return foundresult
        Catch ex As Exception
        End Try
    End Function

    Function FindPrevNode(ByRef tree As TreeView) As TreeNode
        Dim foundresult As TreeNode
        Try
            ' Moves the cursor back one hit; when it runs past the first hit, the search wraps
            ' around to the last.
            Me.Treesearch.SelectedNode = Me.Treesearch.SelectedNode.PrevNode
            If Me.Treesearch.SelectedNode Is Nothing Then
                foundresult = FindLastNode(tree)
                Return foundresult
            End If
            foundresult = FindNode(tree.Nodes, Me.Treesearch.SelectedNode.Tag, "")
            Return foundresult
        Catch ex As Exception
        End Try
    End Function

    Function FindLastNode(ByRef tree As TreeView) As TreeNode
        Dim foundresult As TreeNode
        Try
            ' With an empty hit list the index is -1, which throws, and the function returns
            ' Nothing.
            Me.Treesearch.SelectedNode = Me.Treesearch.Nodes(Me.Treesearch.Nodes.Count - 1)
            foundresult = FindNode(tree.Nodes, Me.Treesearch.SelectedNode.Tag, "")
            Return foundresult
        Catch ex As Exception
        End Try
    End Function

    Function FindNode(ByVal _nodeCollection As TreeNodeCollection, ByVal SearchVal As Integer, ByVal SearchString As String) As TreeNode
        'Der gerade verglichene Knoten als TreeNode
        'Die Collection nach dem angegebenen Knoten durchsuchen
        Dim ThisNode As TreeNode
        Dim resultNode As TreeNode
        ' Depth-first, pre-order search: each node is checked before its subtree and before its
        ' next sibling, so the first match in display order is returned.
        For Each ThisNode In _nodeCollection
            If ThisNode.Tag = SearchVal Then
                Return ThisNode
            End If
            resultNode = FindNode(ThisNode.Nodes, SearchVal, SearchString)
            If resultNode IsNot Nothing Then
                Return resultNode
            End If
        Next
        Return Nothing
    End Function
End Class
End Namespace
