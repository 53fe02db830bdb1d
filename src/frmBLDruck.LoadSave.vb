Imports System.Data.SqlClient

Partial Public Class frmBLDruck
    Inherits System.Windows.Forms.Form

#Region "Properties"

    ''' <summary>Partner whose bank-retained documents are handed over (set by frmBLDossier).</summary>
    Public Property NRPAR00() As Integer
        Get
            Return m_nrpar00
        End Get
        Set(ByVal Value As Integer)
            ' Must be set before the form loads: Load passes it to Generic_Select(8) and
            ' Generic_Select(19), and Aushaendigung_Sichern stores it as iNrpar00 on the delivery.
            m_nrpar00 = Value
        End Set
    End Property

    Public Property BKPAR00() As String
        Get
            Return m_bkpar00
        End Get
        Set(ByVal Value As String)
            ' Read once in Load, where it is appended to the designer caption; setting it after
            ' Load does not change the window title.
            m_bkpar00 = Value
        End Set
    End Property

    Public Property Profilnr() As Integer
        Get
            Return m_profilnr
        End Get
        Set(ByVal Value As Integer)
            ' Sent by Generic_Select(7) only while TeamZustaendig still equals MitarbeiterNr; in
            ' the other case profile 0 is sent instead.
            m_profilnr = Value
        End Set
    End Property

    ''' <summary>The partner's dossier as frmBLDossier shows it; its documents not yet handed over go with the delivery.</summary>
    Public Property BLDossier() As DataTable
        Get
            Return m_Bldossier
        End Get
        Set(ByVal Value As DataTable)
            m_Bldossier = Value
        End Set
    End Property

    ''' <summary>Kept by the receipt's WordLib, which restores the notes and reports the status change.</summary>
    Private Property send_statusmessage() As Boolean
        Get
            ' There is no backing field in this form. Reads and writes go straight to w, so w must
            ' be assigned before either accessor runs.
            Return w.send_statusmessage
        End Get
        Set(ByVal Value As Boolean)
            w.send_statusmessage = Value
        End Set
    End Property

    ''' <summary>
    ''' Like send_statusmessage, this passes through to w and keeps no local copy.
    ''' </summary>
    Private Property Save_Notizen() As DataTable
        Get
            Return w.Save_Notizen
        End Get
        Set(ByVal Value As DataTable)
            w.Save_Notizen = Value
        End Set
    End Property

#End Region

