''' <summary>
''' Tenant choice for an employee who works for several tenants (mitarbeiter.fuermandant = 0): sets Globals.MandantNr
''' and MandantText to the tenant chosen in cbMandant when the dialog closes.
''' </summary>
Public Class Selektion_Mandant

    Private Sub Selektion_Mandant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim m As New edokadb.clsMyMandat
        m.cpMainConnectionProvider = conn
        cbMandant.DataSource = m.SelectAll()
        cbMandant.DisplayMember = "bezeichnung"
        cbMandant.ValueMember = "mandantnr"
        m.Dispose()
    End Sub

    Private Sub Selektion_Mandant_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If cbMandant.SelectedValue Is Nothing Then Exit Sub
        MandantNr = CInt(cbMandant.SelectedValue)
        MandantText = cbMandant.Text
    End Sub

End Class
