Public Class frmDomainFADokumenttyp

    Private Sub frmDomainFADokumenttyp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "fa_dokumenttyp"
    End Sub

End Class
