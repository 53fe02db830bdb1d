' Prepares the document-editing form either for a new document or for an existing one, depending
' on CreateDocument. The Load handler takes one of two paths. The create path gets a new key and
' defaults, then fills the partner from Partnernr. The edit path reads the document and partner
' records through the edokadb classes and fills the controls from their columns. Both paths use
' the shared conn provider and form-wide fields such as DokumentID, Partnernr, vibeachten and ii.
' Several loaded results are also handed to the WordLib instance w. The public properties must be
' set before the form is shown, because Load reads them.
Imports EDOKALib
Imports Microsoft.Office.Interop
Imports C1.Win.C1TrueDBGrid
Imports EdokaLib.MyTextes
Imports C1.Win.C1Input

Partial Public Class frmDokumentbearbeitungBC

	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Receives the Save_* results loaded here. The create path sets its history status to 0, while
	''' the edit path takes the status from a query.
	''' </summary>
	Dim w As New WordLib

    Public Property Dokument_Ist_Abgeschlossen() As Boolean
        Get
            Return m_dokument_ist_abgeschlossen
        End Get
        Set(ByVal Value As Boolean)
            m_dokument_ist_abgeschlossen = Value
        End Set
    End Property

    Public Property Dokumentinfobearbeiten() As Boolean
        Get
            Return m_dokumentinfobearbeiten
        End Get
        Set(ByVal Value As Boolean)
            m_dokumentinfobearbeiten = Value
        End Set
    End Property
    Public Property BarcodeID() As String
        Get
            Return m_barcodeid
        End Get
        Set(ByVal Value As String)
            m_barcodeid = Value
        End Set
    End Property

	Public Property Dokumenttypnr() As Int64
		Get
			Return m_dokumenttypnr
		End Get
		Set(ByVal Value As Int64)
			m_dokumenttypnr = Value
		End Set
	End Property

    Public Property CreateDocument() As Boolean
        Get
			Return m_createdocument
		End Get
		Set(ByVal Value As Boolean)
			m_createdocument = Value
		End Set
	End Property

	Public Property Profilnr() As Int64
		Get
			Return m_profilnr
		End Get
		Set(ByVal Value As Int64)
			m_profilnr = Value
		End Set
	End Property

	Public Property Profile() As DataTable
		Get
			Return m_profile
		End Get
		Set(ByVal Value As DataTable)
			m_profile = Value
		End Set
	End Property

	''' <summary>
	''' Reads and writes DokumentID directly, with no field of its own. Setting it before Load
	''' decides which document Formular_laden_Edit_Document reads.
	''' </summary>
	Public Property EditDokumentid() As String
		Get
			Return DokumentID
		End Get
		Set(ByVal Value As String)
			DokumentID = Value
		End Set
	End Property

	''' <summary>
	''' Load passes a non-empty value through CInt, so it is expected to hold a whole partner
	''' number. On the edit path it is overwritten with the document's own partner.
	''' </summary>
	Public Property Partnernr() As String
        Get
			Return m_Partnernr
		End Get
		Set(ByVal Value As String)
			m_Partnernr = Value
		End Set
	End Property

	Dim Importfilename As String = ""

	''' <summary>
	''' Formular_laden_Edit_Document sets these combos' SelectedValue from document columns.
	''' bereiche_sperren disables the Verantwortlich and status combos.
	''' </summary>
	Private WithEvents mcbverantwortlich As New MultiComboBox
	Private WithEvents mcbunterschriftlinks As New MultiComboBox
	Private WithEvents mcbunterschriftrechts As New MultiComboBox
	Private WithEvents mcbpostzustellung As New MultiComboBox
	Private WithEvents mcbkube As New MultiComboBox
    Private WithEvents mcbstatus As New MultiComboBox
    Private WithEvents mcbzust As New MultiComboBox
    Private WithEvents mcbteam As New MultiComboBox

    Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub
	''' <summary>
	''' Stores the import file name globally. Load checks that global value and switches the caption
	''' to the import title when it is non-empty.
	''' </summary>
	Public Sub New(ByVal importfilename As String)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		Globals.Dokument_Importfilename = importfilename
		Use_Importfile = True
	End Sub

	Dim ErsetzenMoeglich As Boolean = False
	Dim progress As New frmProgress

	Private m_edex_folgestatus As Integer = 0
	Public Property Edex_Folgestatus() As Integer
		Get
			Return m_edex_folgestatus
		End Get
		Set(ByVal Value As Integer)
			m_edex_folgestatus = Value
		End Set
	End Property

	Private m_notfall As Boolean = False
	''' <summary>
	''' The setter also forces CreateDocument to True, even when the value assigned is False. Any
	''' assignment therefore sends Load down the create path.
	''' </summary>
	Public Property Notfallimport() As Boolean
		Get
			Return m_notfall
		End Get
		Set(ByVal Value As Boolean)
			m_notfall = Value
			CreateDocument = True
		End Set
	End Property

	''' <summary>
	''' On_Load stays True while the controls are filled and is reset only after
	''' check_other_adresses. The progress window is shown first, with its bar at 10, then 20 after
	''' the create defaults.
	''' </summary>
	Private Sub frmDokumentbearbeitung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		TabControl2.TabPages.Remove(TabPage5)
		If Globals.Dokument_Importfilename <> "" Then
			Me.Text = "Dokumenterstellung - Import-Dokument"
		End If

		progress.Bar1a.Value = 10
		progress.Info.Text = "Vorbereitung Dokumenterstellung"
		progress.Refresh()
		progress.Show()
		progress.Refresh()

		On_Load = True
		save_stv = stv


		' The create path only fills the partner when Partnernr is non-empty and Ist_Berechtigt
		' allows this document type for the current employee and partner.
		If CreateDocument Then

			Formular_Laden_Create_Document()
			progress.Bar1a.Value = 20
			progress.Refresh()

			If Partnernr <> "" Then
				If Globals.DivFnkt.Ist_Berechtigt(Dokumenttypnr, MitarbeiterNr, CInt(Partnernr), "", 2, 0, 0, 0) Then

					Dim x As New FrmPartnersuche
					x.Dokumenterstellen = True
					x.Partner_Suche((Partnernr), 1)

					' Str puts a leading space before non-negative numbers. When the search yields
					' partner 0 and an empty short name, the text becomes " 0 " and is cleared
					' below.
					txtPartnerInhaber.Text = Str(x.PartnerNr) & " " & x.PartnerKurzbezeichnnung

					If txtPartnerInhaber.Text = " 0 " Then
						txtPartnerInhaber.Text = ""
					End If
					txtPartnerInhaberNr.Text = x.PartnerNr

					txtPartnerZusteller.Text = get_partnerzusteller(x.PartnerNr)
					Me.TabControl2.Enabled = True
					vibeachten = x.VIBeachten
					x.Dispose()
					' Runs only here, after the partner number and VI flag are known, because the
					' check works on Partnernr.
					Banklagernd_Check()
				Else

				End If
			Else

			End If

			' Val of an empty partner box gives 0. When the partner is an EDOKA prospect, the
			' customer-advisor combo is preset to the current employee.
			If Globals.DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then

				cbKube.SelectedValue = Globals.MitarbeiterNr


			End If
		Else

			Formular_laden_Edit_Document()
			Dim dtbarcode As New DataTable
			' The first cell of query 11 is the barcode. LTrim removes the space Str adds, so 123
			' becomes " 123" and then "123".
			dtbarcode = Generic_Select(11)
			If dtbarcode.Rows.Count > 0 Then
				BarcodeID = LTrim(Str(dtbarcode.Rows(0).Item(0)))
			End If
			dtbarcode.Dispose()
		End If

		' A document with a barcode, or opened only to edit its info, hides the checkbox for
		' showing document values.
		If BarcodeID <> "" Or Dokumentinfobearbeiten Then
			Me.cdokumentwerteanzeigen.Visible = False
		Else
			Me.cdokumentwerteanzeigen.Visible = True
		End If
		check_other_adresses(Partnernr)
		On_Load = False
		' Locking runs after On_Load is reset. It hides the document-values checkbox again,
		' overriding the choice made above.
		If Dokument_Ist_Abgeschlossen Then
			bereiche_sperren()
		End If
		If vibeachten Then
			Me.PicVIBeachten.Visible = True
			Me.LabelVIBeachten.Visible = True
		Else
			Me.PicVIBeachten.Visible = False
			Me.LabelVIBeachten.Visible = False
		End If
	End Sub

	''' <summary>
	''' check_banklagernd returns 0 when no bank-held mail applies. The dialog only opens for
	''' customer documents that are not internal. Cases 1 and 2 open the same dialog with the
	''' dossier option preselected. If the user leaves that option checked, Use_BL_Status is set.
	''' Errors are swallowed, and the connection is closed in Finally either way.
	''' </summary>
	Private Sub Banklagernd_Check()
		Dim lagernd As Integer = check_banklagernd()
		If lagernd = 0 Then
			Exit Sub
		End If
		Dim dokt As New edokadb.clsDokumenttyp
		dokt.cpMainConnectionProvider = conn
		dokt.iDokumenttypnr = New SqlTypes.SqlInt32(Dokumenttypnr)
		dokt.SelectOne()
		' The type record is disposed before each early exit as well as on the normal path.
		If Not dokt.bKundenDokument.Value Then
			dokt.Dispose()
			Exit Sub
		End If
		If dokt.bIntern.Value Then
			dokt.Dispose()
			Exit Sub
		End If
		dokt.Dispose()
		Try
			Select Case lagernd
				Case 1
					Dim bl As New frmBanklagerndverarbeitung(CInt(Partnernr), True)
					bl.rbbckbldossier.Checked = True
					bl.rbbckversand.Checked = False
					bl.ShowDialog()
					If bl.rbbckbldossier.Checked Then
						Use_BL_Status = True
					End If
					bl.Dispose()
				Case 2
					Dim bl As New frmBanklagerndverarbeitung(CInt(Partnernr), True)
					bl.rbbckbldossier.Checked = True
					bl.rbbckversand.Checked = False
					bl.ShowDialog()
					If bl.rbbckbldossier.Checked Then
						Use_BL_Status = True
					End If
					bl.Dispose()
			End Select
		Catch
		Finally
			Try
				conn.CloseConnection(True)
			Catch
			End Try
		End Try
	End Sub
	''' <summary>
	''' Tooltip texts come from MyTxt by text number.
	''' </summary>
	Private Sub settooltip()
		Dim ttip As New ToolTip

		ttip.SetToolTip(cbmoeglicheStati, MyTxt.gettext(22000))
		ttip.SetToolTip(btnPartnerInhaber, MyTxt.gettext(22001))
		ttip.SetToolTip(Button1, MyTxt.gettext(22002))


	End Sub

	''' <summary>
	''' Used for a closed document: it disables the partner button, the group boxes, the permission
	''' panel, the responsible-person and status selectors, and the value grid.
	''' </summary>
	Private Sub bereiche_sperren()
		btnPartnerInhaber.Enabled = False
		GroupBox1.Enabled = False
		GroupBox2.Enabled = False
		GroupBox3.Enabled = False
		GroupBox4.Enabled = False
		GroupBox5.Enabled = False
		GroupBox10.Enabled = False
		GroupBox11.Enabled = False
		GroupBox12.Enabled = False
		GroupBox9.Enabled = False
		Button2.Enabled = False
		pnlBerechtigungen.Enabled = False
		'Z8668
		cbVerantwortlich.Enabled = False
		mcbverantwortlich.Enabled = False
		cbdokumentstatus.Enabled = False
		mcbstatus.Enabled = False
		DokWertList.Enabled = False

		cdokumentwerteanzeigen.Visible = False
	End Sub

	''' <summary>
	''' Opens the connection and keeps it open through the value-grid setup, closing it after the
	''' grid widths are set. The document record is selected again after the partner is read, and
	''' SelectOne's return value is handed to w.Save_Dokument.
	''' </summary>
	Private Sub Formular_laden_Edit_Document()

		Dim dok As New edokadb.clsDokument
		dok.cpMainConnectionProvider = conn


		conn.OpenConnection()
		dok.sDokumentid = New SqlTypes.SqlString(EditDokumentid)

		dok.SelectOne()

		dok.cpMainConnectionProvider = conn
		dok.sDokumentid = New SqlTypes.SqlString(EditDokumentid)

		NewDokumentID = EditDokumentid

		' The integer partner number is stored as text in Partnernr, which check_other_adresses
		' later receives in Load.
		Partnernr = dok.iNrpar00.Value
		dok.SelectOne()
		w.Save_Dokument = dok.SelectOne


		Dokumenttypnr = dok.iDokumenttypnr.Value
		DokumentID = dok.sDokumentid.Value
		Load_Defaults()

		Dim part As New edokadb.clsPartner
		part.cpMainConnectionProvider = conn
		part.iNRPAR00 = dok.iNrpar00

		part.SelectOne()
		txtPartnerInhaber.Text = Str(part.iNRPAR00.Value) & " " & part.sBKPAR00.Value
		txtPartnerInhaberNr.Text = part.iNRPAR00.Value
		txtPartnerZusteller.Text = get_partnerzusteller(part.iNRPAR00.Value)
		' The partner counts as VI-relevant when CDVIG00 is "Y", AZEPL00 is above 1, or CDVSA00 is
		' set. Any one of these is enough.
		If part.sCDVIG00.Value = "Y" Or part.iAZEPL00.Value > 1 Or part.bCDVSA00.Value Then

			vibeachten = True
		Else
			vibeachten = False
		End If
		part.Dispose()


		ii = dok.iPostzustellung.Value
		mcbpostzustellung.SelectedValue = ii

		' The same iZustaendiger value goes to the customer-advisor combo or to the
		' responsible-person combo, depending on bZustaendig_kube.
		If dok.bZustaendig_kube.Value Then


			ii = dok.iZustaendiger.Value
			mcbkube.SelectedValue = ii

		Else

			ii = dok.iZustaendiger.Value
			mcbzust.SelectedValue = ii
		End If

		ii = dok.iVerantwortlich.Value
		' Numbers above 9950 are replaced by the current employee, so 9951 shows the logged-in
		' user. saveverantwortlicher keeps the replaced value, not the stored one.
		If ii > 9950 Then
			'Z8668
			ii = MitarbeiterNr
		End If
		mcbverantwortlich.SelectedValue = ii
		saveverantwortlicher = ii

		savestatus = dok.iStatusnr.Value
		ii = dok.iUnterschriftlinks.Value

		mcbunterschriftlinks.SelectedValue = ii


		ii = dok.iUnterschriftrechts.Value
		mcbunterschriftrechts.SelectedValue = ii
		cGesperrt.Checked = dok.bGesperrt.Value


		txtBemerkung.Text = dok.sBemerkung.Value


		txtBezeichnung.Text = dok.sBezeichnung.Value

		rbZustaendigKube.Checked = dok.bZustaendig_kube.Value

		cvertraulich.Checked = dok.bVertraulich.Value

		txtZustelladresse.Text = dok.sZustelladresse.Value
		txtAnredeZusteller.Text = dok.sAnredezustelladresse.Value

		RBZustaendigZustaendiger.Checked = Not (dok.bZustaendig_kube.Value)

		' teamzustaendig must be set before refresh_team. If selecting the stored team throws, the
		' first team entry is used.
		teamzustaendig = dok.iZustaendiger.Value
		refresh_team()
		Try
			mcbteam.SelectedValue = dok.iMutierertieam.Value
		Catch
			mcbteam.SelectedIndex = 0
		End Try


		' A creation date that can't be assigned falls back to now. An archive date that fails
		' falls back to the creation date just set.
		Try
			DateTimePicker1.Value = dok.daErstellungsdatum.Value
		Catch
			DateTimePicker1.Value = Now
		End Try
		Try
			DateTimePicker3.Value = dok.daArchivierungsdatum.Value
		Catch
			DateTimePicker3.Value = DateTimePicker1.Value
		End Try

		Try
            ' A deadline of 01.01.1900 is treated as no deadline, and the picker is left empty
            ' with DBNull.
            If dok.daTermin.Value = CDate("01.01.1900") Then
                DateTimePicker2.ResetText()
                DateTimePicker2.Value = DBNull.Value
            Else
                DateTimePicker2.Value = dok.daTermin.Value
            End If
		Catch
			DateTimePicker2.Value = DBNull.Value
		End Try


		dok.Dispose()


		' Each call to Dokumentersetzen_Laden builds its own table. The one bound to ColdList is
		' therefore a different table from the one handed to w.
		Dokumentersetzen = Dokumentersetzen_Laden()

		w.save_dokumentersetzen = Dokumentersetzen_Laden()

		Me.ColdList.DataSource = Dokumentersetzen
		DivFnkt.SpaltenTitel_Aktualisieren(ColdList, Dokumentersetzen, "dokumentersetzen")

		Notizen = Notizen_Laden()

		w.Save_Notizen = Notizen_Laden()


		Notizlist.DataSource = Notizen
		DivFnkt.SpaltenTitel_Aktualisieren(Notizlist, Notizen, "notizen")

		w.Save_Dokumentwerte = Generic_Select(10)
		' Clearing the rows and tables first guarantees that Tables(0) is the freshly loaded value
		' list that the grid binds to.
		DataSet1.Clear()

		DataSet1.Tables.Clear()


		DataSet1.Tables.Add(DokumentwertListe_laden())


		DokWertList.DataSource = DataSet1
		DokWertList.DataMember = DataSet1.Tables(0).TableName

		' Only the first three columns stay visible: the name, the checkbox column and the value.
		For i = 3 To DokWertList.Columns.Count - 1
			DokWertList.Splits(0).DisplayColumns(i).Visible = False
		Next

		DokWertList.AllowFilter = True
		DokWertList.FilterActive = False
		' Every column filter is cleared. Only the userinterface column gets the filter text True.
		For i = 0 To DokWertList.Columns.Count - 1
			DokWertList.Columns(i).FilterText = ""
			If DokWertList.Columns(i).DataField = "userinterface" Then DokWertList.Columns(i).FilterText = True
		Next
		DokWertList.Splits(0).DisplayColumns(0).Width = 110
		DokWertList.Splits(0).DisplayColumns(1).Width = 60
		DokWertList.Columns.Item(1).ValueItems.Presentation = PresentationEnum.CheckBox
		DokWertList.Splits(0).DisplayColumns(0).Locked = True
		DokWertList.Splits(0).DisplayColumns(2).Width = 160
		conn.CloseConnection(True)

		w.Save_ColdIndex = Generic_Select(9)

		Me.TabControl2.Enabled = True
		Dim historystatus As DataTable
		historystatus = Generic_Select(12)
		' Expects query 12 to return at least one row; its first cell is the history status.
		w.save_historystatus = historystatus.Rows(0).Item(0)
		historystatus.Dispose()
	End Sub

	''' <summary>
	''' On the create path an empty id is passed, so rows come only for an existing document id.
	''' Errors are rethrown with the procedure name. The command and adapter are disposed, but the
	''' returned table is not.
	''' </summary>
	Private Function Dokumentersetzen_Laden() As DataTable

		Dim sprocCommand As New SqlClient.SqlCommand
		Dim dt As New DataTable
		Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sprocCommand)

		sprocCommand.CommandText = "dbo.sp_dokumentersetzen_select"
		sprocCommand.CommandType = CommandType.StoredProcedure
		sprocCommand.Connection = conn.scoDBConnection
		Try

			If CreateDocument Then

				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
			Else
				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
			End If
			da.Fill(dt)
			Return dt
		Catch e As Exception
			Throw New System.Exception("Dokument_Information_Wert::" & sprocCommand.CommandText & "::Error occured." & e.Message, e)

		Finally
			sprocCommand.Dispose()
			da.Dispose()
		End Try

	End Function
	''' <summary>
	''' Uses the same create-or-edit id rule and error wrapping as Dokumentersetzen_Laden, for the
	''' document's notes.
	''' </summary>
	Private Function Notizen_Laden() As DataTable

		Dim sprocCommand As New SqlClient.SqlCommand
		Dim dt As New DataTable
		Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sprocCommand)

		sprocCommand.CommandText = "dbo.SP_Dokument_Notizen_select"
		sprocCommand.CommandType = CommandType.StoredProcedure
		sprocCommand.Connection = conn.scoDBConnection
		Try

			If CreateDocument Then

				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
			Else
				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
			End If
			da.Fill(dt)
			Return dt
		Catch e As Exception
			Throw New System.Exception("Dokument_Information_Wert::" & sprocCommand.CommandText & "::Error occured." & e.Message, e)

		Finally
			sprocCommand.Dispose()
			da.Dispose()
		End Try

	End Function

	''' <summary>
	''' Same pattern for the document assignments. The function has no declared type, so it returns
	''' the table as Object.
	''' </summary>
	Private Function Dokumentzuordnungen_Laden()

		Dim sprocCommand As New SqlClient.SqlCommand
		Dim dt As New DataTable
		Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sprocCommand)

		sprocCommand.CommandText = "dbo.SP_Dokumentzuordnungen_select"
		sprocCommand.CommandType = CommandType.StoredProcedure
		sprocCommand.Connection = conn.scoDBConnection
		Try

			If CreateDocument Then

				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
			Else
				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
			End If
			da.Fill(dt)
			Return dt
		Catch e As Exception
			Throw New System.Exception("Dokument_Information_Wert::" & sprocCommand.CommandText & "::Error occured." & e.Message, e)

		Finally
			sprocCommand.Dispose()
			da.Dispose()
		End Try

	End Function
	''' <summary>
	''' The create path sends an empty id with the document type. The edit path sends the id with
	''' type 0. Errors are shown in a message box before being rethrown.
	''' </summary>
	Private Function Dokumentinfomeldungen_laden()
		Dim sprocCommand As New SqlClient.SqlCommand
		Dim dt As New DataTable
		Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sprocCommand)

		sprocCommand.CommandText = "dbo.SP_Dokumentinfomeldung_select"
		sprocCommand.CommandType = CommandType.StoredProcedure
		sprocCommand.Connection = conn.scoDBConnection
		Try

			If CreateDocument Then

				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
			Else
				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
				sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
			End If
			da.Fill(dt)
			Return dt
		Catch e As Exception
			MsgBox(e.Message)
			Throw New System.Exception("Dokumentinfomeldung_Wert::" & sprocCommand.CommandText & "::Error occured." & e.Message, e)

		Finally
			sprocCommand.Dispose()
			da.Dispose()
		End Try

	End Function
	''' <summary>
	''' Always passes the current DokumentID and type with CreateNew 0. Column 2 of each row is then
	''' overwritten with the Avaloq value whose name matches.
	''' </summary>
	Private Function DokumentwertListe_laden() As DataTable
		Dim sprocCommand As New SqlClient.SqlCommand
		Dim dt As New DataTable
		Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sprocCommand)

		sprocCommand.CommandText = "dbo.SP_Dokumentbearbeitung_Dokumentwerte"
		sprocCommand.CommandType = CommandType.StoredProcedure
		sprocCommand.Connection = conn.scoDBConnection
		Dim avd As AvaloqDokumentWert

		Try


			sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, DokumentID))
			sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Dokumenttypnr))
			sprocCommand.Parameters.Add(New SqlClient.SqlParameter("@CreateNew", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))

			da.Fill(dt)

			For i = 0 To dt.Rows.Count - 1
				If dt.Rows(i).Item(0) IsNot DBNull.Value Then
					' The lookup takes the row's name and technical name (columns 0 and 12). A row whose
					' first column is null leaves avd as Nothing.
					avd = avqwerte.getAvaloqDokumentWertByName(avqwerte.ADokumentwerte, dt.Rows(i)(0).ToString, dt.Rows(i)(12).ToString)
				End If
				If avd IsNot Nothing Then
					dt.Rows(i).Item(2) = avd.value
				End If
				' Resetting avd makes sure a row with a null name doesn't reuse the previous row's
				' match.
				avd = Nothing

			Next

			Return dt
		Catch e As Exception
			Throw New System.Exception("Dokument_Information_Wert::" & sprocCommand.CommandText & "::Error occured." & e.Message, e)

		Finally
			sprocCommand.Dispose()
			da.Dispose()
		End Try

	End Function

	''' <summary>
	''' Creates the new document's key before the defaults are loaded, and sets w's history status
	''' to 0 because a new document has no history.
	''' </summary>
	Private Sub Formular_Laden_Create_Document()

		NewDokumentID = DivFnkt.Generate_Key
		Load_Defaults()
		w.save_historystatus = 0
	End Sub

End Class
