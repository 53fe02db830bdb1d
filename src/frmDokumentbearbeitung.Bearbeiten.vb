' Saves the metadata entered in this form into the document record `doc` and then hands the
' document to the Office wrapper `w`, which creates or opens the file. For a closed document,
' Dokument_Bearbeiten only stores notes, assignments and info messages. Otherwise it fills `doc`
' from the controls, inserts or updates it, and writes COLD index entries and the dependent data.
' It then gathers field values through Dokumentwerte and either creates a new file from the
' template or loads the stored one. An optional Dokumentwerte popup lets the user confirm, abort
' or cancel before the document is completed and registered in Globals.Words.
Imports Microsoft.Office.Interop
Imports System.Data.SqlTypes
Imports ElneVex.edokadb
Imports ElneVex.Base
Imports QUAVARELLib.Errorhandling.v1
Imports ElneVex.Cold
Imports ElneVex.Referenzdaten
Imports ElneVex.Kontakte

Partial Public Class frmDokumentbearbeitung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' `neu` decides whether creator fields and the type-based periods are filled, while
    ''' CreateDocument separately decides between inserting under NewDokumentID and updating the
    ''' record for EditDokumentid; the two flags are read independently.
    ''' </summary>
    Private Sub Dokument_Bearbeiten(ByVal neu As Boolean)
        Try
            PerfMon.insert_entry("Start Dokumenterstellung/Bearbeitung")
            ' For a closed document, only notes, assignments and info messages are stored and the
            ' edit status is released for both ids. The form then closes without touching the
            ' document record or any file.
            If Dokument_Ist_Abgeschlossen Then
                Me.Notizen_Sichern()
                Me.Dokumentzuordnungen_Sichern()
                Me.Dokumentinfomeldungen_Sichern()
                DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                If BedingteRetournierung Then
                    DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
                End If
                Me.Close()
                ' In_Bearbeitung is reset on this early exit and in the error handler, but not on
                ' the normal path below.
                In_Bearbeitung = False
                Exit Sub
            End If
            ' Values that `w` needs later are copied before the progress bar appears. DoEvents
            ' lets the bar paint before the database work blocks the UI thread.
            w.SaveBLDossier = Use_BL_Status
            w.txtPartner = txtPartnerInhaber.Text
            w.txtDokumenttyp = txtBezeichnung.Text
            w.ProgressBar.Show()
            w.ProgressBar.Bar1a.Value = 5
            w.ProgressBar.Info.Text = "Dokumentdaten speichern"
            Application.DoEvents()

            w.txtBemerkung_Verantwortlicher = txtBemerkungVerantwortlicher
            Me.Cursor = Cursors.WaitCursor
            Dim mykey = New clsMyKey_Tabelle()
#Region "Ermitteln der Dokumentnamens und Dokumentids"


            ' The Office template of the document type is loaded because its application number
            ' and name prefix build the file name further down.
            Dim autoform As New edokadb.clsOffice_vorlage
            autoform.cpMainConnectionProvider = ElneVex.Globals.conn
            autoform.iOffice_vorlagenr = Doktyp.iOffice_vorlagenr.Value
            autoform.SelectOne()
            ' When Office 2010 parameter 9 is the string "True", the template's application number
            ' is replaced by the one frmImportOffice2010 returns. A result of 0 keeps the
            ' template's own value.
            If DivFnkt.Get_Office_2010_Param(9) = "True" Then
                Dim office = New frmImportOffice2010(0)
                Dim applikationnr As Integer = office.Get_Applikationnr(autoform.iOffice_vorlagenr.Value)
                If applikationnr <> 0 Then
                    autoform.iAnwendungnr = applikationnr
                End If

                office.Dispose()
            End If

            doc.cpMainConnectionProvider = ElneVex.Globals.conn
            ' A new document takes NewDokumentID and registers it with status call 1. An existing
            ' one is reloaded with SelectOne first, so fields not set below keep their stored
            ' values, such as the file extension, iDokdurchkubeweitergegeben and bBldossier.
            If CreateDocument Then
                'Neue Dokumentppid
                doc.sDokumentid = NewDokumentID
                DivFnkt.Status_Dokumentbearbeitung(1, doc.sDokumentid.Value, True, "")
                NeueDokumentid = NewDokumentID
            Else
                ' Bestehende Dokumentid verwenden
                doc.sDokumentid = EditDokumentid
                doc.SelectOne()
                NeueDokumentid = EditDokumentid
            End If


#End Region


            doc.iDokumenttypnr = Dokumenttypnr
            doc.iNrpar00 = CInt(Me.txtPartnerInhaberNr.Text)
            doc.bAktiv = True
            doc.bAmsdokument = False

            doc.bAuserstuebernahme = False
            doc.bAusgangsarchiviert = False
            doc.daArchivierungsdatum = DateTimePicker3.Value
            doc.iStatus_edoka_batch_ausgang = New SqlTypes.SqlInt32
            ' A DBNull deadline is stored as the fixed date 01.01.1900, which CDate parses under
            ' the current culture.
            If DateTimePicker2.Value Is DBNull.Value Then
                doc.daTermin = CDate("01.01.1900")
            Else
                doc.daTermin = CDate(DateTimePicker2.Value)
            End If

            doc.bBereit_zur_archivierung = False
            ' The archive-ready flag depends on the status combo's display text, so renaming that
            ' entry would stop the flag from being set.
            If mcbstatus.Text = "Bereit für Ausgangsarchivierung" Then
                doc.bBereit_zur_archivierung = True
            End If
            doc.bEingangsarchiviert = False
            doc.bGesperrt = cGesperrt.Checked
            If cGesperrt.Checked = True Then
                doc.daGesperrtam = Now
            End If
            doc.bUnvollstaendig = False
            doc.bZu_retournieren = Doktyp.bZu_retournieren.Value
            doc.iColdstatus = 0
            doc.iMutierertieam = CInt(mcbteam.SelectedValue)


            ' Only new documents receive creator data and the type's retention periods,
            ' post-closing edit days, processing minutes and reminder days. Edits keep those
            ' values from the loaded record and only refresh the mutation fields.
            If neu Then
                ' neu erfasstes Dokument
                doc.iErsteller = MitarbeiterNr
                doc.iErstellerteam = CInt(mcbteam.SelectedValue)
                doc.daErstelltam = Date.Now
                doc.iMutierer = MitarbeiterNr
                doc.iMutiererteam = CInt(mcbteam.SelectedValue)
                doc.daMutiertam = Date.Now
                If Globals.bckdokument = True Then
                    doc.iBck = 1
                Else
                    doc.iBck = 1
                End If

                doc.iAufbewahrung_elektronisch = Doktyp.iAufbewahrungsfrist_elektronisch.Value
                doc.iAufbewahrung_phaysisch = Doktyp.iAufbewahrungsfrist_physisch.Value
                doc.iBearbeitung_nach_abschluss = Doktyp.iTage_mutation.Value
                doc.iBearbeitungszeit_in_minuten = Doktyp.iDbearbeitungszeit.Value
                doc.iMonierung_in_tagen = Doktyp.iAnzahl_tage.Value

            Else
                doc.iMutierer = MitarbeiterNr
                doc.iMutierertieam = CInt(mcbteam.SelectedValue)
                doc.daMutiertam = Date.Now
            End If

            doc.iUnterschriftlinks = CInt(mcbunterschriftlinks.SelectedValue)
            doc.iUnterschriftrechts = CInt(mcbunterschriftrechts.SelectedValue)
            doc.iVerantwortlich = CInt(mcbverantwortlich.SelectedValue)
            doc.bVertraulich = cvertraulich.Checked
            doc.sZustelladresse = Me.txtZustelladresse.Text
            doc.sAnredezustelladresse = Me.txtAnredeZusteller.Text
            ' The responsible person comes from mcbkube or mcbzust, depending on the radio button,
            ' and bZustaendig_kube records which source was used.
            If rbZustaendigKube.Checked Then
                doc.iZustaendiger = CInt(mcbkube.SelectedValue)
            Else
                doc.iZustaendiger = CInt(mcbzust.SelectedValue)
            End If

            doc.iPostzustellung = CInt(mcbpostzustellung.SelectedValue)
            doc.bZustaendig_kube = rbZustaendigKube.Checked

            ' When locked, the current user becomes the lock owner. When unlocked, the owner is
            ' reset to 0, but daGesperrtam keeps its previous value.
            If cGesperrt.Checked Then
                doc.iGesperrt_durch = MitarbeiterNr
                doc.daGesperrtam = Date.Now
            Else
                doc.iGesperrt_durch = 0
            End If

            doc.iMa_ausgangsarchivierung = 0
            doc.iMa_eingangsarchivierung = 0
            doc.iMitarbeiternr = MitarbeiterNr
            doc.sBemerkung = txtBemerkung.Text

            ' The COLD id and display status are reset on every save, including edits.
            doc.sColddokumentid = ""
            doc.iAnzeigeStatus = 0

            doc.sBezeichnung = txtBezeichnung.Text


            ' The status combo is used only on edit. A new document gets its status from
            ' Statushandling after the insert.
            If CreateDocument = False Then
                doc.iStatusnr = CInt(mcbstatus.SelectedValue)
            End If

            doc.daErstellungsdatum = DateTimePicker1.Value

            ' A new file name is prefix + document id + an extension chosen by application number.
            ' For example, prefix "BR_", id "123" and application 4 give "BR_123.docx". Numbers 3,
            ' 12 and 13 all map to ".pdf", and any number outside 1 to 13 leaves sDokumentname as
            ' it was.
            If CreateDocument Then
                Select Case autoform.iAnwendungnr.Value
                    Case 1 'Word
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".doc"
                    Case 2 'Excel
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".xls"
                    Case 3 'PDF-wenn angelegt
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".pdf"
                    Case 4 'Word
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".docx"
                    Case 5 'Word
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".docm"
                    Case 6 'Word
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".dotx"
                    Case 7 'Word
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".dotm"
                    Case 8 'Excel
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".xlsx"
                    Case 9 'Excel
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".xlsm"
                    Case 10 'Excel
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".xltx"
                    Case 11 'Excel
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".xltm"
                    Case 12 'PDF
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".pdf"
                    Case 13 'PDF
                        doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + ".pdf"
                End Select
            Else
                ' On edit, the prefix and id are rebuilt but the extension is taken from the
                ' stored name, so the file type stays the same even if the template's application
                ' changed.
                doc.sDokumentname = autoform.sPrefix_dokumentname.Value + doc.sDokumentid.Value + System.IO.Path.GetExtension(doc.sDokumentname.Value)

            End If

            ' An empty FANummer leaves the stored value in place instead of clearing it.
            If FANummer1 <> "" Then
                doc.sFANummer1 = FANummer1
            End If

            If FANummer2 <> "" Then
                doc.sFANummer2 = FANummer2
            End If

            If FANummer3 <> "" Then
                doc.sFanummer3 = FANummer3
            End If
            ' The value starts at 0 for new documents. Unless it is already 1, the first cell of
            ' query 13 decides: 1 sets it to 1, anything else sets 0. A stored 1 is never
            ' recalculated. An empty query result throws and ends in the outer handler.
            If CreateDocument Then
                doc.iDokdurchkubeweitergegeben = 0
            End If

            If doc.iDokdurchkubeweitergegeben.Value <> 1 Then
                Dim anerkannt_ds As DataTable
                anerkannt_ds = Generic_Select(13)
                If anerkannt_ds.Rows(0).Item(0) = 1 Then
                    doc.iDokdurchkubeweitergegeben = 1
                Else
                    doc.iDokdurchkubeweitergegeben = 0
                End If
                anerkannt_ds.Dispose()

            End If

            ' The local file path comes from the final document name and partner number. It is
            ' used later either as the target for creation or as the destination for loading the
            ' stored file.
            Dim sfileName As String = DivFnkt.Get_Filename(doc.sDokumentname.Value, Me.txtPartnerInhaberNr.Text)
            conn.OpenConnection()

            ' The first row of query 14 supplies the COLD folder and schema, which must be set
            ' before Insert.
            If CreateDocument Then

                Dim new_folder_ds As DataTable
                new_folder_ds = Generic_Select(14)
                doc.sColdfolder = CStr(new_folder_ds.Rows(0).Item(0))
                doc.sColdschema = CStr(new_folder_ds.Rows(0).Item(1))
                Try
                    doc.Insert()

                    Try
                        Dim wert_uebernommen As Boolean = False
                        ' AVQ external references whose first column equals the document type
                        ' number are written for the new id. Only when none match are the rows
                        ' with an empty first column used instead. For example, with rows "12" and
                        ' "" and type 12, only the "12" rows are written. A failure here shows a
                        ' message but does not stop the save.
                        For Each avq_inputvalues_row As DataRow In avqwerte.Avq_extl_ref_dt.Rows

                            If avq_inputvalues_row(0) = Dokumenttypnr.ToString Then
                                DivFnkt.Insert_Update_AVQ_ExtlRef(NewDokumentID, avq_inputvalues_row(2), 1, "")
                                wert_uebernommen = True
                            End If
                        Next
                        If Not wert_uebernommen Then
                            For Each avq_inputvalues_row As DataRow In avqwerte.Avq_extl_ref_dt.Rows
                                If avq_inputvalues_row(0) = "" Then
                                    DivFnkt.Insert_Update_AVQ_ExtlRef(NewDokumentID, avq_inputvalues_row(2), 1, "")
                                    wert_uebernommen = True
                                End If

                            Next
                        End If
                    Catch ex As Exception
                        If Not avqwerte Is Nothing Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Catch ex As Exception
                    ' An insert failure is passed on to the outer handler, which releases the edit
                    ' status and restores the UI.
                    Throw
                End Try

                new_folder_ds.Dispose()
                'Initial Status erstellen und in Timeline lesen
                Dim statuslib As New Statushandling
                statuslib.Status_Erstellen(doc.sDokumentid.Value, Use_BL_Status)
                statuslib.Dispose()
                doc.iStatusnr = get_current_Status(doc.sDokumentid.Value)
                If BedingteRetournierung Then
                    doc.sBedRDokumentid = DokumentIDBR
                    doc.bBedRRetourniert = False
                Else
                    doc.sBedRDokumentid = ""
                End If
                If Use_BL_Status Then
                    doc.bBl_scan = True
                    doc.bBldossier = True
                Else
                    doc.bBl_scan = False
                    doc.bBldossier = False
                End If

                doc.Update()
                conn.CloseConnection(True)
                ' The conditional-return record is written after the connection is closed, with
                ' True for a new document and False for an edit.
                If BedingteRetournierung = True Then
                    Insert_Update_Bedingte_Retournierung(True)
                End If


            Else
                If BedingteRetournierung Then
                    doc.sBedRDokumentid = DokumentIDBR
                    doc.bBedRRetourniert = False
                Else
                    doc.sBedRDokumentid = ""
                    doc.bBedRRetourniert = False

                End If

                ' On edit, a document already in a BL dossier forces bl_scan and tells `w` to save
                ' the dossier, overriding the Use_BL_Status value copied earlier.
                If doc.bBldossier.Value Then
                    doc.bBl_scan = True
                    w.SaveBLDossier = True
                End If
                doc.Update()
                DivFnkt.Journal_Dokumentzugriff(DokumentID, "Bearbeiten", 0, 0, "", "")
                conn.CloseConnection(True)
                If BedingteRetournierung = True Then
                    Insert_Update_Bedingte_Retournierung(False)
                End If
            End If


            ' From here on, DokumentID follows the record's id. A bck document gets COLD index
            ' type 2 only. Any other document gets type 1, plus type 2 when zu_retournieren is
            ' set.
            DokumentID = doc.sDokumentid.Value


            'Neuen COLD-Index erstellen

            If Globals.bckdokument Then
                Cold_Index_Bearbeiten(2, DokumentID)
            Else
                Cold_Index_Bearbeiten(1, DokumentID)

                If zu_retournieren Then
                    Cold_Index_Bearbeiten(2, DokumentID)
                End If
            End If

            PerfMon.insert_entry("'-- Begin Dokumentdaten sichern")
            DokumentID = doc.sDokumentid.Value

            ' The dependent data is saved only now, because it refers to the stored id.
            ' Status_History runs last so it sees the final iStatusnr.
            Me.Dokumentwerte_Sichern()
            w.ProgressBar.Bar1a.Value = 7
            w.ProgressBar.Info.Text = "Dokumentdaten speichern "
            ' Zusätzliche Welten sichern

            Me.Notizen_Sichern()
            Me.Dokumentzuordnungen_Sichern()
            Me.Dokumentersetzen_Sichern()
            Me.Dokumentinfomeldungen_Sichern()
            w.ProgressBar.Bar1a.Value = 9
            w.ProgressBar.Info.Text = "Dokumentdaten speichern "
            Me.Dokumentfunktionen_sichern()
            Status_History(doc.iStatusnr.Value, DokumentID)
            PerfMon.insert_entry("'-- Ende Dokumentdaten sichern")
            ' The progress bar is shown only when a file will be produced, meaning there is no
            ' barcode and this is not an info-only edit.
            If BarcodeID = "" And Not Dokumentinfobearbeiten Then
                w.ProgressBar.Show()
                w.ProgressBar.Bar1a.Value = 11
                w.ProgressBar.Info.Text = "Dokumentwerte zusammenstellen"
            End If
            PerfMon.insert_entry("'-- Begin Dokumentwerte zusammenstellen")
            Dim worddaten As DataTable
            ' worddaten holds the field values for the file. It is passed to create or open, to
            ' the popup and to Dokument_Vervollstaendigen, and is disposed at the end.
            worddaten = Me.Dokumentwerte(doc.sDokumentid.Value)
            PerfMon.insert_entry("'--Ende Dokumentwerte zusammenstellen")
            DokumentID = doc.sDokumentid.Value

            ' `w` receives the id, the conditional-return id (empty when none) and the file name
            ' before any create or open call uses them.
            w.DokumentID = doc.sDokumentid.Value
            If BedingteRetournierung Then
                w.Dokumentidbr = DokumentIDBR
            Else
                w.Dokumentidbr = ""
            End If

            w.DokumentName = doc.sDokumentname.Value

            If CreateDocument Then
                DivFnkt.TraceLog("Vor Dokumenterstellung")
                w.CreateDoc = True

                ' With a barcode, no file is created. If template creation fails, the UI is
                ' restored, Weiter is re-enabled and the edit status is released. Nothing here
                ' removes the record already saved.
                If BarcodeID = "" Then
                    If w.Create_Dokument_Before_Fill(doc.iDokumenttypnr.Value, worddaten, sfileName, m_KopyDokID) Then

                    Else
                        w.ProgressBar.Visible = False
                        w.Restore(1)
                        Me.Cursor = Cursors.Default
                        btnWeiter.Enabled = True
                        DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                        If BedingteRetournierung Then
                            DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
                        End If
                        Exit Sub
                    End If
                End If
                DivFnkt.TraceLog("Nach Dokumenterstellung")
            Else
                ' This condition holds only when BarcodeID is empty and this is not an info-only
                ' edit. The stored file is fetched from the database into sfileName and opened,
                ' and a failed fetch throws with the id in the message.
                If Not BarcodeID <> "" And Not Dokumentinfobearbeiten Then
                    w.CreateDoc = False
                    Dim MyMgmt As New DocMgmt
                    Dim err As String = ""

                    If Not MyMgmt.Get_From_DB(DokumentID, sfileName, err) Then Throw New Exception("Dokument " & DokumentID & " konnte nicht gelesen werden.")
                    w.Open_Document(sfileName, worddaten, doc.iDokumenttypnr.Value)

                End If
            End If

            ' The form is hidden before the popup or the Office document takes over. It becomes
            ' visible again on the cancel and error paths.
            Me.Hide()


            ' When the COLD index changed, `w` receives a copy of the last table of general_ds
            ' plus the change flags. Copy keeps that table independent of later edits to
            ' general_ds.
            If Dokumentcoldindex_Changed = True Then
                w.dokumentidalt = Dokumentidalt
                Dim mydt As DataTable
                mydt = general_ds.Tables(general_ds.Tables.Count - 1).Copy
                w.save_dokumentcoldindex = mydt
                w.Dokumentcoldindex_Changed = Dokumentcoldindex_Changed
                w.dokumentid_changed = Dokumentid_changed
                w.dokumentcoldindex_status = Dokumentcoldindex_status
                w.Ersetzte_Dokumente_Reaktivieren = Ersetzte_Dokumente_Reaktivieren
            End If
            If BedingteRetournierung Then

            End If

            ' The popup's isOk selects the outcome. 0 closes the document, restores the UI and
            ' brings a running Word instance forward. 1 completes the document and registers it. 2
            ' restores the UI and shows this form again. Restore gets 1 for a new document and 2
            ' for an existing one.
            If cdokumentwerteanzeigen.Checked = True Then
                PerfMon.insert_entry("'-- Begin Dokumentwerte anzeigen")

                Dim DokumentWertPopup As frmDokumentwerte = New frmDokumentwerte
                DokumentWertPopup.WordData = worddaten
                DokumentWertPopup.isOk = -1
                Me.Cursor = Cursors.Default
                DokumentWertPopup.ShowDialog()
                PerfMon.insert_entry("'-- Ende Dokumentwerte anzeigen")

                If DokumentWertPopup.isOk = 0 Then
                    DokumentWertPopup.Dispose()
                    w.CloseDoc()
                    w.ProgressBar.Close()
                    If CreateDocument Then
                        w.Restore(1)
                    Else
                        w.Restore(2)
                    End If
                    DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                    If BedingteRetournierung Then
                        DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
                    End If

                    ' GetObject attaches to a running Word instance. When none is running, the
                    ' error is ignored.
                    Dim myapp As New Word.Application
                    Try
                        myapp = CType(GetObject(, "Microsoft.Office.Interop.Word.application"), Word.Application)
                        myapp.Visible = True
                    Catch
                    End Try
                    myapp = Nothing
                ElseIf DokumentWertPopup.isOk = 1 Then
                    DokumentWertPopup.Dispose()
                    w.Dokument_Vervollstaendigen(worddaten)
                    PerfMon.insert_entry(DokumentID & " Start Dokumentbearbeitung")

                    If CreateDocument Then
                    End If

                    ' The entry is removed before Add because Add with an existing key would fail.
                    ' The error raised when no entry exists is ignored.
                    Try
                        Globals.Words.Remove(w.DokumentName)
                    Catch ex As Exception

                    End Try

                    Globals.Words.Add(w, w.DokumentName)
                    ' When the spooler reports NoEdit = 2, the entry is removed again, so the
                    ' document is not tracked in Globals.Words.
                    If Not IsNothing(objSpooler) Then
                        If objSpooler.NoEdit = 2 Then
                            Globals.Words.Remove(w.DokumentName)
                        End If
                    End If

                ElseIf DokumentWertPopup.isOk = 2 Then
                    ' Wenn Abbruch der Dokumentenwerte gewählt wird
                    DokumentWertPopup.Dispose()

                    If CreateDocument Then
                        w.Restore(1)
                    Else
                        w.Restore(2)
                    End If
                    DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                    If BedingteRetournierung Then
                        DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
                    End If

                    ' Clearing CreateDocument means the next Weiter updates the record already
                    ' inserted instead of inserting another one.
                    CreateDocument = False

                    btnWeiter.Enabled = True
                    Me.Show()
                End If
            Else
                If BarcodeID = "" And Not Dokumentinfobearbeiten Then
                    DivFnkt.TraceLog("Vor Dokument vervollständigen")
                    w.Dokument_Vervollstaendigen(worddaten)
                    DivFnkt.TraceLog("Nach Dokument vervollständigen")
                    PerfMon.insert_entry(DokumentID & " Start Dokumentbearbeitung")
                    If CreateDocument Then
                    End If

                    Try
                        Globals.Words.Remove(w.DokumentName)
                    Catch ex As Exception

                    End Try

                    Globals.Words.Add(w, w.DokumentName)
                    Try
                        ' A PDF that is not a form is taken out of Globals.Words again.
                        If (w.IsPDF And w.IsPDFForm = False) Then
                            Globals.Words.Remove(w.DokumentName)
                        End If
                    Catch
                    End Try
                    If Not IsNothing(objSpooler) Then
                        If objSpooler.NoEdit = 2 Then
                            Globals.Words.Remove(w.DokumentName)
                        End If
                    End If

                Else
                    ' In the barcode or info-only case, no file is opened. The barcode label is
                    ' updated unless this is an info-only edit, and the edit status is released
                    ' immediately.
                    If Not Dokumentinfobearbeiten Then
                        Me.Update_Bclabel(1)
                    End If
                    DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                    If BedingteRetournierung Then
                        DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
                    End If
                End If
            End If
            worddaten.Dispose()
            doc.Dispose()
            PerfMon.insert_entry(DokumentID & " Ende Dokumenterstellung")

            ' Errors are ignored because the bar may already be closed, as in popup case 0.
            Try
                w.ProgressBar.Close()
                w.ProgressBar.Dispose()
            Catch
            End Try

            If BaseTrefferliste IsNot Nothing Then
                BaseTrefferliste.Update_Details_nach_bearbeitung()
            End If
            ' PDF documents get a notice: one for forms, and another for plain PDFs, which also
            ' set IsPdf.
            If w.IsPDF Then
                If w.IsPDFForm Then
                    MyMsg.Show_HinweisMessage((Profilnr), 7, 91006, 0)
                Else
                    IsPdf = True
                    MyMsg.Show_HinweisMessage((Profilnr), 8, 91005, 0)
                End If

            End If

        Catch ex As Exception
            ' On any failure, `w` is destroyed first and the status is reported with True and the
            ' file name. The user sees text 98 plus the exception message, and two log entries
            ' record the type, title, partner and the wrapper's own error.
            w.Close_And_Destroy()
            In_Bearbeitung = False
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, True, w.DokumentName)
            Dim mystr As String = MyTxt.gettext(98)
            mystr = mystr + vbCrLf + vbCrLf + ex.Message
            MsgBox(mystr, MsgBoxStyle.Critical)

            PerfMon.force_insert_entry("Dok (N): " & ex.Message & "- " & Dokumenttypnr.ToString & " " & txtBezeichnung.Text & " " & txtPartnerInhaber.Text & ": ")
            PerfMon.force_insert_entry("Dok (N): Wordlib Errormessage: " & w.Errormessage)
            w.ProgressBar.Visible = False

            Me.Cursor = Cursors.Default
            ' The UI is restored and the edit status released exactly as on the cancel paths, so
            ' the form can be used again for a retry.
            If CreateDocument Then
                w.Restore(1)
            Else
                w.Restore(2)
            End If
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
            If BedingteRetournierung Then
                DivFnkt.Status_Dokumentbearbeitung(2, DokumentIDBR, False, "")
            End If
            Try
                w.Try_Show_Office_Object()
            Catch
            End Try


            Me.Cursor = Cursors.Default
            btnWeiter.Enabled = True
            Me.Visible = True
            ' The connection is closed with errors ignored, because the failure may have happened
            ' before it was opened or after it was already closed.
            Try
                conn.CloseConnection(True)
            Catch
            End Try
        End Try

    End Sub

End Class
