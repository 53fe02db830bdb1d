Public Class frmDomainDokumentartDaten

    Private Sub frmDomainDokumentartDaten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "dokumentart"
    End Sub

End Class
