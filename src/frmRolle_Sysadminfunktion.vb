' Links roles (left grid, table "rolle") to system admin functions (right grid, table
' "sysadminfunktion"), and shows existing assignments in the bottom grid. On load the three table
' names are set and both side grids are filled for the current MandantNr. Each row change in a
' side grid first offers to save pending bottom edits, then reloads the bottom grid for the
' current row of whichever side FokusLeft/FokusRight selects. The connect button inserts new
' assignment records row by row. Saving and closing both write DataSet3 back through
' SqlDataAdapter3.
Imports ElneVex.EDOKA

Partial Public Class frmRolle_Sysadminfunktion

#Region "Methoden"
    Sub New()
        'Der Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie alle Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.
    End Sub

    ''' <summary>
    ''' Relies on TableNameLeft/Right being set beforehand, which the Load handler does before
    ''' calling this.
    ''' </summary>
    Public Sub LoadData()
        Dim ua As DataTable
        Dim dbc As EDOKA.DB_Connection = New EDOKA.DB_Connection
        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection1.Open()
        '------------------------------------------
        'links : Rollen
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Parameters are cleared first so that repeated loads do not add a second @mandantnr to
        ' the same command.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft
        '-------------------------------------------
        'rechts : Sysadminfunktionen
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        'Ueberschriften aktualisieren
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)
        'GroupBox Label Aktualisieren
        UpdateGrpText(5000, 5001, 5002)

    End Sub

    ''' <summary>
    ''' check_changes must run before Refresh_TBBottom, because the refresh clears DataSet3 and
    ''' would drop any unsaved bottom edits.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        check_changes()
        Refresh_TBBottom()
    End Sub

    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        check_changes()
        Refresh_TBBottom()
    End Sub

    Sub Refresh_TBBottom()
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If
        Try
            ' Clear also removes pending changes, so after a failed Fill the bottom grid is bound
            ' to an empty table.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch e As Exception
            'Keine Meldung ausgeben, wenn TBBottom leer bleibt
        End Try
        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom

        'Ueberschriften aktualisieren
        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        'Formate der Bottom Daten Setzen
        TBBottom_Format()
    End Sub

    ''' <summary>
    ''' Matching columns by DataField stamps the edited row's change date and editor no matter where
    ''' those columns sit in the grid.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer
        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(i).DataField = "mutiert_am" Then TBBottom.Columns(i).Value = Now
            If TBBottom.Columns(i).DataField = "mutierer" Then TBBottom.Columns(i).Value = MitarbeiterNr
        Next
    End Sub

    ''' <summary>
    ''' The focused grid supplies one target row, its current row. The other grid supplies the
    ''' source rows, its selected rows, and one assignment is inserted per source row.
    ''' </summary>
    Private Sub Insert_TBBottom()
        Dim anzRowsLeft As Integer = TBLeft.SelectedRows.Count()
        Dim anzRowsRight As Integer = TBRight.SelectedRows.Count()
        Dim i As Integer
        Dim clsIns As edokadb.clsRolle_sysadminfunktion = New edokadb.clsRolle_sysadminfunktion
        Dim clsKeyTab As edokadb.clsMyKey_Tabelle = New edokadb.clsMyKey_Tabelle
        Dim Sourcerows As Integer
        Dim sr As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim NoSelectedRows As Boolean

        ' For example, with FokusLeft checked and two roles selected, message 4 is shown and
        ' nothing is inserted.
        If (FokusLeft.Checked And anzRowsLeft > 1) Or (FokusRight.Checked And anzRowsRight > 1) Then
            'Einfuegen nicht moeglich, nur eine Source Zeile (Right) pro eingesetzter Cursor Position (Left) verfügbar
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            'Sourcerows definieren
            If FokusLeft.Checked Then
                Sourcerows = anzRowsRight
                sr = TBRight.SelectedRows
            Else
                Sourcerows = anzRowsLeft
                sr = TBLeft.SelectedRows
            End If
            'Falls nichts markiert ist
            If Sourcerows = 0 Then
                Sourcerows = Sourcerows + 1
                NoSelectedRows = True
            End If
            Try
            For i = 0 To Sourcerows - 1
                'bevor man einfuegt sind alle Komponenten initialisiert
                clsIns.bAktiv = True
                clsIns.daErstellt_am = Now()
                clsIns.daMutiert_am = Now()
                clsIns.iMandant = MandantNr
                clsIns.iMutierer = CInt(MitarbeiterNr)
                'bAktiv wurde schon gesetzt. Muss also bloss das fehlende Feld gesetzt werden
                If FokusLeft.Checked Then
                    clsIns.iRollenr = CInt(TBLeft.Columns(0).Value)
                    If NoSelectedRows Then
                        clsIns.iSysadminfnktnr = CInt(TBRight.Columns(0).Value)
                    Else
                        ' sr(i) is the grid row index of the i-th selection, so three selected
                        ' functions with FokusLeft give three inserts for the same current role.
                        clsIns.iSysadminfnktnr = CInt(TBRight.Columns(0).CellValue(sr(i)))
                    End If
                Else
                    If NoSelectedRows Then
                        clsIns.iRollenr = CInt(TBLeft.Columns(0).Value)
                    Else
                        clsIns.iRollenr = CInt(TBLeft.Columns(0).CellValue(sr(i)))
                    End If

                    clsIns.iSysadminfnktnr = CInt(TBRight.Columns(0).Value)
                End If
                clsKeyTab.cpMainConnectionProvider = conn
                ' Each insert draws a fresh key for "rolle_sysadminfunktion". The connection is
                ' opened per insert and closed in Finally even when Insert throws.
                Dim keydata As Long = clsKeyTab.get_dbkey("rolle_sysadminfunktion")
                clsIns.iRolle_sysadminfnktnr = CInt(keydata)
                clsIns.cpMainConnectionProvider = conn
                conn.OpenConnection()
                Try
                    clsIns.Insert()
                Finally
                    conn.CloseConnection(True)
                End Try
            Next
            Finally
                ' If an insert throws, the object is still disposed, but the exception propagates
                ' and the refresh below is skipped; rows inserted before it stay in the database.
                clsIns.Dispose()
            End Try
            ' Reloading the bottom grid makes the newly inserted assignments visible.
            check_changes()
            Refresh_TBBottom()
        End If
    End Sub


    ''' <summary>
    ''' The return value lets the Closing handler keep the form open when the update fails after
    ''' message 902.
    ''' </summary>
    Private Function Save_Data() As Boolean
        ' Lese Daten aus Grid zurueck in DataSet, gleiche ab mit DB
        Save_Data = True
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch e As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try

    End Function

