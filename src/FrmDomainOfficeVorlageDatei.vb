Public Class FrmDomainOfficeVorlageDatei

    Public Function Get_From_DB(ByVal officevorlagenr As Integer, ByVal pfad As String, ByVal anzeigen As Boolean) As String
    End Function

End Class
