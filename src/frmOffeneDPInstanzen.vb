Public Class frmOffeneDPInstanzen

    Public Function Generic_Select(ByVal typ As Integer) As DataTable
    End Function

End Class
