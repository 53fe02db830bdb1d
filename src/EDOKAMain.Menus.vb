Option Strict Off
Option Explicit On

''' <summary>
''' The main window's menus, toolbar, status bar and timers, the members init_system calls, and the single-instance
''' message (a second start's command line, see mMain.SingleInstance).
''' </summary>
Partial Public Class EDOKAMain
    Inherits System.Windows.Forms.Form
    Implements mMain.SingleInstance.ISingleInstanceForm

    ''' <summary>
    ''' Base title before tenant and employee are appended; it is captured on the first refresh, so
    ''' later refreshes rebuild the title from it rather than appending to a title that was already
    ''' extended.
    ''' </summary>
    Private Titel As String
    ''' <summary>
    ''' Caption of the messages entry without the count, captured on the first check, so the " (n)"
    ''' suffix is always added to the bare caption and never stacked.
    ''' </summary>
    Private MeldungenText As String
    ''' <summary>
    ''' Blink phase: Timer3 flips it and MenuItem39_DrawItem reads it. It is reset to False when the
    ''' messages window opens or when the unread count drops to zero.
    ''' </summary>
    Private MeldungBlinkt As Boolean
    ''' <summary>
    ''' True only while OnClosing is running; a nested call that sees it returns without raising
    ''' Closing again.
    ''' </summary>
    Private Schliessend As Boolean
    ''' <summary>
    ''' Rows of the last package-menu load. Dokumentpaket_Click indexes it by menu position, so it
    ''' has to match the entries that MenuItem62_Popup set from this same table.
    ''' </summary>
    Private Dokumentpakete As New DataTable

#Region "Single instance"

    ''' <summary>
    ''' Every window message goes to the WndProc2 handlers first and then to the default handling,
    ''' so a handler sees the message before the base processes it.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        RaiseEvent WndProc2(m)
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' The command line of a second start: it becomes the current action and CmdArgsSimulated, which
    ''' Kommandozeile_Ausfuehren carries out; the window comes to the front.
    ''' </summary>
    Private Sub EDOKAMain_WndProc2(ByRef m As Message) Handles Me.WndProc2
        ' Only WM_COPYDATA with a non-null LParam is handled here; any other message just
        ' continues to the base handling.
        If m.Msg <> mMain.SingleInstance.WM_COPYDATA OrElse m.LParam = IntPtr.Zero Then Exit Sub
        ' The data at LParam is read as a null-terminated UTF-16 string.
        Dim s As String = Runtime.InteropServices.Marshal.PtrToStringUni(m.LParam)
        Dim args() As String = New String() {}
        ' Arguments are separated by line feeds, for example "a" & vbLf & "b" gives {"a", "b"}.
        ' The guard keeps an empty string as an empty array, because Split of "" would give one
        ' empty argument.
        If s <> "" Then args = Split(s, vbLf)
        EDOKALib.Common.Action.Load(args)
        ' The arguments wait in CmdArgsSimulated, so if SpoolerDir is not set yet, Timer2 picks
        ' them up on a later tick.
        CmdArgsSimulated = args
        ' A minimized window is maximized rather than restored before it is activated.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Maximized
        Me.Activate()
        Kommandozeile_Ausfuehren()
    End Sub

    ''' <summary>
    ''' An action file of the command line goes into the spooler folder, where the Avaloq spooler processes it. Waits
    ''' until init_system has set the spooler folder.
    ''' </summary>
    Private Sub Kommandozeile_Ausfuehren()
        ' This exit leaves CmdArgsSimulated in place, so the same arguments are tried again on the
        ' next Timer2 tick once SpoolerDir is known.
        If CmdArgsSimulated Is Nothing OrElse SpoolerDir = "" Then Exit Sub
        Dim args() As String = CmdArgsSimulated
        ' Cleared before the loop, so each command line is carried out at most once, even when a
        ' copy below throws.
        CmdArgsSimulated = Nothing
        Dim aktion As Boolean = False
        For Each arg As String In args
            ' Only existing files whose lower-cased extension equals "." plus the constant count;
            ' every other argument is ignored.
            If arg <> "" AndAlso IO.File.Exists(arg) AndAlso LCase(IO.Path.GetExtension(arg)) = "." & EDOKALib.Common.Consts.ACTION_FILE_EXTENSION Then
                Dim ziel As String = IO.Path.Combine(SpoolerDir, IO.Path.GetFileName(arg))
                ' The copy keeps the file name and overwrites a job of the same name. It is
                ' skipped when the file already lies in the spooler folder, because copying a file
                ' onto itself would fail.
                If IO.Path.GetFullPath(arg) <> IO.Path.GetFullPath(ziel) Then IO.File.Copy(arg, ziel, True)
                aktion = True
            End If
        Next
        ' The spooler window opens only if at least one action file was copied or already lay in
        ' the folder.
        If aktion Then Spooler_Anzeigen()
    End Sub

    ''' <summary>
    ''' EDOKAMain_Closing ends with Application.Exit, which raises Closing of every form again (on Mono without end, each
    ''' time asking whether to quit): while Closing runs, the inner call passes.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' On the nested call, neither the base handling nor Closing runs, and e is left as it is.
        If Schliessend Then Exit Sub
        Schliessend = True
        Try
            MyBase.OnClosing(e)
        Finally
            ' The flag is reset even if a Closing handler throws, so a later close raises Closing
            ' again.
            Schliessend = False
        End Try
    End Sub

#End Region

#Region "Called by init_system"

    ''' <summary>
    ''' Refills what depends on the employee and tenant: the profiles of the file menu (MenuItem22-31, pnr) and of the
    ''' toolbar, the plug-in entries, and the window title with tenant and employee.
    ''' </summary>
    Private Sub refresh_menu_trefferliste()
        ' The ten slots are filled by position from the profile rows; rows past the tenth get no
        ' menu entry and no combo item.
        Dim mnu() As MenuItem = {MenuItem22, MenuItem23, MenuItem24, MenuItem25, MenuItem26, MenuItem27, MenuItem28, MenuItem29, MenuItem30, MenuItem31}
        Dim i As Integer
        ' The dataset is cleared so rows of an earlier employee or tenant do not remain;
        ' ToolStipComboBox1_SelectedIndexChanged reads this same table.
        DataSet1.Clear()
        SqlConnection1.ConnectionString = sConnectionString
        SqlDataAdapter1.SelectCommand.Parameters("@mitarbeiternr").Value = MitarbeiterNr
        SqlDataAdapter1.SelectCommand.Parameters("@mandantnr").Value = MandantNr
        SqlDataAdapter1.Fill(DataSet1)
        Dim profile As DataTable = DataSet1.Tables(0)
        ToolStipComboBox1.Items.Clear()
        For i = 0 To mnu.Length - 1
            If i < profile.Rows.Count Then
                ' pnr(i), menu slot i and combo item i describe the same profile, so Profil_Click
                ' and the toolbar search find the profile number by index alone.
                pnr(i) = profile.Rows(i).Item("profilnr")
                mnu(i).Text = profile.Rows(i).Item("bezeichnung")
                mnu(i).Visible = True
                ToolStipComboBox1.Items.Add(profile.Rows(i).Item("bezeichnung"))
                ' If several rows are flagged as standard, the last of them stays selected.
                If profile.Rows(i).Item("standard") = True Then ToolStipComboBox1.SelectedIndex = i
            Else
                ' Unused slots hold 0, the value Trefferliste_Oeffnen takes for the standard
                ' profile.
                pnr(i) = 0
                mnu(i).Visible = False
            End If
        Next
        ' With no standard profile, the first profile is selected; with no profiles, the combo
        ' stays empty.
        If ToolStipComboBox1.SelectedIndex < 0 And ToolStipComboBox1.Items.Count > 0 Then ToolStipComboBox1.SelectedIndex = 0

        Plugins_Laden()

        If Titel = "" Then Titel = Me.Text
        Dim ma As New edokadb.clsMitarbeiter
        ma.cpMainConnectionProvider = conn
        ma.iMitarbeiternr = CInt(MitarbeiterNr)
        ma.SelectOne()
        ' The result reads, for example, "<title> - <tenant> - <first name> <name>", from the
        ' employee row that SelectOne loaded.
        Me.Text = Titel & " - " & MandantText & " - " & ma.sVorname.ToString & " " & ma.sName.ToString
        ma.Dispose()
    End Sub

    ''' <summary>
    ''' The plug-ins the employee may use (clsPlugin) in MnuItemPlugin1-10; mnucollection holds their names. The menu is
    ''' shown or hidden before its entries: Mono shows every entry again when the menu is shown.
    ''' </summary>
    Private Sub Plugins_Laden()
        Dim mnu() As MenuItem = {MnuItemPlugin1, MnuItemPlugin2, MnuItemPlugin3, MnuItemPlugin4, MnuItemPlugin5, MnuItemPlugin6, MnuItemPlugin7, MnuItemPlugin8, MnuItemPlugin9, MnuItemPlugin10}
        Dim plugin As New clsPlugin
        ' The collection is rebuilt on every call. It is a Visual Basic Collection, so it is
        ' 1-based, which is why MnuItemPlugin_Click adds 1 to the entry index.
        mnucollection = New Collection
        ' The rows of PluginRechte are listed only when get_pluginrechte returns a non-empty
        ' string; otherwise the collection stays empty and the plug-in menu is hidden.
        If plugin.get_pluginrechte() <> "" Then
            For Each dr As DataRow In plugin.PluginRechte.Rows
                ' At most ten names are taken, one for each menu slot.
                If mnucollection.Count = mnu.Length Then Exit For
                mnucollection.Add(CStr(dr.Item(0)))
            Next
        End If
        MenuitemErweiterungen.Visible = mnucollection.Count > 0
        For i As Integer = 0 To mnu.Length - 1
            If i < mnucollection.Count Then
                ' The caption comes from column 1 of the same row whose column 0 was stored, so
                ' entry i matches collection item i + 1.
                mnu(i).Text = plugin.PluginRechte.Rows(i).Item(1).ToString
                mnu(i).Visible = True
            Else
                mnu(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes the files older than one day that EDOKA left in the temporary document folder (documents written out
    ''' for Word and the viewers). What the problem-document list still needs stays: the recovery files (*.olib), the
    ''' documents they name and the files of documents whose storing failed.
    ''' </summary>
    Private Sub Delete_Old_Files()
        Dim pfad As String = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente").ToString
        ' Nothing is cleaned when no path is configured or the folder does not exist.
        If pfad = "" OrElse Not IO.Directory.Exists(pfad) Then Exit Sub
        Dim behalten As New List(Of String)
        Dim doc As New DocMgmt
        ' The names of the problem documents that check_doc(2) returns are kept, lower-cased so
        ' the comparison ignores case.
        For Each r As DataRow In doc.check_doc(2).Rows
            behalten.Add(LCase(r.Item("Dokumentname").ToString))
        Next
        For Each olib As String In IO.Directory.GetFiles(pfad, "*.olib")
            ' The last 22 characters of each recovery file's base name become a key; a name
            ' shorter than that is taken whole.
            behalten.Add(LCase(Microsoft.VisualBasic.Right(IO.Path.GetFileNameWithoutExtension(olib), 22)))
        Next
        For Each datei As String In IO.Directory.GetFiles(pfad)
            Dim name As String = LCase(IO.Path.GetFileName(datei))
            ' Matching is by substring, so a file stays if its name contains any key. Empty keys
            ' are skipped, because "" is contained in every name.
            If name.EndsWith(".olib") OrElse behalten.Exists(Function(k) k <> "" AndAlso name.Contains(k)) Then Continue For
            Try
                ' Only files last written more than 24 hours before now are deleted. A file that
                ' is locked or denied throws, the error is swallowed, and the loop moves on to the
                ' next file.
                If IO.File.GetLastWriteTime(datei) < Now.AddDays(-1) Then IO.File.Delete(datei)
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' MyTimer (Applikationsdaten.Zeitintervall_in_minuten) runs on a pool thread: the checks run on the window's
    ''' thread.
    ''' </summary>
    Private Sub TimerFired(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' A tick is dropped while mytimerstopped is set or before the window has a handle, since
        ' BeginInvoke needs one.
        If mytimerstopped Or Not Me.IsHandleCreated Then Exit Sub
        ' BeginInvoke queues the checks on the window's thread and returns at once, so the pool
        ' thread never waits for the UI.
        Me.BeginInvoke(New MethodInvoker(AddressOf Zeitgesteuerte_Pruefungen))
    End Sub

    ''' <summary>Unread messages (MenuItem39) and pending partner merges.</summary>
    Private Sub Zeitgesteuerte_Pruefungen()
        ' Errors in either check are swallowed, so a failed database call affects only this tick.
        Try
            Meldungen_Pruefen()
            If DivFnkt.check_partnerzusammenlegung() Then
                ' One merge window is reused; a new one is created only when none exists or the
                ' old one was closed and disposed.
                If frmPartnerzusammenlegungForm Is Nothing OrElse frmPartnerzusammenlegungForm.IsDisposed Then frmPartnerzusammenlegungForm = New frmPartnerzusammenlegung
                frmPartnerzusammenlegungForm.MdiParent = Me
                frmPartnerzusammenlegungForm.Show()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>Serial letters and their partner lists are shown to employees with that permission.</summary>
    Private Function Check_show_sb() As Boolean
        Dim cmd As New SqlClient.SqlCommand("dbo.sp_berechtigung_serienbriefe", conn.scoDBConnection)
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Try
            cmd.CommandType = CommandType.StoredProcedure
            ' The employee number goes in as the parameter's value; @berechtigt is an output
            ' parameter that starts at 0.
            cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@berechtigt", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            ' Fill runs the procedure and opens the connection if it is closed; the output
            ' parameter is read only after it has run.
            da.Fill(dt)
            ' Only the value 1 grants the permission. Any error, such as a failed connection,
            ' gives False in the Catch below.
            Return cmd.Parameters("@berechtigt").Value = 1
        Catch
            Return False
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Function

#End Region

#Region "Helpers of the entries"

    ''' <summary>A new hit list for profile profil (0 = the standard profile), for partner when one is given.</summary>
    Private Function Trefferliste_Oeffnen(ByVal profil As Integer, Optional ByVal partner As String = "") As frmTrefferliste
        Me.Cursor = Cursors.WaitCursor
        ' The profile is handed over through Globals.profilnr, so it is set before the hit list is
        ' created and shown.
        Globals.profilnr = profil
        Dim tl As New frmTrefferliste
        tl.MdiParent = Me
        If partner = "" Then
            tl.Show()
        Else
            ' With a partner, donotrefresh is True during Show. Then the partner number goes into
            ' txtnrpar00 and DoKeyenter is called, so the list is filled for that partner.
            tl.donotrefresh = True
            tl.Show()
            tl.donotrefresh = False
            tl.Partner_Eingegeben = True
            tl.txtnrpar00.Text = partner
            tl.DoKeyenter()
        End If
        Me.Cursor = Cursors.Default
        Return tl
    End Function

    ''' <summary>The partner chosen in the partner search, "" when none.</summary>
    Private Function Partner_Suchen() As String
        Dim ps As New FrmPartnersuche
        ps.NurAbfrage = True
        ps.ShowDialog()
        Dim nr As Long = ps.PartnerNr
        ps.Dispose()
        ' A PartnerNr of 0 means nothing was chosen. The value is read before Dispose.
        If nr = 0 Then Return ""
        Return CStr(nr)
    End Function

    Private Sub Meldungen_Anzeigen()
        Dim f As New frmMeldungen
        f.MdiParent = Me
        f.Show()
        ' Opening the messages window stops the blinking. The check that follows does not start it
        ' again unless the count has grown; for example, 3 before and 3 after gives no blinking.
        Timer3.Stop()
        MeldungBlinkt = False
        Meldungen_Pruefen()
    End Sub

    ''' <summary>Number of unread messages into Messagecount and MenuItem39; a new one starts the blinking (Timer3).</summary>
    Private Sub Meldungen_Pruefen()
        ' The bare caption is taken from the entry once, before any count is added to it.
        If MeldungenText = "" Then MeldungenText = MenuItem39.Text
        Dim alt As Integer = Messagecount
        ' Trace: alt = 2 and a new count of 3 gives "<caption> (3)" and starts Timer3. A new count
        ' of 1 only updates the caption and leaves the blinking as it is. A count of 0 restores
        ' the bare caption and stops the blinking.
        Messagecount = DivFnkt.Check_MessageTimer()
        If Messagecount > 0 Then
            MenuItem39.Text = MeldungenText & " (" & Messagecount & ")"
        Else
            MenuItem39.Text = MeldungenText
        End If
        If Messagecount > alt Then Timer3.Start()
        If Messagecount = 0 Then
            Timer3.Stop()
            MeldungBlinkt = False
        End If
    End Sub

    Private Sub Spooler_Anzeigen()
        ' One spooler window is reused. MdiParent is set only when a new window is created.
        If objSpooler Is Nothing OrElse objSpooler.IsDisposed Then
            objSpooler = New frmAvaloqSpooler
            objSpooler.MdiParent = Me
        End If
        objSpooler.Show()
        objSpooler.BringToFront()
    End Sub

    Private Sub MDI_Anzeigen(ByVal f As Form)
        ' The form becomes a child window of this window, then it is shown.
        f.MdiParent = Me
        f.Show()
    End Sub

#End Region

#Region "File menu"

    ''' <summary>
    ''' Both Popup and Click reload the profiles, so each opening of the file menu queries the
    ''' database again.
    ''' </summary>
    Private Sub MenuItem2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Popup, MenuItem2.Click
        refresh_menu_trefferliste()
    End Sub

    Private Sub MenuItem2_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Select
        StatusBar1.Text = "Trefferliste eines Ihrer Profile öffnen"
    End Sub

    Private Sub Profil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem22.Click, MenuItem23.Click, MenuItem24.Click, MenuItem25.Click, MenuItem26.Click, MenuItem27.Click, MenuItem28.Click, MenuItem29.Click, MenuItem30.Click, MenuItem31.Click
        ' The entry's Index, its position in the parent menu, is used directly as the pnr index,
        ' so MenuItem22-31 must be that menu's first ten items, in order.
        Trefferliste_Oeffnen(pnr(CType(sender, MenuItem).Index))
    End Sub

    ''' <summary>The employee's saved document searches (table suchprofil) in MenuItem46-55, spnr.</summary>
    Private Sub MenuItem45_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem45.Popup
        Dim mnu() As MenuItem = {MenuItem46, MenuItem47, MenuItem48, MenuItem49, MenuItem50, MenuItem51, MenuItem52, MenuItem53, MenuItem54, MenuItem55}
        ' With a hit list open the menu shown is a merged copy (Mono copies the items): its own entries are set
        Dim suche As MenuItem = CType(sender, MenuItem)
        For i As Integer = 0 To mnu.Length - 1
            ' Each slot is replaced by the item at the same Index in the menu that was actually
            ' opened, so captions and visibility are set on what the user sees.
            mnu(i) = suche.MenuItems(mnu(i).Index)
        Next
        Dim cmd As New SqlClient.SqlCommand("dbo.sp_get_suchprofile", conn.scoDBConnection)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@mitarbeiternr", MitarbeiterNr)
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        da.Fill(dt)
        da.Dispose()
        cmd.Dispose()
        For i As Integer = 0 To mnu.Length - 1
            If i < dt.Rows.Count Then
                ' spnr(i) holds the search number for slot i; unused slots hold 0.
                spnr(i) = dt.Rows(i).Item("suchprofilnr")
                mnu(i).Text = dt.Rows(i).Item("profilname").ToString
                mnu(i).Visible = True
            Else
                spnr(i) = 0
                mnu(i).Visible = False
            End If
        Next
        ' MenuItem57 is looked up in the opened menu as well, and shown only when at least one
        ' saved search exists.
        suche.MenuItems(MenuItem57.Index).Visible = dt.Rows.Count > 0
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        MDI_Anzeigen(New frmSearchDoc)
    End Sub

    ''' <summary>The saved searches are managed in the search window (chosen, changed, saved, deleted); it opens on the first.</summary>
    Private Sub MenuItem56_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Dim f As New frmSearchDoc
        ' spnr(0) is 0 when the employee has no saved search.
        f.Suchprofilnr = spnr(0)
        MDI_Anzeigen(f)
    End Sub

    Private Sub Suchprofil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem46.Click, MenuItem47.Click, MenuItem48.Click, MenuItem49.Click, MenuItem50.Click, MenuItem51.Click, MenuItem52.Click, MenuItem53.Click, MenuItem54.Click, MenuItem55.Click
        Dim f As New frmSearchDoc
        ' Entry index minus MenuItem46's index gives 0 to 9; for example, the entry two places
        ' after MenuItem46 opens spnr(2). This needs the ten entries to sit next to each other in
        ' order.
        f.Suchprofilnr = spnr(CType(sender, MenuItem).Index - MenuItem46.Index)
        MDI_Anzeigen(f)
    End Sub

    ''' <summary>The document packages of the tenant and the employee's own ones in mnudp1-10.</summary>
    Private Sub MenuItem62_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem62.Popup
        Dim mnu() As MenuItem = {mnudp1, mnudp2, mnudp3, mnudp4, mnudp5, mnudp6, mnudp7, mnudp8, mnudp9, mnudp10}
        Dim cmd As New SqlClient.SqlCommand("dbo.sp_get_dokumentpakete_menu", conn.scoDBConnection)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@mitarbeiternr", MitarbeiterNr)
        cmd.Parameters.AddWithValue("@mandantnr", MandantNr)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        ' A new table replaces the old one on every popup, so a click always uses the rows of the
        ' last opening.
        Dokumentpakete = New DataTable
        da.Fill(Dokumentpakete)
        da.Dispose()
        cmd.Dispose()
        For i As Integer = 0 To mnu.Length - 1
            If i < Dokumentpakete.Rows.Count Then
                mnu(i).Text = Dokumentpakete.Rows(i).Item("bezeichnung").ToString
                mnu(i).Visible = True
            Else
                mnu(i).Visible = False
            End If
        Next
        ' MenuItem64 is shown only when at least one package exists.
        MenuItem64.Visible = Dokumentpakete.Rows.Count > 0
    End Sub

    Private Sub MenuItem63_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem63.Click
        MDI_Anzeigen(New frmDokumentpaketuebersicht(CInt(MitarbeiterNr)))
    End Sub

    ''' <summary>
    ''' Starts a document package for a partner chosen in the partner search: his hit list opens, and each active
    ''' template of the package is created as a normal document (as the hit list does for a package).
    ''' </summary>
    Private Sub Dokumentpaket_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnudp1.Click, mnudp2.Click, mnudp3.Click, mnudp4.Click, mnudp5.Click, mnudp6.Click, mnudp7.Click, mnudp8.Click, mnudp9.Click, mnudp10.Click
        ' The row is taken by the same offset scheme as the saved searches, before the partner
        ' search can change anything.
        Dim dp As DataRow = Dokumentpakete.Rows(CType(sender, MenuItem).Index - mnudp1.Index)
        Dim partner As String = Partner_Suchen()
        If partner = "" Then Exit Sub
        ' Partner 0 opens the standard profile's hit list, already searched for the partner.
        Dim tl As frmTrefferliste = Trefferliste_Oeffnen(0, partner)
        ' These shared flags are set after the hit list opens and before any document is created;
        ' nothing here resets them after the loop.
        Globals.DokumentPaket = True
        Globals.Individuelles_Dokumentpaket = CBool(dp.Item("individuelles_dp"))
        Globals.bckdokument = False
        Globals.EinzelDokument = False
        Dim cmd As New SqlClient.SqlCommand("edex_sp_dokumentpaketvorlagen_select", conn.scoDBConnection)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@dokumentpaketnr", dp.Item("dokumentpaketnr"))
        Dim vorlagen As New DataTable
        Using da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(vorlagen)
        End Using
        For Each r As DataRow In vorlagen.Rows
            ' Inactive templates are skipped. Each active one is opened modally, so the next one
            ' starts only after the previous dialog has closed.
            If CBool(r("dtaktiv")) Then
                Dim f As New frmDokumentbearbeitung
                ' Profile table and profile number come from the hit list that was just opened.
                f.Profile = tl.DataSet1.Tables(0)
                f.Profilnr = tl.Profilnr
                f.Partnernr = partner
                f.Dokumenttypnr = CInt(r("dokumenttypnr"))
                f.CreateDocument = True
                f.ShowDialog()
                f.Dispose()
            End If
        Next
        ' The hit list is refreshed once, after the last document, so the new documents appear in
        ' it.
        tl.Refresh_All(True)
    End Sub

#End Region

#Region "Top level"

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click, TSBtnSuche.Click
        Dim i As Integer = ToolStipComboBox1.SelectedIndex
        ' Only the toolbar button uses the combo's profile, for example combo index 2 opens
        ' pnr(2). The menu entry, or the button with nothing selected, opens the standard profile
        ' 0.
        If sender Is TSBtnSuche And i >= 0 Then
            Trefferliste_Oeffnen(pnr(i))
        Else
            Trefferliste_Oeffnen(0)
        End If
    End Sub

    Private Sub ToolStipComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStipComboBox1.SelectedIndexChanged
        Dim i As Integer = ToolStipComboBox1.SelectedIndex
        ' The tooltip is changed only for an index inside the profile table; otherwise it keeps
        ' its text.
        If i < 0 Or DataSet1.Tables.Count = 0 Then Exit Sub
        If i >= DataSet1.Tables(0).Rows.Count Then Exit Sub
        TSBtnSuche.ToolTipText = "Trefferliste öffnen: " & DataSet1.Tables(0).Rows(i).Item("bezeichnung").ToString
    End Sub

    ''' <summary>A hit list of the standard profile, in which a new document is created for a partner.</summary>
    Private Sub MenuItem70_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem70.Click, ToolStripButton4.Click
        Dim tl As frmTrefferliste = Trefferliste_Oeffnen(0)
        ' MenuItem31 here is the hit list's own entry, not this window's profile entry;
        ' PerformClick runs its Click handler.
        tl.MenuItem31.PerformClick()
    End Sub

    Private Sub MenuItem72_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem72.Click
        ' Nothing happens when no child window is active.
        If Not Me.ActiveMdiChild Is Nothing Then Me.ActiveMdiChild.Close()
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem39.Click, MenuItem18.Click, ToolStripButton1.Click
        Meldungen_Anzeigen()
    End Sub

    Private Sub MenuItem39_MeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs) Handles MenuItem39.MeasureItem
        ' Measured in bold because the entry is drawn bold while messages wait, so the width
        ' covers both looks.
        Dim f As New Font(SystemInformation.MenuFont, FontStyle.Bold)
        ' Ampersands are removed because DrawString would print them instead of treating them as
        ' mnemonics.
        Dim s As SizeF = e.Graphics.MeasureString(Replace(MenuItem39.Text, "&", ""), f)
        ' The 8 extra pixels leave 4 on each side, matching the X + 4 used when drawing.
        e.ItemWidth = CInt(s.Width) + 8
        ' The entry is never lower than the system menu height.
        e.ItemHeight = Math.Max(CInt(s.Height) + 4, SystemInformation.MenuHeight)
        f.Dispose()
    End Sub

    ''' <summary>The messages entry: bold red while unread messages wait, alternating with its background while it blinks.</summary>
    Private Sub MenuItem39_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles MenuItem39.DrawItem
        Dim hervor As Boolean = Messagecount > 0
        ' Blink phase on: red background with white text. Phase off: normal background with red
        ' text. No unread messages: normal background and menu text colour.
        If hervor And MeldungBlinkt Then
            e.Graphics.FillRectangle(Brushes.Red, e.Bounds)
        Else
            e.DrawBackground()
        End If
        Dim f As Font = SystemInformation.MenuFont
        If hervor Then f = New Font(f, FontStyle.Bold)
        Dim farbe As Brush = SystemBrushes.MenuText
        If hervor Then farbe = If(MeldungBlinkt, Brushes.White, Brushes.Red)
        ' Vertically centred; for example, a height of 20 and a font height of 14 give Y + 3.
        e.Graphics.DrawString(Replace(MenuItem39.Text, "&", ""), f, farbe, e.Bounds.X + 4, e.Bounds.Y + (e.Bounds.Height - f.Height) / 2)
        ' Only the bold font created above is disposed; the system menu font is left alone.
        If hervor Then f.Dispose()
    End Sub

#End Region

#Region "Extras"

    ''' <summary>The spooler entry is checked while the spooler window is open.</summary>
    Private Sub MenuItem21_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem21.Popup
        ' The entry is checked only when the window exists, is not disposed and is visible.
        menuSpooler.Checked = Not objSpooler Is Nothing AndAlso Not objSpooler.IsDisposed AndAlso objSpooler.Visible
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim word As New WordLib
        word.Create_Labels()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Globals.Bearbeitung_Problemdokumente = True
        ' fnkt is set before refresh_list, so the list loads in mode 2. The one shared fcheckdoc
        ' window is then shown and brought to the front.
        fcheckdoc.fnkt = 2
        fcheckdoc.refresh_list()
        fcheckdoc.MdiParent = Me
        fcheckdoc.Show()
        fcheckdoc.BringToFront()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' The message appears only when Check_offene_dp_instanzen returns False.
        If Not Check_offene_dp_instanzen() Then MsgBox("Es sind keine offenen Dokumentpakete vorhanden.", MsgBoxStyle.Information, "EDOKA")
    End Sub

    ''' <summary>Word and Excel edits that ended abnormally are started again from their recovery files (*.olib).</summary>
    Private Sub MenuItem33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim p As New DokumentPruefung
        p.Check_Olib()
        p.Dispose()
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        ' Cancel returns "", so cancelling the box, like entering only blanks, opens nothing.
        Dim partner As String = Trim(InputBox("Partner-Nr.:", "Dokumentliste eines Partners"))
        If partner = "" Then Exit Sub
        Dim f As New frmDokumentListe
        ' The list is filled with this partner's documents before the window is shown.
        f.DokList.DataSource = f.SearchDocuments("", partner, "")
        MDI_Anzeigen(f)
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        MDI_Anzeigen(New frmBLKunde)
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim partner As String = Partner_Suchen()
        If partner = "" Then Exit Sub
        Dim f As New frmEdokaAdresse
        ' Partner_Suchen returns the number as text, so CLng turns it back into a number.
        f.Partnernr = CLng(partner)
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub MenuItem71_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem71.Click
        ' The same reused merge window as in Zeitgesteuerte_Pruefungen.
        If frmPartnerzusammenlegungForm Is Nothing OrElse frmPartnerzusammenlegungForm.IsDisposed Then frmPartnerzusammenlegungForm = New frmPartnerzusammenlegung
        MDI_Anzeigen(frmPartnerzusammenlegungForm)
    End Sub

    ''' <summary>Frees the documents the employee still holds in editing (sp_deldokinuse).</summary>
    Private Sub MenuItem42_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        DivFnkt.delDokInUse(MitarbeiterNr)
        ' The status text is also written to the performance log by StatusBar1_TextChanged.
        StatusBar1.Text = "Gesperrte Dokumente freigegeben"
    End Sub

    Private Sub mnuauslieferungen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuauslieferungen.Click
        MDI_Anzeigen(New frmBLAuslieferungen)
    End Sub

    Private Sub mnublpartneruebersicht_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnublpartneruebersicht.Click
        MDI_Anzeigen(New frmBlPartnerUebersicht)
    End Sub

    Private Sub mnuserienbriefe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuserienbriefe.Click
        MDI_Anzeigen(New frmSerienbriefe(False, 0))
    End Sub

    Private Sub mnuPartnerlisten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPartnerlisten.Click
        MDI_Anzeigen(New frmSBPartnerlisten)
    End Sub

    Private Sub menuSpooler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSpooler.Click
        Spooler_Anzeigen()
    End Sub

    Private Sub MenuItem69_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem69.Click
        ' The spooler window opens only when checkSpoolerDir reports jobs; otherwise a message
        ' names the folder.
        If DivFnkt.checkSpoolerDir() Then
            Spooler_Anzeigen()
        Else
            MsgBox("Im Spooler-Verzeichnis " & SpoolerDir & " liegen keine Aufträge.", MsgBoxStyle.Information, "EDOKA")
        End If
    End Sub

    Private Sub MnuSystemadministration_Neu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSystemadministration_Neu.Click
        MDI_Anzeigen(New _frmSysadminMenu)
    End Sub

    Private Sub Mnu_DokumenteSelbstanzeigen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mnu_DokumenteSelbstanzeigen.Click
        MDI_Anzeigen(New frmSA)
    End Sub

    Private Sub Mnu_DokumenteMehrfachdruck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mnu_DokumenteMehrfachdruck.Click
        MDI_Anzeigen(New frmMD)
    End Sub

