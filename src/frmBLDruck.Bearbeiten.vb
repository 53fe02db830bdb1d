' Saves the header record of a delivery document to the database, then creates or reopens the
' matching Office file and, outside edit mode, queues a print job for it. Dokument_Bearbeiten is
' the main path. It loads the template, fills the shared doc object from the form controls, and
' inserts or updates it on the shared conn. It then writes the index and value data, builds the
' value table and passes it to w. The helper functions each call one stored procedure and return
' its output parameter. Bearbeitungsstatus leaves conn closed, so any caller must reopen conn
' before it uses conn again.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports C1.Win.C1List
Imports Microsoft.Office.Interop
Imports EDOKALib.Common
Imports EDOKALib.BusinessFacade

Partial Public Class frmBLDruck
    Inherits System.Windows.Forms.Form

#Region "Documentcreation"

    ''' <summary>
    ''' neu selects whether creator, retention and processing-time fields are set (new record) or
    ''' only the modifier fields. CreateDocument, in contrast, decides between Insert and SelectOne
    ''' and between building a new file and loading the stored one.
    ''' </summary>
    Private Sub Dokument_Bearbeiten(ByVal neu As Boolean)
        Try
            w.txtPartner = Me.BKPAR00
            w.txtDokumenttyp = ""
            w.ProgressBar.Show()
            w.ProgressBar.Bar1a.Value = 5
            w.ProgressBar.Info.Text = "Dokumentdaten speichern"
            Me.Cursor = Cursors.WaitCursor

            Dim m_criteria As New edokadb.clsMyKey_Tabelle


            ' The template row supplies iAnwendungnr and the name prefix, and these two values
            ' decide the file name and extension further down.
            Dim VorlageDocOb As New edokadb.clsOffice_vorlage
            VorlageDocOb.cpMainConnectionProvider = conn
            VorlageDocOb.iOffice_vorlagenr = Dokumenttyp.iOffice_vorlagenr.Value
            VorlageDocOb.SelectOne()

            'Get correct Word App (Ribbon)
            Dim _appnr As Int32
            ' When this parameter is the string "True", the application number from
            ' frmImportOffice2010 replaces the template's own. A result of 0 keeps the template
            ' value, so the template's number then decides the extension.
            If DivFnkt.Get_Office_2010_Param(9) = "True" Then
                Dim office As frmImportOffice2010
                office = New frmImportOffice2010(0)
                _appnr = office.Get_Applikationnr(VorlageDocOb.iOffice_vorlagenr.Value)
                If _appnr <> 0 Then VorlageDocOb.iAnwendungnr = _appnr
                office.Dispose()
            End If

            'Create Document Objekt
            doc.cpMainConnectionProvider = conn

            ' A new document has no row yet, so only the id is set. An existing document is read
            ' first, so every field not assigned below keeps its stored value.
            If Me.CreateDocument Then
                'für create: keine Dokumentid, kann in edex_bl nicht mitgegeben werden
                doc.sDokumentid = Me.Dokumentid
                Call DivFnkt.Status_Dokumentbearbeitung(1, doc.sDokumentid.Value, True, "")
            Else
                doc.sDokumentid = Me.Dokumentid
                doc.SelectOne()
            End If


            doc.iDokumenttypnr = Me.Dokumenttypnr
            doc.iNrpar00 = Me.NRPAR00
            doc.bAktiv = True
            doc.bAmsdokument = False
            doc.bAuserstuebernahme = False
            doc.bAusgangsarchiviert = False
            doc.daArchivierungsdatum = Now.ToShortDateString()
            doc.iStatus_edoka_batch_ausgang = Nothing
            doc.daTermin = "01.01.1900"
            doc.bBereit_zur_archivierung = False
            ' The archiving flag is set only when the status combo text matches this exact string.
            ' Any other status, including an empty selection, leaves it False.
            If Me.mcbstatus.Text = "Bereit für Ausgangsarchivierung" Then
                doc.bBereit_zur_archivierung = True
            End If
            doc.bEingangsarchiviert = False
            doc.bGesperrt = False
            doc.bUnvollstaendig = False
            doc.bZu_retournieren = Dokumenttyp.bZu_retournieren.Value
            doc.iColdstatus = 0
            doc.iMutierertieam = CInt(Me.mcbteam.SelectedValue)


            ' Only new records get creator data and the retention and monitoring periods copied
            ' from Dokumenttyp. An edit keeps the stored periods and refreshes only the modifier
            ' fields.
            If neu Then
                doc.iErsteller = MitarbeiterNr
                doc.iErstellerteam = CInt(Me.mcbteam.SelectedValue)
                doc.daErstelltam = Now


                doc.iMutierer = MitarbeiterNr
                doc.iMutiererteam = CInt(Me.mcbteam.SelectedValue)
                doc.daMutiertam = Now


                If Globals.bckdokument Then
                    doc.iBck = 1
                Else
                    doc.iBck = 1
                End If

                doc.iAufbewahrung_elektronisch = Dokumenttyp.iAufbewahrungsfrist_elektronisch.Value
                doc.iAufbewahrung_phaysisch = Dokumenttyp.iAufbewahrungsfrist_physisch.Value
                doc.iBearbeitung_nach_abschluss = Dokumenttyp.iTage_mutation.Value
                doc.iBearbeitungszeit_in_minuten = Dokumenttyp.iDbearbeitungszeit.Value
                doc.iMonierung_in_tagen = Dokumenttyp.iAnzahl_tage.Value

            Else
                'Update
                doc.iMutierer = MitarbeiterNr
                doc.iMutierertieam = CInt(Me.mcbteam.SelectedValue)
                doc.daMutiertam = Now

            End If
            doc.iUnterschriftlinks = 0
            ' The right signature comes from its combo only when cbDel2Page is checked. Otherwise
            ' it is 0, and the left signature is always 0.
            If cbDel2Page.Checked = True Then
                doc.iUnterschriftrechts = CInt(Me.mcbunterschriftrechts.SelectedValue)
            Else
                doc.iUnterschriftrechts = 0
            End If


            doc.iVerantwortlich = MitarbeiterNr
            doc.bVertraulich = 0
            doc.sZustelladresse = Me.txtZustelladresse.Text
            doc.sAnredezustelladresse = Me.txtAnredeZusteller.Text
            doc.iZustaendiger = CInt(Me.mcbzust.SelectedValue)
            doc.iPostzustellung = 0
            doc.bZustaendig_kube = True
            doc.iGesperrt_durch = 0
            doc.iMa_ausgangsarchivierung = 0
            doc.iMa_eingangsarchivierung = 0
            doc.iMitarbeiternr = MitarbeiterNr
            doc.sBemerkung = Me.txtbemerkung.Text
            doc.sColddokumentid = ""
            doc.sBezeichnung = Me.Dokumenttyp.sBezeichnung.Value
            ' For an edit the status comes from the combo. For a new document it is set after the
            ' insert from the status procedure, because no row exists yet.
            If Me.CreateDocument = False Then
                doc.iStatusnr = CInt(Me.mcbstatus.SelectedValue)
            End If
            doc.daErstellungsdatum = Me.DateTimePicker1.Value


            'create DOKUMENTNAME
            Select Case VorlageDocOb.iAnwendungnr.Value
                Case 1
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".doc"
                Case 2
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".xls"
                Case 3
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".pdf"
                Case 4
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".docx"
                Case 5
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".docm"
                Case 6
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".dotx"
                Case 7
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".dotm"
                Case 8
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".xlsx"
                Case 9
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".xlsm"
                Case 10
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".xltx"
                Case 11
                    doc.sDokumentname = VorlageDocOb.sPrefix_dokumentname.Value & doc.sDokumentid.Value & ".xltm"
            End Select

            ' A new document starts this flag at 0, so the parameter query below always runs for
            ' it.
            If CreateDocument Then
                doc.iDokdurchkubeweitergegeben = 0
            End If

            ' A flag that is already 1 is kept without a query. Otherwise the first cell of
            ' Generic_Select(13) decides: 1 sets the flag, and any other value clears it.
            If doc.iDokdurchkubeweitergegeben.Value <> 1 Then
                Dim dtpar As DataTable = Me.Generic_Select(13)
                If dtpar.Rows(0)(0) = 1 Then
                    doc.iDokdurchkubeweitergegeben = 1

                Else
                    doc.iDokdurchkubeweitergegeben = 0
                End If
                dtpar.Dispose()
            End If

            ' The local file name is derived from the final document name and the partner number,
            ' so it must follow the name selection above.
            Dim _filename As String = DivFnkt.Get_Filename(doc.sDokumentname.Value, NRPAR00.ToString)
            conn.OpenConnection()
            ' On create, the first row of Generic_Select(14) gives the cold folder (column 0) and
            ' schema (column 1). The insert is followed by Status_Erstellen, and the resulting
            ' status is read back into iStatusnr.
            If Me.CreateDocument Then

                Dim dt1 As DataTable
                dt1 = Generic_Select(14)
                doc.sColdfolder = CStr(dt1.Rows(0)(0))
                doc.sColdschema = CStr(dt1.Rows(0)(1))
                doc.iAnzeigeStatus = 0
                doc.bBl_scan = False
                doc.bBldossier = False
                Try

                    ' The error is shown here and then rethrown. The outer Catch therefore still
                    ' runs and deletes the delivery record for this document.
                    doc.Insert()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Throw
                End Try
                dt1.Dispose()
                Dim st As New elneVex.Statushandling
                st.Status_Erstellen(doc.sDokumentid.Value, False)
                st.Dispose()
                doc.iStatusnr = get_current_Status(doc.sDokumentid.Value)
                doc.sBedRDokumentid = ""
            Else
                'Status für Edit ermitteln
                Dim st As New Statushandling

                ' Bearbeitungsstatus closes conn in its Finally block. The OpenConnection below is
                ' therefore needed before doc.Update can run on the connection.
                Dim laststatus As Integer = Bearbeitungsstatus(doc.sDokumentid.Value)
                ' The history entry uses the status computed from the stored procedure together
                ' with the currently selected responsible person.
                st.insert_history_status(laststatus, Me.Dokumentid, Me.mcbverantwortlich.SelectedValue)
                st.Dispose()
                doc.iStatusnr = laststatus
                conn.OpenConnection()

            End If
            ' Both branches clear the reference id and the returned flag before the single Update
            ' that follows.
            doc.sBedRDokumentid = ""
            doc.bBedRRetourniert = 0
            'Datenupdate Dokument
            doc.Update()
            Call DivFnkt.Journal_Dokumentzugriff(Me.Dokumentid, "Bearbeiten", 0, 0, "", "")
            'COMMIT

            conn.CloseConnection(True)
            Me.Dokumentid = doc.sDokumentid.Value
            ' Index type 1 is written for every document. Type 2 is written only when the document
            ' type must be returned.
            Call Cold_Index_Bearbeiten(1, Me.Dokumentid)
            If Dokumenttyp.bZu_retournieren.Value Then
                Call Cold_Index_Bearbeiten(2, Me.Dokumentid)
            End If
            PerfMon.insert_entry("'-- Begin Dokumentdaten sichern")
            'Sicherung von Dokumentenwerten in der MSSQL-Datenbank (non-COLD))
            Me.Dokumentid = doc.sDokumentid.Value
            ' Dokumentwerte_Sichern and Status_History run after the commit, so they see the saved
            ' id and final status.
            Call Me.Dokumentwerte_Sichern()
            w.ProgressBar.Bar1a.Value = 7
            w.ProgressBar.Info.Text = "Dokumentdaten speichern "

            w.ProgressBar.Bar1a.Value = 9
            w.ProgressBar.Info.Text = "Dokumentdaten speichern "
            'History Status
            Call Status_History(doc.iStatusnr.Value, Me.Dokumentid)
            PerfMon.insert_entry("'-- Ende Dokumentdaten sichern")

            w.ProgressBar.Show()
            w.ProgressBar.Bar1a.Value = 11
            w.ProgressBar.Info.Text = "Dokumentwerte zusammenstellen"
            Dim _Documentvalues As DataTable

            PerfMon.insert_entry("'-- Begin Dokumentwerte zusammenstellen")
            ' The value table built here feeds both the creation path and the open path, and is
            ' reused for Dokument_Vervollstaendigen.
            _Documentvalues = Dokumentwerte(doc.sDokumentid.Value)

            PerfMon.insert_entry("'--Ende Dokumentwerte zusammenstellen")
            Me.Dokumentid = doc.sDokumentid.Value
            w.DokumentID = doc.sDokumentid.Value

            w.DokumentName = doc.sDokumentname.Value
            w.Dokumentidbr = ""


            'Create Document
            If CreateDocument = True Or Editmode Then
                DivFnkt.TraceLog("Vor Dokumenterstellung")
                w.CreateDoc = True
                If w.Create_Dokument_Before_Fill(doc.iDokumenttypnr.Value, _Documentvalues, _filename, "") = False Then
                    w.ProgressBar.Visible = False
                    w.Restore(1)
                    Me.Cursor = Cursors.Default
                    btnWeiter.Enabled = True
                    Call DivFnkt.Status_Dokumentbearbeitung(2, Me.Dokumentid, False, "")
                    Exit Sub
                End If
            Else
                ' Outside create and edit mode, the stored file is fetched from the database to
                ' _filename and opened with the current values.
                w.CreateDoc = False
                Dim do_mgmt As New DocMgmt
                do_mgmt.Get_From_DB(Me.Dokumentid, _filename, "")
                w.Open_Document(_filename, _Documentvalues, doc.iDokumenttypnr.Value)

            End If
            ' The form is hidden while the document is being completed. The Catch block shows it
            ' again if a later step fails.
            Me.Hide()

            ' Cold-index change data held in Globals is handed to w. The saved index is a copy of
            ' the last table in general_ds, so later changes to the dataset do not affect it.
            If Globals.Dokumentcoldindex_Changed Then

                w.dokumentidalt = Globals.Dokumentidalt
                w.save_dokumentcoldindex = Globals.general_ds.Tables(Globals.general_ds.Tables.Count - 1).Copy
                w.Dokumentcoldindex_Changed = Globals.Dokumentcoldindex_Changed
                w.dokumentid_changed = Globals.dokumentid_changed
                w.dokumentcoldindex_status = Globals.dokumentcoldindex_status
                w.Ersetzte_Dokumente_Reaktivieren = Globals.Ersetzte_Dokumente_Reaktivieren
            End If

            DivFnkt.TraceLog("Vor Dokument vervollständigen")
            w.Dokument_Vervollstaendigen(_Documentvalues)
            PerfMon.insert_entry(Me.Dokumentid & " Start Dokumentbearbeitung")
            ' Any earlier entry under the same document name is removed before Add. The empty
            ' Catch covers the case where no such entry exists.
            Try
                Words.Remove(w.DokumentName)
            Catch
            End Try
            Words.Add(w, w.DokumentName)
            _Documentvalues.Dispose()
            doc.Dispose()


            'PrintDoc
            Globals.PerfMon.insert_entry(Me.Dokumentid & " Ende Dokumenterstellung")

            ' The entry is removed again once completion has finished. Closing the progress bar
            ' ignores errors, for example when it is already closed.
            Words.Remove(w.DokumentName)
            Try
                w.ProgressBar.Close()
                w.ProgressBar.Dispose()
            Catch
            End Try

            ' Edit mode stops after saving. Only the normal path creates a print job for the
            ' delivery and the BL dossier.
            Dim frmbla As New frmBLAuslieferungen
            frmbla.MdiParent = Me.ParentForm
            'Beendet Bearbeitung
            If Me.Editmode = False Then
                frmbla.Create_PrintJob(Me.Aushaendigungnr, Me.BLDossier)
            End If

            Call DivFnkt.Status_Dokumentbearbeitung(2, Me.Dokumentid, False, "")
        Catch ex As Exception
            'Löschen Auslieferung bei Fehler:
            Dim _msg As String
            ' For a new document, the delivery record named by Aushaendigungnr is selected and
            ' deleted, so a failed creation leaves no delivery record behind.
            If Me.CreateDocument Then
                Dim _clsAuslieferung As New ElneVex.edokadb.clsEDEX_BL_Auslieferung
                _clsAuslieferung.cpMainConnectionProvider = ElneVex.Globals.conn
                _clsAuslieferung.iAuslieferungnr = Me.Aushaendigungnr
                _clsAuslieferung.SelectOne()
                _clsAuslieferung.Delete()
                _clsAuslieferung.Dispose()
            End If
            w.Close_And_Destroy()
            Globals.In_Bearbeitung = False
            ' The status is reported as ended twice: first with the error flag and the document
            ' name, and again below without them.
            Call DivFnkt.Status_Dokumentbearbeitung(2, Me.Dokumentid, True, w.DokumentName)
            _msg = Globals.MyTxt.gettext(98)
            _msg &= vbCrLf & vbCrLf & ex.Message
            MsgBox(_msg, MsgBoxStyle.Critical)
            Globals.PerfMon.force_insert_entry("Dok (N): " & ex.Message & "- " & Me.Dokumenttypnr.ToString & " " & Me.Dokumenttyp.sBezeichnung.Value & " " & Me.BKPAR00 & ": ")
            Globals.PerfMon.force_insert_entry("Dok (N): Wordlib Errormessage: " & w.Errormessage)
            w.ProgressBar.Visible = False
            Me.Cursor = Cursors.Default
            ' Restore gets 1 after a failed creation and 2 after a failed edit, matching the two
            ' ways the document was prepared.
            If CreateDocument Then
                w.Restore(1)
            Else
                w.Restore(2)
            End If


            Call DivFnkt.Status_Dokumentbearbeitung(2, Me.Dokumentid, False, "")
            Me.Cursor = Cursors.Default
            btnWeiter.Enabled = True
            Me.Visible = True
            ' The connection may already be closed at this point, so errors from closing it are
            ' ignored.
            Try
                conn.CloseConnection(True)
            Catch

            End Try
            Exit Sub

        End Try

    End Sub
    Private Function Bearbeitungsstatus(ByVal dokumentid As String) As Integer
        'Return: StatusID

        Dim Command As New SqlCommand

        Command.CommandText = "dbo.SP_edex_bl_get_bearbeitungsstatus"
        Command.CommandType = CommandType.StoredProcedure


        Dim m_DataTableItems As New DataTable
        Dim sdaAnhaenge As New SqlDataAdapter(Command)
        Command.Connection = conn.scoDBConnection
        Try
            Command.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, dokumentid))
            Command.Parameters.Add(New SqlParameter("@statusnr", SqlDbType.Int, 4, ParameterDirection.Output, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, 0))

            Try
                ' Closing first, with errors ignored, and then opening makes the procedure run on
                ' a freshly opened connection whatever state the caller left it in.
                conn.CloseConnection(True)
            Catch

            End Try

            conn.OpenConnection()
            sdaAnhaenge.Fill(m_DataTableItems)

            Return Command.Parameters("@statusnr").Value

        Catch ex As Exception

            Throw New Exception("SP_edex_bl_get_bearbeitungsstatus::" & Command.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            ' The connection is always closed on return. Callers that go on using conn must call
            ' OpenConnection again.
            conn.CloseConnection(True)
            Command.Dispose()
            sdaAnhaenge.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Refills the responsible-person combo with the authorised staff for this document type and
    ''' partner. It keeps the previous selection, or falls back to the current user when nothing was
    ''' selected (value 0).
    ''' </summary>
    Private Function FillMcbVerantwortlich()
        Dim _DT As New DataTable
        Dim _mitarbeiternrvers As Integer
        Dim _faststufe As String = ""

        Try

            _mitarbeiternrvers = mcbverantwortlich.SelectedValue
            If _mitarbeiternrvers = 0 Then
                _mitarbeiternrvers = MitarbeiterNr
            End If

            mcbverantwortlich.DataSource = Nothing
            mcbverantwortlich.Items.Clear()


            _DT = DivFnkt.Berechtigte_Mitarbeiter(Dokumenttypnr, 0, NRPAR00, "", 3, 0, 0, 0, _faststufe)
            mcbverantwortlich.Fill_Data(_DT, False)
            mcbverantwortlich.SelectedValue = _mitarbeiternrvers
            ' With no authorised staff the text is cleared and the null check is turned off, so an
            ' empty combo does not block the form.
            If Me.mcbverantwortlich.Items.Count = 0 Then
                mcbverantwortlich.Text = ""
                mcbverantwortlich.CheckNullValue = False
            Else
                mcbverantwortlich.CheckNullValue = True

            End If
        Catch ex As Exception
        Finally

            _DT.Clear()
            _DT.Dispose()

        End Try


    End Function

