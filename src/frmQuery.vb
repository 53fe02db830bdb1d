Imports C1.Win.C1TrueDBGrid
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Data.SqlClient


Partial Public Class frmQuery

	Public Sub New()
		MyBase.New()
		'wird asugefuehrt um die Form zu aufbauen
		InitializeComponent()

	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		' Buttons are chosen by their position in the toolbar, so reordering or inserting buttons
		' changes which case runs; frmQuery_Load disables buttons 1, 5 and 6 by the same indexes.
		Select Case ToolBar1.Buttons.IndexOf(e.Button)
			Case 0 'verlassen
				Me.Close()
			Case 1 'Datei laden
				If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
					Load_File(OpenFileDialog1.FileName)
				End If
			Case 2 'Abfrage ausführen
				Run_Query()
			Case 3 'Text markieren und einen teil in die zwischenablage für excel
				copydata()
			Case 5   'Abfrage aus der Datenbank
				' The dialog is opened only for picking: new rows are blocked, and the query of
				' whatever row is current when it closes is copied into the editor.
				Dim f As New frmDomainSQLQueries
				f.DomainList.AllowAddNew = False
				f.ShowDialog()
				' If no row is current, reading the column fails and the editor keeps its old
				' text.
				Try
					Me.TextBox1.Text = CType(f.DomainList.Columns("query").Value, String)
				Catch
				End Try
				f.Dispose()
			Case 6 'Abfrage speichern
				Dim f As New frmDomainSQLQueries
				' The editor's text goes to the clipboard before the dialog opens, so it can be
				' pasted in there.
				Clipboard.SetDataObject(Me.TextBox1.Text)
				f.ShowDialog()
				f.Dispose()
			Case 8
				' Export only runs when the grid has rows; all rows are written with semicolons
				' between fields.
				If DokList.Splits(0).Rows.Count > 0 Then
					SaveFileDialog1.AddExtension = True
					SaveFileDialog1.DefaultExt = "csv"
					If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
						If SaveFileDialog1.FileName <> "" Then
							DokList.ExportToDelimitedFile(SaveFileDialog1.FileName, RowSelectorEnum.AllRows, ";")
						End If
					End If
				End If
		End Select
	End Sub

	''' <summary>
	''' Builds one line per selected row, with each column's cell text followed by a tab and each
	''' line ending in CR LF, so it pastes as a table into Excel. sRows starts as Nothing, which VB
	''' string concatenation treats as empty.
	''' </summary>
	Private Sub copydata()
		If DokList.SelectedRows.Count > 0 Then
			Dim sRows As String
			For Each row As Long In DokList.SelectedRows
				For Each column As C1.Win.C1TrueDBGrid.C1DataColumn In DokList.Columns
					sRows += column.CellText(CInt(row)) + vbTab
				Next
				sRows += vbCr & vbLf
			Next
			' False means the data is not kept on the clipboard after the application exits.
			Clipboard.SetDataObject(sRows, False)
		Else
		End If
	End Sub

	''' <summary>
	''' Runs the editor's text as the select command against sConnectionString and shows the first
	''' resulting table in the grid.
	''' </summary>
	Private Sub Run_Query()

		Try

			'Connection Setzen

			Dim oNewDap As New SqlClient.SqlDataAdapter(Me.TextBox1.Text, sConnectionString)

			Dim oDS As New DataSet

			Cursor = System.Windows.Forms.Cursors.WaitCursor

			oDS.Tables.Clear()
			oNewDap.Fill(oDS, "Daten")
			'bind on grid
			DokList.DataSource = Nothing
			' A statement that returns no rows creates no table, so Tables(0) throws; the message
			' is only shown when a table exists, and then the success box follows.
			Try
				DokList.DataSource = oDS.Tables(0)
				DokList.DataMember = oDS.Tables(0).TableName
			Catch bindEx As Exception
				' A query without a result set (an update, say) has no table to show.
				If oDS.Tables.Count > 0 Then MsgBox(bindEx.Message)
			End Try

			Cursor = System.Windows.Forms.Cursors.Default
			If oDS.Tables.Count < 1 Then
				MsgBox("Abfrage wurde erfolgreich beendet.")
			End If
		Catch ex As Exception
			Cursor = System.Windows.Forms.Cursors.Default
			MsgBox(ex.Message)
		End Try

	End Sub

	Private Sub frmQuery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.WindowState = FormWindowState.Maximized
		'Check if Sysdaminis
		If DivFnkt.MA_Is_Sysadmin(CType(MitarbeiterNr, Integer)) = False Then
			Me.ComboBox1.Visible = True
			Me.Label1.Visible = True
			Me.TextBox1.ReadOnly() = True
			Dim dtQueries As New DataTable
			dtQueries = get_queries(0)
			Me.ComboBox1.DataSource = dtQueries
			Me.ComboBox1.DisplayMember = "beschreibung"
			Me.ComboBox1.ValueMember = "query"
			If dtQueries.Rows.Count < 1 Then
				Me.ComboBox1.Text = "Keine Abfrage verfügbar"
			Else
				' Selecting the first entry fires SelectedIndexChanged, which puts its query into
				' the editor.
				Me.ComboBox1.SelectedIndex = 0
			End If
			Me.ToolBar1.Buttons(1).Enabled = False
			Me.ToolBar1.Buttons(5).Enabled = False
			Me.ToolBar1.Buttons(6).Enabled = False
		Else
			Me.ComboBox1.Visible = True
			Me.Label1.Visible = True
			Dim dtQueries As New DataTable
			dtQueries = get_queries(1)
			Me.ComboBox1.DataSource = dtQueries
			Me.ComboBox1.DisplayMember = "beschreibung"
			Me.ComboBox1.ValueMember = "query"
			If dtQueries.Rows.Count < 1 Then
				Me.ComboBox1.Text = "Keine Abfrage verfügbar"
			Else
				Me.ComboBox1.SelectedIndex = 0
			End If
		End If
	End Sub


	''' <summary>
	''' Reads the stored queries for the current employee and the given type through a stored
	''' procedure on the shared connection.
	''' </summary>
	Public Function get_queries(ByVal type As Integer) As DataTable

		Dim myCmd As New SqlClient.SqlCommand()
		Dim myDataTable As New DataTable
		Dim myDataAdapter As New SqlClient.SqlDataAdapter(myCmd)

		myCmd.CommandText = "dbo.sp_sqlqueries_select"
		myCmd.CommandType = CommandType.StoredProcedure
		myCmd.Connection = conn.scoDBConnection
		Try
			myCmd.Parameters.Add(New SqlClient.SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
			myCmd.Parameters.Add(New SqlClient.SqlParameter("@type", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, type))
			myDataAdapter.Fill(myDataTable)
			Return myDataTable

		Catch ex As Exception
			' Wraps any failure with the procedure name and keeps the original as the inner
			' exception.
			Throw New Exception("Dokument_Information_Wert::" + myCmd.CommandText + "::Error occured." + ex.Message, ex)
		Finally
			' Finally still runs after the Return above, so the command and adapter are disposed
			' in every case.
			myCmd.Dispose()
			myDataAdapter.Dispose()
		End Try


	End Function

	Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		' The empty Catch ignores a failed conversion, e.g. while binding, when SelectedValue may
		' not yet be the query text.
		Try
			Me.TextBox1.Text = CType(Me.ComboBox1.SelectedValue, String)
		Catch
		End Try
	End Sub


End Class
