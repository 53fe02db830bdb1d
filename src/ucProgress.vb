Imports System.Windows.Forms
Public Class ucProgress
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Hosted in the form's status bar; Bar1 runs 0 to 100.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist nötig für den Windows Form Designer.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

End Class
