''' <summary>
''' Loads the rolle table into the form through TableName when the form opens.
''' </summary>
Public Class frmDomainRolle

    Private Sub frmDomainRolle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "rolle"
    End Sub

End Class
