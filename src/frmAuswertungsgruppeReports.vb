Public Class frmAuswertungsgruppeReports
    Inherits EDOKA.frmRelEditor

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmAuswertungsgruppeReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            ' These must be set before LoadData, which uses them as grid DataMembers.
            Me.TableNameLeft = "reportgruppe"
            Me.TableNameRight = "report"
            Me.TableNameBottom = "report_reportgruppe"
            LoadData()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub


#Region " Close / open / Back / Save Data "

    '
    'end of application
    '
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Pending edits exist only in DataSet3. Yes saves them and cancels the close if the save
        ' fails, so the edits stay on screen. No closes and discards them. Cancel keeps the form
        ' open.
        If DataSet3.HasChanges = True Then
            Dim retval As MsgBoxResult = Globals.MyMsg.Show_MessageYesNoCancel(2)
            If retval = MsgBoxResult.No Then
                e.Cancel = False

            End If
            If retval = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False

                Else
                    e.Cancel = True
                End If

            End If
            If retval = MsgBoxResult.Cancel Then
                e.Cancel = True

            End If

        End If
    End Sub

    '
    'Check for changes
    '
    Private Sub check_changes()
        ' Offers only Yes/No. If the save fails, the question is asked again, so edits are only
        ' dropped when the user answers No before the caller's reload.
        If DataSet3.HasChanges = True Then
            Do While Globals.MyMsg.Show_MessageYesNo(2) = MsgBoxResult.Yes
                If Save_Data() Then Exit Do
            Loop
        End If

    End Sub

    '
    'MenuItem close clicked
    '
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    '
    'MenuItem save daten clicked
    '
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub


#End Region

#Region " Data Functions "

    '
    ' Load Data 
    '
    Public Sub LoadData()
        Dim dbConn As New EDOKA.DB_Connection

        SqlConnection1.ConnectionString = Globals.sConnectionString

        SqlConnection1.Open()

        ' The designer's parameters are replaced, so only @mandantnr is sent and both grids show
        ' the current mandant's rows only.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft

        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)

        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        UpdateGrpText(5017, 5018, 5019)
    End Sub



    '
    ' handle Fokus 
    '
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        ' Must run before Refresh_TBBottom, because the refresh clears DataSet3 and would drop
        ' unsaved edits to the assignments.
        check_changes()
        Refresh_TBBottom()
    End Sub

    '
    ' handle Fokus 
    '
    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        check_changes()
        Refresh_TBBottom()
    End Sub


    '
    ' load the assignments of the focused row
    '

    Public Sub Refresh_TBBottom()

        ' load of bottom grid
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        ' select and load from table thru linkingtbl
        If FokusLeft.Checked Then
            ' @Fokus 1 sends the left grid's column 0 as the key. @Fokus 2 sends the right grid's
            ' column 0.
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If
        Try

            ' Cleared first so the assignments of the previously focused entry are not kept
            ' alongside the new ones.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)

        Catch ex As Exception

        End Try


        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom

        ' Spaltenüberschriften aus Table Columns aufdatieren
        Me.SpaltenTitel_Aktualisieren(ReportgruppeSpaltenTitel.iReport_reportgruppe, TableNameBottom, Me.DataSet3)

        ' some grid properties
        TBBottom_Format()
    End Sub


    ''' <summary>
    ''' After each cell edit, the current row is stamped with the time and the employee number, so
    ''' the update procedure receives them.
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


    '
    ' insert the assignments between the focused row and the rows selected in the other grid
    '
    Private Sub Insert_TBBottom()

        Dim i, n, s As Integer
        Dim e As edokaDB.clsReport_reportgruppe
        Dim k As edokadb.clsMyKey_Tabelle

        ' selected rows of the other grid
        Dim selCollBottom As C1.Win.C1TrueDBGrid.SelectedRowCollection

        e = New edokaDB.clsReport_reportgruppe
        k = New edokadb.clsMyKey_Tabelle

        ' check how many data have been selected -- left
        n = TBLeft.SelectedRows.Count

        ' check how many data have been selected -- right
        s = TBRight.SelectedRows.Count

        '-- only one record may be selected -----
        If (FokusLeft.Checked And n > 1) Or (FokusRight.Checked And s > 1) Then
            Call Globals.MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If FokusLeft.Checked Then
            i = s
            selCollBottom = TBRight.SelectedRows
        Else
            i = n
            selCollBottom = TBLeft.SelectedRows
        End If

        ' if no record has been selected only one insert 
        ' with the current rows of both grids
        Dim bOnlyOneRecord As Boolean

        ' With nothing selected in the other grid, one assignment is made from the current rows of
        ' both grids. With focus on the left and 3 reports selected, 3 rows are inserted, each
        ' with the current group.
        If i = 0 Then
            i = i + 1
            bOnlyOneRecord = True
        End If

        ' s is reused as the loop index, since the selection count is no longer needed. The same
        ' object e is reused, and every field is set again on each pass.
        For s = 0 To i - 1

            e.bAktiv = True
            e.daErstellt_am = Now
            e.daMutiert_am = Now
            e.iMandantnr = Globals.MandantNr
            e.iMutierer = Globals.MitarbeiterNr

            If FokusLeft.Checked Then
                e.iReport_gruppenr = CInt(TBLeft.Columns(0).Value)
                If bOnlyOneRecord Then
                    e.iReportnr = CInt(TBRight.Columns(0).Value)
                Else
                    e.iReportnr = CInt(TBRight.Columns(0).CellValue(selCollBottom.Item(s)))
                End If
            Else
                If bOnlyOneRecord Then
                    e.iReport_gruppenr = CInt(TBLeft.Columns(0).Value)
                Else
                    e.iReport_gruppenr = CInt(TBLeft.Columns(0).CellValue(selCollBottom.Item(s)))
                End If

                e.iReportnr = CInt(TBRight.Columns(0).Value)
            End If

            e.sBeschreibung = ""
            e.sBeschreibung = ""

            '
            'call keygenerator-function
            '
            k.cpMainConnectionProvider = Globals.conn

            Dim xKey As Long
            ' Each inserted row draws its own key from the key generator.
            xKey = k.get_dbkey("reportgruppe_report")

            e.iReport_reportgruppenr = xKey


            e.cpMainConnectionProvider = Globals.conn

            Globals.conn.OpenConnection()
            '
            'insert database
            '
            e.Insert()
            Globals.conn.CloseConnection(True)

        Next s
        e.Dispose()

        ' Inserts go straight to the database rather than through DataSet3, so they are not
        ' pending changes. A reload is needed to show them; pending edits are offered for saving first.
        check_changes()
        Refresh_TBBottom()

    End Sub

    '*************************** save actual data changes  of lower table **********************************************

    '
    'save all changes in the data
    '


    Private Function Save_Data() As Boolean

        Dim bSaveOK As Boolean = True

        Try

            ' save lowergrid
            If Me.DataSet3.HasChanges = True Then

                ' Sends the inserts, updates and deletes of DataSet3 through the stored
                ' procedures. On failure it returns False, which lets closing be cancelled.
                SqlDataAdapter3.Update(DataSet3)

            End If

        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(MSGDB_FEHLER_UPDATE))
            bSaveOK = False
        End Try
        Save_Data = bSaveOK
    End Function

#End Region

#Region "Toolbar"

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are matched by position: 0 goes back, 1 saves. Any other button throws.
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0  ' Zurück
                Me.Close()
            Case 1  ' speichern
                Save_Data()
            Case Else
                Throw New Exception(Globals.MyMsg.Get_Meldungstext(901))
        End Select

    End Sub

#End Region

End Class
