Imports ElneVex

''' <summary>The start as Sub Main joins it: the settings file beside the program, the command line, EDOKAMain's init_system.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_reads_the_user_tenant_and_rights_and_shows_the_test_banner()
        ' Clears what earlier tests left, since this test starts without Ui.Login.
        Ui.Boxes.Clear()
        Ui.Dialog = Nothing
        ' The connection string comes from ElneVex.connection beside the program, trimmed as the
        ' start reads it.
        Globals.sConnectionString = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(EDOKAMain).Assembly.Location), "ElneVex.connection")).Trim
        ' Loads with an empty command line.
        EDOKALib.Common.Action.Load(New String() {})
        ' Turns showlogin on for application 1, tenant 1; Finally turns it off.
        TestDb.Scalar("update applikationsdaten set showlogin = 1 where applikationsnr = 1 and mandantnr = 1")
        Dim f As New EDOKAMain
        Try
            Ui.Open(f)
            Assert.Empty(Ui.Boxes)
            ' The employee must be the one whose tgnummer is the system user name.
            Assert.Equal(TestDb.Scalar("select mitarbeiternr from mitarbeiter where tgnummer = @p0", Environment.UserName), CInt(Globals.MitarbeiterNr))
            Assert.Equal(1, Globals.MandantNr)
            Assert.EndsWith(" - EDOKA - EDOKA " & Environment.UserName, f.Text)
            Assert.True(f.MnuSystemadministration_Neu.Visible)
            Assert.True(f.Label1.Visible)
            Assert.Equal("Test-/Schulungsumgebung Datenbank: [127.0.0.1,1433.edoka]", f.Label1.Text)
        Finally
            TestDb.Scalar("update applikationsdaten set showlogin = 0 where applikationsnr = 1 and mandantnr = 1")
            f.Timer2.Stop() ' the spooler timer would run on after Dispose
            f.Dispose()
            TestDb.Init()
        End Try
    End Sub

    <Fact>
    Public Sub Second_start_hands_its_action_file_to_the_running_program_and_ends()
        ' Both starts run the program as separate mono processes.
        Dim programm As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(EDOKAMain).Assembly.Location), "ElneVex.exe")
        Dim spooler As String = CStr(TestDb.Scalar("select SpoolerDir from applikationsdaten where applikationsnr = 1 and mandantnr = 1"))
        Dim datei As String = IO.Path.Combine(IO.Path.GetTempPath(), "elnevex-zweitstart.xml")
        IO.File.WriteAllText(datei, "<Auftrag/>")
        ' One second back, so a port file written right at start still counts despite the
        ' timestamp's resolution.
        Dim beginn As DateTime = DateTime.Now.AddSeconds(-1)
        Dim erster As Process = Process.Start("mono", """" & programm & """")
        Try
            For i As Integer = 1 To 600 ' until the first start wrote its port file: a second start before that takes the first's place
                If IO.Directory.GetFiles(IO.Path.GetTempPath(), "ElneVex." & Environment.UserName & ".*.port").Any(Function(f) IO.File.GetLastWriteTime(f) >= beginn) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Dim zweiter As Process = Nothing
            For i As Integer = 1 To 10 ' until the first start listens: then the second one ends at once
                Threading.Thread.Sleep(500)
                zweiter = Process.Start("mono", """" & programm & """ """ & datei & """")
                ' A second start that has not ended within 5 seconds is killed and tried again, up
                ' to 10 times.
                If zweiter.WaitForExit(5000) Then Exit For
                zweiter.Kill()
            Next
            ' The second start ends with 0 while the first keeps running.
            Assert.Equal(0, zweiter.ExitCode)
            Assert.False(erster.HasExited)
            ' The handed-over action file must reach the spooler folder within about 10 seconds.
            For i As Integer = 1 To 100
                If IO.File.Exists(IO.Path.Combine(spooler, "elnevex-zweitstart.xml")) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(IO.File.Exists(IO.Path.Combine(spooler, "elnevex-zweitstart.xml")))
        Finally
            erster.Kill()
            IO.File.Delete(datei)
            IO.File.Delete(IO.Path.Combine(spooler, "elnevex-zweitstart.xml"))
        End Try
    End Sub

    ''' <summary>The main window's entries that no other test takes: each opens its window or dialog, or says its result.</summary>
    <Fact>
    Public Sub Main_menu_entries_open_their_windows()
        Ui.Login()
        Dim main As New EDOKAMain
        ' Kept and restored in Finally, so later tests find the window they had before.
        Dim mehrfachdruck As frmMehrfachdruck = Globals.fMehrfachdruck
        ' Each menu entry with the start of a form type name or box text it must produce.
        Dim erwartet As New Dictionary(Of MenuItem, String) From {
            {main.MenuItem17, "frmTrefferliste"}, {main.MenuItem16, "frmPartnerHost"}, {main.MenuItem63, "frmDokumentpaketuebersicht"},
            {main.MenuItem44, "frmDokumentListe"}, {main.MenuItem36, "frmBLKunde"}, {main.mnublpartneruebersicht, "frmBlPartnerUebersicht"},
            {main.MenuItem40, "FrmPartnersuche"}, {main.MenuItem70, "frmVorlagenauswahl"}, {main.MenuItem37, "Es sind keine Release-Informationen"},
            {main.MenuItem61, "Server: 127.0.0.1,1433"}, {main.MenuItem69, "Im Spooler-Verzeichnis"}}
        Try
            Ui.Open(main)
            For Each eintrag In erwartet
                ' Forms open before the click, so only new ones are counted.
                Dim vorher As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
                Dim fenster As New List(Of String)
                Ui.Boxes.Clear()
                ' Records each modal dialog's type name and closes it, answering the partner
                ' number prompt with 10000001.
                Ui.Dialog = Sub(d)
                                fenster.Add(d.GetType.Name)
                                If d.GetType.Name = "Form" Then ' the InputBox asking for the partner number
                                    d.Controls.OfType(Of TextBox).First.Text = "10000001"
                                    d.AcceptButton.PerformClick()
                                Else
                                    d.Close()
                                End If
                            End Sub
                eintrag.Key.PerformClick()
                Ui.Pump(300)
                fenster.AddRange(Application.OpenForms.Cast(Of Form).Except(vorher).Select(Function(f) f.GetType.Name))
                fenster.AddRange(Ui.Boxes)
                ' Passes when any recorded name or text starts with the expected prefix.
                Assert.Contains(fenster, Function(f) f.StartsWith(eintrag.Value))
            Next
            ' A document list with rows must be among the MDI children.
            Assert.Contains(main.MdiChildren, Function(f) TypeOf f Is frmDokumentListe AndAlso CType(f, frmDokumentListe).DokList.Splits(0).Rows.Count > 0)
            ' After MenuItem15 no MDI child may stay visible.
            main.MenuItem15.PerformClick()
            Assert.Empty(main.MdiChildren.Where(Function(f) f.Visible))
        Finally
            Ui.Dialog = Nothing
            main.Timer2.Stop()
            main.Dispose()
            Globals.fMehrfachdruck = mehrfachdruck
        End Try
    End Sub
End Class
