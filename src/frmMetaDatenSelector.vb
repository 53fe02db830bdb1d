''' <summary>
''' Chooses which metadata of document Prop_DokumentID to print; OK puts the chosen sections (the numbers of the hit
''' list's EnumMetaDatenDruckTyp) in Prop_DruckParameter. genReport writes them as a report file and opens it.
''' </summary>
Public Class frmMetaDatenSelector

    Public Prop_DokumentID As String = ""
    Public Prop_DruckParameter As String = ""

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim teile As New List(Of String)
        ' The box order matters: the box at index i yields the number i+1, which must match the
        ' EnumMetaDatenDruckTyp values genReport compares against; e.g. ticking only cbxAllg and
        ' cbxDokWerte gives "1,5".
        Dim boxen() As CheckBox = {cbxAllg, cbxDokStatus, cbxNotizen, cbxDokZuordnung, cbxDokWerte, cbxInfomeldung, cbxBerEinschr, cbxErsetzteDok}
        For i As Integer = 0 To boxen.Length - 1
            If boxen(i).Checked Then teile.Add(CStr(i + 1))
        Next
        ' With no box ticked this is the empty string, which genReport treats as nothing to print.
        Prop_DruckParameter = String.Join(",", teile)
    End Sub

    ''' <summary>Writes the sections in druckparameter of the document as an HTML report into the temporary folder and opens it.</summary>
    Public Sub genReport(ByVal druckparameter As String, ByVal parentform As Form)
        If druckparameter = "" Then Exit Sub
        Dim id As String = Prop_DokumentID
        Dim html As New System.Text.StringBuilder
        html.Append("<html><head><meta charset=""utf-8""><title>Metadaten " & id & "</title></head><body>")
        html.Append("<h2>Metadaten des Dokuments " & Net.WebUtility.HtmlEncode(id) & "</h2>")
        ' Each comma-separated number adds one section, in the order given; a number that matches
        ' no case adds nothing, and a part that is not a number makes CInt throw.
        For Each teil As String In druckparameter.Split(","c)
            Select Case CInt(teil)
                Case frmTrefferliste.EnumMetaDatenDruckTyp.AllgemeineInformationen : Abschnitt(html, "Allgemeine Informationen", Statushandling.Prozedur("sp_trefferliste_dokumentinfo", "@dokumentid", id))
                Case frmTrefferliste.EnumMetaDatenDruckTyp.DokumentStatus : Abschnitt(html, "Dokumentstatus", Statushandling.Prozedur("sp_trefferliste_status", "@dokumentid", id, "@history", 1))
                Case frmTrefferliste.EnumMetaDatenDruckTyp.Notizen : Abschnitt(html, "Notizen", Statushandling.Prozedur("SP_Dokument_Notizen_select", "@dokumentid", id))
                Case frmTrefferliste.EnumMetaDatenDruckTyp.DokumentZuordnungen : Abschnitt(html, "Dokumentzuordnungen", Statushandling.Prozedur("SP_Dokumentzuordnungen_select", "@dokumentid", id))
                Case frmTrefferliste.EnumMetaDatenDruckTyp.DokumentWerte : Abschnitt(html, "Dokumentwerte", Statushandling.Prozedur("SP_Dokumentwerte", "@dokumentid", id, "@ierrorcode", 0))
                Case frmTrefferliste.EnumMetaDatenDruckTyp.Informationsmeldungen : Abschnitt(html, "Informationsmeldungen", Statushandling.Prozedur("SP_Dokumentinfomeldung_select", "@dokumentid", id, "@dokumenttypnr", 0))
                Case frmTrefferliste.EnumMetaDatenDruckTyp.Berechtigungsaeinschränkung : Abschnitt(html, "Berechtigungseinschränkungen", Statushandling.Prozedur("sp_dokumentfunktion_zugewiesen", "@dokumentid", id))
                Case frmTrefferliste.EnumMetaDatenDruckTyp.ErsetzteDokumente : Abschnitt(html, "Ersetzte Dokumente", Statushandling.Prozedur("sp_dokumentersetzen_select", "@dokumentid", id))
            End Select
        Next
        ' The print time closes the page, after all chosen sections.
        html.Append("<p>Druckdatum " & Now.ToString("dd.MM.yyyy HH:mm") & "</p></body></html>")
        Dim ordner As String = Globals.Applikationsdaten.Rows(Globals.AppldataRow)("pfad_temporaer_dokumente").ToString
        ' The timestamp, to the second, keeps repeated reports of the same document from
        ' overwriting each other in the temporary folder.
        Dim name As String = "Metadaten_" & id & "_" & Format(Now, "yyyyMMddHHmmss") & ".html"
        ' Written as UTF-8, matching the charset declared in the page head.
        IO.File.WriteAllText(IO.Path.Combine(ordner, name), html.ToString, System.Text.Encoding.UTF8)
        Dim report As New Reporting20.EDOKA_Reporting("", "", "", "")
        ' The report is handed over as folder and file name, together with this form's caption and
        ' the parent form.
        report.ShowMetaDataReport(ordner, name, "", Text, parentform)
    End Sub

    ''' <summary>
    ''' Appends one section as a table: a header row from the column names, then one row per data
    ''' row. Every name and value is HTML-encoded, so characters such as &lt; or &amp; in notes
    ''' cannot break the markup. A query with no rows still gets its heading and header row.
    ''' </summary>
    Private Sub Abschnitt(ByVal html As System.Text.StringBuilder, ByVal titel As String, ByVal t As DataTable)
        html.Append("<h3>" & titel & "</h3><table border=""1"" cellspacing=""0"" cellpadding=""3""><tr>")
        For Each c As DataColumn In t.Columns
            html.Append("<th>" & Net.WebUtility.HtmlEncode(c.ColumnName) & "</th>")
        Next
        html.Append("</tr>")
        For Each r As DataRow In t.Rows
            html.Append("<tr>")
            For Each c As DataColumn In t.Columns
                html.Append("<td>" & Net.WebUtility.HtmlEncode(r(c).ToString) & "</td>")
            Next
            html.Append("</tr>")
        Next
        html.Append("</table>")
    End Sub

End Class
