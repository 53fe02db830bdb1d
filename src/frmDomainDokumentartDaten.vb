Public Class frmDomainDokumentartDaten

End Class
