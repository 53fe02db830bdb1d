''' <summary>
''' The documents that are open for editing, with employee and station; Freigeben releases the
''' chosen ones (e.g. after a crash), so they can be edited again.
''' </summary>
Public Class frmDokumentInBearbeitung

    Private Sub frmDokumentInBearbeitung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Daten_Laden()
    End Sub

    Private Sub btnAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualisieren.Click
        Daten_Laden()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Close()
    End Sub

    Private Sub Daten_Laden()
        Try
            ' Rebinds the grid on each call. If the query fails, the message is shown and the
            ' previously bound list stays.
            DokList.DataSource = Statushandling.Prozedur("dbo.sp_Dokument_in_Bearbeitung", "@fnkt", 4, "@dokumentid", "", "@mitarbeiternr", MitarbeiterNr, "@erstellung", False, "@dokumentname", "", "@stationsname", "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnFreigeben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreigeben.Click
        Dim ids As New Collection
        Dim i As Integer
        Dim id As Object
        If DokList.DataSource Is Nothing Then Exit Sub
        ' All selected rows are collected. With no selection, the current row's dokumentid is used
        ' instead, and a null id aborts.
        For i = 0 To DokList.SelectedRows.Count - 1
            ids.Add(DokList.Columns("dokumentid").CellValue(DokList.SelectedRows(i)))
        Next
        If ids.Count = 0 Then
            id = DokList.Columns("dokumentid").Value
            If id Is Nothing OrElse IsDBNull(id) Then Exit Sub
            ids.Add(id)
        End If
        If MsgBox(ids.Count & " Dokument(e) freigeben?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        ' Each id is released one by one through Status_Dokumentbearbeitung. The grid is then
        ' reloaded to show the current state.
        For Each id In ids
            DivFnkt.Status_Dokumentbearbeitung(2, CStr(id), False, "")
        Next
        Daten_Laden()
    End Sub

End Class
