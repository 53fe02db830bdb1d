Imports System.IO

''' <summary>
''' The Avaloq print spooler: lists the action files that Avaloq puts into SpoolerDir (extension
''' EDOKALib.Common.Consts.ACTION_FILE_EXTENSION, format EdokaActionInterface.xsd) and carries each one out as it arrives.
''' An action file has the root element "action" with the header fields that AvaloqDokumentWerte reads (partnernr,
''' dokumenttypnr, dokumentpaket, direkteerstellung, postzustellung, ...), the document values under dokwerte/parameter
''' (name, value) and the element actiontype (EDOKALib.Common.Action): 1 or none creates the document (or the active
''' templates of the document package), 2 lists the partner's documents, 3 opens a document for editing (dokumentid, or
''' the parameter avq_auth_extl_ref), 4 and 5 show a UVM or ZV document (parameter paginatornr, else ordernr).
''' direkteerstellung 0 shows the editing form with the values, 1 creates the document without it (for editing in Word),
''' 2 creates it without editing, stores it and prints it. A file carried out is deleted (DeleteSpoolerFiles) or moved to
''' SpoolerTempDir; a file that fails stays, marked with its error, until it is carried out again or deleted.
''' </summary>
Public Class frmAvaloqSpooler

    ''' <summary>2 while a document is created that nobody edits: the editing forms then keep it out of Globals.Words.</summary>
    Public NoEdit As Integer
    ''' <summary>True while action files wait in the spooler folder (EDOKAMain warns on exit).</summary>
    Public FilesInSpooler As Boolean

    Private m_Beschaeftigt As Boolean
    Private ReadOnly m_Status As New Dictionary(Of String, String)
    Private ReadOnly m_Kopf As New Dictionary(Of String, String())
    Private ReadOnly m_Fehler As New HashSet(Of String)

#Region "Liste und Ablauf"

    Private Sub frmAvaloqSpooler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Liste_Aktualisieren()
        tmrSpooler.Interval = 500
        tmrSpooler.Start()
    End Sub

    ''' <summary>Closing by the user only hides the spooler: it goes on watching the folder.</summary>
    Private Sub frmAvaloqSpooler_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>Carries out the oldest file that has not failed yet; the spooler shows itself for it.</summary>
    Private Sub tmrSpooler_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSpooler.Tick
        tmrSpooler.Interval = 5000
        If m_Beschaeftigt Then Exit Sub
        For Each fi As FileInfo In Liste_Aktualisieren()
            If Not m_Fehler.Contains(fi.FullName) Then
                If Not Me.Visible Then Me.Show()
                Verarbeiten(fi)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>The action files of the spooler folder, oldest first, into the list; sets FilesInSpooler.</summary>
    Private Function Liste_Aktualisieren() As List(Of FileInfo)
        Dim dateien As New List(Of FileInfo)
        If SpoolerDir <> "" AndAlso Directory.Exists(SpoolerDir) Then
            For Each fi As FileInfo In New DirectoryInfo(SpoolerDir).GetFiles()
                If fi.Extension = "." & EDOKALib.Common.Consts.ACTION_FILE_EXTENSION Then dateien.Add(fi)
            Next
        End If
        dateien.Sort(Function(a, b) a.LastWriteTime.CompareTo(b.LastWriteTime))
        Dim gewaehlt As New List(Of String)
        For Each it As ListViewItem In lvAuftraege.SelectedItems
            gewaehlt.Add(it.Name)
        Next
        lvAuftraege.BeginUpdate()
        lvAuftraege.Items.Clear()
        For Each fi As FileInfo In dateien
            Dim kopf As String() = Kopf_Lesen(fi)
            Dim status As String = "wartet"
            If m_Status.ContainsKey(fi.FullName) Then status = m_Status(fi.FullName)
            Dim it As ListViewItem = lvAuftraege.Items.Add(fi.FullName, fi.Name, -1)
            it.SubItems.Add(fi.LastWriteTime.ToString("dd.MM.yyyy HH:mm:ss"))
            it.SubItems.Add(kopf(0))
            it.SubItems.Add(kopf(1))
            it.SubItems.Add(status)
            it.Selected = gewaehlt.Contains(fi.FullName)
        Next
        lvAuftraege.EndUpdate()
        FilesInSpooler = dateien.Count > 0
        Return dateien
    End Function

    ''' <summary>Partner and document type (or package) of a file's header, read once per file version.</summary>
    Private Function Kopf_Lesen(ByVal fi As FileInfo) As String()
        Dim schluessel As String = fi.FullName & "|" & fi.LastWriteTime.Ticks
        If Not m_Kopf.ContainsKey(schluessel) Then
            Dim kopf As String() = {"?", "?"}
            Try
                Dim doc As New Xml.XmlDocument
                doc.Load(fi.FullName)
                Dim werte As New AvaloqDokumentWerte
                werte.HeaderInfo(doc, fi.FullName)
                kopf = {CStr(werte.Partnernr), If(werte.Dokumentpaket <> "", "DP " & werte.Dokumentpaket, werte.Dokumenttypnr)}
            Catch
            End Try
            m_Kopf(schluessel) = kopf
        End If
        Return m_Kopf(schluessel)
    End Function

    Private Sub Status_Setzen(ByVal fi As FileInfo, ByVal text As String)
        m_Status(fi.FullName) = text
        If lvAuftraege.Items.ContainsKey(fi.FullName) Then lvAuftraege.Items(fi.FullName).SubItems(4).Text = text
        lvAuftraege.Refresh()
    End Sub

    ''' <summary>Carries out one file; done, it leaves the folder, failed, it stays with its error.</summary>
    Private Sub Verarbeiten(ByVal fi As FileInfo)
        m_Beschaeftigt = True
        Status_Setzen(fi, "in Verarbeitung")
        Dim fehler As String
        Try
            fehler = Auftrag_Ausfuehren(fi)
        Catch ex As Exception
            fehler = ex.Message
        Finally
            NoEdit = 0
        End Try
        If fehler = "" Then
            m_Status.Remove(fi.FullName)
            m_Fehler.Remove(fi.FullName)
            Try
                Datei_Entfernen(fi)
            Catch ex As Exception
                fehler = "ausgeführt, Datei bleibt: " & ex.Message
            End Try
        End If
        If fehler <> "" Then
            m_Fehler.Add(fi.FullName)
            m_Status(fi.FullName) = fehler
        End If
        Liste_Aktualisieren()
        m_Beschaeftigt = False
    End Sub

    Private Sub Datei_Entfernen(ByVal fi As FileInfo)
        If DeleteSpoolerFile <> 0 OrElse SpoolerTempDir = "" Then
            fi.Delete()
        Else
            Directory.CreateDirectory(SpoolerTempDir)
            Dim ziel As String = Path.Combine(SpoolerTempDir, fi.Name)
            If File.Exists(ziel) Then File.Delete(ziel)
            fi.MoveTo(ziel)
        End If
    End Sub

#End Region

#Region "Aktionen"

    ''' <summary>Reads the file and carries out its action; returns the error, or "" when it is done.</summary>
    Private Function Auftrag_Ausfuehren(ByVal fi As FileInfo) As String
        Dim werte As New AvaloqDokumentWerte
        Try
            werte.init(fi)
            EDOKALib.Common.Action.Load(New String() {fi.FullName})
        Catch ex As Xml.XmlException
            Dim f As New frmErrorAVQ_File(fi.FullName)
            f.ShowDialog()
            f.Dispose()
            Return "Datei fehlerhaft: " & ex.Message
        End Try
        If werte.Partnernr > 0 AndAlso Not DivFnkt.checkPartnerNr(CStr(werte.Partnernr)) Then
            Return "Partner " & werte.Partnernr & " ist nicht vorhanden"
        End If
        Select Case EDOKALib.Common.Action.Action.ActionType
            Case 2
                Return Dokumente_Anzeigen(werte)
            Case 3
                Return Dokument_Oeffnen(werte)
            Case 4, 5
                Return Archivdokument_Anzeigen(werte, EDOKALib.Common.Action.Action.ActionType = 4)
            Case Else
                Return Dokumente_Erstellen(werte, fi)
        End Select
    End Function

    ''' <summary>
    ''' Creates the document of the file's document type, or of each active template of its document package (recorded as
    ''' a package instance that keeps the file's values). With direkteerstellung 2 each one is printed.
    ''' </summary>
    Private Function Dokumente_Erstellen(ByVal werte As AvaloqDokumentWerte, ByVal fi As FileInfo) As String
        Select Case LCase(Trim(werte.Direkteerstellung))
            Case "2"
                NoEdit = 2
            Case "1", "true", "ja"
                NoEdit = 1
            Case Else
                NoEdit = 0
        End Select
        Dim profile As DataTable = Statushandling.Prozedur("pv_profil_select", "@mitarbeiternr", CInt(MitarbeiterNr), "@mandantnr", MandantNr)
        Dim profilnr As Integer = 0
        If profile.Rows.Count > 0 Then profilnr = CInt(profile.Rows(0)("profilnr"))
        Dim partner As String = If(werte.Partnernr > 0, CStr(werte.Partnernr), "")

        Dim typen As New List(Of Integer)
        Dim paket As Integer = CInt(Val(werte.Dokumentpaket))
        If paket > 0 Then
            For Each r As DataRow In Statushandling.Prozedur("edex_sp_dokumentpaketvorlagen_select", "@dokumentpaketnr", paket).Rows
                If CBool(r("dtaktiv")) Then typen.Add(CInt(r("dokumenttypnr")))
            Next
        Else
            typen.Add(CInt(Val(werte.Dokumenttypnr)))
        End If

        Dim erstellt As New List(Of String)
        Dim fehler As String = ""
        For Each typ As Integer In typen
            Dim dokumentid As String = Dokument_Erstellen(typ, partner, werte, profile, profilnr)
            If dokumentid = "" Then
                fehler = "Dokumenttyp " & typ & " nicht erstellt"
                Exit For
            End If
            erstellt.Add(CStr(typ))
            If NoEdit = 2 Then Dokument_Drucken(dokumentid)
        Next
        If paket > 0 Then Paketinstanz_Speichern(paket, typen, erstellt, werte, profilnr, fi)
        Return fehler
    End Function

    ''' <summary>
    ''' One document: without editing (NoEdit 1, 2) through frmDokumentbearbeitungED.DoNoEdit, else in
    ''' frmDokumentbearbeitungBC, which takes over the Avaloq values. Returns the new document's id, "" when none was made.
    ''' </summary>
    Private Function Dokument_Erstellen(ByVal typ As Integer, ByVal partner As String, ByVal werte As AvaloqDokumentWerte, ByVal profile As DataTable, ByVal profilnr As Integer) As String
        Dim seit As Date = Now.AddSeconds(-2)
        If NoEdit > 0 Then
            Dim f As New frmDokumentbearbeitungED
            f.Profile = profile
            f.Profilnr = profilnr
            f.Partnernr = partner
            f.Dokumenttypnr = typ
            f.FANummer3 = werte.FANummer3
            f.avqwerte = werte
            f.CreateDocument = True
            f.DoNoEdit()
            f.Dispose()
        Else
            Dim f As New frmDokumentbearbeitungBC
            f.Profile = profile
            f.Profilnr = profilnr
            f.Partnernr = partner
            f.Dokumenttypnr = typ
            f.FANummer3 = werte.FANummer3
            f.avqwerte = werte
            f.CreateDocument = True
            f.ShowDialog()
            f.Dispose()
        End If
        Dim neu As DataTable = Statushandling.Prozedur("sp_avq_spooler_dokument", "@mitarbeiternr", CInt(MitarbeiterNr), "@dokumenttypnr", typ, "@seit", seit)
        If neu.Rows.Count = 0 Then Return ""
        Return CStr(neu.Rows(0)("dokumentid"))
    End Function

    ''' <summary>Nobody edits the document: it is stored at once (its WordLib finished) and printed.</summary>
    Private Sub Dokument_Drucken(ByVal dokumentid As String)
        For versuch As Integer = 1 To 3
            Try
                For Each wf As Wachfile In NewFileWacher.FilesToWatch
                    If wf.Dokumentid = dokumentid Then wf.WLib.Finishing()
                Next
                Exit For
            Catch ex As InvalidOperationException
                ' NewFileCheck removed an entry meanwhile.
            End Try
        Next
        DivFnkt.print_office(dokumentid, Me, False)
    End Sub

    ''' <summary>The package instance: all its document types, the ones created ("Hacken") and the file's values.</summary>
    Private Sub Paketinstanz_Speichern(ByVal paket As Integer, ByVal typen As List(Of Integer), ByVal erstellt As List(Of String), ByVal werte As AvaloqDokumentWerte, ByVal profilnr As Integer, ByVal fi As FileInfo)
        Dim instanz As New edokadb.clsEdex_dpinstanz
        instanz.cpMainConnectionProvider = conn
        instanz.iMitarbeiternr = New SqlTypes.SqlInt32(CInt(MitarbeiterNr))
        instanz.sDokumentpaketnummern = New SqlTypes.SqlString(String.Join(";", typen.ConvertAll(Function(t) CStr(t)).ToArray))
        instanz.sHacken = New SqlTypes.SqlString(String.Join(";", erstellt.ToArray))
        instanz.iNrpar00 = New SqlTypes.SqlInt32(werte.Partnernr)
        instanz.daErstellt_am = New SqlTypes.SqlDateTime(Now)
        instanz.iDokumentpaketnr = New SqlTypes.SqlInt32(paket)
        instanz.bIndividuellesDP = New SqlTypes.SqlBoolean(False)
        instanz.iProfilnr = New SqlTypes.SqlInt32(profilnr)
        conn.OpenConnection()
        Try
            instanz.Insert()
        Finally
            conn.CloseConnection(True)
        End Try
        Dim dm As New DocMgmt
        dm.save_avq_werte_to_db(fi.FullName, instanz.iNreintrag.Value)
        instanz.Dispose()
    End Sub

    ''' <summary>The partner's documents (of the order and document type, where given) in a document list.</summary>
    Private Function Dokumente_Anzeigen(ByVal werte As AvaloqDokumentWerte) As String
        Globals.objAvaloqDokumentWerte = werte
        Dim f As New frmDokumentListe
        f.MdiParent = Me.MdiParent
        f.DokList.DataSource = f.SearchDocuments("" & werte.Ordernr, If(werte.Partnernr > 0, CStr(werte.Partnernr), ""), "" & werte.Dokumenttypnr)
        f.Show()
        Return ""
    End Function

    ''' <summary>Opens the document named by dokumentid, or by one of the file's Avaloq references, for editing.</summary>
    Private Function Dokument_Oeffnen(ByVal werte As AvaloqDokumentWerte) As String
        Dim dokumentid As String = "" & werte.Dokumentid
        If dokumentid = "" Then
            For Each r As DataRow In werte.Avq_extl_ref_dt.Rows
                dokumentid = "" & DivFnkt.Get_DocID_From_Avq_auth_extl_ref(CStr(r("avq_auth_extl_ref")))
                If dokumentid <> "" Then Exit For
            Next
        End If
        If dokumentid = "" Then Return "Kein Dokument zur Avaloq-Referenz gefunden"
        Globals.objAvaloqDokumentWerte = werte
        Dim f As New frmDokumentListe
        f.OpenDocument(dokumentid)
        f.Dispose()
        Return ""
    End Function

    ''' <summary>Shows the UVM or ZV document of the paginator number from the archive.</summary>
    Private Function Archivdokument_Anzeigen(ByVal werte As AvaloqDokumentWerte, ByVal uvm As Boolean) As String
        Dim wert As AvaloqDokumentWert = werte.getAvaloqDokumentWertByName("paginatornr")
        Dim paginator As String = If(wert Is Nothing, "" & werte.Ordernr, wert.value)
        If paginator = "" Then Return "Keine Paginatornummer"
        If uvm Then
            DivFnkt.Show_Spooler_UVM_Doc(paginator, Me)
        Else
            DivFnkt.Show_Spooler_ZV_Doc(paginator, Me)
        End If
        Return ""
    End Function

#End Region

#Region "Schaltflächen"

    Private Sub btnVerarbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerarbeiten.Click, lvAuftraege.DoubleClick
        If m_Beschaeftigt Then Exit Sub
        Dim namen As New List(Of String)
        For Each it As ListViewItem In lvAuftraege.SelectedItems
            namen.Add(it.Name)
        Next
        For Each name As String In namen
            If File.Exists(name) Then Verarbeiten(New FileInfo(name))
        Next
    End Sub

    Private Sub btnLoeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoeschen.Click
        If m_Beschaeftigt Or lvAuftraege.SelectedItems.Count = 0 Then Exit Sub
        If MsgBox("Die markierten Aufträge (" & lvAuftraege.SelectedItems.Count & ") löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        For Each it As ListViewItem In lvAuftraege.SelectedItems
            Try
                File.Delete(it.Name)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
            m_Fehler.Remove(it.Name)
            m_Status.Remove(it.Name)
        Next
        Liste_Aktualisieren()
    End Sub

    Private Sub btnAktualisieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAktualisieren.Click
        Liste_Aktualisieren()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub

#End Region

End Class
