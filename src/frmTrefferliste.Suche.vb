' Partial code of the result-list form that switches between search modes, pages through the
' result tree, positions the list on a given document, hides rows the user may not see, resets
' stored layouts, opens a business-case view, expands and collapses extra columns of the
' cold-index grid, and runs correction procedures against the database. Paging and search handlers
' share CurrentPage, PageDirection, Partner_Eingegeben and on_refresh with refresh_list. The
' cold-index grid handlers share the m_ExpandColdListDokumente counter and
' m_ColdListDokumenteDefaultWidth. Each database handler opens the shared conn connection, closes
' it in Finally and then reloads the affected list.
Imports System.IO
Imports system.Data
Imports System.Data.SqlDbType
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports wordtools.powerword
Imports System.Drawing


Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

#Region "Membervariablen"

#End Region

#Region "Eigenschaften"

#End Region

    ''' <summary>
    ''' MenuItem27 is enabled only while the first split of ErsetzteDokumenteList has rows; this is
    ''' checked each time the menu opens, so it follows the grid's current content.
    ''' </summary>
    Private Sub ContextMenu10_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu10.Popup
        If ErsetzteDokumenteList.Splits(0).Rows.Count = 0 Then
            MenuItem27.Enabled = False
        Else
            MenuItem27.Enabled = True
        End If

    End Sub

    Public Sub PosDok(ByVal dokumentid As String, ByVal dokumentart As Integer)

        Try
            Dim nodestring As String
            ' Str puts a leading space before non-negative numbers, so partner "4711" and
            ' dokumentart 3 give the key " 4711- 3".
            nodestring = " " & txtnrpar00.Text & "-" & Str(dokumentart)

            ' The result is read back from DivFnkt.found and DivFnkt.FoundNode, and the node is
            ' selected only when found is True.
            DivFnkt.Searchnode(tvstruktur, nodestring, 0)
            If DivFnkt.found = True Then tvstruktur.SelectedNode = DivFnkt.FoundNode

            ' A 10-character id is first translated with getDokumentID (typ 1); ids of any other
            ' length are compared as given.
            If Len(dokumentid) = 10 Then
                dokumentid = getDokumentID(dokumentid, 1)
            End If
            ' Every row is scanned and compared case-insensitively; each match moves the bookmark
            ' and refreshes the details, so with duplicate ids the last match stays selected.
            For i As Integer = 0 To DokList.Splits(0).Rows.Count - 1
                If ucase(DokList.Columns("dokumentid").CellValue(i)) = UCase(dokumentid) Then
                    DokList.Bookmark = i
                    Update_DetailInformation()
                End If
            Next
        Catch
        End Try

    End Sub

    Private Function getDokumentID(ByVal bckNr As String, ByVal typ As Integer) As String

        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "sp_search_bck_DokID"
        cmd.CommandType = Data.CommandType.StoredProcedure
        Dim table As New DataTable
        Dim da As New sqlclient.SqlDataAdapter(cmd)
        Try

            cmd.Connection = conn.scoDBConnection

            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter _
                               ("@bcknr", System.Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Input, _
                                True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, bckNr))

            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter _
                              ("@typ", System.Data.SqlDbType.Int, 4, Data.ParameterDirection.Input, _
                               True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, typ))

            cmd.Parameters.Add(New System.Data.SqlClient.SqlParameter _
                           ("@DokumentID", System.Data.SqlDbType.VarChar, 255, Data.ParameterDirection.Output, _
                            True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))


            ' Fill runs the procedure and, as SqlDataAdapter does, opens and closes a closed
            ' connection by itself; the table only serves the call and its rows are not read.
            da.Fill(table)
            ' Output parameter values are available only after the command has run, hence the read
            ' after Fill.
            getDokumentID = cmd.Parameters("@DokumentID").Value

        Catch ex As Exception
            MyMsg.show_standardmessage(85, vbInformation)
            getDokumentID = bckNr
        Finally
            cmd.Dispose()
            da.Dispose()
            table.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs each time the grid styles a cell, so the permission lookup is repeated per cell. The
    ''' row's document type, partner, document id and confidentiality flag plus the current
    ''' MitarbeiterNr are passed to Berechtigte_Mitarbeiter.
    ''' </summary>
    Private Sub C1TrueDBGrid1_FetchCellStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) _
        Handles DokList.FetchCellStyle

        Try
            Dim tb1 As DataTable
            tb1 = DivFnkt.Berechtigte_Mitarbeiter(DokList.Columns("dokumenttypnr").CellValue(e.Row), _
                                                  MitarbeiterNr, DokList.Columns("partnernr").CellValue(e.Row), DokList.Columns("dokumentid").CellValue(e.Row), 0, 0, 0, _
                                                  DokList.Columns("vertraulich").CellValue(e.Row), "")
            ' No permission row, or a first row with anzeigen = 0, makes the text transparent so
            ' the cell stays in the grid but shows nothing; the form-level vertraulich is only
            ' ever set to True here.
            If tb1.Rows.Count = 0 Then
                e.CellStyle.ForeColor = Color.Transparent
                vertraulich = True
                Exit Sub
            Else

                If tb1.Rows(0).Item("anzeigen") = 0 Then
                    vertraulich = True
                    e.CellStyle.ForeColor = Color.Transparent
                    Exit Sub
                End If

            End If
            tb1.Dispose()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Resets the stored layout: ZVDaten gives type 4, UVMDaten 3, HOSTDATEN 2, and none of them 1.
    ''' Flags are checked in that order, so the last true one wins; with ZVDaten and HOSTDATEN both
    ''' set, both files are deleted but type 2 is sent.
    ''' </summary>
    Private Sub MenuItem43_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles MenuItem43.Click
        Dim DefaultLayout As Integer = 0
        Try
            If ZVDaten = True Then
                DefaultLayout = 4
                ' File.Delete raises no error when the file does not exist, so a missing layout
                ' file is not a failure.
                File.Delete(DivFnkt.Get_Filename(Trim(Profilnr) & "ZV.lyt", 0))
            End If

            If UVMDaten = True Then
                DefaultLayout = 3
                File.Delete(DivFnkt.Get_Filename(Trim(Profilnr) & "UVM.lyt", 0))
            End If

            If HOSTDATEN = True Then
                DefaultLayout = 2
                File.Delete(DivFnkt.Get_Filename(Trim(Profilnr) & "HOST.lyt", 0))
            End If

            ' The plain profile layout file is removed only when no data-source flag was set.
            If DefaultLayout = 0 Then
                File.Delete(DivFnkt.Get_Filename(Trim(Profilnr) & ".lyt", 0))
                DefaultLayout = 1
            End If
        Catch
        End Try

        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "dbo.sp_delete_profillayout"
        cmd.CommandType = Data.CommandType.StoredProcedure
        Try

            cmd.Connection = conn.scoDBConnection

            cmd.Parameters.Add(New SqlClient.SqlParameter _
             ("@profilnr", SqlDbType.Int, 4, ParameterDirection.Input, True, _
              CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Profilnr))
            cmd.Parameters.Add(New SqlClient.SqlParameter _
             ("@type", SqlDbType.Int, 4, ParameterDirection.Input, True, _
              CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, DefaultLayout))

            ' ExecuteNonQuery needs an open connection, unlike Fill in getDokumentID, so it is
            ' opened explicitly here.
            conn.OpenConnection()

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.CloseConnection(True)
            cmd.Dispose()
        End Try
        ' The document list is reloaded whether or not the procedure succeeded, so it picks up
        ' whatever layout is now stored.
        Update_Doklist()
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MenuItem44.Click

        ' Passes the current row's document id and the parent form to DivFnkt.show_office.
        DivFnkt.show_office(DokList.Columns("dokumentid").Value, Me.ParentForm)
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles MenuItem46.Click
        ' The mail dialog receives a partner number only when Partner_Eingegeben is set; otherwise
        ' it is told no partner was entered. It is shown modally and disposed afterwards.
        Dim MailOhnePartnerFrm As New frmMassenMail
        MailOhnePartnerFrm.Profilnr = Profilnr
        If Partner_Eingegeben = True Then
            MailOhnePartnerFrm.PartnerEingegeben = True
            MailOhnePartnerFrm.Partnernr = txtnrpar00.Text
        Else
            MailOhnePartnerFrm.PartnerEingegeben = False

        End If


        MailOhnePartnerFrm.ShowDialog()
        MailOhnePartnerFrm.Dispose()

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Button4.Click
        ' Next page: BeginUpdate/EndUpdate suppress tree redraws while refresh_list rebuilds it,
        ' and on_refresh is True only during that call. PageDirection 2 is set before the reload
        ' and the first root node is selected afterwards.
        tvstruktur.BeginUpdate()
        CurrentPage = CurrentPage + 1
        PageDirection = 2
        Partner_Eingegeben = False
        on_refresh = True
        refresh_list(0)
        on_refresh = False
        tvstruktur.EndUpdate()
        tvstruktur.SelectedNode = tvstruktur.Nodes(0)
        tvstruktur.Focus()

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles Button3.Click
        tvstruktur.BeginUpdate()
        ' Previous page is clamped at 1, so on page 1 the list is reloaded with the same page.
        CurrentPage = CurrentPage - 1
        If CurrentPage < 1 Then CurrentPage = 1

        Partner_Eingegeben = False
        on_refresh = True
        refresh_list(0)
        on_refresh = False
        tvstruktur.EndUpdate()
        tvstruktur.Focus()


    End Sub

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Button5.Click
        ' Selects the first root node of the tree.
        tvstruktur.SelectedNode = tvstruktur.Nodes(0)
        tvstruktur.Focus()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Button6.Click
        ' GetNodeCount(False) counts only root nodes, so count - 1 is the index of the last root.
        tvstruktur.SelectedNode = tvstruktur.Nodes(tvstruktur.GetNodeCount(False) - 1)
        tvstruktur.Focus()

    End Sub

    Private Sub MenuItemPartnersuche_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles MenuItemPartnersuche.Click
        ' Partner search mode: tooltip text 22104 and a visible btnPartnersuche, whose
        ' VisibleChanged handler hides Button1. A non-empty search box runs the search at once, an
        ' empty one falls through to Button1_Click.
        SearchTip.RemoveAll()
        SearchTip.SetToolTip(txtnrpar00, MyTxt.gettext(22104))

        LblSearch.Text = MenuItemPartnersuche.Text & ":"
        txtnrpar00.Focus()
        txtnrpar00.SelectAll()
        btnPartnersuche.Visible = True
        If txtnrpar00.Text.Length > 0 Then
            DoKeyenter()
        Else
            Button1_Click(sender, e)

        End If
    End Sub

    Private Sub MenuItemVVSuche_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
              Handles MenuItemVVSuche.Click
        ' Same pattern as the partner search but with tooltip 22105 and btnPartnersuche hidden,
        ' which shows Button1; the search runs only when the box has text. The Valor and ISIN
        ' handlers below differ only in the label source.
        SearchTip.RemoveAll()
        SearchTip.SetToolTip(txtnrpar00, MyTxt.gettext(22105))
        LblSearch.Text = MenuItemVVSuche.Text & ":"
        txtnrpar00.Focus()
        txtnrpar00.SelectAll()
        btnPartnersuche.Visible = False
        If txtnrpar00.Text <> "" Then
            DoKeyenter()
        End If
    End Sub

    Private Sub MenuItemValorSuche_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles MenuItemValorSuche.Click
        SearchTip.RemoveAll()
        SearchTip.SetToolTip(txtnrpar00, MyTxt.gettext(22105))
        LblSearch.Text = MenuItemValorSuche.Text & ":"
        txtnrpar00.Focus()
        txtnrpar00.SelectAll()
        btnPartnersuche.Visible = False
        If txtnrpar00.Text <> "" Then
            DoKeyenter()
        End If
    End Sub

    Private Sub MenuItemISINSUche_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles MenuItemISINSUche.Click
        SearchTip.RemoveAll()
        SearchTip.SetToolTip(txtnrpar00, MyTxt.gettext(22105))
        LblSearch.Text = MenuItemISINSUche.Text & ":"
        txtnrpar00.Focus()
        txtnrpar00.SelectAll()
        btnPartnersuche.Visible = False
        If txtnrpar00.Text <> "" Then
            DoKeyenter()
        End If
    End Sub

    Private Sub lblpageno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lblpageno.TextChanged
        ' Setting Text raises TextChanged again, but the new value "1" ends the repeat after one
        ' pass.
        If lblpageno.Text = "0" Then lblpageno.Text = "1"

    End Sub

    Private Sub set_tips()
        ' Navigation tooltips go on a new ToolTip instance; SearchTip is reset to the
        ' partner-search text 22104, matching the partner mode handler.
        Dim Tip As New ToolTip

        Tip.SetToolTip(Button3, MyTxt.gettext(22100))
        Tip.SetToolTip(Button5, MyTxt.gettext(22101))
        Tip.SetToolTip(Button6, MyTxt.gettext(22102))
        Tip.SetToolTip(Button4, MyTxt.gettext(22103))

        SearchTip.RemoveAll()
        SearchTip.SetToolTip(txtnrpar00, MyTxt.gettext(22104))

    End Sub

    Private Sub Create_Search_Menu()
        Dim tmpOwnerMenu As New OwnerMenu
        ' Registers the four search menu items with OwnerMenu at positions 0 to 3, image 18 for
        ' partner search and image 15 shared by the other three.
        tmpOwnerMenu.Add(MenuItemPartnersuche, New Bitmap(ImageList3.Images.Item(18)), 0, False)
        tmpOwnerMenu.Add(MenuItemVVSuche, New Bitmap(ImageList3.Images.Item(15)), 1, False)
        tmpOwnerMenu.Add(MenuItemValorSuche, New Bitmap(ImageList3.Images.Item(15)), 2, False)
        tmpOwnerMenu.Add(MenuItemISINSUche, New Bitmap(ImageList3.Images.Item(15)), 3, False)
    End Sub

    Private Sub txtnrpar00_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtnrpar00.TextChanged
        ' Clearing the box drops the partner flag, so later actions such as the mail dialog no
        ' longer pass the old partner number.
        If txtnrpar00.Text = "" Then
            Partner_Eingegeben = False
        End If
    End Sub

    Private Sub Init_Pages()
        PageDirection = 0
        tpagemin(0) = 0
        tpagemax(0) = 999999999
        tpagemin(1) = 0
        tpagemax(1) = 999999999

        Dim i As Integer
        i = 0
        ' The Do loop runs at least once and covers indices 0 through 99, setting every min and
        ' max bound to 0; paging then starts at page 1 of 1.
        Do
            tpagemax(i) = 0
            tpagemin(i) = 0
            i += 1
        Loop While i <= 99

        CurrentPage = 1
        maxpage = 1

    End Sub

    Private Sub btnPartnersuche_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnPartnersuche.VisibleChanged

        ' Keeps btnPartnersuche and Button1 mutually exclusive: exactly one of them is visible.
        If btnPartnersuche.Visible = False Then
            Button1.Visible = True
        Else
            Button1.Visible = False
        End If

    End Sub

    Private Sub MenuItem47_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles MenuItem47.Click

        ' The search form stays invisible; it is used only to carry the number from
        ' Zuordnungslist's dokumentid2 into Show_Doc and is disposed right after.
        Dim SearchDoc As New frmSearchDoc
        SearchDoc.txtbcknr.Text = Zuordnungslist.Columns("dokumentid2").Value
        SearchDoc.Visible = False
        SearchDoc.Visible = False
        SearchDoc.MdiParent = Me.MdiParent
        SearchDoc.Show_Doc()
        SearchDoc.Hide()
        SearchDoc.Dispose()

    End Sub

    Private Sub MenuItem49_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MenuItem49.Click

        ' Opens a second result-list form limited to the current row's business case.
        ' Globals.profilnr is set before the form is created, and the form is shown before
        ' Alle_Dokumente_Des_Geschaeftsfalles loads it. Its search controls are hidden and toolbar
        ' buttons from index 3 on are disabled, leaving the first three usable; PerfMon entries
        ' bracket the whole step.
        PerfMon.insert_entry("Start Partnerdossier öffnen")
        Me.Cursor = Cursors.WaitCursor
        Globals.profilnr = Profilnr
        Dim TreffF As New frmTrefferliste
        TreffF.MdiParent = Me.MdiParent
        TreffF.Show()
        TreffF.Geschaeftsfall = DokList.Columns("Geschaeftsfall").Text
        TreffF.Alle_Dokumente_Des_Geschaeftsfalles()
        TreffF.txtnrpar00.Visible = False
        TreffF.ImgCombo.Visible = False
        TreffF.btnPartnersuche.Visible = False
        TreffF.Button1.Visible = False
        TreffF.LblSearch.Visible = False

        Dim i As Integer
        For i = 3 To TreffF.ToolBar1.Buttons.Count - 1
            TreffF.ToolBar1.Buttons(i).Enabled = False
        Next
        Me.Cursor = Cursors.Default
        PerfMon.insert_entry("Stop Partnerdossier öffnen")


    End Sub

    Public Sub Alle_Dokumente_Des_Geschaeftsfalles()

        ' Loads the tree for this profile filtered by Geschaeftsfall, over entry range 1 to
        ' 99999999, so Geschaeftsfall must be set before the call, as MenuItem49 does. A tree with
        ' exactly one root gets that root selected, its partner structure loaded and fully
        ' expanded.
        Dim Dok As New edokaDB.clsMyDokumentart
        Dok.SearchString = 0
        Dok.FirstEntry = 1
        Dok.LastEntry = 99999999
        Dok.Geschaeftsfall = Geschaeftsfall
        Dok.LoadTreeMenu_Profil(tvstruktur, Profilnr, 0, Nothing, 1, 0, False)
        Dok.Geschaeftsfall = Geschaeftsfall
        PreviewAlleDokumente = True
        If tvstruktur.GetNodeCount(False) = 1 Then
            tvstruktur.SelectedNode = tvstruktur.Nodes(0)
            Update_Partnerstruktur()
            tvstruktur.ExpandAll()
        End If
        ' AlleDokumente is True only while Update_Doklist runs, so only this reload sees the
        ' all-documents mode.
        AlleDokumente = True
        Update_Doklist()
        AlleDokumente = False
        Me.Text = Me.Text & " - Geschäftsfall: " & Geschaeftsfall
        ' The profile combo is disabled so the view stays tied to this business case.
        cbProfile.Enabled = False

    End Sub

    Private Sub MenuItem48_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MenuItem48.Click
        ' Reuses the business-case view of MenuItem49.
        MenuItem49_Click(sender, e)
    End Sub

    Private Sub TabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles TabPage1.Click

    End Sub

    Private Sub ColdListDokumente_Collapse(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BandEventArgs) _
        Handles ColdListDokumente.Collapse

        ' The base width is the sum of the three standard columns plus 25. Example: 200 + 80 + 90
        ' + 25 = 395.
        m_ColdListDokumenteDefaultWidth = ColdListDokumente.Splits(0).DisplayColumns("dokumentbezeichnung").Width + _
                ColdListDokumente.Splits(0).DisplayColumns("status").Width + _
                ColdListDokumente.Splits(0).DisplayColumns("archivdatum").Width + 25
        Try
            ' Each collapse lowers the expand counter, clamped at 0; only when it reaches 0 are
            ' the STATUSALT and ARCHIVDATUMALT columns hidden and the grid set back to the base
            ' width, so after two expands one collapse (2 to 1) hides nothing.
            m_ExpandColdListDokumente -= 1
            If m_ExpandColdListDokumente < 0 Then m_ExpandColdListDokumente = 0
            If m_ExpandColdListDokumente < 1 Then
                For i As Integer = 0 To ColdListDokumente.Splits(0).DisplayColumns.Count - 1
                    Dim sColName As String = UCase(ColdListDokumente.Splits(0).DisplayColumns(i).DataColumn.DataField)

                    If sColName = "STATUSALT" _
                     OrElse sColName = "ARCHIVDATUMALT" Then

                        ColdListDokumente.Splits(0).DisplayColumns(i).Visible = False
                        ColdListDokumente.Width = m_ColdListDokumenteDefaultWidth

                    End If

                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ColdListDokumente_Expand(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BandEventArgs) _
        Handles ColdListDokumente.Expand

        m_ColdListDokumenteDefaultWidth = ColdListDokumente.Splits(0).DisplayColumns("dokumentbezeichnung").Width + _
                ColdListDokumente.Splits(0).DisplayColumns("status").Width + _
                ColdListDokumente.Splits(0).DisplayColumns("archivdatum").Width + 25
        Try
            ' Only the first expand (counter becomes 1) shows the two old-value columns, captions
            ' them with their field names and adds their widths; with the example base of 395 and
            ' old columns of 80 and 90 the grid becomes 565 wide.
            m_ExpandColdListDokumente += 1
            If m_ExpandColdListDokumente < 2 Then
                For i As Integer = 0 To ColdListDokumente.Splits(0).DisplayColumns.Count - 1
                    Dim sColName As String = UCase(ColdListDokumente.Splits(0).DisplayColumns(i).DataColumn.DataField)

                    If sColName = "STATUSALT" _
                     OrElse sColName = "ARCHIVDATUMALT" Then

                        m_ColdListDokumenteDefaultWidth += ColdListDokumente.Splits(0).DisplayColumns(i).Width
                        ColdListDokumente.Splits(0).DisplayColumns(i).Visible = True
                        ColdListDokumente.Columns(i).Caption = ColdListDokumente.Splits(0).DisplayColumns(i).DataColumn.DataField
                    End If

                Next
                ColdListDokumente.Width = m_ColdListDokumenteDefaultWidth
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TabPageDokumentwerte_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                        Handles TabPageDokumentwerte.Click

    End Sub

    Private Sub ColdListDokumente_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) _
        Handles ColdListDokumente.RowColChange

    End Sub

    Private Sub ColdListDokumente_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ColdListDokumente.Leave

    End Sub

    Private Sub DokList_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) _
           Handles DokList.RowColChange

        ' While drag-and-drop is checked, row changes leave the cold-index grid untouched.
        If cbdragdrop.Checked Then Exit Sub
        ' Any open expansion is undone: the counter goes to 0, the old-value columns are hidden
        ' and the width is set to the value last stored by Expand or Collapse.
        If m_ExpandColdListDokumente > 0 Then
            m_ExpandColdListDokumente = 0
            For i As Integer = 0 To ColdListDokumente.Splits(0).DisplayColumns.Count - 1
                Dim sColName As String = UCase(ColdListDokumente.Splits(0).DisplayColumns(i).DataColumn.DataField)

                If sColName = "STATUSALT" _
                 OrElse sColName = "ARCHIVDATUMALT" Then

                    ColdListDokumente.Splits(0).DisplayColumns(i).Visible = False
                    ColdListDokumente.Width = m_ColdListDokumenteDefaultWidth

                End If

            Next
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Opens the profile information dialog modally for this profile, with the combo text
        ' appended to its title.
        Dim frm As New frmProfilinfo
        frm.ProfilNr = Me.Profilnr
        frm.Text = frm.Text & ImgCombo.Text
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Reactivates the current document only when the reason dialog returns OK, sending its id (up
    ''' to 22 chars), the reason (up to 1024 chars) and MitarbeiterNr. Errors are rethrown wrapped
    ''' with the procedure name, and Finally closes the connection and reloads the list even on
    ''' failure.
    ''' </summary>
    Private Sub MnuDokumentreaktivieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDokumentreaktivieren.Click

        Dim frm As New frmReaktivierungsgrund
        frm.txtLoeschgrund.Text = ""
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim cmd As New SqlClient.SqlCommand
            cmd.CommandText = "dbo.SP_Korrektur_Dokument_Reaktivieren"
            cmd.CommandType = Data.CommandType.StoredProcedure
            cmd.Connection = conn.scoDBConnection
            ' The connection is opened before the Try, so a failure here propagates without the
            ' Finally cleanup.
            conn.OpenConnection()
            Try
                cmd.Parameters.Add(New SqlClient.SqlParameter _
                    ("@dokumentid", System.Data.SqlDbType.VarChar, 22, ParameterDirection.Input, _
                    True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (DokList.Columns("dokumentid").Value)))
                cmd.Parameters.Add(New SqlClient.SqlParameter _
                    ("@Grund", System.Data.SqlDbType.VarChar, 1024, ParameterDirection.Input, _
                    True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (frm.txtLoeschgrund.Text)))
                cmd.Parameters.Add(New SqlClient.SqlParameter _
                    ("@mitarbeiternr", System.Data.SqlDbType.Int, 4, ParameterDirection.Input, _
                    True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (MitarbeiterNr)))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New Exception("Dokument_Reaktivieren::" _
                                  & cmd.CommandText & "::" _
                                  & "Error occured." & ex.Message, ex)
            Finally
                cmd.Dispose()
                conn.CloseConnection(True)
                Update_Doklist()

            End Try
        End If
    End Sub

    Private Sub MenuItem50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem50.Click

        ' The index type comes from the selected cold-index row and the document id from the
        ' selected DokList row, so both grids must have a current row.
        Dim intIndextyp As Integer = (ColdListDokumente.Columns("indextypnr").Value)

        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "dbo.SP_Korrektur_delete_dokumentcoldindexwert"
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        conn.OpenConnection()
        Try
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                ("@dokumentid", System.Data.SqlDbType.VarChar, 22, ParameterDirection.Input, _
                True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (DokList.Columns("dokumentid").Value)))
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                ("@indextyp", System.Data.SqlDbType.Int, 4, ParameterDirection.Input, _
                True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (intIndextyp)))
            ' @fnkt 0 selects the procedure's first mode; @rc is declared as output but not
            ' checked in this handler.
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                 ("@fnkt", System.Data.SqlDbType.Int, 4, ParameterDirection.Input, _
                 True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (0)))
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                ("@rc", System.Data.SqlDbType.Int, 4, ParameterDirection.Output, _
                True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (0)))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw New Exception("Delete_Dokumentcoldindexwert::" _
                              & cmd.CommandText & "::" _
                              & "Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            conn.CloseConnection(True)
            Update_Coldindex()
        End Try

    End Sub

    Private Sub MenuItem51_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem51.Click


        Dim intIndextyp As Integer = (ColdListDokumente.Columns("indextypnr").Value)

        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "dbo.SP_Korrektur_delete_dokumentcoldindexwert"
        cmd.CommandType = Data.CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        conn.OpenConnection()
        Try
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                 ("@dokumentid", System.Data.SqlDbType.VarChar, 22, ParameterDirection.Input, _
                 True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (DokList.Columns("dokumentid").Value)))
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                ("@indextyp", System.Data.SqlDbType.Int, 4, ParameterDirection.Input, _
                True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (intIndextyp)))
            ' Same call as MenuItem50 but with @fnkt 1, and here the @rc output is checked
            ' afterwards.
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                 ("@fnkt", System.Data.SqlDbType.Int, 4, ParameterDirection.Input, _
                 True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (1)))
            cmd.Parameters.Add(New SqlClient.SqlParameter _
                  ("@rc", System.Data.SqlDbType.Int, 4, ParameterDirection.Output, _
                  True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, (0)))
            cmd.ExecuteNonQuery()

            ' A non-zero @rc shows the message and exits; Exit Sub inside Try still runs Finally,
            ' so the connection is closed and Update_Coldindex runs anyway.
            If cmd.Parameters("@rc").Value <> 0 Then
                MsgBox("Dokumenteintrag kann nicht gändert werden, da ein Indextyp mit Nr. 1/2 bereits vorhanden ist.", MsgBoxStyle.Critical)
                Exit Sub
            End If

        Catch ex As Exception
            Throw New Exception("Delete_Dokumentcoldindexwert::" _
                              & cmd.CommandText & "::" _
                              & "Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            conn.CloseConnection(True)
            Update_Coldindex()
        End Try

    End Sub


End Class
