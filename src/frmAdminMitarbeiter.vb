Public Class frmAdminMitarbeiter

End Class
