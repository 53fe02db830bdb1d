Public Class frmApplication

End Class
