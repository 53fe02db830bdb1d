Imports System.IO

Partial Public Class frmTrefferliste

#Region "Strukturbaum"

    ''' <summary>
    ''' Loads the document-type folders of the partner of knoten (default: the selected node) beneath it, after
    ''' removing the placeholder and the folders loaded before; a HOST node gets its host documents instead.
    ''' </summary>
    Public Sub Update_Partnerstruktur(Optional ByVal knoten As TreeNode = Nothing)
        ' Callers such as a menu can omit the node, and then the selected node is used; a node
        ' without a Tag has no partner number to load, so nothing happens.
        If knoten Is Nothing Then knoten = tvstruktur.SelectedNode
        If knoten Is Nothing OrElse knoten.Tag Is Nothing Then Exit Sub
        Dim tag As String = knoten.Tag.ToString
        Dim partner As String = Trim(tag)
        ' The tag is the partner number, optionally followed by "-" and more text; for "4711-3"
        ' the partner is "4711". The test is > 0 rather than >= 0, so a dash in the first position
        ' is not a separator: "-5" stays whole and fails the check below.
        If tag.IndexOf("-") > 0 Then partner = Trim(tag.Substring(0, tag.IndexOf("-")))
        ' Val returns 0 for text that does not start with a number, so nodes whose tag has no
        ' positive number prefix are left as they are.
        If Val(partner) <= 0 Then Exit Sub
        ' The loop runs backwards because removing a child shifts the indices of the children
        ' after it, and a forward loop would skip some.
        For i As Integer = knoten.Nodes.Count - 1 To 0 Step -1
            Dim n As TreeNode = knoten.Nodes(i)
            ' Three kinds of children are removed: the empty-text placeholder, every child when
            ' knoten is itself a folder node (its tag has a dash), and any child whose tag has a
            ' dash, which means a folder loaded before. Under a partner node, children whose tags
            ' have no dash are kept.
            If n.Text = "" OrElse tag.IndexOf("-") > 0 OrElse (Not n.Tag Is Nothing AndAlso n.Tag.ToString.IndexOf("-") > 0) Then n.Remove()
        Next
        Dim m As New ElneVex.edokaDB.clsMyDokumentart
        ' The partner number reaches the loader as a Long, parsed the same way as in the check
        ' above, so "4711-3" loads the folders of partner 4711.
        m.LoadTreeMenu_Profil(tvstruktur, Profilnr, CLng(Val(partner)), knoten, 0, 0, False)
    End Sub

    ''' <summary>The top-level node above node (the person or partner of the list).</summary>
    Private Function GetRootNode(ByVal tv As TreeView, ByVal node As TreeNode) As TreeNode
        ' The loop climbs Parent until there is none, so a node that is already top-level is
        ' returned as it is.
        Do Until node.Parent Is Nothing
            node = node.Parent
        Loop
        Return node
    End Function

    ''' <summary>The partner node of node: node itself or its nearest ancestor whose tag is a partner number.</summary>
    Private Function GetRootNode1(ByVal tv As TreeView, ByVal node As TreeNode) As TreeNode
        ' The climb stops at the first node whose tag has no dash after position 0, or at the top.
        ' From folder "4711-3" under partner "4711" it returns the partner node. Tag.ToString is
        ' read on each node visited, so each of them must carry a tag.
        Do While node.Tag.ToString.IndexOf("-") > 0 AndAlso Not node.Parent Is Nothing
            node = node.Parent
        Loop
        Return node
    End Function

    Private Sub tvstruktur_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvstruktur.BeforeExpand
        ' A partner node still holding its empty placeholder gets its folders when it is opened.
        If on_refresh OrElse e.Node.Nodes.Count <> 1 OrElse e.Node.Nodes(0).Text <> "" Then Exit Sub
        ' is_beforexpand is only true while this load runs. Because the empty Catch below swallows
        ' any error, the flag is always reset and the cursor always restored.
        is_beforexpand = True
        Me.Cursor = Cursors.WaitCursor
        ' A failing load does not stop the expand; the node then shows whatever children it still
        ' has at that point.
        Try
            Update_Partnerstruktur(e.Node)
        Catch
        End Try
        Me.Cursor = Cursors.Default
        is_beforexpand = False
    End Sub

