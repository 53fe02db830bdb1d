Public Class frmDomainDokumentart

End Class
