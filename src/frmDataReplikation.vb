''' <summary>Takes a partner the program does not know yet into its partners, with a short name (OK = taken over).</summary>
Public Class frmDataReplikation

    Private m_partnernr As Integer

    Public Sub New(ByVal partnernr As Integer)
        MyBase.New()
        InitializeComponent()
        m_partnernr = partnernr
        lblHinweis.Text = "Der Partner " & partnernr & " ist in EDOKA nicht vorhanden. Soll er übernommen werden?"
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If Trim(txtBezeichnung.Text) = "" Then
            txtBezeichnung.Focus()
            Exit Sub
        End If
        Statushandling.Prozedur("sp_partner_replizieren", "@nrpar00", m_partnernr, "@bkpar00", Trim(txtBezeichnung.Text))
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
