Imports ElneVex

''' <summary>
''' Serial letters as EDOKAMain's mnuPartnerlisten and mnuserienbriefe open them: a partner list of the seed partners
''' 880001 and 880002, a letter from the seed template "Serienbrief Kundeninformation" for it, triggered (its letters
''' generated into a print job), announced by frmDruckMessage and printed from the notice (PDFPrintingNet, CUPS).
''' </summary>
Public Class SerienbriefTests
    Implements IDisposable

    ''' <summary>
    ''' Names that mark this class's partner list and letter; Aufraeumen finds and deletes by them.
    ''' </summary>
    Private Const Liste As String = "Testliste Serienbrief"
    Private Const Brief As String = "Testbrief Kundeninformation"

    ''' <summary>
    ''' Cleans up before each test too, so leftovers of an aborted run do not disturb it.
    ''' </summary>
    Public Sub New()
        Ui.Login()
        Aufraeumen()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Aufraeumen()
    End Sub

    Private Sub Aufraeumen()
        ' For each letter of that name, print jobs, recipients and templates are deleted before
        ' the letter row, then the table EDKB09_<number> is dropped, e.g. EDKB09_42 for letter 42.
        For Each nr As Object In Ui.Liste("select serienbriefnr from edex_sb_serienbrief where bezeichnung = @p0", Brief)
            For Each t As String In {"edex_sb_druckjob", "edex_sb_empfaenger", "edex_sb_vorlage", "edex_sb_serienbrief"}
                TestDb.Scalar("delete from " & t & " where serienbriefnr = @p0", nr)
            Next
            TestDb.Scalar("drop table if exists EDKB09_" & CInt(nr))
        Next
        ' The partner list goes last.
        TestDb.Scalar("delete from edex_sb_partnerliste where bezeichnung = @p0", Liste)
    End Sub

    ''' <summary>A print job's PDF is written over a longer file of the same job number left in the temp folder.</summary>
    <Fact>
    Public Sub Print_job_pdf_replaces_a_longer_file_left_in_the_temp_folder()
        ' The smallest bytes taken as a PDF: header line and end marker.
        Dim pdf As Byte() = Text.Encoding.ASCII.GetBytes("%PDF-1.4" & vbLf & "%%EOF" & vbLf)
        ' Inserts a job for letter 0 and reads its number with last_insert_id in the same batch.
        Dim nr As Integer = CInt(TestDb.Scalar("insert into edex_sb_druckjob (serienbriefnr, pdfdokument, status, aktiv) values (0, @p0, 1, 1); select last_insert_id()", pdf))
        ' The folder setting and job number are joined without a separator, e.g. job 7 gives
        ' "7_empfaenger.pdf" in that folder.
        Dim datei As String = CStr(Globals.Applikationsdaten.Rows(0)("pfad_temporaer_dokumente")) & nr & "_empfaenger.pdf"
        ' A file of 1000 bytes, longer than the PDF; if the PDF were written over it without
        ' cutting it, trailing x's would remain and the byte comparison fails.
        IO.File.WriteAllText(datei, New String("x"c, 1000))
        Try
            Using f As New frmSBPDFPrinter(nr, False)
                Assert.True(CBool(f.Get_Druckjob()))
            End Using
            Assert.Equal(pdf, IO.File.ReadAllBytes(datei))
        Finally
            IO.File.Delete(datei)
            TestDb.Scalar("delete from edex_sb_druckjob where druckjobnr = @p0", nr)
        End Try
    End Sub

    ''' <summary>The template picker: the seed template "Serienbrief Kundeninformation" created.</summary>
    Private Shared Sub Kundeninformation(ByVal d As Form)
        Dim va As frmVorlagenauswahl_Serienbriefe = CType(d, frmVorlagenauswahl_Serienbriefe)
        ' Selects the node keyed "DT_" plus the template's type number and creates a document from
        ' it.
        va.TVStruktur.SelectedNode = Knoten(va.TVStruktur.Nodes, "DT_" & CInt(TestDb.Scalar("select dokumenttypnr from dokumenttyp where bezeichnung = 'Serienbrief Kundeninformation'")))
        va.MnuDokumenterstellen.PerformClick()
    End Sub

    <Fact>
    Public Sub Serial_letter_from_a_template_right_after_a_document_package_goes_on_to_the_partner_lists()
        ' Sets the flag a document package leaves behind; the letter must still go on, Ui.Boxes
        ' then holding only frmSBPartnerlisten.
        Globals.DokumentPaket = True ' as a document package leaves it (MeldungenTests)
        Dim sb As frmSerienbriefe = Ui.Open(New frmSerienbriefe(False, 0))
        Dialoge(AddressOf Kundeninformation)
        sb.tsbNeu.PerformClick()
        sb.Close()
        Assert.Equal({"frmSBPartnerlisten"}, Ui.Boxes)
    End Sub

    <Fact>
    Public Sub Serial_letter_for_a_partner_list_is_generated_announced_and_printed()
        Dim temp As String = CStr(Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente"))
        ' Writes the Office XML file into the temp folder before the letter is made.
        Call New DocMgmt().get_office_2010_XML_File(temp & "Office_2010.xml")
        Dim pl As frmSBPartnerlisten = Ui.Open(New frmSBPartnerlisten)
        pl.tsbNeu.PerformClick()
        pl.txtBezeichnung.Text = Liste
        For Each partner As String In {"880001", "880002"}
            ' Each partner number is entered in the input dialog that tsbPartner opens.
            Dialoge(Eingabe(partner))
            pl.tsbPartner.PerformClick()
        Next
        pl.tsbSpeichern.PerformClick()
        pl.Close()
        Dim listenr As Integer = CInt(TestDb.Scalar("select partnerlistenr from edex_sb_partnerliste where bezeichnung = @p0", Liste))

        Dim sb As frmSerienbriefe = Ui.Open(New frmSerienbriefe(False, 0))
        ' Dialoge takes the handlers in the order the dialogs appear: template picker, the partner
        ' list chooser selecting listenr, then the letter name.
        Dialoge(AddressOf Kundeninformation,
                Sub(d)
                    Dim l As frmSBPartnerlisten = CType(d, frmSBPartnerlisten)
                    l.dgListen.CurrentCell = l.dgListen.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("partnerlistenr").Value) = listenr).Cells("bezeichnung")
                    l.tsbAuswahl.PerformClick()
                End Sub,
                Eingabe(Brief))
        sb.tsbNeu.PerformClick()
        Dim nr As Integer = CInt(TestDb.Scalar("select serienbriefnr from edex_sb_serienbrief where bezeichnung = @p0", Brief))

        ' Yes answers the trigger question, whose text names the letter and its 2 recipients.
        Ui.Answer = DialogResult.Yes
        sb.tsbAusloesen.PerformClick()
        Assert.Equal({"Serienbrief '" & Brief & "' für 2 Empfänger auslösen?"}, Ui.Boxes)
        Assert.Equal(2, CInt(TestDb.Scalar("select anzahl_dokumente from edex_sb_druckjob where serienbriefnr = @p0", nr)))
        Dim meldung As frmDruckMessage = Application.OpenForms.OfType(Of frmDruckMessage)().Single()
        Assert.True(meldung.Visible)
        ' Selects the letter's print job in the notice by letter number.
        meldung.ComboBox1.SelectedValue = nr
        Assert.Equal(Brief, meldung.ComboBox1.Text)

        ' The printer dialog is confirmed, then the completion dialog confirms the generated
        ' documents.
        Dialoge(Sub(d) CType(d, frmSBPDFPrinter).Button1.PerformClick(),
                Sub(d)
                    CType(d, frmDruckabschluss).rbgeneriertedokumentebestätigen.Checked = True
                    CType(d, frmDruckabschluss).Button1.PerformClick()
                End Sub)
        ' The last print job number before printing; exactly one more must follow.
        Dim auftrag As Integer = Ui.Letzter_Druckauftrag()
        meldung.Button2.PerformClick()
        ' Polls up to 100 times, pumping 100 ms each, until the job reaches status 2; the asserts
        ' after catch a timeout.
        For i As Integer = 1 To 100
            If CInt(TestDb.Scalar("select status from edex_sb_druckjob where serienbriefnr = @p0", nr)) = 2 Then Exit For
            Ui.Pump(100)
        Next
        Ui.Pump()
        Assert.Single(Ui.Boxes)
        Assert.Equal(auftrag + 1, Ui.Letzter_Druckauftrag())
        Assert.Equal(2, CInt(TestDb.Scalar("select status from edex_sb_druckjob where serienbriefnr = @p0", nr)))
        Assert.Equal(2, CInt(TestDb.Scalar("select bestaetigt from edex_sb_serienbrief where serienbriefnr = @p0", nr)))
        ' Closes every letter window, including those the flow opened.
        For Each f As frmSerienbriefe In Application.OpenForms.OfType(Of frmSerienbriefe)().ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub Print_completion_reads_the_recipients_over_a_longer_temp_file_of_an_earlier_run()
        ' Builds the XML of a recipients table with n rows, 880001 to 880000 + n.
        Dim xml = Function(n As Integer) As Byte()
                      Dim ds As New DataSet
                      ds.Tables.Add("empf").Columns.Add("nrpar00")
                      For i As Integer = 1 To n
                          ds.Tables(0).Rows.Add(880000 + i)
                      Next
                      Using m As New IO.MemoryStream
                          ds.WriteXml(m)
                          Return m.ToArray()
                      End Using
                  End Function
        TestDb.Scalar("insert into edex_sb_serienbrief (serienbriefnr, bezeichnung, status, ausgeloest, erstellt, gedruckt, fehlerhaft, inbearbeitung) " &
                      "values (990801, @p0, 0, 0, 1, 0, 0, 0)", Brief)
        ' Stored one byte longer, as save_empfaenger writes it.
        TestDb.Scalar("insert into edex_sb_empfaenger (serienbriefnr, empfaenger) values (990801, @p0)", xml(1).Concat({CByte(0)}).ToArray())
        ' Five recipients in the temp file against one stored; completion must read the stored
        ' ones over the longer file without a box and enable confirmation.
        Dim datei As String = Globals.Applikationsdaten.Rows(0)("pfad_temporaer_dokumente") & "990801_empfaenger.xml"
        IO.File.WriteAllBytes(datei, xml(5))
        Dim f As New frmDruckabschluss(990801)
        Try
            Ui.Open(f)
            Assert.Empty(Ui.Boxes)
            Assert.True(f.rbgeneriertedokumentebestätigen.Enabled)
        Finally
            f.Close()
            IO.File.Delete(datei)
        End Try
    End Sub
End Class
