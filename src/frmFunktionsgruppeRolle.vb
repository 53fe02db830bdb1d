''' <summary>
''' Maintains links between rows of the "funktionsgruppe" table (left grid) and the "rolle" table
''' (right grid) for the current MandantNr, with the link rows shown in the bottom grid. Load fills
''' both upper grids. Each row change in either grid first offers to save pending bottom-grid edits,
''' then reloads the bottom grid for the current row of whichever side FokusLeft/FokusRight selects.
''' The connect button inserts new link rows and reloads. Bottom-grid edits stay in DataSet3 until
''' saved from the toolbar, the menu or on closing.
''' </summary>
Public Class frmFunktionsgruppeRolle

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Sub LoadData()
        Dim dbc As New EDOKA.DB_Connection

        ' The connection is opened here and is not closed by this method.
        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection1.Open()

        ' Parameters are cleared first so that a repeated load does not add a second @mandantnr
        ' parameter.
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

        Me.SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        Me.SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        UpdateGrpText(5035, 5036, 5037)
    End Sub

    ''' <summary>
    ''' RowColChange fires on any cell move, not only on clicks. Check_Changes runs first because
    ''' Refresh_TBBottom clears DataSet3 and would otherwise drop unsaved edits.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        Check_Changes()
        Me.Refresh_TBBottom()
    End Sub
    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        Check_Changes()
        Me.Refresh_TBBottom()
    End Sub


    Sub Refresh_TBBottom()
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)

        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If

        Try

            ' The clear comes before the fill so rows are not appended to the previous selection's
            ' rows. If the fill fails, the error is shown and the list stays empty.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Binding and column formatting run even after a failed fill, so the grid then shows the
        ' emptied table.
        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom
        Me.SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        TBBottom_Format()

    End Sub

    ''' <summary>
    ''' After any cell edit, the mutiert_am and mutierer columns of the current row are set to Now
    ''' and MitarbeiterNr. Columns are found by DataField, so column order does not matter.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim col As Int32
        For col = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(col).DataField = "mutiert_am" Then
                TBBottom.Columns(col).Value = Now
            End If
            If TBBottom.Columns(col).DataField = "mutierer" Then
                TBBottom.Columns(col).Value = MitarbeiterNr
            End If
        Next
    End Sub

    Private Sub Insert_TBBottom()
        Dim Mapping1 As New edokadb.clsFunktionsgruppe_rolle
        Dim MyKey As New edokadb.clsMyKey_Tabelle
        Dim SelectedCount As Int32
        Dim SelektedCountRight As Int32
        Dim SelectedColl As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim i As Int32
        Dim lCount As Int32
        Dim FillxOnx As Boolean
        Dim myKeyInt As Int64

        SelectedCount = TBLeft.SelectedRows.Count
        SelektedCountRight = TBRight.SelectedRows.Count
        ' And binds tighter than Or, so this reads (left focused and several left rows selected)
        ' or (right focused and several right rows selected). The focused side may supply only one
        ' row.
        If FokusLeft.Checked And SelectedCount > 1 Or FokusRight.Checked And SelektedCountRight > 1 Then
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If FokusLeft.Checked = True Then
            lCount = SelektedCountRight
            SelectedColl = TBRight.SelectedRows
        Else
            lCount = SelectedCount
            SelectedColl = TBLeft.SelectedRows
        End If
        ' When nothing is selected on the unfocused side, the loop runs once and that side's
        ' current row is used. With FokusLeft and three right rows selected, three links are made,
        ' each pairing the current left row with one selected right row.
        If lCount = 0 Then
            lCount = lCount + 1
            FillxOnx = True
        End If

        For i = 0 To lCount - 1
            Mapping1.bAktiv = True
            Mapping1.daErstellt_am = Now
            Mapping1.daMutiert_am = Now
            Mapping1.iMandantnr = MandantNr
            Mapping1.iMutierer = MitarbeiterNr
            If FokusLeft.Checked Then
                ' Left Selected   Right xOne
                Mapping1.iFunktionsgruppenr = CInt(TBLeft.Columns(0).Value)
                If FillxOnx Then
                    Mapping1.iRollenr = CInt(TBRight.Columns(0).Value)
                Else
                    Mapping1.iRollenr = CInt(TBRight.Columns(0).CellValue(SelectedColl(i)))
                End If

            Else
                ' Left xOn                Right selected
                If FillxOnx Then
                    Mapping1.iFunktionsgruppenr = CInt(TBLeft.Columns(0).Value)
                Else
                    Mapping1.iFunktionsgruppenr = CInt(TBLeft.Columns(0).CellValue(SelectedColl(i)))
                End If
                Mapping1.iRollenr = CInt(TBRight.Columns(0).Value)
            End If

            MyKey.cpMainConnectionProvider = conn
            ' Each iteration fetches a fresh key for funktionsgruppe_rolle, because the same
            ' Mapping1 object is reused with its fields overwritten.
            myKeyInt = MyKey.get_dbkey("funktionsgruppe_rolle")
            Mapping1.iFunktionsgrupperollenr = myKeyInt
            Mapping1.cpMainConnectionProvider = conn
            conn.OpenConnection()
            ' If an insert fails, the object is disposed and the exception is rethrown, which ends
            ' the loop. The connection is closed in every case.
            Try
                Mapping1.Insert()
            Catch
                Mapping1.Dispose()
                Throw
            Finally
                conn.CloseConnection(True)
            End Try
        Next i
        Mapping1.Dispose()

        ' Pending edits are offered for saving before the refresh clears DataSet3 to show the new
        ' links.
        check_changes()
        Refresh_TBBottom()
    End Sub

    ''' <summary>
    ''' Writes DataSet3 changes through SqlDataAdapter3. On failure it shows message 902 and returns
    ''' False, so callers can keep the form open or ask again.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Dim res As Boolean = True
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            res = False
        End Try
        Return res

    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button index 0 closes and 1 saves. Any other index throws.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 '  Mapping zurück
                Me.Close()
            Case 1
                Save_Data()
            Case Else
                Throw New Exception(MyMsg.Get_Meldungstext(901))
        End Select

    End Sub

    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Table names must be set before LoadData, because grid binding and column titles use
        ' them.
        TableNameLeft = "funktionsgruppe"
        TableNameRight = "rolle"
        TableNameBottom = "funktionsgruppe_rolle"
        LoadData()
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    '******* Events der Menü- und Toolbarbuttons *************************************

    Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub

    'MessageBox Yes No kann hier auch den Abbruch des Fensters stoppen. 
    'ans Ende jeder Close Prozedur anhängen
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The prompt appears only when DataSet3 has unsaved changes. No closes without saving, Yes
        ' closes only if the save succeeds, and Cancel keeps the form open.
        If DataSet3.HasChanges Then
            Dim s As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(2)
            If s = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If s = MsgBoxResult.Yes Then
                If Me.Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If

            End If
            If s = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub check_changes()
        ' The question repeats while a Yes-save keeps failing. Any other answer exits and leaves
        ' the changes, which the following Refresh_TBBottom then clears.
        Do While DataSet3.HasChanges
            Dim s As MsgBoxResult = MyMsg.Show_MessageYesNo(2)
            If s <> MsgBoxResult.Yes OrElse Save_Data() Then
                Exit Do
            End If
        Loop
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Closing goes through frmClose, so unsaved changes are still prompted for.
        Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Same save path as toolbar button 1. The result is ignored.
        Save_Data()
    End Sub


End Class
