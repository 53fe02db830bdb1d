Imports ElneVex

''' <summary>The start as Sub Main joins it: the settings file beside the program, the command line, EDOKAMain's init_system.</summary>
Public Class StartTests

    <Fact>
    Public Sub Start_reads_the_user_tenant_and_rights_and_shows_the_test_banner()
        Ui.Boxes.Clear()
        Ui.Dialog = Nothing
        Globals.sConnectionString = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(EDOKAMain).Assembly.Location), "ElneVex.connection")).Trim
        EDOKALib.Common.Action.Load(New String() {})
        TestDb.Scalar("update applikationsdaten set showlogin = 1 where applikationsnr = 1 and mandantnr = 1")
        Dim f As New EDOKAMain
        Try
            Ui.Open(f)
            Assert.Empty(Ui.Boxes)
            Assert.Equal(TestDb.Scalar("select mitarbeiternr from mitarbeiter where tgnummer = @p0", Environment.UserName), CInt(Globals.MitarbeiterNr))
            Assert.Equal(1, CInt(Globals.MandantNr))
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
        Dim programm As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(EDOKAMain).Assembly.Location), "ElneVex.exe")
        Dim spooler As String = CStr(TestDb.Scalar("select SpoolerDir from applikationsdaten where applikationsnr = 1 and mandantnr = 1"))
        Dim datei As String = IO.Path.Combine(IO.Path.GetTempPath(), "elnevex-zweitstart.xml")
        IO.File.WriteAllText(datei, "<Auftrag/>")
        Dim erster As Process = Process.Start("mono", """" & programm & """")
        Try
            Dim zweiter As Process = Nothing
            For i As Integer = 1 To 10 ' until the first start listens: then the second one ends at once
                Threading.Thread.Sleep(500)
                zweiter = Process.Start("mono", """" & programm & """ """ & datei & """")
                If zweiter.WaitForExit(5000) Then Exit For
                zweiter.Kill()
            Next
            Assert.Equal(0, zweiter.ExitCode)
            Assert.False(erster.HasExited)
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
End Class
