' ALLGEMEIN.UI: the splash screen base form and the controller that shows it for some seconds.
Namespace Global.ALLGEMEIN.UI

    Public Class SplashScreen
        Inherits System.Windows.Forms.Form

        Public Sub New()
            MyBase.New()
            Me.FormBorderStyle = FormBorderStyle.None
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ShowInTaskbar = False
        End Sub
    End Class

    Public NotInheritable Class SplashScreenController
        ''' <summary>Shows the screen at once and closes it when the given seconds have passed.</summary>
        Public Shared Sub Show(ByVal screen As SplashScreen, ByVal seconds As Integer)
            Dim t As New System.Windows.Forms.Timer
            t.Interval = Math.Max(1, seconds) * 1000
            AddHandler t.Tick, Sub(sender As Object, e As EventArgs)
                                   t.Stop()
                                   t.Dispose()
                                   screen.Close()
                                   screen.Dispose()
                               End Sub
            screen.Show()
            System.Windows.Forms.Application.DoEvents()
            t.Start()
        End Sub
    End Class

End Namespace
