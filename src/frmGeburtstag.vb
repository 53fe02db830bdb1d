''' <summary>
''' Shows, on load, the message that MyMsg returns for number 270 in a label, and closes when the
''' close button is clicked.
''' </summary>
Public Class frmGeburtstag

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmGeburtstag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set on every load, so this message replaces any text the label had in the designer.
        Me.lblGeburtstagsText.Text = MyMsg.Get_Meldungstext(270)
    End Sub
End Class
