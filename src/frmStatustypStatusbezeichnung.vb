' Links status types (left grid) with status designations (right grid) and edits the resulting
' status records in a bottom grid. On load, the table names are set and LoadData fills the left
' and right grids for the current MandantNr. Moving the current cell in either side grid first
' offers to save pending bottom edits, then reloads the bottom grid for the current row of
' whichever side the focus radio button selects. The connect button inserts new status records and
' reloads. Bottom edits are written back through SqlDataAdapter3 from the toolbar, the menu, a row
' change or closing.
Option Explicit On

Partial Class frmStatustypStatusbezeichnung

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Sub LoadData()... "


    Public Sub LoadData()
        Dim c As New EDOKA.DB_Connection
        Me.SqlConnection1.ConnectionString = sConnectionString

        SqlConnection1.Open()

        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft

        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        Call SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        Call SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        Call UpdateGrpText(5011, 5012, 5013)


    End Sub

#End Region

#Region " SubTBLeftClick, TBRightClick "
    ''' <summary>
    ''' RowColChange fires on column moves as well as row moves, so any of these reloads the bottom
    ''' grid. check_changes must run first, because Refresh_TBBottom clears DataSet3 and would drop
    ''' unsaved edits.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        check_changes()
        Refresh_TBBottom()
    End Sub

    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        check_changes()
        Refresh_TBBottom()
    End Sub
