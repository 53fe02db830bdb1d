Public Class frmWaitforClosing

End Class
