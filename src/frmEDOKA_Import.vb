Public Class frmEDOKA_Import

End Class
