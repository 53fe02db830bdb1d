''' <summary>
''' Opens a document by its id or barcode-label number (txtbcknr): the partner's hit list, positioned on the
''' document (Show_Doc). Above that, a document search: conditions on the search fields (grdKriterien), its hits
''' (grdTreffer, a double-click opens one as Show_Doc does), saved under a name in cbSuchprofil with its hit list's
''' column widths (suchprofil, suchdaten, suchprofillayout). Suchprofilnr names a saved search, which is run on opening.
''' </summary>
Public Class frmSearchDoc

    ''' <summary>
    ''' Number of the saved search whose conditions and column widths are shown; 0 means none. Load
    ''' opens it when it is nonzero. Choosing in cbSuchprofil and saving both set it, and deleting
    ''' resets it to 0.
    ''' </summary>
    Public Suchprofilnr As Integer
    ''' <summary>
    ''' The search fields returned by sp_suchfelder, one row per field with its nodenr, plus the
    ''' five condition columns from m_Spalten; grdKriterien edits it directly.
    ''' </summary>
    Private m_Kriterien As DataTable
    ''' <summary>
    ''' Column names copied one-to-one between a field row and a suchdaten row in Profil_Oeffnen;
    ''' Kriterien_Sichern writes the same five values.
    ''' </summary>
    Private ReadOnly m_Spalten() As String = {"andor", "op1", "daten1", "op2", "daten2"}

    Private Sub frmSearchDoc_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_Kriterien = Statushandling.Prozedur("sp_suchfelder")
        ' The condition columns are added after the procedure's result and before binding, so
        ' every field row starts with empty condition cells that the grid shows.
        For Each s As String In m_Spalten
            m_Kriterien.Columns.Add(s)
        Next
        grdKriterien.DataSource = m_Kriterien
        Profile_Laden()
        ' Runs only after m_Kriterien has its condition columns, because Profil_Oeffnen writes
        ' into them.
        If Suchprofilnr <> 0 Then Profil_Oeffnen()
    End Sub

    ''' <summary>The employee's saved searches in cbSuchprofil, the current one (Suchprofilnr) chosen.</summary>
    Private Sub Profile_Laden()
        cbSuchprofil.DisplayMember = "profilname"
        cbSuchprofil.ValueMember = "suchprofilnr"
        cbSuchprofil.DataSource = Statushandling.Prozedur("sp_get_suchprofile", "@mitarbeiternr", CInt(MitarbeiterNr))
        ' Binding selects the first item by default; clearing it keeps the box empty when no
        ' search is current.
        cbSuchprofil.SelectedIndex = -1
        If Suchprofilnr <> 0 Then cbSuchprofil.SelectedValue = Suchprofilnr
    End Sub

    ''' <summary>Shows the conditions of saved search Suchprofilnr, runs it and applies its column widths.</summary>
    Private Sub Profil_Oeffnen()
        Dim t As DataTable = Statushandling.Prozedur("sp_suchprofil_name", "@suchprofilnr", Suchprofilnr)
        ' When no name is found the caption stays as it was.
        If t.Rows.Count > 0 Then Text = "Dokument suchen: " & t.Rows(0)("profilname").ToString
        Dim d As New edokadb.clsSuchdaten
        ' All suchdaten rows are read once and then filtered in memory for each field below.
        Dim daten As DataTable = d.SelectAll()
        d.Dispose()
        For Each r As DataRow In m_Kriterien.Rows
            For Each s As String In m_Spalten
                ' Each field is cleared first, so a field the chosen search does not use loses the
                ' values of the previously shown search.
                r(s) = DBNull.Value
            Next
            ' If several stored rows match one field, the last one wins, since each overwrites the
            ' same row.
            For Each k As DataRow In daten.Select("suchprofilnr = " & Suchprofilnr & " and nodenr = " & r("nodenr"))
                For Each s As String In m_Spalten
                    r(s) = k(s)
                Next
            Next
        Next
        ' Suchen first stores what is now displayed as search 0, so the hits match the conditions
        ' shown.
        Suchen()
        Dim datei As String = Layout_Datei()
        ' The result is compared with CStr(True), which is "True"; any other answer leaves the
        ' default column widths.
        If New DocMgmt().Get_suchlayout_from_DB(Suchprofilnr, datei) <> CStr(True) Then Exit Sub
        For Each zeile As String In IO.File.ReadAllLines(datei)
            Dim teil() As String = zeile.Split(";"c)
            ' Each line reads "name;width"; for example "dokumentid;120" sets that column to 120.
            ' Lines without exactly two parts, or naming a column the hit grid lacks, are skipped.
            If teil.Length = 2 AndAlso grdTreffer.Columns.Contains(teil(0)) Then grdTreffer.Columns(teil(0)).Width = CInt(teil(1))
        Next
    End Sub

    ''' <summary>Writes the filled conditions as the criteria of the employee's search nr (0: the search being run).</summary>
    Private Sub Kriterien_Sichern(ByVal nr As Integer)
        ' Commits the cell and row being edited so a value still being typed reaches m_Kriterien
        ' before the Select below reads it.
        grdKriterien.EndEdit()
        BindingContext(m_Kriterien).EndCurrentEdit()
        ' The search's old criteria for this employee are deleted first, so fields cleared in the
        ' grid do not survive. Saving under an existing number therefore replaces its conditions.
        Statushandling.Prozedur("sp_suchdaten_loeschen", "@suchprofilnr", nr, "@mitarbeiternr", CInt(MitarbeiterNr))
        Dim d As New edokadb.clsSuchdaten
        ' Only fields whose daten1 is filled are stored; isnull treats DBNull as empty, so a field
        ' holding only op2/daten2 is dropped.
        For Each r As DataRow In m_Kriterien.Select("isnull(daten1, '') <> ''")
            ' One clsSuchdaten object is reused; every property is overwritten for each row before
            ' Insert.
            d.iSuchprofilnr = nr
            d.iNodenr = CInt(r("nodenr"))
            d.iMitarbeiternr = CInt(MitarbeiterNr)
            d.sAndor = Wert(r("andor"))
            d.sOp1 = Wert(r("op1"))
            d.sDaten1 = Wert(r("daten1"))
            d.sOp2 = Wert(r("op2"))
            d.sDaten2 = Wert(r("daten2"))
            d.Insert()
        Next
        d.Dispose()
    End Sub

    Private Function Wert(ByVal o As Object) As SqlTypes.SqlString
        ' An empty grid cell is DBNull, which becomes SqlString.Null rather than a text.
        If IsDBNull(o) Then Return SqlTypes.SqlString.Null
        Return CStr(o)
    End Function

    Private Sub Suchen()
        ' Search number 0 is the employee's working search: its criteria are rewritten here and
        ' then the same number is run.
        Kriterien_Sichern(0)
        grdTreffer.DataSource = Statushandling.Prozedur("sp_suchprofil_suchen", "@suchprofilnr", 0, "@mitarbeiternr", CInt(MitarbeiterNr), "@mandantnr", CInt(MandantNr))
    End Sub

    Private Function Layout_Datei() As String
        ' For example, Suchprofilnr 12 gives the name "12S.lyt", passed with 0 to
        ' DivFnkt.Get_Filename.
        Return DivFnkt.Get_Filename(Suchprofilnr & "S.lyt", 0)
    End Function

    Private Sub btnAusfuehren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAusfuehren.Click
        Suchen()
    End Sub

    Private Sub cbSuchprofil_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cbSuchprofil.SelectionChangeCommitted
        ' ValueMember makes SelectedValue the suchprofilnr of the chosen entry.
        Suchprofilnr = CInt(cbSuchprofil.SelectedValue)
        Profil_Oeffnen()
    End Sub

    ''' <summary>Saves the conditions and column widths under the name in cbSuchprofil, replacing a search of that name.</summary>
    Private Sub btnSpeichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSpeichern.Click
        Dim name As String = Trim(cbSuchprofil.Text)
        ' A blank name saves nothing.
        If name = "" Then Exit Sub
        Dim p As New edokadb.clsSuchprofil
        p.iMitarbeiternr = CInt(MitarbeiterNr)
        p.sProfilname = name
        ' Looks for this employee's search of that name and inserts one only when none exists; the
        ' number is then read from p in either case.
        If p.SelectOne().Rows.Count = 0 Then p.Insert()
        Suchprofilnr = p.iSuchprofilnr.Value
        p.Dispose()
        Kriterien_Sichern(Suchprofilnr)
        Dim zeilen As New List(Of String)
        For Each c As DataGridViewColumn In grdTreffer.Columns
            zeilen.Add(c.Name & ";" & c.Width)
        Next
        ' Uses the same "name;width" line format that Profil_Oeffnen reads back, then stores the
        ' file in the database under the search number.
        IO.File.WriteAllLines(Layout_Datei(), zeilen)
        Dim dm As New DocMgmt
        dm.Save_SuchLayout_DB(Suchprofilnr, Layout_Datei())
        Text = "Dokument suchen: " & name
        ' Reloads the list so a new name appears and, through Suchprofilnr, is selected.
        Profile_Laden()
    End Sub

    Private Sub btnLoeschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoeschen.Click
        Dim p As New edokadb.clsSuchprofil
        p.iMitarbeiternr = CInt(MitarbeiterNr)
        p.sProfilname = Trim(cbSuchprofil.Text)
        ' Deletes by employee and the typed name, not by Suchprofilnr.
        p.Delete()
        p.Dispose()
        Suchprofilnr = 0
        Text = "Dokument suchen"
        cbSuchprofil.Text = ""
        Profile_Laden()
    End Sub

    Private Sub grdTreffer_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdTreffer.CellDoubleClick
        ' A double-click on the header row has RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        ' The first cell of the hit row becomes the search key, as if it had been typed.
        txtbcknr.Text = grdTreffer.Rows(e.RowIndex).Cells(0).Value.ToString
        Show_Doc()
    End Sub

    Public Sub Show_Doc()
        ' Row 0 supplies the partner (nrpar00) and the document to position on (dokumentid,
        ' dokumentart).
        Dim t As DataTable = Statushandling.Prozedur("sp_searchdoc", "@suchnr", Trim(txtbcknr.Text))
        If t.Rows.Count = 0 Then
            Globals.MyMsg.show_standardmessage(85, MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim liste As New frmTrefferliste
        liste.MdiParent = Me.MdiParent
        ' donotrefresh is True only while Show runs and is cleared before the partner number is
        ' entered.
        liste.donotrefresh = True
        liste.Show()
        liste.donotrefresh = False
        liste.Partner_Eingegeben = True
        liste.txtnrpar00.Text = t.Rows(0)("nrpar00").ToString
        ' The list is filled for the partner first; only then can PosDok position on the document.
        liste.DoKeyenter()
        liste.PosDok(t.Rows(0)("dokumentid").ToString, CInt(t.Rows(0)("dokumentart")))
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnSuchen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSuchen.Click
        ' Blank input is ignored.
        If Trim(txtbcknr.Text) <> "" Then Show_Doc()
    End Sub

End Class
