' Prepares the document form for either creating a new document or editing an existing one, then
' checks whether processing may go on. DoNoEdit first loads the form and fills in the partner
' fields. It then runs a fixed series of checks: confirmation prompt, partner type, creation
' permission, address, a closed account against contract document types, mandatory field values
' and team selection. Only after all of these pass does it call Dokument_Bearbeiten.
' Generic_Select is the shared data path: an integer picks a stored procedure and its parameters
' from form state, and the result comes back as a DataTable. The On_Load flag is true while
' loading so the combo Leave handlers do not reload the team list, and notes are edited in the
' in-memory Notizen table through the frmNotizen dialog.
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1List
Imports System.Data

Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form

#Region " Declarations "
#End Region

    ''' <summary>
    ''' Entry point after the form is set up. A new progress form is created on each call and closed
    ''' further down, before any of the validation messages can appear.
    ''' </summary>
    Public Sub DoNoEdit()
        progress = New frmProgress
        On_Load = True
        w.save_stv = stv
        TabControl2.Enabled = True
        ' Create mode loads the empty form and, if a partner number was passed in, resolves that
        ' partner. Edit mode loads the existing document instead.
        If CreateDocument Then
            progress.Bar1a.Value = 10
            progress.Info.Text = "Vorbereitung Dokumenterstellung"
            progress.Refresh()
            progress.Show()
            progress.Refresh()

            Formular_Laden_Create_Document()
            progress.Bar1a.Value = 90
            progress.Refresh()
            ' An empty Partnernr means no partner was preset, so the lookup is skipped and control
            ' goes straight to Add_Properties.
            If Partnernr <> "" Then
                ' With no permission, message 30 is shown and the form is closed. The GoTo only
                ' jumps over the partner lookup, so the rest of this method still runs.
                If Not DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, CInt(Partnernr), "", 2, 0, 0, 0) Then
                    MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                    Me.Close()
                    GoTo Add_Properties
                End If
                ' The search form is used without being shown: Partner_Suche fills PartnerNr, the
                ' short name and VIBeachten. Str reserves a leading sign space, so partner 1234
                ' "Muster" is displayed as " 1234 Muster".
                Dim pp As FrmPartnersuche = New FrmPartnersuche
                pp.Dokumenterstellen = True
                pp.Dokumenttypnrnr = Dokumenttypnr
                pp.Partner_Suche(Partnernr, 1)
                Me.txtPartnerInhaber.Text = Str(pp.PartnerNr) & " " & pp.PartnerKurzbezeichnnung
                Me.txtPartnerInhaberNr.Text = pp.PartnerNr
                Me.txtPartnerZusteller.Text = Me.get_partnerzusteller(pp.PartnerNr)
                VIBeachten = pp.VIBeachten
                pp.Dispose()

                Banklagernd_Check()
            End If

Add_Properties:
            ' Val of an empty partner text gives 0. For an EDOKA prospect, the Kube combo is
            ' preset to the current employee.
            If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                Me.cbKube.SelectedValue = MitarbeiterNr
            End If
            Me.cbmoeglicheStati.Visible = False
            Me.cbsave.Visible = False
        Else
            ' Procedure 11 looks up the barcode for DokumentID. Str adds a leading space that
            ' LTrim removes, so 42 becomes "42". If no row comes back, BarcodeID keeps its
            ' previous value.
            Formular_laden_Edit_Document()
            Dim ds_id As DataTable = New DataTable
            ds_id = Generic_Select(11)
            If ds_id.Rows.Count > 0 Then
                BarcodeID = LTrim(Str(ds_id.Rows(0).Item(0)))
            End If
            ds_id.Dispose()
            ' The status choice and the save option are offered only when editing an existing
            ' document.
            Me.cbmoeglicheStati.Visible = True
            Me.cbsave.Visible = True
        End If
        Me.cdokumentwerteanzeigen.Visible = False
        ' Loading is finished, so from here the Leave handlers may reload the team list again.
        On_Load = False
        ' A finished document has its editable areas locked before any checks run.
        If Dokument_Ist_Abgeschlossen = True Then
            bereiche_sperren()
        End If

        ' In create mode VIBeachten comes from the partner search. In edit mode it keeps whatever
        ' value it already had.
        If VIBeachten Then
            Me.PicVIBeachten.Visible = True
            Me.LabelVIBeachten.Visible = True
        Else
            Me.PicVIBeachten.Visible = False
            Me.LabelVIBeachten.Visible = False
        End If

        If Partnernr <> "" Then
            ' A partner that cannot receive mail only triggers a warning; processing continues.
            If Not DivFnkt.Check_Versandfahigkeit(CInt(Partnernr)) Then
                MyMsg.show_standardmessage(50102, MsgBoxStyle.Exclamation)
            End If
        End If

        ' Closed here, so the progress form is already gone on every Exit Sub path below.
        progress.Close()
        progress.Dispose()
