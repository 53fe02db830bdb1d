Partial Public Class frmQuery

	Private Sub Load_File(ByVal filename As String)
		'Abfrage aus einer Datei in das Abfragefeld laden
		Me.TextBox1.Text = System.IO.File.ReadAllText(filename, System.Text.Encoding.Default)
	End Sub

End Class
