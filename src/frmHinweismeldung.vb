''' <summary>
''' Shows a message with a checkbox and an OK button, and adds Cancel when MsgBoxStyle asks for
''' OkCancel. On load the window sizes itself to fit Label1's text.
''' </summary>
Public Class frmHinweismeldung

    Public MsgBoxStyle As Microsoft.VisualBasic.MsgBoxStyle

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' And 7 keeps only the button bits, so OkCancel Or Exclamation (1 Or 48 = 49, and 49 And 7
        ' = 1) still shows Cancel.
        btnAbbrechen.Visible = (MsgBoxStyle And 7) = Microsoft.VisualBasic.MsgBoxStyle.OkCancel
        ' The text decides the size: the controls below it follow its height.
        Dim unten As Integer = Label1.Bottom + 16
        CheckBox1.Top = unten
        unten = CheckBox1.Bottom + 12
        Me.ClientSize = New Size(Math.Max(400, Label1.Right + 16), unten + btnOK.Height + 12)
        btnAbbrechen.Location = New Point(Me.ClientSize.Width - btnAbbrechen.Width - 16, unten)
        ' Without Cancel, OK moves into Cancel's place at the right edge.
        btnOK.Location = New Point(If(btnAbbrechen.Visible, btnAbbrechen.Left - btnOK.Width - 8, btnAbbrechen.Left), unten)
    End Sub

End Class
