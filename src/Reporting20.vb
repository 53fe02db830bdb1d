' Reporting20: opens a report file that EDOKA has written from its database.
Namespace Global.Reporting20

    Public Class EDOKA_Reporting
        ' The report file carries its own data source; the login is not needed to open it.
        Public Sub New(ByVal user As String, ByVal passwort As String, ByVal server As String, ByVal datenbank As String)
        End Sub

        ''' <summary>Opens folder\reportname with the program the system has for its type.</summary>
        Public Sub ShowMetaDataReport(ByVal folder As String, ByVal reportname As String, ByVal params As String, ByVal title As String, ByVal parent As Form)
            Dim psi As New ProcessStartInfo(IO.Path.Combine(folder, reportname))
            psi.UseShellExecute = True
            psi.Arguments = params
            Process.Start(psi)
        End Sub
    End Class

End Namespace
