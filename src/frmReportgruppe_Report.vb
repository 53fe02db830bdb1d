' Maintains the links between report groups and reports. Report groups fill the left grid and
' reports fill the right grid. The bottom grid shows the link rows for the current row of
' whichever side the focus option selects. Moving the row in either upper grid first offers to
' save pending bottom edits and then reloads the bottom grid. The connect button inserts new link
' rows through a database class, each with a freshly fetched key, while edits made in the bottom
' grid go back through the third adapter on save or close.
Option Strict Off

Imports C1.Win.C1TrueDBGrid

Public Class frmReportgruppe_Report
    Inherits ElneVex.EDOKA.frmRelEditor

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

    Public Sub LoadData()
        Dim DBConnect As New ElneVex.EDOKA.DB_Connection
        'Master Table (Richtung links)
        SqlConnection1.ConnectionString = sConnectionString
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = DataSet1.Tables(0).TableName
        'Table (Richtung Rechts)
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = DataSet2.Tables(0).TableName
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)
        UpdateGrpText(5027, 5050, 5019)

    End Sub
    ''' <summary>
    ''' check_changes must run before the refresh, because Refresh_TBBottom clears DataSet3 and
    ''' would drop unsaved bottom edits.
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
        'SelectCommand Parameter
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        If FokusLeft.Checked = True Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If
        Try
            ' If Fill fails, the data set has already been cleared, so the bottom grid is left
            ' empty and is not reformatted.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = DataSet3.Tables(0).TableName
        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        TBBottom_Format()
    End Sub
    ''' <summary>
    ''' After any cell edit, stamps the mutiert_am and mutierer columns of the current row with the
    ''' current time and employee.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim nSpalte As Integer
        For nSpalte = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(nSpalte).DataField = "mutiert_am" Then TBBottom.Columns(nSpalte).Value = Now
            If TBBottom.Columns(nSpalte).DataField = "mutierer" Then TBBottom.Columns(nSpalte).Value = MitarbeiterNr
        Next
    End Sub
    ''' <summary>
    ''' With focus left, the current group is linked to every selected report on the right. With
    ''' focus right, the current report is linked to every selected group on the left. Selecting
    ''' more than one row on the focused side is refused.
    ''' </summary>
    Private Sub Insert_TBBottom()
        Dim countLeft As Integer = TBLeft.SelectedRows.Count
        Dim countRight As Integer = TBRight.SelectedRows.Count
        Dim mysel As SelectedRowCollection
        Dim i As Integer
        Dim isEmpty As Boolean
        Dim RGleR As New edokadb.clsReportgruppe_report
        Dim mykey As New edokadb.clsMyKey_Tabelle()


        If (FokusLeft.Checked = True And countLeft > 1) Or (FokusRight.Checked = True And countRight > 1) Then
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
        Else

            If FokusLeft.Checked = True Then
                i = countRight
                mysel = TBRight.SelectedRows

            Else
                i = countLeft
                mysel = TBLeft.SelectedRows
            End If
            ' With no selection on the other side, one pass is made using that grid's current row.
            ' For example, with focus left and three reports selected, i is 3 and three rows are
            ' inserted; with none selected, i becomes 1.
            If i = 0 Then
                i = i + 1
                isEmpty = True
            End If

            Dim rgr_nr As Long
            For j As Integer = 0 To i - 1
                RGleR.bAktiv = True
                RGleR.daErstellt_am = Now
                RGleR.daMutiert_am = Now
                RGleR.iMandantnr = MandantNr
                RGleR.iMutierer = MitarbeiterNr


                If FokusLeft.Checked = True Then
                    RGleR.iReportgruppeNr = CInt(TBLeft.Columns(0).Value)
                    If isEmpty = True Then RGleR.iReportNr = CInt(TBRight.Columns(0).Value) Else RGleR.iReportNr = CInt(TBRight.Columns(0).CellValue(mysel.Item(j)))
                Else
                    If isEmpty = True Then RGleR.iReportgruppeNr = CInt(TBLeft.Columns(0).Value) Else RGleR.iReportgruppeNr = CInt(TBLeft.Columns(0).CellValue(mysel.Item(j)))

                    RGleR.iReportNr = CInt(TBRight.Columns(0).Value)
                End If
                ' Each row gets its own key from get_dbkey. The connection is closed in Finally
                ' even if Insert throws, which ends the loop.
                mykey.cpMainConnectionProvider = conn
                rgr_nr = mykey.get_dbkey("Reportgruppe_Report")
                RGleR.iReportgruppeReportNr = rgr_nr
                RGleR.cpMainConnectionProvider = conn
                conn.OpenConnection()
                Try
                    RGleR.Insert()
                Finally
                    conn.CloseConnection(True)
                End Try

            Next
            ' The refresh after the loop makes the new links appear in the bottom grid.
            RGleR.Dispose()
            check_changes()
            Refresh_TBBottom()
        End If
    End Sub
    ''' <summary>
    ''' Returns False after showing message 902, so the closing handler can keep the form open when
    ''' the update fails.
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

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Button index 0 closes the form and index 1 saves; any other index throws.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0  'Schliessen
                Me.Close()
            Case 1  'Save
                Save_Data()
            Case Else
                Throw New Exception(MyMsg.Get_Meldungstext(901))
        End Select
    End Sub

    Private Sub frmReportgruppe_Report_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The table names must be set before LoadData, which passes them on to
        ' SpaltenTitel_Aktualisieren for the column titles.
        TableNameLeft = "reportgruppe"
        TableNameRight = "report"
        TableNameBottom = "reportgruppe_report"
        LoadData()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub

    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet3.HasChanges Then
            ' No closes without saving, Yes closes only if Save_Data succeeds, and Cancel keeps
            ' the form open.
            Select Case MyMsg.Show_MessageYesNoCancel(2)
                Case MsgBoxResult.No
                    e.Cancel = False
                Case MsgBoxResult.Yes
                    If Save_Data() Then e.Cancel = False Else e.Cancel = True
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Answering No here keeps the changes in DataSet3, but the following refresh clears them.
    ''' </summary>
    Private Sub check_changes()
        If DataSet3.HasChanges Then
            If MyMsg.Show_MessageYesNo(2) = MsgBoxResult.Yes Then Save_Data()
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

End Class
