Public Class frmMehrfachdruck

    Public Sub InitForm()
    End Sub

    Public Sub DruckAnfrage(ByVal archivDokumente As Collection, ByVal officeDokumente As Collection)
    End Sub

End Class