#End Region

#Region "Dokumentliste"

    ''' <summary>
    ''' The documents of the selected folder of Partnernr; with AlleDokumente all of the partner's documents, or
    ''' all documents of the business case Geschaeftsfall.
    ''' </summary>
    Private Function Dokumente_lesen() As DataTable
        ' Val turns an empty or non-numeric Partnernr or SelectedDocart into 0, so a missing
        ' partner or folder is sent as 0 rather than raising an error.
        Dim partner As Integer = CInt(Val(Partnernr))
        Dim dokart As Integer = CInt(Val(SelectedDocart))
        Dim fall As String = ""
        ' In the all-documents mode the folder filter is dropped (dokart 0). A non-empty
        ' Geschaeftsfall also sets partner to 0, so the query then selects by business case alone:
        ' Partnernr "4711" plus a case gives 0 for both partner parameters.
        If AlleDokumente Then
            dokart = 0
            fall = Geschaeftsfall
            If fall <> "" Then partner = 0
        End If
        ' The same partner value goes into both @inrpar00 and @doklistpartnernr, so the zeroing
        ' above affects both. The two flags are sent as 1 or 0, not as Booleans.
        Return Statushandling.Prozedur("sp_trefferliste_getdata_new", "@profilnr", CInt(Profilnr), "@inrpar00", partner, "@isprache", Sprache,
                              "@imandant", MandantNr, "@doklist", 1, "@partnerlist", 0, "@doklistdokumentartnr", dokart,
                              "@doklistpartnernr", partner, "@vollstaendig", If(AlleDokumente, 1, 0),
                              "@partnereingegeben", If(Partner_Eingegeben, 1, 0), "@fanummer3", fall)
    End Function

    ''' <summary>File of the column layout: profile number, then HOST, UVM or ZV for those lists (as MenuItem43 deletes them).</summary>
    Private Function Layout_Datei() As String
        ' The flags are tested in the order ZV, UVM, HOST, so the last one that is true wins. With
        ' UVMDaten and HOSTDATEN both set, profile " 12" gives "12HOST.lyt"; with no flag set it
        ' gives "12.lyt".
        Dim art As String = ""
        If ZVDaten Then art = "ZV"
        If UVMDaten Then art = "UVM"
        If HOSTDATEN Then art = "HOST"
        Return DivFnkt.Get_Filename(Trim(Profilnr) & art & ".lyt", 0)
    End Function

    ''' <summary>
    ''' Applies the saved column layout (one line per column: field;width;visible) from the layout file, fetched
    ''' from the profile's layout in the database when there is no file.
    ''' </summary>
    Private Sub Load_Layout()
        Try
            ' Without grid columns no layout line could match, so neither the file nor the
            ' database is read.
            If DokList.Columns.Count = 0 Then Exit Sub
            Dim datei As String = Layout_Datei()
            If Not File.Exists(datei) Then
                Dim dm As New DocMgmt
                ' A database result other than the text "True" ends the load, and the grid keeps
                ' its current layout.
                If dm.Get_layout_from_DB(CInt(Profilnr), datei) <> CStr(True) Then Exit Sub
            End If
            For Each zeile As String In File.ReadAllLines(datei)
                Dim teil() As String = zeile.Split(";"c)
                ' Lines with fewer than three fields are skipped, and fields after the third are
                ' ignored.
                If teil.Length < 3 Then Continue For
                For i As Integer = 0 To DokList.Columns.Count - 1
                    ' Columns are matched by DataField, not by position, so the file still applies
                    ' when the grid's column order differs. Fields unknown to the grid are
                    ' ignored, grid columns without a line keep their settings, and when a field
                    ' appears twice the later line wins.
                    If DokList.Columns(i).DataField = teil(0) Then
                        ' If a width or visible value cannot be converted, the outer Catch ends
                        ' the whole load; lines applied before it stay applied.
                        DokList.Splits(0).DisplayColumns(i).Width = CInt(teil(1))
                        DokList.Splits(0).DisplayColumns(i).Visible = CBool(teil(2))
                    End If
                Next
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line per grid column in the field;width;visible form that Load_Layout reads, for
    ''' example "bezeichnung;120;True", overwriting the profile's layout file. It returns the path
    ''' so the database save can read the same file. Write errors are passed to the caller.
    ''' </summary>
    Private Function Layout_Schreiben() As String
        Dim datei As String = Layout_Datei()
        Dim zeilen As New List(Of String)
        For i As Integer = 0 To DokList.Columns.Count - 1
            zeilen.Add(DokList.Columns(i).DataField & ";" & DokList.Splits(0).DisplayColumns(i).Width & ";" & DokList.Splits(0).DisplayColumns(i).Visible)
        Next
        File.WriteAllLines(datei, zeilen)
        Return datei
    End Function

    Private Sub MenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        'Spalten-Darstellung sichern
        If DokList.Columns.Count = 0 Then Exit Sub
        Try
            Dim dm As New DocMgmt
            ' The file is written before the database save, so if the save fails the local file
            ' already holds the new layout and the message shows the error.
            dm.Save_Layout_DB(CInt(Profilnr), Layout_Schreiben())
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        'Spalten-Selektion: the titled columns, ticked when shown
        Dim f As New Form
        Dim liste As New CheckedListBox
        Dim ok As New Button
        ' spalten maps each list item back to its grid column, because columns without a caption
        ' get no item. With column 0 untitled and columns 1 and 2 titled, items 0 and 1 map to
        ' columns 1 and 2.
        Dim spalten As New List(Of Integer)
        f.Text = MenuItem24.Text
        f.StartPosition = FormStartPosition.CenterParent
        f.FormBorderStyle = FormBorderStyle.FixedDialog
        f.ClientSize = New Size(280, 360)
        liste.Dock = DockStyle.Fill
        liste.CheckOnClick = True
        ok.Text = "OK"
        ok.Dock = DockStyle.Bottom
        ok.DialogResult = DialogResult.OK
        f.Controls.Add(liste)
        f.Controls.Add(ok)
        f.AcceptButton = ok
        For i As Integer = 0 To DokList.Columns.Count - 1
            If DokList.Columns(i).Caption <> "" Then
                spalten.Add(i)
                liste.Items.Add(DokList.Columns(i).Caption, DokList.Splits(0).DisplayColumns(i).Visible)
            End If
        Next
        If f.ShowDialog(Me) = DialogResult.OK Then
            For k As Integer = 0 To spalten.Count - 1
                Dim c As C1.Win.C1TrueDBGrid.C1DisplayColumn = DokList.Splits(0).DisplayColumns(spalten(k))
                c.Visible = liste.GetItemChecked(k)
                ' A column switched on with width 0 would still not be seen, so it is auto-sized
                ' to its content.
                If c.Visible AndAlso c.Width = 0 Then c.AutoSize()
            Next
        End If
        f.Dispose()
    End Sub

    Private Sub frmTrefferliste_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The column arrangement stays in the profile's layout file for the next list (MenuItem25 also stores it in the database).
        Try
            ' Errors, such as an unwritable file, are ignored so the form can still close.
            If DokList.Columns.Count > 0 Then Layout_Schreiben()
        Catch
        End Try
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        'Alle Dokumente des Partners
        If tvstruktur.SelectedNode Is Nothing Then Exit Sub
        ' SelectedDocart is cleared after getnodedepth runs on the selected node, so no folder
        ' stays selected for this list.
        getnodedepth(tvstruktur.SelectedNode)
        SelectedDocart = ""
        PreviewAlleDokumente = True
        on_refresh = False
        ' AlleDokumente is true only while Update_Doklist runs. Later refreshes fall back to the
        ' folder list, while PreviewAlleDokumente stays set.
        AlleDokumente = True
        Update_Doklist()
        AlleDokumente = False
    End Sub

    Private Sub MnuDokumentSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDokumentSelect.Click
        ' With no rows nothing is selected and the form stays open.
        If DokList.Splits(0).Rows.Count = 0 Then Exit Sub
        SelectedDokumentid = DokList.Columns("dokumentid").Text
        Dokumentbezeichnung = DokList.Columns("Bezeichnung").Text
        ' If Erstellungsdatum cannot be converted, dokumentdatum keeps its earlier value and the
        ' form still closes with the id and title set.
        Try
            dokumentdatum = CDate(DokList.Columns("Erstellungsdatum").Value)
        Catch
        End Try
        Me.Close()
    End Sub

    Private Sub MnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuClose.Click, MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Activate()
    End Sub

