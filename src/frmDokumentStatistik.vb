Public Class frmDokumentStatistik

End Class