#End Region

#Region "Procedures handling additional content, MA-Refresh,..."

    ''' <summary>
    ''' Loads the user's teams from Generic_Select(7). With exactly one team the combo is filled but
    ''' locked, so that team cannot be changed.
    ''' </summary>
    Public Sub refresh_team()
        Dim dt As New DataTable
        dt = Me.Generic_Select(7)
        mcbteam.DataSource = Nothing
        mcbteam.Items.Clear()
        'TF Teamkorrektur
        If dt.Rows.Count > 1 Then
            mcbteam.Fill_Data(dt, False)
            mcbteam.Enabled = True
        Else
            mcbteam.Fill_Data(dt, False)
            mcbteam.Enabled = False

        End If
        ' With no team at all, a warning is shown and btnWeiter is disabled, which stops the user
        ' from continuing without a team.
        If Not (Me.mcbteam.Items.Count > 0) Then
            MessageBox.Show(Meldungstext.GetInhaltById(385), Consts.WARNUNG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnWeiter.Enabled = False
        Else
            'TF Teamkorrektur
            mcbteam.SelectedItem = 0
        End If
        dt.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the staff number that the procedure gives for partner NRPAR00. Any error returns 0
    ''' instead of throwing. SqlDataAdapter.Fill opens a closed connection itself and closes it
    ''' again, so the state of conn does not matter here.
    ''' </summary>
    Private Function get_zustaendiger_kube() As Integer

        Dim Command As New SqlCommand
        Command.CommandText = "dbo.SP_edex_bl_get_kube_manr"
        Command.CommandType = CommandType.StoredProcedure
        Dim m_DataTableItems As New DataTable
        Dim sdaAnhaenge As New SqlDataAdapter(Command)
        Command.Connection = conn.scoDBConnection
        Try
            Command.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, Me.NRPAR00))
            Command.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Output, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, 0))
            sdaAnhaenge.Fill(m_DataTableItems)
            Return Command.Parameters("@mitarbeiternr").Value
        Catch ex As Exception

            Return 0

        Finally
            Command.Dispose()
            sdaAnhaenge.Dispose()

        End Try


    End Function

    ''' <summary>
    ''' Asks the procedure for the current status id, using the status combo text and the document
    ''' id. The Int output is widened to Int64, and errors are rethrown with context added.
    ''' </summary>
    Private Function get_current_Status(ByVal dokumentid As String) As Int64

        Dim Command As New SqlCommand
        Command.CommandText = "dbo.SP_Dokumentbearbeitung_current_status"
        Command.CommandType = CommandType.StoredProcedure
        Dim m_DataTableItems As New DataTable
        Dim sdaAnhaenge As New SqlDataAdapter(Command)
        Command.Connection = conn.scoDBConnection
        Try
            Command.Parameters.Add(New SqlParameter("@statustext", SqlDbType.VarChar, 255, ParameterDirection.Input, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, Me.mcbstatus.Text))
            Command.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, dokumentid))
            Command.Parameters.Add(New SqlParameter("@currentstatus", SqlDbType.Int, 4, ParameterDirection.Output, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, 0))
            sdaAnhaenge.Fill(m_DataTableItems)
            Return Command.Parameters("@currentstatus").Value

        Catch ex As Exception

            Throw New Exception("Dokumenterstellung::" & "Generic_Select::" & Command.CommandText & "::Error occured." & ex.Message, ex)

        Finally
            Command.Dispose()
            sdaAnhaenge.Dispose()

        End Try

    End Function

    Private Function get_name_aushaendigung(ByVal mitarbeiternr As Integer) As String

        Dim Command As New SqlCommand
        Command.CommandText = "dbo.sp_edex_bl_get_name_aushaendiger"
        Command.CommandType = CommandType.StoredProcedure
        Dim m_DataTableItems As New DataTable
        Dim sdaAnhaenge As New SqlDataAdapter(Command)
        Command.Connection = conn.scoDBConnection

        Try
            Command.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, mitarbeiternr))
            Command.Parameters.Add(New SqlParameter("@name", SqlDbType.VarChar, 255, ParameterDirection.Output, True, CByte(10), CByte(0), "", System.Data.DataRowVersion.Proposed, ""))
            sdaAnhaenge.Fill(m_DataTableItems)


            Return Command.Parameters("@name").Value


        Catch ex As Exception

            Throw New Exception("get_name_aushändiger::" & Command.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            Command.Dispose()
            sdaAnhaenge.Dispose()

        End Try

    End Function


#End Region

End Class
