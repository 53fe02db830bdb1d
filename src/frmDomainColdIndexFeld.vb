' Loads the cold_indexfeld rows for the current MandantNr into DataSet1 when the form opens and
' binds them to DomainList; on closing, pending changes can be written back through the same
' SqlDataAdapter1, and the form stays open on Cancel or a failed save.
Partial Public Class frmDomainColdIndexFeld

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub cldDomainBerechtigung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "cold_indexfeld"
        Dim connection As New ElneVex.EDOKA.DB_Connection()

        SqlConnection1.ConnectionString = sConnectionString

        ' Clearing first means a repeated load never adds a second @mandantnr parameter.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        SqlDataAdapter1.Fill(DataSet1)

        Me.DomainList.DataSource = Me.DataSet1
        Me.DomainList.DataMember = TableName

        Call Me.SpaltenTitel_Aktualisieren(Me.DataSet1)

    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim iRes As MsgBoxResult

        If Me.DataSet1.HasChanges = True Then
            iRes = MyMsg.Show_MessageYesNoCancel(2)

            ' No closes the form and drops the unsaved changes.
            If iRes = MsgBoxResult.No Then e.Cancel = False
            If iRes = MsgBoxResult.Yes Then
                If Me.Save_Data = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            If iRes = MsgBoxResult.Cancel Then e.Cancel = True
        End If
    End Sub

    Public Overrides Function Save_Data() As Boolean
        Dim bRet As Boolean = True
        Try
            ' Any exception shows the error message and returns False, so frmClose keeps the form
            ' open.
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            bRet = False
        End Try

        Return bRet
    End Function
End Class
