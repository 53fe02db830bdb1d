' Maintains the links between function groups (left grid) and report groups (right grid) for the
' current MandantNr, using the editor base class. On load the three table names are set and
' LoadData fills the two side grids. Moving the cursor in either grid reloads the bottom grid with
' the links for the current row on the side chosen by FokusLeft or FokusRight. New links are
' inserted one row at a time through clsFunktionsgruppe_reportgruppe, with keys from
' clsMyKey_Tabelle. Edits in the bottom grid are written back through SqlDataAdapter3, and pending
' edits are offered for saving before a reload or before closing.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports EDOKA_BusinessLayer.Misc
Imports ElneVex.edokadb

Public Class FrmFunktionsgruppe_Reportgruppe

    Inherits EDOKA.frmRelEditor
#Region " Vom Designer erzeugter Code "

#End Region

    Private Sub FrmFunktionsgruppe_Reportgruppe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' These names must be set before LoadData and Refresh_TBBottom run, because both pass them
        ' to SpaltenTitel_Aktualisieren to set the column titles.
        TableNameLeft = "funktionsgruppe"
        TableNameRight = "reportgruppe"
        TableNameBottom = "funktionsgruppe_reportgruppe"

        LoadData()

    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click

        Insert_TBBottom()

    End Sub


    ''' <summary>
    ''' Yes saves the changes and closes only if the save worked, so a failed save keeps the form
    ''' open with the edits intact. No closes and drops the edits, and Cancel keeps the form open.
    ''' Without pending changes, e.Cancel is left untouched.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim answer As MsgBoxResult

        ' Check ob eine Veränderung in der Datenmenge vorhanden sind
        If DataSet3.HasChanges Then
            answer = MyMsg.Show_MessageYesNoCancel(2)
            If answer = MsgBoxResult.No Then e.Cancel = False
            If answer = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            If answer = MsgBoxResult.Cancel Then e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' Called by both grid handlers and by Insert_TBBottom just before Refresh_TBBottom, because
    ''' that reload empties DataSet3.
    ''' </summary>
    Private Sub check_changes()

        ' Check ob eine Veränderung in der Datenmenge vorhander sind

        If DataSet3.HasChanges Then

            ' If the save fails, the question is asked again, so edits are only dropped when the
            ' user answers No before the caller's Refresh_TBBottom clears DataSet3.
            Do While MyMsg.Show_MessageYesNo(2) = MsgBoxResult.Yes
                If Save_Data() Then Exit Do
            Loop
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

    Sub LoadData()

        Dim MyDBconnection As New EDOKA.DB_Connection()
        Dim MyDataTable As DataTable

        Try

            SqlConnection1.ConnectionString = sConnectionString
            SqlConnection1.Open()


            ' Linke Seite - Funktionsgruppe
            ' -------------------------------

            SqlDataAdapter1.SelectCommand.Parameters.Clear()
            SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
            SqlDataAdapter1.Fill(DataSet1)

            TBLeft.DataSource = DataSet1
            TBLeft.DataMember = DataSet1.Tables(0).TableName
            TBLeft.DataSource = DataSet1

            ' Rechte Seite - Reportgruppe
            ' ------------------------------
            SqlDataAdapter2.SelectCommand.Parameters.Clear()
            SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

            SqlDataAdapter2.Fill(DataSet2)

            TBRight.DataSource = DataSet2
            TBRight.DataMember = DataSet2.Tables(0).TableName

            ' The grid numbers 1 and 2 match the left and right grids, and Refresh_TBBottom uses 3
            ' for the bottom grid.
            SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
            SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)
            UpdateGrpText(5035, 5027, 5049)

        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' RowColChange fires on every row or column move, so a column change in the same row also
    ''' triggers the save question and a reload. Layout is suspended while the bottom grid is
    ''' rebuilt.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        Me.SuspendLayout()
        check_changes()

        Refresh_TBBottom()
        Me.ResumeLayout(True)

    End Sub


    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        Me.SuspendLayout()

        check_changes()

        Refresh_TBBottom()
        Me.ResumeLayout(True)

    End Sub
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

            ' Clear discards all rows, including unsaved edits. If Fill then fails, the method
            ' exits after the message, and the grid keeps its old binding to the now empty
            ' dataset.
            DataSet3.Clear()

            SqlDataAdapter3.Fill(DataSet3)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = DataSet3.Tables(0).TableName
        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        TBBottom_Format()
    End Sub

    ''' <summary>
    ''' After any cell edit, the current row's mutiert_am is set to the current time and mutierer to
    ''' MitarbeiterNr. The columns are found by DataField, so these values are only set if the grid
    ''' shows those fields.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit

        ' Aktualisiert die Felder Mutiert am und Mutierer

        Dim i As Integer
        For i = 0 To TBBottom.Columns.Count - 1

            If TBBottom.Columns(i).DataField = "mutiert_am" Then
                TBBottom.Columns(i).Value = Now
            End If

            If TBBottom.Columns(i).DataField = "mutierer" Then
                TBBottom.Columns(i).Value = MitarbeiterNr
            End If


        Next
    End Sub
    ''' <summary>
    ''' The focused side may have at most one selected row. Each selected row on the other side
    ''' produces one insert. For example, with FokusLeft, the current function group and three
    ''' selected report groups give three inserts, each pairing the left id with one right id.
    ''' </summary>
    Private Sub Insert_TBBottom()

        Dim pcAktuelleVerknuepfung As New clsFunktionsgruppe_reportgruppe
        Dim pcDBKey As New clsMyKey_Tabelle()
        Dim lKey As Long
        Dim iAnzahlMarkierungLeft As Integer
        Dim iAnzahlMarkierungRight As Integer
        Dim iMaxAnzahlQuerys As Integer
        Dim iCounter As Integer
        Dim bNoting_Marked As Boolean
        Dim pcMarkedBookMarks As C1.Win.C1TrueDBGrid.SelectedRowCollection

        bNoting_Marked = False

        iAnzahlMarkierungLeft = TBLeft.SelectedRows.Count
        iAnzahlMarkierungRight = TBRight.SelectedRows.Count

        ' Max. Eine Markierung
        If (FokusLeft.Checked And iAnzahlMarkierungLeft > 1) Or (FokusRight.Checked And iAnzahlMarkierungRight > 1) Then
            MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' --------------------------------------------------------------------------------------------
        ' Maximale Anzahl Querys
        ' Fokus Left & Right markiert
        ' Fokuslinks: Eine Selektion
        ' Focusrechts Es können beliebig viele markiert sein
        ' Bsp. 1 Funk, 2 Repmo => 2 Insertquerys
        ' --------------------------------------------------------------------------------------------

        If FokusLeft.Checked Then
            iMaxAnzahlQuerys = iAnzahlMarkierungRight
            pcMarkedBookMarks = TBRight.SelectedRows
        Else
            iMaxAnzahlQuerys = iAnzahlMarkierungLeft
            pcMarkedBookMarks = TBLeft.SelectedRows
        End If

        ' Falls rechts oder links nicht markiert ist, wird der InsertQuery mit dem ersten Table Row ausgeführt
        If iMaxAnzahlQuerys = 0 Then
            bNoting_Marked = True
            iMaxAnzahlQuerys = iMaxAnzahlQuerys + 1
        End If


        Try
        For iCounter = 0 To iMaxAnzahlQuerys - 1

            ' The same object is reused for every insert, so every field is assigned again on each
            ' pass.
            pcAktuelleVerknuepfung.bAktiv = New SqlBoolean(True)
            pcAktuelleVerknuepfung.daErstellt_am = New SqlDateTime(Now)
            pcAktuelleVerknuepfung.daMutiert_am = New SqlDateTime(Now)
            pcAktuelleVerknuepfung.iMandantnr = New SqlInt32(MandantNr)
            pcAktuelleVerknuepfung.iMutierer = New SqlInt32(CInt(MitarbeiterNr))

            If FokusLeft.Checked Then
                pcAktuelleVerknuepfung.iFunktionsgruppeNr = New SqlInt32(CInt(TBLeft.Columns.Item(0).Value))

                If bNoting_Marked Then
                    pcAktuelleVerknuepfung.iReportgruppeNr = New SqlInt32(CInt(TBRight.Columns.Item(0).Value))
                Else
                    pcAktuelleVerknuepfung.iReportgruppeNr = New SqlInt32(CInt(TBRight.Columns.Item(0).CellValue(pcMarkedBookMarks(iCounter))))
                End If
            Else
                If bNoting_Marked Then
                    pcAktuelleVerknuepfung.iFunktionsgruppeNr = New SqlInt32(CInt(TBLeft.Columns.Item(0).Value))
                Else
                    pcAktuelleVerknuepfung.iFunktionsgruppeNr = New SqlInt32(CInt(TBLeft.Columns.Item(0).CellValue(pcMarkedBookMarks(iCounter))))
                End If
                pcAktuelleVerknuepfung.iReportgruppeNr = New SqlInt32(CInt(TBRight.Columns.Item(0).Value))

            End If

            pcDBKey.cpMainConnectionProvider = conn
            ' A new key is fetched for every row. CInt throws an OverflowException if the Long key
            ' exceeds the Int32 range.
            lKey = pcDBKey.get_dbkey("funktionsgruppe_reportgruppe")
            pcAktuelleVerknuepfung.iFunktionsgruppeReportgruppeNr = New SqlInt32(CInt(lKey))
            pcAktuelleVerknuepfung.cpMainConnectionProvider = conn
            ' The connection is opened and closed around each insert. If an insert throws, the
            ' rows inserted earlier stay in the database, and the exception leaves the method
            ' after Dispose, skipping the refresh below.
            conn.OpenConnection()
            Try
                pcAktuelleVerknuepfung.Insert()
            Finally
                conn.CloseConnection(True)
            End Try
        Next
        Finally
        pcAktuelleVerknuepfung.Dispose()
        End Try
        check_changes()
        ' This reloads DataSet3 from the database, so the new links appear. Unsaved edits in the
        ' bottom grid are offered for saving first and are dropped only if the user declines.
        Refresh_TBBottom()

    End Sub
    ''' <summary>
    ''' The result tells frmClose whether it may close, and tells check_changes whether to stop
    ''' asking. On failure, message 902 is shown and the rows in DataSet3 keep their pending state.
    ''' </summary>
    Private Function Save_Data() As Boolean

        Dim Result As Boolean = True

        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            Result = False
        End Try

        Return Result

    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' The toolbar buttons are dispatched by position: button 0 closes the form, button 1
        ' saves, and any other button throws an exception carrying message 901.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()

                'Daten aktualisieren
            Case 1
                Save_Data()

            Case Else

                Throw New Exception(MyMsg.Get_Meldungstext(901))

        End Select


    End Sub
End Class
