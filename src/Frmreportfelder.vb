Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports EDOKALib.EDOKAEnums
Imports System.Runtime.InteropServices


Partial Public Class frmReportFelder

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Data Access"
    Public Sub LoadData()
        'Hole die Datenbankverknüpfung
        Dim dbconn As New EDOKA.DB_Connection()
        ' The designer connection string is replaced here at runtime; the connection stays open
        ' for all three adapters.
        SqlConnection1.ConnectionString = Globals.sConnectionString
        SqlConnection1.Open()

        'Hole die Daten für die TBLeft und füllt das Dataset sowie stellt die Datenquelle der TBLeft ein
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Only rows of the current Mandant are loaded.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft

        'Hole die Daten für die TBRight und füllt das Dataset sowie stellt die Datenquelle der TBRight ein
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        'Gibt die Namen der Spalten des grids in ddl ein.
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        'Beschriftung der geroupbox 
        UpdateGrpText(5020, 5021, 5022)

        Dim vSichtenbeziehung As System.Data.DataTable

    End Sub

    ''' <summary>
    '''     Daten in die TBBottom neu laden. 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TBLeft_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange

        ' Layout is suspended while the save prompt and the bottom reload run, so the grid is not
        ' redrawn in between.
        Me.SuspendLayout()
        ' Prüfe Changes resp. ob gespeichert werden soll.
        check_changes()

        ' Refresh 
        If Not DataSet3.HasChanges Then
            Refresh_TBBottom()
        End If

        Me.ResumeLayout(True)
    End Sub


    ''' <summary>
    '''Daten in die TBBottom neu laden.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TBRight_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange

        Me.SuspendLayout()
        ' Prüfe Changes resp. ob gespeichert werden soll.
        check_changes()

        ' Refresh 
        If Not DataSet3.HasChanges Then
            Refresh_TBBottom()
        End If

        Me.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' Daten in die TBBottom neu laden. Wird nicht automatisch gemacht(eingreifende Parameter).
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Refresh_TBBottom()

        'Sichtenbeziehung anzeigen
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        ' Fokus 1 lists the links of the current report (left), Fokus 2 those of the current rule
        ' (right); column 0 of each grid is taken as its key.
        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If
        ' If Fill fails, the error message is shown and the grid shows an empty link list.
        Try
            ' Clear drops any unsaved edits in DataSet3, which is why the row change handlers run
            ' check_changes first.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'Setzt die Datenquelle der bindings der Untern TBL
        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom

        'Gibt die Namen der Spalten des grids in ddl ein.
        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        'Formatieren der Tabelle Bottom
        TBBottom_Format()

    End Sub

    ''' <summary>
    ''' Beim updaten der Zeile in der TBBottom wird das Feld mutierer und mutiert_am 
    ''' aktualisiert.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TBBottom_Update(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit

        Dim i As Integer

        ' Columns are found by DataField, so grid column order does not matter; stamping them also
        ' marks the row as changed for the save prompt.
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
    ''' Fügt für jede markierte Zeile einen Eintrag in die Tabelle reportfeld ein.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Insert_TBBottom()
        Dim iCountLeft As Integer
        Dim iCountRight As Integer
        Dim i As Integer
        Dim iRows As Integer
        Dim oSelector As C1.Win.C1TrueDBGrid.SelectedRowCollection
        Dim cReportFeldTabelle As New ElneVex.edokadb.clsReportfeld
        Dim cMyKey As New ElneVex.edokadb.clsMyKey_Tabelle

        Dim bEmpty As Boolean
        'Prüft ob mehr als eine Zeile markiert ist
        bEmpty = False
        iCountLeft = TBLeft.SelectedRows.Count
        iCountRight = TBRight.SelectedRows.Count
        ' Arbeit nur weiter wenn nur eine Zeile markiert ist
        If (FokusLeft.Checked And iCountLeft > 1) Or (FokusRight.Checked And iCountRight > 1) Then
            Globals.MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'Soll für jeden markierten Zeile einen Eintrag in der Untertabelle vornehmen. 
        If FokusLeft.Checked Then
            iRows = iCountRight
            oSelector = TBRight.SelectedRows
        Else
            iRows = iCountLeft
            oSelector = TBLeft.SelectedRows
        End If
        ' With nothing marked on the other side, one link is made to that grid's current row
        ' instead.
        If iRows = 0 Then
            bEmpty = True
            iRows = iRows + 1
        End If
        Dim iKey As Int64
        Try
        For i = 0 To iRows - 1
            cReportFeldTabelle.bAktiv = New System.Data.SqlTypes.SqlBoolean(True)
            cReportFeldTabelle.daErstellt_am = New System.Data.SqlTypes.SqlDateTime(Now)
            cReportFeldTabelle.daMutiert_am = New System.Data.SqlTypes.SqlDateTime(Now)
            cReportFeldTabelle.iMandantnr = New System.Data.SqlTypes.SqlInt32(Globals.MandantNr)
            cReportFeldTabelle.iMutierer = New System.Data.SqlTypes.SqlInt32(CInt(Globals.MitarbeiterNr))

            If FokusLeft.Checked Then
                ' With focus left, the report always comes from the current left row and the rule
                ' from each marked right row.
                cReportFeldTabelle.iReportnr = New System.Data.SqlTypes.SqlInt32(CInt(TBLeft.Columns(0).Value))
                If bEmpty Then
                    cReportFeldTabelle.iReportfeldregelnr = New System.Data.SqlTypes.SqlInt32(CInt(TBRight.Columns(0).Value))
                Else
                    cReportFeldTabelle.iReportfeldregelnr = New System.Data.SqlTypes.SqlInt32(CInt(TBRight.Columns(0).CellValue(oSelector(i))))
                End If
            Else
                If bEmpty Then
                    cReportFeldTabelle.iReportnr = New System.Data.SqlTypes.SqlInt32(CInt(TBLeft.Columns(0).Value))
                Else
                    cReportFeldTabelle.iReportnr = New System.Data.SqlTypes.SqlInt32(CInt(TBLeft.Columns(0).CellValue(oSelector(i))))
                End If

                ' With focus right, the rule always comes from the current right row.
                cReportFeldTabelle.iReportfeldregelnr = New System.Data.SqlTypes.SqlInt32(CInt(TBRight.Columns(0).Value))
            End If
            ' New links always start with reihenfolge 1.
            cReportFeldTabelle.iReihenfolge = New System.Data.SqlTypes.SqlInt32(1)

            cMyKey.cpMainConnectionProvider = Globals.conn
            ' A new key is fetched for every link; CInt throws OverflowException if it does not
            ' fit an Int32.
            iKey = cMyKey.get_dbkey("reportfeld")
            cReportFeldTabelle.iReportfeld_nr = New System.Data.SqlTypes.SqlInt32(CInt(iKey))

            cReportFeldTabelle.cpMainConnectionProvider = Globals.conn
            ' Each link is inserted on its own; links inserted before a failing one stay in the
            ' database.
            Globals.conn.OpenConnection()
            Try

            cReportFeldTabelle.Insert()

            Finally
            Globals.conn.CloseConnection(True)
            End Try

        Next i
        Finally
        cReportFeldTabelle.Dispose()
        End Try
        ' The reload clears DataSet3; the Connect button offers to save pending edits before this runs.
        Refresh_TBBottom()

    End Sub

    ''' <summary>
    ''' Speichert die Änderungen der unteren TBL zur Datenbank.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Function Save_Data() As Boolean

        ' Returns False only when Update throws; the user then sees message 902.
        Save_Data = True
        Try
            SqlDataAdapter3.Update(DataSet3)

        Catch
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Save_Data = False
        End Try
    End Function

