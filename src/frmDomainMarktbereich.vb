Public Class frmDomainMarktbereich
    Inherits _frmDomainEditor

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu
    End Sub

	Private Sub cldDomainBerechtigung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TableName = "marktbereich"
		Dim dbCon As New ElneVex.EDOKA.DB_Connection
		SqlConnection1.ConnectionString = sConnectionString

		' SQL-Syntax setzen...
		SqlDataAdapter1.SelectCommand.Parameters.Clear()
		' Clear also drops the @RETURN_VALUE parameter from the designer and keeps a reload from
		' adding a second @mandantnr. Only the current client's rows are loaded.
		SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
		' ...und Daten auslesen.
		SqlDataAdapter1.Fill(DataSet1)

		DomainList.DataSource = DataSet1
		' This must match the "marktbereich" table mapping that Fill creates.
		DomainList.DataMember = TableName

		SpaltenTitel_Aktualisieren(DataSet1)
	End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Select Case ToolBar1.Buttons.IndexOf(e.Button)

            Case 0 'Verlassen
                Close()
            Case 1 'Sichern
                Save_Data()

        End Select

    End Sub

	' Reaktion auf das Verlassen des Formulars
	Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		If DataSet1.HasChanges Then

			' Meldung mit: "Wollen Sie die Daten sichern?"
			Select Case Globals.MyMsg.Show_MessageYesNoCancel(2)

				Case MsgBoxResult.No
					e.Cancel = False

				Case MsgBoxResult.Yes
					' The form closes only if saving succeeds, so a failed save keeps the edits.
					If Save_Data() Then
						e.Cancel = False
					Else
						e.Cancel = True
					End If

				Case MsgBoxResult.Cancel
					e.Cancel = True

			End Select

		End If

	End Sub

	' Datenquelle sichern
	Private Function Save_Data() As Boolean

		Dim retWert = True

		' Daten sichern
		Try
			' Any error shows message 902 and returns False. Rows not yet written keep their
			' changes.
			SqlDataAdapter1.Update(DataSet1)
		Catch ex As Exception
			MsgBox(Globals.MyMsg.Get_Meldungstext(902))
			retWert = False
		End Try

		Return retWert

	End Function
End Class
