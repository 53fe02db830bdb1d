Public Class frmDokumenttypInfo

    Public Key As Integer

End Class
