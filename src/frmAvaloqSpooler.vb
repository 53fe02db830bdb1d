Public Class frmAvaloqSpooler

    Public NoEdit As Integer
    Public FilesInSpooler As Boolean

End Class