#End Region

#Region "Help"

    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click, ToolStripButton3.Click
        HTMLHelp.ShowHelpTopic()
    End Sub

    Private Sub MenuItem58_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        HTMLHelp.ShowHelpIndex()
    End Sub

    Private Sub MenuItem60_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem60.Click
        HTMLHelp.ShowSearch()
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        ' Without release notes in the application data, only a message is shown.
        If IsDBNull(Applikationsdaten.Rows(AppldataRow).Item("relNotes")) Then
            MsgBox("Es sind keine Release-Informationen vorhanden.", MsgBoxStyle.Information, "EDOKA")
            Exit Sub
        End If
        getRelNotes(Applikationsdaten.Rows(AppldataRow).Item("relNotes"))
        Dim oDocView As New frmWordViewer
        ' The file name is appended to the configured path directly, so that path has to end with
        ' a folder separator.
        oDocView.addressBar.Text = Applikationsdaten.Rows(AppldataRow).Item("pfad_temporaer_dokumente") & "relNotes.docx"
        oDocView.Text = "Release-Informationen"
        oDocView.Show()
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    Private Sub MenuItem61_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem61.Click, StatusBar1.DoubleClick
        ' A double click on the status bar shows the same connection details.
        MsgBox("Server: " & conn.scoDBConnection.DataSource & vbCrLf & "Datenbank: " & conn.scoDBConnection.Database & vbCrLf & _
               "Benutzer: " & TGNummer & " (Mitarbeiter-Nr. " & MitarbeiterNr & ")" & vbCrLf & "Mandant: " & MandantText & vbCrLf & _
               "Version: " & Version, MsgBoxStyle.Information, "Verbindungsinformationen")
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim f As New frmAbout
        f.ShowDialog()
        f.Dispose()
    End Sub

