Public Class frmPartnerHost

End Class
