' Colours the rows of the DokList grid and decides which context-menu entries are usable for the
' selected document. Set_Colors loads six profile colours into the form fields scolor1 to scolor6,
' and FetchRowStyle reads them each time the grid paints a row, so Set_Colors must run before the
' grid is refreshed. The profile combo handler follows that order: it sets the colours, refreshes
' the list and then loads the layout. When the context menu pops up, ContextMenu1_Popup combines
' the rights table from Berechtigte_Mitarbeiter with the row returned by sp_contextmenu, and later
' blocks override the menu states set by earlier ones.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Reflection.Assembly
Imports C1.Win.C1TrueDBGrid
Imports EDOKALib.DBConnection.sqlConnection_Service
Imports EDOKALib.Functions.Errorhandler_Service
Imports EDOKALib.Functions.Transfermanager_Service
Imports EDOKALib.Functions
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports MW6.SDK
Imports MW6.DOM
Imports System.String


Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form
#Region "Events"
#Region "Farben"
    ''' <summary>
    ''' Runs once for each painted row. It sets font and ForeColor step by step, so a later
    ''' assignment overwrites an earlier one unless an Exit Sub or Return ends the handler first.
    ''' The empty Catch blocks swallow conversion errors from odd cell values and leave the style as
    ''' it was set so far.
    ''' </summary>
    Private Sub FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles DokList.FetchRowStyle
        Dim cc As New System.Drawing.ColorConverter
        Dim dtDokRights As System.Data.DataTable
        Dim idokrow As Integer
        Dim foract As System.Drawing.Font

        Try
            ' A row with a note gets RoyalBlue, but any profile colour assigned further down
            ' replaces it.
            If Not DokList.Columns("Notiz").CellValue(e.Row) = "" Then
                e.CellStyle.ForeColor = System.Drawing.Color.RoyalBlue
            End If
        Catch ex As Exception

        End Try

        ' The form field vertraulich is reset for every row, so it only reflects the row painted
        ' last.
        vertraulich = False
        Try
            If DokList.Columns("vertraulich").CellValue(e.Row) = True Then
                ' This runs only for rows flagged confidential, and it makes one rights query per
                ' painted row.
                dtDokRights = Globals.DivFnkt.Berechtigte_Mitarbeiter(DokList.Columns("dokumenttypnr").CellValue(e.Row), Globals.MitarbeiterNr, DokList.Columns("partnernr").CellValue(e.Row), DokList.Columns("dokumentid").CellValue(e.Row), 0, 0, 0, DokList.Columns("vertraulich").CellValue(e.Row), "")
                ' If there is no rights row, or the rights row has anzeigen = 0, the row is
                ' flagged and the handler returns at once, so strikeout and profile colours are
                ' skipped for it.
                If dtDokRights.Rows.Count = 0 Then
                    vertraulich = True
                    Return
                ElseIf dtDokRights.Rows(0).Item("anzeigen") = 0 Then
                    vertraulich = True
                    Return
                End If
            End If
            ' An inactive document with AnzeigeStatus 0 is only struck through, while with
            ' AnzeigeStatus 1 (next block) it is also greyed out.
            If DokList.Columns("aktivesdokument").CellValue(e.Row) = False And DokList.Columns("AnzeigeStatus").CellValue(e.Row) = 0 Then
                foract = e.CellStyle.Font
                e.CellStyle.Font = New System.Drawing.Font(foract, Drawing.FontStyle.Strikeout)
            End If
            If DokList.Columns("aktivesdokument").CellValue(e.Row) = False And DokList.Columns("AnzeigeStatus").CellValue(e.Row) = 1 Then
                foract = e.CellStyle.Font
                e.CellStyle.Font = New System.Drawing.Font(foract, Drawing.FontStyle.Strikeout)
                e.CellStyle.ForeColor = System.Drawing.Color.Gray
            End If
            ' Status -3 with AnzeigeStatus 0 is struck through even when the document is still
            ' active.
            If DokList.Columns("Statusbezeichnungnr").CellValue(e.Row) = -3 And DokList.Columns("AnzeigeStatus").CellValue(e.Row) = 0 Then
                foract = e.CellStyle.Font
                e.CellStyle.Font = New System.Drawing.Font(foract, Drawing.FontStyle.Strikeout)
            End If
        Catch ex As Exception
        End Try

        ' ColorConverter returns "Control" for the system colour Control, and the code treats that
        ' name as "no colour configured" for this slot.
        If cc.ConvertToString(scolor1) <> "Control" Then
            e.CellStyle.ForeColor = scolor1
        End If
        Try
            ' The checks from here on form a priority chain: the first check whose colour is
            ' configured sets ForeColor and exits. A check whose slot is "Control" falls through
            ' to the next one. For example, if the current user is responsible but scolor2 is
            ' Control and termin is tomorrow, the row gets scolor4.
            If DokList.Columns("verantwortlich").CellValue(e.Row) = Globals.MitarbeiterNr Then
                If cc.ConvertToString(scolor2) <> "Control" Then
                    e.CellStyle.ForeColor = scolor2
                    Exit Sub
                End If

            End If
            'Ab hier .ForeColor wegen Backgroundcolor
            If Not DokList.Columns("termin").CellValue(e.Row) Is System.DBNull.Value Then
                ' A termin in year 1900 is treated like a missing date, so no deadline colour is
                ' applied.
                If Not Year(CType(DokList.Columns("termin").CellValue(e.Row), Date)) = 1900 Then
                    If DokList.Columns("termin").CellValue(e.Row) > Now Then
                        If cc.ConvertToString(scolor4) <> "Control" Then
                            e.CellStyle.ForeColor = scolor4
                            Exit Sub
                        End If
                    End If
                    ' A termin that has already passed, or equals Now, takes scolor5; a future
                    ' termin took scolor4 above.
                    If DokList.Columns("termin").CellValue(e.Row) <= Now Then
                        If cc.ConvertToString(scolor5) <> "Control" Then
                            e.CellStyle.ForeColor = scolor5
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Status 5 is checked before status -1, so scolor6 wins over scolor3 for the same row.
            If DokList.Columns("status_bezeichnungnr").CellValue(e.Row) = 5 Then
                If cc.ConvertToString(scolor6) <> "Control" Then
                    e.CellStyle.ForeColor = scolor6
                    Exit Sub
                End If
            End If
            If DokList.Columns("status_bezeichnungnr").CellValue(e.Row) = -1 Then
                If cc.ConvertToString(scolor3) <> "Control" Then
                    e.CellStyle.ForeColor = scolor3
                    Exit Sub
                End If
            End If
            cc = Nothing
        Catch ex As Exception

        End Try

    End Sub