#End Region

#Region "Dokumentfunktionen"

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' Unlike MenuItem15, this clears SelectedDocart and does not call getnodedepth before
        ' Create_Dokument.
        SelectedDocart = ""
        Create_Dokument(False, False)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        'für den im Baum gewählten Partner
        If tvstruktur.SelectedNode Is Nothing Then Exit Sub
        ' getnodedepth runs on the tree's selected node before Create_Dokument, and SelectedDocart
        ' is left as it is.
        getnodedepth(tvstruktur.SelectedNode)
        Create_Dokument(False, False)
    End Sub

    ''' <summary>Deletes the document with the reason from frmLoeschgrund (SP_Dokument_delete); an archived one also goes to COLD as "Alt".</summary>
    Private Sub Dokument_Loeschen(ByVal archiviert As Boolean)
        Dim dokumentid As String = DokList.Columns("dokumentid").Text
        ' The document id comes from the current grid row. Unless Status_Dokumentbearbeitung with
        ' code 3 returns True, no dialog opens and nothing is deleted.
        If Not Globals.DivFnkt.Status_Dokumentbearbeitung(3, dokumentid, False, "") Then Exit Sub
        Dim f As New frmLoeschgrund
        f.txtLoeschgrund.Text = ""
        f.ShowDialog()
        ' Only OK deletes. Any other result leaves the document and the list unchanged, and the
        ' dialog is disposed either way.
        If f.DialogResult = DialogResult.OK Then
            Dim grund As String = f.txtLoeschgrund.Text
            ' The reason is cut to its first 254 characters; a 300-character text keeps characters
            ' 0 to 253.
            If grund.Length > 254 Then grund = grund.Substring(0, 254)
            Statushandling.Prozedur("SP_Dokument_delete", "@dokumentid", dokumentid, "@mitarbeiter", CInt(MitarbeiterNr), "@loeschgrund", grund)
            If archiviert Then
                Dim sh As New Statushandling
                ' The COLD index and status number are read after the delete procedure has run.
                ' The "Alt" entry is written only for archived documents, which are deleted
                ' through MnuABDokLoeschen.
                Archivfnkt.insert_coldupdate_status(sh.get_coldindex_and_statusnr(dokumentid, False, False), dokumentid, "Alt")
                sh.Dispose()
            End If
            Update_Doklist()
        End If
        f.Dispose()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dokument_Loeschen(False)
    End Sub

    Private Sub MnuABDokLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuABDokLoeschen.Click
        Dokument_Loeschen(True)
    End Sub

    ''' <summary>Marks the document as archived outgoing (ausgang) or incoming by the current employee.</summary>
    Private Sub Archiviert_Setzen(ByVal ausgang As Boolean)
        ' The whole record is loaded by id and only the chosen side's flag and employee number are
        ' changed, so Update writes back the other fields as they were read.
        Dim dok As New edokadb.clsDokument
        dok.cpMainConnectionProvider = conn
        dok.sDokumentid = New SqlTypes.SqlString(DokList.Columns("dokumentid").Text)
        dok.SelectOne()
        If ausgang Then
            dok.bAusgangsarchiviert = New SqlTypes.SqlBoolean(True)
            dok.iMa_ausgangsarchivierung = New SqlTypes.SqlInt32(CInt(MitarbeiterNr))
        Else
            dok.bEingangsarchiviert = New SqlTypes.SqlBoolean(True)
            dok.iMa_eingangsarchivierung = New SqlTypes.SqlInt32(CInt(MitarbeiterNr))
        End If
        ' The connection is closed in Finally even when Update throws. The exception still
        ' propagates, so the dispose and the list refresh below are skipped in that case.
        conn.OpenConnection()
        Try
            dok.Update()
        Finally
            conn.CloseConnection(True)
        End Try
        dok.Dispose()
        Update_Doklist()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Archiviert_Setzen(True)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Archiviert_Setzen(False)
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        'Dokumentinformationen bearbeiten
        Dim dokumentid As String = DokList.Columns("dokumentid").Text
        ' The same check with code 3 as for deleting guards the edit; when it fails, no dialog
        ' opens.
        If Not Globals.DivFnkt.Status_Dokumentbearbeitung(3, dokumentid, False, "") Then Exit Sub
        Globals.Dokumentcoldindex_Changed = False
        Globals.dokumentid_changed = False
        ' The grid position is saved because Update_Doklist reloads the list. If the row no longer
        ' exists after the reload, the Try swallows the error and the detail view is not
        ' refreshed.
        Dim b As Integer = DokList.Bookmark
        Dim f As New frmDokumentInfoEdit
        f.Profilnr = Me.Profilnr
        f.Profile = Me.DataSet1.Tables(0)
        f.EditDokumentid = dokumentid
        f.Partnernr = DokList.Columns("partnernr").Text
        f.Dokumenttypnr = CLng(Val(DokList.Columns("dokumenttypnr").Text))
        f.Dokument_Ist_Abgeschlossen = dokument_ist_abgeschlossen(dokumentid)
        f.Dokumentinfobearbeiten = True
        f.CreateDocument = False
        f.ShowDialog()
        f.Dispose()
        Update_Doklist()
        Try
            DokList.Bookmark = b
            Update_DetailInformation()
        Catch
        End Try
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        'Partnerdetails anzeigen (des im Baum gewählten Partners)
        If tvstruktur.SelectedNode Is Nothing Then Exit Sub
        getnodedepth(tvstruktur.SelectedNode)
        ' Val yields 0 for an empty or non-numeric Partnernr, so no details open without a valid
        ' partner.
        If Val(Partnernr) <= 0 Then Exit Sub
        ' Partners of type EDOKA_Interessent open the prospect form in display mode; every other
        ' type opens frmPartnerDetails.
        If DivFnkt.PartnerTyp(Partnernr) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
            Dim interessent As New frmInteressent
            interessent.Partnernr = CInt(Val(Partnernr))
            interessent.Display = True
            interessent.ShowDialog()
            interessent.Dispose()
        Else
            Dim details As New frmPartnerDetails
            details.Partnernr = CInt(Val(Partnernr))
            details.ShowDialog()
            details.Dispose()
        End If
    End Sub

