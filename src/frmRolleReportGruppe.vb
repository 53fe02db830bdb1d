' Maintains the links between roles and report groups. The left grid lists roles for the current
' mandant, the right grid lists report groups, and the bottom grid shows the link rows for the
' current row of the side chosen by the focus option. Any row change in either side grid first
' offers to save pending bottom edits and then reloads the bottom grid. The connect button inserts
' new link rows, each with a freshly fetched key. Edits in the bottom grid are stamped with time
' and user and written back through the third adapter on save or close.
Imports ElneVex.EDOKA

Partial Public Class frmRolleReportGruppe
    Inherits frmRelEditor

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

    ''' <summary>
    ''' TableNameLeft and TableNameRight must already be set, because the grids are bound and titled
    ''' by them. The load handler sets them before calling this.
    ''' </summary>
    Public Sub LoadData()


        Dim cDB_Connection As DB_Connection = New DB_Connection

        SqlConnection1.ConnectionString = Globals.sConnectionString
        SqlConnection1.Open()
        ' Clearing first keeps a repeated call from adding a second @mandantnr parameter.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter1.Fill(DataSet1)

        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft

        'Gruppe Laden
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = DataSet2.Tables(0).TableName
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        UpdateGrpText(5026, 5027, 5028)

    End Sub


    ''' <summary>
    ''' RowColChange fires on column moves as well as row moves. Pending edits are offered for
    ''' saving before the bottom grid reloads, because the reload clears DataSet3.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange

        check_changes()
        Refresh_TBBottom()

    End Sub

    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        check_changes()
        Refresh_TBBottom()

    End Sub
    Public Sub Refresh_TBBottom()

        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        If FokusLeft.Checked = True Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If
        Try

            ' Clearing stops rows from the previous key from piling up. If the fill fails, the
            ' message is shown and the grid keeps its old binding.
            DataSet3.Clear()

            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As System.Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        TBBottom.DataSource = DataSet3

        TBBottom.DataMember = DataSet3.Tables(0).TableName

        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        TBBottom_Format()
    End Sub

    ''' <summary>
    ''' After any column edit, the columns whose DataField is mutiert_am or mutierer in the current
    ''' row get the time and user. This makes the row carry them when Save_Data writes it.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer
        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(i).DataField = "mutiert_am" Then
                TBBottom.Columns(i).Value = Now
            End If
            If TBBottom.Columns(i).DataField = "mutierer" Then
                TBBottom.Columns(i).Value = Globals.MitarbeiterNr
            End If
        Next


    End Sub

    ''' <summary>
    ''' Creates one link row for each row selected on the side opposite the focus, paired with the
    ''' current row on the focus side. For example, with left focus and three report groups selected
    ''' on the right, three rows are inserted for the current role.
    ''' </summary>
    Private Sub Insert_TBBottom()

        Dim obj_Rolle_Report As edokadb.clsRolle_report_gruppe = New edokadb.clsRolle_report_gruppe
        Dim obj_my_key As edokadb.clsMyKey_Tabelle = New edokadb.clsMyKey_Tabelle

        Dim anzLeft As Integer = TBLeft.SelectedRows.Count
        Dim anzRight As Integer = TBRight.SelectedRows.Count
        Dim i As Integer
        Dim anzKopieren As Integer
        Dim lNewKey As Long
        Dim selektierteZeilen As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim first_insert As Boolean

        ' The focus side may have at most one selected row; otherwise standard message 4 is shown
        ' and nothing is inserted.
        If (FokusLeft.Checked = True And anzLeft > 1) Or (FokusRight.Checked = True And anzRight > 1) Then
            Globals.MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If FokusLeft.Checked = True Then
            anzKopieren = anzRight
            selektierteZeilen = TBRight.SelectedRows
        Else
            anzKopieren = anzLeft
            selektierteZeilen = TBLeft.SelectedRows
        End If
        ' With nothing selected on the opposite side, a single row is inserted from the current
        ' rows of both grids.
        If anzKopieren = 0 Then
            anzKopieren = anzKopieren + 1
            first_insert = True
        End If

        Try
        ' One data object is reused for every pass, and all its fields are reassigned each time.
        For i = 0 To anzKopieren - 1

            obj_Rolle_Report.bAktiv = True
            obj_Rolle_Report.daErstellt_am = Now
            obj_Rolle_Report.daMutiert_am = Now
            obj_Rolle_Report.iMandantnr = Globals.MandantNr
            obj_Rolle_Report.iMutierer = Globals.MitarbeiterNr
            If FokusLeft.Checked = True Then
                obj_Rolle_Report.iRollenr = CInt(TBLeft.Columns(0).Value)
                If first_insert Then
                    obj_Rolle_Report.iReport_gruppenr = CInt(TBRight.Columns(0).Value)
                Else
                    obj_Rolle_Report.iReport_gruppenr = CInt(TBRight.Columns(0).CellValue(selektierteZeilen.Item(i)))
                End If
            Else
                If first_insert Then
                    obj_Rolle_Report.iRollenr = CInt(TBLeft.Columns(0).Value)
                Else
                    obj_Rolle_Report.iRollenr = CInt(TBLeft.Columns(0).CellValue(selektierteZeilen.Item(i)))
                End If

                obj_Rolle_Report.iReport_gruppenr = CInt(TBRight.Columns(0).Value)
            End If


            obj_my_key.cpMainConnectionProvider = Globals.conn
            ' Each row gets its own new key from the key table before its insert.
            lNewKey = obj_my_key.get_dbkey("rolle_report_gruppe")

            obj_Rolle_Report.iRolle_report_gruppe_nr = lNewKey

            obj_Rolle_Report.cpMainConnectionProvider = Globals.conn
            ' The connection is opened and closed around each insert. If Insert throws, the object
            ' is disposed and the exception leaves the method without the refresh.
            Globals.conn.OpenConnection()
            Try
                obj_Rolle_Report.Insert()
            Finally
                Globals.conn.CloseConnection(True)
            End Try
        Next
        Finally
            obj_Rolle_Report.Dispose()
        End Try

        ' Any pending bottom edits are offered before the refresh clears DataSet3.
        check_changes()
        Refresh_TBBottom()

    End Sub

    ''' <summary>
    ''' Returns False and shows message 902 if the adapter update throws. Only the closing handler
    ''' acts on the result.
    ''' </summary>
    Private Function Save_Data() As Boolean

        Save_Data = True
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try

    End Function
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button index 0 closes and index 1 saves. Any other index throws with message 901.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 'toolbarbutton Close
                Me.Close()
            Case 1 'toolbarbutton Save
                Save_Data()
            Case Else
                Throw New Exception(Globals.MyMsg.Get_Meldungstext(901))
        End Select
    End Sub

    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableNameLeft = "rolle"
        TableNameRight = "reportgruppe"
        TableNameBottom = "rolle_report_gruppe"
        LoadData()
    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub


    ''' <summary>
    ''' The form closes on No, or on Yes followed by a successful save. It stays open on Cancel or
    ''' on a failed save.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet3.HasChanges = True Then
            Dim result As MsgBoxResult
            result = Globals.MyMsg.Show_MessageYesNoCancel(2)
            If result = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If result = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If result = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Offers only Yes or No, with no cancel, and the callers go on to reload the bottom grid
    ''' either way.
    ''' </summary>
    Private Sub check_changes()
        If DataSet3.HasChanges = True Then
            Dim result As MsgBoxResult
            result = Globals.MyMsg.Show_MessageYesNo(2)
            If result = MsgBoxResult.Yes Then
                Save_Data()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Menu items 2 and 3 do the same as the toolbar's close and save buttons.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub
End Class
