''' <summary>
''' Points the form's TableName at the mitarbeiter table as it loads.
''' </summary>
Public Class frmAdminMitarbeiter

    Private Sub frmAdminMitarbeiter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "mitarbeiter"
    End Sub

End Class
