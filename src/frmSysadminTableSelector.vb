''' <summary>
''' Lists first-column values from the adapter's first table on load; get_tablename shows the form
''' modally and returns the entry chosen when a double-click closes it.
''' </summary>
Public Class frmSysadminTableSelector

    Private Sub frmSysadminTableSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim connection As New EDOKA.DB_Connection()
        Dim i As Integer
        ' Must be set before Fill, which uses this connection.
        SqlConnection1.ConnectionString = Globals.sConnectionString
        ' Fill opens the connection and closes it again.
        SqlDataAdapter1.Fill(DataSet1)
        For i = 0 To DataSet1.Tables(0).Rows.Count - 1
            ListBox1.Items.Add(DataSet1.Tables(0).Rows(i)(0))
        Next
    End Sub

    Private Sub listbox1_dblclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Me.Close()
    End Sub

    Public Function get_tablename() As String
        get_tablename = ""
        ' Blocks until the form closes; with nothing selected the function returns Nothing.
        Me.ShowDialog()
        get_tablename = ListBox1.SelectedItem
    End Function

End Class
