Public Class frmProfil

    Public ProfilNr As Integer
    Public Profile_Geaendert As Boolean

End Class
