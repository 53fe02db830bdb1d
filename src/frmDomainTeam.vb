''' <summary>
''' Loads the team table into the form through TableName when the form opens.
''' </summary>
Public Class frmDomainTeam

    Private Sub frmDomainTeam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "team"
    End Sub

End Class
