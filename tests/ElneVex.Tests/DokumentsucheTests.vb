Imports ElneVex

''' <summary>
''' A document's information from the Banklagernd dossier, and a document search made and saved through the main
''' window's Dokumentsuche menu and opened again from it. Each test removes what it made.
''' </summary>
Public Class DokumentsucheTests
    Implements IDisposable

    ''' <summary>
    ''' Non-public instance members, used to reach MenuItem's protected OnPopup.
    ''' </summary>
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private Const Testdokument As String = "OFFEDK0002020990031001"

    ''' <summary>
    ''' The cleanup runs before each test as well, so leftovers of an aborted run do not clash with
    ''' the fixed document id or the profile name.
    ''' </summary>
    Public Sub New()
        Ui.Login()
        Aufraeumen()
    End Sub

    Private Sub Aufraeumen()
        Ui.Entfernen(Testdokument)
        ' Layouts go before profiles because their subquery finds the profiles by name. All of the
        ' user's suchdaten rows are deleted.
        TestDb.Scalar("delete from suchprofillayout where suchprofilnr in (select suchprofilnr from suchprofil where profilname = 'Testsuche'); " &
                      "delete from suchdaten where mitarbeiternr = @p0; delete from suchprofil where profilname = 'Testsuche'", Globals.MitarbeiterNr)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Aufraeumen()
    End Sub

    <Fact>
    Public Sub BL_dossier_shows_the_information_of_its_document()
        Dim partner As Integer = CInt(TestDb.Scalar("select min(nrpar00) from blkunde where aktiv = 1"))
        ' Copies every column of an existing document into a temporary table. It gives the copy
        ' the test id, the BL partner and bldossier 1, then inserts it as a new document.
        TestDb.Scalar("create temporary table t select * from dokument where dokumentid = 'OFFEDK0002020000009402'; " &
                      "update t set dokumentid = @p0, nrpar00 = @p1, bldossier = 1; insert into dokument select * from t; drop temporary table t", Testdokument, partner)
        Dim dossier As New frmBLDossier
        Dim felder As New Dictionary(Of String, String)
        Try
            dossier.NRPar00 = partner
            Ui.Open(dossier)
            For i As Integer = 0 To dossier.DokList.Splits(0).Rows.Count - 1
                If CStr(dossier.DokList.Columns("dokumentid").CellValue(i)) = Testdokument Then dossier.DokList.Row = i
            Next
            ' Each grid row yields a name from column 0 and a value from column 1. A repeated name
            ' keeps the last value. The dialog is closed after reading.
            Ui.Dialog = Sub(d)
                            For Each r As DataGridViewRow In CType(d, frmDokumentinformationen).grdDaten.Rows
                                felder(CStr(r.Cells(0).Value)) = CStr(r.Cells(1).Value)
                            Next
                            d.Close()
                        End Sub
            dossier.MnuIndexInfo.PerformClick()
            Assert.Empty(Ui.Boxes)
            Assert.Equal(Testdokument, felder("dokumentid"))
            Assert.Equal("Kontovertrag", felder("dokumenttyp"))
            Assert.Equal("Kontovertrag Privatkonto", felder("bezeichnung"))
        Finally
            dossier.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Search_saved_through_the_menu_is_listed_and_finds_its_documents_again()
        Dim main As New EDOKAMain
        Try
            Ui.Open(main)
            Ui.Boxes.Clear() ' the start's own questions are StartTests' matter
            main.MenuItem43.PerformClick()
            ' Single: the menu must have opened exactly one search form.
            Dim neu As frmSearchDoc = main.MdiChildren.OfType(Of frmSearchDoc).Single
            neu.grdKriterien.CurrentCell = neu.grdKriterien.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "Dokumenttyp").Cells(0)
            ' The Dokumenttyp criterion gets "Kontovertrag" before the search runs.
            Ui.Type(neu.grdKriterien, "daten1", "Kontovertrag")
            neu.btnAusfuehren.PerformClick()
            neu.grdTreffer.Columns("Bezeichnung").Width = 321
            neu.cbSuchprofil.Text = "Testsuche"
            neu.btnSpeichern.PerformClick()
            neu.Close()
            main.MenuItem17.PerformClick() ' with a hit list open the main window shows the menu merged with the list's
            Dim datei As MenuItem = main.MdiChildren.OfType(Of frmTrefferliste).Single.MergedMenu.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = main.MenuItem1.Text)
            Dim suche As MenuItem = datei.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = main.MenuItem45.Text)
            ' OnPopup is invoked by reflection, as a real popup would do, so the submenu of saved
            ' searches is filled before the item is looked up.
            GetType(MenuItem).GetMethod("OnPopup", Flags).Invoke(suche, {EventArgs.Empty})
            ' Exactly one visible entry may carry the saved name.
            suche.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Visible AndAlso m.Text = "Testsuche").PerformClick()
            Ui.Pump()
            Dim gespeichert As frmSearchDoc = main.MdiChildren.OfType(Of frmSearchDoc).Single
            Assert.Empty(Ui.Boxes)
            Assert.Equal("Dokument suchen: Testsuche", gespeichert.Text)
            ' Both hits must come back in this order.
            Assert.Equal({"OFFEDK0002020000009404", "OFFEDK0002020000009402"}, gespeichert.grdTreffer.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Dokument-ID").Value)))
            Assert.Equal(321, gespeichert.grdTreffer.Columns("Bezeichnung").Width)
        Finally
            main.Timer2.Stop()
            main.Dispose()
        End Try
    End Sub
End Class
