Public Class frmPDFPrintDialog

End Class