#Region "Anlifunktion aufrufen damit bei dieser Dokumentenart immer nachgefragt wird ob Antrag oder Dossier"
        ' A false return from the hint dialog with these arguments stops processing without a
        ' further message.
        If Not MyMsg.Show_HinweisMessage(Profilnr, 3, 96, 1) Then
            Exit Sub
        End If
#End Region

#Region "EDOKA-Interessent darf keine Anmeldungen prepared oder bearbeitet haben"
        ' For a prospect, this document type must be allowed by EDOKA_Partner_Dokument(3, …);
        ' otherwise message 110 is shown and processing stops.
        If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
            If Not DivFnkt.EDOKA_Partner_Dokument(3, Dokumenttypnr) Then
                MyMsg.show_standardmessage(110, MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
#End Region
        ' Result codes: 0 continues, 1 and 2 stop with their own message, and any other value
        ' continues like 0. An empty partner number skips the call, so CInt never sees "".
        Dim ea As Integer = 0
        If txtPartnerInhaberNr.Text = "" Then
            ea = 0
        Else
            ea = DivFnkt.Erstellung_Erlaubt(CInt(txtPartnerInhaberNr.Text), Dokumenttypnr)
        End If
        Select Case ea
            Case 0
            Case 1
                MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                Exit Sub

            Case 2
                MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                Exit Sub
        End Select

        ' When an existing address is required, a blank delivery address blocks with message 610
        ' and nothing below runs.
        If check_existing_address = True And Trim(txtZustelladresse.Text) = "" Then
            MyMsg.show_standardmessage(610, MsgBoxStyle.Critical)
        Else
            ' A closed (saldiert) partner may not receive a document type marked as a contract
            ' (message 234). Any error in this lookup is swallowed, and processing continues as if
            ' the partner were not closed.
            Try
                Dim oPartner As New edokadb.clsPartner()
                oPartner.cpMainConnectionProvider = conn

                oPartner.iNRPAR00 = Trim(txtPartnerInhaberNr.Text)
                oPartner.SelectOne()
                If oPartner.bSaldiert.Value = True Then
                    Dim oDokumenttyp As New edokadb.clsDokumenttyp()
                    oDokumenttyp.cpMainConnectionProvider = conn

                    oDokumenttyp.iDokumenttypnr = Dokumenttypnr
                    oDokumenttyp.SelectOne()

                    If oDokumenttyp.bVertrag.Value = True Then
                        MyMsg.show_standardmessage(234, MsgBoxStyle.Critical)
                        oDokumenttyp.Dispose()
                        oPartner.Dispose()
                        Exit Sub
                    End If
                    oDokumenttyp.Dispose()
                End If
                oPartner.Dispose()
            Catch ex As Exception

            End Try
            ' Without a selected partner, partner number 1 is filled in as the holder.
            If txtPartnerInhaber.Text = "" Then
                txtPartnerInhaber.Text = "1"
                txtPartnerInhaberNr.Text = "1"
            End If
            If Check_Dokumentfunktionen() = False Then Exit Sub
            Dim dts As DataTable = DataSet1.Tables(0)
            ' Rows whose zwingend is DBNull are skipped. A mandatory row with a DBNull or "" value
            ' stops with message 206. OrElse keeps DBNull from being compared with "".
            For i = 0 To dts.Rows.Count - 1
                If dts.Rows(i).Item("zwingend") Is DBNull.Value Then
                    Continue For
                End If
                If dts.Rows(i).Item("zwingend") = True Then
                    If dts.Rows(i).Item("feldwert") Is DBNull.Value OrElse dts.Rows(i).Item("feldwert") = "" Then
                        MyMsg.show_standardmessage(206, MsgBoxStyle.Critical)
                        Me.DokWertList.Focus()
                        dts.Dispose()
                        Exit Sub
                    End If
                End If
            Next
            ' A team value of 0 means no team was chosen.
            If mcbteam.SelectedValue = 0 Then
                MyMsg.show_standardmessage(207, MsgBoxStyle.Critical)
                mcbteam.Focus()
                Exit Sub
            End If

            dts.Dispose()
            ' Disabled before the processing starts, so the button cannot trigger
            ' Dokument_Bearbeiten a second time.
            btnWeiter.Enabled = False
            Dokument_Bearbeiten(CreateDocument)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the team choices through procedure 7, whose parameters depend on teamzustaendig. The
    ''' combo is always filled but is enabled only for more than one team, so a single team, or
    ''' none, is shown fixed.
    ''' </summary>
    Public Sub refresh_team()
        Dim ds_team As DataTable = New DataTable
        ds_team = Generic_Select(7)
        ' Data source and items are cleared first so that entries from the previous fill do not
        ' remain.
        Me.mcbteam.DataSource = Nothing
        Me.mcbteam.Items.Clear()
        If ds_team.Rows.Count > 1 Then
            mcbteam.Fill_Data(ds_team, False)
            Me.mcbteam.Enabled = True
        Else
            mcbteam.Fill_Data(ds_team, False)
            Me.mcbteam.Enabled = False
        End If
        ds_team.Dispose()

    End Sub

    ''' <summary>
    ''' Reloads the team list when focus leaves the combo, but not while the form is loading.
    ''' </summary>
    Private Sub mcbzust_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If On_Load Then Exit Sub
        refresh_team()
    End Sub
    Private Sub mcbkube_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If On_Load Then Exit Sub
        refresh_team()
    End Sub

    Private Sub Set_Feldwert()
        Try
        Catch ex As Exception

        End Try
    End Sub

#Region " Buttons "
    ''' <summary>
    ''' A PartnerNr of 0 after the dialog means nothing was chosen, and the form is left unchanged.
    ''' </summary>
    Private Sub btnPartnerInhaber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartnerInhaber.Click
        Dim FrmPartnersuche As New FrmPartnersuche
        FrmPartnersuche.Dokumenttypnrnr = Dokumenttypnr
        FrmPartnersuche.profilnr = Profilnr
        FrmPartnersuche.NurAbfrage = False
        FrmPartnersuche.ShowDialog()

        If FrmPartnersuche.PartnerNr <> 0 Then
            If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, FrmPartnersuche.PartnerNr, "", 2, 0, 0, 0) Then
                ' Message 73 appears only when a different partner replaces one already shown. The
                ' text is built the same way as below, so choosing the same partner again stays
                ' silent.
                If txtPartnerInhaber.Text <> "" And txtPartnerInhaber.Text <> Str(FrmPartnersuche.PartnerNr) & " " & FrmPartnersuche.PartnerKurzbezeichnnung Then
                    MyMsg.show_standardmessage(73, MsgBoxStyle.Information)
                End If
                txtPartnerInhaber.Text = Str(FrmPartnersuche.PartnerNr) & " " & FrmPartnersuche.PartnerKurzbezeichnnung
                txtPartnerInhaberNr.Text = FrmPartnersuche.PartnerNr
                txtPartnerZusteller.Text = Me.get_partnerzusteller(FrmPartnersuche.PartnerNr)
                TabControl2.Enabled = True
                RBZustaendigZustaendiger.Checked = True
                ' Clears the Kube choice, because it depends on the partner. The
                ' responsible-person list is refilled for the new partner.
                mcbkube.DataSource = Nothing
                mcbkube.Text = ""
                mcbkube.Items.Clear()
                ' The number is stored as text. Later code compares it with "" and converts it
                ' back with CInt.
                Partnernr = FrmPartnersuche.PartnerNr
                VIBeachten = FrmPartnersuche.VIBeachten
                Me.FillMcbVerantwortlich()
                Banklagernd_Check()

            Else
                ' Without permission the form is closed, but the lines after this If still run.
                MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                Me.Close()
            End If

            If VIBeachten Then
                Me.PicVIBeachten.Visible = True
                Me.LabelVIBeachten.Visible = True
            Else
                Me.PicVIBeachten.Visible = False
                Me.LabelVIBeachten.Visible = False
            End If
            If Partnernr <> "" Then
                If Not DivFnkt.Check_Versandfahigkeit(CInt(Partnernr)) Then
                    MyMsg.show_standardmessage(50102, MsgBoxStyle.Exclamation)
                End If
            End If

            check_other_adresses(Partnernr)

            ' AndAlso keeps CInt from running on an empty number. A result of 1 from this check
            ' closes the form.
            If Partnernr <> "" AndAlso DivFnkt.Check_Dokumenterstellung(1, Dokumenttypnr, CInt(Partnernr)) = 1 Then
                Me.Close()
            End If
        End If
    End Sub

    Private Function check_banklagernd() As Integer
        Dim cmd As New SqlClient.SqlCommand
        Dim dsReturn As New DataTable
        Dim sda As New SqlClient.SqlDataAdapter(cmd)
        cmd.CommandText = "dbo.sp_check_banklagernd"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection

        Try

            cmd.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, txtPartnerInhaberNr.Text))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@banklagernd", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            sda.Fill(dsReturn)
            Return cmd.Parameters.Item("@banklagernd").Value

        Catch ex As Exception
            ' Any failure, including a partner text that cannot be converted to an integer, is
            ' rethrown with the procedure name included and the original error kept as the inner
            ' exception.
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            sda.Dispose()
        End Try
    End Function


    Private Sub Datumselect_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Set_Feldwert()
    End Sub

    ''' <summary>
    ''' When editing, the edit status is released. The cold index and the document ID are put back
    ''' only if they were changed during this session. Create mode instead updates the barcode label
    ''' with code 2.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If Not CreateDocument Then
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
            If Dokumentcoldindex_Changed Then
                Archivfnkt.Restore_Coldindex(general_ds.Tables(0), DokumentID)
            End If
            If dokumentid_changed Then
                Archivfnkt.change_dokumentid(DokumentID, Dokumentidalt)
            End If
        Else
            Update_Bclabel(2)
        End If
        Me.Close()
    End Sub
#End Region

#Region " functions "
    ''' <summary>
    ''' Maps typ 1 to 17 to a stored procedure. The second Select adds that procedure's parameters
    ''' from current form fields. Types 3 and 4 take no parameters. Any other typ leaves the command
    ''' text empty, and Fill then fails with a wrapped exception.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Int32) As DataTable
        Dim cmd As New SqlClient.SqlCommand

        Select Case typ
            Case 1
                cmd.CommandText = "dbo.SP_Dokumentbearbeitung_DokWertList"
            Case 2
                cmd.CommandText = "SP_Dokumentbearbeitung_StatusSelektion"
            Case 3
                cmd.CommandText = "SP_Dokumentbearbeitung_Mitarbeiter"
            Case 4
                cmd.CommandText = "SP_Dokumentbearbeitung_Notizen"
            Case 5
                cmd.CommandText = "sp_funktion_zuweisung_gestattet"
            Case 6
                cmd.CommandText = "sp_dokumentfunktion_zugewiesen"
            Case 7
                cmd.CommandText = "sp_dokumentbearbeitung_team"
            Case 8
                cmd.CommandText = "sp_dokumentbearbeitung_kube"
            Case 9
                cmd.CommandText = "sp_dokumentbearbeitung_coldindex"
            Case 10
                cmd.CommandText = "sp_dokumentbearbeitung_dokumentwerte_select"
            Case 11
                cmd.CommandText = "sp_dokument_als_bcdokument"
            Case 12
                cmd.CommandText = "sp_dokumentbearbeitung_statushistory"
            Case 13
                cmd.CommandText = "sp_dokumentbearbeitung_ist_kundenberater"
            Case 14
                cmd.CommandText = "sp_archiv_getschema_doc"
            Case 15
                cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel"
            Case 16
                cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel_funktionen"
            Case 17
                cmd.CommandText = "dbo.SP_ValueSelect"
        End Select

        cmd.CommandType = CommandType.StoredProcedure
        Dim ds As DataTable = New DataTable
        Dim sda As New SqlClient.SqlDataAdapter(cmd)
        ' If the connection is closed, SqlDataAdapter.Fill opens it for the call and closes it
        ' again afterwards.
        cmd.Connection = conn.scoDBConnection

        Try
            Select Case typ
                Case 1
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.txtPartnerInhaberNr.Text))
                    ' Type 1 takes the rule from the datenherkunft cell of the current DokWertList
                    ' row.
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@regel", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokWertList.Columns("datenherkunft").Value))

                Case 2
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                    ' Side effect: a Nothing DokumentID field is set to "" on the form itself, not
                    ' only for this call.
                    If DokumentID = Nothing Then
                        DokumentID = ""
                    End If
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    ' @fnkt is 1 when creating and 2 when editing; @bck is 1 only for bckdokument.
                    If CreateDocument Then
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    Else
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 2))
                    End If
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    If Not bckdokument Then
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@bck", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    Else
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@bck", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    End If

                Case 5
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 6
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NewDokumentID))
                Case 7
                    ' If teamzustaendig is the current user, teams are selected by profile with
                    ' employee 0. Otherwise the profile is 0 and the other employee is sent.
                    ' Example: user 17 and teamzustaendig 17 give @profilnr = Profilnr and
                    ' @mitarbeiternr = 0.
                    If teamzustaendig = MitarbeiterNr Then
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Profilnr))
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    Else
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                        cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, teamzustaendig))
                    End If
                Case 8
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@partnernr", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, txtPartnerInhaberNr.Text))
                Case 9
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                Case 10
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                Case 11
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                Case 12
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                Case 13
                    ' The document ID is sent as an empty string here; only partner and employee
                    ' vary.
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.txtPartnerInhaberNr.Text))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 14
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))


                Case 15
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    ' The procedure can set @currentstatus, but only the result rows are returned
                    ' to the caller.
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

                Case 16
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, selectedstatus))
                Case 17
                    ' Type 17 always sends the fixed source "&AlleMitarbeiter&", whatever the form
                    ' state.
                    cmd.Parameters.Add(New SqlClient.SqlParameter("@Datenherkunft", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, "&AlleMitarbeiter&"))
            End Select

            ' The caller receives the filled table and is responsible for disposing it.
            sda.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            cmd.Dispose()
            sda.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Binds the employee list as a value-translating dropdown, so the mutierer column stores
    ''' mitarbeiternr but shows FullName. The connection is opened explicitly around the query and
    ''' closed afterwards.
    ''' </summary>
    Private Sub load_Mitarbeiter()
        conn.OpenConnection()
        Dim ds As DataTable = Generic_Select(17)
        drpMiatarbeiter.DataSource = ds
        drpMiatarbeiter.ListField = "FullName"
        drpMiatarbeiter.DataField = "mitarbeiternr"
        drpMiatarbeiter.ValueTranslate = True
        Notizlist.Columns("mutierer").DropDown = drpMiatarbeiter
        conn.CloseConnection(True)
    End Sub

    Private Sub Notizlist_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Notizen.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets column 5 of the current note to False instead of removing the row. For rows added by
    ''' MnuNeueNotiz_Click this is the flag created as True.
    ''' </summary>
    Private Sub MnuDeleteNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeleteNotiz.Click
        Try
            Notizlist.Columns(5).Value = False
            Notizlist.Refresh()
            Me.TabControl2.Select()
            Notizlist.Select()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MnuNeueNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNeueNotiz.Click
        Dim newnotizen As New frmNotizen
        newnotizen.Mutierer = MitarbeiterNr.ToString
        newnotizen.Notiz = ""
        newnotizen.Betreff = ""
        newnotizen.ShowDialog()
        If newnotizen.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The array must follow the Notizen column order: empty key, Betreff, Notiz, the True
            ' flag, two Now timestamps and the author number.
            Dim dr As DataRow = Notizen.Rows.Add(New Object() {DBNull.Value, Nothing, newnotizen.Betreff, newnotizen.Notiz, Nothing, True, Now, Now, MitarbeiterNr})
            ' Resetting the data source makes the grid show the new row. The employee dropdown and
            ' the column titles are applied again afterwards.
            Notizlist.DataSource = Nothing
            Notizlist.DataSource = Notizen
            Me.load_Mitarbeiter()
            DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")
            Try
                ' Moves the cursor to the row whose subject equals the new one. With duplicate
                ' subjects the last match wins, and any grid error is ignored.
                For i = 0 To Notizlist.Splits(0).Rows.Count - 1
                    If Notizlist.Columns("betreff").CellText(i) = newnotizen.Betreff Then
                        Notizlist.Bookmark = i
                    End If
                Next
            Catch ex As Exception

            End Try

        End If
        newnotizen.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the current row into the dialog. On OK it writes the text back, sets the current user
    ''' as the author and stamps the time with Now.
    ''' </summary>
    Private Sub MnuEditNotiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditNotiz.Click
        Dim editNotizen As New frmNotizen
        editNotizen.Betreff = Notizlist.Columns("betreff").Value
        editNotizen.Notiz = Notizlist.Columns("Notiz").Value
        editNotizen.Mutierer = Notizlist.Columns("Mutierer").Text
        editNotizen.MutiertAm = Notizlist.Columns("Mutiert_Am").Text
        editNotizen.ShowDialog()
        If editNotizen.DialogResult = Windows.Forms.DialogResult.OK Then
            Notizlist.Columns("betreff").Value = editNotizen.Betreff
            Notizlist.Columns("notiz").Value = editNotizen.Notiz
            Notizlist.Columns("Mutierer").Value = MitarbeiterNr
            Notizlist.Columns("Mutiert_Am").Text = Now
        End If
        editNotizen.Dispose()
    End Sub
    ''' <summary>
    ''' A double-click opens the same edit dialog as the menu entry.
    ''' </summary>
    Private Sub Notizlist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        MnuEditNotiz_Click(sender, e)
    End Sub
#End Region

End Class
