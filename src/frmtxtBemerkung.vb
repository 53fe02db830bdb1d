Public Class frmtxtBemerkung

End Class
