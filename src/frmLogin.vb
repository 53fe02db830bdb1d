''' <summary>
''' Login as another employee of the tenant, shown in test and training environments (Applikationsdaten.showlogin):
''' cbMitarbeiter lists the tenant's employees, OK makes the chosen one the current user (MitarbeiterNr, Sprache).
''' </summary>
Public Class frmLogin

    ''' <summary>
    ''' The employee chosen; -99999 tells EDOKAMain that the login was cancelled, and it closes.
    ''' </summary>
    Public Mitarbeiternr As Long

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = Mitarbeiter.SelectAllMandantMitarbeiter()
        dt.Columns.Add("anzeige", GetType(String), "ISNULL(name,'') + ' ' + ISNULL(vorname,'') + ' (' + ISNULL(tgnummer,'') + ')'")
        cbMitarbeiter.DataSource = dt
        cbMitarbeiter.DisplayMember = "anzeige"
        cbMitarbeiter.ValueMember = "mitarbeiternr"
        cbMitarbeiter.SelectedValue = CInt(Globals.MitarbeiterNr)
        Mitarbeiternr = Globals.MitarbeiterNr
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cbMitarbeiter.SelectedValue Is Nothing Then Exit Sub
        Mitarbeiternr = CLng(cbMitarbeiter.SelectedValue)
        Mitarbeiter.SelectMitarbeiterWithNr(Mitarbeiternr)
    End Sub

    Private Sub btnAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbrechen.Click
        Mitarbeiternr = -99999
    End Sub

End Class
