Public Class frmNotes

    Public ondemand As AxARSOLELib.AxArsOle
    Public notes As DataTable

End Class
