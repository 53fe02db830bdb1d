''' <summary>
''' Partner merges announced by the host: carrying one out moves the old partner's documents to the new partner.
''' EDOKAMain's timer shows the form while merges wait (DivFnkt.check_partnerzusammenlegung); MenuItem71 opens it.
''' </summary>
Public Class frmPartnerzusammenlegung

    Private Sub frmPartnerzusammenlegung_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Reloads each time the form is activated, so merges carried out or announced in the
        ' meantime show without pressing Aktualisieren.
        Liste_Laden()
    End Sub

    Private Sub Liste_Laden()
        Dim dt As DataTable = Statushandling.Prozedur("sp_partnerzusammenlegung_select")
        grdZusammenlegungen.DataSource = dt
        ' Merging is possible only while at least one merge is waiting.
        btnZusammenlegen.Enabled = dt.Rows.Count > 0
    End Sub

    Private Sub grdZusammenlegungen_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles grdZusammenlegungen.DataBindingComplete
        ' nreintrag stays in the data as the key the merge needs, but is hidden; the check covers
        ' results without that column.
        If grdZusammenlegungen.Columns.Contains("nreintrag") Then grdZusammenlegungen.Columns("nreintrag").Visible = False
    End Sub

    Private Sub btnZusammenlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZusammenlegen.Click
        ' Nothing happens without a current row; the user must confirm the partners named in the
        ' row first.
        If grdZusammenlegungen.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataRowView = CType(grdZusammenlegungen.CurrentRow.DataBoundItem, DataRowView)
        If MsgBox("Die Dokumente von Partner " & r("Partner alt").ToString & " werden Partner " & r("Partner neu").ToString & _
                  " zugeordnet. Fortfahren?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' The merge is identified by the row's nreintrag and records the current employee; the
        ' table returned is not used, and the list is reloaded so the grid shows the state after
        ' the merge.
        Statushandling.Prozedur("sp_partnerzusammenlegung", "@nreintrag", r("nreintrag"), "@mitarbeiternr", CInt(MitarbeiterNr))
        Liste_Laden()
    End Sub

    Private Sub btnAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualisieren.Click
        Liste_Laden()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub

End Class
