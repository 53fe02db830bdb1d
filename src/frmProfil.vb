''' <summary>
''' The employee's hit-list profiles: name, description, standard profile and what the list shows (the documents the
''' employee is responsible for, partners, document types, inactive documents); new, save, delete. ProfilNr is the
''' profile chosen on closing; Profile_Geaendert tells that the profile the list showed was changed or deleted.
''' </summary>
Public Class frmProfil

    ''' <summary>
    ''' Set by the caller to preselect a profile. While the form is open it follows the selected
    ''' list entry, and it is 0 from btnNeu until the next save.
    ''' </summary>
    Public ProfilNr As Integer
    Public Profile_Geaendert As Boolean

    ''' <summary>
    ''' The profile number the form opened with. Saving or deleting that number sets
    ''' Profile_Geaendert, and closing with ProfilNr 0 falls back to it.
    ''' </summary>
    Private m_start As Integer
    Private m_profile As DataTable
    ''' <summary>
    ''' True while the list is rebound, so the SelectedIndexChanged events raised by setting
    ''' DataSource do not read rows from a half-bound list.
    ''' </summary>
    Private m_laden As Boolean

    Private Sub frmProfil_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_start = ProfilNr
        Profile_Laden(ProfilNr)
    End Sub

    Private Sub Profile_Laden(ByVal auswahl As Integer)
        m_laden = True
        ' All profiles of the employee and client are reloaded on each call, so a save or delete
        ' shows in the list at once.
        m_profile = Statushandling.Prozedur("pv_profil_select", "@mitarbeiternr", CInt(MitarbeiterNr), "@mandantnr", MandantNr)
        lstProfile.DataSource = m_profile
        lstProfile.DisplayMember = "bezeichnung"
        lstProfile.ValueMember = "profilnr"
        m_laden = False
        ' With auswahl 0 (after a delete, or with no preset profile) the list keeps the row that
        ' binding left selected.
        If auswahl <> 0 Then lstProfile.SelectedValue = auswahl
        ' Called directly because the handler was blocked during binding, and setting
        ' SelectedValue to the row already selected raises no event. This fills the fields in both
        ' cases.
        lstProfile_SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub lstProfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstProfile.SelectedIndexChanged
        ' Besides skipping binding, this also skips the event raised by ClearSelected in btnNeu,
        ' so the blank fields set there are not overwritten.
        If m_laden OrElse lstProfile.SelectedIndex < 0 Then Exit Sub
        Dim r As DataRow = CType(lstProfile.SelectedItem, DataRowView).Row
        ProfilNr = CInt(r("profilnr"))
        txtBezeichnung.Text = r("bezeichnung").ToString
        txtBeschreibung.Text = r("beschreibung").ToString
        ' A NULL standard or inklalt value reads as unchecked instead of failing in CBool.
        chkStandard.Checked = Not IsDBNull(r("standard")) AndAlso CBool(r("standard"))
        ' The own-documents filter counts as on whenever vma holds any text. Saving writes the
        ' employee's own number there.
        chkEigene.Checked = r("vma").ToString <> ""
        txtPartner.Text = r("dpartner").ToString
        txtDokumenttypen.Text = r("ddokart").ToString
        chkInaktive.Checked = Not IsDBNull(r("inklalt")) AndAlso CBool(r("inklalt"))
    End Sub

    Private Sub btnNeu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNeu.Click
        lstProfile.ClearSelected()
        ' 0 tells the save procedure to create a new profile and makes btnLoeschen do nothing.
        ProfilNr = 0
        txtBezeichnung.Text = ""
        txtBeschreibung.Text = ""
        chkStandard.Checked = False
        chkEigene.Checked = True
        txtPartner.Text = ""
        txtDokumenttypen.Text = ""
        chkInaktive.Checked = False
        txtBezeichnung.Focus()
    End Sub

    Private Sub btnSpeichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSpeichern.Click
        ' A profile needs a name. A blank one only returns focus to the field, and nothing is
        ' saved.
        If Trim(txtBezeichnung.Text) = "" Then
            txtBezeichnung.Focus()
            Exit Sub
        End If
        Dim nr As Integer
        Using cn As New SqlClient.SqlConnection(Globals.sConnectionString), cmd As New SqlClient.SqlCommand("sp_trefferliste_profil_sichern", cn)
            cmd.CommandType = CommandType.StoredProcedure
            ' @profilnr goes in as the profile to update and comes back as the number stored. For
            ' example, 0 goes in for a new profile and 17 comes back.
            cmd.Parameters.Add("@profilnr", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@profilnr").Value = ProfilNr
            cmd.Parameters.AddWithValue("@mitarbeiternr", CInt(MitarbeiterNr))
            cmd.Parameters.AddWithValue("@mandantnr", MandantNr)
            cmd.Parameters.AddWithValue("@bezeichnung", Trim(txtBezeichnung.Text))
            cmd.Parameters.AddWithValue("@beschreibung", Trim(txtBeschreibung.Text))
            cmd.Parameters.AddWithValue("@standard", If(chkStandard.Checked, 1, 0))
            cmd.Parameters.AddWithValue("@vma", If(chkEigene.Checked, CStr(MitarbeiterNr), ""))
            cmd.Parameters.AddWithValue("@dpartner", Trim(txtPartner.Text))
            cmd.Parameters.AddWithValue("@ddokart", Trim(txtDokumenttypen.Text))
            cmd.Parameters.AddWithValue("@inklalt", If(chkInaktive.Checked, 1, 0))
            cn.Open()
            cmd.ExecuteNonQuery()
            nr = CInt(cmd.Parameters("@profilnr").Value)
        End Using
        ' Only a save of the opening profile counts as a change. Saving another or a new profile
        ' leaves the flag as it was.
        If nr = m_start Then Profile_Geaendert = True
        ' Reselecting the saved number puts it back into ProfilNr through the selection handler.
        Profile_Laden(nr)
    End Sub

    Private Sub btnLoeschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoeschen.Click
        If ProfilNr = 0 Then Exit Sub
        If MsgBox("Profil """ & txtBezeichnung.Text & """ löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Statushandling.Prozedur("sp_trefferliste_profil_loeschen", "@profilnr", ProfilNr, "@mitarbeiternr", CInt(MitarbeiterNr))
        ' Compared before reloading, because Profile_Laden(0) replaces ProfilNr with whatever row
        ' binding selects.
        If ProfilNr = m_start Then Profile_Geaendert = True
        Profile_Laden(0)
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSchliessen.Click
        ' Leaving while an unsaved new profile is entered returns the opening profile, not 0.
        If ProfilNr = 0 Then ProfilNr = m_start
        Me.Close()
    End Sub

End Class