#End Region
#Region "DokList_MouseUp"
    ''' <summary>
    ''' While the toolbar is hidden, the grid keeps whatever context menu it already had. Otherwise
    ''' a multi-row selection switches to the multi-delete menu before the popup opens.
    ''' </summary>
    Private Sub DokList_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DokList.MouseUp
        If Not Me.ToolBar1.Visible Then Return

        If DokList.SelectedRows.Count > 1 Then
            DokList.ContextMenu = Me.ctxmenumultidelete
        Else
            DokList.ContextMenu = ContextMenu1
        End If
    End Sub

    ''' <summary>
    ''' Init_Pages and the first performance entry run before the On_Load and LoadProfiles guards,
    ''' so they also run while the form or its profiles are still loading.
    ''' </summary>
    Private Sub imgcombo_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs)

        Init_Pages()
        PerfMon.insert_entry("Start Wechsel Profil")

        If On_Load Then Return
        If LoadProfiles Then Return

        Partner_Eingegeben = False

        Dim lprofilnr As Integer
        lprofilnr = ImgCombo.SelectedValue

        ' The colours must be loaded before refresh_list so that the repainted rows use the newly
        ' chosen profile.
        Set_Colors()

        txtnrpar00.Text = ""
        ' If Name_of_Trefferliste throws, Profilnr keeps its old value, but the list is still
        ' refreshed.
        Try
            Call Name_of_Trefferliste()
            Profilnr = ImgCombo.SelectedValue
        Catch
        End Try


        ' on_refresh stays True only while refresh_list(0) runs, so other handlers can tell a
        ' programmatic refresh apart from user input.
        on_refresh = True
        refresh_list(0)
        on_refresh = False

        ' The layout is loaded after the refresh, so it applies to the rows of the new profile.
        Call Load_Layout()
        PerfMon.insert_entry("Stop Wechsel Profil")

    End Sub
