''' <summary>
''' The start-up screen EDOKAMain shows while init_system runs: the program's name, version and date.
''' </summary>
Public Class Splash

    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = "Version " & Version & " vom " & Versionsdatum & vbCrLf & "wird gestartet..."
    End Sub

End Class
