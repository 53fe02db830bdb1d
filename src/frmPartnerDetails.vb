''' <summary>The master data of partner Partnernr (sp_partner_details).</summary>
Public Class frmPartnerDetails
    Inherits frmDatenliste

    Public Sub New()
        Text = "Partnerdetails"
    End Sub

    Public Partnernr As Integer

    Private Sub frmPartnerDetails_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The caption from the constructor gets the partner number appended, so Partnernr must be
        ' set before the form is shown.
        Text = Text & " " & Partnernr
        grdDaten.DataSource = Statushandling.Prozedur("sp_partner_details", "@nrpar00", Partnernr)
    End Sub

End Class
