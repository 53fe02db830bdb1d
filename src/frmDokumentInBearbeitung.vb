Public Class frmDokumentInBearbeitung

End Class
