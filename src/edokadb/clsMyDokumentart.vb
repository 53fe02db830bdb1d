Imports ElneVex.EDOKA

Namespace edokaDB
    ''' <summary>
    ''' Adds tree-loading and hierarchy queries to clsDokumentart. The connection fields and the
    ''' error code used below come from the base class. The fields declared here hold paging, search
    ''' and refresh settings that are read by Select_Hierarchy_Profil and by the two
    ''' Load_Neue_Dokumente subs.
    ''' </summary>
    Public Class clsMyDokumentart
        Inherits clsDokumentart
#Region "Private Declarations"
        ''' <summary>
        ''' When True, Select_Hierarchy_Profil copies the first and last person_nrpar00 of its
        ''' result into FirstEntry and LastEntry, and reads PageDirection back from the procedure.
        ''' When False, those three values are still sent but are never updated.
        ''' </summary>
        Dim m_selectpartner As Boolean
        ''' <summary>
        ''' Sent to sp_trefferliste_getdata_new as an InputOutput parameter. It is replaced by the
        ''' procedure's returned value only while SelectPartner is True and the result has at least
        ''' one row.
        ''' </summary>
        Dim m_pagedirection As Integer
        Dim m_FirstEntry As Integer
        Dim m_searchstring As String
        Dim m_LastEntry As Integer
        ''' <summary>
        ''' Starts False. While it is True, every call of Load_Neue_Dokumente or
        ''' Load_Neue_Dokumente_Vollstaendig queries the database again instead of filtering the
        ''' cached table, and nothing in this class sets it back.
        ''' </summary>
        Dim m_Refresh As Boolean = False
        Dim m_Geschaeftsfall As String
#End Region
#Region "Public Properties"
        ''' <summary>
        ''' Must be set before Select_Hierarchy_Profil runs. It is read after the fill to decide
        ''' whether the paging bounds are taken from the result.
        ''' </summary>
        Public Property SelectPartner() As Boolean
            Get
                Return Me.m_selectpartner
            End Get
            Set(ByVal Value As Boolean)
                Me.m_selectpartner = Value
            End Set
        End Property
        ''' <summary>
        ''' The caller sets this before a paging query. Reading it afterwards gives the value the
        ''' procedure returned, but only when SelectPartner was True and the result was not empty.
        ''' </summary>
        Public Property PageDirection() As Integer
            Get
                Return Me.m_pagedirection
            End Get
            Set(ByVal Value As Integer)
                Me.m_pagedirection = Value
            End Set
        End Property
        Public Property FirstEntry() As Integer
            Get
                Return Me.m_FirstEntry
            End Get
            Set(ByVal Value As Integer)
                Me.m_FirstEntry = Value
            End Set
        End Property
        Public Property SearchString() As String
            Get
                Return Me.m_searchstring
            End Get
            Set(ByVal Value As String)
                Me.m_searchstring = Value
            End Set
        End Property
        Public Property LastEntry() As Integer
            Get
                Return Me.m_LastEntry
            End Get
            Set(ByVal Value As Integer)
                Me.m_LastEntry = Value
            End Set
        End Property
        ''' <summary>
        ''' Set this to True to bypass the cached template tables in the Load_Neue_Dokumente subs.
        ''' </summary>
        Public Property Refresh() As Boolean
            Get
                Return Me.m_Refresh
            End Get
            Set(ByVal Value As Boolean)
                Me.m_Refresh = Value
            End Set
        End Property
        Public Property Geschaeftsfall() As String
            Get
                Return Me.m_Geschaeftsfall
            End Get
            Set(ByVal Value As String)
                Me.m_Geschaeftsfall = Value
            End Set
        End Property