#End Region
#End Region

#Region "Funktionen"
    ''' <summary>
    ''' Looks up the combo's selected profile number in DataSet1.Tables(0) and converts its colour
    ''' names into the six scolor fields. With duplicate profile numbers the last match wins; with
    ''' no match the fields keep their previous colours.
    ''' </summary>
    Sub Set_Colors()
        Dim i As Integer
        Dim cc As New System.Drawing.ColorConverter
        Dim dt As System.Data.DataTable
        dt = DataSet1.Tables(0)
        For i = 0 To dt.Rows.Count - 1
            If dt.Rows(i).Item("profilnr") = ImgCombo.SelectedValue Then
                scolor1 = CType(cc.ConvertFromString(dt.Rows(i).Item("color1")), Color)
                scolor2 = CType(cc.ConvertFromString(dt.Rows(i).Item("color2")), Color)
                scolor3 = CType(cc.ConvertFromString(dt.Rows(i).Item("color3")), Color)
                scolor4 = CType(cc.ConvertFromString(dt.Rows(i).Item("color4")), Color)
                scolor5 = CType(cc.ConvertFromString(dt.Rows(i).Item("color5")), Color)
                scolor6 = CType(cc.ConvertFromString(dt.Rows(i).Item("color6")), Color)
            End If
        Next
        dt.Dispose()
        cc = Nothing

    End Sub

    ''' <summary>
    ''' Sets the enabled and visible state of every context-menu entry for the current grid row.
    ''' Later blocks deliberately override earlier ones: the sysadmin block re-enables entries, and
    ''' the DLL, receipt (blquittung) and Check_NoEdit blocks that follow can disable them again
    ''' even for a sysadmin.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        Dim idx As Integer
        Dim dtCTM As New DataTable

        Dim mayread As Boolean
        Dim maycreate As Boolean
        Dim bDokIstVertraulich As Boolean
        Dim bNoEditChecked As Boolean

        ' With an empty grid every entry is disabled, and no rights queries are made.
        If Me.DokList.Splits(0).Rows.Count < 1 Then
            For idx = 0 To ContextMenu1.MenuItems.Count - 1
                ContextMenu1.MenuItems(idx).Enabled = False
            Next
            Exit Sub
        End If

        ' This first pass enables all entries only when a partner is selected (Partnernr >= 1);
        ' the blocks below then narrow the set.
        For idx = 0 To Me.ContextMenu1.MenuItems.Count - 1

            If Me.Partnernr < 1 Then
                ContextMenu1.MenuItems(idx).Enabled = False
            Else
                ContextMenu1.MenuItems(idx).Enabled = True
            End If
        Next

        If Bearbeitung_Problemdokumente = True Then
            Me.MenuItem29.Enabled = False
            Me.MenuItem31.Enabled = False
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' These are the baseline states before rights are applied: most editing entries start
            ' disabled and MenuItem21 starts enabled.
            Dim dt_berechtigung As New DataTable
            MenuItem3.Enabled = False
            MenuItem4.Enabled = False
            MenuItem44.Enabled = False
            MenuItem6.Enabled = False
            MenuItem16.Enabled = False
            MenuItem21.Enabled = True
            MenuItem33.Enabled = False
            Try
                'Wenn UVM-,ZV- oder HOSTdokument gewählt wurde 
                'Notizen, Dokumenteneigenschaften, optional Schriftlicher Vermerk, Eintrag in den Geschäftsfall möglich. 
                'Trefferliste weiterleiten per Weiterleiten -> Per Mail oder an einen Kollegen.
                If UVMDaten Or ZVDaten Or HOSTDATEN Then
                    ' UVM, ZV and host rows skip every rights query and keep only the fixed set of
                    ' entries enabled below.
                    For idx = 0 To Me.ContextMenu1.MenuItems.Count - 1
                        ContextMenu1.MenuItems(idx).Enabled = False
                    Next
                    ContextMenu1.MenuItems(0).Enabled = True    '"Neu" kann geklickt werden. ZV-Dok soll im EDOKA abgelegt werden können.
                    MenuItem24.Enabled = True   'Notizen kann vergeben werden.
                    MenuItem25.Enabled = True   'Aktuelles Dokument kopieren... soll in andere Fälle kopiert werden können (Objektfall anlegen)
                    MenuItem33.Enabled = True   '"Weiterleiten" soll geöffnet werden können.
                    MenuItem43.Enabled = True   'Eigenschaften des Dokuments anzeigen
                    MenuItem45.Enabled = True   'Geschäftsfallinformationen sollen angegeigt werden können.
                    Try
                        If DokList.Columns("Notiz").Value <> "" Then
                            'Kontextmenüpunkt "Notizen anzeigen ..."
                            Me.mnuHostNotizenAnzeigen.Visible = True
                            Me.mnuHostNotizenAnzeigen.Enabled = True
                        Else
                            Me.mnuHostNotizenAnzeigen.Visible = False
                        End If
                    Catch ex As Exception
                    End Try

                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
            ' bvertraulich ends up True only when the rights row grants anzeigen = 1. That lets a
            ' confidential document keep MenuItem21 further down.
            Dim bvertraulich As Boolean = False
            dt_berechtigung = Globals.DivFnkt.Berechtigte_Mitarbeiter(DokList.Columns("dokumenttypnr").Value, Globals.MitarbeiterNr, DokList.Columns("partnernr").Value, DokList.Columns("dokumentid").Value, 0, 0, 0, DokList.Columns("vertraulich").Value, "")
            If dt_berechtigung.Rows.Count > 0 Then mayread = True

            ' Each read of Rows(0) has its own Try, so an empty rights table only skips that grant
            ' and the rest of the method still runs.
            Try
                If dt_berechtigung.Rows(0).Item("anzeigen") = 1 Then
                    bvertraulich = True
                    MenuItem4.Enabled = True
                    MenuItem44.Enabled = True
                    MenuItem33.Enabled = True
                    MenuItem21.Enabled = True
                End If
            Catch ex As Exception
            End Try

            Try
                If dt_berechtigung.Rows(0).Item("erstellen") = 1 Then maycreate = True
            Catch ex As Exception
            End Try

            Try
                If dt_berechtigung.Rows(0).Item("bearbeiten") = 1 Then
                    MenuItem3.Enabled = True
                    MenuItem21.Enabled = True
                    MenuItem6.Enabled = True
                End If
            Catch ex As Exception
            End Try

            Try
                If dt_berechtigung.Rows(0).Item("loeschen") = 1 Then MenuItem16.Enabled = True
            Catch ex As Exception
            End Try

            ' If the query fails, dtCTM is Nothing. The Rows(0) reads below then throw into the
            ' outer Catch, which skips the rest of this block but not the blocks after it.
            dtCTM = get_contextmenu_ber()
            bDokIstVertraulich = False

            ' The user is neither responsible for the document nor a deputy (stv = 0), so editing
            ' entries stay off and only index and closure entries can come back.
            If DokList.Columns("verantwortlich").Value <> Globals.MitarbeiterNr And Globals.stv = 0 Then

                MenuItem3.Enabled = False
                ' A confidential flag or a non-empty "  B" column blocks MenuItem21 unless the
                ' view right was granted above.
                If CBool(DokList.Columns("vertraulich").Text) Or DokList.Columns("  B").Value <> "" Then
                    'Falls Dok vertraulich ist,
                    'dann NUR Anzeigen-Recht beim MA checken.
                    'Alle anderen Rechte (Indexmutation, Aufheben, Löschen)
                    'sollen hier NICHT gecheckt werden, für Admin/SysAdmin sind Sie da.
                    If Not bvertraulich Then MenuItem21.Enabled = False : bDokIstVertraulich = True
                Else
                    MenuItem21.Enabled = True
                End If

                If dtCTM.Rows(0).Item("abschlussstatus") <> 0 Then
                    set_abgeschlossen_menu(bDokIstVertraulich, dtCTM)
                End If
                MenuItem6.Enabled = False   'Eigenschaften bearbeiten soll nicht geklickt werden können.
                MenuItem16.Enabled = False  'Löschen soll nicht geklickt werden können.
            Else
                ' The responsible user or a deputy gets the editing entries only while
                ' abschlussstatus is 0. Delete additionally needs a rights row with loeschen = 1.
                If dtCTM.Rows(0).Item("abschlussstatus") = 0 Then
                    MenuItem4.Enabled = True
                    MenuItem44.Enabled = True
                    MenuItem33.Enabled = True

                    MenuItem3.Enabled = True
                    MenuItem21.Enabled = True
                    MenuItem6.Enabled = True

                    If mayread AndAlso dt_berechtigung.Rows(0).Item("loeschen") = 1 Then
                        '-- löschen soll geklickt werden können
                        MenuItem16.Enabled = True
                    End If
                Else
                    set_abgeschlossen_menu(bDokIstVertraulich, dtCTM)
                    MenuItem3.Enabled = False
                    MenuItem6.Enabled = False
                    MenuItem16.Enabled = False
                End If
            End If


            '---------------------- Kontextmenü im Abschluss

            'Abgeschlossene Dokumente:
            'Information Abschluss soll geklickt werden können und Dokument aufheben soll geklickt werden können.
            If DokList.Columns("status_bezeichnungnr").Value = -2 Or DokList.Columns("status_bezeichnungnr").Value = -3 Then
                ' Status -2 or -3 marks a closed document. Only for -2 can the bearbeitung flag
                ' re-enable MenuItem3.
                MnuAbgeschlossen.Enabled = True

                set_abgeschlossen_menu(bDokIstVertraulich, dtCTM)

                If DokList.Columns("status_bezeichnungnr").Value = -2 Then
                    If dtCTM.Rows(0).Item("bearbeitung") <> 0 Then
                        MenuItem3.Enabled = True
                    End If
                End If
                ' Reactivation is offered only when neither lift nor final delete is enabled and
                ' the stored procedure allows it for this user.
                If MnuABDokAufheben.Enabled = True Or MnuABDokLoeschen.Enabled = True Then
                    MnuDokumentreaktivieren.Visible = False
                Else
                    If check_dokumentreaktivieren() = True Then
                        MnuDokumentreaktivieren.Visible = True
                    Else
                        MnuDokumentreaktivieren.Visible = False
                    End If
                End If

            Else
                MnuAbgeschlossen.Enabled = False
                set_abgeschlossen_menu(bDokIstVertraulich, dtCTM)
            End If


            ' A conditionally returnable document can never be edited through MenuItem3 from this
            ' point on.
            If dtCTM.Rows(0).Item("bedingtretournierbar") <> 0 Then
                MenuItem3.Enabled = False
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset in both paths, because any exception above would otherwise leave
            ' the wait cursor on.
            Me.Cursor = Cursors.Default
        End Try

        Try
            ' The sysadmin flag re-enables most entries, including the closure actions and the
            ' reactivation entry.
            If dtCTM.Rows(0).Item("issysadmin") <> 0 Then
                MenuItem4.Enabled = True
                MenuItem3.Enabled = True
                MenuItem16.Enabled = True
                MenuItem6.Enabled = True
                MenuItem21.Enabled = True
                MnuABDokAufheben.Enabled = True
                MnuABDokLoeschen.Enabled = True
                MenuItem38.Visible = True
                MnuDokumentreaktivieren.Visible = True
                MenuItem50.Visible = True
                MenuItem51.Visible = True
            End If
        Catch ex As Exception
        End Try

        Try
            ' The forwarding submenu is prepared only when the user has a rights row at all.
            If mayread Then MenuItem33_Popup(sender, e)
        Catch ex As Exception
        End Try

        Try
            ' DLL documents lose edit, delete and properties. Without read rights they also lose
            ' view, forward and MenuItem44.
            If dtCTM.Rows(0).Item("dlldokument") <> 0 Then
                MenuItem49.Enabled = True
                MenuItem3.Enabled = False
                MenuItem16.Enabled = False
                MenuItem6.Enabled = False
                If Not mayread Then
                    MenuItem4.Enabled = False
                    MenuItem33.Enabled = False
                    MenuItem44.Enabled = False
                End If
            Else
                ' Imported documents (name prefix "Imp_") cannot be edited or forwarded. When the
                ' responsible number is above 9000, their properties entry is disabled as well.
                If Microsoft.VisualBasic.Left(DokList.Columns("dokumentname").Text, 4) = "Imp_" Then

                    MenuItem3.Enabled = False
                    MenuItem33.Enabled = False
                    MenuItem44.Enabled = False
                    If DokList.Columns("verantwortlich").Value > 9000 Then
                        MenuItem6.Enabled = False
                    End If
                End If

                'Maps-Dok kann abgetrennt werden
                If DokList.Columns("geschäftsfall").Value <> "" And Microsoft.VisualBasic.Left(DokList.Columns("Geschaeftsfall").Text.ToString.Trim, 3) <> "UVM" Then
                    ' MenuItem49 requires a non-empty business case that does not start with
                    ' "UVM". The check reads two differently spelled columns, one for the
                    ' emptiness test and one for the prefix test.
                    MenuItem49.Enabled = True

                Else
                    MenuItem49.Enabled = False
                End If
            End If
        Catch ex As Exception
        End Try

        ' -- Geschäftsfall Eintrag soll immer geklickt werden können, auch ohne Geschäftsfallnummer
        ' ( NEUE FUNCTION: Geschäftsfall neu Eröffnen mit entsprechenden Parametern)
        MenuItem45.Enabled = True

        ' The rights row of the document, when its read above went through.
        Dim hatCTM As Boolean = Not dtCTM Is Nothing AndAlso dtCTM.Rows.Count > 0
        ' Copying needs both the state of MenuItem4 as set so far and the erstellen right.
        If MenuItem4.Enabled = True And maycreate = True Then
            mnuDokKopieren.Enabled = True
            '-- Dokument kopieren soll nur bei Officedokumenten geklickt werden können
            If hatCTM AndAlso dtCTM.Rows(0).Item("officedokument") = 0 Then
                MenuItem44.Enabled = False
                MenuItem3.Enabled = False
                mnuDokKopieren.Enabled = False
            End If

            If hatCTM AndAlso dtCTM.Rows(0).Item("dlldokument") <> 0 Then mnuDokKopieren.Enabled = False

        Else
            mnuDokKopieren.Enabled = False
        End If

        ' A receipt document (blquittung) loses edit, delete, forward, index and copy regardless
        ' of the grants above.
        If hatCTM AndAlso dtCTM.Rows(0).Item("blquittung") <> 0 Then
            MenuItem3.Enabled = False
            MenuItem16.Enabled = False

            MenuItem33.Enabled = False
            MenuItem21.Enabled = False
            mnuDokKopieren.Enabled = False
        End If

        Try
            ' The no-edit check comes last, so it disables MenuItem3 even after a sysadmin grant.
            bNoEditChecked = Globals.DivFnkt.Check_NoEdit(DokList.Columns("dokumentid").Value)
            If bNoEditChecked = True Then
                MenuItem3.Enabled = False
            End If
        Catch ex As Exception
        End Try

        If Not dtCTM Is Nothing Then dtCTM.Dispose()

    End Sub

    ''' <summary>
    ''' Calls sp_contextmenu with the user, the selected document id and its business case. It
    ''' returns the filled table, or Nothing when the call throws, because the Catch swallows the
    ''' error. Callers read the row flags from Rows(0).
    ''' </summary>
    Private Function get_contextmenu_ber() As DataTable
        Dim oCmdGet_Menu_Ber As New SqlCommand
        Dim dt_ber As New DataTable
        Dim dadt_ber As New SqlDataAdapter(oCmdGet_Menu_Ber)
        With oCmdGet_Menu_Ber
            .CommandText = "dbo.sp_contextmenu"
            .CommandType = CommandType.StoredProcedure

            Try

                .Connection = conn.scoDBConnection
                .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                .Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokList.Columns("dokumentid").Value))
                .Parameters.Add(New SqlParameter("@fanummer3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokList.Columns("geschäftsfall").Value))

                ' Fill opens the shared connection if it is closed and restores its prior state
                ' afterwards.
                dadt_ber.Fill(dt_ber)

                Return dt_ber
            Catch ex As Exception
            Finally
                .Dispose()
                dadt_ber.Dispose()
                dt_ber.Dispose()
            End Try
        End With

    End Function

    ''' <summary>
    ''' Resets lift, final delete and MenuItem38 first, then turns them back on from the flags in
    ''' dtCTM. MenuItem21 is only ever enabled here, never disabled, and only when the document is
    ''' not blocked as confidential.
    ''' </summary>
    Private Sub set_abgeschlossen_menu(ByVal bDokIstVertraulich As Boolean, ByVal dtCTM As DataTable)
        Try

            'sowieso Aufheben und Endgültig löschen verbieten,
            'werden bei Bedarf zugeschaltet
            MnuABDokAufheben.Enabled = False
            MnuABDokLoeschen.Enabled = False
            MenuItem38.Visible = False
            If dtCTM.Rows(0).Item("indexmutation") <> 0 Then

                If Not bDokIstVertraulich Then
                    MenuItem21.Enabled = True    'Index-Menü freischalten, wenn Rights im MA vorhanden
                End If
            End If


            If dtCTM.Rows(0).Item("aufhebung") <> 0 Then
                MnuABDokAufheben.Enabled = True
                If Not bDokIstVertraulich Then
                    MenuItem21.Enabled = True
                End If
            End If
            ' Final delete is offered only for documents that are still active.
            If dtCTM.Rows(0).Item("loeschung") <> 0 Then
                If DokList.Columns("aktivesdokument").Value = True Then
                    MnuABDokLoeschen.Enabled = True
                End If
            End If

        Catch ex As Exception
            ' The error is rethrown with a prefix. In ContextMenu1_Popup the surrounding Try
            ' catches it and skips the rest of that block.
            Throw New Exception("Dokument_Information_Wert::Error occured." & ex.Message, ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Asks sp_check_dokumentreaktivierung whether the current user may reactivate documents. The
    ''' only input is the user number, so the answer does not depend on the selected row.
    ''' </summary>
    Private Function check_dokumentreaktivieren() As Boolean
        Dim oCmdDokumentRecDel As New SqlCommand
        Dim iDokumentreaktivieren As Integer
        Dim dtDokumentRectDel As New DataTable
        Dim adtDokumentRecDel As New SqlDataAdapter(oCmdDokumentRecDel)
        With oCmdDokumentRecDel
            .CommandText = "dbo.sp_check_dokumentreaktivierung"
            .CommandType = CommandType.StoredProcedure
            .Connection = conn.scoDBConnection
            Try


                .Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
                .Parameters.Add(New SqlParameter("@dokumentreaktivierung", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

                adtDokumentRecDel.Fill(dtDokumentRectDel)

                ' The output parameter is read after Fill has executed the procedure. Any non-zero
                ' value means True.
                iDokumentreaktivieren = .Parameters("@dokumentreaktivierung").Value
                If iDokumentreaktivieren = 0 Then
                    Return False
                Else
                    Return True
                End If

            Catch ex As Exception
                ' Wraps the failure with the procedure name. The caller does not handle it
                ' locally, so it reaches the outer Catch of ContextMenu1_Popup.
                Throw New Exception("sp_check_dokumentreaktivierung::" & .CommandText & "::Error occured." & ex.Message, ex)
            Finally
                .Dispose()
                adtDokumentRecDel.Dispose()
            End Try
        End With
    End Function


#End Region

End Class
