Public Class frmReportSelection

End Class
