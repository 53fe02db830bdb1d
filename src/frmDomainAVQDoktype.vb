' Loads the avq_doktype rows into DataSet1, shows them in the grid and, when the form closes with
' unsaved edits, asks whether to save. Save_Data writes back through the same adapter that filled
' the dataset.
Partial Public Class frmDomainAVQDoktype
    Inherits ElneVex._frmDomainEditor

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub cldDomainBerechtigung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "avq_doktype"
        ' Daten einlesen
        Dim c As New EDOKA.DB_Connection
        SqlConnection1.ConnectionString = Globals.sConnectionString

        ' The designer parameters, including the column-bound @mandantnr, are replaced so the
        ' select always shows client 1, whatever client the session works under.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", 1)
        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        ' This name must match the table the adapter fills in DataSet1, or the grid stays empty.
        DomainList.DataMember = TableName

        SpaltenTitel_Aktualisieren(DataSet1)
    End Sub

    Private Sub frmClose(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Without pending changes, the form closes without asking.
        If DataSet1.HasChanges Then
            ' No discards the edits, Yes closes only if saving succeeds, and Cancel keeps the form
            ' open.
            Select Case Globals.MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    If Save_Data() = True Then
                        e.Cancel = False
                    Else
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Public Overrides Function Save_Data() As Boolean
        Dim erg As Boolean = True
        Try
            ' Any failing insert, update or delete shows a message and returns False, so closing
            ' is cancelled.
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            erg = False
        End Try
        Return erg
    End Function

    ''' <summary>
    ''' Left empty, so changing the grid row or column does nothing here.
    ''' </summary>
    Public Overrides Sub DomainList_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs)

    End Sub


End Class
