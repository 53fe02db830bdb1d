Public Class frmLogin

    ''' <summary>
    ''' -99999 tells EDOKAMain that the login was cancelled, and it closes.
    ''' </summary>
    Public Mitarbeiternr As Long

    Private Sub btnAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbbrechen.Click
        Mitarbeiternr = -99999
    End Sub

End Class
