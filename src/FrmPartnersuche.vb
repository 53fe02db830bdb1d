''' <summary>
''' Partner search: partners by number or by a part of the name (sp_partnersuche); the chosen one is returned in PartnerNr
''' (0 = none) with its short name, delivery address, salutation and whether shipping instructions apply.
''' Partner_Suche reads one partner without the dialog.
''' </summary>
Public Class FrmPartnersuche

    Public Dokumenttypnrnr As Integer
    Public profilnr As Integer
    Public NurAbfrage As Boolean
    Public Dokumenterstellen As Boolean
    ''' <summary>
    ''' Set only by Partner_Uebernehmen, together with the four fields below it; 0 means no partner
    ''' was taken, after Cancel, an unknown number or an empty result.
    ''' </summary>
    Public PartnerNr As Integer
    Public PartnerKurzbezeichnnung As String = ""
    Public VIBeachten As Boolean
    Public zustelladresse As String = ""
    Public Anrede As String = ""

    ''' <summary>Takes partner partnernr (modus 1: by its number) without showing the dialog; PartnerNr 0 when it is unknown.</summary>
    Public Sub Partner_Suche(ByVal partnernr As String, ByVal modus As Integer)
        ' Val reads the leading digits of the text, so "123 x" gives 123 and a text without a
        ' leading number gives 0; the search term is left empty for this lookup.
        Dim t As DataTable = Statushandling.Prozedur("sp_partnersuche", "@nrpar00", CInt(Val(partnernr)), "@suchbegriff", "")
        If t.Rows.Count = 0 Then
            Partner_Uebernehmen(Nothing)
        Else
            ' When the procedure returns several rows, only the first is taken.
            Partner_Uebernehmen(t.Rows(0))
        End If
    End Sub

    ''' <summary>
    ''' Nothing resets every output field to its empty value, so a cancelled or failed lookup never
    ''' leaves the previous partner's data behind.
    ''' </summary>
    Private Sub Partner_Uebernehmen(ByVal r As DataRow)
        If r Is Nothing Then
            PartnerNr = 0
            PartnerKurzbezeichnnung = ""
            VIBeachten = False
            zustelladresse = ""
            Anrede = ""
        Else
            PartnerNr = CInt(r("nrpar00"))
            PartnerKurzbezeichnnung = r("bkpar00").ToString
            ' Any value other than 1 gives False; the column must hold a number, since CInt cannot
            ' convert DBNull.
            VIBeachten = CInt(r("vibeachten")) = 1
            zustelladresse = r("zustelladresse").ToString
            Anrede = r("anrede").ToString
        End If
    End Sub

    Private Sub btnSuchen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSuchen.Click
        Dim begriff As String = Trim(txtSuche.Text)
        ' A blank term leaves the grid and the OK button as they are.
        If begriff = "" Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Number 0 together with a term makes this a name search; the returned table becomes the
        ' grid's source, and the loop below then hides every column but number, short name and
        ' place.
        grdPartner.DataSource = Statushandling.Prozedur("sp_partnersuche", "@nrpar00", 0, "@suchbegriff", begriff)
        Me.Cursor = Cursors.Default
        For Each c As DataGridViewColumn In grdPartner.Columns
            c.Visible = c.Name = "nrpar00" Or c.Name = "bkpar00" Or c.Name = "ort"
        Next
        grdPartner.Columns("nrpar00").HeaderText = "Partner-Nr."
        grdPartner.Columns("bkpar00").HeaderText = "Bezeichnung"
        grdPartner.Columns("ort").HeaderText = "Ort"
        grdPartner.Columns("bkpar00").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' OK stays disabled on an empty result; with rows, focus moves to the grid so Enter takes
        ' the current row.
        btnOK.Enabled = grdPartner.Rows.Count > 0
        If grdPartner.Rows.Count > 0 Then grdPartner.Focus()
    End Sub

    Private Sub txtSuche_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSuche.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the default Enter handling before the search runs.
            e.SuppressKeyPress = True
            btnSuchen_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Also handles a cell double click; DataBoundItem is a DataRowView because the grid's source
    ''' is the DataTable set in btnSuchen_Click.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click, grdPartner.CellDoubleClick
        If grdPartner.CurrentRow Is Nothing Then Exit Sub
        Partner_Uebernehmen(CType(grdPartner.CurrentRow.DataBoundItem, DataRowView).Row)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub grdPartner_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grdPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps the grid from moving to the next row before the current
            ' one is taken.
            e.SuppressKeyPress = True
            btnOK_Click(sender, e)
        End If
    End Sub

    Private Sub btnAbbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAbbrechen.Click
        ' Clears the fields so a caller reading PartnerNr after Cancel sees 0.
        Partner_Uebernehmen(Nothing)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
