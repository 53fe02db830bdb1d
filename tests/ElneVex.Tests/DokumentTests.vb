Imports ElneVex

''' <summary>
''' Documents of a partner, created and edited through the editing forms as the hit list opens them. The test
''' partner 880001 and the document type "Serienbrief Kundeninformation" (a Word template whose bookmarks take the
''' address fields) come from the seed; each test adds the user's profile and team and removes what it made.
''' </summary>
Public Class DokumentTests
    Implements IDisposable

    Private ReadOnly m_Profile As New DataTable
    Private ReadOnly m_Dokumenttypnr As Integer
    Private ReadOnly m_Vorher As New List(Of String)
    Private Shared ReadOnly s_Tabellen() As String = {"doks", "statushistory", "notizen", "dokumentinfo_wert", "dokumentzuordnungen",
        "dokumentinfomeldung", "dokumentfunktionsgruppe", "dokumentcoldindexwert", "dokument_in_bearbeitung", "journal_dokumentzugriff", "dokument"}

    Public Sub New()
        Ui.Login()
        Aufraeumen()
        m_Vorher.AddRange(Neue_Dokumente())
        TestDb.Scalar("insert into profil (profilnr, mitarbeiternr, bezeichnung, mandantnr, aktiv, unterschriftlinks, unterschriftrechts) values (990401, @p0, 'Testprofil', 1, 1, @p0, @p0); " &
                      "insert into team (teamnr, bezeichnung, mandantnr, aktiv) values (990402, 'Testteam D', 1, 1); " &
                      "insert into teammitarbeiter (teammitarbeiternr, teamnr, mitarbeiternr, mandantnr, aktiv) values (990403, 990402, @p0, 1, 1)", Globals.MitarbeiterNr)
        Using da As New SqlDataAdapter("select * from profil where profilnr = 990401", TestDb.ConnectionString)
            da.Fill(m_Profile)
        End Using
        m_Dokumenttypnr = CInt(TestDb.Scalar("select dokumenttypnr from dokumenttyp where bezeichnung = 'Serienbrief Kundeninformation'"))
    End Sub

    ''' <summary>The documents of partner 880001 that were not there before the test.</summary>
    Private Function Neue_Dokumente() As List(Of String)
        Dim l As New List(Of String)
        Using da As New SqlDataAdapter("select dokumentid from dokument where nrpar00 = 880001", TestDb.ConnectionString)
            Dim t As New DataTable
            da.Fill(t)
            For Each r As DataRow In t.Rows
                If Not m_Vorher.Contains(CStr(r(0))) Then l.Add(CStr(r(0)))
            Next
        End Using
        Return l
    End Function

    Private Sub Aufraeumen()
        For Each id As String In Neue_Dokumente()
            For Each t As String In s_Tabellen
                TestDb.Scalar("delete from " & t & " where dokumentid = @p0", id)
            Next
        Next
        TestDb.Scalar("delete from teammitarbeiter where teammitarbeiternr = 990403; delete from team where teamnr = 990402; delete from profil where profilnr = 990401")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Aufraeumen()
    End Sub

    ''' <summary>Waits until the finished document is stored (NewFileCheck finds Word closed and calls Finishing).</summary>
    Private Shared Function Gespeichert(ByVal dokumentid As String) As Boolean
        For i As Integer = 1 To 100
            If CInt(TestDb.Scalar("select count(*) from doks where dokumentid = @p0", dokumentid)) > 0 Then Return True
            Ui.Pump(100)
        Next
        Return False
    End Function

    <Fact>
    Public Sub Document_is_created_from_the_template_with_the_partners_data_and_stored()
        Dim f As New frmDokumentbearbeitung
        f.Profile = m_Profile
        f.Profilnr = 990401
        f.Partnernr = "880001"
        f.Dokumenttypnr = m_Dokumenttypnr
        f.CreateDocument = True
        Ui.Open(f)
        f.btnWeiter.PerformClick()
        Ui.Pump()
        Assert.Empty(Ui.Boxes)
        Dim id As String = Assert.Single(Neue_Dokumente())
        Assert.True(Gespeichert(id))
        f.Dispose()
    End Sub
End Class
