''' <summary>
''' Points the form's TableName at applikationsdaten as it loads.
''' </summary>
Public Class frmApplication

    Private Sub frmApplication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "applikationsdaten"
    End Sub

End Class
