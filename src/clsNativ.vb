' clsNativ: a window listing EDOKA's document templates (table office_vorlage).
Namespace Global.clsNativ

    Public Class clsNativeDok
        Public Property Connectionstring As String
        Public Property Mitarbeiternr As Integer
        Public Property Parentform As Form

        Public Sub Show_Dokvorlagen()
            Dim dt As New DataTable("office_vorlage")
            ' Only active templates are listed, sorted by their designation; the adapter opens and
            ' closes its own connection from Connectionstring.
            Using da As New SqlClient.SqlDataAdapter("SELECT office_vorlagenr, bezeichnung, beschreibung, vorlagename FROM office_vorlage WHERE aktiv = 1 ORDER BY bezeichnung", Connectionstring)
                da.Fill(dt)
            End Using
            ' A new window and grid are built on every call; the grid is read-only, has no new-row
            ' line and sizes its columns to their contents.
            Dim f As New Form
            f.Text = "Dokumentvorlagen"
            f.Width = 700
            f.Height = 500
            Dim grid As New DataGridView
            grid.Dock = DockStyle.Fill
            grid.ReadOnly = True
            grid.AllowUserToAddRows = False
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            grid.DataSource = dt
            f.Controls.Add(grid)
            ' An MDI container takes the window as a child; otherwise it is shown owned by
            ' Parentform, or with no owner when Parentform is Nothing.
            If Not Parentform Is Nothing AndAlso Parentform.IsMdiContainer Then
                f.MdiParent = Parentform
                f.Show()
            Else
                f.Show(Parentform)
            End If
        End Sub
    End Class

End Namespace