#End Region

#Region "Plug-ins, toolbar, status bar"

    Private Sub MnuItemPlugin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuItemPlugin1.Click, MnuItemPlugin2.Click, MnuItemPlugin3.Click, MnuItemPlugin4.Click, MnuItemPlugin5.Click, MnuItemPlugin6.Click, MnuItemPlugin7.Click, MnuItemPlugin8.Click, MnuItemPlugin9.Click, MnuItemPlugin10.Click
        ' Entry index 0 maps to collection item 1, so the plug-in entries have to be the first
        ' items of their menu, in the order Plugins_Laden filled them.
        Dim name As String = mnucollection(CType(sender, MenuItem).Index + 1)
        Dim plugin As New clsPlugin
        ' Permissions are checked again at the click; without them nothing opens.
        If Not plugin.Check_Berechtigungen(name) Then Exit Sub
        Dim f As New frmOpenPlugin
        f.PluginName = name
        ' The plug-in window is shown without a parent, not as a child window.
        f.Show()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        MDI_Anzeigen(New frmSearchDoc)
    End Sub

    ''' <summary>What other forms write to the status bar is also kept in the performance log.</summary>
    Private Sub StatusBar1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBar1.TextChanged
        ' Empty texts are not logged; every other change writes one entry.
        If StatusBar1.Text <> "" Then PerfMon.insert_entry("Statusbar: " & StatusBar1.Text)
    End Sub

#End Region

#Region "Timers"

    ''' <summary>Every 15 minutes: documents of the employee that were not stored correctly.</summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        ' Before an employee is known (MitarbeiterNr is 0), nothing is checked.
        If MitarbeiterNr = 0 Then Exit Sub
        DivFnkt.check_doc2()
    End Sub

    ''' <summary>Every 5 seconds: the command line waiting to be carried out, and action files in the spooler folder.</summary>
    Private Sub Timer2_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer2.Elapsed
        If SpoolerDir = "" Then Exit Sub
        ' The timer is stopped while the work runs, so a slow tick cannot overlap the next one. It
        ' is restarted after the Try, whether the work succeeded or threw.
        Timer2.Stop()
        Try
            Kommandozeile_Ausfuehren()
            ' Opens automatically only while objSpooler has never been set. Once a spooler window
            ' exists, even a closed one, it opens again only through the menu entries or a command
            ' line.
            If objSpooler Is Nothing AndAlso DivFnkt.checkSpoolerDir() Then Spooler_Anzeigen()
        Catch
        End Try
        Timer2.Start()
    End Sub

    ''' <summary>Blinks the messages entry while unread messages wait.</summary>
    Private Sub Timer3_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer3.Elapsed
        MeldungBlinkt = Not MeldungBlinkt
        ' Assigning the caption to itself makes MenuItem39_DrawItem draw the entry again in the
        ' new blink phase.
        MenuItem39.Text = MenuItem39.Text
    End Sub

#End Region

End Class