#End Region
#Region "Data Access Methods"
        ''' <summary>
        ''' Loads the favourites hierarchy from edex_sp_favoritenhierarchie_select for the employee
        ''' number passed in, rather than for the MitarbeiterNr property used by
        ''' SelectHierarchy_Favoriten_dp. Language and client still come from Sprache and MandantNr.
        ''' Load_FavoritenStruktur_dp_MAKopie consumes the result.
        ''' </summary>
        Function SelectHierarchy_Favoriten_dp_makopie(ByVal mitarbeiternr As Integer) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[edex_sp_favoritenhierarchie_select]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            ' The table name only labels the returned DataTable. Callers read the rows by column
            ' name and never by table name.
            Dim tmpDataTable As DataTable = New DataTable("Dokumentart")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            ' m_scoMainConnection comes from the base class. It is either a connection this object
            ' created itself or the connection of the provider assigned through
            ' cpMainConnectionProvider.
            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' Every parameter uses the long SqlParameter constructor: size, nullable,
                ' precision 10, scale 0, no source column and DataRowVersion.Proposed. For a
                ' stored-procedure call only the name, type, direction and value matter.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, mitarbeiternr))
                ' @iErrorCode is declared as an output. The m_iErrorCode passed as its initial
                ' value does not affect the result, because the procedure's value is read back
                ' after Fill.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                ' A connection created by this object is opened here and closed again in Finally.
                ' A provider's connection is not opened here; it is only joined to the provider's
                ' pending transaction. SqlClient refuses to run a command on a connection with an
                ' open local transaction unless the command carries that transaction.
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill runs the procedure and loads its result set into the table. If the
                ' connection is still closed at this point, Fill opens it itself and closes it
                ' again afterwards.
                tmpDataAdapter.Fill(tmpDataTable)

                ' Output parameters of a stored procedure are only filled in after its result set
                ' has been read completely. That is why the error code is read after Fill and not
                ' before.
                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                ' A nonzero code becomes an exception. The Catch below wraps it again, so the
                ' caller sees this method's prefix followed by the inner text, with the first
                ' exception as InnerException.
                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("clsdokumentart:select_hierarchy_kd." + ex.Message, ex)
            Finally
                ' Only a locally created connection is closed here; a provider-owned connection
                ' stays as it was for the provider's other users. The command and the adapter are
                ' disposed on every path, including the rethrow.
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        Public Function SelectDokumentvorlagen(ByVal searchstring As String, ByVal favoriten As Boolean, ByVal filter As Integer) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[edex_sp_dokumentvorlagen]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("TMPTable")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' The employee comes from the MitarbeiterNr property and not from a parameter, so
                ' it must be set on this instance before the call.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
                ' The search text is passed to the procedure unchanged as VarChar 255. Any
                ' matching on it happens inside the procedure, unlike the local filtering in the
                ' Load subs.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@searchstring", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, searchstring))
                If favoriten = True Then
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@favoriten", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 1))
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@type", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                Else
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@favoriten", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@type", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, filter))
                End If
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                ' Read only after Fill for the same reason as in the other queries: output values
                ' arrive after the rows.
                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'edex_sp_dokumentvorlagen' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                ' The wrapper prefix is followed directly by the inner message, with no separator
                ' between them.
                Throw New Exception("select_neue_dokumentstruktur::Error occured." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Returns the employee's favourites structure from edex_sp_favoriten_select for
        ''' MitarbeiterNr, Sprache and MandantNr. Load_FavoritenStruktur reads the columns Parentid,
        ''' strukturnr, bezeichnung, ImageIndex and ImageIndexOpen from it.
        ''' </summary>
        Function SelectHierarchy_Favoriten() As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[edex_sp_favoriten_select]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("Dokumentart")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                ' Unlike the _makopie variant, the employee number here is the MitarbeiterNr
                ' property.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("clsdokumentart:select_hierarchy_kd." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Runs the same procedure as SelectHierarchy_Favoriten_dp_makopie, but for the
        ''' MitarbeiterNr property. Load_FavoritenStruktur_dp builds its tree from the result.
        ''' </summary>
        Function SelectHierarchy_Favoriten_dp() As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[edex_sp_favoritenhierarchie_select]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("Dokumentart")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("clsdokumentart:select_hierarchy_kd." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Fills otv with the template tree that SelectDokumentvorlagen returns. It keeps the
        ''' unfiltered result in Vorlagendata_Vollstaendig, so later searches can filter locally
        ''' without another query. Search hits are extended by read_to_root_edex with their ancestor
        ''' rows, so every hit can still be hung under its path. Category rows become folder nodes
        ''' and document rows become leaves beneath them.
        ''' </summary>
        Sub Load_Neue_Dokumente_Vollstaendig(ByVal otv As TreeView, ByVal searchstring As String, ByVal Favoriten As Boolean, ByVal filter As Integer)
            ' The query runs on this new instance after it receives the provider from conn, not on
            ' Me, so Me's connection state stays untouched.
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            ' Holds the dokumentartnr of the category node last created from a document row.
            ' Consecutive document rows of the same category therefore share one node. The string
            ' starts as the text "1".
            Dim aktdok_oid As String = 1
            Dim mycollection As Collection = Nothing
            mycollection = New Collection
            ' The tree is cleared up front, so each call rebuilds it completely and never appends
            ' to an older tree.
            otv.Nodes.Clear()

            Dim aktdok As String
            ' The database is queried when the cache is empty, when Refresh is set, or when a type
            ' filter is given. Only an unfiltered result, with filter 0, becomes the cache, so a
            ' filtered list never replaces the full one. Example: filter 2 always queries and
            ' leaves the cache as it was. Filter 0 with Refresh False and a filled cache reuses
            ' the cache.
            If Vorlagendata_Vollstaendig.Rows.Count = 0 Or Refresh = True Or filter <> 0 Then
                dokdata.cpMainConnectionProvider = conn
                ' On this path searchstring goes to the procedure. On the cached path below it is
                ' applied locally instead.
                datatable = dokdata.SelectDokumentvorlagen(searchstring, Favoriten, filter)
                If filter = 0 Then
                    Vorlagendata_Vollstaendig = datatable
                End If

            Else
                ' With no search text, datatable refers to the cached table itself, so the tree
                ' loop reads the cache directly.
                If searchstring = "" Then
                    datatable = Vorlagendata_Vollstaendig
                Else
                    Dim tmpfilter As String = ""
                    ' A space means several words. Each word must then occur somewhere in
                    ' dt_bezeichnung, in any order.
                    If InStr(searchstring, " ", CompareMethod.Text) > 0 Then
                        Dim tmpsearchstring = Split(searchstring, " ")
                        Try
                            ' The loop ends by indexing past the last word, which throws. The
                            ' Catch then strips the trailing " AND " of five characters that was
                            ' added just before. Example: "abc def" gives "dt_bezeichnung like
                            ' '%abc%' AND dt_bezeichnung like '%def%'" once the third pass throws.
                            ' Two adjacent spaces yield an empty word and a '%%' pattern. Only the
                            ' first 100 words are used, and at that count no exception occurs.
                            For i = 0 To 99
                                If tmpfilter.Length > 0 Then
                                    tmpfilter += " AND "
                                End If
                                tmpfilter += "dt_bezeichnung like '%" + EscapeLikeWord(tmpsearchstring(i)) + "%'"
                            Next
                        Catch ex As Exception
                            tmpfilter = Left(tmpfilter, tmpfilter.Length - 5)
                        End Try
                    Else
                        ' A single word becomes one LIKE condition with wildcards on both sides,
                        ' for example "abc" gives dt_bezeichnung like '%abc%'.
                        tmpfilter = "dt_bezeichnung like '%" + EscapeLikeWord(searchstring) + "%'"
                    End If
                    ' Applies the filter to the cached rows and orders them by sort, then by
                    ' dt_bezeichnung.
                    Dim dv As DataView = New DataView(Vorlagendata_Vollstaendig, tmpfilter, "sort, dt_bezeichnung", DataViewRowState.CurrentRows)
                    Dim Table1 As DataTable = New DataTable
                    Dim Table2 As DataTable = New DataTable
                    ' Clone copies only the columns, so Table1 starts empty with the cache's
                    ' schema. ImportRow can then copy rows from the cache into it.
                    Table1 = dv.Table.Clone

                    ' Each hit is imported first, then its ancestors are added by
                    ' read_to_root_edex, which skips any ancestor already present in Table1. A
                    ' failure in the climb is shown for that hit and the loop goes on with the
                    ' next one.
                    For Each drv_inner As DataRowView In dv
                        Table1.ImportRow(drv_inner.Row)
                        Try
                            read_to_root_edex(drv_inner, Table1)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Next

                    dv.Dispose()
                    Table2 = dv.Table.Clone
                    Try
                        ' Table1 holds the hits and their ancestors in the order they were
                        ' imported. Sorting them through a view by sort, then dt_bezeichnung, and
                        ' copying them into Table2 gives the order the tree loop works through.
                        ' That loop needs each parent before its children, so this order has to
                        ' provide it. A failure here is ignored.
                        Dim dv2 As DataView = New DataView(Table1, "", "sort, dt_bezeichnung", DataViewRowState.CurrentRows)
                        For Each drv As DataRowView In dv2
                            Table2.ImportRow(drv.Row)
                        Next
                        datatable = Table2
                    Catch ex As Exception
                    End Try

                End If
            End If

            ' Rows are processed in order and linked through collection, a VB Collection keyed by
            ' string, and a child finds its parent through its ParentID. Collection.Add throws on
            ' a duplicate key, and a lookup throws on a missing key. Both cases are caught per
            ' row, so one bad row is reported and the remaining rows still load.
            For i = 0 To datatable.Rows.Count - 1
                ' Rows whose ParentID is the string "DA_0" are top-level categories and go
                ' straight into otv.
                If datatable.Rows(i)("ParentID") = "DA_0" Then
                    mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                    ' Category nodes carry their dokumentartnr in Tag. Document leaves further
                    ' down carry a dokumenttypnr instead.
                    mynode.Tag = datatable.Rows(i)!dokumentartnr
                    mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                    mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                    Try
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                Else
                    Try
                        ' A row without dt_bezeichnung describes only a category. It becomes a
                        ' folder node under its parent and is registered under its dokumentartnr.
                        If datatable.Rows(i)!dt_bezeichnung Is DBNull.Value Then
                            pnode = collection(CStr(datatable.Rows(i)!ParentID))
                            mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))

                            mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)
                            mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                            mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                            collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                        Else
                            ' A row with dt_bezeichnung is a document of its category. The
                            ' category node is created only when the dokumentartnr differs from
                            ' the previous document row. Example: three document rows of one
                            ' category create one folder node with three leaves.
                            If aktdok_oid <> datatable.Rows(i)!dokumentartnr Then
                                pnode = collection(CStr(datatable.Rows(i)!ParentID))
                                mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))
                                mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)
                                mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                                mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                                collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                                aktdok_oid = datatable.Rows(i)!dokumentartnr
                                aktdok = aktdok_oid
                            End If
                            ' The leaf always goes under the category node remembered in aktdok,
                            ' not under ParentID.
                            pnode = collection(aktdok)
                            mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!dt_bezeichnung))
                            ' Leaves use dokimage for both the normal and the selected icon, so
                            ' the icon does not change when a leaf is selected.
                            mynode.Tag = CStr(datatable.Rows(i)!dokumenttypnr)
                            mynode.ImageIndex = datatable.Rows(i)!dokimage
                            mynode.SelectedImageIndex = datatable.Rows(i)!dokimage
                            ' Leaves are keyed by dokumenttypnr in the same collection as the
                            ' categories. A dokumenttypnr equal to a key already present makes
                            ' this row fail with a duplicate-key message.
                            collection.Add(mynode, datatable.Rows(i)!dokumenttypnr)
                        End If
                    Catch ex As Exception
                        ' The message names both numbers of the failing row, so the faulty data
                        ' can be located.
                        MsgBox("Dokart:" & datatable.Rows(i)!dokumentartnr & " - " & datatable.Rows(i)!dokumenttypnr & " - " & ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            Next
        End Sub

        ''' <summary>
        ''' Builds the favourites tree of the given employee from
        ''' SelectHierarchy_Favoriten_dp_makopie. It follows the same row rules as
        ''' Load_FavoritenStruktur_dp, with IconOffset shifting the icons of child nodes.
        ''' </summary>
        Sub Load_FavoritenStruktur_dp_MAKopie(ByVal mitarbeiternr As Integer, ByVal otv As TreeView, ByVal searchstring As String, ByVal Favoriten As Boolean, Optional ByVal IconOffset As Integer = 0)
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            Dim currparent As Long = 0
            Dim mycollection As Collection = Nothing

            mycollection = New Collection
            otv.Nodes.Clear()
            dokdata.cpMainConnectionProvider = conn
            ' The employee number passed in is forwarded, and the query runs on the fresh instance
            ' that received conn.
            datatable = dokdata.SelectHierarchy_Favoriten_dp_makopie(mitarbeiternr)
            Dim tmpint As Long
            ' Rows are ignored until the first row whose imageindex is 68. From then on every
            ' later row is processed, whatever its own imageindex. Example: rows with imageindex
            ' 1, 68 and 3 leave the first row out and add the second and third.
            Dim first As Integer = 0
            For i = 0 To datatable.Rows.Count - 1
                If datatable.Rows(i)!imageindex = 68 Then
                    first = 1
                End If
                If first = 1 Then
                    ' The last character of ParentID is compared with 0, so any ParentID ending in
                    ' the character 0 starts a new top-level node.
                    If Microsoft.VisualBasic.Right(datatable.Rows(i)!ParentID, 1) = 0 Then
                        mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                        ' Top-level nodes keep their icons unchanged. IconOffset is never applied
                        ' to them.
                        mynode.Tag = datatable.Rows(i)!dokumentartnr
                        mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                        mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                        Try
                            collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                        End Try
                    Else
                        Try
                            pnode = collection(CStr(datatable.Rows(i)!ParentID))
                            mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))
                            mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)

                            ' Only icon indexes above 1 are shifted. Example: ImageIndex 5 and
                            ' ImageIndexOpen 6 with IconOffset 100 become 105 and 106, while
                            ' ImageIndex 1 keeps 1 and its open icon.
                            If datatable.Rows(i)!ImageIndex > 1 Then
                                mynode.ImageIndex = datatable.Rows(i)!ImageIndex + IconOffset
                                mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen + IconOffset
                            Else
                                mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                                mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                            End If

                            ' Registering the node under its dokumentartnr lets later rows use it
                            ' as their parent. A duplicate key is reported through the Catch
                            ' below.
                            collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                        End Try
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Same tree building as Load_FavoritenStruktur_dp_MAKopie, but for the MitarbeiterNr
        ''' property through SelectHierarchy_Favoriten_dp. The rows before the first one with
        ''' imageindex 68 are likewise skipped.
        ''' </summary>
        Sub Load_FavoritenStruktur_dp(ByVal otv As TreeView, ByVal searchstring As String, ByVal Favoriten As Boolean, Optional ByVal IconOffset As Integer = 0)
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            Dim currparent As Long = 0
            Dim mycollection As Collection = Nothing

            mycollection = New Collection
            otv.Nodes.Clear()
            dokdata.cpMainConnectionProvider = conn
            datatable = dokdata.SelectHierarchy_Favoriten_dp()
            Dim tmpint As Long
            Dim first As Integer = 0
            For i = 0 To datatable.Rows.Count - 1
                ' The same gate as in the _MAKopie variant: once a row with imageindex 68 is seen,
                ' every following row is processed.
                If datatable.Rows(i)!imageindex = 68 Then
                    first = 1
                End If
                If first = 1 Then
                    ' A ParentID whose last character is 0 marks a top-level node.
                    If Microsoft.VisualBasic.Right(datatable.Rows(i)!ParentID, 1) = 0 Then
                        mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                        mynode.Tag = datatable.Rows(i)!dokumentartnr
                        mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                        mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                        Try
                            collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                        End Try
                    Else
                        Try
                            pnode = collection(CStr(datatable.Rows(i)!ParentID))
                            mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))
                            mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)

                            If datatable.Rows(i)!ImageIndex > 1 Then
                                mynode.ImageIndex = datatable.Rows(i)!ImageIndex + IconOffset
                                mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen + IconOffset
                            Else
                                mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                                mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                            End If

                            collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                        End Try
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Builds the favourites structure tree from SelectHierarchy_Favoriten. Its nodes are
        ''' identified by strukturnr rather than dokumentartnr. Errors are swallowed instead of
        ''' shown.
        ''' </summary>
        Sub Load_FavoritenStruktur(ByVal otv As TreeView, ByVal searchstring As String, ByVal Favoriten As Boolean, Optional ByVal IconOffset As Integer = 0)
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            Dim currparent As Long = 0
            Dim mycollection As Collection = Nothing
            mycollection = New Collection
            otv.Nodes.Clear()
            dokdata.cpMainConnectionProvider = conn
            datatable = dokdata.SelectHierarchy_Favoriten()
            Dim tmpint As Long
            For i = 0 To datatable.Rows.Count - 1
                ' The first four characters of Parentid decide the top level: a value starting
                ' with "FS_0" is a root.
                If Microsoft.VisualBasic.Left(datatable.Rows(i)!Parentid, 4) = "FS_0" Then
                    mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                    ' Tags and collection keys here use strukturnr, so child rows must give a
                    ' strukturnr as their ParentID.
                    mynode.Tag = datatable.Rows(i)!strukturnr
                    mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                    mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                    Try
                        ' A duplicate strukturnr is ignored silently. The node stays in the tree
                        ' but cannot be found as a parent.
                        collection.Add(mynode, datatable.Rows(i)!Strukturnr)
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        ' If the parent is missing, the lookup throws and the empty Catch drops
                        ' this row. Every row beneath it then fails the same way.
                        pnode = collection(CStr(datatable.Rows(i)!ParentID))
                        mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))
                        mynode.Tag = CStr(datatable.Rows(i)!strukturnr)

                        ' Child icons above index 1 are shifted by IconOffset, as in the other
                        ' favourites loaders.
                        If datatable.Rows(i)!ImageIndex > 1 Then
                            mynode.ImageIndex = datatable.Rows(i)!ImageIndex + IconOffset
                            mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen + IconOffset
                        Else
                            mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                            mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                        End If
                        collection.Add(mynode, datatable.Rows(i)!strukturnr)
                    Catch ex As Exception
                    End Try
                End If
            Next
        End Sub

#End Region

        ''' <summary>
        ''' Returns the whole document-type hierarchy from sp_dokumentart_hierarchie for Sprache and
        ''' MandantNr. LoadTreeMenu uses it when Root is 0.
        ''' </summary>
        Function SelectHierarchy() As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_dokumentart_hierarchie]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("Dokumentart")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                ' This wrapper's message does not include the inner message. The detail is only
                ' available through InnerException.
                Throw New Exception("clsSysadminfunktion::SelectAll::Error occured.", ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Returns the document-type subtree below Root from sp_get_dokart_tree. LoadTreeMenu calls
        ''' it for any Root other than 0.
        ''' </summary>
        Function SelectHierarchy_By_Root(ByVal Root As Integer) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_get_dokart_tree]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("TMPTable")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                ' The root id is sent as a 32-bit @iRoot, and the procedure decides which rows
                ' form the subtree.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iRoot", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Root))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("clsSysadminfunktion::SelectAll::Error occured." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Same shape as SelectHierarchy_By_Root, but it reads sp_get_dokart_tree_parametrisierung,
        ''' so the rows come from that procedure.
        ''' </summary>
        Function SelectHierarchy_Parametrisierung_By_Root(ByVal Root As Integer) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_get_dokart_tree_parametrisierung]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("TMPTable")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iRoot", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Root))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("clsSysadminfunktion::SelectAll::Error occured." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Returns the host document structure for one partner from
        ''' sp_partner_hostdokument_struktur_select. LoadHostTree builds its tree from the result.
        ''' </summary>
        Function SelectHierarchy_by_Partner(ByVal nrpar00 As String) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_partner_hostdokument_struktur_select]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("TMPTable")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                ' The partner number is sent as text, VarChar 11, unlike the integer nrpar00
                ' parameters of the other queries.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.VarChar, 11, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, nrpar00))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("clsSysadminfunktion::SelectAll::Error occured." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Same parameter pattern as SelectDokumentvorlagen, but against
        ''' sp_struktur_neue_dokumente. Load_Neue_Dokumente caches its unfiltered result in
        ''' Vorlagendata.
        ''' </summary>
        Function SelectNeueDokumente(ByVal searchstring As String, ByVal favoriten As Boolean, ByVal filter As Integer) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_struktur_neue_dokumente]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("TMPTable")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@searchstring", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, searchstring))
                ' With favourites the type filter is dropped and 0 is sent. Without favourites,
                ' filter goes to @type unchanged.
                If favoriten = True Then
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@favoriten", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 1))
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@type", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                Else
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@favoriten", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@type", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, filter))
                End If
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("select_neue_dokumentstruktur::Error occured." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Returns the favourites tree for the given employee from sp_favoriten_tree. Only the
        ''' employee number and the error code are passed; no language or client.
        ''' </summary>
        Function SelectFavoritentree(ByVal Mitarbeiternr As Long) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_favoriten_tree]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("TMPTable")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                ' The Long argument is sent as a 32-bit Int parameter.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Mitarbeiternr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("select_neue_dokumentstruktur::Error occured." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Returns the hit list hierarchy of one partner from sp_trefferliste_select, together with
        ''' Sprache and MandantNr. LoadTreeMenu_KD turns it into a tree.
        ''' </summary>
        Function SelectHierarchy_KD(ByVal nrpar00 As Long) As DataTable
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_trefferliste_select]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            Dim tmpDataTable As DataTable = New DataTable("Dokumentart")
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, nrpar00))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))

                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    Throw New Exception("Stored Procedure 'pr_sysadminfunktion_SelectAll' reported the ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                Return tmpDataTable

            Catch ex As Exception
                Throw New Exception("clsdokumentart:select_hierarchy_kd." + ex.Message, ex)
            Finally
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
            End Try

        End Function
        ''' <summary>
        ''' Loads the profile hit list from sp_trefferliste_getdata_new. Unlike the other queries,
        ''' it reports a nonzero error code or an exception only by message box and does not throw.
        ''' When SelectPartner is True it also updates the paging state and sets the hasmessage
        ''' flag, which is held outside this method. LoadTreeMenu_Profil is its caller here.
        ''' </summary>
        Function Select_Hierarchy_Profil(ByVal Profilnr As Long, ByVal nrpar00 As Long, ByVal partnerlist As Integer, ByVal vollstaendig As Integer, ByVal PartnerEingegeben As Boolean, ByVal hosttag As Integer) As DataTable
            ' The start entry pairs with the end entry in Finally, so every exit, including an
            ' exception, logs both.
            PerfMon.insert_entry("'------ Start Select Hierarchy_Profil")
            Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
            cmdToExecute.CommandText = "dbo.[sp_trefferliste_getdata_new]"
            cmdToExecute.CommandType = CommandType.StoredProcedure

            ' An unnamed table, filled with whatever columns the procedure returns.
            ' LoadTreeMenu_Profil reads them by name.
            Dim tmpDataTable As New DataTable
            Dim tmpDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmdToExecute)

            cmdToExecute.Connection = Me.m_scoMainConnection

            Try
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Profilnr))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@inrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, nrpar00))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@isprache", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Sprache))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@imandant", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))

                ' @doklist, @partnerlist and @doklistpartnernr are sent as the fixed values 0, 1
                ' and 0. hosttag goes out as @doklistdokumentartnr, and LoadTreeMenu_Profil passes
                ' 998 for it on a "HOST " node.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@doklist", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@partnerlist", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 1))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@doklistdokumentartnr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, hosttag))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@doklistpartnernr", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@vollstaendig", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, vollstaendig))
                ' The Boolean is turned into 1 or 0 for an Int parameter.
                If PartnerEingegeben = True Then
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@partnereingegeben", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 1))
                Else
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@partnereingegeben", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                End If

                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@iErrorCode", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.m_iErrorCode))
                ' @ihasmessage is an output flag and is evaluated after Fill together with the
                ' error code.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@ihasmessage", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
                ' The current paging bounds go in as plain inputs. The results of this call may
                ' replace them further down.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@firstentry", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, FirstEntry))
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@lastentry", SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, LastEntry))
                ' Only PageDirection is InputOutput, so the procedure can return a direction that
                ' differs from the one sent.
                cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@pagedirection", SqlDbType.Int, 4, ParameterDirection.InputOutput, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, PageDirection))
                ' VB treats Nothing as equal to "", so an unset SearchString also takes the else
                ' branch and sends an empty string. The same holds for Geschaeftsfall below.
                If SearchString <> "" Then
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@searchstring", SqlDbType.VarChar, 25, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, SearchString))
                Else
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@searchstring", SqlDbType.VarChar, 25, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, ""))
                End If

                If Geschaeftsfall <> "" Then
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@fanummer3", SqlDbType.VarChar, 128, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Geschaeftsfall))
                Else
                    cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@fanummer3", SqlDbType.VarChar, 128, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, ""))

                End If
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Open()
                Else
                    If (Me.m_cpMainConnectionProvider.bIsTransactionPending = True) Then
                        cmdToExecute.Transaction = Me.m_cpMainConnectionProvider.stCurrentTransaction
                    End If
                End If

                ' Fill also completes the output parameters, so the flag and the code can only be
                ' read after this line.
                tmpDataAdapter.Fill(tmpDataTable)

                Me.m_iErrorCode = New SqlTypes.SqlInt32(CType(cmdToExecute.Parameters("@iErrorCode").Value, SqlTypes.SqlInt32))

                ' hasmessage becomes 1 only when the procedure reports 1 and hosttag is 0. It
                ' becomes 0 whenever the procedure reports anything else. Example: flag 1 with
                ' hosttag 998 leaves hasmessage as it was.
                If (cmdToExecute.Parameters("@ihasmessage").Value = 1) Then
                    If hosttag = 0 Then
                        hasmessage = 1
                    End If
                Else
                    hasmessage = 0
                End If
                ' A nonzero code is only shown, and the filled table is still returned to the
                ' caller.
                If (Not Me.m_iErrorCode.Equals(New SqlTypes.SqlInt32(0))) Then
                    MsgBox("sp_trefferliste_getdata:ErrorCode: " + Me.m_iErrorCode.ToString)
                End If

                ' The new bounds are the person_nrpar00 values of the first and last returned
                ' rows. On an empty table Rows(0) throws, and the Catch sets both bounds to 0.
                ' PageDirection is read only after both rows succeed, so after a failure it keeps
                ' its previous value.
                If SelectPartner = True Then
                    Try
                        FirstEntry = tmpDataTable.Rows(0)("person_nrpar00")
                        LastEntry = tmpDataTable.Rows(tmpDataTable.Rows.Count - 1)("person_nrpar00")
                        PageDirection = CInt(cmdToExecute.Parameters("@PageDirection").Value)
                    Catch ex As Exception
                        FirstEntry = 0
                        LastEntry = 0
                    End Try
                End If
                Return tmpDataTable

            Catch ex As Exception
                ' Any failure in the query is shown in a message box. This path has no Return, so
                ' the function returns Nothing, which LoadTreeMenu_Profil treats like an empty
                ' result. The inner Try keeps a failing message box from escaping the method.
                Try
                    MsgBox(ex.Message)
                Catch
                End Try
            Finally
                ' The same cleanup as in the other queries: only a connection this object created
                ' is closed.
                If (Me.m_bMainConnectionIsCreatedLocal = True) Then
                    Me.m_scoMainConnection.Close()
                End If
                cmdToExecute.Dispose()
                tmpDataAdapter.Dispose()
                PerfMon.insert_entry("'------ Ende Select Hierarchy_Profil")
            End Try

        End Function
        ''' <summary>
        ''' Builds the document-type tree for a client: the whole hierarchy when Root is 0,
        ''' otherwise the subtree below Root. Parents must come before their children in the rows.
        ''' </summary>
        Sub LoadTreeMenu(ByVal otv As TreeView, ByVal Root As Integer)
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            Dim mycollection As Collection = Nothing

            mycollection = New Collection
            otv.Nodes.Clear()

            ' The query runs on a new instance that has been given the provider from conn.
            dokdata.cpMainConnectionProvider = conn
            If Root = 0 Then
                datatable = dokdata.SelectHierarchy
            Else
                datatable = dokdata.SelectHierarchy_By_Root(Root)
            End If

            For i = 0 To datatable.Rows.Count - 1
                ' Here ParentID is compared with the number 0, so top-level rows carry a numeric
                ' parent id, unlike the "DA_0" rows of the template trees.
                If datatable.Rows(i)("ParentID") = 0 Then

                    mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                    mynode.Tag = datatable.Rows(i)!dokumentartnr
                    mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                    mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                    Try
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try

                Else

                    Try
                        ' The parent is looked up by the text form of ParentID. A missing parent
                        ' throws and is reported, and the rest of the rows still load.
                        pnode = collection(CStr(datatable.Rows(i)!ParentID))
                        mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))

                        mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)
                        mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                        mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                        ' Registering the node under its dokumentartnr lets later rows find it. A
                        ' duplicate dokumentartnr is reported instead of added.
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            Next
        End Sub
        ''' <summary>
        ''' Builds the host document tree of one partner from SelectHierarchy_by_Partner. It uses
        ''' the same parent-before-child row walk as LoadTreeMenu.
        ''' </summary>
        Sub LoadHostTree(ByVal otv As TreeView, ByVal nrpar00 As String)
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            Dim mycollection As Collection = Nothing

            mycollection = New Collection
            otv.Nodes.Clear()

            dokdata.cpMainConnectionProvider = conn

            datatable = dokdata.SelectHierarchy_by_Partner(nrpar00)

            For i = 0 To datatable.Rows.Count - 1
                ' Rows with ParentID 0 are the roots of the host tree.
                If datatable.Rows(i)("ParentID") = 0 Then
                    mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                    mynode.Tag = datatable.Rows(i)!dokumentartnr
                    mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                    mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                    Try
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                Else
                    Try
                        ' Children find their parent by the text form of ParentID among the nodes
                        ' registered so far.
                        pnode = collection(CStr(datatable.Rows(i)!ParentID))
                        mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))

                        mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)
                        mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                        mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            Next
        End Sub
        ''' <summary>
        ''' Adds to dt every ancestor of one row of the cache in Vorlagendata that dt does not yet
        ''' hold. It climbs from the row's parent up to the top. The climb stops at ParentID "DA_0"
        ''' or at a parent id with no matching row, in which case it stops quietly. The "DA_0" level
        ''' itself is never imported. If the row's own parent is "DA_0", nothing is added.
        ''' </summary>
        Function read_to_root(ByVal drv As DataRowView, ByVal dt As DataTable)
            Dim i As Integer
            Dim dv As DataView
            Dim parentid As String
            ' Columns are read by position, so the procedure behind Vorlagendata must keep this
            ' column order.
            parentid = drv(4)

            'strParentID at 4
            'dokumentartnr at 0
            Do Until parentid = "DA_0"

                ' Finds the rows whose dokumentartnr is the current parent id; Trim removes
                ' padding around the id. Example: a hit with parent P1 finds P1's row, imports it
                ' and continues with P1's parent, until "DA_0" is reached.
                dv = New DataView(Vorlagendata, "dokumentartnr= '" + Trim(parentid) + "'", "Parentid, sort", DataViewRowState.CurrentRows)
                ' An unknown parent id ends the climb without raising an error.
                If dv.Count = 0 Then
                    dv.Dispose()
                    Exit Do
                End If
                Dim dv2 As DataView
                For Each drv_inner As DataRowView In dv
                    ' The view counts rows of dt that already carry this dokumentartnr. When
                    ' several hits share a category, its row is imported only for the first of
                    ' them.
                    dv2 = New DataView(dt, "dokumentartnr='" + Trim(drv_inner(0)) + "'", "", DataViewRowState.CurrentRows)
                    i = 0
                    For Each drv2 As DataRowView In dv2
                        i = i + 1
                    Next
                    dv2.Dispose()

                    ' Importing only when the count is 0 keeps each ancestor unique in dt, and the
                    ' tree loop needs that uniqueness because its collection keys must be unique.
                    If i = 0 Then
                        'Eintrag aus drv_inner übertragen

                        dt.ImportRow(drv_inner.Row)

                    End If
                    ' The next pass looks up this ancestor's own parent.
                    parentid = drv_inner(4)

                    dv.Dispose()
                Next
            Loop
        End Function
        ''' <summary>
        ''' The same climb as read_to_root, but over Vorlagendata_Vollstaendig, for the tree of
        ''' Load_Neue_Dokumente_Vollstaendig.
        ''' </summary>
        Function read_to_root_edex(ByVal drv As DataRowView, ByVal dt As DataTable)
            Dim i As Integer
            Dim dv As DataView
            Dim parentid As String
            parentid = drv(4)

            'strParentID at 4
            'dokumentartnr at 0
            Do Until parentid = "DA_0"

                ' Ancestors come from the full template cache. A parent id missing there ends the
                ' climb quietly.
                dv = New DataView(Vorlagendata_Vollstaendig, "dokumentartnr= '" + Trim(parentid) + "'", "Parentid, sort", DataViewRowState.CurrentRows)
                If dv.Count = 0 Then
                    dv.Dispose()
                    Exit Do
                End If
                Dim dv2 As DataView
                For Each drv_inner As DataRowView In dv
                    ' Skips ancestors that Table1 already holds, so shared categories appear only
                    ' once.
                    dv2 = New DataView(dt, "dokumentartnr='" + Trim(drv_inner(0)) + "'", "", DataViewRowState.CurrentRows)
                    i = 0
                    For Each drv2 As DataRowView In dv2
                        i = i + 1
                    Next
                    dv2.Dispose()

                    If i = 0 Then
                        'Eintrag aus drv_inner übertragen

                        dt.ImportRow(drv_inner.Row)

                    End If
                    ' Moves up one level to this ancestor's parent.
                    parentid = drv_inner(4)

                    dv.Dispose()
                Next
            Loop
        End Function
        ' Escapes a word for use inside a like pattern of a row filter.
        Private Function EscapeLikeWord(ByVal word As String) As String
            ' In a DataColumn expression, * and % are LIKE wildcards and brackets escape a single
            ' character. Each of [, ], * and % is therefore wrapped in brackets so it matches
            ' literally. A single quote is doubled because the pattern sits inside a quoted
            ' literal. Example: 50% [A]'s becomes 50[%] [[]A[]]''s.
            Dim sb As New System.Text.StringBuilder
            ' An empty word gives an empty result, so its pattern becomes '%%' and matches any
            ' non-null value.
            For Each c As Char In word
                If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                    sb.Append("[").Append(c).Append("]")
                ElseIf c = "'"c Then
                    sb.Append("''")
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function
        ''' <summary>
        ''' Fills otv with new-document entries from SelectNeueDokumente and keeps the unfiltered
        ''' result in Vorlagendata. Search hits are completed with their ancestors through
        ''' read_to_root. The query, the filter and the tree steps are otherwise the same as in
        ''' Load_Neue_Dokumente_Vollstaendig.
        ''' </summary>
        Sub Load_Neue_Dokumente(ByVal otv As TreeView, ByVal searchstring As String, ByVal Favoriten As Boolean, ByVal filter As Integer)
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            ' Remembers the category node last created for a document row, so rows of one category
            ' share a node. The string starts as "1".
            Dim aktdok_oid As String = 1
            Dim mycollection As Collection = Nothing
            mycollection = New Collection
            otv.Nodes.Clear()

            Dim aktdok As String
            ' Queries the database when Vorlagendata is empty, when Refresh is set, or when filter
            ' is not 0. Only a result with filter 0 replaces the cache.
            If Vorlagendata.Rows.Count = 0 Or Refresh = True Or filter <> 0 Then
                dokdata.cpMainConnectionProvider = conn
                datatable = dokdata.SelectNeueDokumente(searchstring, Favoriten, filter)
                If filter = 0 Then
                    Vorlagendata = datatable
                End If

            Else
                If searchstring = "" Then
                    ' With no search text, the cached table itself is used without copying.
                    datatable = Vorlagendata
                Else
                    Dim tmpfilter As String = ""
                    If InStr(searchstring, " ", CompareMethod.Text) > 0 Then
                        Dim tmpsearchstring = Split(searchstring, " ")
                        Try
                            ' As in the other variant, indexing past the last word throws, and the
                            ' Catch removes the final " AND ". Example: "x y z" gives three LIKE
                            ' conditions joined by two ANDs.
                            For i = 0 To 99
                                If tmpfilter.Length > 0 Then
                                    tmpfilter += " AND "
                                End If
                                tmpfilter += "dt_bezeichnung like '%" + EscapeLikeWord(tmpsearchstring(i)) + "%'"
                            Next
                        Catch ex As Exception
                            tmpfilter = Left(tmpfilter, tmpfilter.Length - 5)
                        End Try
                    Else
                        tmpfilter = "dt_bezeichnung like '%" + EscapeLikeWord(searchstring) + "%'"
                    End If
                    ' Filters the cached rows and sorts the matches by sort, then by
                    ' dt_bezeichnung.
                    Dim dv As DataView = New DataView(Vorlagendata, tmpfilter, "sort,dt_bezeichnung", DataViewRowState.CurrentRows)
                    Dim Table1 As DataTable = New DataTable
                    Dim Table2 As DataTable = New DataTable
                    Table1 = dv.Table.Clone

                    For Each drv_inner As DataRowView In dv
                        ' Each hit goes in first, then read_to_root adds its missing ancestors
                        ' from Vorlagendata.
                        Table1.ImportRow(drv_inner.Row)
                        Try
                            read_to_root(drv_inner, Table1)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    Next

                    dv.Dispose()
                    Table2 = dv.Table.Clone
                    Try
                        ' The ancestors are reordered together with the hits by sort and
                        ' dt_bezeichnung. The tree loop relies on this order to meet parents
                        ' first, and a failure here is ignored.
                        Dim dv2 As DataView = New DataView(Table1, "", "Sort, dt_bezeichnung", DataViewRowState.CurrentRows)
                        For Each drv As DataRowView In dv2
                            Table2.ImportRow(drv.Row)
                        Next
                        datatable = Table2
                    Catch ex As Exception
                    End Try

                End If
            End If

            For i = 0 To datatable.Rows.Count - 1
                ' "DA_0" marks a top-level category, which is added directly to otv.
                If datatable.Rows(i)("ParentID") = "DA_0" Then
                    mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                    mynode.Tag = datatable.Rows(i)!dokumentartnr
                    mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                    mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                    Try
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                Else
                    Try
                        ' A row without dt_bezeichnung is a category only and hangs under its
                        ' ParentID.
                        If datatable.Rows(i)!dt_bezeichnung Is DBNull.Value Then
                            pnode = collection(CStr(datatable.Rows(i)!ParentID))
                            mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))

                            mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)
                            mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                            mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                            collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                        Else
                            ' A document row creates its category node only when the dokumentartnr
                            ' changes from the previous document row. The document then goes under
                            ' that node.
                            If aktdok_oid <> datatable.Rows(i)!dokumentartnr Then
                                pnode = collection(CStr(datatable.Rows(i)!ParentID))
                                mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))
                                mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)
                                mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                                mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                                collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                                aktdok_oid = datatable.Rows(i)!dokumentartnr
                                aktdok = aktdok_oid
                            End If
                            pnode = collection(aktdok)
                            mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!dt_bezeichnung))
                            mynode.Tag = CStr(datatable.Rows(i)!dokumenttypnr)
                            mynode.ImageIndex = datatable.Rows(i)!dokimage
                            mynode.SelectedImageIndex = datatable.Rows(i)!dokimage
                            ' Leaves are keyed by dokumenttypnr in the same collection as the
                            ' categories, so a clash with an existing key is reported for that
                            ' row.
                            collection.Add(mynode, datatable.Rows(i)!dokumenttypnr)
                        End If
                    Catch ex As Exception
                        MsgBox("Dokart:" & datatable.Rows(i)!dokumentartnr & " - " & datatable.Rows(i)!dokumenttypnr & " - " & ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            Next
        End Sub
        ''' <summary>
        ''' Builds the hit list tree of one partner from SelectHierarchy_KD, with numeric ParentID 0
        ''' as the top level and parents expected before their children.
        ''' </summary>
        Sub LoadTreeMenu_KD(ByVal otv As TreeView, ByVal nrpar00 As Long)
            Dim dokdata As New clsMyDokumentart
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, mynode As TreeNode
            Dim collection As New Collection
            Dim mycollection As Collection = Nothing

            mycollection = New Collection
            otv.Nodes.Clear()

            dokdata.cpMainConnectionProvider = conn
            datatable = dokdata.SelectHierarchy_KD(nrpar00)

            For i = 0 To datatable.Rows.Count - 1
                ' ParentID 0 marks a root. Every other row needs its parent already registered
                ' under the text form of its ParentID.
                If datatable.Rows(i)("ParentID") = 0 Then
                    mynode = otv.Nodes.Add(datatable.Rows(i)!bezeichnung)
                    mynode.Tag = datatable.Rows(i)!dokumentartnr
                    mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                    mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                    Try
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                Else
                    Try
                        pnode = collection(CStr(datatable.Rows(i)!ParentID))
                        mynode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))
                        mynode.Tag = CStr(datatable.Rows(i)!dokumentartnr)
                        mynode.ImageIndex = datatable.Rows(i)!ImageIndex
                        mynode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                        collection.Add(mynode, datatable.Rows(i)!dokumentartnr)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            Next
        End Sub
        ''' <summary>
        ''' Shows profile hits in otv in one of three ways, chosen by the selected node and the
        ''' arguments. A node with the text "HOST " gets host documents below mynode. In list mode,
        ''' when partnerlist is 1 with nrpar00 0 or PartnerEingegeben is True, the tree is rebuilt
        ''' as persons with their partners. In every other case one partner's document categories
        ''' are added below mynode. The query runs on this instance through Select_Hierarchy_Profil,
        ''' so SelectPartner and the paging properties apply.
        ''' </summary>
        Sub LoadTreeMenu_Profil(ByVal otv As TreeView, ByVal Profilnr As Long, ByVal nrpar00 As Long, ByVal mynode As TreeNode, ByVal partnerlist As Integer, ByVal vollstaendig As Integer, ByVal PartnerEingegeben As Boolean)

            ' Start marker for the timing log. The matching end entry is written only on the
            ' non-host path.
            PerfMon.insert_entry("'------ Start Load Struktur")
            Dim datatable As DataTable
            Dim i As Integer
            Dim pnode, parentnode As TreeNode
            Dim collection As Collection = Nothing
            ' A fresh collection each call, so key lookups find only nodes added during this call.
            Dim mycollection As New Collection
            ' Only list mode clears the tree. The other modes add nodes below mynode in the
            ' existing tree.
            If (partnerlist = 1 And nrpar00 = 0) Or PartnerEingegeben = True Then
                collection = Nothing
                collection = New Collection
                otv.Nodes.Clear()
            End If

            ' This instance receives the provider from conn, because the query below runs on Me.
            cpMainConnectionProvider = conn
            Dim hosttag As Integer = 0
            Try
                ' The trailing space is part of the compared text. Without a selected node,
                ' SelectedNode is Nothing, the access throws, and hosttag stays 0.
                If (otv.SelectedNode.Text = "HOST ") Then
                    hosttag = 998
                End If
            Catch
                hosttag = 0
            End Try

            ' hosttag 998 asks the procedure for host documents, and the parameters also decide
            ' whether hasmessage can be set.
            datatable = Select_Hierarchy_Profil(Profilnr, nrpar00, partnerlist, vollstaendig, PartnerEingegeben, hosttag)
            Try
                ' An empty result or Nothing from a failed query ends the call. In list mode the
                ' tree has already been cleared at this point.
                If datatable.Rows.Count = 0 Then
                    Exit Sub
                End If
            Catch
                Exit Sub
            End Try
            If hosttag = 998 Then
                pnode = mynode
                If datatable.Rows.Count = 0 Then
                    parentnode = pnode.Nodes.Add("Keine Hostdokumente vorhanden")
                Else
                    pnode = otv.SelectedNode

                    ' Starts at the third row, so the first two returned rows never appear as
                    ' nodes.
                    For i = 2 To datatable.Rows.Count - 1

                        ' Rows with parentid 3 hang directly under mynode. Every other row needs
                        ' its parent added earlier in this call.
                        If datatable.Rows(i)("parentid") = 3 Then
                            pnode = mynode
                        Else
                            ' Str puts a leading space before a positive number, so the key for
                            ' partner 42 and parent 7 is " 42- 7". Tags and keys are built the
                            ' same way, so they always match.
                            pnode = mycollection(Str(nrpar00) & "-" & Str(datatable.Rows(i)("parentid")))
                        End If
                        parentnode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))
                        ' The tag has the same "partner-dokumentartnr" form as the collection key,
                        ' so a selected node identifies both its partner and its document type.
                        parentnode.Tag = (Str(nrpar00) & "-" & Str(datatable.Rows(i)!dokumentartnr))
                        parentnode.ImageIndex = datatable.Rows(i)!ImageIndex
                        parentnode.SelectedImageIndex = datatable.Rows(i)!ImageIndex
                        mycollection.Add(parentnode, Str(nrpar00) & "-" & Str(datatable.Rows(i)!dokumentartnr))
                    Next
                End If
            Else
                ' List mode: one top node per person, with that person's partners below it.
                If (partnerlist = 1 And nrpar00 = 0) Or PartnerEingegeben = True Then
                    Dim aktuellePerson As Integer
                    Try
                        aktuellePerson = 0
                        ' Rows are expected to arrive grouped by Person_nrpar00. A person whose
                        ' rows are not adjacent gets a second top node.
                        For Each tmprow As DataRow In datatable.Rows
                            If 100208326 = tmprow("Person_nrpar00") Then
                                tmprow("Person_nrpar00") = tmprow("Person_nrpar00")
                            End If
                            'ein partner kann mehrfach auf Dokument [M]Pers.Verfüg.aufgelistet sein

                            If aktuellePerson <> tmprow("Person_nrpar00") Then
                                ' A new person starts a new top node. The rows that follow attach
                                ' to it until the number changes.
                                aktuellePerson = tmprow("Person_nrpar00")

                                '2)Auslesen der Person_bezeichnung in obersten Knoten eintragen
                                '3)Symbol in oberen Knoten eintragen
                                parentnode = otv.Nodes.Add(tmprow("Person"))

                                ' The top node's Tag holds the person number, so a selection can
                                ' be traced back to the person.
                                parentnode.Tag = tmprow("person_nrpar00")
                                parentnode.ImageIndex = tmprow("Person_imageindex")
                                parentnode.SelectedImageIndex = tmprow("Person_imageindexopen")
                                ' A row flagged as saldiert is shown greyed with icon 66 instead
                                ' of its own icons.
                                If tmprow("Person_saldiert") = True Then
                                    parentnode.BackColor = System.Drawing.Color.LightGray
                                    parentnode.ImageIndex = 66
                                    parentnode.SelectedImageIndex = 66

                                End If
                                Try
                                    mycollection.Add(parentnode, Str(datatable.Rows(i)!person_nrpar00))
                                Catch ex As Exception
                                End Try
                            End If

                            'Partnerknoten aufbauen
                            If tmprow("nrpar00") <> tmprow("Person_nrpar00") Then
                                ' A partner other than the person gets a child node with a single
                                ' empty child, so the tree shows an expand marker although no
                                ' documents are loaded here.
                                pnode = parentnode.Nodes.Add(tmprow("Partner"))
                                pnode.Tag = tmprow("nrpar00")
                                pnode.ImageIndex = tmprow("imageindexopen")
                                pnode.SelectedImageIndex = tmprow("imageindexopen")
                                ' A saldiert partner is greyed with icon 66, like a saldiert
                                ' person.
                                If tmprow("saldiert") = True Then
                                    pnode.ImageIndex = 66
                                    pnode.SelectedImageIndex = 66
                                    pnode.BackColor = System.Drawing.Color.LightGray
                                End If
                                ' The empty child only makes the node expandable; the node starts
                                ' collapsed.
                                pnode.Nodes.Add("")
                                pnode.Collapse()
                                Try
                                    mycollection.Add(parentnode, Str(datatable.Rows(i)!nrpar00))
                                Catch ex As Exception
                                End Try
                            Else
                                'Leerknoten einfügen
                                If parentnode.Nodes.Count < 1 Then
                                    ' A person row without a separate partner gets one empty
                                    ' placeholder with Tag -1, and only while the person node has
                                    ' no children yet.
                                    pnode = parentnode.Nodes.Add("")
                                    pnode.Tag = -1
                                End If
                            End If
                        Next

                    Catch ex As Exception
                        ' Any failure while building the grouped tree jumps to the flat fallback
                        ' below.
                        GoTo vorhanden
                    End Try
                    ' Exit Sub keeps the fallback from running after a successful build, so it
                    ' runs only through the GoTo.
                    Exit Sub
