''' <summary>
''' The notes (annotations) of the COLD document open in frmcoldviewer: the list, the selected note's text, and a
''' double-click turns the viewer to the note's page.
''' </summary>
Public Class frmNotes

    Public ondemand As AxARSOLELib.AxArsOle
    Public notes As DataTable

    Private Sub frmNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grdNotizen.DataSource = notes
        lblAnzahl.Text = If(notes Is Nothing, 0, notes.Rows.Count) & " Notiz(en)"
    End Sub

    Private Sub grdNotizen_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdNotizen.SelectionChanged
        Dim r As DataRow = Aktuelle_Notiz()
        If r Is Nothing Then
            txtNotiz.Text = ""
        Else
            txtNotiz.Text = r(1).ToString
        End If
    End Sub

    Private Sub grdNotizen_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdNotizen.CellDoubleClick
        Dim r As DataRow = Aktuelle_Notiz()
        If r Is Nothing OrElse ondemand Is Nothing OrElse Not IsNumeric(r(4)) Then Exit Sub
        ondemand.SetDocCurrentPage(CInt(r(4)))
    End Sub

    ''' <summary>The selected note: columns 0 number, 1 text, 2 user, 3 date, 4 page (as frmcoldviewer fills them).</summary>
    Private Function Aktuelle_Notiz() As DataRow
        If grdNotizen.CurrentRow Is Nothing OrElse notes Is Nothing OrElse notes.Columns.Count < 5 Then Return Nothing
        Return CType(grdNotizen.CurrentRow.DataBoundItem, DataRowView).Row
    End Function

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub

End Class
