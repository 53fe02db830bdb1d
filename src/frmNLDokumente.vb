' Links rows of the "niederlassung" grid (TBLeft) to rows of the "dokumenttyp" grid (TBRight) and
' shows the matching "nldokumenttyp" rows in TBBottom. The Load handler sets the three table
' names, then LoadData fills both upper grids for the current MandantNr. A row change in either
' upper grid reloads TBBottom for the current row of the grid chosen by FokusLeft/FokusRight. The
' connect button inserts new link rows through clsNldokumenttyp. Edits in TBBottom are stamped
' with time and user and written back by SqlDataAdapter3, and unsaved edits trigger a prompt
' before a row change or close.
Imports ElneVex.edokadb

Public Class frmNLDokumente

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Definitionen (Events)"

    ''' <summary>
    ''' Must run after the Load handler has set TableNameLeft and TableNameRight, because the grid
    ''' bindings and column titles use them. Both selects are filtered by the same MandantNr
    ''' parameter.
    ''' </summary>
    Sub LoadData()
        Dim conn As New EDOKA.DB_Connection

        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection1.Open()

        ' Table "Niederlassung"
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft  '"niederlassung"

        ' Table "Dokumenttyp"
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        'Spaltentitel 
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        'Gruppentitel
        UpdateGrpText(5045, 5046, 5047)
    End Sub

    ''' <summary>
    ''' check_changes runs before the reload because Refresh_TBBottom clears DataSet3. If saving
    ''' failed, blnKeepChanges is True and the refresh is skipped, so pending edits stay in the
    ''' grid.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        check_changes()
        If Not blnKeepChanges Then Refresh_TBBottom()
    End Sub

    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        check_changes()
        If Not blnKeepChanges Then Refresh_TBBottom()
    End Sub

    Sub Refresh_TBBottom()

        'Festlegung des Fokus
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If

        Try
            ' Clearing first keeps rows for the previously selected key from staying alongside the
            ' new ones.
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
    ''' After any cell edit, sets the current row's mutiert_am and mutierer columns wherever they
    ''' sit in the grid, so the next Update writes the change time and user.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer

        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(i).DataField = "mutiert_am" Then
                TBBottom.Columns(i).Value = Now
            End If
            If TBBottom.Columns(i).DataField = "mutierer" Then
                TBBottom.Columns(i).Value = MitarbeiterNr
            End If
        Next

    End Sub

    Private Sub Insert_TBBottom()
        Dim J_left, J_right As Integer
        Dim newRows As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim i, j As Integer
        Dim objDB As New edokadb.clsNldokumenttyp
        Dim clsKT As New edokadb.clsMyKey_Tabelle
        Dim key As Long

        ' The focus side may have only one selected row, because its current row is the fixed
        ' partner of every new link. The other side may have many.
        J_left = TBLeft.SelectedRows.Count
        J_right = TBRight.SelectedRows.Count

        'Abfrage, wenn mehr als einer selektiert
        If (FokusLeft.Checked And J_left > 1) Or (FokusRight.Checked And J_right > 1) Then
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' j is the number of links to create, taken from the selection in the grid opposite the
        ' focus.
        If FokusLeft.Checked Then
            j = J_right
            newRows = TBRight.SelectedRows
        Else
            j = J_left
            newRows = TBLeft.SelectedRows
        End If

        Dim blnOneInsert As Boolean
        ' Example: focus left with no right rows selected gives j = 0, which becomes 1, and one
        ' link to the right grid's current row. With three right rows selected, three links are
        ' made, each read with CellValue(newRows(i)).
        If j = 0 Then
            j = j + 1
            blnOneInsert = True
        End If

        For i = 0 To j - 1

            ' The same objDB is reused on every pass, and every field is set again so no value
            ' carries over.
            objDB.bAktiv = New Data.SqlTypes.SqlBoolean(True)
            objDB.daErstellt_am = New Data.SqlTypes.SqlDateTime(Now)
            objDB.daMutiert_am = New Data.SqlTypes.SqlDateTime(Now)
            objDB.iMutierer = New Data.SqlTypes.SqlInt32(CInt(MitarbeiterNr))

            If FokusLeft.Checked Then
                objDB.iNiederlassungnr = New Data.SqlTypes.SqlInt32(CInt(TBLeft.Columns(0).Value))
                If blnOneInsert Then
                    objDB.iDokumenttypnr = New Data.SqlTypes.SqlInt32(CInt(TBRight.Columns(0).Value))
                Else
                    objDB.iDokumenttypnr = New Data.SqlTypes.SqlInt32(CInt(TBRight.Columns(0).CellValue(newRows(i))))
                End If
            Else
                If blnOneInsert Then
                    objDB.iNiederlassungnr = New Data.SqlTypes.SqlInt32(CInt(TBLeft.Columns(0).Value))
                Else
                    objDB.iNiederlassungnr = New Data.SqlTypes.SqlInt32(CInt(TBLeft.Columns(0).CellValue(newRows(i))))
                End If
                objDB.iDokumenttypnr = New Data.SqlTypes.SqlInt32(CInt(TBRight.Columns(0).Value))
            End If

            ' Each link gets a fresh key for "nldokumenttyp". CInt throws an OverflowException if
            ' the key exceeds the Integer range.
            clsKT.cpMainConnectionProvider = conn
            key = clsKT.get_dbkey("nldokumenttyp")

            Dim iNiederlassungDokumentnr As Integer
            iNiederlassungDokumentnr = CInt(key)
            objDB.iNldokumenttypnr = New Data.SqlTypes.SqlInt32(iNiederlassungDokumentnr)

            objDB.cpMainConnectionProvider = conn

            ' The connection is opened per insert and closed in Finally even on failure. A failed
            ' insert rethrows and stops the loop, and links already inserted remain.
            conn.OpenConnection()
            Try
                objDB.Insert()
            Catch
                objDB.Dispose()
                Throw
            Finally
                conn.CloseConnection(True)
            End Try
        Next
        objDB.Dispose()

        ' Reloads the bottom grid so the new links show, subject to the same unsaved-edit prompt
        ' as a row change.
        check_changes()
        If Not blnKeepChanges Then Refresh_TBBottom()

    End Sub

    ''' <summary>
    ''' Returns True unless Update throws, in which case message text 902 is shown and False is
    ''' returned.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Save_Data = True
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try
    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Button index 0 closes the form and index 1 saves. Any other index throws.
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

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' These names must be set before LoadData and Refresh_TBBottom use them for binding and
        ' column titles.
        TableNameLeft = "niederlassung"
        TableNameRight = "dokumenttyp"
        TableNameBottom = "nldokumenttyp"
        Me.LoadData()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub

    ''' <summary>
    ''' Prompts only when DataSet3 has changes. No closes without saving, Yes closes only if saving
    ''' succeeds, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Wenn Änderungen noch nicht gespeichert wurden, erfolgt die Frage, was zu machen ist.
        If DataSet3.HasChanges() Then
            Dim ret As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(2)
            If ret = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If ret = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If ret = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set by check_changes and read by the row-change handlers and Insert_TBBottom to decide
    ''' whether TBBottom may be reloaded.
    ''' </summary>
    Private blnKeepChanges As Boolean

    Private Sub check_changes()
        ' Wenn Änderungen noch nicht gespeichert wurden, erfolgt die Frage, was zu machen ist.
        blnKeepChanges = False
        If DataSet3.HasChanges() Then
            Dim ret As MsgBoxResult = MyMsg.Show_MessageYesNo(2)
            If ret = MsgBoxResult.Yes Then
                ' Stays False when the user answers No, so the following refresh discards the
                ' edits. It becomes True only when a save was attempted and failed.
                blnKeepChanges = Not Save_Data()
            End If
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Save_Data()
    End Sub

#End Region

End Class
