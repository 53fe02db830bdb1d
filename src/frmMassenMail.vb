Public Class frmMassenMail

    Public Profilnr As Integer
    Public Partnernr As String = ""
    Public PartnerEingegeben As Boolean

End Class
