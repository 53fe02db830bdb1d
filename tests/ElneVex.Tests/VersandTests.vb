Imports ElneVex

''' <summary>
''' Sending and keeping what the user chose: "Link versenden" in the hit list (the bank's mail program EDOKA2Mail.exe, a
''' stand-in that logs the link to EDOKA2Mail.log in the temp folder) and a field inserted into a serial letter's
''' template with Dokumentbefüllung (frmtextmarken), which must still be there when the template is opened again.
''' </summary>
Public Class VersandTests
    Private Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Private Const Brief As String = "Testbrief Textmarke"

    Public Sub New()
        ' Login clears Boxes, Answer and Dialog before each test but loads the employee and
        ' application data only on the first call.
        Ui.Login()
    End Sub

    <Fact>
    Public Sub Link_to_a_document_goes_to_the_mail_program()
        Const Dokument As String = "OFFEDK0002020000009402"
        ' The lowest-numbered active profile of the logged-in employee is taken; if the employee
        ' has none, indexing with (0) fails the test.
        Globals.profilnr = CInt(Ui.Liste("select profilnr from profil where mitarbeiternr = @p0 and aktiv = 1 order by profilnr", Globals.MitarbeiterNr)(0))
        Dim liste As frmTrefferliste = Ui.Open(New frmTrefferliste)
        Try
            liste.txtnrpar00.Text = "10000001"
            ' Invoking the protected OnKeyDown with Enter runs the hit list's search for the typed
            ' partner, just as Ui.Eingeben does.
            GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(liste.txtnrpar00, {New KeyEventArgs(Keys.Enter)})
            Ui.Pump()
            ' The tag is built as partner & "- " & document type, the same form Ui.Ordner uses;
            ' selecting that node fills DokList.
            liste.tvstruktur.SelectedNode = Knoten(liste.tvstruktur.Nodes, "10000001- 9402")
            Ui.Pump()
            ' First throws if the document is not among the listed rows, so the test fails before
            ' the menu item is clicked.
            liste.DokList.Row = Enumerable.Range(0, liste.DokList.Splits(0).Rows.Count).First(Function(i) CStr(liste.DokList.Columns("dokumentid").CellValue(i)) = Dokument)
            Ui.Pump()
            ' The log's length before the click, or 0 if there is no log yet, lets Protokoll read
            ' only what is written afterwards.
            Dim ab As Long = ViewerTests.Laenge("EDOKA2Mail.log")
            liste.MenuItem55.PerformClick()
            ' Protokoll waits up to 10 s, returns "" if nothing was appended, and ends the process
            ' whose PID the line names.
            Dim zeile As String = ViewerTests.Protokoll("EDOKA2Mail.log", ab)
            Assert.Empty(Ui.Boxes)
            Assert.Contains("Absender: " & Globals.TGNummer & " | Link: ShowDoc | Partner: 10000001 | Dokument: " & Dokument, zeile)
        Finally
            liste.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Field_inserted_into_a_serial_letter_template_is_there_when_it_is_opened_again()
        Call New DocMgmt().get_office_2010_XML_File(CStr(Globals.Applikationsdaten.Rows(0)("pfad_temporaer_dokumente")) & "Office_2010.xml") ' as the start does
        Dim typ As Integer = CInt(TestDb.Scalar("select dokumenttypnr from dokumenttyp where bezeichnung = 'Serienbrief Kundeninformation'"))
        ' The procedure hands back the new serial letter number through the session variable @nr,
        ' which is reset to 0 and read in the same batch.
        Dim nr As Integer = CInt(TestDb.Scalar("set @nr = 0; call sp_edex_sb_serienbrief_insert(@p0, @p1, @nr); select @nr", Brief, typ))
        Dim ds As New DataSet("Serienbrief")
        ' The recipients are stored as DataSet XML with its schema: one row for partner 880001
        ' with status "0".
        ds.Tables.Add("Empfaenger").Columns.AddRange({New DataColumn("Partnernr"), New DataColumn("Status")})
        ds.Tables(0).Rows.Add("880001", "0")
        Dim ms As New IO.MemoryStream
        ds.WriteXml(ms, XmlWriteMode.WriteSchema)
        ms.WriteByte(0) ' stored one byte longer, as the program stores it
        TestDb.Scalar("insert into edex_sb_empfaenger (serienbriefnr, empfaenger) values (@p0, @p1)", nr, ms.ToArray)
        Dim verwendet As New List(Of String)
        Dim sb As frmSerienbriefe = Ui.Open(New frmSerienbriefe(False, nr))
        Try
            ' The timer clears Dialog before running it, so each handler serves one dialog and
            ' must be set again before the second click.
            Ui.Dialog = Sub(d)
                            Dim uc As ucedit = CType(d, frmtextmarken).Panel1.Controls.OfType(Of ucedit).Single
                            Dim felder As ListBox = uc.Controls.OfType(Of ListBox).Single
                            felder.SelectedIndex = felder.Items.IndexOf("Ort")
                            uc.Controls.OfType(Of FlowLayoutPanel).Single.Controls.OfType(Of Button).First(Function(b) b.Text = "Einfügen").PerformClick()
                            ' Closing the form here keeps Bedienen from noting it in Boxes as left
                            ' open.
                            d.Close()
                        End Sub
            sb.tsbBefuellung.PerformClick()
            Ui.Dialog = Sub(d)
                            Dim uc As ucedit = CType(d, frmtextmarken).Panel1.Controls.OfType(Of ucedit).Single
                            uc.Controls.OfType(Of ComboBox).Single.SelectedIndex = 1 ' Verwendete Felder
                            verwendet.AddRange(uc.Controls.OfType(Of ListBox).Single.Items.Cast(Of String))
                            d.Close()
                        End Sub
            sb.tsbBefuellung.PerformClick()
            ' An empty Boxes means no message box appeared, no other dialog went unhandled and
            ' neither step threw.
            Assert.Empty(Ui.Boxes)
            Assert.Contains("Ort", verwendet)
        Finally
            sb.Close()
            ' This runs in Finally, so the serial letter and its rows are removed even when an
            ' assertion fails.
            For Each t As String In {"edex_sb_empfaenger", "edex_sb_vorlage", "edex_sb_serienbrief"}
                TestDb.Scalar("delete from " & t & " where serienbriefnr = @p0", nr)
            Next
        End Try
    End Sub
End Class
