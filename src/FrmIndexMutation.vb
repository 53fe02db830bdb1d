Public Class FrmIndexMutation

    Public Sub Update_Status(ByVal dokumentid As String, ByVal colddokumentid As String, ByVal modus As Integer, ByVal status As String)
    End Sub

End Class
