''' <summary>
''' Start of the program (StartupObject ElneVex.mMain).
''' </summary>
Public Module mMain

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New EDOKAMain)
    End Sub

    Public Class SingleInstance

        ''' <summary>
        ''' The main window of the single instance passes its window messages on through WndProc2.
        ''' </summary>
        Public Interface ISingleInstanceForm
            Delegate Sub _WndProc(ByRef m As Message)
            Event WndProc2 As _WndProc
        End Interface

    End Class

End Module
