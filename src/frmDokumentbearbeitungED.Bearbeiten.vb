' Saves a document's metadata from this edit form into the document table, then hands the document
' to the Office wrapper w to be created or edited. Dokument_Bearbeiten loads the document type and
' its Office template and fills a clsDokument from the form controls. It inserts or updates that
' record on an explicitly opened connection, writes COLD index values through
' Cold_Index_Bearbeiten and saves the dependent data. It then branches into a QDF, a PDF or an
' Office path. get_current_Status reads the status a newly inserted record received, and the
' shared flags CreateDocument, BarcodeID and DokumentID steer every branch.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports ElneVex.EDOKALib.Common

Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form

#Region "declarations"


#End Region

#Region "publicdeclarations"


#Region "Comboboxdeklarationen"
    ''' <summary>
    ''' Each combo supplies an id that Dokument_Bearbeiten reads through SelectedValue and converts
    ''' with CInt, so an empty selection fails that conversion and ends in the general error
    ''' handler.
    ''' </summary>
    Private WithEvents mcbverantwortlich As MultiComboBox
    Private WithEvents mcbunterschriftlinks As MultiComboBox
    Private WithEvents mcbunterschriftrechts As MultiComboBox
    Private WithEvents mcbpostzustellung As MultiComboBox
    Private WithEvents mcbkube As MultiComboBox
    Private WithEvents mcbstatus As MultiComboBox
    Private WithEvents mcbzust As MultiComboBox
#End Region

#End Region


    ''' <summary>
    ''' Saves the document record and opens the document for editing; neu decides whether creator,
    ''' retention and processing-time fields are set, while CreateDocument separately decides
    ''' between insert and update. On any exception the catch block undoes the wrapper state,
    ''' reports the error and shows this form again so the user can retry.
    ''' </summary>
    Private Sub Dokument_Bearbeiten(ByVal neu As Boolean)
        Dim mka As edokadb.clsMyKey_Tabelle
        Dim doka As edokadb.clsDokument
        Dim doktyp As edokadb.clsDokumenttyp
        Dim olevorlage As edokadb.clsOffice_vorlage
        Dim param As String


        Dim p As frmImportOffice2010
        Dim anw As Int32

        Dim dt As DataTable
        Dim dt_cold_index As DataTable

        Try
            perfmon.insert_entry("Start Dokumenterstellung/Bearbeitung")

            ' A finished document only gets its notes, assignments and info messages saved; its
            ' record and file are left untouched.
            If Dokument_Ist_Abgeschlossen = True Then
                Notizen_Sichern()
                Dokumentzuordnungen_Sichern()
                Dokumentinfomeldungen_Sichern()
                ' Status code 2 with False ends the processing state for this document; every exit
                ' path below makes the same call.
                DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                Me.Close()
                Exit Sub
            End If

            w.txtPartner = txtPartnerInhaber.Text
            w.txtDokumenttyp = txtBezeichnung.Text

            w.ProgressBar.Info.Text = "Dokument erstellen"
            w.ProgressBar.Bar1a.Value = 10

            w.txtBemerkung_Verantwortlicher = txtBemerkungVerantwortlicher
            Me.Cursor = Cursors.WaitCursor
            mka = New edokadb.clsMyKey_Tabelle
            doka = New edokadb.clsDokument
            doktyp = New edokadb.clsDokumenttyp
            olevorlage = New edokadb.clsOffice_vorlage
            doktyp.cpMainConnectionProvider = conn
            doktyp.iDokumenttypnr = Dokumenttypnr
            doktyp.SelectOne()

            olevorlage.cpMainConnectionProvider = conn
            ' The Office template is always the one the document type points to, so the type must
            ' be loaded before the template.
            olevorlage.iOffice_vorlagenr = doktyp.iOffice_vorlagenr.Value
            olevorlage.SelectOne()



            ' With the Office 2010 setting on, the application number may be replaced by the one
            ' the import form maps to this template; a result of 0 keeps the template's own value.
            If DivFnkt.Get_Office_2010_Param(9) = "True" Then
                p = New frmImportOffice2010(0)
                anw = p.Get_Applikationnr(olevorlage.iOffice_vorlagenr.Value)
                If anw <> 0 Then
                    olevorlage.iAnwendungnr = anw
                End If
                p.Dispose()
            End If

            doka.cpMainConnectionProvider = conn
            ' A new document takes the pre-assigned id without reading the database; an existing
            ' one is loaded first so that fields not set below keep their stored values.
            If CreateDocument = True Then
                doka.sDokumentid = NewDokumentID
            Else
                doka.sDokumentid = EditDokumentid
                doka.SelectOne()
            End If

            doka.iDokumenttypnr = Dokumenttypnr

            doka.iNrpar00 = txtPartnerInhaberNr.Text

            doka.bAktiv = True

            doka.bAmsdokument = False
            doka.bAuserstuebernahme = False
            doka.bAusgangsarchiviert = False
            doka.daArchivierungsdatum = DateTimePicker3.Value

            If DateTimePicker2.Value Is System.DBNull.Value Then
                doka.daTermin = "01.01.1900"
            Else
                doka.daTermin = DateTimePicker2.Value
            End If

            doka.bBereit_zur_archivierung = False
            ' The flag is derived only from the displayed status text, so it is set only when the
            ' text matches exactly.
            If mcbstatus.Text = "Bereit für Ausgangsarchivierung" Then doka.bBereit_zur_archivierung = True


            doka.bEingangsarchiviert = False
            doka.bGesperrt = cGesperrt.Checked

            If cGesperrt.Checked = True Then
                doka.daGesperrtam = Now()
            End If

            doka.bUnvollstaendig = False
            doka.bZu_retournieren = doktyp.bZu_retournieren.Value

            doka.iColdstatus = 0

            doka.iMutierertieam = CInt(mcbteam.SelectedValue)


            ' Retention periods, processing time and reminder days are copied from the document
            ' type only when the record is new; later edits keep the values stored at creation.
            If neu Then
                doka.iErsteller = MitarbeiterNr
                doka.iErstellerteam = CInt(mcbteam.SelectedValue)
                doka.daErstelltam = Now()
                doka.iMutierer = MitarbeiterNr
                doka.iMutiererteam = CInt(mcbteam.SelectedValue)
                doka.daMutiertam = Now()
                If bckdokument = True Then
                    doka.iBck = 1
                Else
                    doka.iBck = 1
                End If
                doka.iAufbewahrung_elektronisch = doktyp.iAufbewahrungsfrist_elektronisch.Value
                doka.iAufbewahrung_phaysisch = doktyp.iAufbewahrungsfrist_physisch.Value
                doka.iBearbeitung_nach_abschluss = doktyp.iTage_mutation.Value
                doka.iBearbeitungszeit_in_minuten = doktyp.iDbearbeitungszeit.Value
                doka.iMonierung_in_tagen = doktyp.iAnzahl_tage.Value
            Else
                doka.iMutierer = MitarbeiterNr
                doka.iMutierertieam = CInt(mcbteam.SelectedValue)
                doka.daMutiertam = Now()
            End If

            doka.iUnterschriftlinks = CInt(mcbunterschriftlinks.SelectedValue)
            doka.iUnterschriftrechts = CInt(mcbunterschriftrechts.SelectedValue)
            doka.iVerantwortlich = CInt(mcbverantwortlich.SelectedValue)
            doka.bVertraulich = cvertraulich.Checked
            doka.sZustelladresse = txtZustelladresse.Text
            doka.sAnredezustelladresse = txtAnredeZusteller.Text
            ' The radio button decides which combo supplies the responsible person, and
            ' bZustaendig_kube records which one was used.
            If rbZustaendigKube.Checked = True Then
                doka.iZustaendiger = CInt(mcbkube.SelectedValue)
            Else
                doka.iZustaendiger = CInt(mcbzust.SelectedValue)
            End If

            doka.iPostzustellung = CInt(mcbpostzustellung.SelectedValue)
            doka.bZustaendig_kube = rbZustaendigKube.Checked

            If cGesperrt.Checked = True Then
                doka.iGesperrt_durch = MitarbeiterNr
                doka.daGesperrtam = Now()
            Else
                doka.iGesperrt_durch = 0
            End If
            doka.iMa_ausgangsarchivierung = 0
            doka.iMa_eingangsarchivierung = 0
            doka.iMitarbeiternr = MitarbeiterNr
            doka.sBemerkung = txtBemerkung.Text
            doka.sColddokumentid = ""
            doka.iAnzeigeStatus = 0
            doka.sBezeichnung = txtBezeichnung.Text

            ' A new document gets no status from the combo; its status is set by Statushandling
            ' after the insert.
            If CreateDocument = False Then
                doka.iStatusnr = CInt(mcbstatus.SelectedValue)
            End If

            doka.daErstellungsdatum = DateTimePicker1.Value

            ' The file name is the template prefix plus the document id plus an extension chosen
            ' by application number, e.g. prefix "AB", id "123", application 4 gives "AB123.docx".
            ' Numbers 3, 12 and 13 all give .pdf, and a number not listed leaves sDokumentname as
            ' it was.
            Select Case olevorlage.iAnwendungnr.Value
                Case 1
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".doc"
                Case 2
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".xls"
                Case 3
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".pdf"
                Case 4
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".docx"
                Case 5
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".docm"
                Case 6
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".dotx"
                Case 7
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".dotm"
                Case 8
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".xlsx"
                Case 9
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".xlsm"
                Case 10
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".xltx"
                Case 11
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".xltm"
                Case 12
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".pdf"
                Case 13
                    doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".pdf"
            End Select
            ' A "QDF" prefix, in any letter case, overrides the extension chosen above.
            If UCase(olevorlage.sPrefix_dokumentname.Value) = "QDF" Then
                doka.sDokumentname = olevorlage.sPrefix_dokumentname.Value & doka.sDokumentid.Value & ".qdf"
            End If


            If CreateDocument = True Then
                doka.iDokdurchkubeweitergegeben = 0
            End If

            ' Once the flag is 1 it stays 1; otherwise the first cell of query 13 decides, so a
            ' value of 1 there sets it and anything else clears it.
            If doka.iDokdurchkubeweitergegeben.Value <> 1 Then
                dt = Generic_Select(13)
                If dt.Rows(0)(0) = 1 Then
                    doka.iDokdurchkubeweitergegeben = 1
                Else
                    doka.iDokdurchkubeweitergegeben = 0
                End If
                dt.Dispose()
            End If

            ' param receives the local file path used below, both for creating the Office file and
            ' for loading an existing one from the database.
            param = DivFnkt.Get_Filename(doka.sDokumentname.Value, txtPartnerInhaberNr.Text)


            ' The connection is opened here and closed again before Cold_Index_Bearbeiten runs,
            ' because that method opens the same connection once for each row it writes.
            conn.OpenConnection()

            If CreateDocument = True Then
                ' The COLD folder and schema come from columns 0 and 1 of the first row of query
                ' 14, so that query must return at least one row for the insert to happen.
                dt_cold_index = Generic_Select(14)
                doka.sColdfolder = CStr(dt_cold_index.Rows(0)(0))
                doka.sColdschema = CStr(dt_cold_index.Rows(0)(1))
                doka.Insert()

                dt_cold_index.Dispose()

                Dim statushandling As New Statushandling()
                ' The status is created only after the insert, because it refers to the stored
                ' document id; the status it produced is then read back and written with a second
                ' Update.
                statushandling.Status_Erstellen(doka.sDokumentid.Value, False)
                statushandling.Dispose()

                doka.iStatusnr = get_current_Status(doka.sDokumentid.Value)
                doka.bBl_scan = Use_BL_Status
                doka.bBldossier = Use_BL_Status
                doka.Update()


            Else
                doka.Update()
            End If
            conn.CloseConnection(True)
            DokumentID = doka.sDokumentid.Value

            ' Index type 2 is written for documents flagged bckdokument; other documents get type
            ' 1, plus type 2 when they must be returned.
            If bckdokument = True Then
                Cold_Index_Bearbeiten(2)
            Else
                Cold_Index_Bearbeiten(1)
                If zu_retournieren Then
                    Cold_Index_Bearbeiten(2)
                End If
            End If

            perfmon.insert_entry("'-- Begin Dokumentdaten sichern")

            DokumentID = doka.sDokumentid.Value

            ' The dependent data is saved after the record exists, so that each save can refer to
            ' DokumentID.
            Dokumentwerte_Sichern()

            Notizen_Sichern()
            Dokumentzuordnungen_Sichern()
            Dokumentersetzen_Sichern()
            Dokumentinfomeldungen_Sichern()
            Dokumentfunktionen_sichern()
            ' The history entry uses the status held by doka, which for a new document is the one
            ' read back after the insert.
            Status_History(doka.iStatusnr.Value)

            perfmon.insert_entry("'-- Ende Dokumentdaten sichern")

            ' The progress bar is shown only for an interactive run, meaning no barcode and not
            ' editing document info.
            If BarcodeID = "" And Dokumentinfobearbeiten = False Then
                w.ProgressBar.Show()
                w.ProgressBar.Info.Text = "Dokumentwerte zusammenstellen"
                w.ProgressBar.Bar1a.Value = 10
            End If

            perfmon.insert_entry("'-- Begin Dokumentwerte zusammenstellen")
            ' dt holds the field values that are merged into the document; every branch below
            ' consumes it.
            dt = Dokumentwerte(doka.sDokumentid.Value)
            perfmon.insert_entry("'--Ende Dokumentwerte zusammenstellen")

            DokumentID = doka.sDokumentid.Value
            ' QDF is checked before PDF, so a template with a QDF prefix takes this branch even
            ' when its application number would select PDF.
            If UCase(olevorlage.sPrefix_dokumentname.Value) = "QDF" Then
                qdf_bearbeiten(olevorlage.iOffice_vorlagenr.Value, doka.sDokumentname.Value, dt)

                w.DokumentID = DokumentID
                w.CreateDoc = True
                w.Restore(1)


                w.ProgressBar.Close()
                Me.Cursor = Cursors.Default
                btnWeiter.Enabled = False
                DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                Me.Close()
                Exit Sub


            End If

            ' Applications 3, 12 and 13 are the ones named .pdf above; they are processed by
            ' pdf_bearbeiten and never reach the Office wrapper.
            If olevorlage.iAnwendungnr.Value = 3 Or olevorlage.iAnwendungnr.Value = 12 Or olevorlage.iAnwendungnr.Value = 13 Then
                pdf_bearbeiten(olevorlage.iOffice_vorlagenr.Value, doka.sDokumentname.Value, dt)

                w.DokumentID = DokumentID
                w.CreateDoc = True
                w.Restore(1)


                w.ProgressBar.Close()
                Me.Cursor = Cursors.Default
                btnWeiter.Enabled = False
                DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                Me.Close()
                Exit Sub
            End If


            w.DokumentID = doka.sDokumentid.Value
            w.DokumentName = doka.sDokumentname.Value


            If CreateDocument = True Then
                w.CreateDoc = True
                If BarcodeID = "" Then
                    ' A False result means the document could not be created or the user
                    ' cancelled, so the form stays open and Weiter is re-enabled for another
                    ' attempt.
                    If w.Create_Dokument_Before_Fill(doka.iDokumenttypnr.Value, dt, param, "") = False Then
                        w.ProgressBar.Visible = False
                        w.Restore(1)
                        'Wenn das Dokument nicht erstellt werden kann bzw. 'abbrechen' gedrückt wurde
                        Me.Cursor = Cursors.Default
                        btnWeiter.Enabled = True
                        DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                        Exit Sub
                    End If
                End If
            Else
                'Dokument in die Objekte von Word laden
                If BarcodeID = "" And Dokumentinfobearbeiten = False Then
                    ' An existing document is copied from the database to the path in param and
                    ' opened there; with a barcode or in info-only mode nothing is opened.
                    w.CreateDoc = False
                    Dim docmgmt As New DocMgmt
                    docmgmt.Get_From_DB(DokumentID, param, "")
                    w.Open_Document(param, dt, doka.iDokumenttypnr.Value)
                End If
            End If

            Me.Hide()


            If Dokumentcoldindex_Changed = True Then
                w.dokumentidalt = Dokumentidalt
                ' The last table of general_ds is copied so that the wrapper keeps its own
                ' snapshot of the changed COLD index.
                w.save_dokumentcoldindex = general_ds.Tables(general_ds.Tables.Count - 1).Copy
                w.Dokumentcoldindex_Changed = Dokumentcoldindex_Changed
                w.dokumentid_changed = dokumentid_changed
                w.dokumentcoldindex_status = dokumentcoldindex_status
                w.Ersetzte_Dokumente_Reaktivieren = Ersetzte_Dokumente_Reaktivieren
            End If

            If cdokumentwerteanzeigen.Checked = True Then
                perfmon.insert_entry("'-- Begin Dokumentwerte anzeigen")
                Dim fd As New frmDokumentwerte
                fd.WordData = dt
                ' -1 matches none of the branches below, so a dialog closed without setting isOk
                ' leads to no further action.
                fd.isOk = -1
                Me.Cursor = Cursors.Default

                fd.ShowDialog()
                perfmon.insert_entry("'-- Ende Dokumentwerte anzeigen")

                ' 0 discards the opened document, 1 completes it and keeps editing, and 2 returns
                ' to this form; Restore takes 1 after creation and 2 after editing.
                If fd.isOk = 0 Then
                    fd.Dispose()

                    w.CloseDoc()
                    w.ProgressBar.Close()
                    If CreateDocument = True Then
                        w.Restore(1)
                    Else
                        w.Restore(2)
                    End If

                    DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                ElseIf fd.isOk = 1 Then
                    fd.Dispose()
                    w.Dokument_Vervollstaendigen(dt)
                    perfmon.insert_entry(DokumentID & " Start Dokumentbearbeitung")

                    If CreateDocument = True Then
                        DivFnkt.Status_Dokumentbearbeitung(1, DokumentID, True, w.DokumentName)
                    End If


                    ' Removing any earlier entry with the same key first lets Add succeed, since
                    ' the collection rejects a duplicate key.
                    Try
                        Words.Remove(w.DokumentName)
                    Catch ex As Exception
                    End Try

                    Words.Add(w, w.DokumentName)

                    If IsNothing(objSpooler) = False Then
                        ' NoEdit 2 removes the wrapper from Words again right after it was
                        ' registered.
                        If objSpooler.NoEdit = 2 Then
                            Words.Remove(w.DokumentName)
                        End If
                    End If

                ElseIf fd.isOk = 2 Then
                    fd.Dispose()
                    If CreateDocument = True Then
                        w.Restore(1)
                    Else
                        w.Restore(2)
                    End If
                    DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")
                    ' The record already exists now, so clearing CreateDocument makes a later run
                    ' take the update branch instead of inserting a second time.
                    CreateDocument = False
                    btnWeiter.Enabled = True
                    Me.Show()
                End If

            Else
                ' Delete marks each empty row, and AcceptChanges then drops the marked rows from
                ' dt before it is merged.
                If DivFnkt.RemoveXdata(Dokumenttypnr) = True Then
                    Dim r As DataRow
                    For Each r In dt.Rows
                        If r("xvalue").ToString = "" Then 'wenn das Feld leer ist, aus der Tabelle löschen
                            r.Delete()
                        End If
                    Next
                    dt.AcceptChanges()

                End If
                w.Dokument_Vervollstaendigen(dt)
                perfmon.insert_entry(DokumentID & " Start Dokumentbearbeitung")
            End If

            dt.Dispose()
            doka.Dispose()

            perfmon.insert_entry(DokumentID & " Ende Dokumenterstellung")

            Try
                w.ProgressBar.Close()
                w.ProgressBar.Dispose()
            Catch
            End Try


        Catch ex As Exception
            ' The wrapper is closed before the status is reset, and the status call with True
            ' passes the wrapper's document name.
            w.Close_And_Destroy()
            In_Bearbeitung = False
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, True, w.DokumentName)
            Dim s As String = MyTxt.gettext(98)
            s = s & vbCrLf & vbCrLf & ex.Message
            MsgBox(s, MsgBoxStyle.Critical)

            ' force_insert_entry logs the error with the document type, description and partner,
            ' followed by the wrapper's own error text.
            perfmon.force_insert_entry("Dok (E): " & ex.Message & "- " & Dokumenttypnr.ToString & " " & txtBezeichnung.Text & " " & txtPartnerInhaber.Text & ": ")
            perfmon.force_insert_entry("Dok (E): Wordlib Errormessage: " & w.Errormessage)

            w.ProgressBar.Visible = False
            Me.Cursor = Cursors.Default
            If CreateDocument = True Then
                w.Restore(1)
            Else
                w.Restore(2)
            End If
            DivFnkt.Status_Dokumentbearbeitung(2, DokumentID, False, "")

            ' Showing the Office object is attempted without letting a second failure hide the
            ' original error message.
            Try
                w.Try_Show_Office_Object()
            Catch ex2 As Exception
            End Try

            Me.Cursor = Cursors.Default
            btnWeiter.Enabled = True
            Me.Visible = True
            ' The connection may already be closed at this point, so a failure while closing it is
            ' ignored.
            Try
                conn.CloseConnection(True)
            Catch
            End Try
        End Try
    End Sub

    Private Function get_current_Status(ByVal dokumentid As String) As Int64
        Dim cmdC As New SqlCommand()
        cmdC.CommandText = "dbo.SP_Dokumentbearbeitung_current_status"
        cmdC.CommandType = CommandType.StoredProcedure

        Dim dt As New DataTable
        Dim da As SqlDataAdapter

        da = New SqlDataAdapter(cmdC)

        cmdC.Connection = conn.scoDBConnection
        Try
            cmdC.Parameters.Add(New SqlParameter("@statustext", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                CType(CType(10, Byte), Byte), CType(CType(0, Byte), Byte), _
                "", DataRowVersion.Proposed, mcbstatus.Text))
            cmdC.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, _
                CType(CType(10, Byte), Byte), CType(CType(0, Byte), Byte), _
                "", DataRowVersion.Proposed, dokumentid))
            cmdC.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, _
                CType(CType(10, Byte), Byte), CType(CType(0, Byte), Byte), _
                "", DataRowVersion.Proposed, 0))

            ' Fill executes the procedure; the output parameter is read only after it returns,
            ' when its value has been set.
            da.Fill(dt)
            get_current_Status = CType(cmdC.Parameters.Item("@currentstatus").Value, Int64)
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the command is disposed
            ' in Finally in both cases.
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmdC.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmdC.Dispose()
            da.Dispose()
        End Try
    End Function

    Private Sub Update_Bclabel(ByVal typ As Integer)
        ' Without a barcode there is no label to update.
        If BarcodeID = "" Then Exit Sub
        Dim barcode As New edokadb.clsBarcodeetikette
        barcode.cpMainConnectionProvider = conn
        barcode.iBarcodenr = BarcodeID
        barcode.SelectOne()
        conn.OpenConnection()

        ' With type 2 on a new document the label's document id is cleared; otherwise the label is
        ' linked to DokumentID.
        If typ = 2 And CreateDocument = True Then
            barcode.sDokumentid = ""
        Else
            barcode.sDokumentid = DokumentID
        End If
        barcode.iMutierer = MitarbeiterNr
        barcode.daMutiert_am = Now()
        barcode.Update()
        conn.CloseConnection(True)
    End Sub
    ''' <summary>
    ''' Writes the entered field values into the document's COLD index after COLD_Index_Sichern has
    ''' stored the index of the given type. The connection must be closed on entry, because each
    ''' qualifying row opens it and Open fails on a connection that is already open.
    ''' </summary>
    Public Sub Cold_Index_Bearbeiten(ByVal indextyp As Integer)
        Dim dtcold As DataTable = COLD_Index_Sichern(indextyp)


        Dim dt As DataTable = DataSet1.Tables.Item(0)
        For i = 0 To dt.Rows.Count - 1
            ' Rows without a COLD field number and rows whose number is 0 or less are skipped,
            ' e.g. rows holding DBNull, 0 and 5 lead to a single update for field 5.
            If dt.Rows(i)("cold_indexfeld") Is DBNull.Value Then
                Continue For
            End If
            If dt.Rows(i)("cold_indexfeld") > 0 Then
                Dim cmd As New SqlCommand()
                cmd.CommandText = "dbo.SP_Dokument_Cold_Index_Update"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Connection = conn.scoDBConnection
                ' Each row opens and closes the connection itself, so no connection stays open
                ' between rows or after the loop.
                cmd.Connection.Open()

                Try
                    cmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, _
                        CType(CType(10, Byte), Byte), CType(CType(0, Byte), Byte), _
                        "", DataRowVersion.Proposed, DokumentID))
                    cmd.Parameters.Add(New SqlParameter("@coldfeldnr", SqlDbType.Int, 4, ParameterDirection.Input, True, _
                        CType(CType(10, Byte), Byte), CType(CType(0, Byte), Byte), _
                        "", DataRowVersion.Proposed, dt.Rows(i)("cold_indexfeld")))
                    cmd.Parameters.Add(New SqlParameter("@value", SqlDbType.VarChar, 255, ParameterDirection.Input, True, _
                        CType(CType(10, Byte), Byte), CType(CType(0, Byte), Byte), _
                        "", DataRowVersion.Proposed, dt.Rows(i)("feldwert")))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' The wrapped message names the stored procedure, and the original error is
                    ' kept as the inner exception.
                    Throw New Exception("Dokument_Cold_Index_Update::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
                Finally
                    cmd.Connection.Close()
                    cmd.Dispose()
                End Try
            End If
        Next
        dtcold.Dispose()
        dt.Dispose()
    End Sub
End Class
