''' <summary>
''' Edits one fixed parameter row, key 1, holding texts and a document type, and maintains a second
''' list of functions taken from a list of function groups. On load the combo box is filled before
''' the row is read, so that the stored document type can select an entry, and DataSet1 is filled
''' before the function list is loaded. Toolbar Save writes the text boxes and combo value back.
''' Double-click or menu actions insert or delete one function through stored procedures and then
''' reload FnktList. MouseDown handlers move the grid's current row under the cursor so those
''' actions read the clicked row's first column.
''' </summary>
Public Class frmBLParameter
    Inherits System.Windows.Forms.Form

    Private WithEvents mcbdoktyp As MultiComboBox

    ''' <summary>
    ''' Keep this order: SelectedValue only matches once the combo holds rows, and
    ''' Kube_Funktionen_Laden reads column titles from DataSet1, which Funktionen_Laden fills.
    ''' </summary>
    Private Sub frmBLParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill_Doktyp()
        Get_Parameterdata()
        Funktionen_Laden()
        Kube_Funktionen_Laden()

    End Sub

    Private Sub ToolBar1_ButtonClick( _
      ByVal sender As Object, _
      ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
      Handles ToolBar1.ButtonClick

        ' Buttons are identified by their position in the Buttons collection, so reordering
        ' toolbar buttons changes which action runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 'Button Close
                Me.Close()
            Case 1 'Button Save
                Save_Parameterdata()
        End Select

    End Sub

    ''' <summary>
    ''' Loads the row with key 1 and copies its columns into the controls; each column must be
    ''' non-null, since .Value on a null SqlString or SqlInt32 throws.
    ''' </summary>
    Private Sub Get_Parameterdata()
        Dim BLParameterclsObj As New edokadb.clsEdex_bl_parameter
        BLParameterclsObj.cpMainConnectionProvider = conn

        BLParameterclsObj.iBlvparamnr = New System.Data.SqlTypes.SqlInt32(1)
        BLParameterclsObj.SelectOne()

        ' Texte Grundlagen
        Me.txtGrundlage1.Text = BLParameterclsObj.sTxtGrundlage1.Value
        Me.txtGrundlage2.Text = BLParameterclsObj.sTxtGrundlage2.Value
        Me.txtGrundlage3.Text = BLParameterclsObj.sTxtGrundlage3.Value
        Me.txtGrundlage4.Text = BLParameterclsObj.sTxtGrundlage4.Value

        ' Texte Aushändigungsart
        Me.txtArt1.Text = BLParameterclsObj.sTxtArt1.Value
        Me.txtArt2.Text = BLParameterclsObj.sTxtArt2.Value

        ' Texte Aushändigungsform
        Me.txtForm1.Text = BLParameterclsObj.sTxtForm1.Value
        Me.txtForm2.Text = BLParameterclsObj.sTxtForm2.Value

        ' Texte Beilage
        Me.txtBeilagen1.Text = BLParameterclsObj.sTxtbeilage1.Value
        Me.txtBeilagen2.Text = BLParameterclsObj.sTxtbeilage2.Value

        ' Texte Quittung
        Me.txtQuittung1.Text = BLParameterclsObj.sTxtQuittung1.Value
        Me.txtQuittung2.Text = BLParameterclsObj.sTxtQuittung2.Value

        ' Dokumentenstyp
        Dim NewSelectedIndex As Integer = BLParameterclsObj.iBlvdokumenttypnr.Value
        Me.mcbdoktyp.SelectedValue = NewSelectedIndex

        BLParameterclsObj.Dispose()
    End Sub

    ''' <summary>
    ''' SelectOne loads the same key-1 row first, so the properties not assigned below still carry
    ''' the loaded values when Update runs.
    ''' </summary>
    Private Sub Save_Parameterdata()
        Dim BLParameterclsObj As New edokadb.clsEdex_bl_parameter
        BLParameterclsObj.cpMainConnectionProvider = conn

        BLParameterclsObj.iBlvparamnr = New System.Data.SqlTypes.SqlInt32(1)
        BLParameterclsObj.SelectOne()

        ' Texte 
        BLParameterclsObj.sTxtGrundlage1 = New System.Data.SqlTypes.SqlString(Me.txtGrundlage1.Text)
        BLParameterclsObj.sTxtGrundlage2 = New System.Data.SqlTypes.SqlString(Me.txtGrundlage2.Text)
        BLParameterclsObj.sTxtGrundlage3 = New System.Data.SqlTypes.SqlString(Me.txtGrundlage3.Text)
        BLParameterclsObj.sTxtGrundlage4 = New System.Data.SqlTypes.SqlString(Me.txtGrundlage4.Text)

        ' Texte 
        BLParameterclsObj.sTxtArt1 = New System.Data.SqlTypes.SqlString(Me.txtArt1.Text)
        BLParameterclsObj.sTxtArt2 = New System.Data.SqlTypes.SqlString(Me.txtArt2.Text)

        BLParameterclsObj.sTxtForm1 = New System.Data.SqlTypes.SqlString(Me.txtForm1.Text)
        BLParameterclsObj.sTxtForm2 = New System.Data.SqlTypes.SqlString(Me.txtForm2.Text)

        BLParameterclsObj.sTxtbeilage1 = New System.Data.SqlTypes.SqlString(Me.txtBeilagen1.Text)
        BLParameterclsObj.sTxtbeilage2 = New System.Data.SqlTypes.SqlString(Me.txtBeilagen2.Text)

        BLParameterclsObj.sTxtQuittung1 = New System.Data.SqlTypes.SqlString(Me.txtQuittung1.Text)
        BLParameterclsObj.sTxtQuittung2 = New System.Data.SqlTypes.SqlString(Me.txtQuittung2.Text)

        ' Every save stamps the local clock time and the current employee number; CInt throws if
        ' MitarbeiterNr cannot be converted.
        BLParameterclsObj.daMutiert_am = New System.Data.SqlTypes.SqlDateTime(Now)
        BLParameterclsObj.iMutierer = New System.Data.SqlTypes.SqlInt32(CInt(MitarbeiterNr))

        ' Dokumenttyp
        BLParameterclsObj.iBlvdokumenttypnr = New System.Data.SqlTypes.SqlInt32(CInt(mcbdoktyp.SelectedValue))


        ' The connection is held open only around the Update call.
        conn.OpenConnection()
        BLParameterclsObj.Update()
        conn.CloseConnection(True)
        BLParameterclsObj.Dispose()
    End Sub

    Private Sub fill_Doktyp()
        ' Wraps cbDokumenttyp; the rows show "Bezeichnung" and use "Dokumenttypnr" as the value
        ' that Get_Parameterdata and Save_Parameterdata read and write.
        mcbdoktyp = New MultiComboBox(cbDokumenttyp)
        mcbdoktyp.CheckNullValue = True
        mcbdoktyp.NullValueMessage = MyTxt.gettext(18)
        mcbdoktyp.DisplayColumnName = "Bezeichnung"
        mcbdoktyp.ValueColumnName = "Dokumenttypnr"
        mcbdoktyp.Fill_Data(Get_Dokumenttyp, False)
    End Sub

    ''' <summary>
    ''' Runs the document type procedure for the current MandantNr; on an error it shows a message
    ''' box and the function ends without a Return, so the caller receives Nothing.
    ''' </summary>
    Private Function Get_Dokumenttyp() As DataTable
        Dim cmd As New SqlClient.SqlCommand()
        cmd.CommandText = "dbo.sp_edex_bl_get_dokumenttyp"
        cmd.CommandType = CommandType.StoredProcedure

        ' The DataTable to be filled
        Dim dt As New DataTable
        Dim dap As New SqlClient.SqlDataAdapter(cmd)
        Try
            ' assign Connection to the Command object
            cmd.Connection = conn.scoDBConnection
            ' Int parameter, size 4, precision 10, scale 0, nullable, carrying MandantNr.
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mandantnr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, MandantNr))
            ' execute the command
            dap.Fill(dt)
            ' Return the DataTable
            Return dt
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.Critical)
        Finally
            cmd.Dispose()
            dap.Dispose()
            dt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Fills DataSet1 through the form's SqlDataAdapter1 and binds DomainList to its
    ''' "funktionsgruppe" table; it runs once at load.
    ''' </summary>
    Private Sub Funktionen_Laden()
        Dim myDB_Connection As New ElneVex.EDOKA.DB_Connection

        SqlConnection1.ConnectionString = sConnectionString

        ' Clearing first keeps a single @mandantnr parameter if this method ever runs again.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        SqlDataAdapter1.Fill(DataSet1)


        DomainList.DataSource = DataSet1
        DomainList.DataMember = "funktionsgruppe"

        DivFnkt.SpaltenTitel_Aktualisieren(DomainList, DataSet1.Tables(0), "funktionsgruppe")

    End Sub

    Private Sub Kube_Funktionen_Laden()

        ' Dropping the old binding before attaching the freshly loaded table lets the grid rebind
        ' cleanly after each insert or delete.
        FnktList.DataSource = Nothing
        FnktList.DataMember = Nothing

        Dim TabelleFunkt As DataTable
        TabelleFunkt = KubeFunktionen_Laden()

        FnktList.DataSource = TabelleFunkt
        FnktList.DataMember = "edex_bl_kubefnkt"

        ' Column titles come from DataSet1.Tables(0), so Funktionen_Laden must already have filled
        ' DataSet1.
        DivFnkt.SpaltenTitel_Aktualisieren(FnktList, DataSet1.Tables(0), "edex_bl_kubefnkt")

    End Sub

    ''' <summary>
    ''' Unlike Get_Dokumenttyp, this procedure gets no parameters; errors are shown in a message box
    ''' and Nothing is returned.
    ''' </summary>
    Private Function KubeFunktionen_Laden() As DataTable
        ' Create the Command object
        Dim cmd As New SqlClient.SqlCommand()
        cmd.CommandText = "dbo.sp_edex_bl_get_kubefnkt"
        cmd.CommandType = CommandType.StoredProcedure

        ' The DataTable to be filled
        Dim dt As New DataTable
        Dim dap As New SqlClient.SqlDataAdapter(cmd)

        Try
            ' assign Connection to the Command object
            cmd.Connection = conn.scoDBConnection

            ' execute the command
            dap.Fill(dt)
            ' Return the DataTable
            Return dt
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.Critical)
        Finally
            cmd.Dispose()
            dap.Dispose()
            dt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends the employee number and the first column of DomainList's current row to the insert
    ''' procedure; the current row is the one set by DomainList_MouseDown. Callers ignore the
    ''' returned table.
    ''' </summary>
    Private Function Insert_Funktion()
        ' Create the Command object
        Dim cmd As New SqlClient.SqlCommand()
        cmd.CommandText = "dbo.sp_edex_bl_insert_kubefnkt"
        cmd.CommandType = CommandType.StoredProcedure

        ' The DataTable to be filled
        Dim dt As New DataTable
        Dim dap As New SqlClient.SqlDataAdapter(cmd)

        Try
            ' assign Connection to the Command object
            cmd.Connection = conn.scoDBConnection

            ' execute the command
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, MitarbeiterNr))
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@fnkt", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, Me.DomainList.Columns(0).Value))
            dap.Fill(dt)

            ' Return the DataTable
            Return dt
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.Critical)
        Finally
            cmd.Dispose()
            dap.Dispose()
            dt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as Insert_Funktion, but the function number is read from the current row of
    ''' FnktList and passed to the delete procedure.
    ''' </summary>
    Private Function delete_Funktion()
        ' Create the Command object
        Dim cmd As New SqlClient.SqlCommand()
        cmd.CommandText = "dbo.sp_edex_bl_delete_kubefnkt"
        cmd.CommandType = CommandType.StoredProcedure

        ' The DataTable to be filled
        Dim dt As New DataTable
        Dim dap As New SqlClient.SqlDataAdapter(cmd)

        Try
            ' assign Connection to the Command object
            cmd.Connection = conn.scoDBConnection

            ' execute the command
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@mitarbeiternr", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, MitarbeiterNr))
            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@fnkt", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, Me.FnktList.Columns(0).Value))
            dap.Fill(dt)

            ' Return the DataTable
            Return dt
        Catch excError As Exception
            MsgBox(excError.Message, MsgBoxStyle.Critical)
        Finally
            cmd.Dispose()
            dap.Dispose()
            dt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The toolbar Save button, index 1, is enabled only on the first tab; function changes on
    ''' other tabs are written immediately by insert and delete.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        If Me.TabControl1.SelectedIndex = 0 Then
            ToolBar1.Buttons(1).Enabled = True
        Else
            ToolBar1.Buttons(1).Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Double-click and the Add menu follow the same path: insert, then reload the function list so
    ''' it shows the change.
    ''' </summary>
    Private Sub DomainList_doubleclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainList.DoubleClick
        Insert_Funktion()
        Kube_Funktionen_Laden()
    End Sub

    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Insert_Funktion()
        Kube_Funktionen_Laden()
    End Sub

    ''' <summary>
    ''' Delete menu and FnktList double-click both delete the current FnktList row and then reload.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        delete_Funktion()
        Kube_Funktionen_Laden()
    End Sub

    Private Sub FnktList_Doubleclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FnktList.DoubleClick
        delete_Funktion()
        Kube_Funktionen_Laden()
    End Sub

    Private Sub DomainList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DomainList.MouseDown
        ' RowContaining maps the mouse's vertical position to a row, and setting Bookmark makes it
        ' current before a double-click or context menu reads Columns(0).Value.
        Me.DomainList.Bookmark = DomainList.RowContaining(e.Y)
    End Sub

    Private Sub FnktList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FnktList.MouseDown
        ' Same as DomainList_MouseDown, so delete_Funktion acts on the row that was clicked.
        Me.FnktList.Bookmark = FnktList.RowContaining(e.Y)
    End Sub
End Class
