' Shows a read-only grid of the rows returned by the stored procedure
' dbo.SP_get_unvollst_uvmdokumente. From there the user can export them to Excel or open the
' partner dossier of a selected row. Load_Data is the entry point: it fetches the table through
' Get_Data, binds it to DomainList, and then SpaltenTitel_Aktualisieren sets captions, widths and
' presentation for each column. The fetched table is kept in the form field dt, which the
' toolbar's Excel button passes to DatatableToExcel, so an export only holds data after Load_Data
' has run.
Imports System.Data.SqlClient


Imports System
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports C1.Win.C1TrueDBGrid


Public Class frmUMVDokumente
    ''' <summary>
    ''' Holds the table from the last Load_Data call; until then it is empty, so an export
    ''' beforehand writes an empty sheet.
    ''' </summary>
    Dim dt As New DataTable

    Private Sub SchliessenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchliessenToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by their position in the toolbar, so reordering them changes which
        ' action runs.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0  'Schliessen
                Me.Close()

            Case 1   'Excel
                SaveFileDialog1.AddExtension = True
                SaveFileDialog1.DefaultExt = "xls"
                SaveFileDialog1.Filter = "Excel-Dateien|*.xls"
                If SaveFileDialog1.ShowDialog() = DialogResult.OK AndAlso SaveFileDialog1.FileName <> "" Then
                    ' Only names ending in xls are exported; the check is case-sensitive, so a
                    ' name ending in XLS is skipped without a message.
                    If SaveFileDialog1.FileName.EndsWith("xls") Then
                        DatatableToExcel(dt, SaveFileDialog1.FileName)
                    End If
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Runs the stored procedure on the shared connection and fills a new table. On any error the
    ''' message is shown and the table is returned with whatever rows were filled, possibly none, so
    ''' callers never receive Nothing.
    ''' </summary>
    Private Function Get_Data() As DataTable
        Dim command As New SqlCommand
        command.CommandText = "dbo.SP_get_unvollst_uvmdokumente"
        command.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(command)
        Try
            command.Connection = conn.scoDBConnection
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            MsgBox(ex.Message)
            Return dt
        Finally
            command.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' No data is loaded here; the grid stays empty until Load_Data is called from outside.
    ''' </summary>
    Private Sub frmUMVDokumente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The grid is made read-only. The table is placed in a new DataSet because
    ''' SpaltenTitel_Aktualisieren takes one; this works on repeated calls because Get_Data returns
    ''' a fresh table each time.
    ''' </summary>
    Public Sub Load_Data()
        Cursor = Cursors.WaitCursor
        dt = Get_Data()
        DomainList.DataSource = dt
        DomainList.DataMember = dt.TableName
        Me.DomainList.AllowUpdate = False
        Me.DomainList.AllowDelete = False
        Me.DomainList.AllowAddNew = False
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        Call SpaltenTitel_Aktualisieren(ds)
        Cursor = Cursors.Default
    End Sub

    Sub SpaltenTitel_Aktualisieren(ByVal ds As DataSet)


        Dim MyCaption As New EDOKA.MySpaltenTitel
        'Spalten formatieren
        Dim i, no_col_raw_data As Integer
        Dim cdc(DomainList.Splits(0).DisplayColumns.Count) As _
              C1.Win.C1TrueDBGrid.C1DisplayColumn
        Dim Tabspalte As New EDOKA.Tabellenspalte
        Dim raw_data_col As String
        Dim digmap_data_table As New DataTable
        no_col_raw_data = DomainList.Splits(0).DisplayColumns.Count
        digmap_data_table = ds.Tables(0)
        ' Column settings are looked up under this fixed key together with each column's
        ' DataField, so captions and widths depend on the entries stored for that key.
        Tabspalte.Tabelle = "UeberfaelligeDokumente"

        For i = 0 To DomainList.Columns.Count - 1

            raw_data_col = DomainList.Columns(i).DataField
            'spaltentitel und columnwith holen
            Tabspalte.Feld = raw_data_col
            Tabspalte.getspalte()
            DomainList.Columns(i).Caption = Tabspalte.spaltenname

            ' A width of 0 hides the column: it stays bound but is not shown. Any other value is
            ' used as the width.
            If Tabspalte.ColWith = 0 Then
                DomainList.Splits(0).DisplayColumns(i).Width = 0
                DomainList.Splits(0).DisplayColumns(i).Visible = False
            Else
                DomainList.Splits(0).DisplayColumns(i).Width = Tabspalte.ColWith
            End If

            If Tabspalte.locked = True Then

                DomainList.Splits(0).DisplayColumns(i).Locked = True
            End If

            If Tabspalte.AlsHacken = True Then

                DomainList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
            End If

            ' The aktiv column is always shown as a check box, even when AlsHacken is off, with
            ' True as its default value and filter text.
            If DomainList.Columns(i).DataField = "aktiv" Then

                DomainList.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                DomainList.Columns(i).ValueItems.DefaultItem = -1
                DomainList.Columns(i).DefaultValue = True
                DomainList.Columns(i).FilterText = True


            End If
            If DomainList.Columns(i).DataField = "erstellt_am" Then

                ' Now() is taken once while formatting, so this default keeps the time the grid
                ' was loaded.
                DomainList.Columns(i).DefaultValue = Now()

            End If

        Next
    End Sub

    ''' <summary>
    ''' Opens the hit list as a sibling MDI child for the partner of the current grid row, then
    ''' positions it on that row's document. The grid needs the columns partnernr, Dokumentid and
    ''' Dokumentartnr.
    ''' </summary>
    Private Sub PartnerdossierAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartnerdossierAnzeigenToolStripMenuItem.Click
        Dim appl As New frmTrefferliste
        appl.MdiParent = Me.MdiParent
        appl.Show()
        appl.txtnrpar00.Text = Me.DomainList.Columns("partnernr").Value.ToString
        appl.Partnernr = Me.DomainList.Columns("partnernr").Value.ToString
        appl.Partner_Eingegeben = True
        appl.refresh_list(0)
        appl.Refresh_All(True)
        appl.PosDok(Me.DomainList.Columns("Dokumentid").Value.ToString, Me.DomainList.Columns("Dokumentartnr").Value.ToString)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DomainList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DomainList.MouseDown
        ' Makes the row under the mouse the current row, so the context menu acts on the clicked
        ' row rather than the previously selected one.
        DomainList.Bookmark = DomainList.RowContaining(e.Y)
    End Sub
    ''' <summary>
    ''' Drives Excel through late-bound COM via CreateObject, so Excel must be installed. Writes the
    ''' headers in row 1 and each data row below them cell by cell, then saves, reopens the file and
    ''' shows Excel. On error, Excel is quit without save prompts, the message is shown and False is
    ''' returned.
    ''' </summary>
    Public Shared Function DatatableToExcel(ByVal aDataTable As DataTable, ByVal aOutputFilename As String) As Boolean
        Application.DoEvents()
        Dim myForm As New FrmFortschritt
        Dim excelApp As Object = Nothing 'Excel.Application
        Dim oBook = New Object
        Dim oSheet = New Object
        Try


            Dim oDataCol As DataColumn
            Dim oDataRow As DataRow
            Dim iCountCol As Integer
            Dim iCountRow As Integer

            myForm.Show()
            Application.DoEvents()
            myForm.ProgressBar1.Minimum = 0
            myForm.ProgressBar1.Maximum = aDataTable.Rows.Count
            excelApp = CreateObject("Excel.application") '= New Excel.Application
            oBook = excelApp.Workbooks.add

            oSheet = oBook.ActiveSheet

            iCountCol = 0

            For Each oDataCol In aDataTable.Columns
                iCountCol = iCountCol + 1
                excelApp.Cells(1, iCountCol) = oDataCol.ColumnName
            Next oDataCol

            iCountRow = 0
            For Each oDataRow In aDataTable.Rows


                ' The bar is set before the counter is incremented, so for 10 rows it runs from 0
                ' to 9 and never reaches its Maximum of 10.
                myForm.ProgressBar1.Value = iCountRow
                iCountRow = iCountRow + 1

                iCountCol = 0

                For Each oDataCol In aDataTable.Columns

                    iCountCol = iCountCol + 1

                    ' Rows are offset by one for the header: the first data row has iCountRow 1
                    ' and lands in sheet row 2.
                    excelApp.Cells(iCountRow + 1, iCountCol) = oDataRow(oDataCol.ColumnName)

                Next oDataCol
            Next oDataRow

            oSheet.Columns.AutoFit()

            oBook.SaveAs(aOutputFilename)
            excelApp.Workbooks.Open(aOutputFilename)
            excelApp.Visible = True

            oSheet = Nothing
            oBook = Nothing
            excelApp = Nothing
            myForm.Close()
            Return True
        Catch ex As Exception
            myForm.Close()
            If excelApp IsNot Nothing Then
                Try
                    excelApp.DisplayAlerts = False
                    excelApp.Quit()
                Catch
                End Try
                oSheet = Nothing
                oBook = Nothing
                excelApp = Nothing
            End If
            MsgBox(ex.Message)
        End Try
    End Function


End Class
