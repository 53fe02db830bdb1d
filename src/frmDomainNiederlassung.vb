''' <summary>
''' Loads the niederlassung table into the form through TableName when the form opens.
''' </summary>
Public Class frmDomainNiederlassung

    Private Sub frmDomainNiederlassung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "niederlassung"
    End Sub

End Class