vorhanden:
                    ' The fallback discards the partly built tree and starts again with an empty
                    ' collection, showing one node per row.
                    otv.Nodes.Clear()
                    mycollection = New Collection
                    For i = 0 To datatable.Rows.Count - 1
                        parentnode = otv.Nodes.Add(datatable.Rows(i)!partner)
                        ' Here the Tag holds the partner number formatted by Str, with its leading
                        ' space, unlike the grouped tree above.
                        parentnode.Tag = Str(datatable.Rows(i)!nrpar00)
                        parentnode.ImageIndex = datatable.Rows(i)!imageindex
                        parentnode.SelectedImageIndex = datatable.Rows(i)!imageindexopen
                        Try
                            ' The saldiert check is wrapped on its own, so a missing or null flag
                            ' only skips the greying.
                            If datatable.Rows(i)!saldiert = True Then
                                parentnode.BackColor = System.Drawing.Color.LightGray
                                parentnode.ImageIndex = 66
                                parentnode.SelectedImageIndex = 66
                            End If
                        Catch
                        End Try

                        Try

                            ' The key is added before the empty child. If the key is a duplicate,
                            ' Add throws, the message is shown, and that node gets no expand
                            ' marker.
                            mycollection.Add(parentnode, Str(datatable.Rows(i)!nrpar00))
                            parentnode = parentnode.Nodes.Add("") 'Leerknoten einfügen
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical)
                        End Try

                    Next
                Else


                    ' Detail mode: one partner's document categories are added below mynode.
                    For i = 0 To datatable.Rows.Count - 1
                        ' Rows with parentid 0 or 1 are skipped. Rows with 2 hang under mynode,
                        ' higher values under an earlier row of this call.
                        If datatable.Rows(i)("ParentID") <> 0 Then
                            Try
                                If datatable.Rows(i)("parentid") > 1 Then
                                    If datatable.Rows(i)("parentid") = 2 Then
                                        pnode = mynode
                                    Else
                                        pnode = mycollection(Str(nrpar00) & "-" & Str(datatable.Rows(i)("parentid")))
                                    End If

                                    ' For a person partner each node is inserted at position 0, so
                                    ' siblings appear in reverse row order. Example: rows A, B, C
                                    ' show as C, B, A. Other partner types keep the row order.
                                    If DivFnkt.PartnerTyp(CStr(nrpar00)) = clsDivFnkt.ENUM_Partnertyp.Person Then
                                        parentnode = pnode.Nodes.Insert(0, CStr(datatable.Rows(i)!bezeichnung))
                                    Else
                                        parentnode = pnode.Nodes.Add(CStr(datatable.Rows(i)!bezeichnung))

                                    End If
                                    ' Tag and key use the Str form, for example " 42- 7", so later
                                    ' rows can find this node as their parent.
                                    parentnode.Tag = (Str(nrpar00) & "-" & Str(datatable.Rows(i)!dokumentartnr))
                                    parentnode.ImageIndex = datatable.Rows(i)!ImageIndex
                                    parentnode.SelectedImageIndex = datatable.Rows(i)!ImageIndexOpen
                                    mycollection.Add(parentnode, Str(nrpar00) & "-" & Str(datatable.Rows(i)!dokumentartnr))
                                End If
                            Catch ex As Exception
                                MsgBox(ex.Message, MsgBoxStyle.Critical)
                            End Try
                        End If

                    Next
                End If

                ' End marker for the timing log, written on both non-host paths. The host path and
                ' the early exits write no end entry.
                PerfMon.insert_entry("'------ Ende Load Struktur")
            End If
        End Sub

    End Class
End Namespace
