''' <summary>
''' Lets the user delete or lift several documents at once. The caller must assign the source grid
''' to dlist and its selected rows to ColRows before the form loads, because Load reads both. Load
''' copies each selected row into the in-memory table dt, asks check_dok which action the current
''' user may take on it, and binds dt to DokList, whose FetchRowStyle colours each row to match the
''' legend labels. check_dok and set_abgeschlossen_menu build that verdict together through the
''' shared field returnstring. OK requires a reason and then, row by row, either records a note and
''' sets the lifted status, or deletes the document through deletedok.
''' </summary>
Public Class frmMultiDelete

    ''' <summary>
    ''' Holds one row per selected document. Column 0 holds the verdict (Löschen, Löschung,
    ''' Aufhebung, empty or Fehler) that both the row colour and btnOK_Click act on; the other
    ''' columns are copied from the source grid.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Scratch result shared by check_dok and set_abgeschlossen_menu; check_dok resets it for each
    ''' document, so it only means something during one check.
    ''' </summary>
    Dim returnstring As String = ""
    Dim m_dlist As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Dim m_colrows As C1.Win.C1TrueDBGrid.SelectedRowCollection

    Public Property dlist() As C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Get
            Return m_dlist
        End Get
        Set(ByVal Value As C1.Win.C1TrueDBGrid.C1TrueDBGrid)
            m_dlist = Value
        End Set
    End Property
    Public Property ColRows() As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Get
            Return m_colrows
        End Get
        Set(ByVal Value As C1.Win.C1TrueDBGrid.SelectedRowCollection)
            m_colrows = Value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Whitespace-only input counts as empty. The reason is stored with every lift and delete,
        ' so nothing runs without one.
        If Trim(Me.txtGrund.Text) = "" Then
            MsgBox("Bitte Lösch-/Aufhebungsgrund eingeben.")
            Exit Sub
        End If
        ' Rows whose verdict is empty or Fehler match no branch and are skipped. An exception from
        ' deletedok leaves this loop with the form still open, and documents handled before it
        ' stay handled.
        For Each row As System.Data.DataRow In dt.Rows
            If row(0) = "Aufhebung" Then
                ' For a lift the reason is kept as a note, because set_aufgehoben takes no reason.
                Call Globals.DivFnkt.Insert_Notiz(row("dokumentid"), Me.txtGrund.Text)

                Dim myStatushandling As New Statushandling
                myStatushandling.set_aufgehoben(row("dokumentid"))
                myStatushandling.Dispose()
            End If
            ' Löschung (closed document) and Löschen (open document) both end in the same
            ' stored-procedure delete.
            If row(0) = "Löschung" Then
                deletedok(row("dokumentid"))
            End If
            If row(0) = "Löschen" Then
                deletedok(row("dokumentid"))
            End If
        Next
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmMultiDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' Starts from an empty schema so the positional indexes used below (0 = Funktion through 7
        ' = AktivesDokument) line up.
        dt.Rows.Clear()
        dt.Columns.Clear()

        Me.cbboxGrund.Items.Clear()
        Dim dtGrund As DataTable = Me.Get_Grund()
        For Each row As DataRow In dtGrund.Rows
            Me.cbboxGrund.Items.Add(row("grund").ToString)
        Next
        ' Selecting the first reason fires cbboxGrund_SelectedIndexChanged, which copies it into
        ' txtGrund; the next line clears it again, so the user must still choose or type a reason.
        ' This throws if sp_get_grund returned no rows.
        Me.cbboxGrund.SelectedIndex = 0
        Me.txtGrund.Text = ""

        dt.TableName = "DoksToDelete"
        dt.Columns.Add("Funktion")
        dt.Columns.Add("Dokumentid")
        dt.Columns.Add("Dokumenttypnr")
        dt.Columns.Add("Partnernr")
        dt.Columns.Add("Vertraulich")
        dt.Columns.Add("Bezeichnung")
        dt.Columns.Add("verantwortlich")
        dt.Columns.Add("AktivesDokument")
        ' Values are read from the caller's grid by column name, so dlist must have these seven
        ' columns. Column 0 is filled last, from check_dok.
        For i As Integer = 0 To ColRows.Count - 1
            Dim row As DataRow
            row = dt.NewRow()
            row(1) = dlist.Columns("dokumentid").CellValue(ColRows.Item(i))
            row(2) = dlist.Columns("dokumenttypnr").CellValue(ColRows.Item(i))
            row(3) = dlist.Columns("partnernr").CellValue(ColRows.Item(i))
            row(4) = dlist.Columns("vertraulich").CellValue(ColRows.Item(i))
            row(5) = dlist.Columns("bezeichnung").CellValue(ColRows.Item(i))
            row(6) = dlist.Columns("verantwortlich").CellValue(ColRows.Item(i))
            row(7) = dlist.Columns("aktivesdokument").CellValue(ColRows.Item(i))
            row(0) = check_dok(dlist.Columns("dokumenttypnr").CellValue(ColRows.Item(i)), dlist.Columns("partnernr").CellValue(ColRows.Item(i)), _
                dlist.Columns("dokumentid").CellValue(ColRows.Item(i)), dlist.Columns("vertraulich").CellValue(ColRows.Item(i)), _
                dlist.Columns("verantwortlich").CellValue(ColRows.Item(i)), dlist.Columns("aktivesdokument").CellValue(ColRows.Item(i)))
            dt.Rows.Add(row)
        Next

        ' DokList_FetchRowStyle is only raised while this is on.
        Me.DokList.FetchRowStyles = True
        Me.DokList.DataSource = dt
        Me.DokList.DataMember = dt.TableName

        ' Only Dokumentid, Partnernr and Bezeichnung (columns 1, 3, 5) stay visible; the verdict
        ' shows only as the row colour.
        Me.DokList.Splits(0).DisplayColumns(0).Width = 0
        Me.DokList.Splits(0).DisplayColumns(1).AutoSize()
        Me.DokList.Splits(0).DisplayColumns(2).Width = 0
        Me.DokList.Splits(0).DisplayColumns(3).AutoSize()
        Me.DokList.Splits(0).DisplayColumns(4).Width = 0
        Me.DokList.Splits(0).DisplayColumns(5).AutoSize()
        Me.DokList.Splits(0).DisplayColumns(6).Width = 0
        Me.DokList.Splits(0).DisplayColumns(7).Width = 0

        ' The four legend swatches use the same colours that DokList_FetchRowStyle assigns.
        Me.Label1.BackColor = Color.LightGray
        Me.Label5.Text = "Nicht abgeschlossenes Dokument löschen"

        Me.Label2.BackColor = Color.LightGreen
        Me.Label6.Text = "Abgeschlossenes Dokument löschen"

        Me.Label3.BackColor = Color.LightSeaGreen
        Me.Label7.Text = "Abgeschlossenes Dokument aufheben"

        Me.Label4.BackColor = Color.LightPink
        Me.Label8.Text = "Fehlende Berechtigungen um das Dokument zu löschen/aufheben"

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Decides the action for one document. Example: an open document (abschlussstatus 0) with
    ''' loeschen = 1 whose responsible employee is the current user gives Löschen, and gives an
    ''' empty string if someone else is responsible. Any failure, including an empty permission
    ''' table, gives Fehler.
    ''' </summary>
    Private Function check_dok(ByVal dokumenttypnr As String, ByVal partnernr As String, ByVal dokumentid As String, ByVal vertraulich As Integer, _
        ByVal verantwortlich As Integer, ByVal aktivesdokument As Integer) As String
        Dim dtb As New DataTable
        Dim dtctm As New DataTable
        Try
            dtb = Globals.DivFnkt.Berechtigte_Mitarbeiter(CInt(dokumenttypnr), Globals.MitarbeiterNr, CInt(partnernr), dokumentid, 0, 0, 0, vertraulich, "")

            returnstring = ""
            ' "Löschen" needs the delete right and needs the current user to be the responsible
            ' employee. For a closed document the later closed-status check replaces this value,
            ' except for a sysadmin.
            If dtb.Rows(0).Item("loeschen") = 1 Then
                If verantwortlich = Globals.MitarbeiterNr Then
                    returnstring = "Löschen"
                End If
            End If
            dtctm = get_contextmenu_ber(dokumentid)
            If dtctm.Rows(0)("abschlussstatus") <> 0 Then
                ' As in the hit list's menu, only a sysadmin keeps the general delete right on a
                ' closed document.
                If dtctm.Rows(0)("issysadmin") = 0 Then returnstring = ""
                ' The return value is ignored; the result arrives through returnstring.
                Call set_abgeschlossen_menu(CBool(vertraulich), dtctm, aktivesdokument)
            End If

            Return returnstring

        Catch ex As Exception
            Return "Fehler"
        End Try
    End Function

    ''' <summary>
    ''' Writes its verdict into returnstring instead of returning it. Löschung is checked after
    ''' Aufhebung, so when both are allowed Löschung wins. When neither applies, returnstring keeps
    ''' whatever check_dok left there.
    ''' </summary>
    Private Function set_abgeschlossen_menu(ByVal bDokIstVertraulich As Boolean, ByVal dtCTM As DataTable, ByVal aktivesdokument As Integer) As String

        Try
            If dtCTM.Rows(0)("aufhebung") <> 0 Then
                If Not bDokIstVertraulich Then
                    returnstring = "Aufhebung"
                End If
            End If
            If dtCTM.Rows(0)("loeschung") <> 0 Then
                ' Only -1 qualifies; any other value leaves the verdict unchanged.
                If aktivesdokument = -1 Then
                    returnstring = "Löschung"
                End If
            End If
        Catch ex As Exception
            Return ""
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Loads the reason list for the combo box. On error it resets the cursor before rethrowing,
    ''' because Load set WaitCursor and its own reset would be skipped.
    ''' </summary>
    Private Function Get_Grund() As DataTable
        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "dbo.sp_get_grund"
        cmd.CommandType = CommandType.StoredProcedure

        Dim dtaResult As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Try
            cmd.Connection = conn.scoDBConnection
            cmd.Parameters.Add(New SqlClient.SqlParameter("@grundtyp", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, _
                "", DataRowVersion.Proposed, 99))
            da.Fill(dtaResult)

            Return dtaResult
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Throw
        Finally
            cmd.Dispose()
            da.Dispose()
            dtaResult.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the per-user flags for one document that check_dok reads (abschlussstatus,
    ''' issysadmin, aufhebung, loeschung). Errors are swallowed and the function then returns
    ''' Nothing, which makes check_dok's row access throw and yield Fehler.
    ''' </summary>
    Private Function get_contextmenu_ber(ByVal dokumentid As String) As DataTable

        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "dbo.sp_contextmenu"
        cmd.CommandType = CommandType.StoredProcedure

        Dim dtaResult As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Try
            cmd.Connection = conn.scoDBConnection
            cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, _
               "", DataRowVersion.Proposed, MitarbeiterNr))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, _
               "", DataRowVersion.Proposed, dokumentid))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@fanummer3", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, _
               "", DataRowVersion.Proposed, ""))
            da.Fill(dtaResult)

            Return dtaResult
        Catch ex As Exception
        Finally
            cmd.Dispose()
            da.Dispose()
            dtaResult.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Deletes one document with the reason from txtGrund, then records a cold-update status of Alt
    ''' for it. The connection is opened here and closed in Finally even on failure. Errors are
    ''' rethrown wrapped with the procedure name.
    ''' </summary>
    Private Sub deletedok(ByVal DOkumentid As String)
        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandText = "dbo.SP_Dokument_delete"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        conn.OpenConnection()
        Try
            Dim Grund As String = Me.txtGrund.Text
            cmd.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DOkumentid))
            cmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiter", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            cmd.Parameters.Add("@loeschgrund", Grund)
            cmd.ExecuteNonQuery()

            ' Runs only after the delete has succeeded; if this part fails, the document is
            ' already gone but the exception still propagates.
            Dim dtWf As DataTable
            Dim myStatushandling As New Statushandling()
            dtWf = myStatushandling.get_coldindex_and_statusnr(DOkumentid, False, False)
            Call Archivfnkt.insert_coldupdate_status(dtWf, DOkumentid, "Alt")
            myStatushandling.Dispose()
        Catch ex As Exception
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            conn.CloseConnection(True)
        End Try

    End Sub

    Private Sub DokList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs) Handles DokList.FetchRowStyle
        Try
            ' Empty or Fehler means no permitted action and gets the missing-permission colour.
            If Me.DokList.Columns(0).CellValue(e.Row).ToString = "Fehler" Or Me.DokList.Columns(0).CellValue(e.Row).ToString = "" Then
                e.CellStyle.BackColor = Color.LightPink
            End If
            If Me.DokList.Columns(0).CellValue(e.Row).ToString = "Löschen" Then
                e.CellStyle.BackColor = Color.LightGray
            End If
            If Me.DokList.Columns(0).CellValue(e.Row).ToString = "Löschung" Then
                e.CellStyle.BackColor = Color.LightGreen
            End If
            If Me.DokList.Columns(0).CellValue(e.Row).ToString = "Aufhebung" Then
                e.CellStyle.BackColor = Color.LightSeaGreen
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbboxGrund_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbboxGrund.SelectedIndexChanged
        ' Copies the chosen reason into txtGrund, which is what btnOK_Click checks and deletedok
        ' stores; any text typed there before is replaced.
        Me.txtGrund.Text = Me.cbboxGrund.Text
    End Sub
End Class
