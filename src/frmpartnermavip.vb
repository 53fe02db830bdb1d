''' <summary>
''' Sets TableName to "partnermavip" when the form loads, before it is first shown.
''' </summary>
Public Class frmpartnermavip

    Private Sub frmpartnermavip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "partnermavip"
    End Sub

End Class