#End Region

#Region "Events"

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' The action depends on the button's position in the toolbar, so inserting a button shifts
        ' the cases and unmatched indices throw.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 ' Close Button
                Me.Close()
            Case 1 ' Speichern Button
                Save_Data()
            Case Else
                ' wird nie erreicht, nur im Programm-Gerüst, falls was ändert
                Throw New Exception(MyMsg.Get_Meldungstext(901))
        End Select

    End Sub

    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableNameLeft = "rolle"
        TableNameRight = "sysadminfunktion"
        TableNameBottom = "rolle_sysadminfunktion"
        'Daten aus DB holen
        LoadData()
    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub

    ''' <summary>
    ''' Yes closes only if saving succeeds, No closes without saving, and Cancel keeps the form
    ''' open. Without pending changes the close is not touched.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim msgreturn As MsgBoxResult
        If Me.DataSet3.HasChanges Then
            msgreturn = MyMsg.Show_MessageYesNoCancel(2)
            If msgreturn = MsgBoxResult.No Then e.Cancel = False
            If msgreturn = MsgBoxResult.Yes Then If Save_Data() Then e.Cancel = False Else e.Cancel = True
            If msgreturn = MsgBoxResult.Cancel Then e.Cancel = True
        End If
    End Sub

    Private Sub check_changes()
        ' Bei Navigation auf neue Hauptdaten frage ob Aenderungen, wenn ja, frage ob speichern
        Dim msgreturn As MsgBoxResult
        If Me.DataSet3.HasChanges Then
            ' Only Yes/No is offered here and Save_Data's result is ignored, so navigation
            ' continues whether or not the save worked.
            msgreturn = MyMsg.Show_MessageYesNo(2)
            If msgreturn = MsgBoxResult.Yes Then Save_Data()
        End If
    End Sub

    ''' <summary>
    ''' The menu items repeat the toolbar's close and save actions.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub
#End Region

End Class
