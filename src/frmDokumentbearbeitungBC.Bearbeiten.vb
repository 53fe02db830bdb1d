' Saves the document being edited on this form and then hands it on for file editing or labelling.
' Dokument_Bearbeiten builds a clsDokument record from the form controls, the document type and
' its office template, and inserts or updates it on the shared connection. It then writes COLD
' index values through Cold_Index_Bearbeiten and saves dependent data. Finally it passes the
' document values to w, optionally after the frmDokumentwerte dialog. The record must exist before
' AVQ references, status and index values are written, and Me.DokumentID must be set before the
' index calls, because those helpers read it rather than taking the ID as a parameter.
Imports System.Data.SqlTypes
Imports ElneVex.edokadb

Partial Public Class frmDokumentbearbeitungBC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' neu only decides which audit and retention fields are filled, while Me.CreateDocument
    ''' separately decides insert versus update and whether a file is created or fetched. Callers
    ''' can combine the two flags independently.
    ''' </summary>
    Private Sub Dokument_Bearbeiten(ByVal neu As Boolean)

        ' A completed document is not written again: only notes, assignments and info messages are
        ' saved, the status call with 2 is made and the form closes.
        If Dokument_Ist_Abgeschlossen Then
            Notizen_Sichern()
            Dokumentzuordnungen_Sichern()
            Dokumentinfomeldungen_Sichern()
            Globals.DivFnkt.Status_Dokumentbearbeitung(2, Me.DokumentID, False, "")
            Me.Close()

        Else
            w.txtPartner = Me.txtPartnerInhaber.Text
            w.txtDokumenttyp = Me.txtBezeichnung.Text

            w.ProgressBar.Info.Text = "Dokument erstellen"
            w.ProgressBar.Bar1a.Value = 10
            Me.Cursor = Cursors.WaitCursor

            ' The document type is loaded first because the template number, the retention periods
            ' and the return flag used below all come from it.
            Dim clskey As New clsMyKey_Tabelle
            Dim clsdoc As New clsDokument
            Dim clstype As New clsDokumenttyp
            Dim clsvorlage As New clsOffice_vorlage

            clstype.cpMainConnectionProvider = Globals.conn
            clstype.iDokumenttypnr = New SqlInt32(CInt(Me.Dokumenttypnr))
            clstype.SelectOne()


            clsvorlage.cpMainConnectionProvider = Globals.conn
            ' The template's iAnwendungnr later picks the file extension of the document name, so
            ' the template has to be loaded before the name is built.
            clsvorlage.iOffice_vorlagenr = New SqlInt32(clstype.iOffice_vorlagenr.Value)
            clsvorlage.SelectOne()

            clsdoc.cpMainConnectionProvider = Globals.conn
            ' On create, the new ID is set without SelectOne, so columns not assigned below keep
            ' the object's initial values. On edit, the stored row is loaded first, so any column
            ' not overwritten below keeps its saved value.
            If Me.CreateDocument Then
                clsdoc.sDokumentid = New SqlString(Me.NewDokumentID)
            Else
                clsdoc.sDokumentid = New SqlString(Me.EditDokumentid)
                clsdoc.SelectOne()
            End If
            clsdoc.iDokumenttypnr = New SqlInt32(CInt(Me.Dokumenttypnr))
            ' CInt on the partner number text throws when the text box is empty or not numeric,
            ' before anything is written.
            clsdoc.iNrpar00 = New SqlInt32(CInt(Me.txtPartnerInhaberNr.Text))
            clsdoc.bAktiv = New SqlBoolean(True)
            clsdoc.bAmsdokument = New SqlBoolean(False)
            clsdoc.bAuserstuebernahme = New SqlBoolean(False)
            clsdoc.bAusgangsarchiviert = New SqlBoolean(False)
            clsdoc.daArchivierungsdatum = New SqlDateTime(Me.DateTimePicker3.Value)
            'Termindatum
            If CType(Me.DateTimePicker2, C1.Win.C1Input.C1TextBox).Value Is DBNull.Value Then
                clsdoc.daTermin = New SqlDateTime(CDate("01.01.1900"))
            Else
                clsdoc.daTermin = New SqlDateTime(CDate(CType(Me.DateTimePicker2, C1.Win.C1Input.C1TextBox).Value))
            End If

            clsdoc.bBereit_zur_archivierung = New SqlBoolean(False)
            ' The ready-for-archiving flag is true only when the status combo text matches this
            ' German text exactly; any other status leaves it false.
            If mcbstatus.Text = "Bereit für Ausgangsarchivierung" Then
                clsdoc.bBereit_zur_archivierung = New SqlBoolean(True)
            End If
            clsdoc.bEingangsarchiviert = New SqlBoolean(False)
            clsdoc.bGesperrt = New SqlBoolean(Me.cGesperrt.Checked)
            If Me.cGesperrt.Checked Then clsdoc.daGesperrtam = New SqlDateTime(Now)
            clsdoc.bUnvollstaendig = New SqlBoolean(False)
            clsdoc.bZu_retournieren = New SqlBoolean(clstype.bZu_retournieren.Value)
            clsdoc.iColdstatus = New SqlInt32(0)
            clsdoc.iMutierertieam = New SqlInt32(CInt(mcbteam.SelectedValue))
            ' For a new document, creator and mutator get the same employee, team and time. The
            ' retention, post-completion editing, processing time and reminder periods are copied
            ' from the document type, so they are fixed at creation. On edit they stay as loaded.
            If neu Then
                clsdoc.iErsteller = New SqlInt32(CInt(Globals.MitarbeiterNr))
                clsdoc.iErstellerteam = New SqlInt32(CInt(mcbteam.SelectedValue))
                clsdoc.daErstelltam = New SqlDateTime(Now)
                clsdoc.iMutierer = New SqlInt32(CInt(Globals.MitarbeiterNr))
                clsdoc.iMutiererteam = New SqlInt32(CInt(mcbteam.SelectedValue))
                clsdoc.daMutiertam = New SqlDateTime(Now)


                If Globals.bckdokument Then
                    clsdoc.iBck = New SqlInt32(1)
                Else
                    clsdoc.iBck = New SqlInt32(1)
                End If

                ' iBck ends as 1 from either branch above and is switched to 0 only when an import
                ' file is used.
                If Me.Use_Importfile Then
                    clsdoc.iBck = New SqlInt32(0)
                End If

                clsdoc.iAufbewahrung_elektronisch = New SqlInt32(clstype.iAufbewahrungsfrist_elektronisch.Value)
                clsdoc.iAufbewahrung_phaysisch = New SqlInt32(clstype.iAufbewahrungsfrist_physisch.Value)
                clsdoc.iBearbeitung_nach_abschluss = New SqlInt32(clstype.iTage_mutation.Value)
                clsdoc.iBearbeitungszeit_in_minuten = New SqlInt32(clstype.iDbearbeitungszeit.Value)
                clsdoc.iMonierung_in_tagen = New SqlInt32(clstype.iAnzahl_tage.Value)


            Else
                clsdoc.iMutierer = New SqlInt32(CInt(Globals.MitarbeiterNr))
                clsdoc.iMutierertieam = New SqlInt32(CInt(mcbteam.SelectedValue))
                clsdoc.daMutiertam = New SqlDateTime(Now)
            End If


            ' CInt turns a combo's Nothing SelectedValue into 0, but a DBNull value would throw.
            clsdoc.iUnterschriftlinks = New SqlInt32(CInt(mcbunterschriftlinks.SelectedValue))
            clsdoc.iUnterschriftrechts = New SqlInt32(CInt(mcbunterschriftrechts.SelectedValue))
            clsdoc.iVerantwortlich = New SqlInt32(CInt(mcbverantwortlich.SelectedValue))
            clsdoc.bVertraulich = New SqlBoolean(Me.cvertraulich.Checked)

            clsdoc.sZustelladresse = New SqlString(Me.txtZustelladresse.Text)
            clsdoc.sAnredezustelladresse = New SqlString(Me.txtAnredeZusteller.Text)
            ' Both BL flags always follow Use_BL_Status together.
            If Use_BL_Status Then

                clsdoc.bBl_scan = New SqlBoolean(True)
                clsdoc.bBldossier = New SqlBoolean(True)
            Else
                clsdoc.bBl_scan = New SqlBoolean(False)
                clsdoc.bBldossier = New SqlBoolean(False)
            End If
            ' The responsible person comes from mcbkube or mcbzust depending on the radio button,
            ' and the choice itself is stored in bZustaendig_kube.
            If rbZustaendigKube.Checked Then

                clsdoc.iZustaendiger = New SqlInt32(CInt(mcbkube.SelectedValue))
            Else
                clsdoc.iZustaendiger = New SqlInt32(CInt(mcbzust.SelectedValue))
            End If


            clsdoc.iPostzustellung = New SqlInt32(CInt(mcbpostzustellung.SelectedValue))
            clsdoc.bZustaendig_kube = New SqlBoolean(rbZustaendigKube.Checked)

            If Me.cGesperrt.Checked Then
                clsdoc.iGesperrt_durch = New SqlInt32(CInt(Globals.MitarbeiterNr))
                clsdoc.daGesperrtam = New SqlDateTime(Now)

            Else
                clsdoc.iGesperrt_durch = New SqlInt32(0)
            End If
            clsdoc.iMa_ausgangsarchivierung = New SqlInt32(0)
            clsdoc.iMa_eingangsarchivierung = New SqlInt32(0)
            clsdoc.iMitarbeiternr = New SqlInt32(CInt(Globals.MitarbeiterNr))
            clsdoc.sBemerkung = New SqlString(Me.txtBemerkung.Text)
            clsdoc.sColddokumentid = New SqlString("")
            clsdoc.sBezeichnung = New SqlString(Me.txtBezeichnung.Text)

            ' Only an edit takes the status from the combo. For a new document the status is read
            ' back after insertion and status creation.
            If Not CreateDocument Then
                clsdoc.iStatusnr = New SqlInt32(CInt(mcbstatus.SelectedValue))
            End If

            clsdoc.daErstellungsdatum = New SqlDateTime(Me.DateTimePicker1.Value)

            ' The name is the template prefix, plus the document ID, plus an extension chosen by
            ' iAnwendungnr. For example, prefix "X_", ID "123" and value 4 give "X_123.docx". A
            ' value outside 1 to 11 leaves sDokumentname as it was.
            If Not Use_Importfile Then

                Select Case clsvorlage.iAnwendungnr.Value

                    Case 1 'word
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".doc")
                    Case 2 'excel
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".xls")
                    Case 3 'pdf
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".pdf")
                    Case 4 'word
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".docx")
                    Case 5 'word
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".docm")
                    Case 6 'word
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".dotx")
                    Case 7 'word
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".dotm")
                    Case 8 'excel
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".xlsx")
                    Case 9 'excel
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".xlsm")
                    Case 10 'excel
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".xltx")
                    Case 11 'excel
                        clsdoc.sDokumentname = New SqlString(clsvorlage.sPrefix_dokumentname.Value & clsdoc.sDokumentid.Value & ".xltm")

                End Select

            End If

            ' For imports the name is the import file's name without its folder, replacing any
            ' template-based name.
            If Me.Use_Importfile Then
                clsdoc.sDokumentname = New SqlString(IO.Path.GetFileName(Globals.Dokument_Importfilename))
            End If

            ' A new document starts at 0. While the flag is not 1, the first column of the first
            ' row of Generic_Select(13) sets it to 1 or 0. Once it is 1 the query is skipped, and
            ' the query result must have at least one row.
            If Me.CreateDocument Then
                clsdoc.iDokdurchkubeweitergegeben = New SqlInt32(0)
            End If


            If clsdoc.iDokdurchkubeweitergegeben.Value <> 1 Then
                Dim dtab As DataTable = Generic_Select(13)

                If dtab.Rows(0).Item(0) = 1 Then
                    clsdoc.iDokdurchkubeweitergegeben = New SqlInt32(1)
                Else
                    clsdoc.iDokdurchkubeweitergegeben = New SqlInt32(0)
                End If
                dtab.Dispose()
            End If


            ' The file name is derived from the final document name and partner number before
            ' saving. It is used later to create or fetch the file.
            Dim filename As String = Globals.DivFnkt.Get_Filename(clsdoc.sDokumentname.Value, Me.txtPartnerInhaberNr.Text)

            'objekte sichern
            Globals.conn.OpenConnection()

            If Me.CreateDocument Then


                ' The first row of Generic_Select(14) supplies the COLD folder (column 0) and
                ' schema (column 1) for the new record.
                Dim dtab As DataTable = Generic_Select(14)

                clsdoc.sColdfolder = New SqlString(CStr(dtab.Rows(0).Item(0)))
                clsdoc.sColdschema = New SqlString(CStr(dtab.Rows(0).Item(1)))
                clsdoc.iAnzeigeStatus = New SqlInt32(0)
                ' The insert must come before the AVQ references, the status creation and the
                ' Update below, since all of them refer to the new document ID.
                clsdoc.Insert()

                ' Any error while assigning AVQ references is shown (without Avaloq values there is
                ' nothing to assign) and not rethrown, so the insert and status steps still run.
                Try
                    ' Every row whose first column equals the document type number is written, not
                    ' just the first. For type 5, all rows holding "5" are inserted. Only when
                    ' none match does the second pass insert the rows with an empty first column.
                    Dim wert_zugeordnet As Boolean = False

                    For Each r As DataRow In Me.avqwerte.Avq_extl_ref_dt.Rows
                        'versuchen Wert der zugewiesenen Dokumentnr zuzuordnen
                        If r.Item(0) = Me.Dokumenttypnr.ToString Then
                            Globals.DivFnkt.Insert_Update_AVQ_ExtlRef(Me.NewDokumentID, CStr(r.Item(2)), 1, "")
                            wert_zugeordnet = True
                        End If

                    Next

                    If Not wert_zugeordnet Then
                        For Each r As DataRow In Me.avqwerte.Avq_extl_ref_dt.Rows
                            'Wenn kein Wert zugewiesen, dann generischen Wert einfügen
                            If r.Item(0) = "" Then
                                Globals.DivFnkt.Insert_Update_AVQ_ExtlRef(Me.NewDokumentID, CStr(r.Item(2)), 1, "")
                                wert_zugeordnet = True

                            End If
                        Next

                    End If

                Catch ex As Exception
                    ' The message appears only when avqwerte exists; otherwise the error is
                    ' swallowed silently.
                    If Not Me.avqwerte Is Nothing Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                End Try


                dtab.Dispose()

                ' Outside an emergency import, the status is created through Statushandling. For
                ' imports, bckdokument is cleared for that call and set to True afterwards,
                ' regardless of its earlier value. In an emergency import, Generic_Select(20) runs
                ' instead and its result is discarded.
                If Not Me.Notfallimport Then
                    Dim stat As New Statushandling
                    If Use_Importfile Then Globals.bckdokument = False
                    stat.Status_Erstellen(clsdoc.sDokumentid.Value, Me.Use_BL_Status)

                    If Use_Importfile Then Globals.bckdokument = True
                    stat.Dispose()
                Else
                    Generic_Select(20)


                End If

                ' The status produced by the steps above is read back through the stored procedure
                ' and written with a second Update, so the row holds the current status.
                clsdoc.iStatusnr = New SqlInt32(CInt(get_current_Status(clsdoc.sDokumentid.Value)))
                clsdoc.Update()
            Else
                ' Edits are a single Update of the row loaded by SelectOne with the overwritten
                ' fields.
                clsdoc.Update()
            End If

            Globals.conn.CloseConnection(True)
            ' DokumentID must be set here because Cold_Index_Bearbeiten and COLD_Index_Sichern
            ' read Me.DokumentID.
            Me.DokumentID = clsdoc.sDokumentid.Value

            'Coldindex übernehmen

            If Globals.bckdokument Or Globals.Dokument_Importfilename <> "" Or Me.Notfallimport Then
                If Not Me.Notfallimport Then
                    If Globals.Dokument_Importfilename = "" Then
                        'normal cold index (nur vertrauliche dokumente ins cold)
                        Me.Cold_Index_Bearbeiten(2)
                    Else
                        Me.Cold_Index_Bearbeiten(1)
                    End If


                Else
                    'Notfallimport
                    If clstype.bZu_retournieren.Value Then
                        Me.Cold_Index_Bearbeiten(2)

                    Else
                        Me.Cold_Index_Bearbeiten(1)
                        Me.Notfallimport_COLD_Index_Sichern(2)
                    End If

                End If


            Else
                Me.Cold_Index_Bearbeiten(1)
                If zu_retournieren Then
                    Me.Cold_Index_Bearbeiten(2)
                End If
            End If

            Me.DokumentID = clsdoc.sDokumentid.Value
            ' These dependent saves run after the main row exists and after the connection block
            ' above has closed.
            Me.Dokumentwerte_Sichern()
            Me.Notizen_Sichern()
            Me.Dokumentzuordnungen_Sichern()
            Me.Dokumentersetzen_Sichern()
            Me.Dokumentinfomeldungen_Sichern()
            Me.Dokumentfunktionen_sichern()

            ' The history entry uses the final status number, which for a new document is the
            ' value read back after insertion.
            Status_History(clsdoc.iStatusnr.Value)


            'zuordnungsevents!!
            If Me.BarcodeID = "" And Not Use_Importfile And Not Dokumentinfobearbeiten Then
                ' The progress display is shown only for interactive template documents: no
                ' barcode, no import file and no info-only edit.
                w.ProgressBar.Show()

                w.ProgressBar.Info.Text = "Dokumentwerte zusammenstellen"
                w.ProgressBar.Bar1a.Value = 10

            End If


            ' The values are built after Dokumentwerte_Sichern, so they reflect what was just
            ' saved.
            Dim WordData As DataTable = Me.Dokumentwerte(clsdoc.sDokumentid.Value)
            Me.DokumentID = clsdoc.sDokumentid.Value

            w.DokumentID = clsdoc.sDokumentid.Value

            w.DokumentName = clsdoc.sDokumentname.Value


            If Me.CreateDocument Then
                w.CreateDoc = True

                ' On create, a file is produced from the document type only for documents without
                ' a barcode or import file.
                If Me.BarcodeID = "" And Not Use_Importfile Then
                    w.Create_Dokument_Before_Fill(clsdoc.iDokumenttypnr.Value, WordData, filename, "")
                End If

            Else
                ' On edit, the stored file is first fetched from DocMgmt into filename and then
                ' opened with the collected values.
                If Me.BarcodeID = "" And Not Dokumentinfobearbeiten Then
                    w.CreateDoc = False
                    Dim d As New DocMgmt
                    d.Get_From_DB(Me.DokumentID, filename, "")
                    w.Open_Document(filename, WordData, clsdoc.iDokumenttypnr.Value)
                End If

            End If
            If Dokumentcoldindex_Changed Then
                w.dokumentidalt = Dokumentidalt
                ' Copy() detaches the last table of general_ds, so later changes to general_ds do
                ' not alter what w receives.
                w.save_dokumentcoldindex = general_ds.Tables(general_ds.Tables.Count - 1).Copy()
                w.Dokumentcoldindex_Changed = Dokumentcoldindex_Changed
                w.dokumentid_changed = dokumentid_changed
                w.dokumentcoldindex_status = dokumentcoldindex_status
                w.Ersetzte_Dokumente_Reaktivieren = Ersetzte_Dokumente_Reaktivieren

            End If

            If cdokumentwerteanzeigen.Checked Then
                'Dokumentwerte anzeigen!!!!!!!!!!!!!!!

                Dim fdw As New frmDokumentwerte
                fdw.WordData = WordData
                ' isOk starts at -1, so a dialog closed without setting it matches none of the
                ' branches and falls through to hiding and cleanup.
                fdw.isOk = -1
                Me.Cursor = Cursors.Default
                fdw.ShowDialog()


                ' Result 0 closes the file, calls Restore (1 for create, 2 for edit) and makes the
                ' status call; the form is then hidden as usual.
                If fdw.isOk = 0 Then
                    fdw.Dispose()

                    'vertraulich b
                    w.CloseDoc()
                    If Me.CreateDocument Then

                        'dokument reaktivieren
                        w.Restore(1)
                    Else

                        'dokument reaktivieren
                        w.Restore(2)

                    End If

                    Globals.DivFnkt.Status_Dokumentbearbeitung(2, Me.DokumentID, False, "")


                ElseIf fdw.isOk = 1 Then

                    fdw.Dispose()

                    'Zahlplatz resp. vertraulich b
                    w.Dokument_Vervollstaendigen(WordData)


                    Globals.Words.Add(w, w.DokumentName)
                    If Not IsNothing(Globals.objSpooler) Then
                        If Globals.objSpooler.NoEdit = 2 Then
                            Globals.Words.Remove(w.DokumentName)
                        End If
                    End If


                ElseIf fdw.isOk = 2 Then
                    fdw.Dispose()

                    'Abbrechen
                    If Me.CreateDocument Then

                        'dokument reaktivieren
                        w.Restore(1)
                    Else

                        'dokument reaktivieren
                        w.Restore(2)

                    End If
                    Globals.DivFnkt.Status_Dokumentbearbeitung(2, Me.DokumentID, False, "")

                    ' The row has already been inserted, so a later run through Weiter must take
                    ' the update path rather than insert the same ID again.
                    Me.CreateDocument = False


                    Me.btnWeiter.Enabled = True

                    Me.Show()

                    ' Leaving here skips hiding the form, disposing WordData and clsdoc, and the
                    ' import transfer below.
                    Exit Sub
                End If

            Else

                ' Without the dialog, interactive template documents are completed and registered
                ' as with result 1. Barcode, import and info-only cases instead get the label link
                ' and status call.
                If Me.BarcodeID = "" And Not Use_Importfile And Not Dokumentinfobearbeiten Then
                    'vertraulich b
                    w.Dokument_Vervollstaendigen(WordData)


                    Globals.Words.Add(w, w.DokumentName)
                    If Not IsNothing(Globals.objSpooler) Then
                        If Globals.objSpooler.NoEdit = 2 Then
                            Globals.Words.Remove(w.DokumentName)
                        End If
                    End If

                Else

                    ' The barcode label is linked to this document ID except for info-only edits.
                    ' Update_Bclabel returns at once when there is no barcode.
                    If Not Me.Dokumentinfobearbeiten Then
                        'bc - etikette updaten
                        Update_Bclabel(1)

                    End If

                    Globals.DivFnkt.Status_Dokumentbearbeitung(2, Me.DokumentID, False, "")

                    ' The archive label message is shown only when no import file is being
                    ' processed.
                    If Globals.Dokument_Importfilename = "" Then
                        'Dokumentenarchivlabel:
                        Globals.MyMsg.show_bcmessage(Me.DokumentID)
                    End If
                End If

            End If

            ' The form is hidden, not closed, so its state remains available to later calls.
            Me.Hide()
            WordData.Dispose()
            clsdoc.Dispose()

            'Wenn die Datei importiert wird, muss die temporäre Datei ins Docmgmt transferiert werden!
            If Globals.Dokument_Importfilename <> "" Then
                Dim d As New DocMgmt
                d.Save_To_DB(Me.DokumentID, Globals.Dokument_Importfilename)
                d = Nothing
                Globals.Dokument_Importfilename = ""

                MyMsg.show_standardmessage(50200, MsgBoxStyle.Information)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Fetches the stored content into TMP_&lt;id&gt;.pdf in the temporary-documents folder from
    ''' the application data. The folder value must end with a path separator because it is
    ''' concatenated directly. Returns True only for a file of at least one byte, and False on an
    ''' empty file or any exception; the temporary file is deleted in Finally either way.
    ''' </summary>
    Public Function Check_Imported_File(ByVal dokumentid As String) As Boolean


        Dim temp_file As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("pfad_temporaer_dokumente") + "TMP_" + dokumentid + ".pdf"
        Try
            Dim a As New DocMgmt
            a.Get_From_DB(dokumentid, temp_file, "")
            Dim fi As New IO.FileInfo(temp_file)
            a = Nothing
            If fi.Length < 1 Then
                Return False
            End If
            'Must be OK bc doc < 1 errormessage in docmgmt
            Return True

        Catch ex As Exception
            Return False
        Finally
            IO.File.Delete(temp_file)

        End Try

    End Function

    ''' <summary>
    ''' Runs the status stored procedure with the status combo text and the document ID, and returns
    ''' its output parameter. Fill opens and closes the connection itself if it is closed. Within
    ''' Dokument_Bearbeiten the connection is already open, so it is used as is.
    ''' </summary>
    Private Function get_current_Status(ByVal dokumentid As String) As Long
        Dim dtab As New DataTable

        Dim sco As New SqlClient.SqlCommand
        sco.CommandText = "dbo.SP_Dokumentbearbeitung_current_status"
        sco.CommandType = CommandType.StoredProcedure


        Dim sda As New SqlClient.SqlDataAdapter(sco)

        sco.Connection = conn.scoDBConnection

        Try


            sco.Parameters.Add(New SqlClient.SqlParameter("@statustext", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.mcbstatus.Text))
            sco.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            sco.Parameters.Add(New SqlClient.SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))

            sda.Fill(dtab)

            ' A DBNull output makes CLng throw, which surfaces as the wrapped exception below with
            ' the procedure name in the message.
            get_current_Status = CLng(sco.Parameters("@currentstatus").Value)
            Return get_current_Status


        Catch ex As System.Exception
            Throw New System.Exception("Dokumenterstellung::Generic_Select::" & sco.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            sco.Dispose()
            sda.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Does nothing without a barcode. Type 2 clears the label's document ID only while
    ''' CreateDocument is true; every other case writes the current DokumentID. Mutator and mutation
    ''' time are refreshed each time.
    ''' </summary>
    Private Sub Update_Bclabel(ByVal typ As Integer)
        ' typ: 1 wie bisher, 2: DokumentID löschen

        If Me.BarcodeID = "" Then
            Exit Sub
        End If

        Dim clsbc As New clsBarcodeetikette
        clsbc.cpMainConnectionProvider = Globals.conn
        ' CInt requires BarcodeID to be numeric; the empty case has already returned above.
        clsbc.iBarcodenr = New SqlInt32(CInt(Me.BarcodeID))
        clsbc.SelectOne()

        Globals.conn.OpenConnection()

        If typ = 2 And Me.CreateDocument Then
            clsbc.sDokumentid = New SqlString("")
        Else
            clsbc.sDokumentid = New SqlString(Me.DokumentID)
        End If

        clsbc.iMutierer = New SqlInt32(CInt(Globals.MitarbeiterNr))
        clsbc.daMutiert_am = New SqlDateTime(Now)

        clsbc.Update()

        Globals.conn.CloseConnection(True)

    End Sub

    'Coldindex übertragen
    Public Sub Cold_Index_Bearbeiten(ByVal indextyp As Integer)
        ' Runs SP_Dokument_Cold_Index for the given index type first. Then it writes each row of
        ' DataSet1.Tables(0) that has a positive cold_indexfeld, with its feldwert, through
        ' SP_Dokument_Cold_Index_Update.
        Dim t As DataTable = COLD_Index_Sichern(indextyp)

        Dim t1 As DataTable = DataSet1.Tables(0)

        With Me
            ' The counter is the form's field i, so after the call it holds the row count.
            For .i = 0 To t1.Rows.Count - 1

                If t1.Rows(.i)("cold_indexfeld") Is DBNull.Value Then
                    ' Das ist nur für geimportete Dokumente notwendig: Betrifft das Dokument nicht
                    Continue For
                End If

                ' Rows whose field number is 0 or negative are skipped as well as null ones.
                If t1.Rows(.i)("cold_indexfeld") > 0 Then
                    Dim scoUpdate As New SqlClient.SqlCommand()
                    scoUpdate.CommandText = "dbo.SP_Dokument_Cold_Index_Update"
                    scoUpdate.CommandType = CommandType.StoredProcedure

                    'Verbindung wählen
                    scoUpdate.Connection = conn.scoDBConnection
                    ' The connection is opened and closed for each row. Opening an already open
                    ' SqlConnection throws, so this relies on the connection being closed at call
                    ' time. An Open failure is not wrapped because it occurs before Try.
                    scoUpdate.Connection.Open()

                    Try

                        scoUpdate.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokumentID))
                        scoUpdate.Parameters.Add(New SqlClient.SqlParameter("@coldfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, t1.Rows(.i)("cold_indexfeld")))
                        scoUpdate.Parameters.Add(New SqlClient.SqlParameter("@value", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, t1.Rows(.i)("feldwert")))

                        scoUpdate.ExecuteNonQuery()


                    Catch ex As System.Exception
                        ' A failure stops the loop. Rows written before it stay written, since no
                        ' transaction spans the rows here.
                        Throw New System.Exception("Dokument_Cold_Index_Update::" & scoUpdate.CommandText & "::Error occured." & ex.Message, ex)

                    Finally
                        scoUpdate.Connection.Close()
                        scoUpdate.Dispose()
                    End Try

                End If

            Next .i

        End With

        t.Dispose()
        t1.Dispose()

    End Sub

    ''' <summary>
    ''' Runs SP_Dokument_Cold_Index with Me.DokumentID and the index type and returns the filled
    ''' table. The caller owns the table and must dispose it; Cold_Index_Bearbeiten does so.
    ''' </summary>
    Public Function COLD_Index_Sichern(ByVal indextyp As Integer) As DataTable
        Dim dtab As New DataTable

        Dim sco As New SqlClient.SqlCommand
        sco.CommandText = "dbo.SP_Dokument_Cold_Index"
        sco.CommandType = CommandType.StoredProcedure


        Dim sda As New SqlClient.SqlDataAdapter(sco)

        sco.Connection = conn.scoDBConnection

        Try


            sco.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.DokumentID))
            sco.Parameters.Add(New SqlClient.SqlParameter("@indextyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, indextyp))

            sda.Fill(dtab)

            Return dtab

        Catch ex As System.Exception
            Throw New System.Exception("Dokumenterstellung::Generic_Select::" & sco.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            sco.Dispose()
            sda.Dispose()
        End Try
    End Function

End Class
