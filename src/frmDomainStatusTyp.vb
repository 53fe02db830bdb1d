' Loads the "statustyp" rows for the current MandantNr into DataSet1 through SqlDataAdapter1,
' binds them to DomainList and writes edits back when the user saves from the toolbar or menu, or
' when closing. Save_Data is the shared write path. It returns False on any exception, so the
' closing handler can keep the form open.
Option Explicit On 
Option Strict On

Partial Public Class frmDomainStatusTyp
    Inherits _frmDomainEditor

    Private Sub frmDomainMandant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set first, because DataMember below binds the grid to this table name.
        TableName = "statustyp" 'in base-form!!!!

        Dim c As New DB_Connection 'DB-Connection-Klasse fr DB-Funktionalitt
        SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Clearing means the select command ends up with just one @mandantnr.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName

        SpaltenTitel_Aktualisieren(DataSet1)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Actions depend on button position, so reordering the toolbar changes what each button
        ' does.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : Me.Close() 'Beenden
            Case 1 : Save_Data() 'Save
            Case Else
        End Select
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Without pending changes the form closes with no prompt.
        If DataSet1.HasChanges Then
            Dim t As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(2)
            If t = MsgBoxResult.No Then 'no
                e.Cancel = False
            End If
            If t = MsgBoxResult.Yes Then 'yes
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    ' A failed save cancels closing, so unsaved edits stay in the form.
                    e.Cancel = True
                End If
            End If
            If t = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If

        End If

    End Sub

    Private Function Save_Data() As Boolean
        Dim bRes As Boolean = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(MC_Meldung_Fehler_in_Anwendung), MsgBoxStyle.OKOnly)
            bRes = False
        End Try

        Return bRes
    End Function

End Class
