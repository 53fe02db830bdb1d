Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Office.Interop
Imports ElneVex.edokadb

''' <summary>
''' The serial letters (edex_sb_serienbrief) and their print jobs. A letter is made from a serial-letter template
''' (frmVorlagenauswahl_Serienbriefe) for a partner list (frmSBPartnerlisten); its fields are set in Word
''' (frmtextmarken), shown filled per recipient (Vorschau), triggered (Auslösen: the recipients go to EDKB09_&lt;nr&gt;
''' through clsEmpfaengerdata, and the letters are generated into a print job, as the batch EDKB09 does), announced
''' (frmDruckMessage), printed (frmSBPDFPrinter) and confirmed (frmDruckabschluss). New(True, nr), from the notice,
''' prints the prepared print jobs of letter nr.
''' </summary>
Public Class frmSerienbriefe

    ''' <summary>
    ''' Set by New; together with a nonzero letter number it makes Shown print that letter's
    ''' prepared jobs at once.
    ''' </summary>
    Private m_ausloesen As Boolean
    ''' <summary>
    ''' Letter to select on loading. Druckstapel_Drucken overwrites it with the letter being
    ''' printed, which Druckjob_Gedruckt then uses.
    ''' </summary>
    Private m_serienbriefnr As Integer
    ''' <summary>
    ''' True while Liste_Laden rebinds and moves the current cell, so SelectionChanged does not
    ''' reload the print jobs on each step; Liste_Laden loads them once afterwards.
    ''' </summary>
    Private m_laden As Boolean
    ''' <summary>
    ''' Print job currently in the loop of Druckstapel_Drucken; read by Druckjob_Gedruckt when the
    ''' printer form raises PrintDOne.
    ''' </summary>
    Private m_druckjob As Integer
    ''' <summary>
    ''' Set when any job of the current print run is confirmed; only then is Druckabschluss opened.
    ''' </summary>
    Private m_gedruckt As Boolean
    ''' <summary>
    ''' Preview data kept from tsbVorschau_Click for the Vorschau event, which delivers only a file
    ''' and a partner number.
    ''' </summary>
    Private m_vorschau_daten As DataTable
    Private m_vorschau_felder As DataTable
    Private Shared s_meldung As frmDruckMessage

    Public Sub New(ByVal ausloesen As Boolean, ByVal serienbriefnr As Integer)
        MyBase.New()
        InitializeComponent()
        m_ausloesen = ausloesen
        m_serienbriefnr = serienbriefnr
    End Sub

    ''' <summary>The notice of prepared serial letters (one for the session; it polls by its timer).</summary>
    Friend Shared Sub Druckmeldung()
        ' A new notice is created when none exists or the last one was closed; otherwise the open
        ' one is unbound and refreshed.
        If s_meldung Is Nothing OrElse s_meldung.IsDisposed Then
            s_meldung = New frmDruckMessage
        Else
            s_meldung.ComboBox1.DataSource = Nothing
            s_meldung.Check_Data()
        End If
    End Sub

#Region "Liste"

    Private Sub frmSerienbriefe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Liste_Laden(m_serienbriefnr)
    End Sub

    Private Sub frmSerienbriefe_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Handled in Shown rather than Load, so the list is visible before the print dialogs
        ' appear.
        If m_ausloesen AndAlso m_serienbriefnr <> 0 Then Druckstapel_Drucken(m_serienbriefnr)
    End Sub

    Private Sub Liste_Laden(ByVal nr As Integer)
        m_laden = True
        dgSerienbriefe.DataSource = Ausfuehren("sp_edex_sb_get_serienbriefe")
        For Each r As DataGridViewRow In dgSerienbriefe.Rows
            ' If no row matches nr (for example 0), the grid keeps the row that binding made
            ' current.
            If CInt(r.Cells("Nr").Value) = nr Then dgSerienbriefe.CurrentCell = r.Cells("Bezeichnung")
        Next
        m_laden = False
        Druckjobs_Laden()
    End Sub

    Private Sub Druckjobs_Laden()
        Dim dt As DataTable = Ausfuehren("sp_edex_sb_get_druckjobs", P("@serienbriefnr", Aktuell()))
        dgDruckjobs.DataSource = dt
        ' Hidden but still read by Druckstapel_Drucken's filter on Statusnr.
        dgDruckjobs.Columns("Statusnr").Visible = False
        ' For example, letter 7 with 3 jobs shows "Serienbrief 7: 3 Druckstapel".
        tslStatus.Text = If(Aktuell() = 0, "", "Serienbrief " & Aktuell() & ": " & dt.Rows.Count & " Druckstapel")
    End Sub

    Private Sub dgSerienbriefe_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSerienbriefe.SelectionChanged
        If Not m_laden Then Druckjobs_Laden()
    End Sub

    ''' <summary>The chosen letter's number, 0 when none is chosen.</summary>
    Private Function Aktuell() As Integer
        If dgSerienbriefe.CurrentRow Is Nothing Then Return 0
        Return CInt(dgSerienbriefe.CurrentRow.Cells("Nr").Value)
    End Function

#End Region

#Region "Daten"

    Private Shared Function P(ByVal name As String, ByVal wert As Integer) As SqlParameter
        ' An Int input parameter of the given value, used for every numeric argument in this form.
        Return New SqlParameter(name, SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, wert)
    End Function

    Private Function Ausfuehren(ByVal prozedur As String, ByVal ParamArray parameter() As SqlParameter) As DataTable
        Dim cmd As New SqlCommand("dbo." & prozedur, conn.scoDBConnection)
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable
        cmd.CommandType = CommandType.StoredProcedure
        Try
            ' The parameters are removed again in Finally, because a SqlParameter can belong to
            ' only one collection. Output parameters such as the new letter or job number keep
            ' their values for the caller after this.
            cmd.Parameters.AddRange(parameter)
            da.Fill(dt)
            Return dt
        Finally
            cmd.Parameters.Clear()
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

    Private Function Serienbrief(ByVal nr As Integer) As clsEdex_sb_serienbrief
        Dim sb As New clsEdex_sb_serienbrief
        sb.cpMainConnectionProvider = conn
        sb.iSerienbriefnr = nr
        sb.SelectOne()
        Return sb
    End Function

    Private Shared Function Tempdir() As String
        ' File names are appended to this path directly, so it serves as a prefix.
        Return CStr(Globals.Applikationsdaten.Rows(0).Item("pfad_temporaer_dokumente"))
    End Function

    Private Shared Function Status_von(ByVal r As DataRow) As Integer
        ' Status is stored as text; Val turns "2" into 2, "-1" into -1 and an empty or non-numeric
        ' text into 0.
        Return CInt(Val(r("Status").ToString))
    End Function

    ''' <summary>The recipient list of a letter (edex_sb_empfaenger, column 2, stored one byte longer as frmDruckabschluss writes it).</summary>
    Private Function Empfaenger_Laden(ByVal nr As Integer) As DataSet
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter("select * from edex_sb_empfaenger where serienbriefnr=@serienbriefnr", sConnectionString)
        da.SelectCommand.Parameters.AddWithValue("@serienbriefnr", nr)
        Try
            da.Fill(dt)
        Finally
            da.Dispose()
        End Try
        ' With no row or a null blob the DataSet has no tables; tsbBearbeiten_Click checks for
        ' that case.
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(2)) Then Return ds
        Dim b() As Byte = CType(dt.Rows(0)(2), Byte())
        ' The blob carries one extra byte at the end, so only UBound(b) bytes are parsed. A
        ' 500-byte XML stored as 501 bytes has UBound 500, and exactly 500 bytes are read.
        ds.ReadXml(New MemoryStream(b, 0, UBound(b)))
        Return ds
    End Function

    Private Sub Empfaenger_Speichern(ByVal nr As Integer, ByVal t As DataTable)
        Dim ds As New DataSet("Serienbrief")
        ' A copy is added because a table can belong to only one DataSet, and the caller's table
        ' stays where it is.
        ds.Tables.Add(t.Copy)
        Dim ms As New MemoryStream
        ' With the schema, ReadXml in Empfaenger_Laden restores the table and its columns.
        ds.WriteXml(ms, XmlWriteMode.WriteSchema)
        ' Dim b(n) has n+1 elements, so the array is one byte longer than the XML and the last
        ' byte stays 0, the form Empfaenger_Laden expects.
        Dim b(CInt(ms.Length)) As Byte
        Array.Copy(ms.ToArray, b, ms.Length)
        Dim blob As New SqlParameter("@empfaenger", SqlDbType.Image)
        blob.Value = b
        Ausfuehren("sp_edex_sb_set_empfaenger", P("@serienbriefnr", nr), blob)
    End Sub

    ''' <summary>The letter's counters from its recipients' status (and its status, unless -99).</summary>
    Private Sub Zaehler_Aktualisieren(ByVal nr As Integer, ByVal t As DataTable, Optional ByVal status As Integer = -99)
        ' Six counters for statuses -1 to 4, indexed by status+1. For example, status 2 lands in
        ' anzahl(3), stored as iErstellt; statuses outside -1 to 4 are not counted.
        Dim anzahl(5) As Integer
        For Each r As DataRow In t.Rows
            If Status_von(r) >= -1 AndAlso Status_von(r) <= 4 Then anzahl(Status_von(r) + 1) += 1
        Next
        ' The letter is read fresh so Update writes its other fields unchanged.
        Dim sb As clsEdex_sb_serienbrief = Serienbrief(nr)
        sb.iFehlerhaft = anzahl(0)
        sb.iInBearbeitung = anzahl(1)
        sb.iAusgeloest = anzahl(2)
        sb.iErstellt = anzahl(3)
        sb.iGedruckt = anzahl(4)
        sb.iBestaetigt = anzahl(5)
        ' -99 marks "keep the letter's status".
        If status <> -99 Then sb.iStatus = status
        Try
            conn.OpenConnection()
            sb.Update()
        Finally
            conn.CloseConnection(True)
            sb.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A working copy of the letter's recipients (those with the given status, all for -99) with the template's used
    ''' fields (UsedFelder), as clsEmpfaengerdata and frmtextmarken take them; zeilen gets the original rows in order.
    ''' </summary>
    Private Function Auftrag(ByVal nr As Integer, ByVal t As DataTable, ByVal status As Integer, ByVal zeilen As List(Of DataRow)) As DataSet
        Dim ds As New DataSet
        ' Clone copies only the structure. Rows are added by value, so at is a copy whose row i
        ' matches zeilen(i); Druckstapel_Aufbereiten maps results back through that order.
        Dim at As DataTable = t.Clone
        For Each r As DataRow In t.Rows
            If status = -99 OrElse Status_von(r) = status Then
                at.Rows.Add(r.ItemArray)
                zeilen.Add(r)
            End If
        Next
        ds.Tables.Add(at)
        ' The temporary template copy is removed before frmtextmarken reads it and again
        ' afterwards, so the next read does not find a longer stale file.
        Vorlage_Entfernen(nr)
        Dim tm As New frmtextmarken(nr, False, ds, Serienbrief(nr).iDokumenttypnr.Value)
        Dim felder As DataTable = tm.init_used_felder()
        tm.Dispose()
        Vorlage_Entfernen(nr)
        ' Named so that callers and clsEmpfaengerdata find it as ds.Tables("UsedFelder").
        felder.TableName = "UsedFelder"
        ds.Tables.Add(felder)
        Return ds
    End Function

    ''' <summary>
    ''' The working copy of the template that frmtextmarken left in the temporary folder: its next read writes the
    ''' template over the file without shortening it, so a longer copy must go first.
    ''' </summary>
    Private Shared Sub Vorlage_Entfernen(ByVal nr As Integer)
        ' For letter 7 the path is the temporary folder followed by "7_vorlage.docx".
        If File.Exists(Tempdir() & nr.ToString & "_vorlage.docx") Then File.Delete(Tempdir() & nr.ToString & "_vorlage.docx")
    End Sub

#End Region

#Region "Neu, Dokumentbefüllung, Vorschau"

    Private Sub tsbNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNeu.Click
        Dim va As New frmVorlagenauswahl_Serienbriefe
        va.edex_vorlagenauswahl = True
        va.Show_Favoriten = False
        If va.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim doktypnr As Integer = CInt(va.Dokumentvorlage)
        va.Dispose()
        ' The global flag is reset before refusing, so it does not carry over to the next template
        ' choice.
        If Globals.DokumentPaket Then
            Globals.DokumentPaket = False
            MsgBox("Ein Dokumentpaket kann nicht als Serienbrief erstellt werden.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim pl As New frmSBPartnerlisten(True)
        If pl.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Dim liste As New clsEdex_sb_partnerliste
        liste.cpMainConnectionProvider = conn
        liste.iPartnerlistenr = pl.Partnerlistenr
        liste.SelectOne()
        pl.Dispose()
        Dim t As DataTable = Nothing
        ' A null blob and a list without rows both end with the same message.
        If Not liste.blobEmpfaenger.IsNull Then t = frmSBPartnerlisten.Empfaenger_Lesen(liste.blobEmpfaenger.Value)
        If t Is Nothing OrElse t.Rows.Count = 0 Then
            MsgBox("Die Partnerliste enthält keine Partner.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim doktyp As New clsDokumenttyp
        doktyp.cpMainConnectionProvider = conn
        doktyp.iDokumenttypnr = doktypnr
        doktyp.SelectOne()
        ' Proposes the template's name plus today's date; InputBox returns "" on Cancel, which the
        ' check below turns into an exit.
        Dim bezeichnung As String = InputBox("Bezeichnung des Serienbriefs:", "Neuer Serienbrief",
            If(doktyp.sBezeichnung.IsNull, "", doktyp.sBezeichnung.Value) & " " & Now.ToShortDateString).Trim
        doktyp.Dispose()
        If bezeichnung = "" Then Exit Sub

        Dim nr As New SqlParameter("@serienbriefnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0)
        Ausfuehren("sp_edex_sb_serienbrief_insert", New SqlParameter("@bezeichnung", bezeichnung), P("@dokumenttypnr", doktypnr), nr)
        ' An output of 0 is taken as "no Office template for this document type"; nothing further
        ' is stored.
        If CInt(nr.Value) = 0 Then
            MsgBox("Zur gewählten Vorlage ist keine Office-Vorlage vorhanden.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Bookkeeping columns are added as text when missing, because status values are read
        ' through Status_von.
        For Each spalte As String In New String() {"Status", "Fehlercd", "Dokument_gedruckt", "Aktiv", "Dokumentid", "Dokumentidbdr", "Ersteller", "Fehlercode", "Druckjobid"}
            If Not t.Columns.Contains(spalte) Then t.Columns.Add(spalte, GetType(String))
        Next
        For Each r As DataRow In t.Rows
            ' Every recipient starts pending (0), unprinted, active, without documents, created by
            ' the current employee, and in print job "0".
            r("Status") = "0"
            r("Fehlercd") = ""
            r("Dokument_gedruckt") = "0"
            r("Aktiv") = "1"
            r("Dokumentid") = ""
            r("Dokumentidbdr") = ""
            r("Ersteller") = MitarbeiterNr.ToString
            r("Fehlercode") = ""
            r("Druckjobid") = "0"
        Next
        Empfaenger_Speichern(CInt(nr.Value), t)
        ' All recipients are at status 0, so only the InBearbeitung counter is nonzero; the reload
        ' then selects the new letter.
        Zaehler_Aktualisieren(CInt(nr.Value), t)
        Liste_Laden(CInt(nr.Value))
    End Sub

    Private Sub tsbBefuellung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbBefuellung.Click
        Dim nr As Integer = Aktuell()
        If nr = 0 Then Exit Sub
        Dim t As DataTable = Empfaenger_Laden(nr).Tables(0)
        ' -99 takes every recipient; the row list is not needed here.
        Dim ds As DataSet = Auftrag(nr, t, -99, New List(Of DataRow))
        Dim f As New frmtextmarken(nr, True, ds, Serienbrief(nr).iDokumenttypnr.Value)
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    ''' <summary>Word filled with every recipient in turn (frmtextmarken); its preview button shows one partner's letter.</summary>
    Private Sub tsbVorschau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbVorschau.Click
        Dim nr As Integer = Aktuell()
        If nr = 0 Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' Prepares the data of all recipients, which Vorschau_Anzeigen later searches by partner
        ' number.
        Dim ds As DataSet = Auftrag(nr, Empfaenger_Laden(nr).Tables(0), -99, New List(Of DataRow))
        m_vorschau_daten = New clsEmpfaengerdata(ds, nr).Vorlagendaten_aufbreiten()
        m_vorschau_felder = ds.Tables("UsedFelder")
        Cursor = Cursors.Default
        Dim f As New frmtextmarken(nr, False, ds, Serienbrief(nr).iDokumenttypnr.Value, m_vorschau_daten, ds, True)
        AddHandler f.Vorschau, AddressOf Vorschau_Anzeigen
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    Private Sub Vorschau_Anzeigen(ByVal Filename As String, ByVal bpnr As Integer)
        ' Only the first recipient whose NRPAR00 equals the partner number is filled; with no
        ' match nothing is opened.
        For Each d As DataRow In m_vorschau_daten.Rows
            If d("NRPAR00").ToString = bpnr.ToString Then
                ' Each preview starts its own Word instance and leaves it visible and open for the
                ' user; the file is saved with the values filled in.
                Dim objword As New Word.Application
                Dim doc As Word.Document = objword.Documents.Open(Filename)
                Brief_Fuellen(doc, d, m_vorschau_felder)
                doc.Save()
                objword.Visible = True
                Exit Sub
            End If
        Next
    End Sub

