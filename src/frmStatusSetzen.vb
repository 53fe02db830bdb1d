''' <summary>Sets the document in TextBox1 to any status of its status type (system administrators).</summary>
Public Class frmStatusSetzen

    ''' <summary>
    ''' Stays 0 when the document has no responsible employee; btnOK then passes MitarbeiterNr
    ''' instead.
    ''' </summary>
    Private m_verantwortlich As Integer

    ''' <summary>
    ''' TextBox1 must already hold the document id when the form loads, because the type is read
    ''' from it here; an unknown type gives 0.
    ''' </summary>
    Private Sub frmStatusSetzen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim dok As New edokadb.clsDokument
        dok.cpMainConnectionProvider = conn
        dok.sDokumentid = New SqlTypes.SqlString(TextBox1.Text)
        dok.SelectOne()
        If Not dok.iVerantwortlich.IsNull Then m_verantwortlich = dok.iVerantwortlich.Value
        Dim typ As Integer = If(dok.iDokumenttypnr.IsNull, 0, dok.iDokumenttypnr.Value)
        dok.Dispose()
        cboStatus.DataSource = Statushandling.Prozedur("SP_Dokumentbearbeitung_StatusSelektion", "@dokumenttypnr", typ,
            "@dokumentid", TextBox1.Text, "@fnkt", 2, "@mitarbeiternr", CInt(MitarbeiterNr), "@bck", 0)
        cboStatus.DisplayMember = "Bezeichnung"
        cboStatus.ValueMember = "dokumentstatusnr"
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' With nothing selected, nothing is written and the dialog stays open.
        If cboStatus.SelectedValue Is Nothing Then Exit Sub
        Dim sh As New Statushandling
        ' Falls back to MitarbeiterNr when the document has no responsible employee.
        sh.insert_history_status(CInt(cboStatus.SelectedValue), TextBox1.Text, If(m_verantwortlich = 0, CInt(MitarbeiterNr), m_verantwortlich))
        sh.Dispose()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
