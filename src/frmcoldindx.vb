' Links rows of the cold_folder table to rows of the cold_indexfeld table through the coldindex
' table, in a three-grid editor. On load the table names are set and LoadData fills the left and
' right grids for the current mandant number. Each row change in either grid offers to save
' pending edits, then reloads the bottom grid for the current row of whichever grid the focus
' option selects. The connect button writes new coldindex rows straight to the database, while
' edits in the bottom grid stay in DataSet3 until saved from the toolbar, the menu or the close
' prompt. DataSet3.HasChanges decides every save prompt.
Imports System.Data.SqlClient
Imports EDOKALib.common
Imports EDOKALib.businessfacade
Imports QUAVARELLib.Errorhandling.v1.clsmessage
Imports QUAVARELLib.Errorhandling.v1.clserror
Imports System.ComponentModel

Public Class frmcoldindx
    Inherits EDOKA.frmRelEditor

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub LoadData()
        Dim con As New EDOKA.DB_Connection
        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection1.Open()
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        UpdateGrpText(5008, 5009, 5010)

    End Sub
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        ' Pending edits are offered for saving before Refresh_TBBottom clears DataSet3; only a No
        ' answer loses them.
        check_changes()
        Refresh_TBBottom()

    End Sub

    ''' <summary>
    ''' Same as the left grid: the bottom query depends on the current row of either grid, so a row
    ''' change on the right also reloads it.
    ''' </summary>
    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        check_changes()
        Refresh_TBBottom()
    End Sub
    Public Sub Refresh_TBBottom()
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If
        Try
            ' Clearing first keeps Fill from adding the new key's rows to the previous ones. If
            ' the fill throws, the error is shown and the grid shows an empty table.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom
        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        TBBottom_Format()
    End Sub
    ''' <summary>
    ''' Runs after any column edit in the bottom grid and stamps the current row with the time and
    ''' the current employee number. This also marks the row as changed, so the stamp is written by
    ''' the next Save_Data.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer
        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(i).DataField = "mutiert_am" Then TBBottom.Columns(i).Value = Now
            If TBBottom.Columns(i).DataField = "mutierer" Then TBBottom.Columns(i).Value = MitarbeiterNr
        Next

    End Sub
    ''' <summary>
    ''' Builds one coldindex record per selected row of the other grid, paired with the current row
    ''' of the focused grid, and inserts each record at once.
    ''' </summary>
    Private Sub Insert_TBBottom()
        Dim ii, iii, irowcountS, irowcontT As Integer
        Dim selectedRows As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim bIsEmptyTable As Boolean
        Dim cldidx As New edokadb.clsColdindex
        Dim mk As New edokadb.clsMyKey_Tabelle

        irowcountS = TBLeft.SelectedRows.Count
        irowcontT = TBRight.SelectedRows.Count
        ' Only the focused grid's selection is limited, to at most one row. The other grid may
        ' have several selected rows, and each of them becomes a link.
        If (FokusLeft.Checked And irowcountS > 1) Or (FokusRight.Checked And irowcontT > 1) Then
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If FokusLeft.Checked Then
            ii = irowcontT
            selectedRows = TBRight.SelectedRows
        Else
            ii = irowcountS
            selectedRows = TBLeft.SelectedRows
        End If

        ' Keine SElektierten Rows rechts: als Folder=0 dann anfügen
        If ii = 0 Then
            ii = ii + 1
            bIsEmptyTable = True
        End If

        For iii = 0 To ii - 1
            cldidx.bAktiv = New Data.SqlTypes.SqlBoolean(True)
            cldidx.daErstellt_am = New Data.SqlTypes.SqlDateTime(Now)
            cldidx.daMutiert_am = New Data.SqlTypes.SqlDateTime(Now)
            cldidx.iMandantnr = New Data.SqlTypes.SqlInt32(MandantNr)
            cldidx.iMutierer = New Data.SqlTypes.SqlInt32(MitarbeiterNr)
            If FokusLeft.Checked Then
                cldidx.iCold_foldernr = New Data.SqlTypes.SqlInt32(TBLeft.Columns(0).Value)
                If bIsEmptyTable Then
                    cldidx.iCold_indexfeldnr = New Data.SqlTypes.SqlInt32(TBRight.Columns(0).Value)
                Else
                    ' CellValue reads the first column of the selected row, not of the current
                    ' row.
                    cldidx.iCold_indexfeldnr = New Data.SqlTypes.SqlInt32(TBRight.Columns(0).CellValue(selectedRows(iii)))
                End If
            Else

                If bIsEmptyTable Then
                    cldidx.iCold_foldernr = New Data.SqlTypes.SqlInt32(TBLeft.Columns(0).Value)
                Else
                    cldidx.iCold_foldernr = New Data.SqlTypes.SqlInt32(TBLeft.Columns(0).CellValue(selectedRows(iii)))
                End If
                cldidx.iCold_indexfeldnr = New Data.SqlTypes.SqlInt32(TBRight.Columns(0).Value)
            End If

            cldidx.sBeschreibung = New Data.SqlTypes.SqlString("")
            cldidx.sBeschreibung = New Data.SqlTypes.SqlString("")
            cldidx.bZwingend = New Data.SqlTypes.SqlBoolean(True)
            mk.cpMainConnectionProvider = conn
            Dim id As Long
            ' Each record gets its own key from the key table before its insert.
            id = mk.get_dbkey("coldindex")
            cldidx.iColdindexnr = New Data.SqlTypes.SqlInt32(id)
            cldidx.cpMainConnectionProvider = conn
            conn.OpenConnection()
            ' On a failed insert the record object is disposed and the error is rethrown. This
            ' ends the loop, so later records are not inserted and the bottom grid is not
            ' refreshed.
            Try
                cldidx.insert()
            Catch
                cldidx.Dispose()
                Throw
            Finally
                conn.CloseConnection(True)
            End Try
        Next
        cldidx.Dispose()
        ' Inserts bypass DataSet3 and are stored at once. Reloading shows them; unsaved edits in
        ' DataSet3 are offered for saving first.
        check_changes()
        Refresh_TBBottom()


    End Sub
    ''' <summary>
    ''' Writes only DataSet3 through the adapter's commands. Any exception is turned into message
    ''' 902 and a False result, which callers use to keep the form open or to ask again.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Dim bSaveOK As Boolean = True
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch
            MsgBox(MyMsg.Get_Meldungstext(902))
            bSaveOK = False
        End Try
        Return bSaveOK
    End Function


    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button 0 closes the form and button 1 saves, with the save result ignored. Any other
        ' button index raises an exception with message 901.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
            Case Else
                Throw New Exception(MyMsg.Get_Meldungstext(901))

        End Select

    End Sub

    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Window Cursor auf Wait
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' These names are needed by LoadData and by every later bottom-grid refresh.
        TableNameLeft = "cold_folder"
        TableNameRight = "cold_indexfeld"
        TableNameBottom = "coldindex"
        LoadData()

        'Window Cursor auf Default
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub
    ''' <summary>
    ''' Asks only when DataSet3 has unsaved changes. No closes without saving, Cancel keeps the form
    ''' open, and Yes closes only if Save_Data succeeds.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim dbresult As MsgBoxResult
        If DataSet3.HasChanges() Then
            dbresult = MyMsg.Show_MessageYesNoCancel(2)
            If dbresult = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If dbresult = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If dbresult = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the close prompt there is no Cancel here: the row change that called this goes ahead
    ''' either way.
    ''' </summary>
    Private Sub check_changes()
        If DataSet3.HasChanges() Then
            ' A failed save asks again, so the edits are only dropped after a No.
            Do While MyMsg.Show_MessageYesNo(2) = MsgBoxResult.Yes
                If Save_Data() Then Exit Do
            Loop
        End If
    End Sub


    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

End Class
