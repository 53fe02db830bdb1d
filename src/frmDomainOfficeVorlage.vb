Public Class frmDomainOfficeVorlage

End Class
