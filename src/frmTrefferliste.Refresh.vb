' Menu and button handlers of the hit-list form that act on the selected document row and on the
' partner tree. Document actions (status change, editing, display) first check the document with
' Status_Dokumentbearbeitung, then open a modal form, reload the list with Update_Doklist and
' restore the row through its grid bookmark before refreshing the detail view. Tree actions go
' through Refresh_All, which reloads the list, reselects the owner node and then looks for the
' saved node (savenode) with the DivFnkt search helpers, whose result is shared through
' DivFnkt.found and DivFnkt.FoundNode. Form flags such as In_Nodesearch, on_refresh, OnAfterExpand
' and New_Partnerdossier are set around these steps and reset afterwards. Two stored procedures
' answer whether a document is closed and whether it belongs to the BCK list.
Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status change: when Status_Dokumentbearbeitung in mode 3 returns False for the row's
    ''' document id, nothing happens. Otherwise frmStatuswechsel gets the current status, the id and
    ''' the responsible employee number, and the list is reloaded after the dialog closes.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        'Statuswechsel
        Dim bookmark
        If Not Globals.DivFnkt.Status_Dokumentbearbeitung(3, CStr(Me.DokList.Columns("dokumentid").Value), False, "") Then
            Exit Sub
        End If
        Dim frmstatus As New frmStatuswechsel
        frmstatus.currentstatus = Me.DokList.Columns("statusnr").Text
        ' The bookmark is saved before the dialog because Update_Doklist rebuilds the grid. It is
        ' restored by row position, not by document id. If that position no longer exists, the
        ' exception is swallowed and the detail view is not refreshed.
        bookmark = (DokList.Bookmark)
        frmstatus.Dokumentid = CStr(Me.DokList.Columns("dokumentid").Value)
        frmstatus.Mitarbeiternr = CInt(Me.DokList.Columns("Verantwortlich").Value)
        frmstatus.ShowDialog()
        Me.Update_Doklist()
        Try
            DokList.Bookmark = CInt(bookmark)
            Me.Update_DetailInformation()
        Catch ex As Exception
        End Try
    End Sub
    Public Function dokument_ist_abgeschlossen(ByVal dokumentid As String) As Boolean
        Dim Sql_Command As New System.Data.SqlClient.SqlCommand()
        Dim Sql_Ds As New DataTable
        Dim Sql_Da As New SqlClient.SqlDataAdapter(Sql_Command)
        Dim Result As Integer

        Sql_Command.CommandText = ("dbo.sp_dokument_abgeschlossen")
        Sql_Command.CommandType = CommandType.StoredProcedure
        Sql_Command.Connection = Globals.conn.scoDBConnection()
        Try
            Sql_Command.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, dokumentid))
            Sql_Command.Parameters.Add(New SqlClient.SqlParameter("@abschlussstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
            Sql_Da.Fill(Sql_Ds)
            ' A DBNull output value makes CInt throw, which ends up in the wrapping Catch below.
            Result = CInt(Sql_Command.Parameters("@abschlussstatus").Value)
            If Result = 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Every failure, including the cast, is rethrown with the procedure name and message
            ' prepended, keeping the original as inner exception.
            Throw New Exception("Dokument_Information_Wert::" & Sql_Command.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            Sql_Command.Dispose()
            Sql_Da.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Expand all. When the last three characters of the selected node's Tag compare equal to 998
    ''' (for example Tag "4711998"), the partner structure is loaded first and OnAfterExpand is True
    ''' only while ExpandAll runs. Other nodes are simply expanded.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        'Kernstruktur aufklappen
        If Strings.Right(tvstruktur.SelectedNode.Tag, 3) = 998 Then
            Update_Partnerstruktur()
            Me.OnAfterExpand = True
            tvstruktur.SelectedNode.ExpandAll()
            Me.OnAfterExpand = False
        Else
            tvstruktur.SelectedNode.ExpandAll()
        End If
    End Sub
    ''' <summary>
    ''' Collapses the selected node; with no node selected the call throws and nothing catches it.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        'Kernstruktur zuklappen
        tvstruktur.SelectedNode.Collapse()
    End Sub
    ''' <summary>
    ''' Full tree refresh including a list reload, bracketed by PerfMon start and stop entries so
    ''' its duration can be measured.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        'Baumstruktur aktualisieren
        Globals.PerfMon.insert_entry("Start Strukurbaum aktualisieren")
        Refresh_All(True)
        Globals.PerfMon.insert_entry("Stop Strukurbaum aktualisieren")
    End Sub
    ''' <summary>
    ''' Rebuilds the tree and tries to return to the previously selected node. Sequence: determine
    ''' the root of the current selection, optionally reload the list, reselect the owner node among
    ''' the top-level nodes, then search for the saved node and expand it. Painting is suspended in
    ''' between.
    ''' </summary>
    Public Sub Refresh_All(ByVal refreshlist As Boolean)
        Dim i As Integer
        Dim j As Boolean = True
        Dim inhabernr As Long
        Dim rn As TreeNode
        Dim root1 As TreeNode
        In_Nodesearch = False
        Dim save_tag = savenode

        Try
            inhabernr = Val(Partnernr)
        Catch ex As Exception
            inhabernr = 0
        End Try

        Try
            ' rn stays Nothing when there is no selection or the lookup fails; later uses of rn
            ' then throw inside their own Try blocks.
            rn = GetRootNode(tvstruktur, tvstruktur.SelectedNode)
        Catch ex As Exception
        End Try

        Try
            root1 = GetRootNode1(tvstruktur, tvstruktur.SelectedNode)
        Catch ex As Exception
            root1 = Nothing
        End Try

        Try
            ' The owner number used below comes from the root node's Tag; without a root it
            ' becomes 0.
            inhabernr = rn.Tag
        Catch ex As Exception
            inhabernr = 0
        End Try

        ' Repainting stays suspended until EndUpdate, so the many selection and expansion changes
        ' below are drawn once.
        tvstruktur.BeginUpdate()


        ' on_refresh is True only for the duration of refresh_list.
        If refreshlist Then
            Me.on_refresh = True
            Me.refresh_list(0)
            Me.on_refresh = False
        End If
        If save_tag Is Nothing Then
            save_tag = savenode
        End If
        save_tag = Me.savenode


        ' Selects each top-level node whose Tag equals the owner number. Because j is never set to
        ' False in this method, Update_Partnerstruktur runs and the ExpandAll branch is not
        ' reached.
        For i = 0 To tvstruktur.Nodes.Count - 1
            If tvstruktur.Nodes(i).Tag = inhabernr Then
                Try
                    tvstruktur.SelectedNode = tvstruktur.Nodes(i) 'inhaber
                    If j Then
                        Me.Update_Partnerstruktur()
                    Else
                        tvstruktur.SelectedNode.ExpandAll()  ' für die Darstellung der gesamten Struktur
                    End If
                Catch
                End Try
            End If
        Next i

        ' Two-stage search. Searchnode3 with the saved Tag and 0 decides whether the saved partner
        ' exists at all; only then is its structure loaded and Searchnode with Tag and ImageIndex
        ' used to find the exact node. A Nothing save_tag throws here and is swallowed.
        Try
            In_Nodesearch = True
            Globals.DivFnkt.Searchnode3(tvstruktur, save_tag.Tag, 0)
            If Globals.DivFnkt.found Then
                Me.Update_Partnerstruktur()
                Globals.DivFnkt.Searchnode(tvstruktur, save_tag.Tag, save_tag.ImageIndex)
                If Globals.DivFnkt.found Then
                    tvstruktur.SelectedNode = Globals.DivFnkt.FoundNode
                    tvstruktur.SelectedNode.ExpandAll()
                Else
                    ' Fallback when the exact node is missing. If the selected node is a person
                    ' with children, its first child is selected and loaded. If the original root
                    ' differs from root1, root1 is located, loaded and expanded, and the saved
                    ' node is searched once more.
                    If Globals.DivFnkt.PartnerTyp(tvstruktur.SelectedNode.Tag) = ElneVex.EDOKA.clsDivFnkt.ENUM_Partnertyp.Person Then
                        If tvstruktur.SelectedNode.Nodes.Count > 0 Then
                            tvstruktur.SelectedNode = tvstruktur.SelectedNode.Nodes(0)
                            Me.Update_Partnerstruktur()
                            tvstruktur.SelectedNode.ExpandAll()
                            ' If rn or root1 is Nothing this comparison throws, and the outer
                            ' Catch skips the remaining steps.
                            If rn.Tag <> root1.Tag Then
                                Globals.DivFnkt.Searchnode(tvstruktur, root1.Tag, root1.ImageIndex)
                                If Globals.DivFnkt.found Then
                                    tvstruktur.SelectedNode = Globals.DivFnkt.FoundNode
                                    Me.Update_Partnerstruktur()
                                    tvstruktur.SelectedNode.ExpandAll()
                                    Globals.DivFnkt.Searchnode(tvstruktur, save_tag.Tag, save_tag.ImageIndex)
                                    If Globals.DivFnkt.found Then
                                        tvstruktur.SelectedNode = Globals.DivFnkt.FoundNode
                                    End If
                                End If
                            Else

                            End If
                        End If
                    End If


                End If
            End If
        Catch ex As Exception
        Finally
            ' Reset in Finally so a failed search cannot leave In_Nodesearch set.
            In_Nodesearch = False
        End Try

        tvstruktur.EndUpdate()

        ' EnsureVisible throws without a selection. That is why remove_scrollbar is called again
        ' outside the Try.
        Try
            tvstruktur.SelectedNode.EnsureVisible()
            remove_scrollbar()
        Catch ex As Exception
        End Try
        remove_scrollbar()
    End Sub
    ''' <summary>
    ''' Opens the same partner as a new dossier. A second frmTrefferliste under the same MDI parent
    ''' is shown with donotrefresh set only across Show. It then gets the partner number in
    ''' txtnrpar00 and DoKeyenter, as if the number had been typed. Globals.profilnr is taken from
    ''' this form first.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Me.New_Partnerdossier = True
        Me.MA_Message_Show = True
        Globals.hasmessage = 0
        Globals.PerfMon.insert_entry("Start Partnerdossier öffnen")
        Cursor = Cursors.WaitCursor
        Globals.profilnr = Me.Profilnr
        Dim newform As New frmTrefferliste
        newform.MdiParent = Me.MdiParent
        newform.donotrefresh = True
        newform.Show()
        newform.donotrefresh = False
        newform.Partner_Eingegeben = True
        newform.txtnrpar00.Text = LTrim(Me.Partnernr.ToString)
        newform.DoKeyenter()

        Try
            ' If the first top-level node's Tag text equals the entered number, it is selected and
            ' stored as savenode for later Refresh_All calls. Otherwise Searchnode1 searches by
            ' the text and savenode is left unchanged.
            If newform.tvstruktur.Nodes(0).Tag.ToString = newform.txtnrpar00.Text Then
                newform.tvstruktur.SelectedNode = newform.tvstruktur.Nodes(0)
                newform.savenode = newform.tvstruktur.SelectedNode
            Else
                Globals.DivFnkt.Searchnode1(newform.tvstruktur, newform.txtnrpar00.Text, 0)
                If Globals.DivFnkt.found Then
                    newform.tvstruktur.SelectedNode = Globals.DivFnkt.FoundNode
                End If
            End If
            newform.tvstruktur.SelectedNode.EnsureVisible()
            newform.Remove_Scrollbar()
        Catch ex As Exception
        End Try

        newform.Remove_Scrollbar()
        Cursor = Cursors.Default
        Globals.PerfMon.insert_entry("Stop Partnerdossier öffnen")

        ' Only this form's New_Partnerdossier is reset; MA_Message_Show stays True.
        Me.New_Partnerdossier = False
    End Sub
    ''' <summary>
    ''' Plain list reload, timed through PerfMon entries.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        'Aktualisieren
        Globals.PerfMon.insert_entry("Start Update Dokumentliste")
        Update_Doklist()
        Globals.PerfMon.insert_entry("Stop Update Dokumentliste")
    End Sub

    ''' <summary>
    ''' Reloads the list and restores the row from Trefferlistebookmark, which MenuItem3_Click
    ''' stores before opening an editor. A missing or invalid bookmark is ignored.
    ''' </summary>
    Public Function Update_Details_nach_bearbeitung()
        Update_Doklist()
        Try
            DokList.Bookmark = CInt(Trefferlistebookmark)
            Update_DetailInformation()
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Edit document. Loads the record to find a linked conditional-return document and resets the
    ''' shared change flags. It then passes the mode 3 status check and check_bereits_archiviert,
    ''' marks the document and the linked document in mode 1, and opens the normal or BCK editor.
    ''' Afterwards it reloads the list at the saved row.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'Bearbeitung/Anmerkungen
        Dim isbedrdoc As Boolean = False
        Dim bedrdokid As String
        Dim obkdoc As New edokadb.clsDokument
        Dim b_isbcklistdoc As Boolean
        obkdoc.sDokumentid = New SqlTypes.SqlString(Me.DokList.Columns("dokumentid").Text)
        obkdoc.cpMainConnectionProvider = Globals.conn
        obkdoc.SelectOne()
        Try
            ' A non-empty sBedRDokumentid marks a linked document whose id is handed to
            ' Archivfnkt. A null SqlString throws on Value; that case is caught and treated as
            ' having no linked document.
            If Not obkdoc.sBedRDokumentid.Value = "" Then
                isbedrdoc = True
                bedrdokid = obkdoc.sBedRDokumentid.Value
                Globals.Archivfnkt.Inkl_Bedingter_Retournierung = True
                Globals.Archivfnkt.Dokument_Bedingte_Retournierung = bedrdokid
            Else
                isbedrdoc = False
                Globals.Archivfnkt.Inkl_Bedingter_Retournierung = False
            End If
        Catch ex As Exception
            isbedrdoc = False
            Globals.Archivfnkt.Inkl_Bedingter_Retournierung = False
        End Try
        ' The BCK check runs before the archive check because Archivfnkt.bck must hold it during
        ' check_bereits_archiviert; it is set back to False afterwards.
        b_isbcklistdoc = Me.isbck
        ' These flags and the DokumentID_New_Copy values are read only after the archive check, to
        ' choose between the row's ids and new copy ids.
        Globals.Dokumentcoldindex_Changed = False
        Globals.DokumentColdIndex_ChangedBR = False
        Globals.dokumentid_changed = False
        Globals.dokumentid_changedbr = False
        Globals.Ersetzte_Dokumente_Reaktivieren = False
        Globals.ersetzte_dokumente_reaktivierenbr = False
        Globals.Archivfnkt.bck = b_isbcklistdoc

        If Not Globals.DivFnkt.Status_Dokumentbearbeitung(3, CStr(Me.DokList.Columns("dokumentid").Value), False, "") Then
            obkdoc.Dispose()
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' When the archive check returns False the edit is abandoned; DoEvents lets the cursor
        ' change repaint before returning.
        If Not Globals.Archivfnkt.check_bereits_archiviert(DokList.Columns("dokumentid").Text, False, 0) Then
            Application.DoEvents()
            Cursor = Cursors.Default
            obkdoc.Dispose()
            Return
        End If
        Globals.Archivfnkt.bck = False
        Application.DoEvents()

        Cursor = Cursors.WaitCursor
        ' Mode 1 is applied to the new copy when the main id changed, else to the row's id; the
        ' return value is not checked.
        If Globals.dokumentid_changed Then
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, Globals.DokumentID_New_Copy, False, "")
        Else
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, CStr(Me.DokList.Columns("dokumentid").Value), False, "")
        End If
        ' When the linked id changed, the record is reloaded for the new main copy if needed, then
        ' saved pointing at the new linked copy inside an explicitly opened connection. Otherwise
        ' bedrdokid is passed as is, which is Nothing when there is no linked document.
        If Globals.dokumentid_changedbr Then
            If Globals.dokumentid_changed Then
                obkdoc.sDokumentid = New SqlTypes.SqlString(Globals.DokumentID_New_Copy)
                obkdoc.SelectOne()
            End If
            obkdoc.sBedRDokumentid = New SqlTypes.SqlString(Globals.DokumentID_New_CopyBR)
            conn.OpenConnection()
            Try
                obkdoc.Update()
            Finally
                conn.CloseConnection(True)
            End Try
            obkdoc.Dispose()
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, Globals.DokumentID_New_CopyBR, False, "")
        Else
            obkdoc.Dispose()
            Globals.DivFnkt.Status_Dokumentbearbeitung(1, bedrdokid, False, "")
        End If
        Dim b As Object
        b = Me.DokList.Bookmark
        ' Stored twice: b restores the row below, Trefferlistebookmark serves
        ' Update_Details_nach_bearbeitung.
        Me.Trefferlistebookmark = Me.DokList.Bookmark
        ' Non-BCK documents use frmDokumentbearbeitung with the linked id and Partnerwechsel True;
        ' BCK documents use frmDokumentbearbeitungBC without a linked id.
        If Not b_isbcklistdoc Then
            Dim objfrmDokbearbeitung As New frmDokumentbearbeitung
            objfrmDokbearbeitung.Profilnr = Me.Profilnr
            If Globals.dokumentid_changed Then
                objfrmDokbearbeitung.EditDokumentid = Globals.DokumentID_New_Copy
            Else
                objfrmDokbearbeitung.EditDokumentid = Me.DokList.Columns("dokumentid").Value
            End If
            If Globals.dokumentid_changedbr Then
                objfrmDokbearbeitung.EditDokumentidbr = Globals.DokumentID_New_CopyBR
            Else
                objfrmDokbearbeitung.EditDokumentidbr = bedrdokid
            End If
            objfrmDokbearbeitung.Profile = Me.DataSet1.Tables(0)
            objfrmDokbearbeitung.Dokumentinfobearbeiten = False
            objfrmDokbearbeitung.Partnerwechsel = True
            objfrmDokbearbeitung.CreateDocument = False
            objfrmDokbearbeitung.ShowDialog()
            Update_Doklist()
            Try
                DokList.Bookmark = CInt(b)
                Update_DetailInformation()
            Catch ex As Exception
            End Try
        Else
            Dim objfrmDokbearbeitung As New frmDokumentbearbeitungBC
            objfrmDokbearbeitung.Profilnr = Me.Profilnr
            If Globals.dokumentid_changed Then
                objfrmDokbearbeitung.EditDokumentid = Globals.DokumentID_New_Copy
            Else
                objfrmDokbearbeitung.EditDokumentid = Me.DokList.Columns("dokumentid").Value
            End If
            objfrmDokbearbeitung.Profile = Me.DataSet1.Tables(0)
            objfrmDokbearbeitung.Dokumentinfobearbeiten = False
            objfrmDokbearbeitung.CreateDocument = False
            objfrmDokbearbeitung.ShowDialog()
            Update_Doklist()
            Try
                DokList.Bookmark = CInt(b)
                Update_DetailInformation()
            Catch ex As Exception
            End Try
        End If
        Cursor = Cursors.Default
    End Sub
    Private Function isbck() As Boolean
        Dim Sql_Command As New System.Data.SqlClient.SqlCommand
        Sql_Command.CommandText = ("sp_check_bck")
        Sql_Command.CommandType = CommandType.StoredProcedure
        Dim Sql_Ds As New DataTable
        Dim Sql_Da As New SqlClient.SqlDataAdapter(Sql_Command)
        Try
            Sql_Command.Connection = conn.scoDBConnection
            Sql_Command.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, Me.DokList.Columns("dokumentid").Value))
            Sql_Command.Parameters.Add(New SqlClient.SqlParameter("@isbck", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))
            Sql_Command.Parameters.Add(New SqlClient.SqlParameter("@bcknr", SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", DataRowVersion.Proposed, 0))

            Sql_Da.Fill(Sql_Ds)

            If Sql_Command.Parameters("@isbck").Value = 1 Then
                isbck = True
                bcknr = Sql_Command.Parameters("@bcknr").Value

            Else
                isbck = False
                bcknr = 0
            End If


        Catch ex As Exception

            ' Failures are rethrown with the procedure name and original message, keeping the
            ' inner exception.
            Throw New Exception("CheckBCK:" & Sql_Command.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            Sql_Command.Dispose()
            Sql_Da.Dispose()
            Sql_Ds.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Show document. The first set flag among HOSTDATEN, ZVDaten and UVMDaten decides the source,
    ''' and each of these branches exits after displaying. Otherwise a permission lookup decides
    ''' whether the archived document may be shown.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Try
            If HOSTDATEN Then
                ' A non-empty host note is shown first with Weiter/Abbrechen buttons; Abort stops
                ' the display. Errors while building that dialog are swallowed and the display
                ' continues.
                If Not Me.DokList.Columns("Notiz").Value = "" Then
                    Dim the_frm As New frmHostNotiz
                    Try
                        the_frm.lblPartner.Text = Me.DokList.Columns("Inhaber").Value
                        the_frm.lblDokumentID.Text = Me.DokList.Columns("Dokumentid").Value
                        the_frm.txtNotiz.Text = Me.DokList.Columns("Notiz").Value
                        'Durchführen mit 'Weiter' 'Abbrechen
                        the_frm.Show_Abbruch_Weiter = True
                        If the_frm.ShowDialog() = DialogResult.Abort Then
                            Exit Sub
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ' Date and document kind are set on DivFnkt before ShowColdDocHost; host rows are
                ' read by column name.
                Globals.DivFnkt.Erstellungsdatum = DokList.Columns("valutadatum").Text
                Globals.DivFnkt.Belegart = "HOST"
                Globals.DivFnkt.ShowColdDocHost(Me.DokList.Columns("dokumentid").Text, Me.ParentForm, Me.DokList.Columns("dokumentid").Text,
                Me.DokList.Columns("partnernr_inhaber").Text, Me.DokList.Columns("partnername_inhaber").Text, Me.DokList.Columns("dokumenttyp").Text)
                Cursor = Cursors.Default
                Exit Sub
            End If
            If ZVDaten Then
                ' With selected rows, each one is shown using fixed column indexes: 3 date, 18
                ' order number, 0 type, 11 id, 20 partner, passed twice. A failing row is skipped
                ' and the loop goes on.
                If DokList.SelectedRows.Count > 0 Then
                    'multi Rows
                    Dim cancel As New Collection
                    For i As Integer = 0 To DokList.SelectedRows.Count - 1
                        Try
                            If ZVDaten Then
                                Try
                                    Globals.DivFnkt.Erstellungsdatum = DokList.Columns(3).CellValue(DokList.SelectedRows(i))
                                    Globals.DivFnkt.Auftragnr = DokList.Columns(18).CellValue(DokList.SelectedRows(i))
                                    Globals.DivFnkt.UVMZVDokumenttyp = DokList.Columns(0).CellValue(DokList.SelectedRows(i))
                                    Globals.DivFnkt.Belegart = "ZV"
                                    Globals.DivFnkt.ShowColdDocHost(DokList.Columns(11).CellValue(DokList.SelectedRows(i)), Me.ParentForm, DokList.Columns(11).CellValue(DokList.SelectedRows(i)), DokList.Columns(20).CellValue(DokList.SelectedRows(i)), DokList.Columns(20).CellValue(DokList.SelectedRows(i)), DokList.Columns(0).CellValue(DokList.SelectedRows(i)))
                                Catch ex As Exception

                                End Try

                            End If

                        Catch ex As Exception

                        End Try

                    Next
                    Exit Sub
                End If
                ' Single current row, same indexes. If this throws, control falls through to the
                ' UVM check and the permission path below.
                Try
                    Globals.DivFnkt.Erstellungsdatum = DokList.Columns(3).Text
                    Globals.DivFnkt.Auftragnr = DokList.Columns(18).Text
                    Globals.DivFnkt.UVMZVDokumenttyp = DokList.Columns(0).Text
                    Globals.DivFnkt.Belegart = "ZV"
                    Globals.DivFnkt.ShowColdDocHost(DokList.Columns(11).Text, Me.ParentForm, DokList.Columns(11).Text, DokList.Columns(20).Text, DokList.Columns(20).Text, DokList.Columns(0).Text)
                    Cursor = Cursors.Default
                    Exit Sub
                Catch ex As Exception
                End Try
            End If
            ' UVM rows use other indexes: 5 date, 4 order number, 0 type, 1 id, 2 partner.
            If UVMDaten Then
                Globals.DivFnkt.Erstellungsdatum = DokList.Columns(5).Text
                Globals.DivFnkt.Belegart = "UVM"
                Globals.DivFnkt.UVMZVDokumenttyp = DokList.Columns(0).Text
                Globals.DivFnkt.Auftragnr = DokList.Columns(4).Text
                Globals.DivFnkt.ShowColdDocHost(DokList.Columns(1).Text, Me.ParentForm, DokList.Columns(1).Text, DokList.Columns(2).Text, DokList.Columns(2).Text, DokList.Columns(0).Text)
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' The permission lookup gets the document type, current employee, partner, document
            ' id, three zeros and the confidentiality flag. Only an "anzeigen" value of 1 in the
            ' first row opens the document; any other value, an empty table or an error shows
            ' standard message 809.
            Dim nrTable As DataTable
            nrTable = Globals.DivFnkt.Berechtigte_Mitarbeiter(DokList.Columns("dokumenttypnr").Value,
            Globals.MitarbeiterNr,
            DokList.Columns("partnernr").Value,
            DokList.Columns("dokumentid").Value,
            0,
            0,
            0,
            DokList.Columns("vertraulich").Value,
            "")
            Try
                If nrTable.Rows(0).Item("anzeigen") = 1 Then
                    Globals.DivFnkt.Erstellungsdatum = ""
                    Globals.DivFnkt.ShowDoc(DokList.Columns("dokumentid").Value, Me.ParentForm)
                    Cursor = Cursors.Default
                Else
                    MyMsg.show_standardmessage(809, MsgBoxStyle.Information)
                End If
            Catch
                MyMsg.show_standardmessage(809, MsgBoxStyle.Information)
            End Try
        Catch ex As Exception
            ' Any other error resets the cursor and is shown as a critical message box.
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' New partner search in this form. The dialog runs in query-only mode, and a PartnerNr of 0
    ''' means nothing was chosen and nothing changes. Otherwise the number is loaded with
    ''' refresh_list(0) and the node is selected as in MenuItem7_Click, with the same rule for
    ''' savenode.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartnersuche.Click
        'Neue Partnersuche
        Dim objfrmPartnersuche As New FrmPartnersuche
        objfrmPartnersuche.NurAbfrage = True
        objfrmPartnersuche.ShowDialog()
        If objfrmPartnersuche.PartnerNr <> 0 Then
            Me.New_Partnerdossier = True
            Me.MA_Message_Show = True
            Globals.hasmessage = 0
            Cursor = Cursors.WaitCursor
            txtnrpar00.Text = CStr(objfrmPartnersuche.PartnerNr)
            Partner_Eingegeben = True
            refresh_list(0)
            Try
                If tvstruktur.Nodes(0).Tag.ToString = txtnrpar00.Text Then
                    tvstruktur.SelectedNode = tvstruktur.Nodes(0)
                    savenode = tvstruktur.SelectedNode
                Else
                    Globals.DivFnkt.Searchnode1(tvstruktur, txtnrpar00.Text, 0)
                    If Globals.DivFnkt.found Then
                        tvstruktur.SelectedNode = Globals.DivFnkt.FoundNode
                    End If
                End If
                tvstruktur.SelectedNode.EnsureVisible()
                Remove_Scrollbar()

            Catch ex As Exception
            End Try
            Me.New_Partnerdossier = False
            Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' True only when the trimmed text starts with "1-". For example, " 1-234 " gives True, while
    ''' "1" makes Substring throw, which is caught and gives False.
    ''' </summary>
    Private Function Is_BPOne(ByVal s As String) As Boolean
        Try
            s = Trim(s)
            If s.Substring(0, 2) = "1-" Then
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

End Class
