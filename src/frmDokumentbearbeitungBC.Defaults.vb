' Fills the document editing form with its defaults and handles a few of its controls.
' Load_Defaults reads the document type record first, because its flags decide which panels,
' checkboxes and signature combos show. It then fills the value grid, the combo boxes and the
' replacement, note, assignment and info-message grids, moving the progress bar from 30 to 80 as
' it goes. It ends with SetDefaultValues, which lays the values carried in avqwerte over those
' defaults. refresh_team rebuilds the team list during loading and again when the cbzust or kube
' combo is left later; the partner button and Cancel work on the same shared form fields.
Option Strict Off
Option Explicit On
Imports C1.Win.C1TrueDBGrid
Imports System.Data.SqlClient
Imports System.Math
Imports ElneVex.ScriptSteuerung
Imports Microsoft.Office.Interop
Imports TKBLib.Errorhandling
Partial Public Class frmDokumentbearbeitungBC
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer generierter Code "

#End Region

    ''' <summary>
    ''' The order matters: the type record must be loaded before its flags are read, and every combo
    ''' box must be created before SetDefaultValues runs at the end and selects entries in them.
    ''' </summary>
    Private Sub Load_Defaults()
        ' In emergency mode the title gets a suffix, and further down the signature combos are
        ' neither built nor shown.
        If Notfallimport Then
            Me.Text &= " - Notfall-Dokumenterstellung"
        End If
        ' SqlDataAdapter1 and SqlDataAdapter2 go through SqlConnection1, so its connection string
        ' has to be set before either Fill runs.
        SqlConnection1.ConnectionString = sConnectionString
        Dim dokumenttyp As New ElneVex.edokadb.clsDokumenttyp
        dokumenttyp.cpMainConnectionProvider = conn
        dokumenttyp.iDokumenttypnr = Dokumenttypnr
        ' SelectOne loads the record for Dokumenttypnr through conn, and the b... flags read
        ' further down come from this one load.
        dokumenttyp.SelectOne()
        ' If the type allows assigning functions, the permission panel is turned on. Otherwise the
        ' result of Generic_Select(6) goes to w.Save_DokumentFunktionen and the panel stays
        ' hidden.
        If dokumenttyp.bFunktionen_zuweisen.Value = True Then
            Dokumentfunktionen_Aktivieren()
        Else
            w.Save_DokumentFunktionen = Generic_Select(6)
            pnlBerechtigungen.Visible = False
        End If

        progress.Bar1a.Value = 30
        progress.Refresh()
        ' Both branches show the confidentiality checkbox and its label only when Ist_Berechtigt
        ' passes. The two calls differ only in their fifth argument: 2 when creating and 3 when
        ' editing. Without permission the box is unchecked and hidden, so a hidden box never
        ' carries the type's default.
        If CreateDocument = True Then
            If DivFnkt.Ist_Berechtigt(dokumenttyp.iDokumenttypnr.Value, MitarbeiterNr, 0, 0, 2, 0, 0, 1) = True Then
                cvertraulich.Visible = True
                Label18.Visible = True
                cvertraulich.Checked = dokumenttyp.bVertrauliches_dokument.Value
            Else
                cvertraulich.Checked = False
                cvertraulich.Visible = False
                Label18.Visible = False
            End If
        Else
            If DivFnkt.Ist_Berechtigt(dokumenttyp.iDokumenttypnr.Value, MitarbeiterNr, 0, 0, 3, 0, 0, 1) = True Then
                cvertraulich.Visible = True
                Label18.Visible = True
                cvertraulich.Checked = dokumenttyp.bVertrauliches_dokument.Value
            Else
                cvertraulich.Checked = False
                cvertraulich.Visible = False
                Label18.Visible = False
            End If
        End If
        progress.Bar1a.Value = 40
        progress.Refresh()
        txtBezeichnung.Text = dokumenttyp.sBezeichnung.Value
        SqlDataAdapter1.SelectCommand.Parameters("@Dokumentid").Value = ""
        SqlDataAdapter1.SelectCommand.Parameters("@Dokumenttypnr").Value = Dokumenttypnr
        SqlDataAdapter1.SelectCommand.Parameters("@CreateNew").Value = 1
        ' Fill adds the rows to DataSet1, and the grid is bound to the first table of that set.
        SqlDataAdapter1.Fill(Me.DataSet1)
        DokWertList.DataSource = Me.DataSet1
        DokWertList.DataMember = DataSet1.Tables(0).TableName
        ' Only columns 0 to 2 stay visible. Column 1 is drawn as a checkbox, and column 0 is
        ' locked because its text is the name used in the lookup below.
        For i = 3 To DokWertList.Columns.Count - 1
            DokWertList.Splits(0).DisplayColumns.Item(i).Visible = False
        Next
        DokWertList.Splits(0).DisplayColumns(0).Width = 110
        DokWertList.Splits(0).DisplayColumns(1).Width = 60
        DokWertList.Columns.Item(1).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
        DokWertList.Splits(0).DisplayColumns(0).Locked = True
        DokWertList.Splits(0).DisplayColumns(2).Width = 160

        Dim dokwert As AvaloqDokumentWert
        ' For each row whose column 0 is not DBNull, avqwerte is searched by column 0 and column
        ' 12, and a hit is written into Feldwert. If the lookup throws, the error is swallowed,
        ' dokwert stays Nothing and the row keeps its value.
        For i = 0 To Me.DataSet1.Tables(0).Rows.Count - 1
            If DokWertList(i, 0) IsNot System.DBNull.Value Then
                Try
                    dokwert = avqwerte.getAvaloqDokumentWertByName(avqwerte.ADokumentwerte, CStr(Me.DokWertList(i, 0)), CStr(Me.DokWertList(i, 12)))
                Catch
                End Try
            End If
            If Not dokwert Is Nothing Then
                Me.DataSet1.Tables(0).Rows(i).Item("Feldwert") = dokwert.value
            End If
            ' The reset stops a value found for one row from being written into the next row when
            ' that row's lookup is skipped or fails.
            dokwert = Nothing
        Next

        DokWertList.AllowFilter = True
        DokWertList.FilterActive = False
        ' Every column's filter text is cleared, and only the userinterface column gets True. That
        ' filter is ready but has no effect while FilterActive is False.
        For i = 0 To DokWertList.Columns.Count - 1
            DokWertList.Columns.Item(i).FilterText = ""
            If DokWertList.Columns.Item(i).DataField = "userinterface" Then
                DokWertList.Columns.Item(i).FilterText = True
            End If
        Next

        ' The status, kube and team combos report an empty selection with the same MyTxt text. The
        ' postal delivery and signature combos switch that check off.
        mcbstatus = New MultiComboBox(cbdokumentstatus)
        mcbstatus.CheckNullValue = True
        mcbstatus.NullValueMessage = MyTxt.gettext(18)

        mcbstatus.DisplayColumnName = "Bezeichnung"
        mcbstatus.ValueColumnName = "dokumentstatusnr"


        ' bckdokument is False during the status Fill_Data only when an import file name is set,
        ' and it is set back to True right after that fill.
        If Dokument_Importfilename <> "" Then
            bckdokument = False
        End If


        mcbstatus.Fill_Data(Generic_Select(2), False)


        bckdokument = True

        mcbkube = New MultiComboBox(cbKube)
        mcbkube.CheckNullValue = True
        mcbkube.NullValueMessage = MyTxt.gettext(18)

        mcbkube.DisplayColumnName = "name"
        mcbkube.ValueColumnName = "mitarbeiternr"
        mcbkube.Fill_Data(Generic_Select(8), False)


        ' SqlDataAdapter2 is filtered by mandantnr and Sprache. Its first table fills the postal
        ' delivery combo, and that combo accepts an empty selection.
        SqlDataAdapter2.SelectCommand.Parameters("@mandantnr").Value = mandantnr
        SqlDataAdapter2.SelectCommand.Parameters("@sprache").Value = Sprache
        SqlDataAdapter2.Fill(Me.DataSet2)
        mcbpostzustellung = New MultiComboBox(cbPostzustellung)
        mcbpostzustellung.DisplayColumnName = "bezeichnung"
        mcbpostzustellung.ValueColumnName = "nreintrag"
        Dim tblPostzusteller As DataTable = DataSet2.Tables(0)
        mcbpostzustellung.Fill_Data(tblPostzusteller, False)
        mcbpostzustellung.Enabled = True
        mcbpostzustellung.CheckNullValue = False
        progress.Bar1a.Value = 50
        progress.Refresh()
        mcbzust = New MultiComboBox(cbzust)
        mcbzust.DisplayColumnName = "name"
        mcbzust.ValueColumnName = "mitarbeiternr"
        mcbzust.Fill_Data(Generic_Select(3), False)
        ii = MitarbeiterNr
        ' The cbzust combo starts with the logged-in user's MitarbeiterNr selected.
        mcbzust.SelectedValue = ii
        progress.Bar1a.Value = 60
        progress.Refresh()


        If Notfallimport = False Then
            mcbunterschriftlinks = New MultiComboBox(cbUnterschriftlinks)
            mcbunterschriftlinks.DisplayColumnName = "name"
            mcbunterschriftlinks.ValueColumnName = "mitarbeiternr"
            ' The loop keeps the last row whose profilnr equals Profilnr. For example, with rows
            ' 4, 7, 7 and Profilnr 7, CurrentProfil becomes 2. If no row matches, CurrentProfil
            ' keeps its earlier value. The second loop below repeats the same search with the same
            ' result.
            For i = 0 To Profile.Rows.Count - 1
                If Profile.Rows(i).Item("profilnr") = Profilnr Then
                    CurrentProfil = i
                End If
            Next
            ii = Profile.Rows(CurrentProfil).Item("unterschriftlinks")
            ' The profile's signer is read before Fill_Data and selected after it, once the combo
            ' has its items.
            mcbunterschriftlinks.Fill_Data(Generic_Select(3), True)
            mcbunterschriftlinks.SelectedValue = ii

            mcbunterschriftrechts = New MultiComboBox(cbUnterschriftrechts)
            mcbunterschriftrechts.DisplayColumnName = "name"
            mcbunterschriftrechts.ValueColumnName = "mitarbeiternr"
            For i = 0 To Profile.Rows.Count - 1
                If Profile.Rows(i).Item("profilnr") = Profilnr Then
                    CurrentProfil = i
                End If
            Next
            ii = Profile.Rows(CurrentProfil).Item("unterschriftrechts")
            mcbunterschriftrechts.Fill_Data(Generic_Select(3), True)
            mcbunterschriftrechts.SelectedValue = ii
            mcbunterschriftlinks.CheckNullValue = False
            mcbunterschriftrechts.CheckNullValue = False
        End If
        mcbverantwortlich = New MultiComboBox(cbVerantwortlich)
        mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        mcbverantwortlich.ValueColumnName = "mitarbeiternr"
        ' FillMcbVerantwortlich fills this combo, and it runs again after a partner has been
        ' chosen.
        FillMcbVerantwortlich()
        progress.Bar1a.Value = 70
        progress.Refresh()
        rbZustaendigKube.Checked = False
        RBZustaendigZustaendiger.Checked = True
        txtZustelladresse.Text = ""
        If Notfallimport = False Then
            ' In the end, each signature combo is enabled exactly when the type's matching flag is
            ' True. The first pair of checks disables, the second pair enables.
            If dokumenttyp.bUnterschrift_links.Value = False Then
                mcbunterschriftlinks.Enabled = False
            End If

            If dokumenttyp.bUnterschrift_rechts.Value = False Then
                mcbunterschriftrechts.Enabled = False
            End If
            If dokumenttyp.bUnterschrift_links.Value = True Then
                mcbunterschriftlinks.Enabled = True
            End If

            If dokumenttyp.bUnterschrift_rechts.Value = True Then
                mcbunterschriftrechts.Enabled = True
            End If
        Else
            ' In emergency mode the signature MultiComboBox wrappers are never created, so only
            ' the plain controls are hidden here.
            cbUnterschriftlinks.Visible = False
            cbUnterschriftrechts.Visible = False
        End If
        zu_retournieren = dokumenttyp.bZu_retournieren.Value
        dokumenttyp.Dispose()

        Dokumentersetzen = Dokumentersetzen_Laden()
        w.save_dokumentersetzen = Dokumentersetzen_Laden()
        ColdList.DataSource = Dokumentersetzen
        ' With FilterText True on aktiv and the filter bar hidden, the grid keeps a filter on
        ' aktiv that the user cannot see or edit.
        ColdList.Columns("aktiv").FilterText = True
        ColdList.FilterBar = False
        DivFnkt.SpaltenTitel_Aktualisieren(ColdList, Dokumentersetzen, "dokumentersetzen")


        If dokumenttyp.bCold_ersetzen.Value = False Then
            ErsetzenMoeglich = False
        Else
            ErsetzenMoeglich = True
        End If


        Notizen = Notizen_Laden()
        Notizlist.DataSource = Notizen
        DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")


        Dokumentzuorndungen = Dokumentzuordnungen_Laden()
        w.Save_Dokumentzuordnungen = Dokumentzuordnungen_Laden()
        ZuordnungList.DataSource = Dokumentzuorndungen
        DivFnkt.SpaltenTitel_Aktualisieren(ZuordnungList, Dokumentzuorndungen, "dokumentzuordnungen")
        ZuordnungList.Columns.Item("aktiv").FilterText = True
        ZuordnungList.FilterBar = False
        ZuordnungList.Columns("zuordnungnr").ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.ComboBox
        ' zuordnungnr is shown as a combo whose items come from the whole zuordnung table, with
        ' bezeichnung as display text. Translate makes the grid show that text in place of the
        ' stored number.
        Dim zuordnungsadapter As New SqlDataAdapter("Select zuordnungnr, bezeichnung from zuordnung", sConnectionString)
        Dim zuordnungsvaluedataset As New DataSet
        zuordnungsadapter.Fill(zuordnungsvaluedataset, "dd")
        Dim Valueitems(100)
        For i = 0 To zuordnungsvaluedataset.Tables(0).Rows.Count - 1
            Valueitems(i) = New C1.Win.C1TrueDBGrid.ValueItem
            Valueitems(i).DisplayValue = zuordnungsvaluedataset.Tables(0).Rows(i).Item("bezeichnung")
            Valueitems(i).Value = zuordnungsvaluedataset.Tables(0).Rows(i).Item("zuordnungnr")
            ZuordnungList.Columns.Item("zuordnungnr").ValueItems.Values.Add(Valueitems(i))
            ZuordnungList.Columns.Item("zuordnungnr").ValueItems.Translate = True
        Next
        progress.Bar1a.Value = 80
        progress.Refresh()

        ' This is switched on before binding, so the grid raises its FetchRowStyle event for each
        ' info-message row.
        Me.InfoMeldungList.FetchRowStyles = True
        DokumentInfoMeldungen = Dokumentinfomeldungen_laden()
        w.Save_Dokumentinfomeldungen = Dokumentinfomeldungen_laden()
        InfoMeldungList.DataSource = DokumentInfoMeldungen
        InfoMeldungList.Columns.Item("aktiv").FilterText = True
        DivFnkt.SpaltenTitel_Aktualisieren(InfoMeldungList, DokumentInfoMeldungen, "Dokumentinfomeldung")
        mcbteam = New MultiComboBox(cbteam)
        mcbteam.CheckNullValue = True
        mcbteam.NullValueMessage = MyTxt.gettext(18)

        mcbteam.DisplayColumnName = "bezeichnung"
        mcbteam.ValueColumnName = "teamnr"
        refresh_team()

        ' Status starts at index 1. A nonzero Edex_Folgestatus replaces it and is used as an
        ' index, not a value; for example, 3 selects the fourth item. savestatus is read again
        ' after that override, so firststatus holds the final value.
        mcbteam.SelectedIndex() = 0
        mcbstatus.SelectedIndex() = 1
        savestatus = mcbstatus.SelectedValue
        If Not (Edex_Folgestatus = Nothing Or Edex_Folgestatus = 0) Then
            mcbstatus.SelectedIndex = Edex_Folgestatus
        End If
        savestatus = mcbstatus.SelectedValue
        firststatus = savestatus
        saveverantwortlicher = (MitarbeiterNr)
        ' Outside emergency mode, the list of possible statuses is rebuilt with one entry per row
        ' of Generic_Select(15). funktionsliste is emptied before settooltip runs.
        If Notfallimport = False Then
            moeglichestati = Generic_Select(15)
            Me.cbmoeglicheStati.Items.Clear()
            funktionsliste = ""

            settooltip()
            For i = 0 To moeglichestati.Rows.Count - 1
                cbmoeglicheStati.Items.Add(moeglichestati.Rows(i).Item("bezeichnung"))
            Next
        End If
        ' The title box can be edited only when the type allows changing its name.
        If dokumenttyp.bBezeichnungmut.Value = True Then
            txtBezeichnung.ReadOnly = False
        Else
            txtBezeichnung.ReadOnly = True
        End If
        ' This must come last because it selects entries in combos built above.
        SetDefaultValues()
    End Sub

    ''' <summary>
    ''' Lays the values from avqwerte over the form and does nothing when avqwerte is Nothing. Each
    ''' field is set in its own Try with an empty Catch, so a missing or malformed value leaves that
    ''' one control on its earlier default while the others still run. The outer Catch logs and
    ''' rethrows.
    ''' </summary>
    Private Sub SetDefaultValues()
        If Not avqwerte Is Nothing Then


            Try
                Dim Combomultiitem As GenericList
                Try
                    ' A status change selects index 1, the same index Load_Defaults chose before
                    ' any Edex_Folgestatus override.
                    If avqwerte.Statuswechsel = True Then
                        Me.mcbstatus.SelectedIndex = 1
                    End If
                Catch ex As Exception
                End Try
                Try
                    If Not avqwerte.Postzustellung = "" Then
                        ' Postal delivery needs an exact display match, and the first hit selects
                        ' that item's Index. SelectedText is then set to the text whether or not a
                        ' match was found.
                        For i = 0 To Me.mcbpostzustellung.Items.Count - 1
                            Combomultiitem = mcbpostzustellung.Items(i)
                            If Combomultiitem.Display = avqwerte.Postzustellung Then
                                Me.mcbpostzustellung.SelectedIndex = Combomultiitem.Index
                                Exit For
                            End If
                        Next
                        Me.mcbpostzustellung.SelectedText = avqwerte.Postzustellung
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' When USLinks is empty, the profile's left signer stays selected.
                    If Not avqwerte.USLinks = "" Then
                        For i = 0 To Me.mcbunterschriftlinks.Items.Count - 1
                            Combomultiitem = mcbunterschriftlinks.Items(i)
                            ' IndexOf must be 0 or greater, so the core-banking text may occur
                            ' anywhere in the display text, including at its start. The comparison
                            ' ignores case, and the first hit wins.
                            If UCase(Combomultiitem.Display).IndexOf(UCase(avqwerte.USLinks)) >= 0 Then
                                Me.mcbunterschriftlinks.SelectedIndex = Combomultiitem.Index
                                Exit For
                            End If
                        Next

                    End If
                Catch ex As Exception

                End Try
                Try
                    If Not avqwerte.USRechts = "" Then
                        For i = 0 To Me.mcbunterschriftrechts.Items.Count - 1
                            Combomultiitem = mcbunterschriftrechts.Items(i)
                            ' This uses the same contains-match as for the left signer. For
                            ' example, with USRechts "ab", an item shown as "XABY" is selected.
                            If UCase(Combomultiitem.Display).IndexOf(UCase(avqwerte.USRechts)) >= 0 Then
                                Me.mcbunterschriftrechts.SelectedIndex = Combomultiitem.Index
                                Exit For
                            End If
                        Next

                    End If
                Catch ex As Exception
                End Try
                Try
                    ' The responsible-user and Verantwortlich combos use the same case-insensitive
                    ' substring match, and the first hit wins.
                    If Not avqwerte.Zustaendig = "" Then
                        For i = 0 To Me.mcbzust.Items.Count - 1
                            Combomultiitem = mcbzust.Items(i)
                            If UCase(Combomultiitem.Display).IndexOf(UCase(avqwerte.Zustaendig)) >= 0 Then
                                Me.mcbzust.SelectedIndex = Combomultiitem.Index
                                Exit For
                            End If
                        Next

                    End If
                Catch ex As Exception
                End Try
                Try
                    If Not avqwerte.Verantwortlich = "" Then
                        For i = 0 To Me.mcbverantwortlich.Items.Count - 1
                            Combomultiitem = mcbverantwortlich.Items(i)
                            If UCase(Combomultiitem.Display).IndexOf(UCase(avqwerte.Verantwortlich)) >= 0 Then
                                Me.mcbverantwortlich.SelectedIndex = Combomultiitem.Index
                                Exit For
                            End If
                        Next

                    End If
                Catch ex As Exception
                End Try
                Try
                    If Not avqwerte.Dokumentdatum = "" Then
                        ' Convert.ToDateTime parses with the current culture. If the date can't be
                        ' parsed, it throws and the picker keeps its value.
                        Me.DateTimePicker1.Value = Convert.ToDateTime(avqwerte.Dokumentdatum)
                    End If
                Catch ex As Exception
                End Try
            Catch ex As Exception
                TraceHelper.Msg("ElneVex.frmDokumentBearbeitung.SetDefaultValues()", ex.Message & ex.StackTrace, TraceLevel.Error)
                Throw ex
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the team combo from Generic_Select(7). The combo is filled in every case but
    ''' enabled only when more than one row comes back, so zero rows or a single team leave it
    ''' disabled.
    ''' </summary>
    Public Sub refresh_team()
        Dim TblTeams As New DataTable
        TblTeams = Generic_Select(7)
        Me.mcbteam.DataSource = Nothing
        Me.mcbteam.Items.Clear()
        If TblTeams.Rows.Count > 1 Then
            mcbteam.Fill_Data(TblTeams, False)
            mcbteam.Enabled = True
        Else
            mcbteam.Fill_Data(TblTeams, False)
            mcbteam.Enabled = False
        End If
        TblTeams.Dispose()
    End Sub

    Private Sub mcbzust_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbzust.Leave
        ' On_Load skips the refresh while the form is still loading, because Load_Defaults already
        ' calls refresh_team itself.
        If On_Load = True Then Exit Sub
        refresh_team()
    End Sub
    Private Sub mcbkube_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcbkube.Leave
        If On_Load = True Then Exit Sub
        refresh_team()
    End Sub

    Private Sub Set_Feldwert()
        Try
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Opens the partner search as a modal dialog. A PartnerNr of 0 means nothing was chosen; then
    ''' only the VI indicator, the other-address check and the creation check run, all for the
    ''' existing Partnernr.
    ''' </summary>
    Private Sub btnPartnerInhaber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartnerInhaber.Click
        Dim Partnersuche As New FrmPartnersuche
        Partnersuche.profilnr = Profilnr
        Partnersuche.Dokumenttypnrnr = Dokumenttypnr
        Partnersuche.NurAbfrage = False
        Partnersuche.ShowDialog()
        If Not Partnersuche.PartnerNr = 0 Then
            'Berechtigung prüfen
            If DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, Partnersuche.PartnerNr, "", 2, 0, 0, 0) = True Then
                ' The notice appears only when a different partner replaces one already entered.
                ' The comparison text is Str of the number plus the short name, and Str puts a
                ' space before a positive number, so 1234 gives " 1234 Name".
                If txtPartnerInhaber.Text <> "" And txtPartnerInhaber.Text <> Str(Partnersuche.PartnerNr) + " " + Partnersuche.PartnerKurzbezeichnnung Then
                    MyMsg.show_standardmessage(73, MsgBoxStyle.Information)
                End If
                txtPartnerInhaber.Text = Str(Partnersuche.PartnerNr) + " " + Partnersuche.PartnerKurzbezeichnnung
                txtPartnerInhaberNr.Text = Partnersuche.PartnerNr
                txtPartnerZusteller.Text = get_partnerzusteller(Partnersuche.PartnerNr)
                TabControl2.Enabled() = True
                RBZustaendigZustaendiger.Checked = True
                ' The kube combo is emptied, and below, the Verantwortlich combo is refilled for
                ' the new partner.
                mcbkube.DataSource = Nothing
                mcbkube.Text = ""
                mcbkube.Items.Clear()
                Partnernr = Partnersuche.PartnerNr
                vibeachten = Partnersuche.VIBeachten
                FillMcbVerantwortlich()
                Banklagernd_Check()
            Else
                ' Without permission for this partner, a message is shown and Close is called.
                ' Close does not leave the Sub, so the checks after End If still run.
                MyMsg.show_standardmessage(30, MsgBoxStyle.Critical)
                Me.Close()
            End If
        End If
        If Me.vibeachten Then
            Me.PicVIBeachten.Visible() = True
            Me.LabelVIBeachten.Visible() = True
        Else
            Me.PicVIBeachten.Visible() = False
            Me.LabelVIBeachten.Visible() = False
        End If
        check_other_adresses(Partnernr)

        ' When Check_Dokumenterstellung returns 1, the form is closed.
        If DivFnkt.Check_Dokumenterstellung(1, Dokumenttypnr, Partnernr) = 1 Then
            Me.Close()
        End If
    End Sub

    Private Sub Datumselect_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Set_Feldwert()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' When editing, Status_Dokumentbearbeitung is called with code 2 for DokumentID. If they
        ' changed during the session, the cold index is restored from general_ds and the document
        ' id is switched back to Dokumentidalt.
        If CreateDocument = False Then
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
            If Dokumentcoldindex_Changed = True Then
                Archivfnkt.Restore_Coldindex(general_ds.Tables(0), DokumentID)
            End If
            If dokumentid_changed = True Then
                Archivfnkt.change_dokumentid(DokumentID, Dokumentidalt)
            End If
        Else
            ' When creating, nothing was stored under a document id, so only the label update with
            ' code 2 runs, and the import file is let go.
            Update_Bclabel(2)
            Globals.Dokument_Importfilename = ""
        End If
        Me.Close()
    End Sub
End Class
