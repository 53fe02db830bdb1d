''' <summary>
''' Copies document propDokumentID (type propDokumentTyp) to a partner, the hit list's partner unless another is
''' chosen, under a new id, with its file and values; the copy starts in the first status of its type.
''' </summary>
Public Class frmDokumentKopieren

    Private m_partnernr As Integer
    Public propDokumentID As String = ""
    Public propDokumentTyp As Integer
    Public propProfilDataTable As DataTable
    Public propProfilNr As Integer
    Public propDokumentBez As String = ""
    Public propDokumentDatum As Object

    Public Sub New(ByVal partnernr As Integer)
        MyBase.New()
        InitializeComponent()
        m_partnernr = partnernr
    End Sub

    Private Sub frmDokumentKopieren_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblDokument.Text = propDokumentID & " " & propDokumentBez
        If Not propDokumentDatum Is Nothing AndAlso Not IsDBNull(propDokumentDatum) Then lblDokument.Text &= " vom " & Format(propDokumentDatum, "dd.MM.yyyy")
        txtPartner.Text = CStr(m_partnernr)
        txtBezeichnung.Text = propDokumentBez
        Partner_Anzeigen()
    End Sub

    Private Sub Partner_Anzeigen()
        Dim p As New FrmPartnersuche
        p.Partner_Suche(txtPartner.Text, 1)
        lblPartnername.Text = p.PartnerKurzbezeichnnung
        ' OK is enabled only when the lookup finds a nonzero partner number. This runs on load,
        ' when the field loses focus and after the search dialog, so the button always reflects
        ' the current text.
        btnOK.Enabled = p.PartnerNr <> 0
        p.Dispose()
    End Sub

    Private Sub txtPartner_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtPartner.Leave
        Partner_Anzeigen()
    End Sub

    Private Sub btnPartnersuche_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPartnersuche.Click
        Dim p As New FrmPartnersuche
        p.Dokumenttypnrnr = propDokumentTyp
        p.profilnr = propProfilNr
        p.Dokumenterstellen = True
        p.ShowDialog()
        ' If the search dialog returns partner number 0, the typed partner is kept and looked up
        ' again.
        If p.PartnerNr <> 0 Then txtPartner.Text = CStr(p.PartnerNr)
        p.Dispose()
        Partner_Anzeigen()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Val reads only the leading digits, so "12ab" becomes 12 and empty text becomes 0.
        Dim partner As Integer = CInt(Val(txtPartner.Text))
        ' The check runs against the target partner and not the source document's partner. If it
        ' fails, a standard message is shown and nothing is copied.
        If Not DivFnkt.Ist_Berechtigt(propDokumentTyp, MitarbeiterNr, partner, "", 2, 0, 0, 0) Then
            MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The new id is created here and passed to the procedure, so the same value can be shown
        ' in the confirmation afterwards.
        Dim neu As String = DivFnkt.Generate_Key
        ' Parameters are passed as name and value pairs. The description is trimmed before it is
        ' sent.
        Statushandling.Prozedur("sp_dokument_kopieren", "@dokumentid", propDokumentID, "@neu", neu, "@nrpar00", partner,
                                       "@bezeichnung", Trim(txtBezeichnung.Text), "@mitarbeiternr", CInt(MitarbeiterNr))
        MsgBox("Das Dokument wurde als " & neu & " kopiert.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub btnAbbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAbbrechen.Click
        Me.Close()
    End Sub

End Class
