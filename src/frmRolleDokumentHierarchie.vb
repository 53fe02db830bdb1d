''' <summary>
''' Edits which roles may use which document kinds. The role and document-kind tables sit read-only
''' in the left and right grids, and the bottom grid shows the rolle_dokumentart links of the
''' focused side's current row. Row changes and focus switches call Refresh_TBBottom, which first
''' offers to save pending link edits through check_changes and then rebuilds DomainBottom for the
''' new key. BtnConnect inserts links into DomainBottom and saves them at once. The toolbar, the
''' menu and the closing handler all save the same DomainBottom, and Geladen holds refreshes back
''' until Load has bound both master grids.
''' </summary>
Public Class frmRolleDokumentHierarchie

    ''' <summary>
    ''' The two master tables are built once in Load, while DomainBottom is replaced on every
    ''' refresh.
    ''' </summary>
    Private DomainLeft As Sysadmin.DomainTable
    Private DomainRight As Sysadmin.DomainTable
    Private DomainBottom As Sysadmin.DomainTable
    ''' <summary>False until both master grids are bound, so early focus and row events load nothing.</summary>
    Private Geladen As Boolean

    ''' <summary>
    ''' Roles on the left, document kinds (the document hierarchy) on the right, the role's rights
    ''' on a document kind (rolle_dokumentart) at the bottom.
    ''' </summary>
    Private Sub frmRolleDokumentHierarchie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableNameLeft = "rolle"
        TableNameRight = "dokumentart"
        TableNameBottom = "rolle_dokumentart"
        ' The master tables are built with focus 0 and an empty key. The bottom table gets the
        ' focus side and the current row's key instead.
        DomainLeft = New Sysadmin.DomainTable(TableNameLeft, 0, "")
        DomainRight = New Sysadmin.DomainTable(TableNameRight, 0, "")
        TBLeft.DataSource = DomainLeft.Tabledata
        TBLeft.DataMember = TableNameLeft
        TBRight.DataSource = DomainRight.Tabledata
        TBRight.DataMember = TableNameRight
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DomainLeft.Tabledata)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DomainRight.Tabledata)
        ' Links cannot be added as grid rows, only through BtnConnect. Existing links can still be
        ' edited or deleted in the bottom grid.
        TBLeft.AllowAddNew = False
        TBLeft.AllowDelete = False
        TBLeft.AllowUpdate = False
        TBRight.AllowAddNew = False
        TBRight.AllowDelete = False
        TBRight.AllowUpdate = False
        TBBottom.AllowAddNew = False
        GrpLeft.Text = "Rollen"
        GrpRight.Text = "Dokumentarten"
        GrpBottom.Text = "Berechtigungen der Rolle auf der Dokumentart"
        Geladen = True
        ' The one explicit refresh at load, run now that the guard is open.
        Refresh_TBBottom()
    End Sub

    ''' <summary>The links of the focused side's current row; unsaved link changes are offered for saving first.</summary>
    Private Sub Refresh_TBBottom()
        If Not Geladen Then Exit Sub
        ' Must come before DomainBottom is replaced, because answering No lets the old table be
        ' dropped with its unsaved edits.
        check_changes()
        Dim key As Object
        Dim fokus As Integer
        If FokusLeft.Checked Then
            fokus = 1
            key = TBLeft.Columns(0).Value
        Else
            fokus = 2
            key = TBRight.Columns(0).Value
        End If
        ' An empty master grid gives key 0 instead of Nothing, so CStr below gets a number.
        If key Is Nothing OrElse IsDBNull(key) Then key = 0
        If Not DomainBottom Is Nothing Then DomainBottom.dispose()
        DomainBottom = New Sysadmin.DomainTable(TableNameBottom, fokus, CStr(key))
        TBBottom.DataSource = DomainBottom.Tabledata
        TBBottom.DataMember = TableNameBottom
        ' TBBottom_Format follows, so its unlocking of aktiv wins over any lock from the column
        ' settings.
        SpaltenTitel_Aktualisieren(3, TableNameBottom, DomainBottom.Tabledata)
        TBBottom_Format()
    End Sub

    Private Sub check_changes()
        If DomainBottom Is Nothing Then Exit Sub
        If DomainBottom.Tabledata.HasChanges Then
            ' Asks again after each failed save. Yes retries, No leaves the loop with the edits
            ' unsaved, and a successful save exits.
            Do While MyMsg.Show_MessageYesNo(2) = MsgBoxResult.Yes
                If DomainBottom.Save_Data() Then Exit Do
            Loop
        End If
    End Sub

    Private Sub TBLeft_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        ' Only the focused side drives the bottom grid. Moving in the other grid only changes
        ' which rows BtnConnect links.
        If FokusLeft.Checked Then Refresh_TBBottom()
    End Sub

    Private Sub TBRight_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        If FokusRight.Checked Then Refresh_TBBottom()
    End Sub

    Private Sub FokusLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FokusLeft.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so only the newly checked side
        ' refreshes, once per switch.
        If FokusLeft.Checked Then Refresh_TBBottom()
    End Sub

    Private Sub FokusRight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FokusRight.CheckedChanged
        If FokusRight.Checked Then Refresh_TBBottom()
    End Sub

    ''' <summary>
    ''' The focused side's current row is linked with each selected row of the other side (its
    ''' current row when none is selected); the links are saved at once.
    ''' </summary>
    Private Sub BtnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Dim rows As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim anderer As C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Dim fest As Object
        Dim i As Integer
        If FokusLeft.Checked Then
            anderer = TBRight
            fest = TBLeft.Columns(0).Value
        Else
            anderer = TBLeft
            fest = TBRight.Columns(0).Value
        End If
        rows = anderer.SelectedRows
        ' Without a current row on the focused side there is nothing to link to.
        If fest Is Nothing OrElse IsDBNull(fest) Then Exit Sub
        ' Pending edits are settled first, because the inserts go into the same DomainBottom that
        ' Save_Data writes.
        check_changes()
        ' Runs at least once. For example, 3 selected rows give 3 links, and 0 selected rows give
        ' 1 link from the other grid's current row.
        For i = 0 To Math.Max(rows.Count, 1) - 1
            Dim wert As Object = If(rows.Count = 0, anderer.Columns(0).Value, anderer.Columns(0).CellValue(rows(i)))
            If Not wert Is Nothing AndAlso Not IsDBNull(wert) Then
                If FokusLeft.Checked Then
                    ' rollenr always comes from the left grid and dokumentartnr from the right,
                    ' whichever side is focused. The role key is passed as an integer and the
                    ' document-kind key as a string.
                    DomainBottom.Insert_Bottom_Table("rollenr", CInt(fest), "dokumentartnr", CStr(wert))
                Else
                    DomainBottom.Insert_Bottom_Table("rollenr", CInt(wert), "dokumentartnr", CStr(fest))
                End If
            End If
        Next
        ' The grid is reloaded only after a successful save. A failed save leaves the new rows
        ' pending in DomainBottom.
        If DomainBottom.Save_Data() Then Refresh_TBBottom()
    End Sub

    Private Sub TBBottom_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer
        For i = 0 To TBBottom.Columns.Count - 1
            ' Stamps who changed the row and when on every cell edit, before the row is saved.
            If TBBottom.Columns(i).DataField = "mutiert_am" Then TBBottom.Columns(i).Value = Now
            If TBBottom.Columns(i).DataField = "mutierer" Then TBBottom.Columns(i).Value = MitarbeiterNr
        Next
    End Sub

    Private Function Save_Data() As Boolean
        ' With no bottom table yet, saving counts as successful, so closing is not blocked.
        If DomainBottom Is Nothing Then Return True
        Return DomainBottom.Save_Data()
    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button index 0 closes and index 1 saves. Any other button does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Close()
            Case 1
                Save_Data()
        End Select
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Asks only when there are unsaved link edits.
        If DomainBottom Is Nothing OrElse Not DomainBottom.Tabledata.HasChanges Then Exit Sub
        Select Case MyMsg.Show_MessageYesNoCancel(2)
            Case MsgBoxResult.Yes
                ' A failed save cancels the close so the edits are not lost. Answering No closes
                ' without saving.
                If Not Save_Data() Then e.Cancel = True
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select
    End Sub

End Class
