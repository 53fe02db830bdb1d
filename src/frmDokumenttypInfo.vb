''' <summary>The description of document type Key (sp_dokumenttyp_info); the caller sets the title.</summary>
Public Class frmDokumenttypInfo
    Inherits frmDatenliste

    Public Sub New()
        Text = "Dokumenttyp"
    End Sub

    Public Key As Integer

    Private Sub frmDokumenttypInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        grdDaten.DataSource = Statushandling.Prozedur("sp_dokumenttyp_info", "@dokumenttypnr", Key)
    End Sub

End Class
