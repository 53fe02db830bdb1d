Public Class frmNotfallimport

End Class
