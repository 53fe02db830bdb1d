Public Class frmStatusSetzen

End Class