#End Region

    Public Sub Refresh_TBBottom()
        SqlDataAdapter3.SelectCommand.Parameters.Clear()

        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If


        Try
            ' Cleared before Fill so that rows from the previous selection do not pile up. If Fill
            ' fails, only the message is shown, and the grid is still bound and formatted with
            ' whatever DataSet3 holds.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom

        ' MyTBBottom_Format runs after TBBottom_Format, so its column settings are applied last.
        Call SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        TBBottom_Format()
        Call MyTBBottom_Format()
    End Sub

    ''' <summary>
    ''' Columns are found by DataField rather than by position, so the layout may change order. Each
    ''' of the six listed boolean fields is shown as a checkbox. New rows default to True for aktiv
    ''' and zwingend, and aktiv is explicitly unlocked in split 0.
    ''' </summary>
    Sub MyTBBottom_Format()

        Dim i As Integer

        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns.Item(i).DataField = "aktiv" Then
                TBBottom.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                TBBottom.Columns(i).DefaultValue = True
                TBBottom.Splits.Item(0).DisplayColumns.Item(i).Locked = False
            End If

            If TBBottom.Columns.Item(i).DataField = "zwingend" Then
                TBBottom.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                TBBottom.Columns(i).ValueItems.DefaultItem = -1
                TBBottom.Columns(i).DefaultValue = True
            End If

            If TBBottom.Columns.Item(i).DataField = "folgestatus_durch_anderen_verantwortlichen" Then
                TBBottom.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                TBBottom.Columns(i).ValueItems.DefaultItem = -1
            End If

            If TBBottom.Columns.Item(i).DataField = "dokumentbearbeitung_moeglich" Then
                TBBottom.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                TBBottom.Columns(i).ValueItems.DefaultItem = -1
            End If

            If TBBottom.Columns.Item(i).DataField = "dokument_ausgangsarchivieren" Then
                TBBottom.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                TBBottom.Columns(i).ValueItems.DefaultItem = -1
            End If

            If TBBottom.Columns.Item(i).DataField = "dokument_bearbeitung_abgeschlossen" Then
                TBBottom.Columns(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
                TBBottom.Columns(i).ValueItems.DefaultItem = -1
            End If

        Next

    End Sub


#Region " Sub TBBottom_Update(...)... "
    ''' <summary>
    ''' After any cell edit, the current row's mutiert_am and mutierer columns are stamped with the
    ''' current time and MitarbeiterNr. The loop searches every column because their positions are
    ''' not fixed.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer

        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns.Item(i).DataField = "mutiert_am" Then
                TBBottom.Columns.Item(i).Value = Now()
            End If
            If TBBottom.Columns.Item(i).DataField = "mutierer" Then
                TBBottom.Columns.Item(i).Value = MitarbeiterNr
            End If
        Next


    End Sub
#End Region


#Region "Sub_Insert_TBBottom"
    ''' <summary>
    ''' The focused grid supplies one fixed key from its current row. The other grid supplies one
    ''' key per selected row, or its current row if nothing is selected there.
    ''' </summary>
    Private Sub Insert_TBBottom()
        'Neuste Änderung: Immer einfügen (nicht ersetzen)

        Dim LeftIsSelected As Integer, RightIsSelected As Integer

        Dim cStatus As New edokadb.clsStatus
        Dim cStatusNr As New edokadb.clsMyKey_Tabelle
        Dim oZeilen As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim iNumberOfRows As Integer, i As Integer, EmptyEntryNeeded As Boolean


        LeftIsSelected = TBLeft.SelectedRows.Count
        RightIsSelected = TBRight.SelectedRows.Count


        ' And binds tighter than Or, so this rejects more than one selected row on the focused
        ' side only.
        If FokusLeft.Checked And LeftIsSelected > 1 Or FokusRight.Checked And RightIsSelected > 1 Then
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If FokusLeft.Checked Then
            iNumberOfRows = RightIsSelected
            oZeilen = TBRight.SelectedRows
        Else 'FokusRight.Checked
            'Datensatz für jede Zeile im dReadWrite erstellen wird erstellt, wenn fokus links
            'Neue Zeile, wenn aber links mehre Zeilen markiert sind aber nur rechts eine Zeile.
            iNumberOfRows = LeftIsSelected
            oZeilen = TBLeft.SelectedRows
        End If

        ' With nothing selected on the other side, one record is still created. EmptyEntryNeeded
        ' then makes the loop take the other grid's current row instead of a selected row.
        If iNumberOfRows = 0 Then
            iNumberOfRows += 1
            EmptyEntryNeeded = True
        End If

        ' Example: left focus, left current id 3, right rows 5 and 8 selected gives records (3,5)
        ' and (3,8). With no right selection it gives a single record, (3, right current id).
        For i = 0 To iNumberOfRows - 1  'alle selektierten Zeilen
            cStatus.bAktiv = True
            cStatus.daErstellt_am = Now()
            cStatus.daMutiert_am = Now()
            cStatus.iMandantnr = MandantNr
            cStatus.iMutierer = MitarbeiterNr

            'TBLeft.Columns.Item(0).Value enspricht immer der Status/Typ/Bez ID
            'TBLeft.Columns.Item(0).CellValue(oZeilen.Item(i)) enspricht immer der Status/Typ/Bez ID von der jeweiligen Zeile

            'TBRight.Columns.Item(0).Value enspricht immer der Status/Typ/Bez ID
            'TBRight.Columns.Item(0).CellValue(oZeilen.Item(i)) enspricht immer der Status/Typ/Bez ID von der jeweiligen Zeile

            If FokusLeft.Checked Then
                cStatus.iStatustypnr = CInt(TBLeft.Columns.Item(0).Value)
                If EmptyEntryNeeded Then
                    cStatus.iStatus_bezeichnungnr = CInt(TBRight.Columns.Item(0).Value)
                Else
                    cStatus.iStatus_bezeichnungnr = CInt(TBRight.Columns.Item(0).CellValue(oZeilen.Item(i)))
                End If
            Else        'Fokus Right
                If EmptyEntryNeeded Then
                    cStatus.iStatustypnr = CInt(TBLeft.Columns.Item(0).Value)
                Else
                    cStatus.iStatustypnr = CInt(TBLeft.Columns.Item(0).CellValue(oZeilen.Item(i)))
                End If
                cStatus.iStatus_bezeichnungnr = CInt(TBRight.Columns.Item(0).Value)
            End If

            ' The same cStatus object is reused for every record, so every field is reassigned on
            ' each pass.
            cStatus.bDokument_ausgangsarchivieren = False
            cStatus.bDokument_bearbeitung_abgeschlossen = False
            cStatus.bDokumentbearbeitung_moeglich = False
            cStatus.bFolgestatus_durch_anderen_verantwortlichen = False

            cStatus.iErledigung_ab = -1
            cStatus.iReihenfolge = 0

            cStatus.iFolgestatus_durch_andere_rolle = 0

            cStatusNr.cpMainConnectionProvider = conn
            Dim dbkey As Int64
            ' A new key is fetched for each record from the key table named "status". CInt throws
            ' if the value exceeds the Integer range.
            dbkey = cStatusNr.get_dbkey("status")
            cStatus.iStatusnr = CInt(dbkey)

            cStatus.cpMainConnectionProvider = conn
            ' The connection is opened and closed around each insert. On failure the object is
            ' disposed and the exception rethrown, so the remaining rows and the refresh are
            ' skipped.
            conn.OpenConnection()
            Try
                cStatus.Insert()
            Catch
                cStatus.Dispose()
                Throw
            Finally
                conn.CloseConnection(True)
            End Try
        Next

        cStatus.Dispose()
        ' Pending bottom edits are offered for saving before the refresh clears DataSet3.
        check_changes()
        Refresh_TBBottom()

        'Insert_TBBottom
    End Sub
#End Region

    ''' <summary>
    ''' Returns True unless the adapter update throws. On failure, message 902 is shown, False is
    ''' returned, and DataSet3 keeps its changes. frmClose uses this result to decide whether to
    ''' cancel closing.
    ''' </summary>
    Private Function Save_Data() As Boolean
        Save_Data = True
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch ex2 As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
            Exit Function
        End Try
    End Function


    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are identified by index: 0 closes the form and 1 saves. Any other index throws.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 'close
                Me.Close()
            Case 1
                Save_Data()
            Case Else
                Throw New Exception(MyMsg.Get_Meldungstext(901))
        End Select

    End Sub


    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        ' These names must be set before LoadData, which uses them as DataMember for binding and
        ' headings.
        TableNameLeft = "statustyp"
        TableNameRight = "status_bezeichnung"
        TableNameBottom = "status"

        LoadData()

        Cursor.Current = Cursors.Default
    End Sub


    Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub

#Region " SubFrmClose... frmClose, check_Changes "
    ''' <summary>
    ''' The prompt appears only when DataSet3 has changes. No closes without saving, Yes closes only
    ''' if the save succeeds, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim iResp As MsgBoxResult

        If DataSet3.HasChanges Then
            iResp = MyMsg.Show_MessageYesNoCancel(2)
            If iResp = MsgBoxResult.No Then e.Cancel = False
            If iResp = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If iResp = MsgBoxResult.Cancel Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Only Yes/No is offered here. With No, the changes stay in DataSet3 until the refresh that
    ''' follows clears them.
    ''' </summary>
    Private Sub check_changes()
        Dim iResp As MsgBoxResult
        If DataSet3.HasChanges Then
            iResp = MyMsg.Show_MessageYesNo(2)
            If iResp = MsgBoxResult.Yes Then Save_Data()
        End If
    End Sub
#End Region

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Goes through the Closing event, so unsaved bottom edits are still prompted for.
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Call Save_Data()
    End Sub


End Class
