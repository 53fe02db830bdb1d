''' <summary>Asks the reason for reactivating a closed document (txtLoeschgrund); OK only with a reason.</summary>
Public Class frmReaktivierungsgrund

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If Trim(txtLoeschgrund.Text) = "" Then
            Me.DialogResult = DialogResult.None
            txtLoeschgrund.Focus()
        End If
    End Sub

End Class
