Public Class frmPartnerDetails

    Public Partnernr As Integer

End Class
