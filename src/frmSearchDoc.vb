Public Class frmSearchDoc

    Public Sub Show_Doc()
    End Sub

End Class
