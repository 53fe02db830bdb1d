' Links office templates to IDV macros for the current client. Two master grids each load their
' client rows, and moving in either grid reloads the bottom grid with the link rows for the
' current key of the side chosen by FokusLeft or FokusRight. The connect button creates new link
' records through edokadb objects, each with a freshly generated key. Edits in the bottom grid are
' stamped with date and user and written back through SqlDataAdapter3. Pending edits are offered
' for saving before the bottom grid is reloaded and before the form closes.
Imports ElneVex.EDOKA
Imports ElneVex.EDOKALib

Public Class frmIDVMakroOfficeVorlage

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Needs TableNameLeft and TableNameRight to be set already, because they are used as grid
    ''' DataMember and for the column titles. The Load handler sets them before calling this.
    ''' </summary>
    Public Sub LoadData()
        Dim dbConnection As New DB_Connection

        ' Verbindung zur datenbank herstellen 
        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection1.Open()

        ' Linkes 
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Parameters are cleared first so that a repeated call does not add a second @mandantnr to
        ' the same command.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)

        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft

        ' Rechtes 
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        'Spaltentitel der Grids aktualisieren 
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        UpdateGrpText(5003, 5004, 5005)

    End Sub

    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        ' Abgleichen, ob Daten im Sub-Grid geändert wurden 
        check_changes()
        ' check_changes either saves or rejects the pending edits. Changes remain only when the
        ' save failed, and then the reload is skipped so those edits stay visible.
        If Not DataSet3.HasChanges Then Refresh_TBBottom()
    End Sub

    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        ' Abgleichen, ob Daten im Sub-Grid geändert wurden 
        check_changes()
        If Not DataSet3.HasChanges Then Refresh_TBBottom()
    End Sub

    Sub Refresh_TBBottom()

        ' Cleared on every refresh so that @Fokus and @Key do not pile up across row changes.
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        '  Fokus links
        If FokusLeft.Checked Then
            'Fokus
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            'lfd Nr übergeben
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)

        Else
            ' With focus on the right, @Fokus is 2 and the key is the first column of the right
            ' grid's current row. On the left it is 1 with the left grid's key.
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If


        Try
            'DataSet löschen
            DataSet3.Clear()
            ' The dataset is cleared before filling so rows for the previous key do not remain. A
            ' failed fill only shows the message, and the grid is still rebound below.
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Untere Tabelle 
        TBBottom.DataSource = DataSet3

        TBBottom.DataMember = TableNameBottom

        ' Spaltentitel des Grids aktualisieren 
        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)

        ' Übernimmt die Veränderungen und aktualisiert die Formatierung (ValueItems) 
        TBBottom_Format()

    End Sub

    ''' <summary>
    ''' Runs after each cell edit and writes the current time and MitarbeiterNr into the mutiert_am
    ''' and mutierer columns of the current row. Every edited row is therefore saved with who
    ''' changed it and when.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit

        ' Anpassung Mutierdaten 
        Dim i As Integer


        For i = 0 To TBBottom.Columns.Count - 1
            ' Mutationsdatum und Name des Mutierers 
            If TBBottom.Columns(i).DataField = "mutiert_am" Then
                TBBottom.Columns(i).Value = Now
            End If
            If TBBottom.Columns(i).DataField = "mutierer" Then
                TBBottom.Columns(i).Value = MitarbeiterNr

            End If
        Next

    End Sub

    ''' <summary>
    ''' Creates one link row per selected row in the grid opposite the focus, paired with the
    ''' focused grid's current row. Example: with left focus and 3 rows selected on the right, 3
    ''' rows are inserted, each with the left current key and one selected right key. With none
    ''' selected, one row is inserted using the right current row.
    ''' </summary>
    Private Sub Insert_TBBottom()

        Dim colcount_left As Integer
        Dim colcount_right As Integer
        Dim col_main As Integer
        Dim i As Integer
        Dim lNewKey As Long

        ' Klassenobjekt anlegen 
        Dim xObj As New edokadb.clsIdvmakro_office_vorlage
        Dim xKey As New edokadb.clsMyKey_Tabelle

        Dim insert_null As Boolean
        Dim grid_selrows As C1.Win.C1TrueDBGrid.SelectedRowCollection


        insert_null = False

        ' Anzahl der markierten Zeilen 
        colcount_left = TBLeft.SelectedRows.Count
        colcount_right = TBRight.SelectedRows.Count

        'Anlegen nur zulässig, wenn links aber NICHT rechts oder rechts aber NICHT links 

        If FokusLeft.Checked And colcount_left > 1 Or _
            FokusRight.Checked And colcount_right > 1 Then

            ' Reached when the focused grid has more than one selected row. VB's And binds tighter
            ' than Or, so the test is checked per side.
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub

        End If

        ' Fokus Links 
        If FokusLeft.Checked Then

            ' für jedes markierte Element 
            col_main = colcount_right
            grid_selrows = TBRight.SelectedRows

        Else
            'Fokus rechts 
            col_main = colcount_left
            grid_selrows = TBLeft.SelectedRows
        End If
        'eine Zeile anlegen, wenn nichts markiert 

        If col_main = 0 Then
            insert_null = True
            col_main = col_main + 1
        End If
        For i = 0 To col_main - 1

            ' The same xObj is reused on every pass, and each field is reassigned before Insert.
            xObj.bAktiv = True
            xObj.daErstellt_am = Now
            xObj.daMutiert_am = Now
            xObj.iMandantnr = MandantNr
            xObj.iMutierer = New SqlTypes.SqlInt32(MitarbeiterNr)

            xObj.iReihenfolge = New SqlTypes.SqlInt32(0)

            ' IDs zuweisen '' 
            If FokusLeft.Checked Then
                xObj.iOffice_vorlagenr = New SqlTypes.SqlInt32(TBLeft.Columns(0).Value)
                If insert_null Then
                    xObj.iIdvmakronr = New SqlTypes.SqlInt32(TBRight.Columns(0).Value)
                Else
                    ' FK zuweisen' 
                    xObj.iIdvmakronr = New   _
                    SqlTypes.SqlInt32(TBRight.Columns(0).CellValue(grid_selrows.Item(i)))
                End If

            Else
                If insert_null Then
                    xObj.iOffice_vorlagenr = New SqlTypes.SqlInt32(TBLeft.Columns(0).Value)
                Else
                    'FK zuweisen' 
                    xObj.iOffice_vorlagenr = New SqlTypes.SqlInt32(TBLeft.Columns(0).CellValue(grid_selrows.Item(i)))
                End If

                xObj.iIdvmakronr = New SqlTypes.SqlInt32(TBRight.Columns(0).Value)
            End If


            ' LFD Nummer generieren 

            xKey.cpMainConnectionProvider = conn
            ' Each inserted row gets its own new key from the key table for
            ' idvmakro_office_vorlage.
            lNewKey = xKey.get_dbkey("idvmakro_office_vorlage")
            xObj.iIdvmakroofficevorlagenr = New SqlTypes.SqlInt32(lNewKey)


            xObj.cpMainConnectionProvider = conn

            ' The connection is opened and closed around each single insert. If Insert throws,
            ' Finally still closes it, but the exception leaves the loop and the remaining rows
            ' and refresh are skipped.
            conn.OpenConnection()
            Try
                xObj.Insert()
            Finally
                conn.CloseConnection(True)
            End Try

        Next

        xObj.Dispose()
        check_changes()
        ' Reloads the bottom grid so the new links appear, unless unsaved edits were kept.
        If Not DataSet3.HasChanges Then Refresh_TBBottom()

    End Sub

    ''' <summary>
    ''' Returns False when the adapter update fails, after showing message 902. frmClose uses this
    ''' result to keep the form open.
    ''' </summary>
    Private Function Save_Data() As Boolean

        Save_Data = True

        Try
            SqlDataAdapter3.Update(DataSet3)


        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try


    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Button index 0 closes and index 1 saves. Any other index throws with message 901.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0
                Close()

            Case 1
                Save_Data()

            Case Else
                Throw New Exception(MyMsg.Get_Meldungstext(901))

        End Select

    End Sub

    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TableNameLeft = "office_vorlage"
        TableNameRight = "idv_makros"
        TableNameBottom = "idvmakro_office_vorlage"

        ' Initialisierungen 
        LoadData()
    End Sub

    Private Shadows Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' If there are no pending changes, e.Cancel is left untouched. Yes with a failed save, or
        ' Cancel, keeps the form open. No closes the form and drops the edits.
        If DataSet3.HasChanges Then

            Dim ergebnis As MsgBoxResult
            ergebnis = MyMsg.Show_MessageYesNoCancel(2)

            If ergebnis = MsgBoxResult.No Then
                e.Cancel = False
            End If

            If ergebnis = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            If ergebnis = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Yes saves, and any other answer discards the edits through RejectChanges. A failed save
    ''' leaves HasChanges True, which callers check before refreshing.
    ''' </summary>
    Private Sub check_changes()

        If DataSet3.HasChanges Then

            Dim ergebnis As MsgBoxResult
            ergebnis = MyMsg.Show_MessageYesNo(2)

            If ergebnis = MsgBoxResult.Yes Then
                Save_Data()
            Else
                DataSet3.RejectChanges()
            End If

        End If

    End Sub


    ''' <summary>
    ''' The menu items repeat the toolbar's close and save actions.
    ''' </summary>
    Private Shadows Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Close()
    End Sub

    Private Shadows Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub
 
End Class
