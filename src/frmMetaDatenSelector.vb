Public Class frmMetaDatenSelector

    Public Prop_DokumentID As String = ""
    Public Prop_DruckParameter As String = ""

    Public Sub genReport(ByVal druckparameter As String, ByVal parentform As Form)
    End Sub

End Class