#End Region

#Region "Auslösen und Aufbereiten"

    Private Sub tsbAusloesen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAusloesen.Click
        Dim nr As Integer = Aktuell()
        If nr = 0 Then Exit Sub
        Dim sb As clsEdex_sb_serienbrief = Serienbrief(nr)
        ' Statuses 1 and 2 mark a closed letter.
        If sb.iStatus.Value = 1 OrElse sb.iStatus.Value = 2 Then
            MsgBox("Der Serienbrief ist abgeschlossen.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim t As DataTable = Empfaenger_Laden(nr).Tables(0)
        Dim n As Integer = 0
        For Each r As DataRow In t.Rows
            ' Pending (0) and failed (-1) recipients are set to triggered (1); n also counts rows
            ' already at 1. For example, statuses 0, -1, 1, 2 give n = 3.
            If Status_von(r) = 0 OrElse Status_von(r) = -1 Then r("Status") = "1"
            If Status_von(r) = 1 Then n += 1
        Next
        ' With nothing pending, the changed rows are discarded unsaved.
        If n = 0 Then
            MsgBox("Es sind keine Empfänger pendent.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Serienbrief '" & sb.sBezeichnung.Value & "' für " & n & " Empfänger auslösen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        ' Saved before preparation because Druckstapel_Aufbereiten reloads the recipients from the
        ' database; the letter status becomes -1 meanwhile.
        Empfaenger_Speichern(nr, t)
        Zaehler_Aktualisieren(nr, t, -1)
        Try
            Druckstapel_Aufbereiten(nr)
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Liste_Laden(nr)
        Druckmeldung()
    End Sub

    ''' <summary>
    ''' What the batch EDKB09 does with a triggered letter: the triggered recipients go into EDKB09_&lt;nr&gt; and get
    ''' their document numbers (clsEmpfaengerdata), each gets a filled copy of the template (&lt;Dokumentid&gt; in the
    ''' temporary folder), and their texts become one print job (PDF, edex_sb_druckjob); recipients status 2 (-1 on error).
    ''' </summary>
    Private Sub Druckstapel_Aufbereiten(ByVal nr As Integer)
        Cursor = Cursors.WaitCursor
        Dim t As DataTable = Empfaenger_Laden(nr).Tables(0)
        Dim zeilen As New List(Of DataRow)
        ' Only the triggered recipients (status 1) are prepared.
        Dim ds As DataSet = Auftrag(nr, t, 1, zeilen)
        Dim felder As DataTable = ds.Tables("UsedFelder")
        Dim daten As DataTable = New clsEmpfaengerdata(ds, nr).Vorlagendaten_aufbreiten()
        Dim vorlage As String = Vorlage_Datei(nr)
        Dim objword As New Word.Application
        Dim briefe As New List(Of String)
        Dim erstellt As New List(Of DataRow)
        For Each d As DataRow In daten.Rows
            ' Maps the filled data row back to the recipient row it came from, through the order
            ' Auftrag kept.
            Dim r As DataRow = zeilen(CInt(d("IntEintragnr")))
            Try
                ' Each letter file is named after its document number plus the template's
                ' extension, overwriting an older file of that name.
                Dim datei As String = Tempdir() & d("Dokumentid").ToString & Path.GetExtension(vorlage)
                File.Copy(vorlage, datei, True)
                Dim doc As Word.Document = objword.Documents.Open(datei)
                Brief_Fuellen(doc, d, felder)
                doc.Save()
                ' Word closes the file before Docx_Text opens it as a zip archive.
                doc.Close()
                briefe.Add(Docx_Text(datei))
                r("Dokumentid") = d("Dokumentid").ToString
                r("Dokumentidbdr") = d("Dokumentidbdr").ToString
                r("Ersteller") = MitarbeiterNr.ToString
                r("Status") = "2"
                erstellt.Add(r)
            Catch ex As Exception
                ' A failing recipient is marked -1 with its message; the loop goes on, and its
                ' letter is not part of the PDF.
                r("Status") = "-1"
                r("Fehlercode") = ex.Message
            End Try
        Next
        ' Closes Word without saving anything left open, then removes the temporary template.
        objword.Quit(False)
        File.Delete(vorlage)
        ' A print job is created only when at least one letter was made; its number is written
        ' into each of those recipients.
        If erstellt.Count > 0 Then
            Dim pdf As New SqlParameter("@pdfdokument", SqlDbType.Image)
            pdf.Value = Pdf_Erstellen(briefe)
            Dim job As New SqlParameter("@druckjobnr", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0)
            Ausfuehren("sp_edex_sb_druckjob_insert", P("@serienbriefnr", nr), P("@mitarbeiternr", MitarbeiterNr), P("@anzahl_dokumente", erstellt.Count), pdf, job)
            For Each r As DataRow In erstellt
                r("Druckjobid") = job.Value.ToString
            Next
        End If
        ' Writes back all recipients, not just the prepared ones, and resets the letter status to
        ' 0.
        Empfaenger_Speichern(nr, t)
        Zaehler_Aktualisieren(nr, t, 0)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>The letter's template (edex_sb_vorlage, stored one byte longer as frmtextmarken writes it) as a file.</summary>
    Private Function Vorlage_Datei(ByVal nr As Integer) As String
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter("select * from edex_sb_vorlage where serienbriefnr=@serienbriefnr", sConnectionString)
        da.SelectCommand.Parameters.AddWithValue("@serienbriefnr", nr)
        Try
            da.Fill(dt)
        Finally
            da.Dispose()
        End Try
        If dt.Rows.Count = 0 Then Throw New Exception("Zum Serienbrief " & nr & " ist keine Vorlage vorhanden.")
        ' Column 1 holds the template bytes and column 2 the file extension appended to the name.
        Dim b() As Byte = CType(dt.Rows(0)(1), Byte())
        Dim datei As String = Tempdir() & nr.ToString & "_sb_vorlage" & dt.Rows(0)(2).ToString
        ' FileMode.Create truncates an existing file. UBound(b) bytes are written, leaving out the
        ' extra stored byte: a 10001-byte array gives a 10000-byte file.
        Using fs As New FileStream(datei, FileMode.Create, FileAccess.Write)
            fs.Write(b, 0, UBound(b))
        End Using
        Return datei
    End Function

    ''' <summary>
    ''' Puts a recipient's values (a row of clsEmpfaengerdata's table) into the used fields: a standard field takes the
    ''' recipient's value for its number (the template's text stays when it is empty), an IDV field (Nr 0) the
    ''' recipient's column of its name.
    ''' </summary>
    Private Sub Brief_Fuellen(ByVal doc As Word.Document, ByVal d As DataRow, ByVal felder As DataTable)
        For Each f As DataRow In felder.Rows
            Dim marke As String = f("Beginntextmarke").ToString
            Dim feldname As String = f("Feldname").ToString
            Dim wert As String = ""
            ' Nr 0 marks an IDV field: its value goes into the document variable named by
            ' Beginntextmarke, taken from the recipient's column of the field's name, or empty
            ' when that column is missing.
            If CInt(f("Nr")) = 0 Then
                If d.Table.Columns.Contains(feldname) Then wert = d(feldname).ToString
                For Each v As Word.Variable In doc.Variables
                    If v.Name = marke Then v.Value = wert
                Next
            Else
                ' When the standard value is empty, the recipient's column named in TempFeldname
                ' is used if both exist.
                wert = Standardwert(CInt(f("Nr")), d)
                If wert = "" AndAlso f.Table.Columns.Contains("TempFeldname") AndAlso d.Table.Columns.Contains(f("TempFeldname").ToString) Then
                    wert = d(f("TempFeldname").ToString).ToString
                End If
                ' An empty value or a missing bookmark leaves the template's text in place.
                If wert <> "" AndAlso doc.Bookmarks.Exists(marke) Then doc.Bookmarks(marke).Range.Text = wert
            End If
        Next
    End Sub

    ''' <summary>A standard field's value from the recipient's address data (field numbers as in frmtextmarken).</summary>
    Private Shared Function Standardwert(ByVal nr As Integer, ByVal d As DataRow) As String
        Select Case nr
            Case 1, 10 : Return d("Zustelladresse").ToString
            Case 89 : Return d("Name").ToString
            Case 111 : Return d("Vorname").ToString
            Case 98 : Return d("Strasse").ToString
            Case 93 : Return d("Ort").ToString
            Case 96 : Return d("PLZ").ToString
            ' PLZ 8000 with an empty Ort gives "8000"; Trim drops the trailing space.
            Case 132 : Return Trim(d("PLZ").ToString & " " & d("Ort").ToString)
            Case 20, 122, 123
                Dim an1 As String = d("Briefanrede1").ToString
                Dim an2 As String = d("Briefanrede2").ToString
                Dim zeile As String = ""
                ' A first salutation starting with "Herr" gets "r " in front, any other a single
                ' space; the second gets a full "Sehr geehrter"/"Sehr geehrte" opening on its own
                ' line after a CRLF.
                If an1 <> "" Then zeile = If(an1.StartsWith("Herr"), "r ", " ") & an1
                If an2 <> "" Then
                    If zeile <> "" Then zeile &= vbCrLf
                    zeile &= If(an2.StartsWith("Herr"), "Sehr geehrter ", "Sehr geehrte ") & an2
                End If
                Return zeile
        End Select
        ' Field numbers not listed give "", so the template's text stays.
        Return ""
    End Function

    ''' <summary>The paragraphs of a Word document (word/document.xml), one per line.</summary>
    Private Shared Function Docx_Text(ByVal datei As String) As String
        Const W As String = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Dim sb As New System.Text.StringBuilder
        Using zip As New IO.Compression.ZipArchive(File.OpenRead(datei), IO.Compression.ZipArchiveMode.Read)
            Dim eintrag As IO.Compression.ZipArchiveEntry = zip.GetEntry("word/document.xml")
            ' A file without word/document.xml yields an empty text.
            If eintrag Is Nothing Then Return ""
            Dim doc As New Xml.XmlDocument
            Using s As Stream = eintrag.Open()
                doc.Load(s)
            End Using
            For Each absatz As Xml.XmlNode In doc.GetElementsByTagName("p", W)
                ' Only WordprocessingML elements count: text runs are appended, a tab becomes four
                ' spaces, and line breaks become LF; each paragraph then ends with LF.
                For Each n As Xml.XmlNode In absatz.SelectNodes(".//*")
                    If n.NamespaceURI <> W Then Continue For
                    Select Case n.LocalName
                        Case "t" : sb.Append(n.InnerText)
                        Case "tab" : sb.Append("    ")
                        Case "br", "cr" : sb.Append(vbLf)
                    End Select
                Next
                sb.Append(vbLf)
            Next
        End Using
        Return sb.ToString
    End Function

    ''' <summary>The letters as one PDF: A4, Helvetica 10 pt, each letter on pages of its own (64 lines of 95 characters).</summary>
    Private Shared Function Pdf_Erstellen(ByVal briefe As List(Of String)) As Byte()
        Dim seiten As New List(Of List(Of String))
        For Each brief As String In briefe
            Dim seite As New List(Of String)
            ' Each letter starts a new page, and a page takes at most 64 lines.
            seiten.Add(seite)
            For Each zeile As String In brief.Replace(vbCr, "").Split(CChar(vbLf))
                Do
                    If seite.Count = 64 Then
                        seite = New List(Of String)
                        seiten.Add(seite)
                    End If
                    ' Long lines are cut into 95-character pieces: a 200-character line gives 95,
                    ' 95 and 10. An empty line still adds one empty line before the loop ends.
                    seite.Add(Strings.Left(zeile, 95))
                    zeile = Mid(zeile, 96)
                Loop While zeile <> ""
            Next
        Next
        ' ISO-8859-1 is used, whose upper characters have the same codes as the font's
        ' WinAnsiEncoding, so German umlauts keep their byte values.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        Dim ms As New MemoryStream
        ' Byte offset of each object in turn; object n sits at lage(n-1) for the cross-reference
        ' table.
        Dim lage As New List(Of Long)
        Dim schreiben As Action(Of String) = Sub(s As String)
                                                 Dim b() As Byte = enc.GetBytes(s)
                                                 ms.Write(b, 0, b.Length)
                                             End Sub
        Dim objekt As Action(Of String) = Sub(inhalt As String)
                                              ' Objects are numbered by the order of writing: 1
                                              ' catalog, 2 pages, 3 font, then page i as 4+2i and
                                              ' its content as 5+2i. With two pages that gives 4
                                              ' to 7, and Kids " 4 0 R 6 0 R".
                                              lage.Add(ms.Position)
                                              schreiben(lage.Count & " 0 obj" & vbLf & inhalt & vbLf & "endobj" & vbLf)
                                          End Sub
        schreiben("%PDF-1.4" & vbLf)
        objekt("<< /Type /Catalog /Pages 2 0 R >>")
        Dim kinder As New System.Text.StringBuilder
        For i As Integer = 0 To seiten.Count - 1
            kinder.Append(" " & (4 + 2 * i) & " 0 R")
        Next
        objekt("<< /Type /Pages /Kids [" & kinder.ToString & " ] /Count " & seiten.Count & " >>")
        objekt("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
        For i As Integer = 0 To seiten.Count - 1
            ' MediaBox 595 × 842 points is A4; F1 refers to the font object 3.
            objekt("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
            ' The ' operator moves down one leading before showing a line, so with 12 pt leading
            ' from y 800 the first line sits at 788 and the 64th at 32.
            Dim text As New System.Text.StringBuilder("BT /F1 10 Tf 12 TL 60 800 Td")
            For Each z As String In seiten(i)
                ' Backslash is escaped first, so the backslashes added for parentheses are not
                ' doubled.
                text.Append(" (" & z.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
            Next
            text.Append(" ET")
            ' /Length is the content's byte count in the same encoding it is written in.
            objekt("<< /Length " & enc.GetByteCount(text.ToString) & " >>" & vbLf & "stream" & vbLf & text.ToString & vbLf & "endstream")
        Next
        Dim xref As Long = ms.Position
        ' Entry 0 is the free head of the list. Each entry below is 19 characters plus LF, the 20
        ' bytes an entry needs, and /Size counts the objects plus that entry.
        schreiben("xref" & vbLf & "0 " & (lage.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each l As Long In lage
            schreiben(l.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        schreiben("trailer" & vbLf & "<< /Size " & (lage.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Return ms.ToArray
    End Function

#End Region

#Region "Drucken, Abschluss, Bearbeiten"

    Private Sub tsbDrucken_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbDrucken.Click
        If Aktuell() <> 0 Then Druckstapel_Drucken(Aktuell())
    End Sub

    ''' <summary>
    ''' Prints the letter's prepared print jobs as the PDF settings say (PDFPrintingNet, Acrobat or frmSBPDFPrinter's
    ''' own way), asks in frmSBPDFPrinter whether each was printed, and then opens frmDruckabschluss.
    ''' </summary>
    Private Sub Druckstapel_Drucken(ByVal nr As Integer)
        ' Jobs with Statusnr 0 or 1 are printable; Druckjob_Gedruckt sets a confirmed job to 2, so
        ' it is not offered again.
        Dim jobs() As DataRow = Ausfuehren("sp_edex_sb_get_druckjobs", P("@serienbriefnr", nr)).Select("Statusnr = 0 or Statusnr = 1")
        If jobs.Length = 0 Then
            MsgBox("Zu diesem Serienbrief liegen keine aufbereiteten Druckstapel vor.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim pdf As New clsPDFHandling
        ' Set before the loop because Druckjob_Gedruckt, raised from the printer form, reads these
        ' fields.
        m_serienbriefnr = nr
        m_gedruckt = False
        For Each j As DataRow In jobs
            m_druckjob = CInt(j("Druckjob"))
            Dim frm As New frmSBPDFPrinter(m_druckjob, pdf.Printtype_Serienbrief = clsPDFHandling.enum_Printtype.EDOKA_Default)
            AddHandler frm.PrintDOne, AddressOf Druckjob_Gedruckt
            Try
                ' A job that Get_Druckjob cannot fetch is skipped without a message. Otherwise it
                ' is printed by the configured way and the form is then shown to ask whether it
                ' was printed.
                If frm.Get_Druckjob() Then
                    Select Case pdf.Printtype_Serienbrief
                        Case clsPDFHandling.enum_Printtype.PDFPrintingNet
                            pdf.PrintPDF(frm.addressBar.Text, clsPDFHandling.Printtype.Serienbrief)
                        Case clsPDFHandling.enum_Printtype.ShowAcrobat
                            pdf.Print_ShowPDF(frm.addressBar.Text)
                        Case Else
                            frm.PrintPDF()
                    End Select
                    frm.ShowDialog(Me)
                End If
            Catch ex As Exception
                MsgBox("Der Druckstapel " & m_druckjob & " konnte nicht gedruckt werden: " & ex.Message, MsgBoxStyle.Critical)
            End Try
            frm.Dispose()
        Next
        Liste_Laden(nr)
        If m_gedruckt Then Druckabschluss(nr)
    End Sub

    ''' <summary>frmSBPDFPrinter's "Ja": the job is printed, its recipients status 3.</summary>
    Private Sub Druckjob_Gedruckt()
        ' Marks the job printed (2) so it drops out of the printable jobs.
        Ausfuehren("sp_edex_sb_set_druckjobstatus", P("@druckjobnr", m_druckjob), P("@status", 2), P("@serienbriefnr", m_serienbriefnr))
        Dim t As DataTable = Empfaenger_Laden(m_serienbriefnr).Tables(0)
        For Each r As DataRow In t.Rows
            ' Only this job's recipients still at 2 (prepared) move to 3.
            If r("Druckjobid").ToString = m_druckjob.ToString AndAlso Status_von(r) = 2 Then r("Status") = "3"
        Next
        Empfaenger_Speichern(m_serienbriefnr, t)
        Zaehler_Aktualisieren(m_serienbriefnr, t)
        m_gedruckt = True
    End Sub

    Private Sub tsbAbschluss_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAbschluss.Click
        If Aktuell() <> 0 Then Druckabschluss(Aktuell())
    End Sub

    Private Sub Druckabschluss(ByVal nr As Integer)
        Dim f As New frmDruckabschluss(nr)
        f.ShowDialog(Me)
        ' Counters are recomputed only when frmDruckabschluss reports saved data.
        If f.datasaved Then Zaehler_Aktualisieren(nr, Empfaenger_Laden(nr).Tables(0))
        f.Dispose()
        Liste_Laden(nr)
    End Sub

    Private Sub tsbBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbBearbeiten.Click
        Dim nr As Integer = Aktuell()
        If nr = 0 Then Exit Sub
        Dim sb As clsEdex_sb_serienbrief = Serienbrief(nr)
        Dim ds As DataSet = Empfaenger_Laden(nr)
        ' A letter without stored recipients gets an empty table named Empfaenger.
        Dim t As DataTable = If(ds.Tables.Count = 0, New DataTable("Empfaenger"), ds.Tables(0))
        Dim f As New frmSBEdit(sb, t)
        Dim vorher As DataTable = f.ResultatDaten
        f.ShowDialog(Me)
        ' Changes are stored only when ResultatDaten is another object after the dialog; the
        ' letter is updated, and the recipients too if that table has columns.
        If Not f.ResultatDaten Is vorher Then
            Try
                conn.OpenConnection()
                sb.Update()
            Finally
                conn.CloseConnection(True)
            End Try
            If f.ResultatDaten.Columns.Count > 0 Then Empfaenger_Speichern(nr, f.ResultatDaten)
        End If
        f.Dispose()
        Liste_Laden(nr)
    End Sub

    Private Sub tsbPartnerlisten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPartnerlisten.Click
        ' Opened as a non-modal MDI child beside this form.
        Dim f As New frmSBPartnerlisten
        f.MdiParent = Me.MdiParent
        f.Show()
    End Sub

    Private Sub tsbAktualisieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAktualisieren.Click
        ' Reloads and keeps the current letter selected.
        Liste_Laden(Aktuell())
    End Sub

    Private Sub tsbSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSchliessen.Click
        Close()
    End Sub

#End Region

End Class
