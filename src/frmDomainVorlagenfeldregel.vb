Public Class frmDomainVorlagenfeldregel

    Public cTransferkey As New Collection

End Class
