''' <summary>
''' An e-mail to the partners of profile Profilnr (those with documents that match it), or to the partner entered
''' (Partnernr, when PartnerEingegeben): the recipients are listed, subject and text go to the mail program.
''' </summary>
Public Class frmMassenMail

    Public Profilnr As Integer
    Public Partnernr As String = ""
    Public PartnerEingegeben As Boolean

    Private Sub frmMassenMail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim nr As Integer = 0
        If PartnerEingegeben Then nr = CInt(Val(Partnernr))
        grdEmpfaenger.DataSource = Statushandling.Prozedur("sp_massenmail_empfaenger", "@profilnr", Profilnr, "@nrpar00", nr)
        lblEmpfaenger.Text = "Empfänger: " & grdEmpfaenger.Rows.Count
    End Sub

    Private Sub btnSenden_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSenden.Click
        Dim empfaenger As New System.Text.StringBuilder
        For Each r As DataGridViewRow In grdEmpfaenger.Rows
            empfaenger.Append(r.Cells("nrpar00").Value.ToString & " " & r.Cells("bkpar00").Value.ToString & ", " & r.Cells("adresse").Value.ToString & vbCrLf)
        Next
        Dim text As String = txtText.Text & vbCrLf & vbCrLf & "Empfänger:" & vbCrLf & empfaenger.ToString
        Try
            Process.Start("mailto:?subject=" & Uri.EscapeDataString(txtBetreff.Text) & "&body=" & Uri.EscapeDataString(text))
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
