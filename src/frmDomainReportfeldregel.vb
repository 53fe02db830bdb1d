''' <summary>
''' Loads the reportfeldregel table into the form through TableName when it opens.
''' </summary>
Public Class frmDomainReportfeldregel

    Private Sub frmDomainReportfeldregel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableName = "reportfeldregel"
    End Sub

End Class
