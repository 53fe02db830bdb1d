''' <summary>
''' Editor form that loads the Meldungstexte rows for the current MandantNr into DataSet1, binds
''' them to DomainList and writes edits back through SqlDataAdapter1. Toolbar button 0 closes the
''' form and button 1 saves. Closing with pending changes asks Yes/No/Cancel, and Yes keeps the form
''' open if saving fails.
''' </summary>
Public Class frmDomainMeldungstexte
    Inherits ElneVex._frmDomainEditor

    Private Sub frmDomainMeldungstexte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableName = "Meldungstexte"

        Dim conAP As New EDOKA.DB_Connection

        SqlConnection1.ConnectionString = sConnectionString

        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Clearing first leaves exactly one @mandantnr value on the select command.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)

    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by position, so reordering the toolbar changes which action runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Close()
            Case 1
                Save_Data()
        End Select
    End Sub
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim iMsg As MsgBoxResult
        ' Without pending changes, e.Cancel is left alone and the form closes.
        If DataSet1.HasChanges() Then
            iMsg = MyMsg.Show_MessageYesNoCancel(2)
            If iMsg = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If iMsg = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If iMsg = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Function Save_Data() As Boolean
        Dim Ret As Boolean = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch Excep As Exception
            ' A failed update shows message 902 plus the exception text and returns False.
            MsgBox(MyMsg.Get_Meldungstext(902) & Excep.Message)
            Ret = False
        End Try
        Return Ret
    End Function
End Class
