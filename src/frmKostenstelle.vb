''' <summary>
''' Points the inherited TableName at table kostenstelle when the form loads.
''' </summary>
Public Class frmKostenstelle

    Private Sub frmKostenstelle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "kostenstelle"
    End Sub

End Class
