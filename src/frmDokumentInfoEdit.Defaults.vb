' Fills the document-info form with the defaults for a document of the current type, and supplies
' the data helpers that its handlers share. Load_Defaults reads the document-type record first. It
' then fills the value grid, the combo boxes, the replacement, note, assignment and info-message
' grids, and the list of possible statuses. Most of these lists come from Generic_Select, which
' maps a small integer to a stored procedure and to parameters taken from form fields. Several
' lists are loaded twice: once for the bound grid and once into w. The team list is re-queried by
' refresh_team during the load, and later whenever focus leaves the responsible or kube combo
' while On_Load is false.
Imports system.Data.SqlClient
Imports system.Xml
Imports C1.Win.C1TrueDBGrid
Imports ElneVex.edokadb
Imports EDOKALib.BusinessFacade.Document

Partial Public Class frmDokumentInfoEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dokumenttypnr, MitarbeiterNr, Profilnr, conn and the Profile table must already be set,
    ''' because everything loaded here is derived from them. The type record is read once, and its
    ''' flags then decide which panels, check boxes, signature combos and grids are shown, editable
    ''' or enabled.
    ''' </summary>
    Private Sub Load_Defaults()

        Me.SqlConnection1.ConnectionString = sConnectionString

        Dim docTyp As clsDokumenttyp = New clsDokumenttyp()
        docTyp.cpMainConnectionProvider = conn
        docTyp.iDokumenttypnr = Dokumenttypnr
        docTyp.SelectOne()

        ' When the type allows assigning functions, the function UI is activated. Otherwise the
        ' functions already assigned to NewDokumentID are kept in w, and the permissions panel is
        ' hidden.
        If docTyp.bFunktionen_zuweisen.Value = True Then
            Dokumentfunktionen_Aktivieren()

        Else
            w.Save_DokumentFunktionen = Generic_Select(6)
            pnlBerechtigungen.Visible = False
        End If

        ' The permission check, called with these fixed arguments, decides the confidential check
        ' box. If it is granted, the box is shown and preset from the type; otherwise it is hidden
        ' and forced to unchecked.
        If DivFnkt.Ist_Berechtigt(docTyp.iDokumenttypnr.Value, MitarbeiterNr, 0, CStr(0), 0, 0, 0, 1) Then
            Me.cvertraulich.Visible = True
            Me.Label18.Visible = True
            Me.cvertraulich.Checked = docTyp.bVertrauliches_dokument.Value
        Else
            Me.cvertraulich.Checked = False
            Me.cvertraulich.Visible = False
            Me.Label18.Visible = False
        End If
        Me.txtBezeichnung.Text = docTyp.sBezeichnung.Value

        Me.SqlDataAdapter1.SelectCommand.Parameters("@Dokumentid").Value = ""
        Me.SqlDataAdapter1.SelectCommand.Parameters("@Dokumenttypnr").Value = Dokumenttypnr
        Me.SqlDataAdapter1.SelectCommand.Parameters("@CreateNew").Value = 1

        '************************************************************************************************
        'Datenquellen suchen
        '***********************************************************************************************

        Me.SqlDataAdapter1.Fill(Me.DataSet1)


        Me.DokWertList.DataSource = Me.DataSet1
        Me.DokWertList.DataMember = Me.DataSet1.Tables(0).TableName

        ' Only the first three columns of the value grid stay visible. For example, a query
        ' returning five columns shows indices 0 to 2 and hides 3 and 4. Column 1 is then shown as
        ' a locked check box.
        For i = 3 To Me.DokWertList.Columns.Count - 1
            Me.DokWertList.Splits(0).DisplayColumns(i).Visible = False
        Next

        Me.DokWertList.Splits(0).DisplayColumns(0).Width = 110
        Me.DokWertList.Splits(0).DisplayColumns(1).Width = 50
        Me.DokWertList.Columns(1).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
        Me.DokWertList.Splits(0).DisplayColumns(1).Locked = True
        Me.DokWertList.Splits(0).DisplayColumns(2).Width = 160

        '*********************************************************************************************
        'Dokumentstatus
        '*********************************************************************************************

        Me.mcbstatus = New MultiComboBox(Me.cbdokumentstatus)
        Me.mcbstatus.CheckNullValue = True
        Me.mcbstatus.NullValueMessage = MyTxt.gettext(18)
        Me.mcbstatus.DisplayColumnName = "Bezeichnung"
        Me.mcbstatus.ValueColumnName = "dokumentstatusnr"

        ' Statuses come from Generic_Select(2), whose parameters depend on CreateDocument,
        ' bckdokument and Dokumentid at the moment of the call.
        Me.mcbstatus.Fill_Data(Generic_Select(2), False)

        '**********************************************************************************************
        'kube
        '**********************************************************************************************

        Me.mcbkube = New MultiComboBox(Me.cbKube)
        Me.mcbkube.CheckNullValue = True
        Me.mcbkube.NullValueMessage = MyTxt.gettext(18)
        Me.mcbkube.DisplayColumnName = "name"
        Me.mcbkube.ValueColumnName = "mitarbeiternr"
        ' Generic_Select(8) filters by the text in txtPartnerInhaberNr, so this list reflects
        ' whatever partner is in that box at load time. Choosing a new partner empties the list
        ' again.
        Me.mcbkube.Fill_Data(Generic_Select(8))

        '************************************************************************************************
        'Postzustellung
        '************************************************************************************************

        Me.SqlDataAdapter2.SelectCommand.Parameters("@mandantnr").Value = MandantNr
        Me.SqlDataAdapter2.SelectCommand.Parameters("@sprache").Value = Sprache
        Me.SqlDataAdapter2.Fill(Me.DataSet2)

        Me.mcbpostzustellung = New MultiComboBox(Me.cbPostzustellung)
        Me.mcbpostzustellung.DisplayColumnName = "bezeichnung"
        Me.mcbpostzustellung.ValueColumnName = "nreintrag"
        Dim dtble As System.Data.DataTable
        dtble = Me.DataSet2.Tables(0)
        Me.mcbpostzustellung.Fill_Data(dtble)

        Me.mcbpostzustellung.Enabled = True


        '******************************************************************************************
        'Mitarbeiterlisten
        '******************************************************************************************

        Me.mcbzust = New MultiComboBox(Me.cbzust)
        Me.mcbzust.DisplayColumnName = "name"
        Me.mcbzust.ValueColumnName = "mitarbeiternr"
        Me.mcbzust.Fill_Data(Generic_Select(3))

        ' The responsible combo starts on the logged-in employee.
        ii = MitarbeiterNr
        Me.mcbzust.SelectedValue = ii
        '**************************************************************************************************


        '******************************************************************************************
        'Mitarbeiterlisten
        '******************************************************************************************

        Me.mcbunterschriftlinks = New MultiComboBox(Me.cbUnterschriftlinks)
        Me.mcbunterschriftlinks.DisplayColumnName = "name"
        Me.mcbunterschriftlinks.ValueColumnName = "mitarbeiternr"

        ' Finds the Profile row of the current profile. If several rows match, the last one wins.
        ' If none matches, CurrentProfil keeps the index it held before, so the signatory is read
        ' from that earlier row.
        For i = 0 To Profile.Rows.Count - 1
            If Profile.Rows(i).Item("profilnr") = Profilnr Then
                CurrentProfil = i
            End If
        Next

        ' The profile's default left signatory becomes the selection once the list has been
        ' filled.
        ii = Profile.Rows(CurrentProfil).Item("unterschriftlinks")


        Me.mcbunterschriftlinks.Fill_Data(Generic_Select(3), True)
        Me.mcbunterschriftlinks.SelectedValue = ii

        '******************************************************************************************
        'Mitarbeiterlisten (rechts)
        '******************************************************************************************
        Me.mcbunterschriftrechts = New MultiComboBox(Me.cbUnterschriftrechts)
        Me.mcbunterschriftrechts.DisplayColumnName = "name"
        Me.mcbunterschriftrechts.ValueColumnName = "mitarbeiternr"

        ' The same search as for the left signature is repeated, so CurrentProfil is recomputed
        ' before the right signatory is read.
        For i = 0 To Profile.Rows.Count - 1
            If Profile.Rows(i).Item("profilnr") = Profilnr Then
                CurrentProfil = i
            End If
        Next

        ii = Profile.Rows(CurrentProfil).Item("unterschriftrechts")
        Me.mcbunterschriftrechts.Fill_Data(Generic_Select(3), True)
        Me.mcbunterschriftrechts.SelectedValue = ii

        '******************************************************************************************
        'Verantwortlicher
        '******************************************************************************************

        Me.mcbverantwortlich = New MultiComboBox(Me.cbVerantwortlich)
        Me.mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        Me.mcbverantwortlich.ValueColumnName = "mitarbeiternr"

        ' FillMcbVerantwortlich is also called when a partner is chosen, so this list is rebuilt
        ' for the new Partnernr.
        FillMcbVerantwortlich()

        ' The responsibility choice defaults to the responsible employee rather than to the kube.
        Me.rbZustaendigKube.Checked = False
        Me.RBZustaendigZustaendiger.Checked = True
        Me.txtZustelladresse.Text = ""

        ' Taken together, these four checks set each signature combo's Enabled to match the type's
        ' flag.
        If docTyp.bUnterschrift_links.Value = False Then Me.mcbunterschriftlinks.Enabled = False
        If docTyp.bUnterschrift_rechts.Value = False Then Me.mcbunterschriftrechts.Enabled = False

        If docTyp.bUnterschrift_links.Value = True Then Me.mcbunterschriftlinks.Enabled = True
        If docTyp.bUnterschrift_rechts.Value = True Then Me.mcbunterschriftrechts.Enabled = True
        Me.zu_retournieren = docTyp.bZu_retournieren.Value

        docTyp.Dispose()
        '*********************************************************************************************
        'Dokumentersetzen
        '****************************************************************************************

        Me.Dokumentersetzen = Dokumentersetzen_Laden()
        Me.w.save_dokumentersetzen = Dokumentersetzen_Laden()
        Me.ColdList.DataSource = Me.Dokumentersetzen
        Me.ColdList.Columns("aktiv").FilterText = True
        Me.ColdList.FilterBar = False

        ' Captions are applied after binding, once the grid has columns for the table.
        Me.DivFnkt.SpaltenTitel_Aktualisieren(Me.ColdList, Me.Dokumentersetzen, "dokumentersetzen")

        '*********************************************************************************************************
        'prüfen ob DocTyp Ersetzen erlaubt
        '***********************************************************************************************************
        If docTyp.bCold_ersetzen.Value = False Then
            Me.ColdList.Enabled = False
        Else
            Me.ColdList.Enabled = True
        End If


        '*********************************************************************************************
        'Notizen 
        '*****************************************************************************************
        Me.Notizen = Notizen_Laden()

        Me.Notizlist.DataSource = Me.Notizen
        DivFnkt.SpaltenTitel_Aktualisieren(Me.Notizlist, Me.Notizen, "notizen")

        '*********************************************************************************************
        'Dokumentzuordnungen
        '*********************************************************************************************
        Me.Dokumentzuorndungen = Dokumentzuordnungen_Laden()
        Me.w.Save_Dokumentzuordnungen = Dokumentzuordnungen_Laden()

        Me.ZuordnungList.DataSource = Me.Dokumentzuorndungen

        DivFnkt.SpaltenTitel_Aktualisieren(Me.ZuordnungList, Me.Dokumentzuorndungen, "dokumentzuordnungen")
        Me.ZuordnungList.Columns("aktiv").FilterText = True
        Me.ZuordnungList.FilterBar = False

        ' The assignment-number column becomes a combo box that translates each zuordnungnr into
        ' its bezeichnung. The lookup is read directly from the zuordnung table through its own
        ' adapter and sConnectionString.
        Me.ZuordnungList.Columns("zuordnungnr").ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        Dim adpt As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter("Select zuordnungnr, bezeichnung from zuordnung", sConnectionString)
        Dim ds As DataSet = New DataSet
        adpt.Fill(ds, "dd")

        ' VB arrays are declared by upper bound, so vl has one slot more than there are rows. With
        ' 3 rows it holds vl(0) to vl(3); vl(3) stays Nothing and is never added.
        Dim vl(ds.Tables(0).Rows.Count) As Object

        For i = 0 To ds.Tables(0).Rows.Count - 1
            vl(i) = New C1.Win.C1TrueDBGrid.ValueItem

            vl(i).DisplayValue = ds.Tables(0).Rows(i).Item("bezeichnung")
            vl(i).Value = ds.Tables(0).Rows(i).Item("zuordnungnr")

            Me.ZuordnungList.Columns("zuordnungnr").ValueItems.Values.Add(vl(i))

            ' Translate is set inside the loop, so with an empty zuordnung table it is never
            ' switched on.
            Me.ZuordnungList.Columns("zuordnungnr").ValueItems.Translate = True
        Next

        '**********************************************
        'Infomeldungen
        '*******************************************

        Me.InfoMeldungList.FetchRowStyles = True  'Füllt die rowstyle Collection

        ' The info messages follow the same double-load pattern: the grid gets one result, and w
        ' gets the result of a second call.
        Me.DokumentInfoMeldungen = Dokumentinfomeldungen_laden()
        Me.w.Save_Dokumentinfomeldungen = Dokumentinfomeldungen_laden()

        Me.InfoMeldungList.DataSource = Me.DokumentInfoMeldungen
        Me.InfoMeldungList.Columns("aktiv").FilterText = True
        DivFnkt.SpaltenTitel_Aktualisieren(Me.InfoMeldungList, Me.DokumentInfoMeldungen, "Dokumentinfomeldung")

        '*******************************************************************************************************
        Me.mcbteam = New MultiComboBox(Me.cbteam)
        Me.mcbteam.CheckNullValue = True
        Me.mcbteam.NullValueMessage = MyTxt.gettext(18)
        Me.mcbteam.DisplayColumnName = "bezeichnung"
        Me.mcbteam.ValueColumnName = "teamnr"

        refresh_team()
        '***************************************************************************************
        Me.mcbteam.SelectedIndex = 0
        Me.mcbstatus.SelectedIndex = 0

        savestatus = Me.mcbstatus.SelectedValue
        saveverantwortlicher = MitarbeiterNr


        '***********************************************************************************
        moeglichestati = Generic_Select(15)
        Me.cbmoeglicheStati.Items.Clear()
        Me.funktionsliste = ""
        settooltip()

        For i = 0 To moeglichestati.Rows.Count - 1
            Me.cbmoeglicheStati.Items.Add(moeglichestati.Rows(i).Item("bezeichnung"))
        Next
        ' Whether the description can be edited follows the type's bBezeichnungmut flag.
        If docTyp.bBezeichnungmut.Value Then
            txtBezeichnung.ReadOnly = False
        Else
            Me.txtBezeichnung.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Re-reads the team list through Generic_Select(7), whose parameters depend on teamzustaendig.
    ''' The combo is detached from its data source and cleared before being refilled, so no earlier
    ''' teams remain. It is enabled only when more than one team comes back; with one team or none
    ''' there is nothing to choose.
    ''' </summary>
    Public Sub refresh_team()
        Dim dtble As New System.Data.DataTable
        dtble = Generic_Select(7)
        Me.mcbteam.DataSource = Nothing

        Me.mcbteam.Items.Clear()
        If dtble.Rows.Count > 1 Then
            Me.mcbteam.Fill_Data(dtble)
            Me.mcbteam.Enabled = True
        Else
            Me.mcbteam.Fill_Data(dtble)
            Me.mcbteam.Enabled = False
        End If
        dtble.Dispose()

    End Sub
    ''' <summary>
    ''' Leaving the responsible combo re-queries the teams, except while On_Load is set, so the load
    ''' sequence does not trigger it.
    ''' </summary>
    Private Sub mcbzust_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbzust.Leave
        If On_Load Then Exit Sub
        refresh_team()



    End Sub



    ''' <summary>
    ''' Works like the responsible combo: leaving the kube combo outside the load refreshes the team
    ''' list.
    ''' </summary>
    Private Sub mcbkube_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbkube.Leave
        If On_Load Then Exit Sub
        refresh_team()
    End Sub


    Private Sub Set_Feldwert()
        Try

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick the owning partner in FrmPartnersuche. A PartnerNr of 0 after the dialog
    ''' closes means nothing was chosen, and the form is left unchanged.
    ''' </summary>
    Private Sub btnPartnerInhaber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartnerInhaber.Click
        Dim FrmPartner As FrmPartnersuche = New FrmPartnersuche

        FrmPartner.profilnr = Profilnr
        FrmPartner.NurAbfrage = False
        FrmPartner.ShowDialog()

        If FrmPartner.PartnerNr <> 0 Then

            'Prüfen ob Mitarbeiter Berechtigung auf diesen Patner hat
            If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, FrmPartner.PartnerNr, "", 2, 0, 0, 0) = True Then
                ' Str puts a leading space before positive numbers, so partner 1234 named ABC is
                ' shown as " 1234 ABC". The comparison builds the same text, so notice 73 appears
                ' only when a different partner replaces a non-empty one.
                If Not Me.txtPartnerInhaber.Text = "" And Not Me.txtPartnerInhaber.Text = (Str(FrmPartner.PartnerNr) & " " & FrmPartner.PartnerKurzbezeichnnung) Then
                    MyMsg.show_standardmessage(73, MsgBoxStyle.Information)
                End If
                Me.txtPartnerInhaber.Text = Str(FrmPartner.PartnerNr) & " " & FrmPartner.PartnerKurzbezeichnnung
                Me.txtPartnerInhaberNr.Text = FrmPartner.PartnerNr
                Me.txtPartnerZusteller.Text = get_partnerzusteller(FrmPartner.PartnerNr)
                Me.TabControl2.Enabled = True
                Me.RBZustaendigZustaendiger.Checked = True

                ' The kube list was filled for the previous partner number, so it is emptied here.
                Me.mcbkube.DataSource = Nothing
                Me.mcbkube.Text = ""
                Me.mcbkube.Items.Clear()

                ' Partnernr is set before FillMcbVerantwortlich so that the responsible list is
                ' rebuilt for the new partner.
                Partnernr = FrmPartner.PartnerNr
                FillMcbVerantwortlich()
            Else
                MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                Me.Close()
            End If

        End If

    End Sub


    Private Sub Datumselect_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Set_Feldwert()
    End Sub
    ''' <summary>
    ''' For an existing document, cancelling calls Status_Dokumentbearbeitung with 2 for Dokumentid.
    ''' If the cold index was changed, it is restored from general_ds. If the id was changed, the
    ''' document moves back from Dokumentid to Dokumentidalt. For a new document, Update_Bclabel(2)
    ''' is called instead. The form closes in every case.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If Not CreateDocument Then
            DivFnkt.Status_Dokumentbearbeitung(2, Dokumentid, False, "")
            If Dokumentcoldindex_Changed Then
                Archivfnkt.Restore_Coldindex(general_ds.Tables(0), Dokumentid)
            End If

            If dokumentid_changed Then
                Archivfnkt.change_dokumentid(Dokumentid, Dokumentidalt)

            End If


        Else
            Update_Bclabel(2)
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs one of seventeen stored procedures picked by typ and returns its result as a new
    ''' DataTable. Parameters are read from form fields and members at call time, so callers must
    ''' set Dokumentid, txtPartnerInhaberNr and similar state beforehand. A typ outside 1 to 17
    ''' leaves CommandText empty, and the fill then fails. Any error is rethrown with the procedure
    ''' name in the message and the original as its inner exception, and the command and adapter are
    ''' disposed either way.
    ''' </summary>
    Private Function Generic_Select(ByVal typ As Integer) As DataTable

        Dim Cmd As SqlCommand = New SqlCommand
        Select Case typ
            Case 1
                Cmd.CommandText = "dbo.SP_Dokumentbearbeitung_DokWertList"
            Case 2
                Cmd.CommandText = "SP_Dokumentbearbeitung_StatusSelektion"
            Case 3
                Cmd.CommandText = "SP_Dokumentbearbeitung_Mitarbeiter"
            Case 4
                Cmd.CommandText = "SP_Dokumentbearbeitung_Notizen"
            Case 5
                Cmd.CommandText = "sp_funktion_zuweisung_gestattet"
            Case 6
                Cmd.CommandText = "sp_dokumentfunktion_zugewiesen"
            Case 7
                Cmd.CommandText = "sp_dokumentbearbeitung_team"
            Case 8
                Cmd.CommandText = "sp_dokumentbearbeitung_kube"
            Case 9
                Cmd.CommandText = "sp_dokumentbearbeitung_coldindex"
            Case 10
                Cmd.CommandText = "sp_dokumentbearbeitung_dokumentwerte_select"
            Case 11
                Cmd.CommandText = "sp_dokument_als_bcdokument"
            Case 12
                Cmd.CommandText = "sp_dokumentbearbeitung_statushistory"
            Case 13
                Cmd.CommandText = "sp_dokumentbearbeitung_ist_kundenberater"
            Case 14
                Cmd.CommandText = "sp_archiv_getschema_doc"
            Case 15
                Cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel"
            Case 16
                Cmd.CommandText = "sp_dokumentbearbeitung_statuswechsel_funktionen"
            Case 17
                Cmd.CommandText = "dbo.SP_ValueSelect"
        End Select

        Cmd.CommandType = CommandType.StoredProcedure
        Dim dtbl As New DataTable
        Dim adpt As SqlDataAdapter = New SqlDataAdapter(Cmd)

        ' The shared connection of conn is used. SqlDataAdapter.Fill opens it for the call if it
        ' is closed and closes it again afterwards; a connection that is already open stays open.
        Cmd.Connection = conn.scoDBConnection
        Try
            Select Case typ
                ' Types 3 and 4 take no parameters.
                Case 1
                    Cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.txtPartnerInhaberNr.Text))
                    Cmd.Parameters.Add(New SqlParameter("@regel", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokWertList.Columns("datenherkunft").Value))


                Case 2
                    Cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                    ' Replaces a Nothing Dokumentid with an empty string on the form itself, not
                    ' just for this call.
                    If Dokumentid = Nothing Then Dokumentid = ""
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                    ' @fnkt is 1 when a document is being created and 2 when an existing one is
                    ' edited. @bck is 1 only when bckdokument is set.
                    If Me.CreateDocument Then
                        Cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    Else
                        Cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 2))
                    End If
                    Cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                    If Not bckdokument Then
                        Cmd.Parameters.Add(New SqlParameter("@bck", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    Else
                        Cmd.Parameters.Add(New SqlParameter("@bck", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    End If

                Case 5
                    Cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 6
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NewDokumentID))
                Case 7
                    ' For example, with teamzustaendig and MitarbeiterNr both 17, the call sends
                    ' Profilnr and employee 0. With teamzustaendig 5, it sends profile 0 and
                    ' employee 5.
                    If teamzustaendig = MitarbeiterNr Then
                        Cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Profilnr))
                        Cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    Else
                        Cmd.Parameters.Add(New SqlParameter("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                        Cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, teamzustaendig))
                    End If

                Case 8
                    Cmd.Parameters.Add(New SqlParameter("@partnernr", SqlDbType.VarChar, 20, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.txtPartnerInhaberNr.Text))
                Case 9
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                Case 10
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                Case 11
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                Case 12
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                Case 13
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                    ' @nrpar00 is an Int parameter fed from the partner text box, as in typ 1.
                    Cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.txtPartnerInhaberNr.Text))
                    Cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                Case 14
                    Cmd.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
                Case 15
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                    Cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                    ' @currentstatus is declared as an output, and its value is not read after the
                    ' fill.
                    Cmd.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
                Case 16
                    Cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumentid))
                    Cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                    ' Typ 16 sends the status held in selectedstatus as input, with @fnkt set to
                    ' 0.
                    Cmd.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, selectedstatus))

                Case 17
                    Cmd.Parameters.Add(New SqlParameter("@Datenherkunft", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, "&AlleMitarbeiter&"))
                Case Else
            End Select

            adpt.Fill(dtbl)
            Return dtbl
        Catch ex As System.Exception
            Throw New System.Exception("Dokumenterstellung::Generic_Select::" & Cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            Cmd.Dispose()
            adpt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Binds the employee dropdown of the notes grid. The mutierer column stores mitarbeiternr, and
    ''' with ValueTranslate on it shows the matching FullName from Generic_Select(17). The
    ''' connection is opened explicitly around the query and closed afterwards.
    ''' </summary>
    Private Sub load_Mitarbeiter()
        conn.OpenConnection()
        Dim ds As DataTable = Generic_Select(17)
        Me.drpMiatarbeiter.DataSource = ds
        Me.drpMiatarbeiter.ListField = "FullName"
        Me.drpMiatarbeiter.DataField = "mitarbeiternr"
        Me.drpMiatarbeiter.ValueTranslate = True
        Me.Notizlist.Columns("mutierer").DropDown = Me.drpMiatarbeiter
        conn.CloseConnection(True)
    End Sub

    ''' <summary>
    ''' With no notes, the edit and delete menu items are disabled and the grid no longer accepts
    ''' updates. Any error here is swallowed.
    ''' </summary>
    Private Sub Notizlist_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If Me.Notizen.Rows.Count = 0 Then
                Me.MnuEditNotiz.Enabled = False
                Me.MnuDeleteNotiz.Enabled = False
                Me.Notizlist.AllowUpdate = False
                Exit Sub
            End If
        Catch
        End Try

    End Sub

    Private Sub MnuDeleteNotiz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeleteNotiz.Click
        Try

            ' Deleting a note sets column 5 of the current row to False instead of removing the
            ' row. The grid is then refreshed, and focus goes to the tab control and back to the
            ' grid. Any error is shown in a message box.
            Me.Notizlist.Columns(5).Value = False
            Me.Notizlist.Refresh()
            Me.TabControl2.Select()
            Me.Notizlist.Select()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
