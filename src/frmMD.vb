' Lets the user choose a partner, load lists of partner numbers and document types from files,
' list the matching documents and print a selection of them in bulk. Form load reads the batch
' size and the wait per batch. A valid partner lookup enables Button1. Button1 joins both lists,
' queries sp_dokmd, fills the grid and enables Button2. Button2 checks each selected document:
' cold documents are queued and sent to Globals.fMehrfachdruck in batches with a pause between
' them, and office documents are printed at once. A progress form is shown throughout.
Imports Microsoft.VisualBasic
Imports System
Imports EDOKALib.Common
Imports System.IO
Imports C1.Win.C1TrueDBGrid
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports EDOKALib.DBConnection
Imports MyNameSpace
Imports System.Runtime.InteropServices
Imports UtilityLibrary
Imports Microsoft.Office.Interop

Public Class frmMD

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set as a side effect of get_colddokumentid and read in Button2 right after that call, so
    ''' each queued cold document gets the partner number from its own lookup.
    ''' </summary>
    Dim NOVA_Partnernr As String
    ''' <summary>
    ''' Filled from txtBPNr and Label5 when printing starts. Nothing shown here reads them
    ''' afterwards.
    ''' </summary>
    Dim Partnernr As String
    Dim PartnerKurzbezeichnung As String
    ''' <summary>
    ''' Both are kept as the strings returned at form load and are converted to numbers only where
    ''' they are used in Button2. A value that is not numeric raises an error there.
    ''' </summary>
    Dim Packagegroesse As String
    Dim DelayTime As String

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs sp_dokmd with the two semicolon-joined lists built in Button1 and returns the filled
    ''' table. The connection is never opened here, because SqlDataAdapter.Fill opens a closed
    ''' connection and closes it again. Any failure is rethrown with the procedure name in front and
    ''' the original exception as its inner exception, so Button1 shows it and disables printing.
    ''' </summary>
    Private Function Generic_Select(ByVal bps As String, ByVal doktypes As String) As DataTable

        Dim cmnd As New SqlCommand()
        Dim conn As New SqlConnection(EDOKALib.Common.Globals.sConnectionString)
        cmnd.Connection = conn
        cmnd.CommandText = "sp_dokmd"
        cmnd.CommandType = System.Data.CommandType.StoredProcedure
        Dim datvon As Integer
        If Trim(txtJahrvon.Text) = "" Then
            datvon = 0
        Else
            datvon = txtJahrvon.Text
        End If
        Dim datbis As Integer
        If Trim(txtJahrbis.Text) = "" Then
            datbis = 0
        Else
            datbis = txtJahrbis.Text
        End If
        ' Both lists go to the procedure as varchar of up to 8000 characters.
        cmnd.Parameters.Add(New SqlParameter("@bps", SqlDbType.VarChar, 8000, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, bps))
        cmnd.Parameters.Add(New SqlParameter("@doktypes", SqlDbType.VarChar, 8000, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, doktypes))

        cmnd.CommandType = System.Data.CommandType.StoredProcedure
        Dim dataTable As New DataTable
        Dim sqlDat As New SqlClient.SqlDataAdapter(cmnd)
        Try
            sqlDat.Fill(dataTable)

            Return dataTable

        Catch ex As Exception
            Throw New Exception("Dokumenterstellung::Generic_Select::" & cmnd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmnd.Dispose()
            sqlDat.Dispose()
        End Try
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dok As String
        Dim bps As String
        Try
            bps = ""

            ' Joins the partner numbers with ";", skipping empty and DBNull items after the first
            ' one taken. For example, items "", "100", "", "200" give "100;200": while bps is
            ' still empty, the next item simply replaces it.
            For i0 As Integer = 0 To ListBox1.Items.Count - 1
                If bps = "" Then
                    bps = ListBox1.Items(i0)
                Else
                    If ListBox1.Items(i0) Is DBNull.Value Then
                    Else
                        If ListBox1.Items(i0).ToString = "" Then
                        Else
                            bps = bps & ";" & ListBox1.Items(i0)
                        End If
                    End If
                End If
            Next

            dok = ""
            ' Builds the document-type list for @doktypes with the same joining rules as the
            ' partner list.
            For i1 As Integer = 0 To ListBox2.Items.Count - 1
                If dok = "" Then
                    dok = ListBox2.Items(i1)
                Else
                    If ListBox2.Items(i1) Is DBNull.Value Then
                    Else
                        If ListBox2.Items(i1).ToString = "" Then
                        Else
                            dok = dok & ";" & ListBox2.Items(i1)
                        End If
                    End If

                End If
            Next
            Dim dt As New DataTable
            ' The DataTable created on the line above is replaced by the one Generic_Select
            ' returns.
            dt = Generic_Select(bps, dok)


            DokList.DataSource = Nothing
            DokList.DataSource = dt
            DokList.DataMember = dt.TableName
            ' Printing is enabled only after a list has loaded. A failed query disables it again
            ' in the Catch.
            Button2.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
            Button2.Enabled = False
        End Try


    End Sub

    ''' <summary>
    ''' Prints the grid's selected documents, or every row if none is selected. Documents go out in
    ''' batches of Packagegroesse, with a wait of DelayTime seconds after each full batch.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Partnernr = txtBPNr.Text
        PartnerKurzbezeichnung = Label5.Text

        Dim aBlank As Microsoft.VisualBasic.Collection = New Collection
        Dim bBlank As Microsoft.VisualBasic.Collection = New Collection
        Dim i As Integer


        'Wenn keine Zeile markiert ist, alle markieren
        If DokList.SelectedRows.Count = 0 Then
            ' Selects every row of the first split, so the count below and the loop use the whole
            ' list.
            For l As Integer = 0 To DokList.Splits(0).Rows.Count - 1
                DokList.SelectedRows.Add(l)
            Next
        End If

        ' A single selected document is printed without asking. Declining the prompt leaves before
        ' the cursor or the progress form is changed.
        If DokList.SelectedRows.Count > 1 Then
            'Sicherheitsabfrage
            If MsgBox("Alle markierten Dokumente (" & LTrim(Str(DokList.SelectedRows.Count)) & ") drucken?", _
                      MsgBoxStyle.YesNo) = vbNo Then
                Exit Sub
            End If
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Fortschrittsmeldungklasse laden
        Dim MaxProgressBarValue As Integer = CType(Math.Truncate(DokList.SelectedRows.Count / Packagegroesse), Integer)
        'Bug 765
        MaxProgressBarValue = MaxProgressBarValue + 1
        Dim FrmDokMDSA_Fortschritt1 As New FrmDokMDSA_Fortschritt()
        FrmDokMDSA_Fortschritt1.MdiParent = Me.MdiParent

        FrmDokMDSA_Fortschritt1.Show()
        FrmDokMDSA_Fortschritt1.ProgressBar1.Value = 0
        ' The bar counts batches, not documents. For example, 120 rows with a batch size of "50"
        ' give Truncate(2.4) = 2, plus 1 for the remainder, so 3 steps.
        FrmDokMDSA_Fortschritt1.ProgressBar1.Maximum = MaxProgressBarValue

        Dim DokumenteAnderDatenbankzaehler As Integer = 0
        ' Each pass builds a new command, but all of them run on the shared connection in
        ' Globals.conn.
        For i = 0 To DokList.SelectedRows.Count - 1
            Dim oCmd As New SqlCommand
            oCmd.CommandText = "dbo.sp_check_dokument"
            oCmd.CommandType = System.Data.CommandType.StoredProcedure
            Dim dataTable As New DataTable
            Dim sqlDat As New SqlClient.SqlDataAdapter(oCmd)

            Try


                oCmd.Connection = Globals.conn.scoDBConnection
                'add parameters to command, which
                'will be passed to the stored procedure
                oCmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, DokList.Columns("dokumentid").CellValue(DokList.SelectedRows(i))))
                ' @office and @cold are output flags. Their values can be read only after Fill
                ' below has run the procedure.
                oCmd.Parameters.Add(New SqlParameter("@office", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, 0))
                oCmd.Parameters.Add(New SqlParameter("@cold", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, 0))
                sqlDat.Fill(dataTable)

                ' Cold takes precedence over office, and documents with neither flag are counted
                ' but not printed. get_colddokumentid runs and sets NOVA_Partnernr before that
                ' field is read, and a failed lookup queues nothing.
                ' Cold documents are only queued in aBlank, while office documents are printed at
                ' once by print_office.
                If oCmd.Parameters("@cold").Value > 0 Then
                    'anfordruck
                    Dim colddokumentid As String = get_colddokumentid(DokList.Columns("dokumentid").CellValue(DokList.SelectedRows(i)), 0)
                    If colddokumentid IsNot Nothing Then
                        aBlank.Add(New clsMehrfachdruck_Data(colddokumentid, NOVA_Partnernr, clsMehrfachdruck_Data.Enum_Typ.EDOKA, False, "", "", "", ""))
                    End If
                Else
                    If oCmd.Parameters("@office").Value > 0 Then
                        ' Office documents are printed at once, outside the batch queue. The form
                        ' itself is passed to print_office as the second argument.
                        print_office(DokList.Columns("dokumentid").CellValue(DokList.SelectedRows(i)), Me, True)

                    End If
                End If

                'Bug 719
                DokumenteAnderDatenbankzaehler += 1
            Catch outerException As Exception
                MsgBox(outerException.Message)
            End Try

            ' A batch closes once Packagegroesse documents have been counted, e.g. with "50" after
            ' the 50th document. Office and unflagged documents count toward the batch too. A
            ' document whose check throws is skipped with a message and not counted.
            If DokumenteAnderDatenbankzaehler > (Packagegroesse - 1) Then
                ' One step per full batch. DoEvents and Refresh let the label repaint before the
                ' thread blocks in DruckAnfrage and Sleep.
                FrmDokMDSA_Fortschritt1.ProgressBar1.Value = (FrmDokMDSA_Fortschritt1.ProgressBar1.Value + 1)
                FrmDokMDSA_Fortschritt1.Label5.Text = "Druckauftrag " & FrmDokMDSA_Fortschritt1.ProgressBar1.Value.ToString & " von " & FrmDokMDSA_Fortschritt1.ProgressBar1.Maximum.ToString
                FrmDokMDSA_Fortschritt1.Label5.Text = FrmDokMDSA_Fortschritt1.Label5.Text & " - " & DelayTime.ToString & " Sekunden Wartezeit"
                System.Windows.Forms.Application.DoEvents()

                FrmDokMDSA_Fortschritt1.Refresh()
                FrmDokMDSA_Fortschritt1.BringToFront()
                FrmDokMDSA_Fortschritt1.Refresh()
                DokumenteAnderDatenbankzaehler = 0
                Try
                    ' aBlank holds the queued cold documents. bBlank is passed along but nothing
                    ' in this file ever adds to it.
                    Globals.fMehrfachdruck.DruckAnfrage(aBlank, bBlank)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                FrmDokMDSA_Fortschritt1.Refresh()
                System.Windows.Forms.Application.DoEvents()
                ' The queue is emptied even when the request failed, so those documents are not
                ' resent with the remainder.
                aBlank.Clear()
                System.Windows.Forms.Application.DoEvents()
                FrmDokMDSA_Fortschritt1.Refresh()
                ' DelayTime is given in seconds and converted to milliseconds; for example, "5"
                ' gives a 5000 ms pause. The UI thread is blocked for that long.
                System.Threading.Thread.Sleep((CType(DelayTime, Double) * 1000))
                aBlank.Clear()
            End If

        Next
        ' This sends the remainder after the last full batch. Errors here are reported, and the
        ' cursor is restored either way.
        Try
            If aBlank.Count > 0 Then
                Globals.fMehrfachdruck.DruckAnfrage(aBlank, bBlank)
            End If
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
        ' The progress form is closed only after the last request has been sent.
        FrmDokMDSA_Fortschritt1.Close()
        FrmDokMDSA_Fortschritt1.Dispose()
    End Sub
    Function get_colddokumentid(ByVal dokumentid As String, ByVal fnkt As Integer) As String
        Dim oCmd As New SqlClient.SqlCommand
        oCmd.CommandText = "dbo.sp_get_colddokumentid"
        oCmd.CommandType = System.Data.CommandType.StoredProcedure
        Dim dataTable As New DataTable
        Dim sqlDat As New SqlClient.SqlDataAdapter(oCmd)
        oCmd.Connection = Globals.conn.scoDBConnection
        Try


            'add parameters to command, which
            'will be passed to the stored procedure
            oCmd.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, dokumentid))
            oCmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", System.Data.DataRowVersion.Proposed, fnkt))
            oCmd.Parameters.Add(New SqlParameter("@colddokumentid", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, ""))
            oCmd.Parameters.Add(New SqlParameter("@coldpartnernr", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", System.Data.DataRowVersion.Proposed, ""))

            sqlDat.Fill(dataTable)

            ' Both outputs are read only after Fill has executed the procedure.
            NOVA_Partnernr = oCmd.Parameters("@coldpartnernr").Value
            get_colddokumentid = oCmd.Parameters("@colddokumentid").Value
        Catch ex As Exception
            MsgBox("Status Dokumentbearbeitung::" & oCmd.CommandText & "::" & ex.Message)
        Finally
            oCmd.Dispose()
            sqlDat.Dispose()
            dataTable.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The search dialog leaves PartnerNr at 0 when no partner was chosen, and in that case the
    ''' text box is left as it was.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fPartnerSuche As New FrmPartnersuche
        fPartnerSuche.ShowDialog()
        If fPartnerSuche.PartnerNr = 0 Then
        Else
            txtBPNr.Text = fPartnerSuche.PartnerNr
            Update_BP()
        End If

    End Sub
    Private Sub txtBPNr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBPNr.KeyDown
        ' Only Enter starts a lookup. Every other key just edits the number.
        If e.KeyCode = Keys.Enter Then
            Update_BP()
        End If
    End Sub

    Private Sub txtBPNr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBPNr.Leave
        Update_BP()
    End Sub

    ''' <summary>
    ''' This runs both on Enter and on Leave, so one entry can trigger two lookups. An empty short
    ''' name means the partner was not found. Exceptions are reported and clear the label and
    ''' buttons as for a missing partner.
    ''' </summary>
    Private Sub Update_BP()
        Try
            Dim partner As New FrmPartnersuche
            ' The second argument, 1, is passed as it stands. A result counts as found when
            ' PartnerKurzbezeichnnung is not empty.
            partner.Partner_Suche(txtBPNr.Text, 1)

            If partner.PartnerKurzbezeichnnung = "" Then
                MsgBox("Eingegebener Parter ist nicht vorhanden", MsgBoxStyle.Critical)
                Label5.Text = "[Kein Partner ausgwählt]"
                Button1.Enabled = False
                Button2.Enabled = False
            Else
                Label5.Text = partner.PartnerKurzbezeichnnung
                Button1.Enabled = True
                ' A new partner does not re-enable printing. Printing comes back only after
                ' Button1 loads a new list.
                Button2.Enabled = False

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            Label5.Text = "[Kein Partner ausgwählt]"
            Button1.Enabled = False
            Button2.Enabled = False
        End Try
    End Sub



    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Button1 is enabled on load no matter what partner state there is.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Enabled = True

        'Bug 657
        'Anzahl der Dokumente, die pro Massendruck ausgelöst werden
        Packagegroesse = Globals.DivFnkt.Get_Office_2010_Param(31)
        'Wartezeit pro Druckauftrag
        DelayTime = Globals.DivFnkt.Get_Office_2010_Param(32)

    End Sub

    Private Sub txtBPNr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBPNr.TextChanged

    End Sub
    ''' <summary>
    ''' Holds the most recently imported file. It is shared by the Button4 and Button5 imports, and
    ''' each import clears it first.
    ''' </summary>
    Dim dsempfaenger As New DataSet

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The data is cleared before the dialog opens, so cancelling also leaves it empty.
        dsempfaenger.Tables.Clear()

        Me.OpenFileDialog1.Filter = "Excel-Dateien (*.xlsx)|*.xlsx|Excel-Dateien (*.xls)|*.xls|CSV-Dateien (*.csv)|*.csv|Text-Dateien (*.txt)|*.txt|Alle Dateien (*.*)|*.*"
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.ShowDialog()

        ' A cancelled dialog leaves FileName empty, because it was reset just above.
        If Me.OpenFileDialog1.FileName = "" Then
            Exit Sub
        End If

        ListBox1.Items.Clear()
        FillDataTableFromText(Me.OpenFileDialog1.FileName)
        Try
            For Each row As DataRow In dsempfaenger.Tables(0).Rows
                ' Only the first column of the first table goes into the list. If no table was
                ' loaded, the empty Catch leaves ListBox1 empty without a message.
                ListBox1.Items.Add(row(0))
            Next
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Chooses a loader from the end of the file name and adds the result to dsempfaenger as
    ''' "empfdatatable". The return value is not used by either caller.
    ''' </summary>
    Private Function FillDataTableFromText(ByVal file As String) As DataTable
        Dim typ As String
        Dim drr As DataRow

        'If file is comma seperated values
        '---------------------------------
        typ = UCase(Strings.Right(file, 3))

        ' Takes the last three characters, so "a.xlsx" gives "LSX" and matches no case here. Those
        ' files are loaded by the ".XLSX" check after the Select.
        Select Case typ
            Case "CSV"

                ' CSV and TXT files are both read as semicolon-separated text.
                Dim adapter As New CSVDataAdapter(file, True, ";"c)
                adapter.Fill(dsempfaenger)
                dsempfaenger.Tables(0).TableName = "empfdatatable"
            Case "TXT"

                Dim adapter As New CSVDataAdapter(file, True, ";"c)
                adapter.Fill(dsempfaenger)
                dsempfaenger.Tables(0).TableName = "empfdatatable"
            Case "XLS"
                If oledbimport(file, "XLS") Then
                    dsempfaenger.Tables(0).TableName = "empfdatatable"
                End If

            Case "XLSX"
                If oledbimport(file, "XLSX") Then
                    dsempfaenger.Tables(0).TableName = "empfdatatable"
                End If


        End Select
        ' This check is what loads .xlsx files, because the three-character suffix above cannot be
        ' "XLSX".
        If UCase(Strings.Right(file, 5)) = ".XLSX" Then
            If oledbimport(file, "XLSX") Then
                dsempfaenger.Tables(0).TableName = "empfdatatable"
            End If
        End If

    End Function
    ''' <summary>
    ''' Returns True once a table has been added to dsempfaenger.
    ''' </summary>
    Private Function oledbimport(ByVal file As String, ByVal filetype As String) As Boolean

        Dim connection As OleDb.OleDbConnection
        Dim erg As String
        Dim dt As DataTable
        Dim sqlString As String
        Dim connString As String
        Dim da As OleDb.OleDbDataAdapter
        dt = New DataTable

        da = New OleDb.OleDbDataAdapter

        Select Case filetype

            ' XLS and XLSX are loaded the same way, through clsXLSLib.Get_Excel. When it fails,
            ' the message is shown and execution continues below the Select.
            Case "XLS"
                Try
                    Dim xLSLib As XLSLib.clsXLSLib = New XLSLib.clsXLSLib
                    dt = xLSLib.Get_Excel(file, True)
                    dsempfaenger.Tables.Add(dt)
                    Return True
                Catch myex As Exception
                    MsgBox(myex.Message)
                End Try
            Case "XLSX"
                Try
                    Dim xLSLib As XLSLib.clsXLSLib = New XLSLib.clsXLSLib
                    dt = xLSLib.Get_Excel(file, True)
                    dsempfaenger.Tables.Add(dt)
                    Return True
                Catch myex As Exception
                    MsgBox(myex.Message)
                End Try
        End Select
        Try
            Try

                connection = New OleDb.OleDbConnection()
                'preparing connection string
                connection.ConnectionString = connString

                connection.Open()
            Catch ex As Exception
                erg = ex.Message
            End Try


            da = New OleDb.OleDbDataAdapter(sqlString, connection)

            da.Fill(dt)

            dsempfaenger.Tables.Add(dt)
            Return True
        Catch ex2 As Exception
        Finally
            da.Dispose()
            connection.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Shows the sheet picker for the given workbook and returns the chosen sheet name, or "" when
    ''' the dialog is not closed with OK.
    ''' </summary>
    Private Function Get_Sheetname(ByVal excelfile As String) As String
        Dim sheetform As frmExcelSheets = New frmExcelSheets
        Dim sheetname As String
        sheetform.ExcelFile = excelfile
        sheetform.ShowDialog()

        If sheetform.DialogResult = System.Windows.Forms.DialogResult.OK Then
            sheetname = sheetform.ExcelSheet
            Return sheetname
        Else
            Return ""
        End If
    End Function



    ''' <summary>
    ''' Works like Button4, but fills ListBox2, whose items become the document-type list for the
    ''' query.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        dsempfaenger.Tables.Clear()
        Me.OpenFileDialog1.Filter = "Excel-Dateien (*.xlsx)|*.xlsx|Excel-Dateien (*.xls)|*.xls|CSV-Dateien (*.csv)|*.csv|Text-Dateien (*.txt)|*.txt|Alle Dateien (*.*)|*.*"
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.ShowDialog()

        If Me.OpenFileDialog1.FileName = "" Then
            Exit Sub
        End If

        ListBox2.Items.Clear()
        FillDataTableFromText(Me.OpenFileDialog1.FileName)
        Try
            For Each row As DataRow In dsempfaenger.Tables(0).Rows
                ListBox2.Items.Add(row(0))
            Next
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Always returns True, so the early exit in Get_Filename is never taken.
    ''' </summary>
    Public Function Open_Directory() As Boolean
        Return True
    End Function
    Public Function Get_Filename(ByVal fi As String, ByVal partnernr As String) As String
        Get_Filename = ""
        Dim aPath As String
        If Open_Directory() = False Then
            Exit Function
        End If
        ' Reads the temp folder from the current application data row. The file name is appended
        ' as it is, with no separator added between the two.
        aPath = Globals.Applikationsdaten.Rows(Globals.AppldataRow).Item("pfad_temporaer_dokumente")
        Get_Filename = aPath & fi
    End Function

End Class
