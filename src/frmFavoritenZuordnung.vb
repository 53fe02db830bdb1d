Public Class frmFavoritenZuordnung

    Public Dokumenttypnr As Integer

End Class
