' Loads the "prozess" rows for the current Globals.MandantNr into a grid, lets the user save edits
' through the toolbar, and asks before closing when changes are unsaved. Saving and the close
' prompt both go through Save_Data, which writes every pending DataSet1 change back with the
' adapter.
Partial Public Class frmDomainProzess

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TableName is also the grid's DataMember, so it must match the table name that the fill
        ' produces.
        TableName = "prozess"

        Dim DB As New EDOKA.DB_Connection

        SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Parameters are cleared before being added, so a repeated load does not add a second
        ' @mandantnr parameter.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName

        Call SpaltenTitel_Aktualisieren(DataSet1)

        DomainList.Columns("erstellung").DefaultValue = True
        DomainList.Columns("verwendung").DefaultValue = False
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are chosen by position. Index 0 closes the form, which still runs the
        ' unsaved-changes check in frmClose.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
        End Select
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Result As MsgBoxResult

        ' No closes without saving. Yes closes only if the save succeeds. Cancel keeps the form
        ' open.
        If DataSet1.HasChanges = True Then
            Result = Globals.MyMsg.Show_MessageYesNoCancel(2)
            If Result = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If Result = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If Result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Function Save_Data() As Boolean
        ' The result stays True unless Update throws. In that case message 902 is shown and False
        ' is returned, which stops frmClose from closing.
        Save_Data = True

        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Return False
        End Try
    End Function

End Class
