Option Explicit On 
Imports System.Data.sqlclient
Imports C1.Win.C1TrueDBGrid


''' <summary>
''' Edits links between staff (left grid) and function groups (right grid); the bottom grid shows
''' the existing links for the row selected on the side that has focus.
''' </summary>
Public Class frmMitarbeiterFunktionsgruppe
    Inherits ElneVex.EDOKA.frmRelEditor

    Public Sub LoadData()
        Dim cn As EDOKA.DB_Connection = New EDOKA.DB_Connection

        ' The designer connection string is replaced at runtime before the connection is opened,
        ' and the open connection is shared by all three adapters.
        SqlConnection1.ConnectionString = sConnectionString
        SqlConnection1.Open()

        ' Es sollen in den Listen A und B nur Elemente dargestellt werden, welche 
        ' unter Beachtung des Mandantsprinzips für den eingeloggten Mitarbeiter freigegeben sind.
        ' dieses Kriterium wird wie immer mit Hilfe eines Parameters in der WHERE-Bedingung abgebildet
        ' welches Funktionsprinzip dabei angewand wird wird an einem Beispiel deutlich:
        ' Kriterium: Mitarbeiter "X" darf keine Mitarbeiter der Mandanten "A" und "B" sehen
        '            Mitarbeiter "Y" darf keine Mitarbeiter des Mandanten "A"  sehen
        ' Bedingung für Mandaten: WHERE mandantnr not in (parameter1)
        ' parameter1 = A,B  für den Mitarbeiter "X"
        ' parameter1 = A    für den Mitarbeiter "Y"
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        ' Clearing drops the designer parameters, so only @mandantnr is sent, carrying the current
        ' client number.
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        TBLeft.DataSource = DataSet1
        TBLeft.DataMember = TableNameLeft

        ' Es sollen in den Listen A und B nur Elemente dargestellt werden, welche 
        ' unter Beachtung des Mandantsprinzips für den eingeloggten Mitarbeiter freigegeben sind.
        ' dieses Kriterium wird wie immer mit Hilfe eines Parameters in der WHERE-Bedingung abgebildet
        SqlDataAdapter2.SelectCommand.Parameters.Clear()
        SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        SqlDataAdapter2.Fill(DataSet2)
        TBRight.DataSource = DataSet2
        TBRight.DataMember = TableNameRight

        ' Es soll die Auswahlbedingung angezeigt werden mit Hilfe der Kopfzeilen der Gruppen
        ' Für die Intialisierung Tabellenspalte A,B und C aktualisieren
        SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)
        SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet2)

        ' Beschriftung der Group-Boxen
        'Meldung: "Klicken Sie ein Objekt und dann ein Objekt auf der anderen Seite, welches verkoüpft werden soll"
        UpdateGrpText(5038, 5039, 5040)

    End Sub

    ' Beim Klicken auf eine Zeile eine Tabelle soll die zweite Tabelle mit SQl Select neu geladen werden
    Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange

        ' Runs before the refresh because Refresh_TBBottom clears DataSet3, and unsaved link edits
        ' would otherwise be lost without a prompt.
        Call check_changes()

        ' Daten für die untere Tabelle anfordern
        If Not DataSet3.HasChanges Then Call Refresh_TBBottom()
    End Sub
    ' Beim Klicken auf eine Zeile eine Tabelle soll die zweite Tabelle mit SQl Select neu geladen werden
    Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange

        Call check_changes()

        ' Daten für die untere Tabelle anfordern
        If Not DataSet3.HasChanges Then Call Refresh_TBBottom()
    End Sub


    'Muss bei jeder Auswahländerung aufgerufen werden
    Sub Refresh_TBBottom()


        ' Without the clear, every refresh would add another @Fokus and @Key pair to the command.
        SqlDataAdapter3.SelectCommand.Parameters.Clear()

        If FokusLeft.Checked Then
            ' @Fokus 1 keys the select on the staff number from the first column of the left
            ' grid's current row; 2 keys it on the function group from the right grid.
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns(0).Value)
        Else
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
            SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns(0).Value)
        End If

        Try
            ' Fill adds to an existing table, so without the clear the rows from the previous
            ' selection would remain. If the fill throws, the grid is still rebound and shows
            ' whatever was loaded, possibly nothing.
            DataSet3.Clear()
            SqlDataAdapter3.Fill(DataSet3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        TBBottom.DataSource = DataSet3
        TBBottom.DataMember = TableNameBottom

        Call SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)
        Call TBBottom_Format()

    End Sub

    ''' <summary>
    ''' Stamps the change time and the current user on the edited row after every cell edit, so the
    ''' update command sends current values for these two columns.
    ''' </summary>
    Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit
        '
        ' Vor dem Speichern sind:
        ' Werte in die Spalten MUTIERT_AM und MUTIERER einzutragen
        ' Diese Spalten können daher in der unteren Tabelle nicht bearbeitet werden.
        Dim i As Integer
        For i = 0 To TBBottom.Columns.Count - 1
            If TBBottom.Columns(i).DataField = "mutiert_am" Then : TBBottom.Columns(i).Value = Now
            End If
            If TBBottom.Columns(i).DataField = "mutierer" Then
                TBBottom.Columns(i).Value = MitarbeiterNr
            End If
        Next
    End Sub

    Private Sub Insert_TBBottom()
        ' Speichert die markierten Datensaetze im Datenset der unteren Tabelle.
        Dim i As Integer

        Dim mfg As New ElneVex.edokadb.clsMitarbeiter_funktionsgruppe
        Dim mkey As New edokadb.clsMyKey_Tabelle

        ' Den Anzahl selektierten Datensaetzen bestimmen
        ' selektierte Rows des Objekts 1. ermitteln
        Dim objAnz1 As Integer = TBLeft.SelectedRows.Count
        ' selektierte Rows des Objekts 2. ermitteln
        Dim objAnz2 As Integer = TBRight.SelectedRows.Count

        Dim mySelectedRows As SelectedRowCollection

        ' Maximal 1 Objekte koennen markiert sein
        If FokusLeft.Checked And objAnz1 > 1 Or FokusRight.Checked And objAnz2 > 1 Then
            ' "Falsches Übergabeargument"
            MyMsg.show_standardmessage(4, vbExclamation)
            ' Ende der Funktion
            Exit Sub
        End If


        ' The loop runs over the selected rows of the side without focus; the focused side always
        ' supplies its current row.
        Dim selectCount As Integer
        If FokusLeft.Checked Then
            selectCount = objAnz2

            ' selektierte Rows des Objekts 2. ermitteln
            mySelectedRows = TBRight.SelectedRows


        Else
            selectCount = objAnz1
            mySelectedRows = TBLeft.SelectedRows
        End If

        Dim bNewRelation As Boolean
        ' With nothing selected on the other side, one link is made to that grid's current row.
        If selectCount = 0 Then : selectCount += 1 : bNewRelation = True
        End If

        For i = 0 To selectCount - 1

            mfg.bAktiv = True
            mfg.daErstellt_am = Now
            mfg.daMutiert_am = Now
            mfg.iMandantnr = MandantNr
            mfg.iMutierer = MitarbeiterNr

            If FokusLeft.Checked Then
                mfg.iMitarbeiternr = CInt(TBLeft.Columns(0).Value)
                ' Für den Fall, dass keine Rows selektiert waren und somit 
                ' flags.selectCount auf 1 gesetzt wurde muss für das rechte Control 
                ' die erste Row angesprochen werden
                If bNewRelation Then
                    mfg.iFunktionsgruppenr = CInt(TBRight.Columns(0).Value)
                Else
                    ' Reads the key from the selected row's index, not from the current row.
                    mfg.iFunktionsgruppenr = CInt(TBRight.Columns(0).CellValue(mySelectedRows(i)))
                End If
            Else
                ' Für den Fall, dass keine Rows selektiert waren und somit 
                ' flags.selectCount auf 1 gesetzt wurde muss für das linke Control 
                ' die erste Row angesprochen werden
                If bNewRelation Then
                    mfg.iMitarbeiternr = CInt(TBLeft.Columns(0).Value)
                Else
                    mfg.iMitarbeiternr = CInt(TBLeft.Columns(0).CellValue(mySelectedRows(i)))
                End If
                mfg.iFunktionsgruppenr = CInt(TBRight.Columns(0).Value)
            End If

            Dim newID As Long

            ' Ermittlung der neue ID mit Hilfe der Klasse clsMyKey_Tabelle
            ' Wichtig: Die richtige ID gibt der StoredProcedure der Klasse ("mfg") mit !
            mkey.cpMainConnectionProvider = conn
            ' Each link gets its own key from the key table before it is inserted, so a selection
            ' of 3 rows fetches 3 keys.
            newID = mkey.get_dbkey("mitarbeiter_funktionsgruppe")
            mfg.iMitarbeiter_funktionsgruppenr = newID

            mfg.cpMainConnectionProvider = conn
            conn.OpenConnection()
            ' The insert goes straight to the database rather than through DataSet3, so it never
            ' counts as a pending change; the refresh at the end is what shows the new links.
            Try
                mfg.Insert()
            Catch
                mfg.Dispose()
                Throw
            Finally
                conn.CloseConnection(True)
            End Try

        Next

        mfg.Dispose()
        Call Refresh_TBBottom()
    End Sub

    Private Function Save_Data() As Boolean
        '-----------------------------------
        ' Daten aus dem Dataset 3 speichern
        '-----------------------------------
        Save_Data = True
        Try
            SqlDataAdapter3.Update(DataSet3)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            ' A False result tells the Closing handler to keep the form open.
            Save_Data = False
        End Try
    End Function
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Select Case ToolBar1.Buttons.IndexOf(e.Button)


            Case 0 'Sichern, Schliessen
                ' Closing runs frmClose, which offers to save pending changes before the form
                ' closes.
                Me.Close()
            Case 1 'Sichern

                '-----------------------------------
                ' Daten aus dem Dataset 3 speichern
                '-----------------------------------
                Call Save_Data()

            Case Else
                ' Any button other than the first two raises an error.
                Throw New Exception(MyMsg.Get_Meldungstext(901))

        End Select
    End Sub


    Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' These names must match the table mappings of the three adapters, because the grids are
        ' bound by DataMember and the filled tables take the mapped names.
        TableNameLeft = "mitarbeiter"
        TableNameRight = "funktionsgruppe"
        TableNameBottom = "mitarbeiter_funktionsgruppe"

        ' Datenset auffuellen
        LoadData()

        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click
        Call check_changes()
        If Not DataSet3.HasChanges Then Call Insert_TBBottom()
    End Sub


    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'prüfen ob Daten geändert wurden
        If DataSet3.HasChanges Then
            'MessageBox: speichern?
            Select Case MyMsg.Show_MessageYesNoCancel(2)

                Case MsgBoxResult.No 'Close ohne Sichern
                    e.Cancel = False
                    Exit Sub
                Case MsgBoxResult.Yes


                    '-----------------------------------
                    ' Daten aus dem Dataset 3 speichern
                    '-----------------------------------
                    If Save_Data() Then
                        e.Cancel = False
                    Else
                        ' Keeps the form open when saving fails, so the edits are not lost.
                        e.Cancel = True
                    End If

                    Exit Sub
                Case MsgBoxResult.Cancel 'Close Abbrechen
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Edits are discarded when the user answers No; if saving fails the pending changes remain
    ''' and the caller skips reloading the bottom grid.
    ''' </summary>
    Private Sub check_changes()
        If DataSet3.HasChanges Then
            'MessageBox: speichern?
            Select Case MyMsg.Show_MessageYesNo(2)

                Case MsgBoxResult.No 'nicht sichern
                    DataSet3.RejectChanges()
                    Exit Sub
                Case MsgBoxResult.Yes

                    '-----------------------------------
                    ' Daten aus dem Dataset 3 speichern
                    '-----------------------------------
                    Call Save_Data()

                    Exit Sub
            End Select
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        '-----------------------------------
        ' Daten aus dem Dataset 3 speichern
        '-----------------------------------
        Call Save_Data()
    End Sub
End Class
