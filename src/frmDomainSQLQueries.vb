' Edits the rows of the sqlqueries table in a grid. On load, the form sets the connection string,
' passes MandantNr to the select command as @mandantnr, fills DataSet1 and binds DomainList to it.
' The toolbar and menu items either save through the adapter or close the form, and closing asks
' about unsaved changes first.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports EDOKA.Systemwartung

Public Class frmDomainSQLQueries
    Inherits _frmDomainEditor


	Public Sub New()
		MyBase.New()
        'dieser Aufruf ist für den Windows Form-Designer erforderlich.
		InitializeComponent()
    End Sub

	Private Sub frmDomainMandant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Name der Tabelle merken
		Me.TableName = "sqlqueries"
        '
        ' Connectionstring initialisieren
        '
        Dim oDBConn As New EDOKA.DB_Connection
        '
        ' Verbindung öffnen
        '
        Me.SqlConnection1.ConnectionString = sConnectionString
        '
        ' falls Mandant gewählt, nur die entsp. Teilnehmer anzeigen
        '
        Me.SqlDataAdapter1.SelectCommand.Parameters.Clear()
        Me.SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
        '
        Me.SqlDataAdapter1.Fill(Me.DataSet1)
        '
        Me.DomainList.DataSource = Me.DataSet1
        ' This binds the grid to the DataSet1 table whose name equals the TableName set above.
        Me.DomainList.DataMember = Me.TableName
		'
		Me.SpaltenTitel_Aktualisieren(Me.DataSet1)
        '
        ' Kontext-Menü (für Übernehmen...)
        '
        Me.DomainList.ContextMenu = ContextMenu1
	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' The button's position picks the action: index 0 closes and index 1 saves, while any
		' other button does nothing.
		Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
			Case 0
				Me.Close()
			Case 1
				Me.Save_Data()
		End Select
	End Sub

	Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		Me.Save_Data()
    End Sub
    ''' <summary>
    ''' Abschliessende Konsistenzprüfung: Sind alle Änderungen gespeichert worden
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmClose(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Dim Resultat As MsgBoxResult

        ' With no pending changes, the form closes without a prompt. No closes without saving, Yes
        ' closes only if the save succeeds, and Cancel keeps the form open.
        If Me.DataSet1.HasChanges = True Then
            Resultat = MyMsg.Show_MessageYesNoCancel(2)
            If Resultat = MsgBoxResult.No Then
                e.Cancel = False
            End If
            If Resultat = MsgBoxResult.Yes Then
                If Save_Data() = True Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            End If
            If Resultat = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub


    Private Function Save_Data() As Boolean

		Dim bResult As Boolean = True

		Try
            ' On any exception, this shows message 902 and returns False. The changes stay in
            ' DataSet1, so frmClose can keep the form open.
            Me.SqlDataAdapter1.Update(Me.DataSet1)
		Catch ex As Exception
			MsgBox(MyMsg.Get_Meldungstext(902))
			bResult = False
		End Try

		Return bResult

	End Function

	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		' Closing still runs frmClose's unsaved-change check.
		Me.Close()
	End Sub
End Class
