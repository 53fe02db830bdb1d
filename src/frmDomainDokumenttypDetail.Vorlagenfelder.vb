' Maintains the template fields (Vorlagenfeld) of a document type and their labels, and enables or
' checks the form's option controls to match the chosen document mode. Template fields are added
' by stored procedure, either one per rule picked in frmDomainVorlagenfeldregel or all standard
' fields at once, and each path ends by calling update_vorlagenfelder. Moving to a row in
' vorlagenfeldlist first writes any pending label edits in DataSet3 through SqlDataAdapter3, then
' reloads the labels for the newly selected field, creating a German label when none exists. The
' option checkboxes all route through SetFields, which picks one setup routine from the
' combination of checked boxes and does nothing while On_Load is True.
Imports System.Data.SqlClient
Imports ElneVex.edokadb
Imports ElneVex.EDOKA

Partial Public Class frmDomainDokumenttypDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one template field for the current document type by running sp_vorlagenfeld_insert with
    ''' DokumentTypkey, the given rule number, MitarbeiterNr and MandantNr. btnVorlagenfeld_Click_1
    ''' calls it once per rule selected in the dialog. A failure is wrapped in a new Exception that
    ''' keeps the original as its inner exception. Whether the call succeeds or fails, the
    ''' connection is closed and the field list is refreshed.
    ''' </summary>
    Private Sub Insert_Vorlagenfeld(ByVal vorlagenfeldregelnr As Integer)

        Dim returnValue As Integer
        Dim scmCommand As New SqlCommand()

        ' The command borrows the shared connection held by conn, so it must be closed again in
        ' Finally and not left open for other callers of conn.
        scmCommand.Connection = conn.scoDBConnection
        scmCommand.Connection.Open()
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.CommandText = "dbo.[sp_vorlagenfeld_insert]"

        ' Only the name, type, direction and value matter for a direct stored procedure call;
        ' source column and DataRowVersion are only used when a DataAdapter fills parameters from
        ' rows.
        scmCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", _
                    SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), _
                    CType(0, Byte), "", DataRowVersion.Proposed, DokumentTypkey))

        scmCommand.Parameters.Add(New SqlParameter("@vorlagenfeldregelnr", _
                    SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), _
                    CType(0, Byte), "", DataRowVersion.Proposed, vorlagenfeldregelnr))

        scmCommand.Parameters.Add(New SqlParameter("@mitarbeiternr", _
           SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), _
           CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))

        scmCommand.Parameters.Add(New SqlParameter("@mandantnr", _
            SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), _
            CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))

        ' The procedure writes its error code into this parameter's Value; returnValue is an
        ' Integer passed by value, so it only supplies the starting value and is not changed by
        ' the call.
        scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", _
           SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), _
           CType(0, Byte), "", DataRowVersion.Proposed, returnValue))
        Try

            scmCommand.ExecuteNonQuery()

        Catch Excep As Exception
            Throw New Exception( _
           "sp_vorlagenfeld_standard_insert:Error occured." & Excep.Message, _
           Excep)
        Finally
            scmCommand.Connection.Close()
            scmCommand.Dispose()
            ' Refreshing inside Finally keeps the on-screen list in step with the database even
            ' when the insert throws.
            update_vorlagenfelder()
        End Try
    End Sub
    ''' <summary>
    ''' Removes the document type's link to a structure node for whichever of the three structure
    ''' radio buttons is checked. Each checked button is handled in its own If, not as an ElseIf.
    ''' </summary>
    Private Sub MnuDokZuordnungauheben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokZuordnungauheben.Click
        'Zuordnung auflösen.
        If RBKundendossier.Checked Then
            ' Searchnode is given the current text before it is reset, so the lookup uses the node
            ' that is still linked.
            DivFnkt.Searchnode(TVStruktur, TxtDokumentartKundendossier.Text, 2)            'Selektierten Node suchen.
            ' The integer 0 is turned into the text "0" by implicit conversion; "0" stands for no
            ' link.
            TxtDokumentartKundendossier.Text = 0  'Zuordnung auflösen.

        End If
        If RBHost.Checked Then
            DivFnkt.Searchnode(TVStruktur, TxtDokumentartHost.Text, 2)
            TxtDokumentartHost.Text = 0
        End If

        If RBGesamt.Checked Then
            DivFnkt.Searchnode(TVStruktur, TxtDokumentartGesamt.Text, 2)
            TxtDokumentartGesamt.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Copies the "beschreibung" of the office template whose first column equals the combo box's
    ''' SelectedValue into TxTBeschreibung. The whole table is scanned, so if several rows match,
    ''' the last one wins. Any exception during the scan is swallowed, which leaves the text box as
    ''' it was at that moment.
    ''' </summary>
    Private Sub BeschrausOV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeschrausOV.Click
        Try
            Dim i As Long
            For i = 0 To tofficevorlage.Rows.Count - 1
                If tofficevorlage.Rows(i).Item(0) = cbOfficeVorlage.SelectedValue Then
                    TxTBeschreibung.Text = tofficevorlage.Rows(i).Item("beschreibung")
                End If
            Next
        Catch
        End Try


    End Sub
    ''' <summary>
    ''' Reloads the label grid for the selected template field. Pending edits in DataSet3 are
    ''' written first, because Clear would discard them once the selection has moved. If
    ''' userinterface is True for the current field row, the adapter is filtered to that field and
    ''' refilled. Otherwise the grid stays bound to the now empty data set and shows no rows. Both
    ''' vorlagenfeldlist_MouseUp and vorlagenfeldlist_RowColChange call this and show any exception
    ''' in a message box.
    ''' </summary>
    Private Sub vorlagenfeldbezeichnunglist_update()
        Dim ex As Exception

        If DataSet3.HasChanges Then
            Try
                SqlDataAdapter3.Update(DataSet3)

            Catch
                ' On a failed Update the rethrow skips the Clear below, so the unsaved rows stay
                ' in DataSet3 for another try.
                Throw
            End Try
        End If
        DataSet3.Clear()

        Try
            ' IsDBNull is tested first, and AndAlso stops there, so a DBNull value is never
            ' compared with True.
            If Not IsDBNull(vorlagenfeldlist.Columns("userinterface").Value) AndAlso vorlagenfeldlist.Columns("userinterface").Value = True Then
                ' Column 0 of the field grid supplies the @vorlagenfeld filter, and insert_german
                ' later depends on this value still being set when it refills.
                SqlDataAdapter3.SelectCommand.Parameters("@vorlagenfeld").Value = vorlagenfeldlist.Columns.Item(0).Value
                SqlDataAdapter3.Fill(DataSet3)

                ' A field shown in the user interface must have at least one label, so a German
                ' one is created when the fill returns no rows.
                If DataSet3.Tables(0).Rows.Count < 1 Then
                    insert_german()
                End If
                ' Setting the source to Nothing first makes the grid drop its old binding. After
                ' insert_german the table is a new object, because that method clears the tables
                ' collection before refilling.
                vorlagenfeldbezeichnunglist.DataSource = Nothing
                vorlagenfeldbezeichnunglist.DataSource = DataSet3.Tables(0)
                vorlagenfeldbezeichnunglist.DataMember = DataSet3.Tables(0).TableName


                ' Captions and widths can only be set once binding has created the grid's columns.
                SpaltenTitel_Aktualisieren2()

            Else
                'nur für dieses feld anzeigen.
            End If
        Catch ex
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Creates a German label (iSprache = 1) for the selected template field and reloads DataSet3.
    ''' It gets a key for "vorlagenfeldbezeichnung" from clsMyKey_Tabelle, fills in the creation and
    ''' change stamps with Now and MitarbeiterNr, and inserts the row while conn is open. The
    ''' connection is closed and both helper objects are disposed in Finally, even when the insert
    ''' fails.
    ''' </summary>
    Private Sub insert_german()
        Dim ma_vert As New clsVorlagenfeldbezeichnung

        Dim dbkey As New clsMyKey_Tabelle
        dbkey.cpMainConnectionProvider = conn
        ' The key is fetched before conn is opened for the insert, so the key lookup runs on its
        ' own.
        Dim keyvalue As Int64 = dbkey.get_dbkey("vorlagenfeldbezeichnung")


        ma_vert.cpMainConnectionProvider = conn
        ma_vert.iVorlagenfeldbezeichnungnr = keyvalue
        ' Column 0 of the selected field row is the same value vorlagenfeldbezeichnunglist_update
        ' used as the @vorlagenfeld filter. CInt throws if that cell is DBNull.
        ma_vert.iVorlagenfeld = CInt(vorlagenfeldlist.Columns(0).Value)
        ma_vert.daErstellt_am = Now
        ma_vert.daMutiert_am = Now
        ma_vert.iMutierer = MitarbeiterNr
        ma_vert.iSprache = 1 'deutsch

        Try
            conn.OpenConnection()
            ma_vert.Insert()
        Finally
            conn.CloseConnection(True)
            ma_vert.Dispose()
            dbkey.Dispose()
        End Try


        ' Clearing the tables collection, not just its rows, makes Fill create a fresh table with
        ' the select's schema. The adapter's @vorlagenfeld parameter still holds the caller's
        ' value, so the refill returns the row just inserted.
        DataSet3.Tables.Clear()
        SqlDataAdapter3.Fill(DataSet3)
    End Sub
    ''' <summary>
    ''' Applies column metadata to the label grid: one Tabellenspalte object is reused, with the
    ''' table set once and Feld set to each column's DataField. A column whose looked-up name is
    ''' empty is hidden with width 0. Any other column gets its caption and ColWith width. Locked is
    ''' only ever set to True here and is never cleared.
    ''' </summary>
    Public Sub SpaltenTitel_Aktualisieren2()
        Dim mst As New MySpaltenTitel
        Dim tspalte As New Tabellenspalte
        Dim i As Int32
        Dim dt As New DataTable
        Dim spaltenname As String
        tspalte.Tabelle = "vorlagenfeldbezeichnung"
        For i = 0 To vorlagenfeldbezeichnunglist.Columns.Count - 1
            spaltenname = vorlagenfeldbezeichnunglist.Columns.Item(i).DataField
            tspalte.Feld = spaltenname
            tspalte.getspalte()
            vorlagenfeldbezeichnunglist.Columns(i).Caption = tspalte.spaltenname
            If vorlagenfeldbezeichnunglist.Columns(i).Caption = "" Then
                vorlagenfeldbezeichnunglist.Splits.Item(0).DisplayColumns(i).Width = 0
            Else
                'standardbreite gem. db zuweisen.
                vorlagenfeldbezeichnunglist.Splits.Item(0).DisplayColumns(i).Width = tspalte.ColWith
            End If
            If tspalte.locked = True Then
                vorlagenfeldbezeichnunglist.Splits.Item(0).DisplayColumns(i).Locked = True
            End If


        Next
    End Sub

    ''' <summary>
    ''' After each cell edit in the label grid, stamps the current row's mutiert_am and mutierer
    ''' columns, found by DataField name, so that column order does not matter. When the key in
    ''' column 0 is still DBNull, the row is new, so it gets a key for "vorlagenfeldbezeichnung" and
    ''' the MandantNr. Later edits of the same row keep that key. Any exception here is ignored.
    ''' </summary>
    Private Sub vorlagenfeldbezeichnunglist_aftercellupdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles vorlagenfeldbezeichnunglist.AfterColUpdate

        Try
            Dim spalte As Int32
            For spalte = 0 To vorlagenfeldbezeichnunglist.Columns.Count - 1
                'Systemfelder aktuallisieren.
                If vorlagenfeldbezeichnunglist.Columns(spalte).DataField = "mutiert_am" Then
                    vorlagenfeldbezeichnunglist.Columns(spalte).Value = Now
                End If
                If vorlagenfeldbezeichnunglist.Columns(spalte).DataField = "mutierer" Then
                    vorlagenfeldbezeichnunglist.Columns(spalte).Value = MitarbeiterNr
                End If
            Next

            'Keynummern zuweisen.
            'Zuerst überprüfen, ob bereits vorhanden.

            If vorlagenfeldbezeichnunglist.Columns(0).Value Is DBNull.Value Then
                Dim dbkey As New clsMyKey_Tabelle
                dbkey.cpMainConnectionProvider = conn
                Dim keyvalue As Int64 = dbkey.get_dbkey("vorlagenfeldbezeichnung")
                vorlagenfeldbezeichnunglist.Columns(0).Value = keyvalue



                'Keynummer hier zuweisen
                For spalte = 0 To vorlagenfeldbezeichnunglist.Columns.Count - 1
                    'Systemfelder aktuallisieren.
                    If vorlagenfeldbezeichnunglist.Columns(spalte).DataField = "mandantnr" Then
                        vorlagenfeldbezeichnunglist.Columns(spalte).Value = MandantNr
                    End If
                Next

                dbkey.Dispose()
            End If
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Writes all pending label changes through SqlDataAdapter3 without a Try, so a failure goes to
    ''' the form's unhandled exception handling.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SqlDataAdapter3.Update(DataSet3)
    End Sub
    Private Sub vorlagenfeldlist_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vorlagenfeldlist.MouseUp
        Try
            vorlagenfeldbezeichnunglist_update()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saving is left to save_vorlagenfeldlist, which btnVorlagenfeld_Click_1 also calls after
    ''' inserting fields.
    ''' </summary>
    Private Sub btnsavevorlagenfeldlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsavevorlagenfeldlist.Click
        save_vorlagenfeldlist()
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, runs sp_vorlagenfeld_standards_insert for the current document
    ''' type, employee and client. It follows the same open, execute, wrap and close pattern as
    ''' Insert_Vorlagenfeld, and refreshes the list even when the procedure fails.
    ''' </summary>
    Private Sub BtnStandard_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStandard.Click
        Dim ret As MsgBoxResult = MsgBox("Alle Standardfelder generieren?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
        ' Only the Yes and No buttons exist, so any answer other than No goes on.
        If ret = MsgBoxResult.No Then Exit Sub



        Dim returnValue As Integer
        Dim scmCommand As New SqlCommand()

        scmCommand.Connection = conn.scoDBConnection
        scmCommand.Connection.Open()
        scmCommand.CommandType = CommandType.StoredProcedure
        scmCommand.CommandText = "dbo.[sp_vorlagenfeld_standards_insert]"

        scmCommand.Parameters.Add(New SqlParameter("@dokumenttypnr", _
                    SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), _
                    CType(0, Byte), "", DataRowVersion.Proposed, DokumentTypkey))

        scmCommand.Parameters.Add(New SqlParameter("@mitarbeiternr", _
                    SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), _
                    CType(0, Byte), "", DataRowVersion.Proposed, MitarbeiterNr))

        scmCommand.Parameters.Add(New SqlParameter("@mandantnr", _
            SqlDbType.Int, 4, ParameterDirection.Input, True, CType(10, Byte), _
            CType(0, Byte), "", DataRowVersion.Proposed, MandantNr))

        scmCommand.Parameters.Add(New SqlParameter("@iErrorCode", _
           SqlDbType.Int, 4, ParameterDirection.Output, True, CType(10, Byte), _
           CType(0, Byte), "", DataRowVersion.Proposed, returnValue))
        Try

            scmCommand.ExecuteNonQuery()

        Catch Excep As Exception
            Throw New Exception( _
           "sp_vorlagenfeld_standard_insert:Error occured." & Excep.Message, _
           Excep)
        Finally
            scmCommand.Connection.Close()
            scmCommand.Dispose()
            update_vorlagenfelder()
        End Try
    End Sub




    ''' <summary>
    ''' Opens the rule picker as a modal selection dialog, inserts one template field per returned
    ''' key, and saves the field list. Then it moves the grid's bookmark to the row with the largest
    ''' key in column 0. If nothing is picked, the loop runs zero times and only the save and the
    ''' reselection happen.
    ''' </summary>
    Private Sub btnVorlagenfeld_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVorlagenfeld.Click
        Dim i As Long
        Dim keyvalue As Long
        Dim maxvalue As Long
        Dim dssubserv As New frmDomainVorlagenfeldregel

        dssubserv.ToSelect = True
        dssubserv.Eintragnr = 0
        dssubserv.TransferKey = 0
        dssubserv.ShowDialog()
        'Übergabe aller ausgewählter Einträge
        For i = 1 To dssubserv.cTransferkey.Count
            Insert_Vorlagenfeld(dssubserv.cTransferkey(i))
        Next
        dssubserv.Dispose()
        save_vorlagenfeldlist()
        maxvalue = 0
        ' Finds the highest key, which puts the newest field in view. Example: keys 5, 12, 9 move
        ' the bookmark to row 0 (5 > 0), then to row 1 (12 > 5), and leave it there (9 < 12).
        ' Starting maxvalue at 0 means that keys of 0 or less are never selected.
        For i = 0 To vorlagenfeldlist.Splits(0).Rows.Count - 1


            ' CellText returns text, which is converted to Long for the comparison.
            keyvalue = vorlagenfeldlist.Columns(0).CellText(i)
            If keyvalue > maxvalue Then
                vorlagenfeldlist.Bookmark = i
                maxvalue = keyvalue
            End If
        Next

    End Sub

    Private Sub vorlagenfeldlist_RowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles vorlagenfeldlist.RowColChange

        Try
            vorlagenfeldbezeichnunglist_update()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the structure and mode controls after the AMS box is clicked, except when AMS is
    ''' checked without "Dokument wird erstellt", in which case nothing changes. Otherwise it clears
    ''' and disables the host document type, forces the Kundendossier structure, and hides RBHost
    ''' before Handle_StrukturRadiobuttons runs. cWirdImportiert is enabled in both branches below;
    ''' cHostDokument is enabled only when no document is being created.
    ''' </summary>
    Private Sub camsdokument_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cAMSDokument.Click
        If cAMSDokument.Checked = True And cDokumentwirderstellt.Checked = False Then
            Exit Sub
        End If
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        GroupBox3.Enabled = True


        txthostdokumenttyp.Enabled = False
        txthostdokumenttyp.Text = ""
        RBKundendossier.Checked = True
        RBHost.Checked = False
        RBHost.Visible = False
        Handle_StrukturRadiobuttons(sender, e)


        If cDokumentwirderstellt.Checked Then
            cWirdImportiert.Enabled = True
            cHostDokument.Enabled = False
        Else
            cWirdImportiert.Enabled = True
            cHostDokument.Enabled = True
        End If

        cDokumentwirderstellt.Enabled = True
        CDokumentwirdretourniert.Enabled = True
        mcbbedingteretournierung.Enabled = True

    End Sub
    ''' <summary>
    ''' Only acts when the host box ends up unchecked: it re-enables the mode checkboxes, group
    ''' boxes, status controls and tab pages 1 and 2, returns the structure to Kundendossier, and
    ''' then runs SetFields. A checked host box is handled by SetFields through fields_hostdokument.
    ''' </summary>
    Private Sub chostdokument_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cHostDokument.Click
        If cHostDokument.Checked = False Then

            txthostdokumenttyp.Text = ""
            txthostdokumenttyp.Enabled = False

            cDokumentwirderstellt.Enabled = True
            cWirdImportiert.Enabled = True
            cAMSDokument.Enabled = True
            CDokumentwirdretourniert.Enabled = True
            mcbbedingteretournierung.Enabled = True


            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            GroupBox3.Enabled = True

            txthostdokumenttyp.Enabled = False
            txthostdokumenttyp.Text = ""
            RBKundendossier.Checked = True
            RBHost.Checked = False
            RBHost.Visible = False
            Handle_StrukturRadiobuttons(sender, e)
            cWirdImportiert.Enabled = True
            cAMSDokument.Enabled = True
            cDokumentwirderstellt.Enabled = True
            rbDokStatusStandard.Enabled = True
            cbStatustyp.Enabled = True

            TabControl1.TabPages(1).Enabled = True
            TabControl1.TabPages(2).Enabled = True

            SetFields(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Central dispatcher run on CheckedChanged of the seven mode checkboxes. The cases are tested
    ''' in order. Host wins outright. If none of the five main boxes is checked, init_fields
    ''' disables everything. Otherwise cbAufbewahrungphysisch follows "wird erstellt", and then the
    ''' first matching combination below picks its setup routine. Example: erstellt and retourniert
    ''' checked, AMS unchecked runs the retournierung setup. Control then falls into the next If,
    ''' where the bedingt test and, failing that, the importiert test are still evaluated, so a
    ''' checked cWirdImportiert also runs fields_Dokumentwirdimportiert.
    ''' </summary>
    Private Sub SetFields(ByVal sender As Object, ByVal e As System.EventArgs) Handles cHostDokument.CheckedChanged, cAMSDokument.CheckedChanged, cWirdImportiert.CheckedChanged, cDokumentwirderstellt.CheckedChanged, CDokumentwirdretourniert.CheckedChanged, cbedingtretournierbar.CheckedChanged, celdokimport.CheckedChanged
        ' Skipped while the form loads, so setting the saved checkbox values does not overwrite
        ' the loaded field states.
        If On_Load = True Then Exit Sub
        If cHostDokument.Checked Then
            fields_hostdokument(sender, e)
        Else
            If cDokumentwirderstellt.Checked = False And cWirdImportiert.Checked = False And CDokumentwirdretourniert.Checked = False And cAMSDokument.Checked = False And cbedingtretournierbar.Checked = False Then
                init_fields()
            Else
                If cDokumentwirderstellt.Checked Then
                    cbAufbewahrungphysisch.Enabled = True
                Else
                    cbAufbewahrungphysisch.Enabled = False
                End If
                ' cbedingtretournierbar and cWirdImportiert are not in this test beyond importiert
                ' being unchecked, so a checked bedingt box still takes the plain creation path.
                If cDokumentwirderstellt.Checked = True And cWirdImportiert.Checked = False And CDokumentwirdretourniert.Checked = False And cAMSDokument.Checked = False Then
                    Fields_Dokumentwirderstellt()
                    cZuVercolden_CheckedChanged(sender, e)

                    cZuRetournieren_CheckedChanged(sender, e)
                    celdokimport_CheckedChanged(sender, e)

                Else
                    If cAMSDokument.Checked = True And cDokumentwirderstellt.Checked = False Then
                        Fields_Dokumentwirderstellt_Ams()
                        cZuVercolden_CheckedChanged(sender, e)

                        cZuRetournieren_CheckedChanged(sender, e)
                    Else
                        If cDokumentwirderstellt.Checked = True And cAMSDokument.Checked = True And CDokumentwirdretourniert.Checked = False Then
                            Fields_Dokumentwirderstellt_Ams()
                            cZuVercolden_CheckedChanged(sender, e)

                            cZuRetournieren_CheckedChanged(sender, e)
                        Else
                            'Retournierung eingangsdokument
                            If cDokumentwirderstellt.Checked = True And CDokumentwirdretourniert.Checked = True Then
                                fields_Dokumentwirderstellt_retournierung()
                                cZuVercolden_CheckedChanged(sender, e)

                                cZuRetournieren_CheckedChanged(sender, e)
                            End If
                            If CDokumentwirdretourniert.Checked = True And cDokumentwirderstellt.Checked = False Then
                                fields_Dokumentwirdretourniert()
                            Else

                                ' Conditionally returnable stands on its own: every other mode box
                                ' is cleared and confidentiality and function assignment are
                                ' turned off and locked.
                                If cbedingtretournierbar.Checked = True Then

                                    ' Each assignment that actually changes a box raises its
                                    ' CheckedChanged and re-enters SetFields before the next line
                                    ' runs. Those nested passes may run other setup routines
                                    ' before this branch carries on.
                                    cDokumentwirderstellt.Checked = False
                                    cWirdImportiert.Checked = False
                                    CDokumentwirdretourniert.Checked = False
                                    cAMSDokument.Checked = False
                                    cHostDokument.Checked = False
                                    mcbbedingteretournierung.Enabled = False
                                    cbtagebedr.Enabled = True

                                    fields_Dokumentwirdretourniert()
                                    cVertraulich.Checked = False
                                    cVertraulich.Enabled = False

                                    cFunktion_zuweisen.Checked = False
                                    cFunktion_zuweisen.Enabled = False
                                    rbEtikette.Enabled = False
                                Else
                                    If cWirdImportiert.Checked Then
                                        fields_Dokumentwirdimportiert()
                                        cZuVercolden_CheckedChanged(sender, e)

                                        cZuRetournieren_CheckedChanged(sender, e)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            End If


        End If

    End Sub
    ''' <summary>
    ''' Disables the document options and clears the signature, mutation, dispatch and replacement
    ''' flags for the state where no mode box is checked. Enabling is left to the setup routine of
    ''' whichever mode is chosen later.
    ''' </summary>
    Private Sub init_fields()
        cbVertrag.Enabled = False
        cStatusMutation.Enabled = False
        cNichtgeloescht.Enabled = False
        cUnterschriftlinks.Enabled = False
        cUnterschriftrechts.Enabled = False
        cVertraulich.Enabled = False
        cEmailVersand.Enabled = False
        cFunktion_zuweisen.Enabled = False

        cUnterschriftlinks.Checked = False
        cUnterschriftrechts.Checked = False
        cStatusMutation.Checked = False

        cbBearbeitungszeit.Enabled = False
        cbMonierung.Enabled = False
        cbAbschluss.Enabled = False
        cbInEdokaDB.Enabled = False

        cbAufbewahrungelektronisch.Enabled = False
        cbAufbewahrungphysisch.Enabled = False

        cZuVercolden.Enabled = False
        cZuRetournieren.Enabled = False
        cEingangErsetztAusgang.Enabled = False

        cbDokartAusgang.Enabled = False
        cbDokartEingang.Enabled = False
        cbArchiv.Enabled = False
        If Not cidvnative.Checked Then
            cidvnative.Checked = False
        End If

        cZuVercolden.Enabled = False

        cbDokartAusgang.Enabled = False
        cbColdFolder.Enabled = False

        cbobnr.Enabled = False

        cUnterschriftlinks.Checked = False
        cUnterschriftrechts.Checked = False

        cZuVercolden.Checked = False
        CDokumentersetzen.Checked = False
        cEmailVersand.Checked = False
        cFunktion_zuweisen.Checked = False

        cEingangErsetztAusgang.Checked = False

        cbtagebedr.Enabled = False
        cintern.Checked = False

    End Sub
    ''' <summary>
    ''' Enables every option that applies to a document the system creates. Defaults are written
    ''' only when neu is True, so an existing document type keeps the values loaded for it. The
    ''' SelectedIndex = 1 lines need each of those combo boxes to hold at least two items, or they
    ''' throw.
    ''' </summary>
    Private Sub Fields_Dokumentwirderstellt()
        cbVertrag.Enabled = True
        cStatusMutation.Enabled = True
        cNichtgeloescht.Enabled = True
        cUnterschriftlinks.Enabled = True
        cUnterschriftrechts.Enabled = True
        CDokumentersetzen.Enabled = True
        cVertraulich.Enabled = True
        cEmailVersand.Enabled = True
        cFunktion_zuweisen.Enabled = True

        cbBearbeitungszeit.Enabled = True
        cbMonierung.Enabled = True
        cbAbschluss.Enabled = True
        cbInEdokaDB.Enabled = True

        cbAufbewahrungelektronisch.Enabled = True
        cbAufbewahrungphysisch.Enabled = True

        cbMonierung.Enabled = True
        cidvnative.Enabled = True
        rbEtikette.Enabled = False

        If neu = True Then
            cUnterschriftlinks.Checked = True
            cUnterschriftrechts.Checked = True
            cStatusMutation.Checked = True
            cidvnative.Checked = False
            cbDokartAusgang.SelectedIndex = 1
            cbDokartEingang.SelectedIndex = 1
            cbColdFolder.SelectedIndex = 1
            cbArchiv.SelectedIndex = 1
            cbobnr.SelectedIndex = 1

            cUnterschriftlinks.Checked = True
            cUnterschriftrechts.Checked = True

            cZuVercolden.Checked = False
            cZuRetournieren.Checked = False
            cEmailVersand.Checked = False
            cFunktion_zuweisen.Checked = False

            cZuVercolden.Enabled = True

            cEingangErsetztAusgang.Enabled = False

            cbArchiv.Enabled = False
            cbDokartAusgang.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Puts the form into the plain AMS state. It disables and clears the creation-only options,
    ''' forces status type 1, selects Kundendossier, and disables importing, host and creation
    ''' together with the template field panel and tab page 2.
    ''' </summary>
    Private Sub Fields_AMSDokument(ByVal sender As Object, ByVal e As System.EventArgs)

        cbVertrag.Enabled = True
        cStatusMutation.Enabled = True
        cNichtgeloescht.Enabled = True
        cUnterschriftlinks.Enabled = False
        cUnterschriftrechts.Enabled = False
        CDokumentersetzen.Enabled = False
        cVertraulich.Enabled = True
        cEmailVersand.Enabled = False
        cFunktion_zuweisen.Enabled = False

        cUnterschriftlinks.CheckState = CheckState.Unchecked
        cUnterschriftrechts.CheckState = CheckState.Unchecked
        CDokumentersetzen.CheckState = CheckState.Unchecked
        cEmailVersand.CheckState = CheckState.Unchecked
        cFunktion_zuweisen.CheckState = CheckState.Unchecked


        cbBearbeitungszeit.Enabled = False
        cbBearbeitungszeit.Text = ""
        cbMonierung.Enabled = False
        cbMonierung.Text = ""
        cbAbschluss.Enabled = False
        cbAbschluss.Text = ""
        cbInEdokaDB.Enabled = False
        cbInEdokaDB.Text = ""

        cbAufbewahrungelektronisch.Enabled = True
        cbAufbewahrungphysisch.Enabled = True

        cZuVercolden.CheckState = CheckState.Unchecked
        cZuVercolden.Enabled = False
        cZuRetournieren.CheckState = CheckState.Unchecked
        cZuRetournieren.Enabled = False
        cEingangErsetztAusgang.CheckState = CheckState.Unchecked
        cEingangErsetztAusgang.Enabled = False

        cbDokartAusgang.Enabled = False
        cbDokartAusgang.Text = ""
        cbDokartEingang.Enabled = False
        cbDokartEingang.Text = ""
        cbArchiv.Enabled = False
        cbArchiv.Text = ""
        cidvnative.CheckState = CheckState.Unchecked
        cidvnative.Enabled = False
        rbEtikette.Enabled = False
        cbStatustyp.SelectedValue = 1  '1=normal.
        ' The handler is called directly so that its dependent setup runs even when the value was
        ' already 1 and no change event fires.
        cbStatustyp_SelectedIndexChanged(sender, e)
        RBKundendossier.Checked = True
        RBKundendossier.Visible = True
        Handle_StrukturRadiobuttons(sender, e)


        ' Changing these boxes raises their CheckedChanged events, which re-enter SetFields.
        cWirdImportiert.Checked = False
        cWirdImportiert.Enabled = False
        cHostDokument.Checked = False
        cHostDokument.Enabled = False
        txthostdokumenttyp.Enabled = False
        txthostdokumenttyp.Text = ""
        cDokumentwirderstellt.Enabled = False
        cDokumentwirderstellt.Checked = False

        pnlVorlagenfeld.Enabled = False
        TabControl1.TabPages(2).Enabled = False
        CDokumentwirdretourniert.Enabled = False

    End Sub
    ''' <summary>
    ''' Same enabling and new-type defaults as Fields_Dokumentwirderstellt, for a created document
    ''' that is also an AMS document. The difference is that cidvnative is switched off and disabled
    ''' at the end, whether the type is new or not.
    ''' </summary>
    Private Sub Fields_Dokumentwirderstellt_Ams()
        cbVertrag.Enabled = True
        cStatusMutation.Enabled = True
        cNichtgeloescht.Enabled = True
        cUnterschriftlinks.Enabled = True
        cUnterschriftrechts.Enabled = True
        CDokumentersetzen.Enabled = True
        cVertraulich.Enabled = True
        cEmailVersand.Enabled = True
        cFunktion_zuweisen.Enabled = True

        cbBearbeitungszeit.Enabled = True
        cbMonierung.Enabled = True
        cbAbschluss.Enabled = True
        cbInEdokaDB.Enabled = True
        rbEtikette.Enabled = False


        cbAufbewahrungelektronisch.Enabled = True
        cbAufbewahrungphysisch.Enabled = True

        If neu = True Then
            cUnterschriftlinks.Checked = True
            cUnterschriftrechts.Checked = True
            cStatusMutation.Checked = True
            cidvnative.Checked = False
            cbDokartAusgang.SelectedIndex = 1
            cbDokartEingang.SelectedIndex = 1
            cbColdFolder.SelectedIndex = 1
            cbobnr.SelectedIndex = 1
            cbArchiv.SelectedIndex = 1

            cUnterschriftlinks.Checked = True
            cUnterschriftrechts.Checked = True

            cZuVercolden.Checked = False
            cZuRetournieren.Checked = False
            cEmailVersand.Checked = False
            cFunktion_zuweisen.Checked = False

            cZuVercolden.Enabled = True

            cEingangErsetztAusgang.Enabled = False

            cbArchiv.Enabled = False
            cbDokartAusgang.Enabled = False
        End If

        cidvnative.CheckState = CheckState.Unchecked
        cidvnative.Enabled = False

    End Sub
    ''' <summary>
    ''' Setup for a created document that is also returned. Unlike the other creation setups it
    ''' enables rbEtikette. For a new type, dispatch (cZuVercolden) and return (cZuRetournieren)
    ''' start out enabled and checked. cidvnative is always left unchecked and disabled.
    ''' </summary>
    Private Sub fields_Dokumentwirderstellt_retournierung()

        cbVertrag.Enabled = True
        cStatusMutation.Enabled = True
        cNichtgeloescht.Enabled = True
        cUnterschriftlinks.Enabled = True
        cUnterschriftrechts.Enabled = True
        CDokumentersetzen.Enabled = True
        cVertraulich.Enabled = True
        cEmailVersand.Enabled = True
        cFunktion_zuweisen.Enabled = True

        cbBearbeitungszeit.Enabled = True
        cbMonierung.Enabled = True
        cbAbschluss.Enabled = True
        cbInEdokaDB.Enabled = True

        cbAufbewahrungelektronisch.Enabled = True
        cbAufbewahrungphysisch.Enabled = True
        rbEtikette.Enabled = True

        If neu = True Then

            cUnterschriftlinks.Checked = True
            cUnterschriftrechts.Checked = True
            cStatusMutation.Checked = True
            cidvnative.Checked = False
            cbDokartAusgang.SelectedIndex = 1
            cbDokartEingang.SelectedIndex = 1
            cbColdFolder.SelectedIndex = 1
            cbArchiv.SelectedIndex = 1

            cUnterschriftlinks.Checked = True
            cUnterschriftrechts.Checked = True

            cZuVercolden.Checked = False
            cZuRetournieren.Checked = False
            cEmailVersand.Checked = False
            cFunktion_zuweisen.Checked = False

            ' Both flags are first cleared with the other defaults and then set, so a new type in
            ' this mode always ends with both checked.
            cZuVercolden.Enabled = True
            cZuVercolden.Checked = True
            cZuRetournieren.Enabled = True
            cZuRetournieren.Checked = True

            cEingangErsetztAusgang.Enabled = False

            cbArchiv.Enabled = False
            cbDokartAusgang.Enabled = False
        End If
        cidvnative.Enabled = False
        cidvnative.Checked = False

    End Sub

End Class
