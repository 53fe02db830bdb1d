Public Class frmDomainVorlagenfeldregel

    ''' <summary>
    ''' In select mode (ToSelect) the keys of the chosen rules, 1-based as the caller reads them.
    ''' </summary>
    Public cTransferkey As New Collection

    Private Sub frmDomainVorlagenfeldregel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "vorlagenfeldregel"
        ToolBarButton3.Visible = ToSelect
    End Sub

    Private Sub DomainList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DomainList.DoubleClick
        If ToSelect Then Auswahl_Uebernehmen()
    End Sub

    Private Sub ToolBar1_Uebernehmen(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button Is ToolBarButton3 Then Auswahl_Uebernehmen()
    End Sub

    ''' <summary>
    ''' Takes the selected rows, or the current row when none is selected, and closes the dialog.
    ''' </summary>
    Private Sub Auswahl_Uebernehmen()
        Dim i As Integer
        Dim key As Object
        cTransferkey = New Collection
        For i = 0 To DomainList.SelectedRows.Count - 1
            cTransferkey.Add(CInt(DomainList.Columns(0).CellValue(DomainList.SelectedRows(i))))
        Next
        key = DomainList.Columns(0).Value
        If cTransferkey.Count = 0 AndAlso Not key Is Nothing AndAlso Not IsDBNull(key) Then cTransferkey.Add(CInt(key))
        If cTransferkey.Count > 0 Then TransferKey = cTransferkey(1)
        Close()
    End Sub

End Class
