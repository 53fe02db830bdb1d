' Shows the idv_makros rows for the current MandantNr in the DomainList grid and writes grid edits
' back through SqlDataAdapter1. Loading fills DataSet1 with a select filtered by @mandantnr and
' makes the ist_in_dll column a checkbox that defaults to False. The toolbar's second button and
' MenuItem3 both save through Save_Data. Closing with unsaved changes asks the user first, and the
' form stays open on Cancel or when the save fails.
Partial Public Class frmDomainIDVMakros

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Properties und varaiblen Definition"

#End Region

#Region "Form Inits"
    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.TableName = "idv_makros"

        Dim DB As New EDOKA.DB_Connection
        Me.SqlConnection1.ConnectionString = sConnectionString
        ' Clearing first leaves exactly one @mandantnr parameter on the select command, even if
        ' the command already held parameters.
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        Me.SqlDataAdapter1.Fill(DataSet1)

        Me.DomainList.DataSource = DataSet1
        Me.DomainList.DataMember = Me.TableName
        SpaltenTitel_Aktualisieren(DataSet1)

        Dim ik As Integer
        For ik = 0 To Me.DomainList.Columns.Count - 1
            ' Matching on DataField rather than on position finds the column wherever it sits in
            ' the grid.
            If Me.DomainList.Columns(ik).DataField = "ist_in_dll" Then
                Me.DomainList.Columns(ik).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                Me.DomainList.Columns(ik).DefaultValue = False
            End If
        Next
    End Sub
#End Region


    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are recognised by their index, so reordering the toolbar changes which action
        ' each button runs.
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 '.StartButton
                Me.Close()
            Case 1 ' Speichern
                Save_Data()
        End Select
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Me.DataSet1.HasChanges Then
            Dim result As MsgBoxResult
            result = MyMsg.Show_MessageYesNoCancel(2)
            ' Answering No lets the form close and drops the unsaved changes.
            If result = MsgBoxResult.No Then
                e.Cancel = False
            End If

            If result = MsgBoxResult.Yes Then
                If Me.Save_Data = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Function Save_Data() As Boolean

        ' The result stays True unless Update throws; frmClose relies on a False result to cancel
        ' closing.
        Save_Data = True

        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try

    End Function
End Class