#Region "Form Events"

    Private Sub frmBLDruck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Extends the caption from the designer with the partner's short name instead of replacing
        ' it.
        Me.Text = Me.Text & Me.BKPAR00
        ' Dokumenttypnr must be set before SelectOne and before Generic_Select(2) and
        ' Generic_Select(14), which send it as a parameter.
        Dokumenttypnr = get_bldokumenttyp()
        Dokumenttyp.cpMainConnectionProvider = conn
        Dokumenttyp.iDokumenttypnr = Dokumenttypnr
        ' SelectOne fills Dokumenttyp, so Aushaendigung_Sichern can later copy its sBezeichnung
        ' onto the delivery.
        Dokumenttyp.SelectOne()
        ' This generated key is the receipt's document id. Aushaendigung_Sichern stores it as
        ' sDokumentid_quittung, and Notizen_Sichern writes every note under it.
        Dokumentid = DivFnkt.Generate_Key
        ' Starting TeamZustaendig equal to the user makes Generic_Select(7) look up teams by
        ' Profilnr and the user's own number.
        TeamZustaendig = MitarbeiterNr

        mcbstatus = New MultiComboBox(cbdokumentstatus)
        mcbstatus.DisplayColumnName = "Bezeichnung"
        mcbstatus.ValueColumnName = "dokumentstatusnr"
        mcbstatus.Fill_Data(Generic_Select(2), False)
        ' The first status row becomes the default, and SaveStatus and FirstStatus both start from
        ' that same value.
        If mcbstatus.Items.Count > 0 Then mcbstatus.SelectedIndex = 0
        SaveStatus = mcbstatus.SelectedValue
        FirstStatus = SaveStatus

        mcbzust = New MultiComboBox(cbzustaendiger)
        mcbzust.DisplayColumnName = "name"
        mcbzust.ValueColumnName = "mitarbeiternr"
        mcbzust.Fill_Data(Generic_Select(3), False)
        mcbzust.SelectedValue = MitarbeiterNr

        mcbverantwortlich = New MultiComboBox(cbverantwortlich)
        mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        mcbverantwortlich.ValueColumnName = "mitarbeiternr"
        FillMcbVerantwortlich()
        SaveVerantwortlicher = MitarbeiterNr

        mcbblv = New MultiComboBox(cbblv)
        mcbblv.DisplayColumnName = "mitarbeiter"
        mcbblv.ValueColumnName = "mitarbeiternr"
        mcbblv.Fill_Data(Generic_Select(9), False)
        mcbblv.SelectedValue = MitarbeiterNr

        ' The adviser number is fetched once and preselected in two places: as kube and as the
        ' right-hand signatory.
        Dim kube As Integer = get_zustaendiger_kube()
        mcbkube = New MultiComboBox(cbkube)
        mcbkube.DisplayColumnName = "name"
        mcbkube.ValueColumnName = "mitarbeiternr"
        mcbkube.Fill_Data(Generic_Select(8), False)
        mcbkube.SelectedValue = kube
        ' The handler is attached only after the list is filled and preselected, so preselecting
        ' the value during load does not run cbkube_SelectedIndexChanged.
        AddHandler mcbkube.SelectedIndexChanged, AddressOf cbkube_SelectedIndexChanged

        mcbunterschriftrechts = New MultiComboBox(cbUnterschriftrechts)
        mcbunterschriftrechts.DisplayColumnName = "name"
        mcbunterschriftrechts.ValueColumnName = "mitarbeiternr"
        mcbunterschriftrechts.Fill_Data(Generic_Select(3), True)
        mcbunterschriftrechts.SelectedValue = kube

        mcbteam = New MultiComboBox(cbteam)
        mcbteam.DisplayColumnName = "bezeichnung"
        mcbteam.ValueColumnName = "teamnr"
        refresh_team()
        If mcbteam.Items.Count > 0 Then mcbteam.SelectedIndex = 0

        Load_Notizen()
        load_Mitarbeiter()
        Get_Anhaenge()

        ' The documents handed over since the last delivery; a periodic delivery order is the default basis.
        dokumenteab = Nothing
        ' dokumenteab is cleared first. Unless letzte_auslieferung assigns it,
        ' Aushaendigung_Sichern leaves daDokumenteab unset.
        letzte_auslieferung()
        ' The period ends at the moment the form opened, not at the moment of saving.
        dokumentebis = Now
        tblperi = Generic_Select(19)
        ' When a periodic order exists, basis 3 is checked and dated from the first row's
        ' auftragsdatum. Without one, basis 3 cannot be chosen at all.
        If tblperi.Rows.Count > 0 Then
            cbgrundlage3.Checked = True
            dtgrundlage3.Value = tblperi.Rows(0).Item("auftragsdatum")
        Else
            cbgrundlage3.Enabled = False
        End If

        rbAushaendigungBLV.Checked = True
        cbDel2Page.Checked = False
        ' The handler is called directly so its effect applies even when Checked was already
        ' False, because in that case no CheckedChanged event is raised.
        cbDel2Page_CheckedChanged(Me, EventArgs.Empty)
        ' This marks the end of loading. It is cleared only after every control above has been
        ' filled and preselected.
        m_onload = False
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        ' Cancel tells the caller that no delivery was saved.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the delivery, creates its receipt in Word (Dokument_Bearbeiten, which also starts the print job), saves the
    ''' notes and creates the chosen attachment. Dokument_Bearbeiten hides the form on success and shows it again after
    ''' a failure, so a visible form means the delivery was not made.
    ''' </summary>
    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        ' At least one of the five bases must be checked. With none checked, nothing is saved and
        ' the button stays enabled.
        If Not (cbgrundlage1.Checked Or cbgrundlage2.Checked Or cbgrundlage3.Checked Or cbgrundlage4.Checked Or cbgrundlage5.Checked) Then
            MsgBox("Bitte wählen Sie die Grundlage der Aushändigung.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Disabled so that a second click cannot insert a second delivery while this one is still
        ' running.
        btnWeiter.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The delivery row must be inserted first. Aushaendigungnr, which the rollback below
            ' deletes by, is set only by this call.
            Aushaendigung_Sichern()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            btnWeiter.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        Try
            Dokument_Bearbeiten(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Forces the form visible, so the check below treats an exception the same way as a
            ' failed receipt.
            Me.Visible = True
            btnWeiter.Enabled = True
        End Try
        Me.Cursor = Cursors.Default
        ' A visible form means the receipt was not made. The delivery row inserted above is
        ' therefore deleted again by its number.
        If Me.Visible Then
            Dim al As New ElneVex.edokadb.clsEDEX_BL_Auslieferung
            al.iAuslieferungnr = Aushaendigungnr
            al.Delete()
            al.Dispose()
            Exit Sub
        End If
        ' Notes are saved only after a successful receipt, under the same Dokumentid as the
        ' receipt.
        Notizen_Sichern()
        ' CInt of an empty selection (Nothing) gives 0, so an attachment is created only for a
        ' selected value above 0.
        If CInt(cbbeilage.SelectedValue) > 0 Then Anhang_Erstellen(CInt(cbbeilage.SelectedValue))
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

#End Region

#Region "Speichern"

    Private Sub Aushaendigung_Sichern()
        ' Copies the form state into EditDok and inserts it. This relies on Load having run
        ' SelectOne and generated Dokumentid.
        EditDok.sBezeichnung = Dokumenttyp.sBezeichnung
        EditDok.sDokumentid_quittung = Dokumentid
        EditDok.sQuittungsflag = ""
        EditDok.iNrpar00 = NRPAR00
        EditDok.iStatus = 1
        ' Creation and mutation time are both set to the current time, because this always writes
        ' a new row.
        EditDok.daErstellt_am = Now
        EditDok.daMutiert_am = Now
        EditDok.iMutierer = MitarbeiterNr
        EditDok.bAktiv = True
        EditDok.bGrundlage1 = cbgrundlage1.Checked
        ' Each basis date is written even when its checkbox is unchecked; only the matching flag
        ' says whether the date counts.
        EditDok.daGrundlage1_Datum = dtgrundlage1.Value
        EditDok.bGrundlage2 = cbgrundlage2.Checked
        EditDok.daGrundlage2_Datum = dtgrundlage2.Value
        EditDok.bGrundlage3 = cbgrundlage3.Checked
        EditDok.daGrundlage3_Datum = dtgrundlage3.Value
        EditDok.bGrundlage4 = cbgrundlage4.Checked
        EditDok.daGrundlage4_Datum = dtgrundlage4.Value
        EditDok.bAushaendigung_blv = rbAushaendigungBLV.Checked
        ' CInt of a missing selection (Nothing) yields 0 rather than an error, so an unselected
        ' employee is stored as 0.
        EditDok.iBlv = CInt(mcbblv.SelectedValue)
        EditDok.bAushaendigung_kube = rbAushaendigungKube.Checked
        EditDok.iKube = CInt(mcbkube.SelectedValue)
        EditDok.bAushaendigungsart_persoenlich = rbpersoenlich.Checked
        EditDok.bAushaendigungsart_post = rbzustellungpost.Checked
        EditDok.bAushaendigung_verschlossen = rbverschlossen.Checked
        EditDok.bAushaendigung_nicht_verschlossen = rbnichtverschlossen.Checked
        EditDok.bBeilage_zur_Quittung1 = cbbeilage1.Checked
        EditDok.bBeilage_zur_Quittung2 = cbbeilage2.Checked
        EditDok.bBeilage_zur_Quittung3 = cbbeilage3.Checked
        EditDok.sBeilage_zur_Quittung_text = txtBeilage.Text
        EditDok.sBemerkung = txtbemerkung.Text
        ' If dokumenteab was left unset, daDokumenteab keeps whatever EditDok already holds.
        If dokumenteab <> Nothing Then EditDok.daDokumenteab = dokumenteab
        EditDok.daDokumentebis = dokumentebis
        EditDok.Insert()
        ' The number assigned by Insert is kept for btnWeiter_Click, which deletes the row by this
        ' number if the receipt fails.
        Aushaendigungnr = EditDok.iAuslieferungnr.Value
    End Sub

    Private Sub Notizen_Sichern()
        ' Each note row is sent separately through SP_Dokument_Notizen, on its own new connection.
        For Each r As DataRow In Notizen.Rows
            Dim sqlcmd As New SqlCommand("dbo.SP_Dokument_Notizen", New SqlConnection(sConnectionString))
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.AddWithValue("@dokumentid", Dokumentid)
            ' A row without a notiznr is passed as 0; any other value is passed as it is.
            sqlcmd.Parameters.AddWithValue("@notiznr", IIf(r("notiznr") Is DBNull.Value, 0, r("notiznr")))
            sqlcmd.Parameters.AddWithValue("@betreff", r("betreff"))
            sqlcmd.Parameters.AddWithValue("@value", r("notiz"))
            sqlcmd.Parameters.AddWithValue("@aktiv", r("aktiv"))
            sqlcmd.Parameters.AddWithValue("@mutierer", r("mutierer"))
            ' ersteller is always the current user, while mutierer is taken from the row itself.
            sqlcmd.Parameters.AddWithValue("@ersteller", MitarbeiterNr)
            sqlcmd.Connection.Open()
            Try
                sqlcmd.ExecuteNonQuery()
            Finally
                ' Disposing the connection closes it. An exception from ExecuteNonQuery still
                ' propagates after this cleanup, and the remaining rows are skipped.
                sqlcmd.Connection.Dispose()
                sqlcmd.Dispose()
            End Try
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Maps a selector number to a stored procedure and its parameters, runs it on conn's
    ''' connection, and returns the rows. The mapped selectors are 2, 3, 7, 8, 9, 13, 14, 17, 18 and
    ''' 19.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable
        Dim cmd As New SqlCommand
        ' An unmapped typ leaves CommandText empty. The command then fails at Fill, and the error
        ' is wrapped below.
        Select Case typ
            Case 2
                cmd.CommandText = "dbo.SP_Dokumentbearbeitung_StatusSelektion"
            Case 3
                cmd.CommandText = "dbo.SP_Dokumentbearbeitung_Mitarbeiter"
            Case 7
                cmd.CommandText = "dbo.sp_dokumentbearbeitung_team"
            Case 8
                cmd.CommandText = "dbo.sp_dokumentbearbeitung_kube"
            Case 9
                cmd.CommandText = "dbo.sp_edex_bl_get_blvnl"
            Case 13
                cmd.CommandText = "dbo.sp_dokumentbearbeitung_ist_kundenberater"
            Case 14
                cmd.CommandText = "dbo.sp_archiv_getschema_doc"
            Case 17
                cmd.CommandText = "dbo.SP_ValueSelect"
            Case 18
                cmd.CommandText = "dbo.sp_edex_bl_get_beilagen"
            Case 19
                cmd.CommandText = "dbo.sp_edex_bl_get_peridata"
        End Select
        cmd.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable
        Dim sda As New SqlDataAdapter(cmd)
        ' The connection belongs to conn and is not disposed here. Fill opens and closes it itself
        ' when it is closed, and leaves it open when it already was open.
        cmd.Connection = conn.scoDBConnection
        Try
            ' Selectors 3 and 18 send no parameters at all.
            Select Case typ
                Case 2
                    ' In this SqlParameter constructor the last argument is the value; the
                    ' arguments in between set nullability, precision, scale and source settings.
                    cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    cmd.Parameters.Add(New SqlParameter("@bck", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Case 7
                    ' While TeamZustaendig equals the user, as Load sets it, Profilnr and the
                    ' user's number are sent. Otherwise profile 0 and the number in TeamZustaendig
                    ' are sent.
                    If TeamZustaendig = MitarbeiterNr Then
                        cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Profilnr))
                        cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    Else
                        cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                        cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, TeamZustaendig))
                    End If
                Case 8
                    ' The partner number is sent as text here, unlike the Int parameter used for
                    ' it in cases 13 and 19.
                    cmd.Parameters.Add(New SqlParameter("@partnernr", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NRPAR00.ToString))
                Case 9
                    cmd.Parameters.Add(New SqlParameter("@niederlassungnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Case 13
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NRPAR00))
                    cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 14
                    cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                Case 17
                    cmd.Parameters.Add(New SqlParameter("@Datenherkunft", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, "&AlleMitarbeiter&"))
                Case 19
                    cmd.Parameters.Add(New SqlParameter("@blkundenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NRPAR00))
            End Select
            sda.Fill(dt)
            Return dt
        Catch ex As Exception
            ' Rethrows with the procedure name in the message and the original exception as
            ' InnerException, so the failing query can be identified.
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            ' Disposing the command and the adapter leaves conn's connection in place.
            cmd.Dispose()
            sda.Dispose()
        End Try
    End Function

End Class
