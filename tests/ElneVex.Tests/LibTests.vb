Imports ElneVex
Imports EDOKALib.BusinessFacade
Imports Tracer = QUAVARELLib.Errorhandling.Tracer
Imports TraceHelper = QUAVARELLib.Errorhandling.TraceHelper

''' <summary>The maker's libraries as init_system uses them: parameters from table parameter, tracing into errorlog.</summary>
Public Class LibTests
    Public Sub New()
        ' Every test needs a login, and xUnit builds a new instance per test, so the constructor
        ' logs in each time.
        Ui.Login()
    End Sub

    <Fact>
    Public Sub Parameter_is_read_from_an_active_row_of_the_parameter_table()
        ' In LIKE, the underscore matches exactly one character, so the pattern covers Test990,
        ' Test991 and Test992 but not longer names.
        TestDb.Scalar("delete from parameter where bezeichnung like 'Test99_'")
        TestDb.Scalar("insert into parameter (bezeichnung, wert, aktiv) values ('Test990', 'Wert 990', 1), ('Test991', 'alt', 0)")
        Try
            ' The active row gives its wert. The inactive Test991 and the absent Test992 must both
            ' give Nothing, so aktiv is part of the lookup.
            Assert.Equal("Wert 990", Config.GetParameter("Test990").Wert)
            Assert.Null(Config.GetParameter("Test991"))
            Assert.Null(Config.GetParameter("Test992"))
        Finally
            TestDb.Scalar("delete from parameter where bezeichnung like 'Test99_'")
        End Try
    End Sub

    <Fact>
    Public Sub Started_database_logging_writes_the_traced_line_to_errorlog()
        Dim b As New AktuellerBenutzer(CInt(Globals.MitarbeiterNr))
        ' The trace level comes from the LogLevel parameter, converted from its number to a
        ' TraceLevel.
        Dim o As New TraceHelper(CType(CInt(Config.GetParameter("LogLevel").Wert), TraceLevel))
        Tracer.StartLoggingToDatabase(Globals.sConnectionString, AktuellerBenutzer.MitarbeiterNr.ToString())
        ' A GUID makes the line unique, so the query below finds only this run's row.
        Dim zeile As String = "logging started " & Guid.NewGuid.ToString
        Try
            TraceHelper.Msg("ElneVex.Tests", zeile, TraceLevel.Error)
            Assert.Equal(CStr(Globals.MitarbeiterNr), TestDb.Scalar("select mitarbeiternr from errorlog where quelle = 'ElneVex.Tests' and meldung = @p0", zeile))
            ' A new helper with level Warning is created. Info ranks below Warning in TraceLevel
            ' (3 against 2), so the Info line must not be written and the count stays 0.
            o = New TraceHelper(TraceLevel.Warning)
            TraceHelper.Msg("ElneVex.Tests", zeile & " info", TraceLevel.Info)
            Assert.Equal(0, CInt(TestDb.Scalar("select count(*) from errorlog where meldung = @p0", zeile & " info")))
        Finally
            ' Every row this source wrote is removed, whether the assertions passed or not.
            TestDb.Scalar("delete from errorlog where quelle = 'ElneVex.Tests'")
        End Try
    End Sub
End Class
