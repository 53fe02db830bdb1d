Public Class frmLog

End Class
