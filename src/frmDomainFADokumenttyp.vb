Public Class frmDomainFADokumenttyp

End Class
