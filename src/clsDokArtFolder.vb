' Builds a folder-and-document hierarchy from the stored procedure sp_dokart_folder and shows it
' in either a standard WinForms TreeView or a DevComponents AdvTree. It also wraps that
' procedure's other functions, chosen by the @fnkt number, for saving folders, linking and
' unlinking documents, listing folders and copying. To build a tree, Load_Treeview or
' Load_TreeviewADV calls Load_Treedata, which refills the shared treedata DataSet. The caller then
' copies the result into a new DataSet with an id-to-Parentid relation and walks down from rows
' whose Parentid is 0 using GetChildRows. External files are stored as binary rows in
' DokumentartFolder_ExternalFile: Save_File_To_DB inserts them, Show_Doc writes one to a temporary
' file and opens it, and Delete_Externes_Dokumnet deactivates one. Most database methods show
' exceptions in a message box and carry on, while the two file methods return False instead.
Imports System.Data.SqlClient
Imports System.IO
Public Class clsDokArtFolder
    ''' <summary>
    ''' Holds the last result of Load_Treedata in a table named "Tree". RecursivelyLoadTreeADV reads
    ''' its column layout while the AdvTree is built, so it must not be refilled between loading and
    ''' building.
    ''' </summary>
    Dim treedata As New DataSet
    ''' <summary>
    ''' Clears the tree, fetches the hierarchy for the given key, type and document kind, and builds
    ''' the nodes. If the fetch failed, treedata has no tables, and the tree is simply left empty.
    ''' </summary>
    Public Sub Load_Treeview(ByRef tree As System.Windows.Forms.TreeView, ByVal Keyvalue As Integer, ByVal typ As Integer, ByVal dokumentartnr As Integer)
        tree.Nodes.Clear()
        Load_Treedata(Keyvalue, typ, dokumentartnr)
        If treedata.Tables.Count > 0 Then
            Dim dv As New DataView
            dv = treedata.Tables(0).DefaultView
            Dim dt As DataTable
            dt = dv.Table
            Dim ds As New DataSet
            ' The table is copied because a DataTable can belong to only one DataSet, and the
            ' original already belongs to treedata.
            ds.Tables.Add(dt.Copy)
            ' The relation name must match the one used by GetChildRows in the recursive loaders.
            ' The relation is added without constraints, so root rows need no parent row.
            If ds.Relations.Contains("SelfRefenceRelation") = False Then
                'setup a relationship between DataRows
                ds.Relations.Add("SelfRefenceRelation", _
              ds.Tables(0).Columns("id"), _
              ds.Tables(0).Columns("Parentid"), False)
            End If
            dt.Dispose()
            dt = Nothing
            ' Only rows whose Parentid is not null and equals 0 become roots. A row whose Parentid
            ' matches no id is never reached, and neither is a row that is only reachable through
            ' a cycle.
            LoadTreeView(ds, tree)
            ds.Dispose()
            ds = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Works like Load_Treeview but targets an AdvTree with columns. The first two columns are
    ''' fixed, and each result column from index 6 onward gets its own header, captioned with that
    ''' column's caption. For example, a result with 8 columns gives 4 headers.
    ''' </summary>
    Public Sub Load_TreeviewADV(ByRef tree As DevComponents.AdvTree.AdvTree, ByVal Keyvalue As Integer, ByVal typ As Integer, ByVal dokumentartnr As Integer)
        tree.Nodes.Clear()
        tree.Columns.Clear()
        Load_Treedata(Keyvalue, typ, dokumentartnr)
        Dim Column1 As New DevComponents.AdvTree.ColumnHeader
        Column1.Text = "Struktur"
        Column1.Width.AutoSize = True
        tree.Columns.Add(Column1)
        Dim Column2 As New DevComponents.AdvTree.ColumnHeader
        Column2.Text = "Dokumentid"
        Column2.Width.AutoSize = True
        tree.Columns.Add(Column2)
        ' Columns 0 to 5 are the fixed ones read by name (id, Parentid, Dokumentid, Bezeichnung,
        ' ImageIndex and so on), so only positions 6 and up are treated as extra display columns.
        If treedata.Tables.Count > 0 AndAlso treedata.Tables(0).Columns.Count > 6 Then
            Dim j As Integer
            For j = 6 To treedata.Tables(0).Columns.Count - 1
                Dim Column As New DevComponents.AdvTree.ColumnHeader
                Column.Text = treedata.Tables(0).Columns(j).Caption
                Column.Width.AutoSize = True
                Column.SortingEnabled = False
                tree.Columns.Add(Column)
            Next
        End If
        If treedata.Tables.Count > 0 Then
            Dim dv As New DataView
            dv = treedata.Tables(0).DefaultView
            Dim dt As DataTable
            dt = dv.Table
            Dim ds As New DataSet
            ' The copy is needed for the same reason as in Load_Treeview: the source table stays
            ' owned by treedata.
            ds.Tables.Add(dt.Copy)

            If ds.Relations.Contains("SelfRefenceRelation") = False Then
                'setup a relationship between DataRows
                ds.Relations.Add("SelfRefenceRelation", _
              ds.Tables(0).Columns("id"), _
              ds.Tables(0).Columns("Parentid"), False)
            End If
            dt.Dispose()
            dt = Nothing
            LoadTreeViewadv(ds, tree)
            ds.Dispose()
            ds = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Adds one top-level AdvTree node per root row and then recurses into its children. Root nodes
    ''' get only their main text, with no Dokumentid or extra-column cells.
    ''' </summary>
    Private Sub LoadTreeViewadv(ByVal oDS As DataSet, _
   ByRef oTreeview As DevComponents.AdvTree.AdvTree)
        Dim oDataRow As DataRow
        Dim oNode As DevComponents.AdvTree.Node
        'get root nodes
        For Each oDataRow In oDS.Tables(0).Rows
            'check for a null value
            If oDataRow.IsNull("Parentid") = False Then
                ' A Parentid of 0 marks a root. Null parents were filtered out just above, because
                ' comparing DBNull to 0 would throw.
                If oDataRow("Parentid") = 0 Then
                    'create a node
                    oNode = New DevComponents.AdvTree.Node
                    'set the text on the node
                    If oDataRow("Dokumentid").ToString <> "" Then
                        ' Combines the trimmed id and name. For example, Dokumentid " A12 " and
                        ' Bezeichnung "Vertrag" give "A12 - Vertrag". An empty Dokumentid leaves
                        ' only the name.
                        oNode.Text = Trim(oDataRow("Dokumentid").ToString) & " - " & Trim(oDataRow("Bezeichnung").ToString)
                    Else
                        oNode.Text = Trim(oDataRow("Bezeichnung").ToString)
                    End If
                    Try
                    Catch
                    End Try
                    ' The tag holds the document id when there is one and the row id otherwise, so
                    ' consumers of Tag receive either kind of key depending on the row.
                    If oDataRow("Dokumentid").ToString <> "" Then
                        oNode.Tag = oDataRow("dokumentid").ToString
                    Else
                        oNode.Tag = oDataRow("id").ToString
                    End If

                    ' An ImageIndex of 0 in the data is replaced by image 65. Any other value is
                    ' used directly as the image index.
                    If oDataRow("ImageIndex") = 0 Then
                        oNode.ImageIndex = 65
                    Else
                        oNode.ImageIndex = oDataRow("ImageIndex")
                    End If
                    oTreeview.Nodes.Add(oNode)
                    'recurse
                    RecursivelyLoadTreeADV(oDataRow, oNode)
                End If
            End If
        Next
        oDS.Dispose()
        oDS = Nothing
    End Sub
    ''' <summary>
    ''' Adds a node for every row that the relation links to this row's id, then recurses, so the
    ''' recursion depth equals the depth of the hierarchy.
    ''' </summary>
    Private Sub RecursivelyLoadTreeADV(ByVal oDataRow As DataRow, ByRef oNode As DevComponents.AdvTree.Node)
        Dim oChildRow As DataRow
        Dim oChildNode As DevComponents.AdvTree.Node
        'get child rows of current datarow
        For Each oChildRow In oDataRow.GetChildRows("SelfRefenceRelation")
            'create new node
            oChildNode = New DevComponents.AdvTree.Node
            'set node text
            If oChildRow("Imageindex") = 0 Then
                oChildNode.Tag = oChildRow("dokumentid").ToString
            Else
                oChildNode.Tag = oChildRow("id").ToString
            End If
            If oChildRow("Imageindex") = 0 Then
                oChildNode.Text = Trim((oChildRow("Bezeichnung").ToString))
            Else
                oChildNode.Text = Trim(oChildRow("Bezeichnung").ToString)
            End If


            ' When ImageIndex is 0, the child node keeps the AdvTree default image rather than 65.
            If oChildRow("ImageIndex") = 0 Then
            Else
                oChildNode.ImageIndex = oChildRow("ImageIndex")
            End If
            'add node
            Dim d As New DevComponents.AdvTree.Cell
            ' The first extra cell lines up with the "Dokumentid" header, and it is filled even
            ' when the tag holds the row id.
            d.Text = oChildRow("dokumentid").ToString
            oChildNode.Cells.Add(d)
            ' The cells are read from the child row by position, so their order matches the
            ' headers that Load_TreeviewADV created from the same treedata columns.
            If treedata.Tables(0).Columns.Count > 6 Then
                Dim j As Integer
                For j = 6 To treedata.Tables(0).Columns.Count - 1
                    Dim Cell As New DevComponents.AdvTree.Cell
                    Cell.Text = oChildRow(j).ToString
                    oChildNode.Cells.Add(Cell)
                Next
            End If
            oNode.Nodes.Add(oChildNode)
            'call recursively
            'recurse
            RecursivelyLoadTreeADV(oChildRow, oChildNode)
        Next
    End Sub


    ''' <summary>
    ''' Runs procedure function typ with the key, the current MitarbeiterNr and dokumentartnr, all
    ''' passed as VarChar. It refills treedata and returns its "Tree" table.
    ''' </summary>
    Public Function Load_Treedata(ByVal keyvalue As Integer, ByVal typ As Integer, ByVal dokumentartnr As Integer) As DataTable
        ' Clearing first ensures that Tables(0) in the callers is always this call's result and
        ' never an older one.
        treedata.Tables.Clear()
        Dim dt As DataTable
        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)
        cmd.Parameters.Add("@param2", SqlDbType.VarChar)
        cmd.Parameters.Add("@param3", SqlDbType.VarChar)
        cmd.Parameters(0).Value = typ
        cmd.Parameters(1).Value = keyvalue
        cmd.Parameters(2).Value = MitarbeiterNr
        cmd.Parameters(3).Value = dokumentartnr
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            da.SelectCommand = cmd
            da.Fill(treedata, "Tree")
            dt = treedata.Tables("Tree")
        Catch ex As Exception
            ' After an error, treedata stays empty, and the callers' Tables.Count checks skip
            ' building the tree.
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' The TreeView counterpart of LoadTreeViewadv. Its root text and tag rules are the same, but
    ''' it also sets SelectedImageIndex so the icon does not change when a node is selected.
    ''' </summary>
    Private Sub LoadTreeView(ByVal oDS As DataSet, _
   ByRef oTreeview As System.Windows.Forms.TreeView)
        Dim oDataRow As DataRow
        Dim oNode As System.Windows.Forms.TreeNode
        'get root nodes
        For Each oDataRow In oDS.Tables(0).Rows
            'check for a null value
            If oDataRow.IsNull("Parentid") = False Then
                If oDataRow("Parentid") = 0 Then
                    'create a node
                    oNode = New System.Windows.Forms.TreeNode
                    'set the text on the node
                    If oDataRow("Dokumentid").ToString <> "" Then
                        oNode.Text = Trim(oDataRow("Dokumentid").ToString) & " - " & Trim(oDataRow("Bezeichnung").ToString)
                    Else
                        oNode.Text = Trim(oDataRow("Bezeichnung").ToString)
                    End If
                    Try
                    Catch
                    End Try
                    If oDataRow("Dokumentid").ToString <> "" Then
                        oNode.Tag = oDataRow("dokumentid").ToString
                    Else
                        oNode.Tag = oDataRow("id").ToString
                    End If

                    ' ImageIndex 0 becomes image 65 for both the normal and the selected state, so
                    ' selecting a node keeps its icon.
                    If oDataRow("ImageIndex") = 0 Then
                        oNode.ImageIndex = 65
                        oNode.SelectedImageIndex = 65
                    Else
                        oNode.ImageIndex = oDataRow("ImageIndex")
                        oNode.SelectedImageIndex = oDataRow("ImageIndex")
                    End If
                    oTreeview.Nodes.Add(oNode)
                    'recurse
                    RecursivelyLoadTree(oDataRow, oNode)
                End If
            End If
        Next
        oDS.Dispose()
        oDS = Nothing
    End Sub
    ''' <summary>
    ''' Recursion for the WinForms tree. Unlike the AdvTree version, it puts the document id into
    ''' the node text instead of into a separate cell.
    ''' </summary>
    Private Sub RecursivelyLoadTree(ByVal oDataRow As DataRow, _
    ByRef oNode As System.Windows.Forms.TreeNode)
        Dim oChildRow As DataRow
        Dim oChildNode As System.Windows.Forms.TreeNode
        'get child rows of current datarow
        For Each oChildRow In oDataRow.GetChildRows("SelfRefenceRelation")
            'create new node
            oChildNode = New System.Windows.Forms.TreeNode
            'set node text
            If oChildRow("Imageindex") = 0 Then
                oChildNode.Tag = oChildRow("dokumentid").ToString
            Else
                oChildNode.Tag = oChildRow("id").ToString
            End If
            ' Children with ImageIndex 0 show "Dokumentid - Bezeichnung", for example "A12 -
            ' Vertrag". Others show only the trimmed name.
            If oChildRow("Imageindex") = 0 Then
                oChildNode.Text = Trim(oChildRow("Dokumentid").ToString) & " - " & Trim((oChildRow("Bezeichnung").ToString))
            Else
                oChildNode.Text = Trim(oChildRow("Bezeichnung").ToString)
            End If

            If oChildRow("ImageIndex") = 0 Then
                oChildNode.ImageIndex = 65
                oChildNode.SelectedImageIndex = 65
            Else
                oChildNode.ImageIndex = oChildRow("ImageIndex")
                oChildNode.SelectedImageIndex = oChildRow("ImageIndex")
            End If

            'add node
            oNode.Nodes.Add(oChildNode)
            'call recursively
            'recurse
            RecursivelyLoadTree(oChildRow, oChildNode)
        Next
    End Sub


    Public Function save(ByVal Partnernr As Integer, ByVal bezeichnung As String, ByVal allgemein As Boolean, ByVal gueltigbis As Date, ByVal dokumentartnr As Integer, ByVal isnew As Boolean, ByVal ordnernr As Integer) As Integer
        Dim ordnernummer As Integer
        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)
        cmd.Parameters.Add("@param2", SqlDbType.VarChar)
        cmd.Parameters.Add("@param3", SqlDbType.VarChar)
        cmd.Parameters.Add("@param4", SqlDbType.VarChar)
        cmd.Parameters.Add("@param5", SqlDbType.VarChar)
        cmd.Parameters.Add("@param6", SqlDbType.VarChar)
        cmd.Parameters.Add("@param7", SqlDbType.VarChar)
        cmd.Parameters.Add("@param8", SqlDbType.VarChar)
        cmd.Parameters.Add("@result", SqlDbType.VarChar, 255)
        cmd.Parameters(0).Value = 3 'create
        cmd.Parameters(1).Value = Partnernr
        cmd.Parameters(2).Value = MitarbeiterNr
        cmd.Parameters(3).Value = bezeichnung
        cmd.Parameters("@result").Direction = ParameterDirection.Output
        ' The flag is inverted when sent: allgemein True is sent as 0, and False is sent as 1.
        If allgemein = True Then
            cmd.Parameters(4).Value = 0
        Else
            cmd.Parameters(4).Value = 1
        End If
        ' The date is sent as text in the current culture's format, so the procedure receives
        ' whatever Date.ToString produces on this machine.
        cmd.Parameters(5).Value = gueltigbis.ToString
        cmd.Parameters(6).Value = dokumentartnr
        ' isnew is sent as 1 or 0 and also decides below whether the output parameter is read.
        If isnew = True Then
            cmd.Parameters(7).Value = 1
        Else
            cmd.Parameters(7).Value = 0
        End If
        cmd.Parameters(8).Value = ordnernr
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            cmd.ExecuteNonQuery()
            If isnew = True Then
                ' @result is a VarChar(255) that is implicitly converted to Integer here. A
                ' non-numeric value would throw, and that exception is caught by the handler
                ' below.
                ordnernummer = cmd.Parameters("@result").Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return ordnernummer
    End Function

    ''' <summary>
    ''' Fetches the data of one folder through procedure function 4. After an error, the function
    ''' ends without reaching Return, so the caller gets Nothing.
    ''' </summary>
    Public Function Get_Data(ByVal Ordnernr As Integer) As DataTable
        Dim dt As New DataTable
        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)

        cmd.Parameters(0).Value = 4
        cmd.Parameters(1).Value = Ordnernr
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            da.SelectCommand = cmd
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Links a document to a folder through procedure function 5, recording the current
    ''' MitarbeiterNr as the user.
    ''' </summary>
    Public Sub Save_Dokument(ByVal Dokumentid As String, ByVal Ordnernr As Integer)

        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)
        cmd.Parameters.Add("@param2", SqlDbType.VarChar)
        cmd.Parameters.Add("@param3", SqlDbType.VarChar)

        cmd.Parameters(0).Value = 5
        cmd.Parameters(1).Value = Dokumentid
        cmd.Parameters(2).Value = MitarbeiterNr
        cmd.Parameters(3).Value = Ordnernr

        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Removes a document from a folder through procedure function 6. Its parameters match
    ''' Save_Dokument, so the two calls are inverses on the same key pair.
    ''' </summary>
    Public Sub Delete_Dokument(ByVal Dokumentid As String, ByVal ordnernr As Integer)

        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)
        cmd.Parameters.Add("@param2", SqlDbType.VarChar)
        cmd.Parameters.Add("@param3", SqlDbType.VarChar)
        cmd.Parameters(0).Value = 6
        cmd.Parameters(1).Value = Dokumentid
        cmd.Parameters(2).Value = MitarbeiterNr
        cmd.Parameters(3).Value = ordnernr
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Deletes a folder entry through procedure function 7, passing the folder number and the
    ''' current MitarbeiterNr.
    ''' </summary>
    Public Sub Delete_Entry(ByVal Ordnernr As Integer)

        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)
        cmd.Parameters.Add("@param2", SqlDbType.VarChar)
        cmd.Parameters.Add("@param3", SqlDbType.VarChar)

        cmd.Parameters(0).Value = 7
        cmd.Parameters(1).Value = Ordnernr
        cmd.Parameters(2).Value = MitarbeiterNr
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' A soft delete: it sets aktiv to 0 and records the user and time. Show_Doc only selects rows
    ''' with aktiv=1, so a deactivated file can no longer be opened.
    ''' </summary>
    Public Sub Delete_Externes_Dokumnet(ByVal Eintragnr As Integer)

        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "update dokumentartfolder_externalfile set aktiv=0, mutierer=@mutierer,mutiert_am=getdate() where eintragnr=@eintragnr"
        cmd.Parameters.AddWithValue("@mutierer", MitarbeiterNr.ToString)
        cmd.Parameters.AddWithValue("@eintragnr", Eintragnr)

        cmd.CommandType = Data.CommandType.Text
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Reads a whole file into memory and inserts it as a new row with the folder, description,
    ''' timestamps, user, bytes and extension. It returns True when the steps complete and False on
    ''' any exception.
    ''' </summary>
    Public Function Save_File_To_DB(ByVal filename As String, ByVal Ordnernr As Integer, ByVal Beschreibung As String) As Boolean
        Try

            Dim cnn As New SqlClient.SqlConnection()
            ' This select provides the table layout. The command builder derives the INSERT from
            ' it, so the DataAdapter can write the new row.
            Dim da As New SqlClient.SqlDataAdapter("select top 1 * from DokumentartFolder_ExternalFile where eintragnr=-2", cnn)
            Dim scb As New SqlClient.SqlCommandBuilder(da)
            Dim ds As New DataSet
            Dim inStream As New System.IO.FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim Data(inStream.Length) As Byte
            Try
                inStream.Read(Data, 0, inStream.Length)
                inStream.Close()
                ' Open client connection
                cnn.ConnectionString = sConnectionString
                cnn.Open()
                'get image
                da.Fill(ds, "tmpdocs")
                ' A row is inserted only when the select returned no rows. Otherwise nothing is
                ' written, but the function still returns True.
                If ds.Tables(0).Rows.Count = 0 Then
                    'insert new
                    'eintragnr, Ordnernr, beschreibung, aktiv, erfasst_am, mutiert_am,erfasser, mutierer, Dokumentdaten, Erweiterung
                    Dim dr As DataRow = ds.Tables(0).NewRow
                    ' Columns are addressed by position. Show_Doc relies on the same layout, with
                    ' column 7 as the file bytes and column 8 as the extension.
                    dr(1) = Ordnernr
                    dr(2) = Beschreibung
                    dr(3) = 1 'aktiv
                    dr(4) = Now 'erfasst
                    dr(5) = Now ' mutiert
                    dr(6) = MitarbeiterNr 'erfasser
                    dr(7) = Data
                    ' The extension includes its leading dot, so "bericht.pdf" stores ".pdf".
                    ' Show_Doc appends this value directly to the temporary file name.
                    dr(8) = Path.GetExtension(filename)

                    ds.Tables(0).Rows.Add(dr)
                    da.Update(ds, "tmpdocs")
                End If
            Catch ex As Exception
                Return False
            Finally
                inStream.Close()
                cnn.Close()
            End Try
            inStream = Nothing
            scb = Nothing
            ds = Nothing
            da = Nothing
            cnn = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads an active file row, writes its bytes to a temporary file and opens that file with the
    ''' associated program. It returns False on any failure, including when no active row exists,
    ''' because Rows(0) then throws.
    ''' </summary>
    Public Function Show_Doc(ByVal Eintrag As Integer)
        Dim per As String
        Dim longThumbLength As Long
        ' The configured temporary folder is joined to a 14-digit timestamp without a separator,
        ' so the folder setting must end with one. The result is names like
        ' "<folder><timestamp>_TEMP.pdf".
        per = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") + "" + Format(Now, "yyyyMMddHHmmss")
        Dim cnn As New SqlClient.SqlConnection()
        Dim da As New SqlClient.SqlDataAdapter("select * from DokumentartFolder_ExternalFile where aktiv=1 and eintragnr=@eintragnr", cnn)
        da.SelectCommand.Parameters.AddWithValue("@eintragnr", Eintrag)


        Dim scb As New SqlClient.SqlCommandBuilder(da)
        Dim ds As New DataSet
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            'get document
            da.Fill(ds, "tmpdocs")
            Dim dr As DataRow = ds.Tables(0).Rows(0)
            Dim imgByteArray As Byte() = dr.Item(7) 'Datenfeld Dokument
            ' UBound gives the highest index of the byte array, and that value is used as the
            ' write count below.
            longThumbLength = UBound(imgByteArray, 1)
            'Erweiterung des Dokumentes ermitteln (Extension)
            per = per + "_TEMP" + dr(8)
            Dim fstream As New FileStream(per, FileMode.OpenOrCreate, FileAccess.Write)
            Try
                fstream.Write(imgByteArray, 0, longThumbLength)
            Finally
                fstream.Close()
            End Try
            fstream = Nothing
            ' The file is handed to the shell only after the stream has been closed, so the
            ' opening program can read the complete file.
            ShellExecute(per)
        Catch ex As Exception
            Return False
        Finally
            cnn.Close()
        End Try
        scb = Nothing
        ds = Nothing
        da = Nothing
        cnn = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Starts the file through the operating system shell, so Windows picks the program associated
    ''' with the extension. It is disposed right away, without waiting for that program to exit.
    ''' </summary>
    Private Function ShellExecute(ByVal File As String) As Boolean
        Dim mProc As New Process
        mProc.StartInfo.FileName = File
        mProc.StartInfo.UseShellExecute = True
        mProc.StartInfo.RedirectStandardOutput = False
        mProc.Start()
        mProc.Dispose()
    End Function
    ''' <summary>
    ''' Lists folders through procedure function 8 for a folder, partner and the current user. As in
    ''' Get_Data, an error leaves the result as Nothing.
    ''' </summary>
    Public Function Get_Folders(ByVal Ordnernr As Integer, ByVal partnernr As Integer) As DataTable
        Dim dt As New DataTable
        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)
        cmd.Parameters.Add("@param2", SqlDbType.VarChar)
        cmd.Parameters.Add("@param3", SqlDbType.VarChar)

        cmd.Parameters(0).Value = 8
        cmd.Parameters(1).Value = Ordnernr
        cmd.Parameters(2).Value = partnernr
        cmd.Parameters(3).Value = MitarbeiterNr
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            da.SelectCommand = cmd
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Copies documents from folder Ordner to Zielorder for a partner through procedure function 9.
    ''' Unlike the other methods, it takes the user number as an argument instead of reading
    ''' MitarbeiterNr.
    ''' </summary>
    Public Sub CopyDoc(ByVal Ordner As String, ByVal partnernr As String, ByVal Zielorder As String, ByVal mitarbeiternr As String)
        Dim cmd As New SqlClient.SqlCommand
        Dim cnn As New SqlClient.SqlConnection
        Dim da As New SqlClient.SqlDataAdapter("", cnn)
        cmd.CommandText = "sp_dokart_folder"
        cmd.Parameters.Add("@fnkt", SqlDbType.VarChar)
        cmd.Parameters.Add("@param1", SqlDbType.VarChar)
        cmd.Parameters.Add("@param2", SqlDbType.VarChar)
        cmd.Parameters.Add("@param3", SqlDbType.VarChar)
        cmd.Parameters.Add("@param4", SqlDbType.VarChar)

        cmd.Parameters(0).Value = 9
        cmd.Parameters(1).Value = Ordner
        cmd.Parameters(2).Value = partnernr
        cmd.Parameters(3).Value = Zielorder
        cmd.Parameters(4).Value = mitarbeiternr

        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = cnn
        Try
            cnn.ConnectionString = sConnectionString
            cnn.Open()
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cnn.Close()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub
End Class
