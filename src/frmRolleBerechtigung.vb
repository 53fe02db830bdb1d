Imports ElneVex.EDOKA
Imports ElneVex.edokadb
Imports C1.Win.C1Command
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.ComponentModel
Imports C1.Win.C1TrueDBGrid
''' <summary>
''' Edits the links between roles and permissions; the bottom grid shows the links of the current
''' row on the focused side, and only those links (DataSet3) are ever written back.
''' </summary>
Public Class frmRolleBerechtigung
    Inherits ElneVex.EDOKA.frmRelEditor

    Public Sub LoadData()

        Dim conn As EDOKA.DB_Connection
        conn = New EDOKA.DB_Connection
        'Name des Tabellenobjektes
        'Eigenschaften der Buchfüllung
        'Spezielle Eigenschaften der Buchfüllung in Anhängigkeit dessen um welchen Tabellenobjekt es sich handelt

        SqlConnection1.ConnectionString = Globals.sConnectionString
        ' Fill leaves an already open connection open, so this connection stays open after
        ' loading.
        SqlConnection1.Open()
        ' Clearing drops the designer parameters, including @RETURN_VALUE, so only the client
        ' filter is sent.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        ' DataMember must match the table names in the adapters' TableMappings ("rolle",
        ' "berechtigung"), or the grids bind to nothing.
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft


        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        UpdateGrpText(5042, 5043, 5044)

    End Sub

    ''' <summary>
    ''' Pending link edits are offered for saving first, because Refresh_TBBottom clears DataSet3
    ''' and would drop them.
    ''' </summary>
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange
        '-----------------------------------------------------------------------------------------------------
        'Läuft die Tabelle leer, so ist der Title von bezeichnung anpassen (Global, Mandant, ....)
        'Spezielle Eigenschaften auf die Daten in der linken Tabelle
        '-----------------------------------------------------------------------------------------------------
        check_changes()
        Refresh_TBBottom()
    End Sub
    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange
        '-----------------------------------------------------------------------------------------------------
        'Läuft die Tabelle leer, so ist der Title von bezeichnung anpassen (Global, Mandant, ....)
        'Spezielle Eigenschaften auf die Daten in der rechten Tabelle
        '-----------------------------------------------------------------------------------------------------

        check_changes()
        Refresh_TBBottom()
    End Sub

    Public Sub Refresh_TBBottom()
        SqlDataAdapter3.SelectCommand.Parameters.Clear()
        ' Fokus 1 selects links by the role key, Fokus 2 by the permission key; the key is the
        ' first column of the current row.
        If FokusLeft.Checked Then
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If

        Try
            ' DataSet3 is cleared before the fill, so a failed fill leaves the bottom grid empty
            ' rather than stale.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom

        SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)

        TBBottom_Format()
    End Sub

    ''' <summary>
    ''' Every column edit stamps the current row with the time and the user number, so both are sent
    ''' with the update.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        Dim i As Integer

        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(i).DataField = "mutiert_am" Then TBBottom.Columns(i).Value = Now
            If TBBottom.Columns(i).DataField = "mutierer" Then TBBottom.Columns(i).Value = Globals.MitarbeiterNr
        Next

    End Sub

    Private Sub Insert_TBBottom()
        'Hier muss je nach Connection eine Insert Methode ausgeführt werden
        'Hier befinden Sie sich im Insert Prozess der Linken Tabelledna bzw. der Einfüllung des Parameters der als Key 
        'für die Selektion der Einträge in der Tabelle TBBottom vorgesehen ist.
        Dim i As Integer
        Dim iLeft As Integer
        Dim iRigth As Integer
        Dim rsc As C1.Win.C1TrueDBGrid.SelectedRowCollection

        Dim obj As clsRolleberechtigung
        obj = New clsRolleberechtigung
        Dim mykey As clsMyKey_Tabelle
        mykey = New clsMyKey_Tabelle


        iLeft = TBLeft.SelectedRows.Count
        iRigth = TBRight.SelectedRows.Count

        ' The focused side may have at most one selected row, since every new link uses its
        ' current row; otherwise message 4 is shown and nothing is inserted.
        If (FokusLeft.Checked And iLeft > 1) Or (FokusRight.Checked And iRigth > 1) Then

            Globals.MyMsg.show_standardmessage(4, vbExclamation)
            Exit Sub
        End If

        If FokusLeft.Checked = True Then
            'Die Anbindung ist an ein Feature der Left Seite
            'und es werden deshalb Ansprüche auf der rechten Seite gestellt
            i = iRigth
            rsc = TBRight.SelectedRows
        Else
            'Die Anbindung ist an ein Feature der Right Seite
            'und es werden deshalb Ansprüche auf der linken Seite gestellt
            i = iLeft
            rsc = TBLeft.SelectedRows
        End If

        Dim leerSeite As Boolean

        ' With nothing selected on the other side, the loop runs once and takes that side's
        ' current row.
        If i = 0 Then
            'Die Anzahl der "markierten" Objekte ist 0 d.h. es ist kein Objekt markiert
            i = i + 1
            leerSeite = True
        End If


        'Für jedes Element auf der Seite des Fokus ist ein "infiles " muss ein eintrag in der zugewiesenen Datenbank getätigt werden.
        Dim ir As Integer

        ' One link per selected row, e.g. a focused role with three selected permissions gives
        ' three inserts, each with its own new key.
        Try
        For ir = 0 To i - 1
            ' The same object is reused for every row, so all fields are set again on each pass.
            obj.bAktiv = True
            obj.daErstellt_am = Now
            obj.daMutiert_am = Now


            obj.iMandantnr = Globals.MandantNr
            obj.iMutierer = Globals.MitarbeiterNr
            If FokusLeft.Checked Then
                obj.iRollenr = CInt(TBLeft.Columns(0).Value)

                If leerSeite Then
                    obj.iBerechtigungnr = CInt(TBRight.Columns(0).Value)
                Else
                    obj.iBerechtigungnr = CInt(TBRight.Columns(0).CellValue(rsc(ir)))
                End If

            Else
                If leerSeite Then
                    obj.iRollenr = CInt(TBLeft.Columns(0).Value)
                Else
                    obj.iRollenr = CInt(TBLeft.Columns(0).CellValue(rsc(ir)))

                End If
                obj.iBerechtigungnr = CInt(TBRight.Columns(0).Value)

            End If

            Dim neuKey As Long
            mykey.cpMainConnectionProvider = Globals.conn
            neuKey = mykey.get_dbkey(TableNameBottom)
            obj.iRolleberechtigungnr = neuKey

            obj.cpMainConnectionProvider = Globals.conn
            Globals.conn.OpenConnection()
            Try
                obj.Insert()
            Finally
                Globals.conn.CloseConnection(True)
            End Try

        Next
        Finally
            obj.Dispose()
        End Try
        ' Unsaved link edits are offered for saving first, because the refresh reloads the links
        ' from the database.
        check_changes()
        Refresh_TBBottom()


    End Sub

    ''' <summary>
    ''' Returns False only when the update throws, after showing message 902.
    ''' </summary>
    Private Function Save_Data() As Boolean

        Save_Data = True
        Try
            SqlDataAdapter3.Update(DataSet3)


        Catch ex As Exception
            MsgBox(Globals.MyMsg.Get_Meldungstext(902))
            Save_Data = False
        Finally
        End Try


    End Function

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        '/// --------------------------------------------------------------------------
        '/// Implementierung des Menuitems.
        Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 ' beenden
                Me.Close()
                Return
            Case 1
                Save_Data()

            Case Else
                Throw New Exception(Globals.MyMsg.Get_Meldungstext(901))
        End Select

    End Sub

    ''' <summary>
    ''' The table names must be set before LoadData, which binds the grids and column titles by
    ''' these names.
    ''' </summary>
    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Namen der Tables auf der Linken und der Rechten Seite
        TableNameLeft = "rolle"
        TableNameRight = "berechtigung"
        TableNameBottom = "rolleberechtigung"

        LoadData()

    End Sub
    Private Sub BtnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Insert_TBBottom()
    End Sub
    ''' <summary>
    ''' Yes closes only if saving succeeds, Cancel keeps the form open, No closes without saving.
    ''' </summary>
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '==============================================================================
        'Allgemeine Ereigniss Bearbeitung (Funktion) 
        'Auflösen von Connections (zur Datenbank), Daten und Bildschirmverbindungen
        Dim res As MsgBoxResult
        If Me.DataSet3.HasChanges = True Then
            res = Globals.MyMsg.Show_MessageYesNoCancel(2)
            If res = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If res = MsgBoxResult.Yes Then
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If res = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub check_changes()

        Dim r As MsgBoxResult

        If Me.DataSet3.HasChanges = True Then
            r = Globals.MyMsg.Show_MessageYesNo(2)
            ' Answering No leaves the changes, which the refresh that follows then discards.
            If r = MsgBoxResult.Yes Then Save_Data()
        End If
    End Sub


    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Save_Data()
    End Sub

End Class
