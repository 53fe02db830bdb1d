Public Class frmpartnermavip

End Class
