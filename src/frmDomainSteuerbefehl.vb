Public Class frmDomainSteuerbefehl
    Inherits _frmDomainEditor
    Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intSpalte As Integer

        'Mittels Gobaler Variable bestimmen des Namens der Haupttabelle, da Abhängig von der Namespace
        TableName = "Steuerbefehle"
        'Datenbankverbindungb öffnen
        Dim DB As New EDOKA.DB_Connection
        'muss noch geöffnet werden, sonst gibts fehler
        SqlConnection1.ConnectionString = sConnectionString

        ' The designer binds @mandantnr to a column, so it is replaced here by a fixed value; only
        ' commands of the current client are loaded.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)

        ' The "Table" mapping puts the rows into "Steuerbefehle", which must match TableName for
        ' the grid's DataMember.
        SqlDataAdapter1.Fill(DataSet1)

        DomainList.DataSource = DataSet1
        DomainList.DataMember = TableName


        'Spaltentitel setzen
        Call SpaltenTitel_Aktualisieren(DataSet1)


        For intSpalte = 0 To DomainList.Columns.Count - 1
            'Standartvorgaben für einige Spalten
            If DomainList.Columns(intSpalte).DataField = "odbc" Then
                DomainList.Columns(intSpalte).DefaultValue = False
            End If

            If DomainList.Columns(intSpalte).DataField = "oledb" Then
                DomainList.Columns(intSpalte).DefaultValue = True
            End If

            If DomainList.Columns(intSpalte).DataField = "sqlclient" Then
                DomainList.Columns(intSpalte).DefaultValue = False
            End If
        Next

    End Sub

    'Klick auf Ende oder Sichern
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
            Handles ToolBar1.ButtonClick
        ' The button position decides the action, so reordering the toolbar changes what each
        ' button does.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 : Me.Close()
            Case 1 : Call Save_Data()
        End Select
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Call Save_Data()
    End Sub

    Private Function Save_Data() As Boolean
        Dim bSave_Data As Boolean = True

        Try
            ' If a row fails, Update throws and stops there; rows already written stay saved, and
            ' the rest keep their changes.
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            MsgBox(MyMsg.Get_Meldungstext(902))
            bSave_Data = False
        End Try

        Return bSave_Data
    End Function
    Private Sub frmDomainSteuerbefehl_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim YesNoCancel As MsgBoxResult

        'Prüfen, ob im DataSet noch nicht gespeicherte Daten vorhaden sind
        If DataSet1.HasChanges Then
            YesNoCancel = MyMsg.Show_MessageYesNoCancel(2)

            'Bei Nein nicht abspeichern aber noch schliessen
            If YesNoCancel = MsgBoxResult.No Then
                e.Cancel = False
            End If

            'Bei Ja erst versuchern, die Daten zu Speicher, wenn klappt dann schliessen 
            If YesNoCancel = MsgBoxResult.Yes Then
                ' If saving fails, the form stays open so unsaved edits are not lost.
                If Save_Data() Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If

            'Bei Abbruch nGbichts machen
            If YesNoCancel = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub

End Class