#End Region

#Region "Events"

    ''' <summary>
    ''' In Abhängigkeit den Button wird ein Menüpunkt ausgeführt (Schliessen oder Speichern).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button 0 closes and button 1 saves; any other button index throws.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Save_Data()
            Case Else
                Throw New Exception(Globals.MyMsg.Get_Meldungstext(901))
        End Select
    End Sub
    ''' <summary>
    ''' Form Load Event
    ''' Erst wenn die Form geladen ist, soll die Daten geladen werden. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The table names must be set before LoadData, which binds the grids and column captions
        ' by these names.
        TableNameLeft = "report"
        TableNameRight = "reportfeldregel"
        TableNameBottom = "reportfeld"
        'Holt die Daten
        LoadData()

    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        check_changes()
        If Not DataSet3.HasChanges Then
            Insert_TBBottom()
        End If
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet3.HasChanges Then
            ' Yes keeps the form open if saving fails; No discards the changes; Cancel keeps the
            ' form open.
            Select Case Globals.MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    e.Cancel = Not Save_Data()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub check_changes()
        If DataSet3.HasChanges Then
            ' Only Yes or No is offered; No discards the edits, and after a failed save the edits
            ' stay and the callers skip the following reload.
            Select Case Globals.MyMsg.Show_MessageYesNo(2)
                Case MsgBoxResult.Yes
                    Save_Data()
                Case Else
                    DataSet3.RejectChanges()
            End Select
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub
#End Region

End Class