#End Region

#Region "Detailinformationen"

    ''' <summary>True when the employee may see the current document (only a confidential one is checked).</summary>
    Private Function Darf_Anzeigen() As Boolean
        Dim vertraulich As Object = DokList.Columns("vertraulich").Value
        ' A missing or false confidential flag allows display without asking the database.
        If IsDBNull(vertraulich) OrElse Not CBool(vertraulich) Then Return True
        Dim t As DataTable = DivFnkt.Berechtigte_Mitarbeiter(DokList.Columns("dokumenttypnr").Value, MitarbeiterNr, DokList.Columns("partnernr").Value,
                                                             DokList.Columns("dokumentid").Value, 0, 0, 0, 1, "")
        ' Only the first returned row decides. An empty result denies display, and a first row
        ' whose anzeigen is 1 allows it.
        Return t.Rows.Count > 0 AndAlso t.Rows(0).Item("anzeigen") = 1
    End Function

    ''' <summary>
    ''' Shows the details of the current document in the tabs: general data, status, archived versions, assignments,
    ''' notes, information messages, permission restrictions and replaced documents. A confidential document the
    ''' employee may not see shows only its id and title, under the notice panels.
    ''' </summary>
    Public Sub Update_DetailInformation()
        Try
            ' The detail tabs are hidden for HOST, UVM and ZV lists, for an unbound grid and for
            ' an empty list.
            If HOSTDATEN Or UVMDaten Or ZVDaten OrElse DokList.DataSource Is Nothing OrElse DokList.Splits(0).Rows.Count = 0 Then
                TabControl1.Visible = False
                Exit Sub
            End If
            Dim dokumentid As String = DokList.Columns("dokumentid").Text
            Dim info As DataTable = Statushandling.Prozedur("sp_trefferliste_dokumentinfo", "@dokumentid", dokumentid)
            If info.Rows.Count = 0 Then
                TabControl1.Visible = False
                Exit Sub
            End If
            ' For a barred document the tabs and fields are filled as well, but with the data held
            ' back.
            Dim gesperrt As Boolean = Not Darf_Anzeigen()
            Dim r As DataRow = info.Rows(0)
            ' felder and spalten are parallel arrays: the i-th box shows the i-th column, for
            ' example TextBox18 the barcode. They must keep the same length and order.
            Dim felder() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9,
                                       TextBox10, TextBox11, TextBox12, TextBox13, TextBox14, TextBox18}
            Dim spalten() As String = {"dokumentid", "partner", "dokumenttyp", "bezeichnung", "erstellt_am", "ersteller", "gesperrt_am",
                                       "gesperrt_durch", "mutiert_am", "mutierer", "status", "bemerkung", "verantwortlich", "termin", "barcode"}
            For i As Integer = 0 To felder.Length - 1
                ' For a barred document only indices 0 to 3 are filled (dokumentid, partner,
                ' dokumenttyp, bezeichnung); all later boxes are emptied.
                If gesperrt And i > 3 Then
                    felder(i).Text = ""
                Else
                    felder(i).Text = r(spalten(i)).ToString
                End If
            Next
            For Each p As Panel In New Panel() {pnlzensur1, pnlzensur2, pnlzensur3, pnlzensur4, pnlzensur5, pnlzensur6}
                p.Visible = gesperrt
                ' The notice panels are brought in front of the fields they cover only when the
                ' document is barred; otherwise they are hidden.
                If gesperrt Then p.BringToFront()
            Next
            TabControl1.Visible = True
            ' Every tab is loaded, not only the visible one, so switching tabs shows data at once;
            ' a click on a tab reloads it.
            For Each seite As TabPage In TabControl1.TabPages
                Detail_Tab_Laden(seite, dokumentid, gesperrt)
            Next
        Catch
        End Try
    End Sub

    ''' <summary>Fills the list of one details tab for the document (empty for a document the employee may not see).</summary>
    Private Sub Detail_Tab_Laden(ByVal seite As TabPage, ByVal dokumentid As String, ByVal gesperrt As Boolean)
        Try
            If seite Is TabPageStatus Then
                Dim t As DataTable = Statushandling.Prozedur("sp_trefferliste_status", "@dokumentid", If(gesperrt, "", dokumentid), "@history", If(statushistory, 1, 0))
                ' Row styles are switched on so that Statuslist_FetchRowStyle runs for each row.
                Statuslist.FetchRowStyles = True
                Statuslist.DataSource = t
                DivFnkt.SpaltenTitel_Aktualisieren(Statuslist, t, "statusliste")
            ElseIf seite Is TabPageDokumentwerte Then
                ' These three values come from the current DokList row, not from a procedure, and
                ' are blank for a barred document.
                TextBox15.Text = If(gesperrt, "", DokList.Columns("dokunterschriftlinks").Text)
                TextBox16.Text = If(gesperrt, "", DokList.Columns("dokunterschriftrechts").Text)
                TextBox17.Text = If(gesperrt, "", DokList.Columns("dokzustaendig").Text)
                If gesperrt Then
                    ColdListDokumente.DataSource = Nothing
                    ColdList.DataSource = Nothing
                Else
                    ' The COLD lists are read only for a document the employee may see; for a
                    ' barred one both lists are unbound.
                    Update_Coldindex()
                End If
            ElseIf seite Is TabPageZuordnung Then
                Dim t As DataTable = Statushandling.Prozedur("SP_Dokumentzuordnungen_select", "@dokumentid", If(gesperrt, "", dokumentid))
                Zuordnungslist.DataSource = t
                DivFnkt.SpaltenTitel_Aktualisieren(Zuordnungslist, t, "dokumentzuordnungen")
            ElseIf seite Is TabPageNotizen Then
                Dim t As DataTable = Statushandling.Prozedur("SP_Dokument_Notizen_select", "@dokumentid", If(gesperrt, "", dokumentid))
                Notizlist.DataSource = t
                Mitarbeiter_Laden()
                DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, t, "notizen")
            ElseIf seite Is TabPageInfomeldung Then
                ' A barred document sends "-" instead of an empty id here. The type number comes
                ' from the grid row and is 0 when empty.
                Dim t As DataTable = Statushandling.Prozedur("SP_Dokumentinfomeldung_select", "@dokumentid", If(gesperrt, "-", dokumentid),
                                                    "@dokumenttypnr", CInt(Val(DokList.Columns("dokumenttypnr").Text)))
                InfoMeldungList.DataSource = t
                DivFnkt.SpaltenTitel_Aktualisieren(InfoMeldungList, t, "Dokumentinfomeldung")
            ElseIf seite Is TabPageBerechtigung Then
                Dim t As DataTable = Statushandling.Prozedur("sp_dokumentfunktion_zugewiesen", "@dokumentid", If(gesperrt, "", dokumentid))
                DokumentFunktionenList.DataSource = t
                DivFnkt.SpaltenTitel_Aktualisieren(DokumentFunktionenList, t, "berechtigungseinschraenkung")
            ElseIf seite Is TabPage2 Then
                Dim t As DataTable = Statushandling.Prozedur("sp_dokumentersetzen_select", "@dokumentid", If(gesperrt, "", dokumentid))
                ErsetzteDokumenteList.DataSource = t
                DivFnkt.SpaltenTitel_Aktualisieren(ErsetzteDokumenteList, t, "dokumentersetzen")
            End If
        Catch
        End Try
    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' The clicked tab is read again, so it shows what changed since the document was chosen.
        If TabControl1.SelectedTab Is Nothing OrElse DokList.Splits(0).Rows.Count = 0 Then Exit Sub
        Try
            ' Permission is checked again on each click, so a tab never shows more than the
            ' current rights allow.
            Detail_Tab_Laden(TabControl1.SelectedTab, DokList.Columns("dokumentid").Text, Not Darf_Anzeigen())
        Catch
        End Try
    End Sub

    Private Sub RBStatusAktuell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBStatusAktuell.Click, RBStatusHistory.Click
        ' Both radio buttons share this handler, so the choice is taken from RBStatusHistory
        ' alone. It is stored before the empty-list check and so also applies to the next document
        ' shown.
        statushistory = RBStatusHistory.Checked
        If DokList.Splits(0).Rows.Count = 0 Then Exit Sub
        Try
            Detail_Tab_Laden(TabPageStatus, DokList.Columns("dokumentid").Text, Not Darf_Anzeigen())
        Catch
        End Try
    End Sub

    Private Sub Statuslist_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles Statuslist.FetchRowStyle
        ' The document's current status stands out in the history.
        Try
            ' A missing column or a value that cannot be compared leaves the row in the normal
            ' style, because the Catch swallows the error.
            If Statuslist.Columns("aktuell").CellValue(e.Row) = 1 Then e.CellStyle.Font = New Font(Statuslist.Font, FontStyle.Bold)
        Catch
        End Try
    End Sub

    Private Sub InfoMeldungList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles InfoMeldungList.FetchRowStyle
        ' Recipients given by the document type (typ 1).
        Try
            ' As above, any error while reading typ keeps the row's default colour.
            If InfoMeldungList.Columns("typ").CellValue(e.Row) = 1 Then e.CellStyle.BackColor = Color.CadetBlue
        Catch
        End Try
    End Sub

    Private Sub Notizlist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notizlist.MouseDown
        ' The note under the mouse becomes current, so the context menu works on it.
        Try
            Dim zeile As Integer = Notizlist.RowContaining(e.Y)
            ' Only a non-negative row index moves the bookmark, so a click outside the rows keeps
            ' the current note.
            If zeile >= 0 Then Notizlist.Bookmark = zeile
        Catch
        End Try
    End Sub

    Private Sub MnuNotizanzeigen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNotizanzeigen.Click
        If Notizlist.Splits(0).Rows.Count = 0 Then Exit Sub
        Dim f As New frmNotizen
        f.Betreff = Notizlist.Columns("betreff").Text
        f.Notiz = Notizlist.Columns("notiz").Text
        f.Mutierer = Notizlist.Columns("mutierer").Text
        f.MutiertAm = Notizlist.Columns("mutiert_am").Text
        ' The note opens read-only, so nothing from this dialog is saved.
        f.FrmReadOnly = True
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ContextMenu7_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu7.Popup
        ' The assignment functions need an assigned document.
        Dim hatZuordnungen As Boolean = Zuordnungslist.Splits(0).Rows.Count > 0
        ' The state is set each time the menu opens, so it follows the list of the document
        ' currently shown.
        MenuItem26.Enabled = hatZuordnungen
        MenuItem47.Enabled = hatZuordnungen
        mnuDruckZuordnung.Enabled = hatZuordnungen
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        'Dokumentenansicht in den Zuordnungen
        Globals.DivFnkt.ShowDoc(Zuordnungslist.Columns("dokumentid2").Text, Me.ParentForm)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>The archived versions (COLD index types) of the current document and the index values of the first.</summary>
    Private Function Cold_Index_lesen(ByVal indextyp As Integer, ByVal fnkt As Integer) As DataTable
        ' The id is read from the current DokList row at call time, so the result follows the
        ' grid's position.
        Return Statushandling.Prozedur("sp_trefferliste_coldindexwerte", "@dokumentid", DokList.Columns("dokumentid").Text, "@indextyp", indextyp)
    End Function

    Private Sub Update_Coldindex()
        Try
            ' The version list is kept in the cdHierarchie field and is also bound to the grid
            ' here.
            cdHierarchie = Statushandling.Prozedur("sp_trefferliste_coldindex", "@dokumentid", DokList.Columns("dokumentid").Text)
            ColdListDokumente.DataSource = cdHierarchie
            DivFnkt.SpaltenTitel_Aktualisieren(ColdListDokumente, cdHierarchie, "colddokumente")
            ' The expand marker is reset for each document before its version details are loaded.
            m_ExpandColdListDokumente = 0
            If cdHierarchie.Rows.Count > 0 Then
                ' Without versions ColdList is unbound, so values of the previous document cannot
                ' remain visible.
                Update_ColdListDokumente_Detail(False)
            Else
                ColdList.DataSource = Nothing
            End If
        Catch
        End Try
    End Sub

#End Region

#Region "Profil"

    ''' <summary>
    ''' The combo's own change reloads the list through ImgCombo.SelectedValueChanged (Form1_Load); here the toolbar's
    ''' inactive-document buttons follow the chosen profile. Called from the toolbar, it rebuilds the list from the
    ''' selected profile.
    ''' </summary>
    Private Sub cbProfile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbProfile.SelectedIndexChanged
        ' While the form loads or while profiles are filled into the combo, changes are ignored.
        If On_Load Or LoadProfiles Then Exit Sub
        ' When another control raises the event, the ImgCombo handler runs first, and the new
        ' profile is then read from ImgCombo.
        If Not sender Is cbProfile Then imgcombo_SelectedIndexChanged_1(sender, e)
        Try
            ' If the selected value cannot be converted, the Catch leaves Profilnr unchanged and
            ' SetDataFromProfil is not called.
            Profilnr = CLng(ImgCombo.SelectedValue)
            SetDataFromProfil()
        Catch
        End Try
    End Sub

#End Region

End Class
