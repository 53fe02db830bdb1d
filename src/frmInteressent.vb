Public Class frmInteressent

    Public Partnernr As Integer
    Public Display As Boolean

End Class
