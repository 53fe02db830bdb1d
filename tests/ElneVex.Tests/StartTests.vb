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
End Class
