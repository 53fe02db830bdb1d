Public Class frmReaktivierungsgrund

End Class
