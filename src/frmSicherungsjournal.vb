Public Class frmSicherungsjournal

End Class
