''' <summary>
''' Zeigt Informationen zur aktuellen Programmversion an
''' </summary>
Partial Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer texts of Label1 and Label3 are replaced here, so the version and date
        ' shown come from Version and Versionsdatum.
        Label1.Text = "Version " & Version
        Label3.Text = Versionsdatum
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
