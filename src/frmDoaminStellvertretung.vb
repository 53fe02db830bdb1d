Public Class frmDoaminStellvertretung

End Class
