''' <summary>
''' Takes a document made during the emergency solution into EDOKA: partner, document type and
''' the document's file go to frmDokumentbearbeitungBC in its emergency-import mode.
''' </summary>
Public Class frmNotfallimport

    ''' <summary>
    ''' Kept for the form's lifetime because the combo box is bound to its table; it is disposed in
    ''' the Closed handler.
    ''' </summary>
    Private Dokumenttypen As Sysadmin.DomainTable

    Private Sub frmNotfallimport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dokumenttypen = New Sysadmin.DomainTable("dokumenttyp", 0, "")
        ' Offers only active types, sorted by bezeichnung; ISNULL(aktiv, true) counts a type
        ' without an aktiv value as active.
        Dim dv As New DataView(Dokumenttypen.Tabledata.Tables(0), "ISNULL(aktiv, true) = true", "bezeichnung", DataViewRowState.CurrentRows)
        cbDokumenttyp.DataSource = dv
        cbDokumenttyp.DisplayMember = "bezeichnung"
        cbDokumenttyp.ValueMember = "dokumenttypnr"
    End Sub

    Private Sub btnDatei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatei.Click
        ' The dialog starts at the current path, and cancelling keeps it.
        OpenFileDialog1.FileName = txtDatei.Text
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then txtDatei.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub btnImportieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportieren.Click
        ' The partner number only has to pass IsNumeric; it is handed on as the text typed.
        If Not IsNumeric(txtPartnernr.Text) OrElse cbDokumenttyp.SelectedValue Is Nothing Then
            MsgBox("Bitte Partner-Nr. und Dokumenttyp angeben.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The file is optional: without one, the editing form is created through its parameterless
        ' constructor.
        If txtDatei.Text <> "" AndAlso Not IO.File.Exists(txtDatei.Text) Then
            MsgBox("Die Datei " & txtDatei.Text & " ist nicht vorhanden.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim frmBC As frmDokumentbearbeitungBC
        If txtDatei.Text <> "" Then frmBC = New frmDokumentbearbeitungBC(txtDatei.Text) Else frmBC = New frmDokumentbearbeitungBC
        frmBC.Notfallimport = True
        ' The user's profile, as the other callers hand it: its owner's teams are the document's teams.
        Dim profile As DataTable = Statushandling.Prozedur("dbo.pv_profil_select", "@mitarbeiternr", CInt(MitarbeiterNr), "@mandantnr", MandantNr)
        frmBC.Profile = profile
        ' Without a profile row, Profilnr keeps the editing form's own value.
        If profile.Rows.Count > 0 Then frmBC.Profilnr = profile.Rows(0)("profilnr")
        frmBC.Partnernr = txtPartnernr.Text
        frmBC.Dokumenttypnr = CLng(cbDokumenttyp.SelectedValue)
        frmBC.CreateDocument = True
        ' The dialog is modal, so the file field is cleared only after editing ends, ready for the
        ' next document.
        frmBC.ShowDialog()
        frmBC.Dispose()
        txtDatei.Text = ""
    End Sub

    Private Sub frmNotfallimport_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The guard covers a form closed before Load created the table.
        If Not Dokumenttypen Is Nothing Then Dokumenttypen.dispose()
    End Sub

End Class
