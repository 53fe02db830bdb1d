Imports ElneVex

''' <summary>
''' Printing to the default printer (CUPS' PDF printer here): an action file read by the spooler, and a multiple print.
''' Each Office document goes through print_office, whose viewer says "Print Word" (frmWordViewer.print_word) and then
''' asks for the printer (the print dialog, confirmed here).
''' </summary>
Public Class DruckTests
    Implements IDisposable

    Private ReadOnly m_Vorher As New List(Of String)
    Private Const Archiviert As String = "DRUCKTEST0000000000001"

    Public Sub New()
        Ui.Login()
        m_Vorher.AddRange(Neue_Dokumente())
    End Sub

    Private Function Neue_Dokumente() As List(Of String)
        Return Ui.Liste("select dokumentid from dokument where nrpar00 = 880002").Select(Function(o) CStr(o)).Where(Function(id) Not m_Vorher.Contains(id)).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each id As String In Neue_Dokumente()
            Ui.Entfernen(id)
        Next
        Ui.Entfernen(Archiviert)
    End Sub

    ''' <summary>Every print dialog that comes up is confirmed.</summary>
    Private Shared Sub Drucker_Bestaetigen()
        Dim drucken As Action(Of Form) = Nothing
        drucken = Sub(d)
                      Ui.Dialog = drucken
                      d.AcceptButton.PerformClick()
                  End Sub
        Ui.Dialog = drucken
    End Sub

    ''' <summary>
    ''' An action file for the seed partner 880002 and the Kundenbrief (direkteerstellung 2: created without editing,
    ''' stored and printed), read by the spooler opened as menuSpooler opens it, with the folders init_system reads.
    ''' </summary>
    <Fact>
    Public Sub Action_file_in_the_spooler_folder_is_created_stored_and_printed()
        Dim daten As DataRow = Globals.Applikationsdaten.Rows(Globals.AppldataRow)
        Globals.SpoolerDir = daten("SpoolerDir")
        Globals.SpoolerTempDir = daten("SpoolerTempDir")
        Globals.DeleteSpoolerFile = daten("DeleteSpoolerFiles")
        IO.Directory.CreateDirectory(Globals.SpoolerDir)
        Dim datei As String = IO.Path.Combine(Globals.SpoolerDir, "druck_test.xml")
        IO.File.WriteAllText(datei, "<action><actiontype>1</actiontype><partnernr>880002</partnernr><dokumenttypnr>9701</dokumenttypnr>" &
                             "<direkteerstellung>2</direkteerstellung><dokwerte></dokwerte></action>")
        Dim auftrag As Integer = Ui.Letzter_Druckauftrag()
        Ui.Dialog = Sub(d)
                        Drucker_Bestaetigen()
                        Assert.NotEmpty(CType(d, frmHinweismeldung).Label1.Text)
                        CType(d, frmHinweismeldung).btnOK.PerformClick()
                    End Sub
        Globals.objSpooler = New frmAvaloqSpooler
        Ui.Open(Globals.objSpooler)
        For i As Integer = 1 To 100
            If Not IO.File.Exists(datei) Then Exit For
            Ui.Pump(100)
        Next
        Assert.Equal({"Print Word"}, Ui.Boxes)
        Assert.True(IO.File.Exists(IO.Path.Combine(Globals.SpoolerTempDir, "druck_test.xml")))
        IO.File.Delete(IO.Path.Combine(Globals.SpoolerTempDir, "druck_test.xml"))
        Dim id As String = Assert.Single(Neue_Dokumente())
        Assert.True(Ui.Gespeichert(id))
        Assert.Equal(auftrag + 1, Ui.Letzter_Druckauftrag())
        Assert.False(Globals.objSpooler.FilesInSpooler)
        Globals.objSpooler.Dispose()
        Globals.objSpooler = Nothing
    End Sub

    ''' <summary>
    ''' frmMD as Mnu_DokumenteMehrfachdruck opens it, with Globals.fMehrfachdruck as init_system makes it: the partner list
    ''' is imported from a file, the documents of the seed partners 10000001 and 10000002 are listed and printed; the
    ''' stored ones through print_office, one archived in COLD (added here) through frmMehrfachdruck and the archive.
    ''' </summary>
    <Fact>
    Public Sub Multiple_print_for_two_partners_prints_their_documents()
        TestDb.Scalar("create temporary table t as select * from dokument where dokumentid = 'OFFEDK0002020000009404'; " &
                      "update t set dokumentid = @p0, colddokumentid = 'CD990001', ausgangsarchiviert = 1, coldfolder = 'EDOKA Ausgang'; " &
                      "insert into dokument select * from t; drop temporary table t", Archiviert)
        Dim vorher As frmMehrfachdruck = Globals.fMehrfachdruck
        Dim md As New frmMehrfachdruck
        md.Hide()
        md.InitForm()
        Globals.fMehrfachdruck = md
        Dim liste As String = IO.Path.Combine(IO.Path.GetTempPath(), "md_partner.csv")
        IO.File.WriteAllText(liste, "partnernr" & vbCrLf & "10000001" & vbCrLf & "10000002" & vbCrLf)
        Dim f As frmMD = Ui.Open(New frmMD)
        Ui.Dialog = Sub(d)
                        d.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = liste
                        d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                    End Sub
        f.Button4.PerformClick()
        Ui.Pump()
        IO.File.Delete(liste)
        f.Button1.PerformClick()
        Assert.Equal(5, f.DokList.Splits(0).Rows.Count)
        Drucker_Bestaetigen()
        Ui.Answer = DialogResult.Yes
        Dim auftrag As Integer = Ui.Letzter_Druckauftrag()
        f.Button2.PerformClick()
        Ui.Pump()
        Assert.Equal({"Alle markierten Dokumente (5) drucken?", "Print Word", "Print Word", "Print Word", "Print Word"}, Ui.Boxes)
        Globals.fMehrfachdruck = vorher
        Assert.Contains("CD990001: gedruckt", CStr(md.lstProtokoll.Items(0)))
        Assert.Equal(auftrag + 5, Ui.Letzter_Druckauftrag())
        f.Dispose()
        md.Dispose()
    End Sub

    <Fact>
    Public Sub Barcode_labels_get_one_new_number_each()
        Dim vorher As Integer = CInt(TestDb.Scalar("select coalesce(max(barcodenr), 0) from barcodeetikette"))
        Try
            Dim word As New WordLib ' as EDOKAMain's MenuItem11 does
            word.Create_Labels()
            Assert.Equal(4, CInt(TestDb.Scalar("select count(*) from barcodeetikette where barcodenr > @p0 and dokumentid = ''", vorher)))
        Finally
            TestDb.Scalar("delete from barcodeetikette where barcodenr > @p0", vorher)
        End Try
    End Sub
End Class
