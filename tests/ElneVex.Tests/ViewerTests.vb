Imports ElneVex

''' <summary>
''' Showing documents from the running program: an Office document in the viewer, an archived (COLD) one through the
''' archive's client coldstrt.exe, a plug-in through its host EDOKA_Erweiterungen.exe, and About. The two programs are
''' stand-ins (stubs/) that log what they were asked, with their process id, to a log in the temp folder.
''' </summary>
Public Class ViewerTests
    Implements IDisposable

    Private ReadOnly m_Main As New EDOKAMain
    Private ReadOnly m_Journal As Integer
    Private Const Partnerdokument As String = "OFFEDK0002020000009401"
    Private Const Archivdokument As String = "OFFEDK0002020990009501"

    Public Sub New()
        Ui.Login()
        Ui.Entfernen(Archivdokument)
        m_Journal = CInt(TestDb.Scalar("select coalesce(max(journalnr), 0) from journal_dokumentzugriff"))
        Ui.Open(m_Main)
        Ui.Boxes.Clear() ' the start's own questions are StartTests' matter
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Main.Dispose()
        Ui.Entfernen(Archivdokument)
        TestDb.Scalar("delete from journal_dokumentzugriff where journalnr > @p0 and dokumentid = @p1", m_Journal, Partnerdokument)
    End Sub

    ''' <summary>The line the stand-in wrote to its log since the test began (waits up to 10 s); its process is ended.</summary>
    Friend Shared Function Protokoll(ByVal log As String, ByVal ab As Long) As String
        Dim datei As String = IO.Path.Combine(IO.Path.GetTempPath(), log)
        For i As Integer = 1 To 100
            If IO.File.Exists(datei) AndAlso New IO.FileInfo(datei).Length > ab Then Exit For
            Ui.Pump(100)
        Next
        If Not IO.File.Exists(datei) OrElse New IO.FileInfo(datei).Length <= ab Then Return ""
        Dim zeile As String
        Using s As New IO.FileStream(datei, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            s.Seek(ab, IO.SeekOrigin.Begin)
            zeile = New IO.StreamReader(s).ReadToEnd.Trim
        End Using
        Dim pid As Integer = CInt(Split(Split(zeile, "PID: ")(1), " ")(0))
        Try
            Process.GetProcessById(pid).Kill()
        Catch
        End Try
        Return zeile
    End Function

    Friend Shared Function Laenge(ByVal log As String) As Long
        Dim datei As String = IO.Path.Combine(IO.Path.GetTempPath(), log)
        Return If(IO.File.Exists(datei), New IO.FileInfo(datei).Length, 0)
    End Function

    Private Function Journal(ByVal dokumentid As String) As Object
        Return TestDb.Scalar("select zugriffsart from journal_dokumentzugriff where journalnr > @p0 and dokumentid = @p1", m_Journal, dokumentid)
    End Function

    ''' <summary>The text the viewer shows for the document, the viewer closed again.</summary>
    Private Function Angezeigt(ByVal dokumentid As String) As String
        Globals.DivFnkt.ShowDoc(dokumentid, m_Main)
        Ui.Pump()
        Dim v As frmWordViewer = Application.OpenForms.OfType(Of frmWordViewer).Single
        Try
            Return v.webOCWrapper.Controls(0).Text
        Finally
            v.Close()
        End Try
    End Function

    <Fact>
    Public Sub Office_document_of_a_partner_is_shown_in_the_viewer()
        Dim text As String = Angezeigt(Partnerdokument)
        Assert.Empty(Ui.Boxes)
        Assert.Contains("Sehr geehrte Damen und Herren", text)
        Assert.Equal("Office-Anzeige", Journal(Partnerdokument))
    End Sub

    ''' <summary>Closing the viewer deletes its temporary copy of the document, not a file the user went on to.</summary>
    <Fact>
    Public Sub Closing_the_viewer_deletes_its_copy_and_not_the_file_navigated_to()
        Dim andere As String = IO.Path.Combine(IO.Path.GetTempPath(), "ViewerTests.txt")
        IO.File.WriteAllText(andere, "eigene Datei")
        Try
            Globals.DivFnkt.ShowDoc(Partnerdokument, m_Main)
            Ui.Pump()
            Dim v As frmWordViewer = Application.OpenForms.OfType(Of frmWordViewer).Single
            Dim kopie As String = v.PrintFilename
            v.webOCWrapper.Navigate(andere)
            v.Close()
            Assert.True(IO.File.Exists(andere))
            Assert.False(IO.File.Exists(kopie))
        Finally
            IO.File.Delete(andere)
        End Try
    End Sub

    <Fact>
    Public Sub Archived_document_is_asked_of_the_archive_and_shown()
        TestDb.Scalar("create temporary table t as select * from dokument where dokumentid = 'OFFEDK0002020000009405'; " &
                      "update t set dokumentid = @p0, ausgangsarchiviert = 1, colddokumentid = 'KB20220110080000', coldfolder = 'Kundenbriefe'; " &
                      "insert into dokument select * from t; drop temporary table t", Archivdokument)
        Dim ab As Long = Laenge("coldstrt.log")
        Globals.DivFnkt.Erstellungsdatum = "10.01.2022"
        Globals.DivFnkt.ShowDoc(Archivdokument, m_Main)
        Dim zeile As String = Protokoll("coldstrt.log", ab)
        Assert.Empty(Ui.Boxes)
        Assert.Contains("Ordner: Kundenbriefe | Dokument-Id: KB20220110080000 | Datum: 10.01.2022", zeile)
        Assert.Equal("COLD-Anzeige", Journal(Archivdokument))
    End Sub

    ''' <summary>A PDF stored under its own name (as Notfallimport stores it) is written as .pdf, whose format the viewer names.</summary>
    <Fact>
    Public Sub Imported_pdf_is_written_with_its_own_extension_for_the_viewer()
        TestDb.Scalar("create temporary table t as select * from dokument where dokumentid = @p1; update t set dokumentid = @p0, dokumentname = 'notfall.pdf'; " &
                      "insert into dokument select * from t; drop temporary table t", Archivdokument, Partnerdokument)
        Dim pdf As String = IO.Path.Combine(IO.Path.GetTempPath(), "notfall.pdf")
        IO.File.WriteAllText(pdf, "%PDF-1.4" & vbLf & "%%EOF" & vbLf)
        Try
            Assert.True(New DocMgmt().Save_To_DB(Archivdokument, pdf))
            Dim text As String = Angezeigt(Archivdokument)
            Assert.Empty(Ui.Boxes)
            Assert.EndsWith(".pdf: dieses Format kann hier nicht angezeigt werden.", text)
        Finally
            IO.File.Delete(pdf)
        End Try
    End Sub

    <Fact>
    Public Sub Plugin_entry_starts_the_plugin_host_with_its_name_and_the_employee()
        Dim ab As Long = Laenge("EDOKA_Erweiterungen.log")
        Assert.True(m_Main.MnuItemPlugin1.Visible)
        m_Main.MnuItemPlugin1.PerformClick()
        Dim zeile As String = Protokoll("EDOKA_Erweiterungen.log", ab)
        Assert.Empty(Ui.Boxes)
        Assert.Contains("Plugin=Erweiterungen | MA=" & Globals.MitarbeiterNr, zeile)
    End Sub

    ''' <summary>The plug-in window starts the host from the plug-ins' folder, with its own handle.</summary>
    <Fact>
    Public Sub Plugin_window_starts_the_plugin_host_from_the_plugin_folder()
        Dim ab As Long = Laenge("EDOKA_Erweiterungen.log")
        Dim f As frmPluginWindow = Ui.Open(New frmPluginWindow)
        Dim handle As String = f.Handle.ToString()
        Try
            f.Get_Plugins()
        Finally
            f.Close()
        End Try
        Assert.EndsWith("| " & handle, Protokoll("EDOKA_Erweiterungen.log", ab))
    End Sub

    ''' <summary>The document's process is gone: the watcher reports the document closed once.</summary>
    <Fact>
    Public Sub Watcher_reports_a_document_whose_process_is_gone_closed_once()
        Dim w As New ApplicationFileWatcher_X With {.ApplicationType = 1, .Filename = "Brief.docx", .ProcessID = Integer.MaxValue}
        Dim anzahl As Integer = 0
        AddHandler w.DocumentClosed, Sub() Threading.Interlocked.Increment(anzahl)
        w.Start()
        Ui.Pump(2500)
        w.Stopp()
        Assert.Equal(1, anzahl)
    End Sub

    ''' <summary>The watcher brings the hidden window of its document back (Xvfb has no window manager to minimize it).</summary>
    <Fact>
    Public Sub Watcher_restores_the_hidden_document_window()
        Dim f As Form = Ui.Open(New Form With {.Text = "Brief.docx - Testfenster"})
        Try
            f.Hide()
            Ui.Pump()
            Dim w As New ApplicationFileWatcher_X With {.ApplicationType = 4, .WindowName = f.Text}
            w.BringWindowToTop()
            Ui.Pump()
            Assert.True(f.Visible)
            Assert.Equal(FormWindowState.Normal, f.WindowState)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub About_shows_the_version()
        Dim text As String = ""
        Ui.Dialog = Sub(d)
                        text = CType(d, frmAbout).Label1.Text
                        CType(d, frmAbout).Button1.PerformClick()
                    End Sub
        m_Main.MenuItem20.PerformClick()
        Assert.Empty(Ui.Boxes)
        Assert.Equal("Version " & Globals.Version, text)
    End Sub
End Class
