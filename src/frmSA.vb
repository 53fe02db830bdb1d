' Lets the user choose a business partner, load that partner's documents for a date range from the
' sp_selbstanzeigen stored procedure into a grid, and send the chosen rows to
' Globals.fMehrfachdruck in batches. On load, the form reads the batch size, the pause between
' batches and the default dates from Globals.DivFnkt. Entering or searching for a partner runs
' Update_BP, which enables only the search button. A successful search then enables printing, so
' the order is partner, search, print. The print loop fills a Collection of clsMehrfachdruck_Data
' items, sends it each time it reaches the batch size, and sends any remainder after the loop,
' while a progress form counts the batches.
Imports System.Threading
Imports System.Data.SqlClient

Public Class frmSA
    Private Partnernr As String
    Private PartnerKurzbezeichnung As String
    ''' <summary>
    ''' Batch size and delay in seconds are kept as text and used in arithmetic through implicit
    ''' conversion, so non-numeric parameter values fail at print time.
    ''' </summary>
    Private Packagegroesse As String
    Private DelayTime As String

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs sp_selbstanzeigen with the partner number and the two picker dates and returns the rows
    ''' as a DataTable. Any failure is rethrown with the procedure name in the message, and the
    ''' original exception is kept as the inner exception.
    ''' </summary>
    Private Function Generic_Select() As DataTable

        Dim cmd As New SqlCommand()
        Dim cn As New SqlConnection(Globals.sConnectionString)
        Dim prm As IDataParameter
        Dim dta As SqlClient.SqlDataAdapter

        cmd.Connection = cn
        cmd.CommandText = "sp_selbstanzeigen"
        cmd.CommandType = CommandType.StoredProcedure

        Dim y As Date
        Dim t As Date
        Dim dvon As String
        Dim dbis As String
        y = Dtvon.Value
        t = DTBis.Value

        ' The partner number text goes in as an Int parameter and the dates go in as VarChar, so
        ' the provider converts both when the command runs.
        prm = cmd.Parameters.Add(New SqlParameter("@bpnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, txtBPNr.Text))
        prm = cmd.Parameters.Add(New SqlParameter("@dvon", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, y))
        prm = cmd.Parameters.Add(New SqlParameter("@dbis", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, t))

        cmd.CommandType = CommandType.StoredProcedure
        Dim dt As New DataTable
        dta = New SqlClient.SqlDataAdapter(cmd)
        Try
            ' Fill opens the closed connection itself and closes it again afterwards.
            dta.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw (New System.Exception("Dokumenterstellung::Generic_Select::" & cmd.CommandText & "::Error occured." & ex.Message, ex))
        Finally
            cmd.Dispose()
            dta.Dispose()
        End Try

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'ELGA-568	Academy - Selbstanzeigen - neucheck asp.net Anwendung auslesen anpassen
        Try
            Dim dt As New DataTable
            dt = Generic_Select()
            ' Clearing the data source first makes the grid drop the previous result's layout
            ' before it binds the new table.
            DokList.DataSource = Nothing
            DokList.DataSource = dt
            DokList.DataMember = dt.TableName
            ' Printing is only possible after a successful search; Update_BP disables it again
            ' whenever the partner changes.
            Button2.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
            Button2.Enabled = False
        End Try

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Partnernr = txtBPNr.Text
        PartnerKurzbezeichnung = Me.Label5.Text
        Dim col As New Collection
        Dim NColl As New Collection
        Dim Selected As SelectedRowCollection
        Dim Row As System.Int32
        Selected = DokList.SelectedRows
        ' With no rows marked, every row of the first split is added to the selection, so the
        ' whole list is printed.
        If Selected.Count = 0 Then
            For Row = 0 To DokList.Splits(0).Rows.Count - 1
                Selected.Add(Row)
            Next
        End If

        If Selected.Count > 1 Then
            If MsgBox("Alle markierten Dokumente (" & LTrim(Str(Selected.Count)) & ") drucken?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim Gang As Integer
        ' Sets the progress maximum to the number of full batches plus one. For example, 25 rows
        ' with a batch size of 10 gives Fix(2.5) = 2, plus 1 = 3.
        Gang = CInt(Fix(Selected.Count / Packagegroesse)) ' Packagegrösse ist der gang ist die anzahl stellen nach dem komma irrelevant
        Gang = Gang + 1
        Dim FmDokDr As New FrmDokMDSA_Fortschritt()
        FmDokDr.MdiParent = Me.MdiParent
        FmDokDr.Show()
        FmDokDr.ProgressBar1.Value = 0
        FmDokDr.ProgressBar1.Maximum = Gang
        Dim IPackagegroesse As Integer = 0

        Try
        For Row = 0 To Selected.Count - 1
            ' A row whose values fail to build a print entry is skipped with a message and does
            ' not count toward the batch.
            Try
                ' Builds one print entry from the row's document id, owner partner number,
                ' document type, owner name and value date. The item is fixed to HOST type with an
                ' empty text argument.
                Dim c As New clsMehrfachdruck_Data(DokList.Columns.Item("dokumentid").CellValue(Selected.Item(Row)), _
                                                    DokList.Columns.Item("partnernr_inhaber").CellValue(Selected.Item(Row)), _
                                                    clsMehrfachdruck_Data.Enum_Typ.HOST, False, DokList.Columns.Item("dokumenttypnr").CellValue(Selected.Item(Row)), _
                                                    "", DokList.Columns.Item("partnername_inhaber").CellValue(Selected.Item(Row)), _
                                                    DokList.Columns.Item("valutadatum").CellValue(Selected.Item(Row)))
                col.Add(c)
                IPackagegroesse = IPackagegroesse + 1
            Catch ex As Exception
                MsgBox("Dokument " & (Row + 1).ToString & " konnte nicht gedruckt werden: " & ex.Message)
            End Try
            ' The batch is sent once the counter reaches the batch size. With a size of 10, rows 1
            ' to 10 form the first batch, and the counter then restarts at 0.
            If IPackagegroesse > Packagegroesse - 1 Then
                FmDokDr.ProgressBar1.Value = FmDokDr.ProgressBar1.Value + 1
                FmDokDr.Label5.Text = "Druckauftrag " & FmDokDr.ProgressBar1.Value.ToString & " von " & FmDokDr.ProgressBar1.Maximum.ToString
                FmDokDr.Label5.Text = FmDokDr.Label5.Text & " - " & DelayTime.ToString & " Sekunden Wartezeit"
                System.Windows.Forms.Application.DoEvents()
                FmDokDr.Refresh()
                FmDokDr.BringToFront()
                FmDokDr.Refresh()
                IPackagegroesse = 0
                ' The counter is reset before the request, so a request that throws ends the whole
                ' loop through the outer handler.
                Globals.fMehrfachdruck.DruckAnfrage(col, NColl)
                FmDokDr.Refresh()
                System.Windows.Forms.Application.DoEvents()
                col.Clear()
                System.Windows.Forms.Application.DoEvents()

                FmDokDr.Refresh()
                ' The pause runs on the UI thread, so the Refresh and DoEvents calls before it let
                ' the progress label show before the form stops responding.
                System.Threading.Thread.Sleep(DelayTime * 1000)

                col.Clear()
            End If
        Next
            ' Sends the last, partial batch. For example, with 25 rows and a size of 10, this
            ' sends the final 5.
            If col.Count > 0 Then
                Globals.fMehrfachdruck.DruckAnfrage(col, NColl)
            End If

            System.Windows.Forms.Application.DoEvents()
        Catch emp As Exception
            MsgBox(emp.Message)
        Finally
            Me.Cursor = Cursors.Default
            FmDokDr.Close()
            FmDokDr.Dispose()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frmsuch As New FrmPartnersuche()

        frmsuch.ShowDialog()

        ' A PartnerNr of 0 is treated as the search being cancelled or nothing being chosen.
        If frmsuch.PartnerNr <> 0 Then
            txtBPNr.Text = frmsuch.PartnerNr
            Update_BP()
        End If
    End Sub

    Private Sub txtBPNr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBPNr.KeyDown
        If e.KeyCode = Keys.Enter Then

            Update_BP()
        End If
    End Sub

    Private Sub txtBPNr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBPNr.Leave
        Update_BP()
    End Sub
    Private Sub Update_BP()
        Try
            ' An empty partner field leaves the label and the buttons unchanged.
            If txtBPNr.Text = "" Then

                Exit Sub
            End If
            Dim fso As New FrmPartnersuche
            fso.Partner_Suche(txtBPNr.Text, 1)
            ' An empty short name from the lookup is treated as an unknown partner. Any exception
            ' is ignored and leaves the form as it was.
            If fso.PartnerKurzbezeichnnung = "" Then
                MsgBox("Eingegebener Parter ist nicht vorhanden", MsgBoxStyle.Critical)
                Me.Label5.Text = "[Kein Partner ausgwählt]"
                Me.Button1.Enabled = False
                Me.Button2.Enabled = False
            Else

                Me.Label5.Text = fso.PartnerKurzbezeichnnung
                Me.Button1.Enabled = True
                Me.Button2.Enabled = False

            End If
        Catch

        End Try
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Parameters 33 to 36 supply the batch size, the delay and the default start and end
        ' dates.
        Packagegroesse = Globals.DivFnkt.Get_Office_2010_Param(33)
        DelayTime = Globals.DivFnkt.Get_Office_2010_Param(34)
        Dtvon.Value = Globals.DivFnkt.Get_Office_2010_Param(35)
        DTBis.Value = Globals.DivFnkt.Get_Office_2010_Param(36)


    End Sub

  
    Private Sub txtBPNr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBPNr.TextChanged

    End Sub
End Class
