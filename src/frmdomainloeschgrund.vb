''' <summary>
''' Shows the "loeschgrund" domain table for the current MandantNr in a grid and writes edits back
''' through SqlDataAdapter1. The Load handler fills DataSet1 and binds it to DomainList. The
''' toolbar's second button and MenuItem3 both save. Closing with unsaved changes asks whether to
''' save, and the form stays open on cancel or a failed save.
''' </summary>
Public Class frmdomainloeschgrund

    Inherits _frmDomainEditor
    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TableName = "loeschgrund"
        Dim ci_core As New EDOKA.DB_Connection()

        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection2.ConnectionString = sConnectionString

        ' Clearing first keeps exactly one @mandantnr parameter if this runs again.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = Me.TableName
        Me.SpaltenTitel_Aktualisieren(DataSet1)
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Index 0 closes, which goes through frmClose's unsaved-changes prompt; other indexes
        ' beyond 1 do nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
        End Select
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet1.HasChanges Then
            Dim result As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(2)
            If result = MsgBoxResult.No Then e.Cancel = False
            If result = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    ' A failed save keeps the form open so the edits are not lost.
                    e.Cancel = True
                End If
            End If
            If result = MsgBoxResult.Cancel Then e.Cancel = True
        End If
    End Sub
    Private Function Save_Data() As Boolean
        Dim bOK As Boolean = True
        Try
            ' Any exception shows message 902 and makes the caller treat the save as failed.
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            bOK = False
        End Try
        Return bOK
    End Function

End Class
