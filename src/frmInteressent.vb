''' <summary>The data of prospect (EDOKA Interessent) Partnernr; Display shows it read-only.</summary>
Public Class frmInteressent
    Inherits frmDatenliste

    Public Sub New()
        Text = "Interessent"
    End Sub

    Public Partnernr As Integer
    Public Display As Boolean

    Private Sub frmInteressent_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = Text & " " & Partnernr
        grdDaten.ReadOnly = Display
        grdDaten.DataSource = Statushandling.Prozedur("sp_partner_details", "@nrpar00", Partnernr)
    End Sub

End Class
