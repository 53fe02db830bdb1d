' Shows an overview of business partners. The first combo box picks a partner category, which is
' loaded through a stored procedure into bpdaten and bound to the partner list. Selecting a
' partner reads its number from the partner row's first column. Three grids are then filled with
' that partner's open documents, deliveries and periodic delivery definitions. Toolbar buttons
' close the form or export the partner list or the document list to Excel through COM automation.
Imports EDOKALib.Common
Imports EDOKALib.BusinessFacade

Public Class frmBlPartnerUebersicht
    ''' <summary>
    ''' Partner list for the chosen category. The list box is bound to it, so a list index is also a
    ''' row index into this table. It is replaced on every change of category or age.
    ''' </summary>
    Dim bpdaten As New DataTable
    ''' <summary>
    ''' Detail tables of the selected partner. They are replaced on each partner selection and bound
    ''' to the three grids; Dokumente is also what the third toolbar button exports.
    ''' </summary>
    Dim Dokumente As New DataTable
    Dim Aushaendigungen As New DataTable
    Dim DefPeriode As New DataTable
    ''' <summary>
    ''' Stays True until Load runs, so combo box changes raised while the form is being built don't
    ''' query the database yet.
    ''' </summary>
    Dim OnLoad As Boolean = True
    Private Sub SchliessenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchliessenToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Buttons are told apart by position: 0 closes, 1 exports the partner list, 2 exports the
    ''' current partner's open documents, and 3 does nothing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                SchliessenToolStripMenuItem_Click(sender, e)
            Case 1
                SaveFileDialog1.AddExtension = True
                SaveFileDialog1.DefaultExt = "xls"
                SaveFileDialog1.Filter = "Excel-Dateien|*.xls"
                ' Cleared before the dialog so that a cancelled dialog leaves an empty name and
                ' nothing is exported.
                SaveFileDialog1.FileName = ""
                SaveFileDialog1.ShowDialog()
                If SaveFileDialog1.FileName <> "" Then
                    ' Only names ending in "xls" are exported. Since AddExtension appends
                    ' DefaultExt, typing "liste" gives "liste.xls" and passes.
                    If SaveFileDialog1.FileName.EndsWith("xls") Then
                        DatatableToExcel(bpdaten, SaveFileDialog1.FileName)
                    End If
                End If
            Case 2
                SaveFileDialog1.AddExtension = True
                SaveFileDialog1.DefaultExt = "xls"
                SaveFileDialog1.Filter = "Excel-Dateien|*.xls"
                SaveFileDialog1.FileName = ""
                SaveFileDialog1.ShowDialog()
                If SaveFileDialog1.FileName <> "" Then
                    If SaveFileDialog1.FileName.EndsWith("xls") Then
                        DatatableToExcel(Dokumente, SaveFileDialog1.FileName)
                    End If
                End If
            Case 3

        End Select
    End Sub

    Private Sub frmBlPartnerUebersicht_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared before the index is set, so the resulting SelectedIndexChanged of ComboBox1
        ' really loads the first category.
        OnLoad = False
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub lbblpartner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbblpartner.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim pname As String
            pname = bpdaten.Rows(lbblpartner.SelectedIndex)(0).ToString
            Dim pos As Integer = pname.IndexOf("-")
            Dim pnr As Integer
            ' Takes the text up to one character before the dash, so "1234 - Meier" gives pos 5
            ' and Substring(0, 4) = "1234". Without a dash pos is -1, Substring throws, and the
            ' Catch below clears all grids.
            pnr = CInt(pname.Substring(0, pos - 1))
            pnr = Trim(pnr)
            ' Each Get_ method returns Nothing when its query fails. The TableName access that
            ' follows then throws and also ends in the Catch.
            Dokumente = Get_Dokumente(pnr)
            Aushaendigungen = Get_Aushaendigungen(pnr)
            DefPeriode = Get_Periode(pnr)
            ' Each grid is disabled and wrapped in BeginInit/EndInit while its source and column
            ' titles change, then enabled again.
            DokList.Enabled = False
            DokList.BeginInit()
            DokList.DataSource = Dokumente
            DokList.DataMember = Dokumente.TableName
            DivFnkt.SpaltenTitel_Aktualisieren(DokList, Dokumente, "bldossier")
            DokList.EndInit()
            DokList.Enabled = True
            C1Aushaendigungen.Enabled = False
            C1Aushaendigungen.BeginInit()
            C1Aushaendigungen.DataSource = Aushaendigungen
            C1Aushaendigungen.DataMember = Aushaendigungen.TableName
            ' A failure while setting the delivery grid's titles is ignored, so that grid is still
            ' finished and enabled. The same failure on either of the other two grids ends in the
            ' outer Catch.
            Try
                DivFnkt.SpaltenTitel_Aktualisieren(C1Aushaendigungen, Aushaendigungen, "Aushaendigung")
            Catch ex As Exception

            End Try
            C1Aushaendigungen.EndInit()
            C1Aushaendigungen.Enabled = True
            C1DefPeriode.Enabled = False
            C1DefPeriode.BeginInit()
            C1DefPeriode.DataSource = DefPeriode
            C1DefPeriode.DataMember = DefPeriode.TableName
            DivFnkt.SpaltenTitel_Aktualisieren(C1DefPeriode, DefPeriode, "BLPeriode")
            C1DefPeriode.EndInit()
            C1DefPeriode.Enabled = True
        Catch ex As Exception
            ' Unbinds all grids so that no data of the previously selected partner stays visible
            ' after a failure.
            C1DefPeriode.DataSource = Nothing
            C1Aushaendigungen.DataSource = Nothing
            DokList.DataSource = Nothing
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Exports a table to Excel by COM late binding. Row 1 gets the column names, each data row
    ''' goes to the next sheet row, and a progress form follows the rows. The file is saved, opened
    ''' again and Excel is shown. Returns True on success. On an error Excel is quit without
    ''' prompts, the message is shown, and the function ends with the Boolean default False.
    ''' </summary>
    Public Shared Function DatatableToExcel(ByVal aDataTable As DataTable, ByVal aOutputFilename As String) As Boolean
        Application.DoEvents()
        Dim FrmFort As New FrmFortschritt
        Dim i As Integer
        Dim j As Integer
        Dim objExcel As Object = Nothing
        Dim objWorkBook = New Object
        Dim objWorkSheet = New Object

        Try
            FrmFort.Show()
            Application.DoEvents()
            FrmFort.ProgressBar1.Minimum = 0
            ' One progress step per row; the value is set before j is increased, so for 3 rows it
            ' shows 0, 1 and 2.
            FrmFort.ProgressBar1.Maximum = aDataTable.Rows.Count

            ' Needs Excel to be installed and registered; Cells writes to the active sheet of the
            ' new workbook.
            objExcel = CreateObject("Excel.application")
            objWorkBook = objExcel.Workbooks.add
            objWorkSheet = objWorkBook.ActiveSheet

            'Spaltenköpfe definieren
            Dim col As DataColumn
            For Each col In aDataTable.Columns
                i = i + 1
                objExcel.Cells(1, i) = col.ColumnName
            Next

            'Daten aus DataTable übertragen
            Dim Row As DataRow
            For Each Row In aDataTable.Rows()
                FrmFort.ProgressBar1.Value = j
                j = j + 1
                i = 0
                For Each col In aDataTable.Columns
                    i = i + 1
                    ' Data starts below the header: the first row has j = 1 and lands in sheet row
                    ' 2.
                    objExcel.Cells(j + 1, i) = Row(col.ColumnName)
                Next
            Next

            objWorkSheet.Columns.AutoFit()
            objWorkBook.SaveAs(aOutputFilename)
            objExcel.Workbooks.Open(aOutputFilename)

            'Zeigt die Exceldatei an
            objExcel.Visible() = True

            objWorkSheet = Nothing
            objWorkBook = Nothing
            objExcel = Nothing
            FrmFort.Close()

            Return True
        Catch ex As Exception
            FrmFort.Close()
            If objExcel IsNot Nothing Then
                Try
                    ' With alerts off, Quit closes the unsaved workbook without a save prompt.
                    objExcel.DisplayAlerts = False
                    objExcel.Quit()
                Catch
                End Try
                objWorkSheet = Nothing
                objWorkBook = Nothing
                objExcel = Nothing
            End If
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Loads the partner list of one category for the current MitarbeiterNr. type selects the
    ''' category as mapped in ComboBox1's handler. jahre is the age in years for type 4, with 0
    ''' meaning no age limit. Any exception is swallowed and Nothing is returned.
    ''' </summary>
    Private Function Get_BLPartner(ByVal type As Integer, Optional ByVal jahre As Integer = 0) As DataTable
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.sp_edex_bl_get_blbpList"
        cmdToExecute.CommandType = CommandType.StoredProcedure

        Dim skdata As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmdToExecute)
        Try
            cmdToExecute.Connection = conn.scoDBConnection

            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@type", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, type))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@Jahre", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, jahre))
            da.Fill(skdata)
            Return skdata
        Catch ex As Exception
        Finally
            cmdToExecute.Dispose()
            da.Dispose()
            skdata.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Loads the dossier of partner pnr for the current MitarbeiterNr; any failure yields Nothing.
    ''' </summary>
    Private Function Get_Dokumente(ByVal pnr As Integer) As DataTable
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.sp_edex_bl_get_dossier"
        cmdToExecute.CommandType = CommandType.StoredProcedure

        Dim skdata As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmdToExecute)
        Try
            cmdToExecute.Connection = conn.scoDBConnection

            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, pnr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@filter", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            da.Fill(skdata)
            ' The procedure gives the whole dossier; the panel lists the documents no delivery has
            ' handed over yet (no delivery number), as the dossier's "nicht ausgehändigt" does.
            Return New DataView(skdata, "auslieferungnr is null", "", DataViewRowState.CurrentRows).ToTable()
        Catch ex As Exception
        Finally
            cmdToExecute.Dispose()
            da.Dispose()
            skdata.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Loads all deliveries of partner pnr; the receipt menu reads its document id from this
    ''' table's Dokumentid_Quittung column.
    ''' </summary>
    Private Function Get_Aushaendigungen(ByVal pnr As Integer) As DataTable
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.sp_edex_bl_get_auslieferungen_des_partners_komplett"
        cmdToExecute.CommandType = CommandType.StoredProcedure

        Dim skdata As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmdToExecute)
        Try
            cmdToExecute.Connection = conn.scoDBConnection
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, pnr))
            da.Fill(skdata)
            Return skdata
        Catch ex As Exception
        Finally
            cmdToExecute.Dispose()
            da.Dispose()
            skdata.Dispose()
        End Try
    End Function
    Private Function Get_Periode(ByVal pnr As Integer) As DataTable
        Dim cmdToExecute As SqlClient.SqlCommand = New SqlClient.SqlCommand
        cmdToExecute.CommandText = "dbo.sp_edex_bl_get_peridata"
        cmdToExecute.CommandType = CommandType.StoredProcedure

        Dim skdata As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmdToExecute)
        Try
            cmdToExecute.Connection = conn.scoDBConnection
            cmdToExecute.Parameters.Add(New SqlClient.SqlParameter("@blkundenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, pnr))
            da.Fill(skdata)
            Return skdata
        Catch ex As Exception
        Finally
            cmdToExecute.Dispose()
            da.Dispose()
            skdata.Dispose()
        End Try
    End Function

    Private Sub QuittungAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuittungAnzeigenToolStripMenuItem.Click
        Try
            ' Uses the current row of the delivery grid. A missing row or a NULL id (CStr of
            ' DBNull throws) is swallowed, and nothing is shown.
            DivFnkt.ShowDoc(CStr(C1Aushaendigungen.Columns("Dokumentid_Quittung").Value), Me)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Maps the category text to a type for Get_BLPartner: "Alle Partner" 1, with deliveries 2,
    ''' without 3, undelivered documents 4, the Saldierte variant 6, active periodic deliveries 7.
    ''' The age selector and its labels are shown only for type 4.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If OnLoad Then Exit Sub
        ComboBox2.Visible = False
        lblaelterals.Visible = False
        lbljahre.Visible = False
        Select Case ComboBox1.Text
            Case "Alle Partner"
                bpdaten = Get_BLPartner(1)
                lbblpartner.DataSource = bpdaten
                lbblpartner.DisplayMember = "Partner"
            Case "BP mit Aushändigung(en)"
                bpdaten = Get_BLPartner(2)
                lbblpartner.DataSource = bpdaten
                lbblpartner.DisplayMember = "Partner"
            Case "BP ohne Aushändigung"
                bpdaten = Get_BLPartner(3)
                lbblpartner.DataSource = bpdaten
                lbblpartner.DisplayMember = "Partner"
            Case "BP mit nicht ausgelieferten Dokumenten"
                ComboBox2.Visible = True
                lblaelterals.Visible = True
                lbljahre.Visible = True
                ' Resetting to the first entry can raise ComboBox2's own handler, which also loads
                ' type 4. The lines below then load it again for the selected entry.
                ComboBox2.SelectedIndex = 0
                ' "0 (alle)" leaves jahre at 0. Any other entry must be a whole number, e.g. "5"
                ' sends @Jahre = 5.
                If ComboBox2.Text = "0 (alle)" Then
                    bpdaten = Get_BLPartner(4)
                Else
                    bpdaten = Get_BLPartner(4, CInt(ComboBox2.Text))
                End If

                lbblpartner.DataSource = bpdaten
                lbblpartner.DisplayMember = "Partner"

            Case "Saldierte BP mit nicht ausgelieferten Dokumenten"
                bpdaten = Get_BLPartner(6)
                lbblpartner.DataSource = bpdaten
                lbblpartner.DisplayMember = "Partner"
            Case "BP mit aktiven periodischen Auslieferungen"
                bpdaten = Get_BLPartner(7)
                lbblpartner.DataSource = bpdaten
                lbblpartner.DisplayMember = "Partner"

            Case Else
                Get_BLPartner(1)

        End Select
    End Sub

    ''' <summary>
    ''' Called for each row because FetchRowStyles is on. A future start gives a green row, a past
    ''' end gives grey strikeout, and both can apply at once. A missing date (NULL) gives no styling for it.
    ''' </summary>
    Private Sub C1DefPeriode_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles C1DefPeriode.FetchRowStyle
        Dim ErstmalsAm As Object = C1DefPeriode.Columns("erstmals_am").CellValue(e.Row)
        Dim Ende As Object = C1DefPeriode.Columns("ende").CellValue(e.Row)
        ' The cell values are compared late bound against the current time; a start later than now
        ' colors the row green.
        If Not IsDBNull(ErstmalsAm) AndAlso ErstmalsAm > Now Then
            Dim f As Font = e.CellStyle.Font
            e.CellStyle.BackColor = Color.Green
        End If
        If Not IsDBNull(Ende) AndAlso Ende < Now Then
            Dim f As Font = e.CellStyle.Font
            ' New Font(f, style) sets exactly Strikeout, so any other style of the cell font is
            ' dropped.
            e.CellStyle.Font = New Font(f, FontStyle.Strikeout)
            e.CellStyle.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' The partner list is about to be replaced, so the detail grids of the previous partner
        ' are unbound first. Unlike ComboBox1's handler, no OnLoad check guards this one.
        C1DefPeriode.DataSource = Nothing
        C1Aushaendigungen.DataSource = Nothing
        DokList.DataSource = Nothing
        If ComboBox2.Text = "0 (alle)" Then
            bpdaten = Get_BLPartner(4)
        Else
            bpdaten = Get_BLPartner(4, CInt(ComboBox2.Text))
        End If

        lbblpartner.DataSource = bpdaten
        lbblpartner.DisplayMember = "Partner"
    End Sub
End Class
