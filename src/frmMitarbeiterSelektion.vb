Public Class frmMitarbeiterSelektion

    Public Mitarbeiternr As Integer

End Class
