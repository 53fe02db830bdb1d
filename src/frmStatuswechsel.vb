Public Class frmStatuswechsel

    Public currentstatus As String = ""
    Public Dokumentid As String = ""
    Public Mitarbeiternr As Integer

End Class
