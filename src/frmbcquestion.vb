Public Class frmbcquestion
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Chosen for barcode labels: sets bckdokument before closing, so the caller sees it after
    ''' ShowDialog returns Abort.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        bckdokument = True
        Me.Close()
    End Sub
End Class
