Public Class frmDokumentpaketInfo

    Public Key As Integer
    Public Titel As String = ""

End Class
