' Links rows of the left grid (table "report") to rows of the right grid (table
' "reportfeldregel"), both filtered by Globals.MandantNr, and shows the matching link rows in the
' bottom grid for whichever side the focus option picks. Moving in either upper grid first
' resolves pending bottom-grid edits, then reloads the bottom grid for the current key. The
' connect button writes new link rows straight to the database through the data-access objects.
' Edits made in the bottom grid stay in DataSet3 until Save_Data pushes them through
' SqlDataAdapter3. Row changes, the toolbar, the menu and closing all pass through the same
' pending-change handling.
Partial Public Class frmReport_reportfeldregel

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region "Methoden"

    Public Sub LoadData()

        Dim objDB_Connection As New EDOKA.DB_Connection

        'Vorbereiten der DB-Verbindung
        SqlConnection1.ConnectionString = Globals.sConnectionString
        SqlConnection1.Open()

        'Links
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataMember = DataSet1.Tables(0).TableName
        TBLeft.DataSource = DataSet1

        'Rechts
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = DataSet2.Tables(0).TableName

        'Spanntentitel
        SpaltenTitel_Aktualisieren(1, Me.TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, Me.TableNameRight, DataSet2)

        'Texte in den Gruppen bennen
        UpdateGrpText(5018, 5022, 5048)
    End Sub

    ''' <summary>
    ''' Runs on every row or column change in the left grid. Pending bottom-grid edits are saved or
    ''' discarded first, and the bottom grid is reloaded only if none remain, so a failed save keeps
    ''' the unsaved rows on screen instead of replacing them.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        SuspendLayout()
        'Änderungen überprüfen
        check_changes()
        'Unteres grid aktualisieren
        If Not DataSet3.HasChanges Then
            Refresh_TBBottom()
        End If
        ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Same sequence as the left-grid handler, triggered from the right grid.
    ''' </summary>
    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        SuspendLayout()
        'Änderungen überprüfen
        check_changes()
        'Unteres grid aktualisieren
        If Not DataSet3.HasChanges Then
            Refresh_TBBottom()
        End If
        ResumeLayout(True)
    End Sub

    Public Sub Refresh_TBBottom()
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        'Damit der Tabellenname generiert werden kann
        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If

        Try
            ' Clearing first keeps rows of the previous key from staying beside the new ones. A
            ' failing fill is swallowed, leaving the grid empty rather than raising an error.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            'Fehler wird hier ignoriert.
            'Enthalten die Felderregeln keine einträge auf der Basis des aktiven Feldes, soll ohen Fehlermeldung gefüllt werden
        End Try

        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = DataSet3.Tables(0).TableName

        'Spaltentitel
        SpaltenTitel_Aktualisieren(3, Me.TableNameBottom, DataSet3)
        TBBottom_Format()
    End Sub

    ''' <summary>
    ''' Scans all columns of the edited bottom-grid row and stamps mutiert_am with the current time
    ''' and mutierer with Globals.MitarbeiterNr, so every edit also records who changed the row and
    ''' when.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim intZaehler As Integer

        For intZaehler = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns.Item(intZaehler).DataField = "mutiert_am" Then
                TBBottom.Columns.Item(intZaehler).Value = Now
            End If
            If TBBottom.Columns.Item(intZaehler).DataField = "mutierer" Then
                TBBottom.Columns.Item(intZaehler).Value = Globals.MitarbeiterNr
            End If
        Next
    End Sub

    Private Sub TBBottom_AfterColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles TBBottom.BeforeColUpdate

    End Sub

    Private Sub TBBottom_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit

    End Sub

    ''' <summary>
    ''' Leaving a bottom-grid row saves pending edits without asking, unlike check_changes, which
    ''' prompts first.
    ''' </summary>
    Private Sub TBBottom_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.CancelEventArgs) Handles TBBottom.BeforeRowColChange
        'Sichern der Änderungen im Formular
        If DataSet3.HasChanges Then
            Save_Data()
        End If
    End Sub


    ''' <summary>
    ''' Creates one link row for each selected row of the grid that is not focused, all tied to the
    ''' current row of the focused grid. If the focused grid has more than one selected row, message
    ''' 4 is shown and nothing is inserted.
    ''' </summary>
    Private Sub Insert_TBBottom()
        'DAO
        Dim obj_reportfeldregel As New edokadb.clsReport_reportfeldregel
        Dim obj_table_key As New edokadb.clsMyKey_Tabelle
        Dim lng_new_key As Long

        Dim intRowsTBLeft As Integer
        Dim intRowsTBRight As Integer
        Dim intSel As Integer
        Dim intAnzahlRowsLoop As Integer
        Dim intZaehler As Integer

        Dim rows As C1.Win.C1TrueDBGrid.SelectedRowCollection

        Dim blnOnlyEmptyRowOnGrid As Boolean


        blnOnlyEmptyRowOnGrid = False

        'Prüfen ob genau 1 Datensatz ausgewählt ist
        intRowsTBLeft = TBLeft.SelectedRows.Count
        intRowsTBRight = TBRight.SelectedRows.Count

        If (FokusLeft.Checked And intRowsTBLeft > 1) Or _
            (FokusRight.Checked And intRowsTBRight > 1) _
                Then
            Globals.MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If FokusLeft.Checked Then
            intAnzahlRowsLoop = intRowsTBRight
            rows = TBRight.SelectedRows
        Else
            intAnzahlRowsLoop = intRowsTBLeft
            rows = TBLeft.SelectedRows
        End If

        ' With no selection in the other grid, its current row is used once instead. Example:
        ' FokusLeft with three right rows selected inserts three rows sharing the left row's key;
        ' with none selected it inserts one row for the right grid's current row.
        If intAnzahlRowsLoop = 0 Then
            blnOnlyEmptyRowOnGrid = True
            intAnzahlRowsLoop = intAnzahlRowsLoop + 1
        End If

        ' The same data-access object is reused on each pass, but every field is reassigned, so no
        ' value carries over between inserts.
        For intZaehler = 0 To intAnzahlRowsLoop - 1

            obj_reportfeldregel.bAktiv = True
            obj_reportfeldregel.daErstellt_am = Now
            obj_reportfeldregel.daMutiert_am = Now
            obj_reportfeldregel.iMandantnr = Globals.MandantNr
            obj_reportfeldregel.iMutierer = Globals.MitarbeiterNr
            obj_reportfeldregel.bEingabe_zwingend = False 'Immer false beim erstellen der Beziehung
            If FokusLeft.Checked Then
                'links ist fix, rechts die Summe der selektierten Felder
                obj_reportfeldregel.iReportNr = CInt(TBLeft.Columns(0).Value)
                If blnOnlyEmptyRowOnGrid Then
                    obj_reportfeldregel.iReportFeldRegelNr = CInt(TBRight.Columns(0).Value)
                Else
                    obj_reportfeldregel.iReportFeldRegelNr = CInt(TBRight.Columns(0).CellValue(rows(intZaehler)))
                End If
            Else
                'rechts ist fix, links die Summe der selektierten Felder. 
                'Wenn in grid keine row vorhanden, ist 
                If blnOnlyEmptyRowOnGrid Then
                    obj_reportfeldregel.iReportNr = CInt(TBLeft.Columns(0).Value)
                Else
                    obj_reportfeldregel.iReportNr = CInt(TBLeft.Columns(0).CellValue(rows(intZaehler)))
                End If
                obj_reportfeldregel.iReportFeldRegelNr = CInt(TBRight.Columns(0).Value)
            End If
            'Beide Grids haben nur eine Row bei diesem Fall
            obj_reportfeldregel.iReihenfolge = 1
            'Ermitteln des neuen Datensatzkeys
            obj_table_key.cpMainConnectionProvider = Globals.conn
            ' Each inserted row draws its own key from get_dbkey for the report_reportfeldregel
            ' table.
            lng_new_key = obj_table_key.get_dbkey("report_reportfeldregel")
            obj_reportfeldregel.iReportReportfeldregelNr = lng_new_key
            'Speichern in DB
            obj_reportfeldregel.cpMainConnectionProvider = Globals.conn
            ' The connection is opened and closed around each single insert. On failure it is
            ' closed and the object disposed before the exception reaches the caller, so rows
            ' inserted in earlier passes stay in the database.
            Globals.conn.OpenConnection()
            Try
                obj_reportfeldregel.Insert()
            Catch
                Globals.conn.CloseConnection(True)
                obj_reportfeldregel.Dispose()
                Throw
            End Try
            Globals.conn.CloseConnection(True)

        Next

        obj_reportfeldregel.Dispose()

        'Grid-Refresch
        check_changes()
        ' The new rows appear only once pending bottom-grid edits have been saved or discarded.
        If Not DataSet3.HasChanges Then
            Refresh_TBBottom()
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless SqlDataAdapter3.Update throws; in that case message 902 is shown and
    ''' False is returned, which lets frmClose keep the form open. After a successful update the
    ''' changes are accepted, so HasChanges becomes false.
    ''' </summary>
    Private Function Save_Data() As Boolean

        Save_Data = True

        'Änderungen in DB sichern
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try


    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by position: index 0 closes, index 1 saves, and any other index
        ' throws with message 901.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
            Case Else
                Throw New Exception(MyMsg.Get_Meldungstext(901))
        End Select

    End Sub

    Private Sub frmReport_reportfeldregel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' These names must be set before LoadData, because LoadData and Refresh_TBBottom pass them
        ' to SpaltenTitel_Aktualisieren for the column titles.
        Me.TableNameLeft = "report"
        Me.TableNameRight = "reportfeldregel"
        Me.TableNameBottom = "report_reportfeldregel"

        LoadData()

    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()

    End Sub

    ''' <summary>
    ''' Asks only when DataSet3 has changes. No lets the form close with the edits unsaved, Yes
    ''' closes only if Save_Data succeeds, and Cancel keeps the form open.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Sichern der Änderungen im Formular

        Dim blnResult As MsgBoxResult

        If DataSet3.HasChanges Then
            blnResult = MyMsg.Show_MessageYesNoCancel(2)
            If blnResult = MsgBoxResult.No Then
                e.Cancel = False
            End If

            If blnResult = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If

            End If
            If blnResult = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Asks whether to save pending bottom-grid edits. Answering No rolls them back with
    ''' RejectChanges, so afterwards HasChanges is false unless the save failed.
    ''' </summary>
    Private Sub check_changes()

        Dim lRes As MsgBoxResult

        If DataSet3.HasChanges Then
            lRes = MyMsg.Show_MessageYesNo(2)

            If lRes = MsgBoxResult.Yes Then
                Save_Data()
            Else
                DataSet3.RejectChanges()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Menu counterparts of toolbar buttons 0 and 1.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub
#End Region

End Class
