Public Class frmDokumentwerte

    Public WordData As DataTable
    Public isOk As Integer = -1

End Class
