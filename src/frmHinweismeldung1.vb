''' <summary>
''' Shows a message with OK, and Cancel only for the OkCancel button style; the window grows to fit
''' Label1.
''' </summary>
Public Class frmHinweismeldung1

    Public MsgBoxStyle As Microsoft.VisualBasic.MsgBoxStyle

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnAbbrechen.Visible = (MsgBoxStyle And 7) = Microsoft.VisualBasic.MsgBoxStyle.OkCancel
        ' The text decides the size: the controls below it follow its height.
        Dim unten As Integer = Label1.Bottom + 16
        ' The width is at least 400. The buttons sit 16 below the text, with 12 left below them.
        Me.ClientSize = New Size(Math.Max(400, Label1.Right + 16), unten + btnOK.Height + 12)
        btnAbbrechen.Location = New Point(Me.ClientSize.Width - btnAbbrechen.Width - 16, unten)
        ' Without Cancel, OK takes Cancel's slot at the right edge.
        btnOK.Location = New Point(If(btnAbbrechen.Visible, btnAbbrechen.Left - btnOK.Width - 8, btnAbbrechen.Left), unten)
    End Sub

End Class
