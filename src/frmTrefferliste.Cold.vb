' Handles the COLD archive part of the hit-list form and most of its context menus. A mouse-up on
' the COLD document list reloads the COLD index grid and stores the chosen COLD document ID in
' m_sTempColdDokID, which the COLD-view menu item later passes on. Popup handlers set item state
' from the current selection, from sysadmin status and from stored-procedure output parameters
' just before each menu opens. Click handlers always act on whatever row is current in DokList,
' ColdListDokumente or ErsetzteDokumenteList. Tree handlers read each node's Tag, either as a
' "...-number" pair or, for "HOST " nodes, as a partner number followed by five trailing
' characters.
Imports ElneVex.clsglobal
Imports EDOKALib.Common.Systementry
Imports C1.Win.C1TrueDBGrid
Imports QUAVARELLib.Errorhandling

Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form

#Region "cold-updatefunktionen"

    ''' <summary>
    ''' Runs after the click has already moved the current row, so the detail reload reads the newly
    ''' clicked COLD document. For clicks in column 6 or later, it also writes stack number, old
    ''' status and COLD ID into the index grid. Any exception is caught here without a message.
    ''' </summary>
    Private Sub ColdListDokumente_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ColdListDokumente.MouseUp
        Try
            ' True disables ColdList while it is reloaded.
            Update_ColdListDokumente_Detail(True) 'cold liste updaten

            If ColdListDokumente.Col > 5 Then
                'neue updatefunktion 15.12.2008
                Dim i As Integer
                Dim strColdDokID As String
                Dim StrColdIndexalt As String
                Dim strStapelnr As String

                ' The loop only checks which fields the grid has. The values come from the first
                ' row of cdHierarchie, not from the clicked row. A field missing from either place
                ' leaves its variable Nothing, so the matching index row is set to empty text.
                For i = 0 To ColdListDokumente.Columns.Count - 1 ' hier die cold-dokumentid suchen
                    Select Case UCase(Me.ColdListDokumente.Columns(i).DataField)
                        Case "STAPELNR"
                            Try
                                strStapelnr = Me.cdHierarchie.Rows(0)("stapelnr")

                            Catch ex As Exception
                            End Try
                        Case "COLDDOKID"
                            '18.05.2010 Try hinzugefügt
                            Try
                                strColdDokID = Me.cdHierarchie.Rows(0)("ColdDokID")
                            Catch exCdh As Exception
                            End Try
                        Case "STATUSALT"
                            '18.05.2010 Try hinzugefügt
                            Try
                                StrColdIndexalt = Me.cdHierarchie.Rows(0)("StatusAlt")
                            Catch exCdh As Exception
                            End Try

                    End Select
                Next


                ' MenuItem28_Click passes this ID to ShowColdDoc, so the COLD view opens the
                ' document picked here.
                m_sTempColdDokID = strColdDokID

                ' Setting Bookmark makes row i current, which is what lets
                ' Columns("IndexWert").Text write into that row. For example, a row whose
                ' indexfeld_nr reads 10 receives strColdDokID. Rows with any other number are left
                ' unchanged.
                For i = 0 To ColdList.Splits(0).Rows.Count - 1
                    ColdList.Bookmark = i
                    Select Case ColdList.Columns("indexfeld_nr").CellText(i)
                        Case 11 'stapelnr
                            ColdList.Columns("IndexWert").Text = strStapelnr
                        Case 7 'dokstatus
                            ColdList.Columns("IndexWert").Text = StrColdIndexalt
                        Case 10 'coldkey
                            ColdList.Columns("IndexWert").Text = strColdDokID
                    End Select
                Next
                ' Returns the grid to its first row instead of leaving it on the last one visited.
                ColdList.Bookmark = 0

            Else
                ' For the first six columns, the ID is taken straight from the clicked row.
                m_sTempColdDokID = ColdListDokumente.Columns("colddokumentid").Text
            End If

        Catch
        End Try
    End Sub
    
    ''' <summary>
    ''' Loads the index rows for the indextypnr of the current COLD row and binds them to ColdList,
    ''' then refreshes the column titles. It also copies the signature and responsibility fields of
    ''' the current DokList row into three text boxes. If anything fails before the end, the Catch
    ''' skips the re-enable, so ColdList stays disabled.
    ''' </summary>
    Private Sub Update_ColdListDokumente_Detail(ByVal doenable As Boolean)
        Try
            'cold liste updaten
            If doenable = True Then
                ColdList.Enabled = False
            End If

            Dim dt_work As DataTable = Cold_Index_lesen(Me.ColdListDokumente.Columns("indextypnr").Value, 0)

            Me.ColdList.DataSource = dt_work


            'spaltentitel anpassen
            Globals.DivFnkt.SpaltenTitel_Aktualisieren(Me.ColdList, dt_work, "coldlist")

            Me.TextBox15.Text = Me.DokList.Columns("dokunterschriftlinks").Text
            Me.TextBox16.Text = Me.DokList.Columns("dokunterschriftrechts").Text
            Me.TextBox17.Text = Me.DokList.Columns("dokzustaendig").Text

            Me.ColdList.Enabled = True
        Catch
        End Try
    End Sub

#End Region

#Region "Menüfunktionen"
    ''' <summary>
    ''' Popup-Menü für Archiv-Versionen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenu8_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu8.Popup
        ' The COLD view needs a COLD document ID, so the item is only enabled when the current row
        ' has a non-empty one.
        If Len(Me.ColdListDokumente.Columns("colddokumentid").Text) = 0 Then
            Me.MenuItem28.Enabled = False
        Else
            Me.MenuItem28.Enabled = True
        End If

        'SysadminStatus?
        If Globals.DivFnkt.MA_Is_Sysadmin(Globals.MitarbeiterNr) Then
            ' Only sysadmins see items 38, 50 and 51; for everyone else they are hidden and 38 is
            ' also disabled.
            Me.MenuItem38.Visible = True
            Me.MenuItem38.Enabled = True
            Me.MenuItem50.Visible = True
            Me.MenuItem51.Visible = True
            Me.MenuItem38.Visible = True
            Me.MenuItem38.Enabled = True
            Me.MenuItem50.Visible = True
            Me.MenuItem51.Visible = True
        Else
            Me.MenuItem38.Visible = False 'Menüpunkte "Status überschreiben" in Kontextmenü nur enablen wenn sysadmin
            Me.MenuItem38.Enabled = False 'Menüpunkte "Status überschreiben" in Kontextmenü nur enablen wenn sysadmin
            Me.MenuItem50.Visible = False
            Me.MenuItem51.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Combines the DokList document ID with the COLD ID stored on the last mouse-up in the COLD
    ''' list.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        'coldansichten
        Globals.DivFnkt.ShowColdDoc(Me.DokList.Columns("dokumentid").Text, Me.ParentForm, m_sTempColdDokID)
    End Sub

    ''' <summary>
    ''' Marks the current DokList document as cancelled. If Check_Insert_Notiz returns True, the
    ''' user must first pick a reason in the dialog, and that reason is saved as a note. Otherwise a
    ''' yes/no message replaces the dialog and no note is written. Cancelling either prompt changes
    ''' nothing.
    ''' </summary>
    Private Sub MnuABDokAufheben_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuABDokAufheben.Click
        'gültige dokumente
        If Globals.DivFnkt.Check_Insert_Notiz("", "") = True Then
            Dim f_Loeschgrund As New frmLoeschgrund
            f_Loeschgrund.Text = "Grund für die Aufhebung"
            f_Loeschgrund.Label2.Text = "Auswahl Grund für die Aufhebung"
            f_Loeschgrund.Label1.Text = ""

            ' frmLoeschgrund is reused for cancellation reasons; this property and the texts above
            ' set it up for this purpose.
            f_Loeschgrund.Grundttyp = 4
            f_Loeschgrund.Button1.Text = "&Dokument aufheben"

            f_Loeschgrund.ShowDialog()
            If f_Loeschgrund.DialogResult() = DialogResult.OK Then
                ' The note is written before the status change, and the list is refreshed
                ' afterwards so it shows the new status.
                Globals.DivFnkt.Insert_Notiz(Me.DokList.Columns("dokumentid").Text, f_Loeschgrund.txtLoeschgrund.Text)
                Dim objSta As New Statushandling
                objSta.set_aufgehoben(Me.DokList.Columns("dokumentid").Text)
                Update_Doklist()
                objSta.Dispose()
            End If
            f_Loeschgrund.Dispose()
        Else
            Dim objSta As New Statushandling
            If Globals.MyMsg.Show_MessageYesNo(70) = MsgBoxResult.Yes Then
                objSta.set_aufgehoben(Me.DokList.Columns("dokumentid").Text)
                Update_Doklist()
            End If
            objSta.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the tree context menu for the selected node. Nodes with ImageIndex -1 get every item
    ''' disabled, others every item enabled. The Finally block then checks the partner for
    ''' mnublkunde even when that step throws. Errors that reach the outer Catch are only traced.
    ''' </summary>
    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        Try
            System.Console.WriteLine("popup" & System.DateTime.Now.Second & "_" & System.DateTime.Now.Millisecond)

            Dim rt As TreeNode
            Dim rtParent As TreeNode
            Dim rtGrandParent As TreeNode

            Dim i As Integer

            Try
                Try
                    If Me.tvstruktur.SelectedNode.ImageIndex = -1 Then
                        For i = 0 To ContextMenu2.MenuItems.Count - 1
                            ContextMenu2.MenuItems(i).Enabled = False
                        Next
                    Else
                        For i = 0 To ContextMenu2.MenuItems.Count - 1
                            ContextMenu2.MenuItems(i).Enabled = True
                        Next
                    End If

                Catch ex As Exception
                    Throw ex
                End Try
            Finally

                'nur aktiv setzen wenn person als landeskunde gekennzeichnet ist
                If Partnernr.ToLower <> "keine daten" Then

                    ' Partnernr is converted to Int32 for this call. A value that does not convert
                    ' throws here, and the outer Catch then skips all of the remaining menu setup.
                    ' Visible is only ever set to False in this handler, so once hidden the item
                    ' stays hidden for later popups.
                    If check_blkunde(Partnernr) = True Then
                        Me.mnublkunde.Enabled = True
                    Else
                        Me.mnublkunde.Enabled = False
                        Me.mnublkunde.Visible = False
                    End If
                End If
               
            End Try

            ' Collects the parent, grandparent and great-grandparent of the node. The first
            ' missing ancestor ends the Try, leaving it and all higher ones Nothing.
            Try
                rt = Me.tvstruktur.SelectedNode.Parent
                rtParent = rt.Parent
                rtGrandParent = rtParent.Parent

            Catch
            End Try

            Me.MenuItem59.Enabled = True

            ' Checks run from the nearest ancestor outwards; the first Nothing throws and ends the
            ' checks. For example, for a direct child of a root node named "HOST ", rt matches and
            ' disables the item before rtParent.Text throws.
            Try
                If rt.Text = "HOST " Then
                    Me.MenuItem59.Enabled = False
                End If

                If rtParent.Text = "HOST " Then
                    Me.MenuItem59.Enabled = False
                End If

                If rtGrandParent.Text = "HOST " Then
                    Me.MenuItem59.Enabled = False
                End If

            Catch ex As Exception
            End Try

            ' Only sysadmins see MenuItem46.
            If Globals.DivFnkt.MA_Is_Sysadmin(Globals.MitarbeiterNr) Then
                Me.MenuItem46.Visible = True
            Else
                Me.MenuItem46.Visible = False
            End If

            'Wechselkorb Bearbeitungsfunktionen sperren
            If Globals.Bearbeitung_Problemdokumente = True Then

                Me.MenuItem12.Enabled = False 'mehrfachdrucke

                Me.MenuItem15.Enabled = False 'Mehrfachaktionen ausführen

            End If
            Try
                Me.mnuFreitextSuche.Visible = False
            Catch
            End Try

            'Ordner Dokumentart
            Try

                Me.MnuEigenerDokumentordner.Visible = False
                ' A Tag without "-" gives one element, which means a main-level tab, and
                ' permission is checked with 0. Otherwise the second element is the folder number.
                ' For example, "x-10500" is above 10000 and offers editing, while "x-42" offers
                ' creating. A non-numeric part makes CInt throw, and the item then stays hidden
                ' because it was hidden first.
                Dim str_Dkart() As String = Me.tvstruktur.SelectedNode.Tag.ToString.Split("-"c)

                If str_Dkart.Count = 1 Then
                    'erst Tab auf mainlevel, man darf neu anlegen
                    If Globals.DivFnkt.Dokart_Folder_Berechtigt(0) = True Then
                        Me.MnuEigenerDokumentordner.Visible = True
                        Me.MnuEigenerDokumentordner.Text = "Eigener Ordner erstellen"

                    End If
                Else 'tabs darunter
                    If Globals.DivFnkt.Dokart_Folder_Berechtigt(CInt(str_Dkart(1))) = True Then

                        If str_Dkart(1) > 10000 Then 'userfolder
                            Me.MnuEigenerDokumentordner.Visible = True
                            Me.MnuEigenerDokumentordner.Text = "Eigener Ordner bearbeiten"

                        Else
                            Me.MnuEigenerDokumentordner.Visible = True
                            Me.MnuEigenerDokumentordner.Text = "Eigener Ordner erstellen"

                        End If

                    End If
                End If

            Catch
            End Try
        Catch ex As Exception
            TraceHelper.Msg("EDOKALib.ElneVex.frmTrefferliste.ContextMenu2_Popup", ex.Message & " " & ex.StackTrace, Diagnostics.TraceLevel.Info)

        End Try
    End Sub

    Private Function check_blkunde(ByVal nrpar00 As Int32) As Boolean
        Dim cmText As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        cmText.CommandText = "dbo.sp_edex_bl_check_blkunde"
        cmText.CommandType = CommandType.StoredProcedure
        Dim Lesetable As System.Data.DataTable = New System.Data.DataTable
        Dim adapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmText)
        Try
            cmText.Connection = Globals.conn.scoDBConnection
            cmText.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, nrpar00))
            cmText.Parameters.Add(New SqlClient.SqlParameter("@blkunde", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))
            adapter.Fill(Lesetable)
            If cmText.Parameters("@blkunde").Value = 0 Then
                check_blkunde = False
            Else
                check_blkunde = True
                Exit Function
            End If
        Catch ex As Exception

        Finally
            cmText.Dispose()
            adapter.Dispose()
            Lesetable.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Differs from MenuItem31_Click only in the first argument passed to Create_Dokument.
    ''' </summary>
    Private Sub MenuItem29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem29.Click


        Create_Dokument(True, False)

    End Sub

    ''' <summary>
    ''' Returns True and shows a read-only FrmDokartFolder inside GrpBoxDokartFolder, in place of
    ''' DokList and the tabs, when the second Tag element exceeds 100000. For example, "x-100001"
    ''' takes that path and "x-500" does not. A Tag without "-", or any failure, shows DokList again
    ''' and returns False.
    ''' </summary>
    Private Function Check_Dockartfolder() As Boolean
        Try
            'Ordner
            Dim ftmp As String() = Me.tvstruktur.SelectedNode.Tag.Split("-")

            If Trim(ftmp(1)) > 100000 Then 'Dokartordner und Userordner
                Me.Cursor = Cursors.WaitCursor
                Me.DokList.Visible = False
                Me.TabControl1.Visible = False

                Me.GrpBoxDokartFolder.Visible = True

                Dim dd2 As FrmDokartFolder = New FrmDokartFolder
                dd2.Partnernr = Me.Partnernr
                dd2.Dokart = Me.tvstruktur.SelectedNode.Tag
                ' Not a top-level window, so that it can go into the group box (as an MDI child
                ' it would be none either, but Mono refuses a form with an MDI parent there).
                dd2.TopLevel = False
                dd2.NeuerOrdner = False

                dd2.IsReadonly = True
                dd2.ToolStrip1.Visible = False
                dd2.MenuStrip1.Visible = False
                ' The old controls are copied into an array and the collection is cleared before
                ' they are disposed. Disposing them while the loop walks Controls would change the
                ' collection under the loop. This also releases any folder form embedded earlier.
                Dim ctlAlt(Me.GrpBoxDokartFolder.Controls.Count - 1) As Control
                Me.GrpBoxDokartFolder.Controls.CopyTo(ctlAlt, 0)
                Me.GrpBoxDokartFolder.Controls.Clear()
                For Each ctlAltItem As Control In ctlAlt
                    ctlAltItem.Dispose()
                Next
                Me.GrpBoxDokartFolder.Controls.Add(dd2)
                Me.GrpBoxDokartFolder.Dock = DockStyle.Fill

                Me.GrpBoxDokartFolder.Visible = True
                dd2.Dock = DockStyle.Fill
                dd2.FormBorderStyle = Windows.Forms.FormBorderStyle.None

                dd2.Show()
                ' Do_Close is checked right after Show, so a folder form that flags closing while
                ' it loads is closed at once. The method still returns True in that case.
                If dd2.Do_Close = True Then
                    dd2.Close()
                End If
                Return True
            Else
                Me.GrpBoxDokartFolder.Visible = False
                Me.DokList.Visible = True
                Return False
            End If

        Catch exftl As Exception

            Me.GrpBoxDokartFolder.Visible = False
            Me.DokList.Visible = True


            Return False
        Finally
            ' Restores the cursor on every path, including the False branch that never set it.
            Me.Cursor = Cursors.Default
        End Try

    End Function

    Private Sub tvstruktur_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvstruktur.DoubleClick

        ' The comparison includes the trailing space, so the text must be exactly five characters.
        If Me.tvstruktur.SelectedNode.Text = "HOST " Then '5zeichen

            'ein leerzeichen fass immer zugesetzt, warum?
            'hier halt weg damit.
            Try
                Dim strpartnernr As String = Me.tvstruktur.SelectedNode.Tag.ToString

                ' Drops the last five characters of the Tag to get the partner number; for
                ' example, a 12-character Tag yields its first 7. A Tag shorter than five
                ' characters throws, and Partnernr keeps its old value.
                strpartnernr = strpartnernr.Substring(0, Len(strpartnernr) - 5)
                Partnernr = strpartnernr
            Catch
            End Try

            Me.MenuItem10_Click(sender, e)
            ' The flag is True only while ExpandAll runs and is reset right afterwards.
            OnAfterExpand = True

            'cursor removen
            Remove_Scrollbar()
            Try
                Me.tvstruktur.SelectedNode.ExpandAll()
            Catch
            End Try

            OnAfterExpand = False
        Else
            Remove_Scrollbar()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the document list from the toolbar button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Update_Doklist()
    End Sub
   

    Private Sub frmTrefferliste_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps Button2 and BtnHelp aligned to the right edge of the toolbar after the form is
        ' resized.
        Me.Button2.Left = Me.ToolBar1.Width - Me.Button2.Width

        Try
            Me.BtnHelp.Left = Me.ToolBar1.Width - Me.BtnHelp.Width
        Catch
        End Try
        ' Lets pending paint messages run so the moved buttons redraw immediately.
        Application.DoEvents()
    End Sub 'max min resize

    Private Sub txtbcknr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbcknr.KeyDown
        'Return-Taste
        If e.KeyCode = Keys.Enter Then
            Dim SearchBcKnr As New SqlClient.SqlCommand
            SearchBcKnr.CommandText = "sp_search_bck"
            SearchBcKnr.CommandType = CommandType.StoredProcedure
            Dim Lesetable As System.Data.DataTable = New System.Data.DataTable
            Dim adapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(SearchBcKnr)
            Try
                SearchBcKnr.Connection = Globals.conn.scoDBConnection
                SearchBcKnr.Parameters.Add(New SqlClient.SqlParameter("@bcknr", System.Data.SqlDbType.VarChar, 255, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, Me.txtbcknr.Text))
                SearchBcKnr.Parameters.Add(New SqlClient.SqlParameter("@rc", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))
                SearchBcKnr.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))
                SearchBcKnr.Parameters.Add(New SqlClient.SqlParameter("@OldDokumentFound", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))

                adapter.Fill(Lesetable)
                If SearchBcKnr.Parameters("@rc").Value = 0 Then
                    If SearchBcKnr.Parameters("@OldDokumentFound").Value = 0 Then
                        txtnrpar00.Text = SearchBcKnr.Parameters("@nrpar00").Value
                    Else
                        Globals.MyMsg.show_standardmessage(502, vbInformation) ' Meldungstexte aus MyMsg lesen!
                        txtnrpar00.Text = SearchBcKnr.Parameters("@nrpar00").Value
                    End If
                    DoKeyenter()
                Else
                    Globals.MyMsg.show_standardmessage(85, vbInformation) ' Meldungstexte aus MyMsg lesen!
                End If
            Catch ex As System.Exception
                Globals.MyMsg.show_standardmessage(85, vbInformation) ' Meldungstexte aus MyMsg lesen!
            Finally
                SearchBcKnr.Dispose()
                adapter.Dispose()
                Lesetable.Dispose()
            End Try
        End If
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem31.Click

        Create_Dokument(False, False)

    End Sub
    ''' <summary>
    ''' When drag-and-drop is ticked and rows are selected, the whole grid is handed to DoDragDrop,
    ''' which returns when the drag ends; the current row is not changed. Otherwise the start point
    ''' and row are kept for a later drag. In multi-select mode the method returns there, so the
    ''' click does not switch documents.
    ''' </summary>
    Private Sub DokList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DokList.MouseDown
        'dragdrop
        Try
          

            If Me.cbdragdrop.Checked = True And Me.DokList.SelectedRows.Count > 0 Then

                Application.DoEvents()
                Me.DokList.DoDragDrop(Me.DokList, DragDropEffects.Copy)
                Exit Sub

            Else

                'ext dragdop

                Me._ptStartDrag = Point.Empty
                Me._dragRow = -1

                Dim iRow, iCol As Integer

                If Me.DokList.CellContaining(e.X, e.Y, iRow, iCol) Then
                    ' MOUSE DOWN STARTS DRAG
                    Me._ptStartDrag = New Point(e.X, e.Y)
                    Me._dragRow = iRow
                End If

                If Me.cbmultiselect.Checked Then
                    Exit Sub
                End If

            End If

        Catch
        End Try

        Globals.PerfMon.insert_entry("Start Dokumentwechsel in Dokumentliste")


        ' Makes the row under the mouse current before the details are refreshed for it. The
        ' PerfMon entries around these steps time the switch.
        Me.DokList.Bookmark = Me.DokList.RowContaining(e.Y)

        Update_DetailInformation()
        Globals.PerfMon.insert_entry("Stop Dokumentwechsel in Dokumentliste")


    End Sub

    ''' <summary>
    ''' The dialog opens with the current document ID filled in. Details are refreshed afterwards
    ''' whatever the dialog returned.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        'Status setzen funktion
        Dim fstatus As New frmStatusSetzen
        fstatus.TextBox1.Text = Me.DokList.Columns("dokumentid").Text
        fstatus.ShowDialog()
        Update_DetailInformation()
    End Sub

    ''' <summary>
    ''' Only sysadmins may change the status.
    ''' </summary>
    Private Sub ContextMenu9_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu9.Popup
        'status ändern gelb check
        If Not (Globals.DivFnkt.MA_Is_Sysadmin(Globals.MitarbeiterNr)) Then
            Me.MenuItem32.Enabled = False
        Else
            Me.MenuItem32.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A double-click behaves the same as MenuItem4 and MenuItem37.
    ''' </summary>
    Private Sub DokList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DokList.DoubleClick
        Me.MenuItem4_Click(sender, e)


    End Sub

    ''' <summary>
    ''' Within 10 pixels of the left edge, shows the position of the node under the mouse against
    ''' the number of root nodes. Str adds a leading space to positive numbers, so the third of 20
    ''' nodes shows " 3 /  20". The first node removes the tooltip instead. Off any node, GetNodeAt
    ''' returns Nothing and the exception is swallowed.
    ''' </summary>
    Private Sub tvstruktur_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvstruktur.MouseMove
        Try
            If e.X < 10 Then
                selp.Y = e.Y
                selp.X = e.X
                Dim sel As Integer = Me.tvstruktur.GetNodeAt(selp).Index + 1

                If sel = 1 Then
                    tt.RemoveAll()
                Else
                    tt.SetToolTip(Me.tvstruktur, Str(sel) & " / " & Str(Me.tvstruktur.Nodes.Count))
                    tt.AutoPopDelay = 500
                End If

            Else
                tt.RemoveAll()
            End If
        Catch

        End Try

    End Sub

    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Globals.DivFnkt.print_office(Me.DokList.Columns("dokumentid").Value, Me.ParentForm, True)

    End Sub

    Private Sub MenuItem33_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem33.Popup
        ' For ZV, UVM and HOST data no database check is made: office printing is off and COLD
        ' printing is on.
        If ZVDaten Or UVMDaten Or HOSTDATEN Then
            'ich prüf nicht in der direkten Bearbeitung
            Me.MenuItem34.Enabled = False 'officeausdruck 
            Me.MenuItem35.Enabled = True 'coldausdruck
            MenuItem33.Enabled = True

        Else
            ' sp_check_dokument returns @office and @cold counts for the current document. Each
            ' print item is enabled when its count is above zero, and the parent menu is disabled
            ' when both are off. If an exception occurs, the items keep their previous state.
            Dim checkdok As New SqlClient.SqlCommand
            checkdok.CommandText = "dbo.sp_check_dokument"
            checkdok.CommandType = CommandType.StoredProcedure
            Dim Lesetable As System.Data.DataTable = New System.Data.DataTable
            Dim adapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(checkdok)
            Try
                checkdok.Connection = Globals.conn.scoDBConnection
                checkdok.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", System.Data.SqlDbType.VarChar, 22, System.Data.ParameterDirection.Input, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, Me.DokList.Columns("dokumentid").Value))
                checkdok.Parameters.Add(New SqlClient.SqlParameter("@office", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))
                checkdok.Parameters.Add(New SqlClient.SqlParameter("@cold", System.Data.SqlDbType.Int, 4, System.Data.ParameterDirection.Output, True, CType(10, Byte), CType(0, Byte), "", System.Data.DataRowVersion.Proposed, 0))

                adapter.Fill(Lesetable)

                If checkdok.Parameters("@office").Value > 0 Then
                    Me.MenuItem34.Enabled = True 'officeausdruck 
                Else
                    Me.MenuItem34.Enabled = False
                End If

                If checkdok.Parameters("@cold").Value > 0 Then
                    Me.MenuItem35.Enabled = True 'coldausdruck
                Else
                    Me.MenuItem35.Enabled = False
                End If

                If Me.MenuItem34.Enabled = False And Me.MenuItem35.Enabled = False Then
                    Me.MenuItem33.Enabled = False
                Else
                    Me.MenuItem33.Enabled = True
                End If
            Catch ex As Exception
            Finally
                checkdok.Dispose()
                adapter.Dispose()
                Lesetable.Dispose()
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Prints the COLD form of the current row in a mode-dependent way. The HOST path passes a
    ''' one-item collection to the multi-print form. ZV and UVM pass grid cells by column position,
    ''' because those grids have their own column layouts. All other documents print by document ID.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem35.Click

        'Falle
        'Host
        'Zv
        'Uvm
        'Sofortarchiv
        If HOSTDATEN Then
            'Spalte Nr 8 dokumentBD3 beinhaltet die datei für den Ausdruck.
            Try
                Dim cdata As Collection = New Collection()
                Dim PrintDataCol As New Collection

                ' The collection holds one entry built from the current row; PrintDataCol starts
                ' empty.
                cdata.Add(New clsMehrfachdruck_Data(Me.DokList.Columns("dokumentid").Text, Me.DokList.Columns("partnernr_inhaber").Text, clsMehrfachdruck_Data.Enum_Typ.HOST, False, Me.DokList.Columns("dokumenttypnr").Text, "", Me.DokList.Columns("partnername_inhaber").Text, Me.DokList.Columns("valutadatum").Text))
                Globals.fMehrfachdruck.DruckAnfrage(cdata, PrintDataCol)

                Me.Cursor = Cursors.Default
                ' The Finally block still runs after this Exit Sub. An exception in the HOST path
                ' skips the Exit Sub and continues with the ZV and UVM checks below.
                Exit Sub

            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End If

        If ZVDaten Then
            Try

                'von der suchtrefferliste zvdatei eintragen 


                Globals.DivFnkt.Erstellungsdatum = Me.DokList.Columns(3).Text

                ' The ZV grid has its own column order, so these positions only match when ZV data
                ' is bound. The shared properties are set first so they are in place when
                ' printcolddocHost is called.
                Globals.DivFnkt.Auftragnr = Me.DokList.Columns(18).Text
                Globals.DivFnkt.UVMZVDokumenttyp = Me.DokList.Columns(0).Text
                Globals.DivFnkt.Belegart = "ZV"

                Globals.DivFnkt.printcolddocHost(Me.DokList.Columns(11).Text, Me.ParentForm, Me.DokList.Columns(11).Text, Me.DokList.Columns(20).Text, Me.DokList.Columns(20).Text, Me.DokList.Columns(0).Text, True)

                'Spalte Nr 8 dokumentBD3 beinhaltet die datei für den Ausdruck.
                Me.Cursor = Cursors.Default
                ' Reached only if printing succeeded. On an exception the code falls through to
                ' the UVM check, whose Else branch prints by document ID.
                Exit Sub
            Catch ex As Exception
            End Try

        End If
        If UVMDaten Then

            ' The UVM grid uses different positions from the ZV grid for the same fields.
            Globals.DivFnkt.Erstellungsdatum = Me.DokList.Columns(5).Text

            Globals.DivFnkt.Belegart = "UVM"
            Globals.DivFnkt.UVMZVDokumenttyp = Me.DokList.Columns(0).Text
            Globals.DivFnkt.Auftragnr = Me.DokList.Columns(4).Text
            Globals.DivFnkt.printcolddocHost(Me.DokList.Columns(1).Text, Me.ParentForm, Me.DokList.Columns(1).Text, Me.DokList.Columns(2).Text, Me.DokList.Columns(2).Text, Me.DokList.Columns(0).Text, True)

            'Spalte Nr 8 dokumentBD3 beinhaltet die datei für den Ausdruck.
            Me.Cursor = Cursors.Default


        Else
            Globals.DivFnkt.printcolddoc(Me.DokList.Columns("dokumentid").Text, Me.ParentForm, Me.DokList.Columns("dokumentid").Text, True)
        End If

    End Sub

    ''' <summary>
    ''' Reuses the same handler as the double-click on DokList.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        'Doppelclick ausnutzen
        Me.MenuItem4_Click(sender, e)
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        ' The three status items differ only in the status text they pass. FrmIndexMutation is
        ' created only to call Update_Status for the current DokList and COLD IDs and is disposed
        ' without ever being shown.
        Dim cf As FrmIndexMutation = New FrmIndexMutation
        cf.Update_Status(Me.DokList.Columns("dokumentid").Text, Me.ColdListDokumente.Columns("colddokumentid").Text, 0, "Ungültig")
        cf.Dispose()
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim cf As FrmIndexMutation = New FrmIndexMutation
        cf.Update_Status(Me.DokList.Columns("dokumentid").Text, Me.ColdListDokumente.Columns("colddokumentid").Text, 0, "Alt")
        cf.Dispose()
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Dim cf As FrmIndexMutation = New FrmIndexMutation
        cf.Update_Status(Me.DokList.Columns("dokumentid").Text, Me.ColdListDokumente.Columns("colddokumentid").Text, 0, "Aktuell")
        cf.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the current row of the replaced-documents list rather than DokList.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        'Dokumentenansicht im ErsetztePopup
        Globals.DivFnkt.ShowDoc(Me.ErsetzteDokumenteList.Columns("dokumentid").Text, Me.ParentForm)
        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
