Public Class frmDomainStatusBezeichnung
    Inherits _frmDomainEditor

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    Private Sub frmDomainMandant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "status_bezeichnung"

        Dim DBC As New EDOKA.DB_Connection

        SqlConnection1.ConnectionString = Globals.sConnectionString

        ' Clearing first leaves exactly one @mandantnr parameter on the select command.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()

        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName
        SpaltenTitel_Aktualisieren(DataSet1)
    End Sub

#End Region

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Actions depend on button position, so reordering the toolbar buttons changes what each
        ' click does.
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

    Private Sub frmClose(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet1.HasChanges Then
            Dim MsgB As MsgBoxResult = Globals.MyMsg.Show_MessageYesNoCancel(2)
            ' No closes the form and drops the unsaved changes.
            If MsgB = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If MsgB = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            If MsgB = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Function Save_Data() As Boolean
        Dim bSaveOkay As Boolean = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            bSaveOkay = False
        End Try
        Return bSaveOkay
    End Function
End Class
