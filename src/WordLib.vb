''' <summary>
''' Office automation for one document: the template (or a copy of another document) becomes the document's file,
''' Word or Excel opens it, the document's values go into its bookmarks and document variables, and when the Office
''' program has closed it (NewFileCheck calls Finishing) the file is stored in the database and the document is
''' released. The fields below are the state that NewFileCheck.Save_Wordlibdata keeps in the .olib recovery file;
''' the Save_* tables are the document's records as they were before editing, which Restore(2) writes back.
''' </summary>
Public Class WordLib
    Public DokumentID As String = ""
    Public Dokumentidbr As String = ""
    Public DokumentName As String = ""
    Public Dokumentfilename As String = ""
    Public dokumentidalt As String = ""
    Public dokumentcoldindex_status As String = ""
    Public Errormessage As String = ""
    Public txtPartner As String = ""
    Public txtDokumenttyp As String = ""
    Public txtBemerkung_Verantwortlicher As String = ""

    Public CreateDoc As Boolean
    Public save_historystatus As Integer
    Public save_historystatusbr As Integer
    Public Dokumentcoldindex_Changed As Boolean
    Public Dokumentcoldindex_changedbr As Boolean
    Public dokumentid_changed As Boolean
    Public dokumentid_changedbr As Boolean
    Public Ersetzte_Dokumente_Reaktivieren As Boolean
    Public send_statusmessage As Boolean
    Public SaveBLDossier As Boolean
    Public Excel_Dokument As Boolean
    Public save_stv As Integer

    Public Save_Dokument As DataTable
    Public Save_Notizen As DataTable
    Public Save_ColdIndex As DataTable
    Public Save_Dokumentwerte As DataTable
    Public Save_Dokumentzuordnungen As DataTable
    Public Save_Dokumentinfomeldungen As DataTable
    Public Save_DokumentFunktionen As DataTable
    Public save_dokumentersetzen As DataTable
    Public save_dokumentcoldindex As DataTable
    Public Save_Dokumentbr As DataTable
    Public Save_Notizenbr As DataTable
    Public Save_ColdIndexbr As DataTable
    Public Save_Dokumentwertebr As DataTable
    Public Save_Dokumentzuordnungenbr As DataTable
    Public Save_Dokumentinfomeldungenbr As DataTable
    Public Save_DokumentFunktionenbr As DataTable
    Public save_dokumentersetzenbr As DataTable
    Public save_dokumentcoldindexbr As DataTable

    ''' <summary>One Word and one Excel for all documents, as Office runs one instance of each.</summary>
    Private Shared s_Word As Microsoft.Office.Interop.Word.Application
    Private Shared s_Excel As Microsoft.Office.Interop.Excel.Application

    Private m_Doc As Microsoft.Office.Interop.Word.Document
    Private m_Mappe As Microsoft.Office.Interop.Excel.Workbook
    Private m_IsPDF As Boolean
    Private m_IsPDFForm As Boolean
    Private m_Finished As Boolean
    Private m_Progress As frmProgress

    ''' <summary>The progress window of the editing forms; a new one once the last was closed and disposed.</summary>
    Public ReadOnly Property ProgressBar As frmProgress
        Get
            If m_Progress Is Nothing OrElse m_Progress.IsDisposed Then m_Progress = New frmProgress
            Return m_Progress
        End Get
    End Property

    Public ReadOnly Property IsPDF As Boolean
        Get
            Return m_IsPDF
        End Get
    End Property

    Public ReadOnly Property IsPDFForm As Boolean
        Get
            Return m_IsPDFForm
        End Get
    End Property

#Region "Dokument erstellen und füllen"

    ''' <summary>
    ''' Writes the document's file (a copy of document kopieDokId, or of the template of the document type) to filename
    ''' and opens it in Word or Excel; the values follow in Dokument_Vervollstaendigen. False (with Errormessage) when
    ''' there is no template or the file can't be made.
    ''' </summary>
    Public Function Create_Dokument_Before_Fill(ByVal dokumenttypnr As Integer, ByVal worddaten As DataTable, ByVal filename As String, ByVal kopieDokId As String) As Boolean
        Try
            Dim vorlage As DataRow = Vorlagendaten(dokumenttypnr)
            Dokumentfilename = filename
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Dokumentfilename))
            If kopieDokId <> "" Then
                If Not New DocMgmt().Get_From_DB(kopieDokId, Dokumentfilename) Then
                    Errormessage = "Dokument " & kopieDokId & " konnte nicht kopiert werden."
                    Return False
                End If
            Else
                Dim vorlagedatei As String = Vorlage_Holen(CInt(vorlage("office_vorlagenr")))
                IO.File.Copy(vorlagedatei, Dokumentfilename, True)
                IO.File.Delete(vorlagedatei)
            End If
            Oeffnen(CInt(vorlage("anwendungnr")))
            Return True
        Catch ex As Exception
            Errormessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Opens the stored document, fetched to filename by the caller, for editing.</summary>
    Public Sub Open_Document(ByVal filename As String, ByVal worddaten As DataTable, ByVal dokumenttypnr As Integer)
        Dokumentfilename = filename
        Oeffnen(CInt(Vorlagendaten(dokumenttypnr)("anwendungnr")))
    End Sub

    ''' <summary>
    ''' Fills the values into the open document, saves it and hands it to the user; NewFileCheck watches it from here
    ''' on and stores it when Office has closed it.
    ''' </summary>
    Public Sub Dokument_Vervollstaendigen(ByVal worddaten As DataTable)
        m_Finished = False
        If m_Doc IsNot Nothing Then
            Werte_Einfuellen(worddaten)
            m_Doc.Save()
            s_Word.Visible = True
            s_Word.WindowState = Microsoft.Office.Interop.Word.WdWindowState.wdWindowStateMaximize
            Globals.NewFileWacher.AddToCollection(1, DokumentID, Me)
        ElseIf m_Mappe IsNot Nothing Then
            Werte_Einfuellen(worddaten)
            m_Mappe.Save()
            s_Excel.Visible = True
            Globals.NewFileWacher.AddToCollection(2, DokumentID, Me)
        ElseIf m_IsPDF Then
            Globals.NewFileWacher.AddToCollection(3, DokumentID, Me)
        End If
    End Sub

    ''' <summary>
    ''' Rows of worddaten (SP_Dokumentwerte): feldname, beginntextmarke (the bookmark; feldname when empty) and xvalue.
    ''' Word: the bookmark's text and a document variable of the field's name; Excel: the cell a bookmark names ("B3").
    ''' </summary>
    Private Sub Werte_Einfuellen(ByVal worddaten As DataTable)
        For Each row As DataRow In worddaten.Rows
            Dim feld As String = row("feldname").ToString
            Dim marke As String = feld
            If worddaten.Columns.Contains("beginntextmarke") AndAlso row("beginntextmarke").ToString <> "" Then marke = row("beginntextmarke").ToString
            Dim wert As String = row("xvalue").ToString
            If m_Doc IsNot Nothing Then
                If m_Doc.Bookmarks.Exists(marke) Then
                    Dim r As Microsoft.Office.Interop.Word.Range = m_Doc.Bookmarks(marke).Range
                    r.Text = wert
                    m_Doc.Bookmarks.Add(marke, r)
                End If
                For Each v As Microsoft.Office.Interop.Word.Variable In m_Doc.Variables
                    If String.Equals(v.Name, feld, StringComparison.OrdinalIgnoreCase) Then v.Value = wert
                Next
            Else
                Dim zelle As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(marke.ToUpper, "^([A-Z]{1,3})([0-9]+)$")
                If zelle.Success Then
                    Dim spalte As Integer = 0
                    For Each c As Char In zelle.Groups(1).Value
                        spalte = spalte * 26 + (Asc(c) - 64)
                    Next
                    m_Mappe.ActiveSheet.Cells(CInt(zelle.Groups(2).Value), spalte) = wert
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens Dokumentfilename in the program of Office application anwendungnr (office_vorlage.anwendungnr). The document's
    ''' record becomes Save_Dokument unless the form gave one: a .olib restart reads the file's name from it.
    ''' </summary>
    Private Sub Oeffnen(ByVal anwendungnr As Integer)
        If Save_Dokument Is Nothing Then
            Save_Dokument = New DataTable
            Using da As New SqlClient.SqlDataAdapter("select * from dokument where dokumentid=@dokumentid", Globals.sConnectionString)
                da.SelectCommand.Parameters.AddWithValue("@dokumentid", DokumentID)
                da.Fill(Save_Dokument)
            End Using
        End If
        Select Case anwendungnr
            Case 2, 8, 9, 10, 11
                Excel_Dokument = True
                StartExcel(False)
                m_Mappe = s_Excel.Workbooks.Open(Dokumentfilename)
            Case 3, 12, 13
                m_IsPDF = True
                m_IsPDFForm = (anwendungnr = 13)
            Case Else
                StartWord()
                m_Doc = s_Word.Documents.Open(Dokumentfilename)
        End Select
    End Sub

    ''' <summary>office_vorlagenr and anwendungnr of the document type's template.</summary>
    Private Shared Function Vorlagendaten(ByVal dokumenttypnr As Integer) As DataRow
        Dim t As DataTable = Statushandling.Prozedur("sp_wordlib_vorlage", "@dokumenttypnr", dokumenttypnr)
        If t.Rows.Count = 0 Then Throw New Exception("Der Dokumenttyp " & dokumenttypnr & " hat keine Office-Vorlage.")
        Return t.Rows(0)
    End Function

    ''' <summary>Writes the template file from the database to the temporary folder and returns its name.</summary>
    Private Shared Function Vorlage_Holen(ByVal office_vorlagenr As Integer) As String
        Dim f As New FrmDomainOfficeVorlageDatei
        Dim datei As String = f.Get_From_DB(office_vorlagenr, Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente").ToString, False)
        f.Dispose()
        If datei = "" Then Throw New Exception("Die Office-Vorlage " & office_vorlagenr & " ist nicht vorhanden.")
        Return datei
    End Function

#End Region

#Region "Abschluss und Rückstellung"

    ''' <summary>
    ''' Called when Office has closed the document (NewFileCheck.Check_Doks, off the UI thread) and at program end:
    ''' stores the file under the document (and its conditional-return copy), applies the COLD index changes, sends the
    ''' remark to the responsible person and releases the document. True once the document is stored.
    ''' </summary>
    Public Function Finishing() As Boolean
        SyncLock Me
            If m_Finished Then Return True
            Try
                If m_Doc IsNot Nothing Then m_Doc.Close(True)
                If m_Mappe IsNot Nothing Then m_Mappe.Close(True)
            Catch
                ' The Office process is gone together with its document.
            End Try
            m_Doc = Nothing
            m_Mappe = Nothing
            If Not IO.File.Exists(Dokumentfilename) Then
                Errormessage = "Datei " & Dokumentfilename & " nicht gefunden."
                Return False
            End If
            Dim dm As New DocMgmt
            If Not dm.Save_To_DB(DokumentID, Dokumentfilename) Then Return False
            If Dokumentidbr <> "" Then dm.Save_To_DB(Dokumentidbr, Dokumentfilename)

            If Dokumentcoldindex_Changed And save_dokumentcoldindex IsNot Nothing Then
                Globals.Archivfnkt.insert_coldupdate_status(save_dokumentcoldindex, DokumentID, dokumentcoldindex_status)
                If Ersetzte_Dokumente_Reaktivieren Then Globals.Archivfnkt.insert_coldupdate_reaktivieren(save_dokumentcoldindex, DokumentID, "Aktuell")
            End If
            If txtBemerkung_Verantwortlicher <> "" Then
                Dim info As DataTable = Statushandling.Prozedur("sp_status_dokumentinfo", "@dokumentid", DokumentID, "@statusnr", 0)
                If info.Rows.Count > 0 AndAlso Not IsDBNull(info.Rows(0)("verantwortlich")) Then
                    Dim sh As New Statushandling
                    sh.BemerkungVerantwortlicher = txtBemerkung_Verantwortlicher
                    sh.Meldung_Verantwortlicher(DokumentID, CInt(info.Rows(0)("verantwortlich")))
                End If
            End If
            Freigeben(DokumentID)
            If Dokumentidbr <> "" Then Freigeben(Dokumentidbr)
            Try
                Globals.Words.Remove(DokumentName)
            Catch
            End Try
            m_Finished = True
            Return True
        End SyncLock
    End Function

    ''' <summary>Ends the document's "in Bearbeitung" mark (sp_Dokument_in_Bearbeitung, fnkt 2).</summary>
    Private Sub Freigeben(ByVal dokid As String)
        Statushandling.Prozedur("sp_Dokument_in_Bearbeitung", "@fnkt", 2, "@dokumentid", dokid, "@mitarbeiternr", CStr(Globals.MitarbeiterNr),
                                "@erstellung", CreateDoc, "@dokumentname", DokumentName, "@stationsname", Environ("Computername"))
    End Sub

    ''' <summary>
    ''' Undoes a failed run. mode 1 (creation): the document and everything recorded for it is deleted, with its file.
    ''' mode 2 (editing): the document's record, values, notes, links, info messages, functions and replaced documents
    ''' are written back from the Save_* tables, and a changed COLD index or document id is reset.
    ''' </summary>
    Public Sub Restore(ByVal mode As Integer)
        CloseDoc()
        If mode = 1 Then
            Statushandling.Prozedur("sp_wordlib_dokument_entfernen", "@dokumentid", DokumentID)
            If Dokumentidbr <> "" Then Statushandling.Prozedur("sp_wordlib_dokument_entfernen", "@dokumentid", Dokumentidbr)
            If Dokumentfilename <> "" AndAlso IO.File.Exists(Dokumentfilename) Then IO.File.Delete(Dokumentfilename)
            Exit Sub
        End If
        Dokument_Zuruecksetzen()
        Zurueck("SP_Dokument_Information_Wert", Save_Dokumentwerte, "@dokumentid", "@vorlagenfeldnr", "vorlagenfeldnr", "@value", "feldwert")
        Zurueck("SP_Dokument_Notizen", Save_Notizen, "@dokumentid", "@notiznr", "notiznr", "@betreff", "betreff", "@value", "notiz",
                "@aktiv", "aktiv", "@mutierer", "mutierer", "@ersteller", "ersteller")
        Zurueck("SP_Dokumentzuordnungen_sichern", Save_Dokumentzuordnungen, "@dokumentid", "@dokumentzuordnungnr", "NrEintrag",
                "@dokumentid2", "DOKUMENTID2", "@zuordnungnr", "zuordnungnr", "@aktiv", "AKTIV", "@mitarbeiternr", Nothing, "@mandant", Nothing)
        Zurueck("SP_Dokumentinfomeldungen_sichern", Save_Dokumentinfomeldungen, "@dokumentid", "@dokumentinfomeldungnr", "dokumentinfomeldungnr",
                "@empfaenger", "empfaengernr", "@bemerkung", "bemerkung", "@meldungstext", "meldungstext", "@beistatus", "beistatus",
                "@aktiv", "aktiv", "@mitarbeiternr", Nothing, "@mandant", Nothing, "@typ", "typ")
        Zurueck("SP_Dokumentfunktionen_Sichern", Save_DokumentFunktionen, "@dokumentid", "@dokumentfunktiongruppenr", "dokumentfunktiongruppenr",
                "@funktiongruppenr", "funktionsgruppenr", "@anzeigen", "anzeigen", "@bearbeiten", "bearbeiten", "@loeschen", "loeschen",
                "@abschliessen", "abschliessen", "@aktiv", "aktiv", "@mitarbeiternr", Nothing, "@mandantnr", Nothing)
        Zurueck("SP_Dokumentersetzen_sichern", save_dokumentersetzen, "@hauptdokumentid", "@dokumentersetzennr", "dokumentersetzennr",
                "@dokumentid", "dokumentid", "@aktiv", "aktiv", "@mitarbeiternr", Nothing, "@coldstatus", "coldstatus")
        If Dokumentcoldindex_Changed And save_dokumentcoldindex IsNot Nothing Then Globals.Archivfnkt.Restore_Coldindex(save_dokumentcoldindex, DokumentID)
        If dokumentid_changed Then Globals.Archivfnkt.change_dokumentid(DokumentID, dokumentidalt)
    End Sub

    ''' <summary>
    ''' Calls procedure name (the saving procedure of the editing forms) once per row of the snapshot, with the document
    ''' in parameter idParameter and the pairs parameter/column; a column of Nothing sends the current employee
    ''' (@mitarbeiternr) or tenant (@mandant, @mandantnr). A snapshot without these columns is left alone.
    ''' </summary>
    Private Sub Zurueck(ByVal name As String, ByVal tabelle As DataTable, ByVal idParameter As String, ByVal ParamArray paare() As String)
        If tabelle Is Nothing Then Exit Sub
        For i As Integer = 1 To paare.Length - 1 Step 2
            If paare(i) IsNot Nothing AndAlso Not tabelle.Columns.Contains(paare(i)) Then Exit Sub
        Next
        For Each r As DataRow In tabelle.Rows
            Dim werte As New List(Of Object) From {idParameter, DokumentID}
            For i As Integer = 0 To paare.Length - 2 Step 2
                werte.Add(paare(i))
                If paare(i + 1) IsNot Nothing Then
                    werte.Add(r(paare(i + 1)))
                ElseIf paare(i).StartsWith("@mandant") Then
                    werte.Add(Globals.MandantNr)
                Else
                    werte.Add(CInt(Globals.MitarbeiterNr))
                End If
            Next
            Statushandling.Prozedur(name, werte.ToArray)
        Next
    End Sub

    ''' <summary>Writes the document's record back as Save_Dokument holds it.</summary>
    Private Sub Dokument_Zuruecksetzen()
        If Save_Dokument Is Nothing OrElse Save_Dokument.Rows.Count = 0 Then Exit Sub
        Using cn As New SqlClient.SqlConnection(Globals.sConnectionString)
            Dim da As New SqlClient.SqlDataAdapter("select * from dokument where dokumentid=@dokumentid", cn)
            da.SelectCommand.Parameters.AddWithValue("@dokumentid", DokumentID)
            Dim cb As New SqlClient.SqlCommandBuilder(da) With {.ConflictOption = ConflictOption.OverwriteChanges}
            Dim t As New DataTable
            da.Fill(t)
            If t.Rows.Count = 0 Then Exit Sub
            For Each c As DataColumn In t.Columns
                If Save_Dokument.Columns.Contains(c.ColumnName) AndAlso c.ColumnName.ToLower <> "dokumentid" Then
                    t.Rows(0)(c) = Save_Dokument.Rows(0)(c.ColumnName)
                End If
            Next
            da.Update(t)
        End Using
    End Sub

    ''' <summary>Closes the document without saving it.</summary>
    Public Sub CloseDoc()
        If m_Doc IsNot Nothing Then m_Doc.Close(False)
        If m_Mappe IsNot Nothing Then m_Mappe.Close(False)
        m_Doc = Nothing
        m_Mappe = Nothing
    End Sub

    ''' <summary>After an error: closes the document unsaved and quits Word and Excel when no other document is open in them.</summary>
    Public Sub Close_And_Destroy()
        Try
            CloseDoc()
        Catch
        End Try
        If s_Word IsNot Nothing AndAlso s_Word.Documents.Count = 0 Then
            s_Word.Quit(False)
            s_Word = Nothing
        End If
        If s_Excel IsNot Nothing AndAlso s_Excel.Workbooks.Count = 0 Then
            s_Excel.Quit()
            s_Excel = Nothing
        End If
    End Sub

    ''' <summary>Shows Word and Excel to the user again (after an error).</summary>
    Public Sub Try_Show_Office_Object()
        If s_Word IsNot Nothing Then s_Word.Visible = True
        If s_Excel IsNot Nothing Then s_Excel.Visible = True
    End Sub

    ''' <summary>At program end: saves and closes the document, stores it and closes Word when nothing else is open in it.</summary>
    Public Sub CloseDocAndWord()
        If m_Doc IsNot Nothing Then m_Doc.Close(True)
        If m_Mappe IsNot Nothing Then m_Mappe.Close(True)
        m_Doc = Nothing
        m_Mappe = Nothing
        Finishing()
        If s_Word IsNot Nothing AndAlso s_Word.Documents.Count = 0 Then
            s_Word.Quit(False)
            s_Word = Nothing
        End If
    End Sub

    ''' <summary>At program end: closes Word and Excel with whatever they still hold, moving the wait form's bar.</summary>
    Public Sub Office_Freigeben(ByVal fwait As frmWaitforClosing)
        If s_Word IsNot Nothing Then
            s_Word.Quit(False)
            s_Word = Nothing
        End If
        fwait.ProgressBar1.Value = 50
        fwait.Refresh()
        If s_Excel IsNot Nothing Then
            s_Excel.Quit()
            s_Excel = Nothing
        End If
        fwait.ProgressBar1.Value = 90
        fwait.Refresh()
    End Sub

#End Region

#Region "Word und Excel"

    Public Sub StartWord()
        If s_Word Is Nothing Then s_Word = New Microsoft.Office.Interop.Word.Application
    End Sub

    Public Sub StartExcel(ByVal visible As Boolean)
        If s_Excel Is Nothing Then s_Excel = New Microsoft.Office.Interop.Excel.Application
        s_Excel.Visible = visible
    End Sub

    ''' <summary>Reopens a document of a .olib recovery file in Word; it is watched and stored again like a new one.</summary>
    Public Sub LoadWord(ByVal filename As String)
        Dokumentfilename = filename
        StartWord()
        m_Doc = s_Word.Documents.Open(Dokumentfilename)
        s_Word.Visible = True
        m_Finished = False
        Globals.NewFileWacher.AddToCollection(1, DokumentID, Me)
    End Sub

    ''' <summary>Reopens a workbook of a .olib recovery file in Excel.</summary>
    Public Sub LoadExcel(ByVal filename As String)
        Dokumentfilename = filename
        Excel_Dokument = True
        StartExcel(True)
        m_Mappe = s_Excel.Workbooks.Open(Dokumentfilename)
        s_Excel.Visible = True
        m_Finished = False
        Globals.NewFileWacher.AddToCollection(2, DokumentID, Me)
    End Sub

    ''' <summary>Shows a file: Word and Excel files in their program, others in the program the system has for them.</summary>
    Public Sub ShowDoc(ByVal filename As String)
        Select Case IO.Path.GetExtension(filename).ToLower
            Case ".xls", ".xlsx", ".xlsm", ".xltx", ".xltm"
                StartExcel(True)
                s_Excel.Workbooks.Open(filename)
            Case ".doc", ".docx", ".docm", ".dot", ".dotx", ".dotm", ".rtf"
                StartWord()
                s_Word.Documents.Open(filename)
                s_Word.Visible = True
            Case Else
                Process.Start(filename)
        End Select
    End Sub

    ''' <summary>
    ''' A new document from the document type's template, not recorded in the database; with testdaten its bookmarks get
    ''' the test data of the template fields (vorlagenfeld.testdaten).
    ''' </summary>
    Public Sub Create_Dokument(ByVal dokumenttypnr As Integer, ByVal testdaten As Boolean)
        Dim vorlage As DataRow = Vorlagendaten(dokumenttypnr)
        Dim datei As String = Vorlage_Holen(CInt(vorlage("office_vorlagenr")))
        Select Case CInt(vorlage("anwendungnr"))
            Case 2, 8, 9, 10, 11
                StartExcel(True)
                m_Mappe = s_Excel.Workbooks.Add(datei)
            Case 3, 12, 13
                Process.Start(datei)
                Exit Sub
            Case Else
                StartWord()
                m_Doc = s_Word.Documents.Add(datei)
                s_Word.Visible = True
        End Select
        If testdaten Then Werte_Einfuellen(Statushandling.Prozedur("sp_wordlib_vorlagenfelder", "@dokumenttypnr", dokumenttypnr))
    End Sub

    ''' <summary>An empty document from the document type's template.</summary>
    Public Sub Create_Empty_Doc(ByVal dokumenttypnr As Integer)
        Create_Dokument(dokumenttypnr, False)
    End Sub

    ''' <summary>
    ''' A sheet of barcode labels from the label template (parameter "Barcodeetiketten_Vorlage", an office_vorlagenr):
    ''' each of its bookmarks gets a new barcode number, recorded in barcodeetikette without a document.
    ''' </summary>
    Public Sub Create_Labels()
        Dim p As EDOKALib.BusinessFacade.Parameter = EDOKALib.BusinessFacade.Config.GetParameter("Barcodeetiketten_Vorlage")
        If p Is Nothing Then Throw New Exception("Parameter Barcodeetiketten_Vorlage fehlt.")
        StartWord()
        m_Doc = s_Word.Documents.Add(Vorlage_Holen(CInt(p.Wert)))
        For Each b As Microsoft.Office.Interop.Word.Bookmark In m_Doc.Bookmarks
            Dim t As DataTable = Statushandling.Prozedur("sp_wordlib_barcodeetikette_neu", "@mitarbeiternr", CInt(Globals.MitarbeiterNr))
            b.Range.Text = t.Rows(0)("barcodenr").ToString
        Next
        s_Word.Visible = True
    End Sub

#End Region

End Class
