Public Class frmProfilinfo

    Public ProfilNr As Integer

End Class
