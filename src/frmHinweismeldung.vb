Public Class frmHinweismeldung

    Public MsgBoxStyle As Microsoft.VisualBasic.MsgBoxStyle

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnAbbrechen.Visible = (MsgBoxStyle And 7) = Microsoft.VisualBasic.MsgBoxStyle.OkCancel
    End Sub

End Class
