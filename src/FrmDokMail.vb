Public Class FrmDokMail

End Class
