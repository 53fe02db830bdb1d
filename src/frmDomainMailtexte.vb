''' <summary>
''' Edits the mailtexte rows of the current mandant in the grid of the inherited domain editor form.
''' On load it sets the connection string, fills DataSet1 with the rows for Globals.MandantNr, binds
''' the grid and refreshes the column titles. The toolbar, the menu and the closing check all save
''' through Save_Data, which writes every pending change in DataSet1 back through SqlDataAdapter1.
''' Closing with unsaved changes asks yes/no/cancel, and the form stays open on cancel or on a
''' failed save.
''' </summary>
Public Class frmDomainMailtexte
    Inherits ElneVex._frmDomainEditor

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmDomainMandant_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TableName = "mailtexte"
        Dim mConnection As EDOKA.DB_Connection = New EDOKA.DB_Connection()
        SqlConnection1.ConnectionString = Globals.sConnectionString
        ' Clearing first leaves the select command with exactly one @mandantnr value.
        SqlDataAdapter1.SelectCommand.Parameters.Clear()
        SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", Globals.MandantNr)
        SqlDataAdapter1.Fill(DataSet1)
        Me.DomainList.DataSource = DataSet1
        Me.DomainList.DataMember = Me.TableName
        Me.SpaltenTitel_Aktualisieren(DataSet1)
    End Sub


    '*** "Schliessen"- Button oder Menubutton wurde angeklickt->Formular Schliessen
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Index 0 closes the form, which still passes through the unsaved-changes check in
        ' frmClose; index 1 saves; any other button does nothing.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0
                Me.Close()
            Case 1
                Call Save_Data()
            Case Else
        End Select
    End Sub

    '*** Menu "Daten speichern" wurde ausgewählt-> alle geänderten Datensätze speichern
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Call Save_Data()
    End Sub

    '*** Fenster schliessen? Ungespeicherte Änderungen?
    Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If DataSet1.HasChanges Then
            Dim res As MsgBoxResult = MyMsg.Show_MessageYesNoCancel(2)
            If res = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If res = MsgBoxResult.Yes Then
                ' If the save fails, the close is cancelled so the edits stay in the form.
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

    '*** In Datenbank speichern
    Private Function Save_Data() As Boolean
        Dim blSaveData As Boolean = True
        Try
            SqlDataAdapter1.Update(DataSet1)
        Catch ex As Exception
            ' Any exception shows message 902 and returns False, which frmClose uses to keep the
            ' form open.
            MsgBox(MyMsg.Get_Meldungstext(902))
            blSaveData = False
        End Try
        Return blSaveData
    End Function

End Class
