''' <summary>
''' Stores a new client update in the database (EdokaUpd, table edokaupdate): the package, the
''' script and the file the clients run to install it.
''' </summary>
Public Class frmedokaUpdate

    ''' <summary>
    ''' Both file buttons go through Datei_Waehlen, each with its own text box.
    ''' </summary>
    Private Sub btnDatei1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatei1.Click
        Datei_Waehlen(txtDatei1)
    End Sub

    Private Sub btnDatei2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatei2.Click
        Datei_Waehlen(txtDatei2)
    End Sub

    ''' <summary>
    ''' The dialog opens at the path already typed in the box. If the user cancels, the text stays
    ''' as it was.
    ''' </summary>
    Private Sub Datei_Waehlen(ByVal feld As TextBox)
        OpenFileDialog1.FileName = feld.Text
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then feld.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpeichern.Click
        ' Only the package and the script must exist on disk. txtFileToRun is passed on unchecked,
        ' even when it is empty.
        If Not IO.File.Exists(txtDatei1.Text) OrElse Not IO.File.Exists(txtDatei2.Text) Then
            MsgBox("Bitte beide Dateien angeben.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim upd As New EdokaUpd
        Me.Cursor = Cursors.WaitCursor
        Dim ok As Boolean = CBool(upd.Save_To_DB(txtDatei1.Text, txtDatei2.Text, txtFileToRun.Text))
        Me.Cursor = Cursors.Default
        ' When the save fails, the form stays open with both paths kept, so the user can simply
        ' press save again.
        If ok Then
            MsgBox("Das Update wurde gespeichert.", MsgBoxStyle.Information)
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
