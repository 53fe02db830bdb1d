''' <summary>Shows the host master data of a partner whose number is typed in (sp_partner_details).</summary>
Public Class frmPartnerHost

    Private Sub btnAnzeigen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnzeigen.Click
        ' Dots are removed so a formatted number such as 1.234.567 reads as 1234567; Val makes
        ' text without leading digits 0.
        Dim t As DataTable = Statushandling.Prozedur("sp_partner_details", "@nrpar00", CInt(Val(txtPartnernr.Text.Replace(".", ""))))
        grdDaten.DataSource = t
        If t.Rows.Count = 0 Then Globals.MyMsg.show_standardmessage(22, MsgBoxStyle.Information)
    End Sub

    Private Sub txtPartnernr_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPartnernr.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the search; suppressing the key keeps it from reaching the text box.
            e.SuppressKeyPress = True
            btnAnzeigen_Click(sender, e)
        End If
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub

End Class
