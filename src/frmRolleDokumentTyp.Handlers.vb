' A form for linking rows of the left grid (rolle) to rows of the right grid (dokumenttyp), with
' the resulting link rows shown and edited in the bottom grid bound to DataSet3. On load, the
' table names are set first, LoadData fills the left grid, the right grid and the permission list,
' and SpaltenTitel_Aktualisieren applies captions, widths and checkbox styles from per-field
' metadata. Moving to another row in the left or right grid runs check_changes and then
' Refresh_TBBottom, which reloads the links for the current key of whichever side the focus radio
' buttons select. BtnConnect inserts new link rows through the mapping class, Save_Data writes
' edits in DataSet3 back through SqlDataAdapter3, and closing asks about unsaved changes. Window
' placement comes from a stored record keyed by Eintragnr and from WinPos.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Partial Public Class frmRolleDokumentTyp
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Name of the left grid's table, used as TBLeft.DataMember in LoadData, so it must be set
	''' before LoadData runs.
	''' </summary>
	Public Property TableNameLeft() As String

		Get
			Return m_TableNameLeft
		End Get

		Set(ByVal Value As String)
			m_TableNameLeft = Value
		End Set

	End Property


	Public Property TableNameRight() As String

		Get
			Return m_TableNameRight
		End Get

		Set(ByVal Value As String)
			m_TableNameRight = Value
		End Set

	End Property

	Public Property TableNameBottom() As String

		Get
			Return m_TableNameBottom
		End Get

		Set(ByVal Value As String)
			m_TableNameBottom = Value
		End Set

	End Property


	Public Property KeyLeft() As Long

		Get
			Return m_KeyLeft
		End Get

		Set(ByVal Value As Long)
			m_KeyLeft = Value
		End Set

	End Property

	Public Property KeyRight() As Long

		Get
			Return m_KeyRight
		End Get

		Set(ByVal Value As Long)
			m_KeyRight = Value
		End Set

	End Property

	''' <summary>
	''' Shown as the window title and, when the stored record loads, as MenuItem1's caption.
	''' </summary>
	Public Property Eintrag() As String

		Get
			Return m_Eintrag
		End Get

		Set(ByVal Value As String)
			m_Eintrag = Value
		End Set

	End Property

	''' <summary>
	''' Key used in FormSize to read the stored window geometry.
	''' </summary>
	Public Property Eintragnr() As Long

		Get
			Return m_Eintragnr
		End Get

		Set(ByVal Value As Long)
			m_Eintragnr = Value
		End Set

	End Property


	''' <summary>
	''' tblnr chooses the grid to format: 1 is TBLeft, 2 is TBRight and 3 is TBBottom, and any other
	''' value changes nothing. ds must hold at least one table, because Tables(0) is read before the
	''' branch. Each grid column is looked up by its DataField in tblname's metadata through a
	''' single Tabellenspalte object that is reused, so every setting comes from the latest
	''' getspalte call.
	''' </summary>
	Public Sub SpaltenTitel_Aktualisieren(ByVal tblnr As Integer, ByVal tblname As String _
		, ByVal ds As DataSet)
		Dim alleSpalten As EDOKA.MySpaltenTitel
		alleSpalten = New EDOKA.MySpaltenTitel

		Dim meineSpalte As EDOKA.Tabellenspalte
		meineSpalte = New EDOKA.Tabellenspalte

		Dim i As Integer
		Dim DT As DataTable = New DataTable
		DT = ds.Tables(0)

		If tblnr = 1 Then

			meineSpalte.Tabelle = tblname

			For i = 0 To TBLeft.Columns.Count - 1
				Dim nam As String
				nam = TBLeft.Columns.Item(i).DataField

				meineSpalte.Feld = nam
				meineSpalte.getspalte()

				' In the left grid, a column without a metadata caption keeps its old caption and
				' is only hidden with width 0. The right and bottom grids always overwrite the
				' caption, even with an empty one.
				If meineSpalte.spaltenname <> "" Then

					TBLeft.Columns.Item(i).Caption = meineSpalte.spaltenname

					If TBLeft.Columns.Item(i).Caption = "" Then
						TBLeft.Splits(0).DisplayColumns(i).Width = 0
					Else
						TBLeft.Splits(0).DisplayColumns(i).Width = meineSpalte.ColWith
					End If

					' Locked is only ever set and never cleared, so a column locked by an earlier
					' call stays locked.
					If meineSpalte.locked = True Then
						TBLeft.Splits(0).DisplayColumns(i).Locked = True
					End If

					If meineSpalte.AlsHacken = True Then
						TBLeft.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
					End If

					' "aktiv" always shows as a checkbox and new rows default to True, whatever
					' the metadata says.
					If TBLeft.Columns.Item(i).DataField = "aktiv" Then
						TBLeft.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
						TBLeft.Columns.Item(i).ValueItems.DefaultItem = -1
						TBLeft.Columns.Item(i).DefaultValue = True
						TBLeft.Columns.Item(i).FilterText = True
					End If

					' Now() is evaluated here, so new rows get the time of this formatting call,
					' not the time they are added.
					If TBLeft.Columns.Item(i).DataField = "erstellt_am" Then
						TBLeft.Columns.Item(i).DefaultValue = Now()
					End If

				Else
					TBLeft.Splits(0).DisplayColumns(i).Width = 0

				End If
			Next
		End If

		If tblnr = 2 Then

			meineSpalte.Tabelle = tblname

			For i = 0 To TBRight.Columns.Count - 1
				Dim nam As String
				nam = TBRight.Columns.Item(i).DataField

				meineSpalte.Feld = nam
				meineSpalte.getspalte()

				TBRight.Columns.Item(i).Caption = meineSpalte.spaltenname

				If TBRight.Columns.Item(i).Caption = "" Then
					TBRight.Splits(0).DisplayColumns(i).Width = 0
				Else
					TBRight.Splits(0).DisplayColumns(i).Width = meineSpalte.ColWith
				End If

				If meineSpalte.locked = True Then
					TBRight.Splits(0).DisplayColumns(i).Locked = True
				End If

				If meineSpalte.AlsHacken = True Then
					TBRight.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
				End If


				If TBRight.Columns.Item(i).DataField = "aktiv" Then
					TBRight.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
					TBRight.Columns.Item(i).ValueItems.DefaultItem = -1
					TBRight.Columns.Item(i).DefaultValue = True
					TBRight.Columns.Item(i).FilterText = True
				End If

				If TBRight.Columns.Item(i).DataField = "erstellt_am" Then
					TBRight.Columns.Item(i).DefaultValue = Now()
				End If


			Next
		End If

		If tblnr = 3 Then

			meineSpalte.Tabelle = tblname

			For i = 0 To TBBottom.Columns.Count - 1
				Dim nam As String
				nam = TBBottom.Columns.Item(i).DataField

				meineSpalte.Feld = nam
				meineSpalte.getspalte()

				TBBottom.Columns.Item(i).Caption = meineSpalte.spaltenname

				If TBBottom.Columns.Item(i).Caption = "" Then
					TBBottom.Splits(0).DisplayColumns(i).Width = 0
				Else
					TBBottom.Splits(0).DisplayColumns(i).Width = meineSpalte.ColWith
				End If

				If meineSpalte.locked = True Then
					TBBottom.Splits(0).DisplayColumns(i).Locked = True
				End If


				If meineSpalte.AlsHacken = True Then
					TBBottom.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
				End If


				If TBBottom.Columns.Item(i).DataField = "aktiv" Then
					TBBottom.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
					TBBottom.Columns.Item(i).ValueItems.DefaultItem = -1
					TBBottom.Columns.Item(i).DefaultValue = True
					TBBottom.Columns.Item(i).FilterText = True
				End If

				If TBBottom.Columns.Item(i).DataField = "erstellt_am" Then
					TBBottom.Columns.Item(i).DefaultValue = Now()
				End If

			Next
		End If


	End Sub


	''' <summary>
	''' Runs after SpaltenTitel_Aktualisieren for the bottom grid, so its settings win. "aktiv" is
	''' unlocked again even if the metadata locked it, and "zwingend" becomes a checkbox defaulting
	''' to True.
	''' </summary>
	Public Sub TBBottom_Format()

		Dim i As Integer
		For i = 0 To TBBottom.Columns.Count - 1

			If TBBottom.Columns.Item(i).DataField = "aktiv" Then
				TBBottom.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
				TBBottom.Columns.Item(i).DefaultValue = True
				TBBottom.Splits(0).DisplayColumns(i).Locked = False
			End If


			If TBBottom.Columns.Item(i).DataField = "zwingend" Then
				TBBottom.Columns.Item(i).ValueItems.Presentation = C1.Win.C1TrueDBGrid.PresentationEnum.CheckBox
				TBBottom.Columns.Item(i).ValueItems.DefaultItem = -1
				TBBottom.Columns.Item(i).DefaultValue = True
			End If

		Next
	End Sub


	''' <summary>
	''' The three numbers are text ids passed to MyTxt.gettext. LoadData passes 5032, 5033 and 5034.
	''' </summary>
	Public Sub UpdateGrpText(ByVal w1 As Integer, ByVal w2 As Integer, ByVal w3 As Integer)
		GrpLeft.Text = MyTxt.gettext(w1)
		GrpRight.Text = MyTxt.gettext(w2)
		GrpBottom.Text = MyTxt.gettext(w3)
	End Sub

	''' <summary>
	''' The left group takes half the client width. CInt rounds halves to even, so a width of 801
	''' gives 400.5, which becomes 400. The focus group and the connect button are then centred on
	''' Splitter1, and the bottom group fills Panel4 minus twice Panel2's height.
	''' </summary>
	Private Sub frmVerbEditor_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout

		GrpLeft.Width = CInt(Me.ClientSize.Width / 2)

		' Example: with Splitter1.Left 400 and a button width of 75, the result is 400 - 37.5 =
		' 362.5, which CInt rounds to 362.
		GrpFocus.Left = CInt(Splitter1.Left - (GrpFocus.Width / 2))
		BtnConnect.Left = CInt(Splitter1.Left - (BtnConnect.Width / 2))

		GrpBottom.Height = Panel4.Height - (Panel2.Height * 2)


	End Sub

	''' <summary>
	''' Only the connect button is re-centred here. GrpFocus stays where the last layout or resize
	''' put it.
	''' </summary>
	Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
		BtnConnect.Left = CInt(Splitter1.Left - (BtnConnect.Width / 2))
	End Sub

	Private Sub Splitter2_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter2.SplitterMoved

		BtnConnect.Left = CInt(Splitter1.Left - (BtnConnect.Width / 2))
		' Moving Splitter2 changes Panel4, so the bottom group height is computed again.
		GrpBottom.Height = Panel4.Height - (Panel2.Height * 2)

	End Sub

	Private Sub frmVerbEditor_WndChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		GrpLeft.Width = CInt(Me.ClientSize.Width / 2)

		GrpFocus.Left = CInt(Splitter1.Left - (GrpFocus.Width / 2))
		BtnConnect.Left = CInt(Splitter1.Left - (BtnConnect.Width / 2))

		GrpBottom.Height = Panel4.Height - (Panel2.Height * 2)

	End Sub


	''' <summary>
	''' Reads the stored geometry for Eintragnr. A zero value keeps the designer size or position.
	''' An exception at any step silently skips the remaining steps, including the menu caption.
	''' WinPos.Get_Position runs afterwards and can override all of it; its errors are ignored too.
	''' </summary>
	Public Sub FormSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim clsSysFktn As edokadb.clsSysadminfunktion
		clsSysFktn = New edokadb.clsSysadminfunktion

		Try
			clsSysFktn.cpMainConnectionProvider = conn
			clsSysFktn.iSysadminfnktnr = m_Eintragnr
			clsSysFktn.SelectOne()

			If clsSysFktn.iFleft.Value <> 0 Then
				Left = clsSysFktn.iFleft.Value
			End If

			If clsSysFktn.iFtop.Value <> 0 Then
				Top = clsSysFktn.iFtop.Value
			End If

			If clsSysFktn.iFwidth.Value <> 0 Then
				Width = clsSysFktn.iFwidth.Value
			End If

			If clsSysFktn.iFheight.Value <> 0 Then
				Height = clsSysFktn.iFheight.Value
			End If

			MenuItem1.Text = Eintrag
		Catch
		Finally

		End Try


		' Disposal happens after the Try, so it also runs when SelectOne or a property read
		' failed.
		clsSysFktn.Dispose()
		Text = Eintrag

		Try
			WinPos.Get_Position(Me)
		Catch
		Finally

		End Try

	End Sub


	Private Sub frmVerbEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		FokusLeft.Checked = True
		FokusRight.Checked = False

		Text = Eintrag

	End Sub

	''' <summary>
	''' The table names must be set before LoadData, which binds TBLeft through TableNameLeft. The
	''' left grid's captions are applied only after LoadData has bound it.
	''' </summary>
	Private Sub frmRolle_SysadminFunktion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		TableNameLeft = "rolle"
		TableNameRight = "dokumenttyp"
		TableNameBottom = "rolle_dokumenttyp"

		LoadData()

		SpaltenTitel_Aktualisieren(1, TableNameLeft, DataSet1)

		TBLeft.ScrollTips = True
		TBBottom.ScrollTips = True
		TBRight.ScrollTips = True

	End Sub

	Private Sub TBBottom_FetchScrollTips(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchScrollTipsEventArgs) _
	 Handles TBBottom.FetchScrollTips

		' Only the vertical bar gets a tip. e.Row is zero-based, so the first of 25 rows shows "1
		' / 25".
		Select Case e.ScrollBar

			Case C1.Win.C1TrueDBGrid.ScrollBarEnum.Vertical

				e.ScrollTip = e.Row + 1 & " / " & TBBottom.Splits(0).Rows.Count

		End Select

		e.TipStyle.ForeColor = Color.Blue

	End Sub


	Private Sub TBLeft_FetchScrollTips(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchScrollTipsEventArgs) _
	  Handles TBLeft.FetchScrollTips

		Select Case e.ScrollBar

			Case C1.Win.C1TrueDBGrid.ScrollBarEnum.Vertical

				e.ScrollTip = e.Row + 1 & " / " & TBLeft.Splits(0).Rows.Count

		End Select

		e.TipStyle.ForeColor = Color.Blue

	End Sub

	Private Sub TBRight_FetchScrollTips(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchScrollTipsEventArgs) _
 Handles TBRight.FetchScrollTips

		Select Case e.ScrollBar

			Case C1.Win.C1TrueDBGrid.ScrollBarEnum.Vertical

				e.ScrollTip = e.Row + 1 & " / " & TBRight.Splits(0).Rows.Count

		End Select

		e.TipStyle.ForeColor = Color.Blue

	End Sub


	''' <summary>
	''' Saves the window position on every close attempt, even one the other Closing handler
	''' cancels. Errors are ignored.
	''' </summary>
	Private Sub frmRolle_SysadminFunktion_Close(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

		Try
			WinPos.Set_Position(Me)
		Catch
		End Try
	End Sub


	Private Sub BtnConnect_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnConnect.Click

		Insert_TBBottom()

	End Sub

	''' <summary>
	''' Only asks when DataSet3 has pending changes. Yes saves and keeps the form open if Save_Data
	''' fails. Cancel always keeps it open. No closes without saving.
	''' </summary>
	Private Sub frmClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		If DataSet3.HasChanges Then
			Dim iAnswer As MsgBoxResult
			iAnswer = MyMsg.Show_MessageYesNoCancel(2)   ' Abbrechen
			If iAnswer = vbNo Then
				e.Cancel = False
			End If
			If iAnswer = MsgBoxResult.Yes Then
				If Save_Data() = True Then
					e.Cancel = False
				Else
					e.Cancel = True
				End If
			End If
			If iAnswer = vbCancel Then
				e.Cancel = True
			End If

		End If
	End Sub

	''' <summary>
	''' Repeats the Yes/No question while the user answers Yes and saving fails. Answering No leaves
	''' the changes pending, and the following Refresh_TBBottom then clears DataSet3, which discards
	''' them.
	''' </summary>
	Private Sub check_changes()

		If DataSet3.HasChanges Then
			Dim iAnswer As MsgBoxResult
			Do
				iAnswer = MyMsg.Show_MessageYesNo(2)
			Loop While iAnswer = vbYes AndAlso Not Save_Data()
		End If
	End Sub


	''' <summary>
	''' Replaces the right grid's contents with the hierarchy for root 1. The menu handlers below
	''' differ only in the root number (2, 4, 3). Captions are then taken from the "dokumentart"
	''' metadata instead of dokumenttyp. The shared field hierarchie holds the latest table.
	''' </summary>
	Private Sub MnuGesamt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGesamt.Click
		Try : DataSet2.Tables.Clear() : Catch : End Try

		Dim clsDart As edokaDB.clsMyDokumentart
		clsDart = New edokaDB.clsMyDokumentart

		clsDart.cpMainConnectionProvider = conn
		hierarchie = clsDart.SelectHierarchy_Parametrisierung_By_Root(1)

		TBRight.DataSource = hierarchie
		DataSet2.Tables.Add(hierarchie)

		SpaltenTitel_Aktualisieren(2, "dokumentart", DataSet2)

	End Sub

	Private Sub MnuKundendossier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuKundendossier.Click

		Try : DataSet2.Tables.Clear() : Catch : End Try
		Dim clsDart As edokaDB.clsMyDokumentart
		clsDart = New edokaDB.clsMyDokumentart

		clsDart.cpMainConnectionProvider = conn
		hierarchie = clsDart.SelectHierarchy_Parametrisierung_By_Root(2)
		TBRight.DataSource = hierarchie
		DataSet2.Tables.Add(hierarchie)

		SpaltenTitel_Aktualisieren(2, "dokumentart", DataSet2)

	End Sub

	Private Sub MnuErstellung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuErstellung.Click

		Try : DataSet2.Tables.Clear() : Catch : End Try

		Dim clsDart As edokaDB.clsMyDokumentart
		clsDart = New edokaDB.clsMyDokumentart

		clsDart.cpMainConnectionProvider = conn
		hierarchie = clsDart.SelectHierarchy_Parametrisierung_By_Root(4)
		TBRight.DataSource = hierarchie
		DataSet2.Tables.Add(hierarchie)

		SpaltenTitel_Aktualisieren(2, "dokumentart", DataSet2)

	End Sub


	Private Sub MnuHost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuHost.Click

		Try : DataSet2.Tables.Clear() : Catch : End Try

		Dim clsDart As edokaDB.clsMyDokumentart
		clsDart = New edokaDB.clsMyDokumentart

		clsDart.cpMainConnectionProvider = conn
		hierarchie = clsDart.SelectHierarchy_Parametrisierung_By_Root(3)
		TBRight.DataSource = hierarchie
		DataSet2.Tables.Add(hierarchie)

		SpaltenTitel_Aktualisieren(2, "dokumentart", DataSet2)

	End Sub


	Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		Me.Close()
	End Sub

	Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		Save_Data()
	End Sub


	''' <summary>
	''' Every query is filtered by MandantNr. DataSet1 feeds the left grid, DataSet5 the right grid,
	''' and DataSet4 the checked list, whose items carry berechtigungnr as value and bezeichnung as
	''' text.
	''' </summary>
	Sub LoadData()

		Dim ConnectionString As EDOKA.DB_Connection = New EDOKA.DB_Connection

		SqlConnection1.ConnectionString = sConnectionString

		SqlConnection1.Open()

		SqlDataAdapter1.SelectCommand.Parameters.Clear()
		SqlDataAdapter1.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
		SqlDataAdapter1.Fill(DataSet1)

		TBLeft.DataSource = DataSet1
		TBLeft.DataMember = TableNameLeft

		UpdateGrpText(5032, 5033, 5034)

		GroupBox1.Text = MyTxt.gettext(5041)   'Verfügbare Berechtigungen

		SqlDataAdapter5.SelectCommand.Parameters.Clear()
		SqlDataAdapter5.SelectCommand.Parameters.Add("@mandantnr", MandantNr)
		SqlDataAdapter5.Fill(DataSet5)

		TBRight.DataSource = DataSet5
		TBRight.DataMember = TableNameRight

		' The right grid's captions are set here. The left grid's are set by the Load handler
		' after this method returns.
		SpaltenTitel_Aktualisieren(2, TableNameRight, DataSet5)


		'ListBox holen:
		SqlDataAdapter2.SelectCommand.Parameters.Clear()
		SqlDataAdapter2.SelectCommand.Parameters.AddWithValue("@mandantnr", MandantNr)
		SqlDataAdapter2.Fill(DataSet4)
		CheckedListBox1.DataSource = DataSet4.Tables(0)
		CheckedListBox1.ValueMember = "berechtigungnr"
		CheckedListBox1.DisplayMember = "bezeichnung"


	End Sub

	''' <summary>
	''' Fires on every row or column change. Pending bottom edits are offered for saving first,
	''' because the refresh that follows clears DataSet3.
	''' </summary>
	Private Sub TBLeft_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBLeft.RowColChange

		check_changes()
		Refresh_TBBottom()

	End Sub

	Private Sub TBRight_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBRight.RowColChange

		check_changes()
		Refresh_TBBottom()

	End Sub

	Private Sub TBBottom_Click(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles TBBottom.RowColChange

		check_changes()
		CheckedListbox1_Selectedvalues()

	End Sub


	Sub Refresh_TBBottom()

		SqlDataAdapter3.SelectCommand.Parameters.Clear()

		If FokusLeft.Checked Then
			SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 1)
			SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBLeft.Columns.Item(0).Value)
		Else
			SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Fokus", 2)
			SqlDataAdapter3.SelectCommand.Parameters.AddWithValue("@Key", TBRight.Columns.Item(0).Value)
		End If


		Try

			' Clearing first stops links of the previous row from staying visible. A failed
			' fill is shown and leaves the grid empty.
			DataSet3.Clear()
			SqlDataAdapter3.Fill(DataSet3)
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try

		TBBottom.DataSource = DataSet3
		TBBottom.DataMember = TableNameBottom
		' SpaltenTitel_Aktualisieren must come before TBBottom_Format, or the format overrides
		' would be replaced by metadata settings.
		SpaltenTitel_Aktualisieren(3, TableNameBottom, DataSet3)

		TBBottom_Format()

		'bei jedem Refresh auch Checklistbox aktualisieren
		CheckedListbox1_Selectedvalues()

	End Sub

	''' <summary>
	''' After any cell edit, every column named mutiert_am or mutierer in the current row gets the
	''' current time and MitarbeiterNr.
	''' </summary>
	Private Sub TBBottom_Update(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles TBBottom.AfterColEdit

		Dim i As Integer

		For i = 0 To TBBottom.Columns.Count - 1

			If TBBottom.Columns.Item(i).DataField = "mutiert_am" Then
				TBBottom.Columns.Item(i).Value = Now()
			End If

			If TBBottom.Columns.Item(i).DataField = "mutierer" Then
				TBBottom.Columns.Item(i).Value = MitarbeiterNr
			End If

		Next

	End Sub


	''' <summary>
	''' Creates one link row per selected row on the side opposite the focus, always paired with the
	''' current row on the focused side. For example, with left focus and three selected right rows,
	''' three links to the current role are inserted. Selecting more than one row on the focused
	''' side only shows message 4. With nothing selected, one link joins the two current rows.
	''' </summary>
	Private Sub Insert_TBBottom()
		Dim max_links As Integer
		Dim max_rechts As Integer
		Dim anzahl As Integer
		Dim selektierteZeilen As C1.Win.C1TrueDBGrid.SelectedRowCollection

		Dim obj_mappingtable As edokadb.clsRolle_dokumenttyp
		obj_mappingtable = New edokadb.clsRolle_dokumenttyp

		Dim clsMyKey As edokadb.clsMyKey_Tabelle
		clsMyKey = New edokadb.clsMyKey_Tabelle

		max_links = TBLeft.SelectedRows.Count
		max_rechts = TBRight.SelectedRows.Count

		Dim newrecord As Boolean
		If (FokusLeft.Checked = True And max_links > 1) Or (FokusRight.Checked = True And max_rechts > 1) Then
			MyMsg.show_standardmessage(4, MsgBoxStyle.Exclamation)
		Else

			If FokusLeft.Checked Then	'update durch forschleife alle ausgewählten Rechts-Einträge
				anzahl = max_rechts
				selektierteZeilen = TBRight.SelectedRows
			Else
				anzahl = max_links
				selektierteZeilen = TBLeft.SelectedRows
			End If

			' The dummy count of 1 makes the loop run once, and newrecord switches it to the
			' current rows instead of the empty selection.
			If anzahl = 0 Then  'wenn kein Eintrag gewählt, trotzdem einen einfügen (Fenster neu geöffnet)
				anzahl = anzahl + 1
				newrecord = True
			End If

			Dim iKey As Long
			Dim i As Integer
			Try
			For i = 0 To anzahl - 1

				obj_mappingtable.bAktiv = New SqlBoolean(True)
				obj_mappingtable.daErstellt_am = New SqlDateTime(Now)
				obj_mappingtable.daMutiert_am = New SqlDateTime(Now)
				obj_mappingtable.iMandantnr = New SqlInt32(MandantNr)
				obj_mappingtable.iMutierer = New SqlInt32(CInt(MitarbeiterNr))

				If FokusLeft.Checked Then
					obj_mappingtable.iRollenr = New SqlInt32(CInt(TBLeft.Columns(0).Value))

					' erste gewählte Zeile soll gleich beim Aufruf der Maske mit datei verbunden sein
					If newrecord = True Then
						obj_mappingtable.iDokumenttypnr = New SqlInt32(CInt(TBRight.Columns(0).Value))
					Else
						' selektierteZeilen holds row indexes, so CellValue reads the key in
						' column 0 of the i-th selected row.
						obj_mappingtable.iDokumenttypnr = New SqlInt32(CInt(TBRight.Columns(0).CellValue(selektierteZeilen.Item(i))))
					End If
				Else
					If newrecord = True Then
						obj_mappingtable.iRollenr = New SqlInt32(CInt(TBLeft.Columns(0).Value))
					Else
						obj_mappingtable.iRollenr = New SqlInt32(CInt(TBLeft.Columns(0).CellValue(selektierteZeilen.Item(i))))
					End If

					obj_mappingtable.iDokumenttypnr = New SqlInt32(CInt(TBRight.Columns(0).Value))	' fix!
				End If

				' Every permission flag starts False. Only aktiv is True, so new links grant
				' nothing until they are edited in the bottom grid.
				obj_mappingtable.bAbschliessen = New SqlBoolean(False)
				obj_mappingtable.bAnzeigen = New SqlBoolean(False)
				obj_mappingtable.bErstellen = New SqlBoolean(False)
				obj_mappingtable.bBearbeiten = New SqlBoolean(False)
				obj_mappingtable.bLoeschen = New SqlBoolean(False)
				obj_mappingtable.bAusschluss = New SqlBoolean(False)
				obj_mappingtable.bMitarbeiter_gestattet = New SqlBoolean(False)
				obj_mappingtable.bVertraulich_gestattet = New SqlBoolean(False)
				obj_mappingtable.bChiffre_gestattet = New SqlBoolean(False)

				' key holen
				clsMyKey.cpMainConnectionProvider = conn
				' Each row gets its own key from get_dbkey before its insert.
				iKey = clsMyKey.get_dbkey("rolle_dokumenttyp")
				obj_mappingtable.iRolle_dokumenttyp_nr = New SqlInt32(CInt(iKey))

				obj_mappingtable.cpMainConnectionProvider = conn

				' The connection is opened and closed around each single insert. The Finally
				' closes it even when Insert throws, and that exception then leaves the method
				' before the refresh.
				conn.OpenConnection()

				Try
					obj_mappingtable.Insert()
				Finally
					conn.CloseConnection(True)
				End Try

			Next
			Finally
				obj_mappingtable.Dispose()
			End Try

			' After the inserts, pending edits are offered for saving and the bottom grid is
			' reloaded to show the new rows.
			check_changes()
			Refresh_TBBottom()

		End If
	End Sub


	''' <summary>
	''' Returns True unless SqlDataAdapter3.Update throws. On failure, message 902 is shown and
	''' False is returned, which frmClose and check_changes use to keep the user on the form.
	''' </summary>
	Private Function Save_Data() As Boolean

		Save_Data = True

		Try
			SqlDataAdapter3.Update(DataSet3)
		Catch ex As Exception
			MsgBox(MyMsg.Get_Meldungstext(902))  ' Achtung, update hat nicht geklappt!
			Save_Data = False
		End Try

	End Function

	Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

		' The button's position in the toolbar decides the action: 0 closes and 1 saves. Any other
		' button throws with message 901.
		Select Case ToolBar1.Buttons.IndexOf(e.Button)

			Case 0
				Me.Close()

			Case 1
				Save_Data()

			Case Else
				Throw New Exception(MyMsg.Get_Meldungstext(901))  ' Programmierfehler!

		End Select

	End Sub


End Class
