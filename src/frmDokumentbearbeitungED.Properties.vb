' Partial form class for editing a document. It exposes plain get/set properties over backing
' fields declared elsewhere in the class, and handles the form's UI events. The UI events cover
' choosing the responsible team or person, picking a status, and editing several grids backed by
' DataTables: document assignments, info recipients, function-group permissions and replaced
' documents. Removing a row from these grids sets its active flag to False; the row stays in the
' table. Any change to the function-group table is followed by FillMcbVerantwortlich, so the list
' of eligible responsible staff matches the groups that are active.
Option Explicit On 
Imports System.Data.SqlClient
Imports EDOKALib.Common 
Imports EDOKALib.BusinessFacade
Imports EDOKAService
Imports edokadb = EDOKALib.BusinessFacade
Imports Reporting20
Imports ElneVex.EDOKA
Imports QUAVARELLib.Errorhandling.v1

Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Zustaendiger and the Integer properties below only store and return their backing fields,
    ''' with no validation or side effects.
    ''' </summary>
    Public Property Zustaendiger() As Integer
        Set(ByVal Value As Integer)
            m_zustaendiger = Value
        End Set
        Get
            Return m_zustaendiger
        End Get
    End Property
    Public Property Verantwortlicher() As Integer
        Set(ByVal Value As Integer)
            m_verantwortlicher = Value
        End Set
        Get
            Return m_verantwortlicher
        End Get
    End Property

    Public Property UnterschriftLinks() As Integer
        Set(ByVal Value As Integer)
            m_unterschriftlinks = Value
        End Set
        Get
            Return m_unterschriftlinks
        End Get
    End Property

    Public Property Unterschriftrechts() As Integer
        Set(ByVal Value As Integer)
            m_unterschriftrechts = Value
        End Set
        Get
            Return m_unterschriftrechts
        End Get
    End Property

    Public Property FANummer1() As String
        Set(ByVal Value As String)
            m_fanummer1 = Value
        End Set
        Get
            Return m_fanummer1
        End Get
    End Property
    Public Property FANummer2() As String
        Set(ByVal Value As String)
            m_fanummer2 = Value
        End Set
        Get
            Return m_fanummer2
        End Get
    End Property
    ''' <summary>
    ''' VB identifiers are case-insensitive, so the getter's m_FANummer3 is the same field the
    ''' setter writes as m_fanummer3.
    ''' </summary>
    Public Property FANummer3() As String
        Set(ByVal Value As String)
            m_fanummer3 = Value
        End Set
        Get
            Return m_FANummer3
        End Get
    End Property
    Public Property NeueDokumentid() As String
        Set(ByVal Value As String)
            m_neuedokumentid = Value
        End Set
        Get
            Return m_neuedokumentid
        End Get
    End Property

    ''' <summary>
    ''' The three Boolean change flags are simple storage; M_Partnerwechsel and m_Partnerwechsel
    ''' would name the same field.
    ''' </summary>
    Public Property Partnerwechsel() As Boolean
        Set(ByVal Value As Boolean)
            M_Partnerwechsel = Value
        End Set
        Get
            Return M_Partnerwechsel
        End Get
    End Property

    Public Property Statuswechsel() As Boolean
        Set(ByVal Value As Boolean)
            m_Statuswechsel = Value
        End Set
        Get
            Return m_Statuswechsel
        End Get
    End Property

    Public Property Verantwortlicherwechsel() As Boolean
        Set(ByVal Value As Boolean)
            m_verantwortlicherwechsel = Value
        End Set
        Get
            Return m_verantwortlicherwechsel
        End Get
    End Property

#Region " Additional Webservice Values"

    ''' <summary>
    ''' Pass-through storage for the AvaloqDokumentWerte value supplied to this form.
    ''' </summary>
    Public Property avqwerte() As AvaloqDokumentWerte
        Set(ByVal Value As AvaloqDokumentWerte)
            m_avqwerte = Value
        End Set
        Get
            Return m_avqwerte
        End Get
    End Property


#End Region


    ''' <summary>
    ''' Bound to CheckedChanged, so this runs both when rbZustaendigKube becomes checked and when it
    ''' becomes unchecked. In both cases it enables mcbkube and disables mcbzust.
    ''' </summary>
    Private Sub rbZustaendigKube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZustaendigKube.CheckedChanged
        mcbzust.Enabled = False
        mcbkube.Enabled = True
        If rbZustaendigKube.Checked = True Then


            ' The data source is detached before the items are cleared, so the list is rebuilt
            ' only from Generic_Select(8).
            mcbkube.DataSource = Nothing
            mcbkube.Items.Clear()
            mcbkube.Fill_Data(Generic_Select(8), False)
            ' If the reload returns no entries, the form falls back to the other radio button and
            ' shows standard message 24. It then calls that button's handler directly, so
            ' teamzustaendig and the team refresh come from mcbzust, and exits before index 0
            ' would be selected on an empty list.
            If mcbkube.Items.Count = 0 Then
                mcbkube.Text = ""
                rbZustaendigKube.Checked = False
                RBZustaendigZustaendiger.Checked = True
                MyMsg.show_standardmessage(24, MsgBoxStyle.Information)
                RBZustaendigZustaendiger_CheckedChanged(sender, e)
                Exit Sub
            End If

        End If
        ' Selects the first entry and uses its value as teamzustaendig before calling
        ' refresh_team. Any exception is swallowed, such as index 0 being invalid, which leaves
        ' teamzustaendig and the team display as they were.
        Try
            mcbkube.Focus()
            mcbkube.SelectedIndex = 0
            Try
                teamzustaendig = mcbkube.SelectedValue
                refresh_team()


            Catch
            End Try
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Counterpart of rbZustaendigKube_Click. It does not reload mcbzust and takes its current
    ''' selection. If reading SelectedValue fails, refresh_team is skipped silently.
    ''' </summary>
    Private Sub RBZustaendigZustaendiger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBZustaendigZustaendiger.CheckedChanged
        mcbkube.Enabled = False
        mcbzust.Enabled = True
        mcbzust.Focus()

        Try
            teamzustaendig = mcbzust.SelectedValue
            refresh_team()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' The value-selection menu item is enabled only when the current DokWertList row has a
    ''' non-empty datenherkunft.
    ''' </summary>
    Private Sub ContextMenu2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Popup
        If DokWertList.Columns("datenherkunft").Value = "" Then
            MnuValueSelect.Enabled = False
        Else
            MnuValueSelect.Enabled = True
        End If
    End Sub


    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' While On_Load is set, the copy is suppressed so initial values are not overwritten.
        ' After loading, DateTimePicker3 follows DateTimePicker1 one way only.
        If On_Load Then Exit Sub
        DateTimePicker3.Value = DateTimePicker1.Value
    End Sub

    ''' <summary>
    ''' Picks the dialog by partner type. Val turns the partner text into a number, so "123abc"
    ''' gives 123 and "abc" gives 0. Any error is swallowed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Try
                If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then

                    Dim interessent As New frmInteressent
                    interessent.Partnernr = txtPartnerInhaberNr.Text
                    interessent.Display = True
                    interessent.ShowDialog()
                    interessent.Dispose()
                Else
                    Dim frmpartnerdetails As New frmPartnerDetails
                    frmpartnerdetails.Partnernr = txtPartnerInhaberNr.Text
                    frmpartnerdetails.ShowDialog()
                    frmpartnerdetails.Dispose()
                End If
            Catch
            End Try
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Opens the partner search filtered by the document type. Address and salutation are copied
    ''' back only when a partner was chosen, meaning PartnerNr is non-zero.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Partnersuche As New FrmPartnersuche
        Partnersuche.Dokumenttypnrnr = Dokumenttypnr
        Partnersuche.ShowDialog()
        If Not Partnersuche.PartnerNr = 0 Then
            txtZustelladresse.Text = Partnersuche.zustelladresse
            txtAnredeZusteller.Text = Partnersuche.Anrede
            txtZustelladresse.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Pressing Delete empties the picker: the displayed text is reset and Value is set to
    ''' DBNull.Value to stand for no date.
    ''' </summary>
    Private Sub DateTimePicker2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimePicker2.KeyDown
        If e.KeyCode = Keys.Delete Then
            DateTimePicker2.ResetText()
            DateTimePicker2.Value = DBNull.Value
        End If
    End Sub

    ''' <summary>
    ''' Reuses frmTrefferliste as a pure document picker. It pre-fills the partner number, hides the
    ''' search and navigation controls and swaps in ContextMenu3. Globals.profilnr is set before the
    ''' list form is created.
    ''' </summary>
    Private Sub MnuDokZuordnungAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokZuordnungAdd.Click
        Globals.profilnr = Profilnr
        Dim list As New frmTrefferliste
        list.OnlySelect = True
        list.txtnrpar00.Text = txtPartnerInhaberNr.Text
        list.Partner_Eingegeben = True
        list.ToolBar1.Visible = False
        list.txtnrpar00.Visible = False
        list.tvstruktur.ContextMenu = Nothing
        list.Text = "Dokument für Dokumentzuordnung auswählen"
        list.ImgCombo.Visible = False
        list.btnPartnersuche.Visible = False
        list.LblSearch.Visible = False
        list.DokList.ContextMenu = list.ContextMenu3
        list.SelectedDokumentid = ""
        list.DoRefresh = True
        list.ShowDialog()
        Try
            ' An empty SelectedDokumentid means the picker closed without a choice, so nothing is
            ' added.
            If Not list.SelectedDokumentid = "" Then
                With Dokumentzuorndungen.Rows
                    ' The array is sized to the table's column count, and entries left unset take
                    ' the column defaults. Index 8 receives the chosen document id and index 10
                    ' its designation. The constants at 0, 2 and 6 follow the column layout of
                    ' Dokumentzuorndungen, so the indexes must change if the columns do.
                    Dim values(Dokumentzuorndungen.Columns.Count - 1) As Object
                    values(0) = 0
                    values(2) = 1
                    values(6) = 1
                    values(8) = list.SelectedDokumentid
                    values(10) = list.Dokumentbezeichnung
                    Dim row As DataRow = .Add(values)
                    ZuordnungList.Refresh()
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The picker is disposed only after its SelectedDokumentid and Dokumentbezeichnung have
        ' been read.
        list.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the document referenced in column 1 of the current ZuordnungList row. It loads the
    ''' record with SelectOne, builds a local file name from the document name, writes the stored
    ''' content there with Get_From_DB and opens the file with WordLib. No errors are caught here.
    ''' </summary>
    Private Sub MnuShowDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuShowDoc.Click
        Dim dokument As New edokadb.clsDokument
        Dim dokumentdateiname As String

        Dim docmgmt As New DocMgmt
        dokument.cpMainConnectionProvider() = conn
        dokument.sDokumentid = CStr(ZuordnungList.Columns(1).Value)
        dokument.SelectOne()


        dokumentdateiname = Globals.DivFnkt.Get_Filename(dokument.sDokumentname.Value, "")
        docmgmt.Get_From_DB(dokument.sDokumentid.Value, dokumentdateiname, "")
        dokument.Dispose()

        docmgmt = Nothing


        Dim word As New WordLib
        word.ShowDoc(dokumentdateiname)
        word = Nothing


    End Sub

    Private Sub MnuDokzuordnungDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDokzuordnungDelete.Click
        ' The row stays in Dokumentzuorndungen with aktiv set to False instead of being removed.
        ZuordnungList.Columns("aktiv").Value = False
        ZuordnungList.Refresh()

        TabControl2.Select()
        ZuordnungList.Select()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Saves the assignment grid through Dokumentzuordnungen_Sichern.
        Dokumentzuordnungen_Sichern()
    End Sub

    Private Sub mnuInfoEmpfaengerAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerAdd.Click
        Dim empfaenger As New frmInformationsEmpfaenger

        empfaenger.Dokumenttypnr = Dokumenttypnr
        ' When a new document is being created there is no DokumentID yet, so the dialog works
        ' from the document type. Otherwise it receives the existing document id.
        If CreateDocument Then
            empfaenger.fromDokumenttyp = True
        Else
            empfaenger.fromDokumenttyp = False
            empfaenger.dokumentid = DokumentID
        End If
        empfaenger.ShowDialog()

        If empfaenger.DialogResult = Windows.Forms.DialogResult.OK Then

            With DokumentInfoMeldungen.Rows

                ' A non-empty remark is followed by a separator line and a blank line. For
                ' example, "Bitte prüfen" becomes "Bitte prüfen", a newline, the dashes, then two
                ' newlines.
                If Len(empfaenger.Bemerkung) > 0 Then
                    empfaenger.Bemerkung = empfaenger.Bemerkung & vbCrLf & "----------------------" & vbCrLf & vbCrLf
                End If
                ' The value order must match the columns of DokumentInfoMeldungen. The trailing 1
                ' lands in column 9, which mnuInfoEmpfaengerDelete sets to False to deactivate an
                ' entry.
                Dim row As DataRow = .Add(New Object() {0, _
                     0, _
                    empfaenger.Empfaenger, _
                    empfaenger.Empaengertext, _
                    empfaenger.Meldungsnr, _
                    empfaenger.Meldung, _
                    empfaenger.Bemerkung, _
                    empfaenger.Statusnr, _
                    empfaenger.Statustext, _
                    1})
                InfoMeldungList.Refresh()

            End With
        End If
        ' The dialog is disposed after its values have been copied into the row.
        empfaenger.Dispose()
    End Sub

    Private Sub mnuInfoEmpfaengerDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoEmpfaengerDelete.Click
        Try
            ' Soft delete of the current recipient through column 9, the flag that was filled with
            ' 1 when the row was added. Errors are shown to the user instead of being swallowed.
            InfoMeldungList.Columns(9).Value = False
            InfoMeldungList.Refresh()
            TabControl2.Select()
            InfoMeldungList.Select()
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the responsible-person list after the confidentiality setting changes and puts
    ''' focus on it. Errors are ignored.
    ''' </summary>
    Private Sub cvertraulich_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            FillMcbVerantwortlich()
            mcbverantwortlich.Focus()
            mcbkube.SelectAll()
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Declared without a return type and returns no value; it is called for its side effects on
    ''' mcbverantwortlich. It first joins the active function-group numbers with ";". For example,
    ''' active groups 12 and 7 give "12;7", because Str(12) is " 12" and LTrim removes the sign
    ''' space.
    ''' </summary>
    Private Function FillMcbVerantwortlich()
        Dim Table As New DataTable()
        Dim i As Integer
        Dim strFunktionen As String = ""


        Try
            For i = 0 To DokumentFunktionen.Rows.Count - 1
                If DokumentFunktionen.Rows(i)("aktiv") = 1 Then
                    If strFunktionen <> "" Then
                        strFunktionen = strFunktionen & ";"
                    End If
                    strFunktionen = strFunktionen & LTrim(Str(DokumentFunktionen.Rows(i)("funktionsgruppenr")))
                End If


            Next

        Catch
        End Try
        ' Keeps the current selection so it can be restored after the refill. If nothing is
        ' selected (value 0), the current user's MitarbeiterNr is preselected instead.
        Try
            i = mcbverantwortlich.SelectedValue
            If i = 0 Then
                i = MitarbeiterNr
            End If

            mcbverantwortlich.DataSource = Nothing
            mcbverantwortlich.Items.Clear()
            ' The two calls differ only in the eighth argument: 1 when the document is
            ' confidential, 0 otherwise.
            If cvertraulich.Checked = True Then
                Table = DivFnkt.Berechtigte_Mitarbeiter(Dokumenttypnr, 0, Partnernr, "", 3, 0, 0, 1, strFunktionen)
            Else
                Table = DivFnkt.Berechtigte_Mitarbeiter(Dokumenttypnr, 0, Partnernr, "", 3, 0, 0, 0, strFunktionen)
            End If
            mcbverantwortlich.Fill_Data(Table, False)


            ' Restores the previous person if they are still in the refilled list.
            mcbverantwortlich.SelectedValue = i
            ' With an empty list, the null-value check is turned off so an empty field is
            ' accepted. Otherwise a selection is required.
            If mcbverantwortlich.Items.Count = 0 Then
                mcbverantwortlich.Text = ""
                mcbverantwortlich.CheckNullValue = False
            Else
                mcbverantwortlich.CheckNullValue = True
            End If

        Catch
        Finally
            ' The temporary table is cleared and disposed even when filling fails.
            Table.Clear()
            Table.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Builds the same semicolon-joined list of active function groups as FillMcbVerantwortlich. It
    ''' passes that list to the permissions overview, together with confidentiality flag 1 or 0, and
    ''' shows a wait cursor while the overview loads.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim i As Integer
        Dim sFunktionen As String = ""
        Try
            For i = 0 To DokumentFunktionen.Rows.Count - 1
                If DokumentFunktionen.Rows(i)("aktiv") = 1 Then
                    If sFunktionen <> "" Then
                        sFunktionen = sFunktionen & ";"
                    End If
                    sFunktionen = sFunktionen & LTrim(Str(DokumentFunktionen.Rows(i)("funktionsgruppenr")))
                End If
            Next
        Catch
        End Try
        Me.Cursor = Cursors.WaitCursor

        Dim berechtigungen As New frmBerechtigungen

        If cvertraulich.Checked Then
            berechtigungen.Fill_Berechtigungen(Dokumenttypnr, Partnernr, 1, sFunktionen)
        Else
            berechtigungen.Fill_Berechtigungen(Dokumenttypnr, Partnernr, 0, sFunktionen)
        End If

        Me.Cursor = Cursors.Default

        berechtigungen.ShowDialog()

        berechtigungen.Dispose()
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Forwards to MenuItem2_Click so the button and the menu item show the same overview.
        MenuItem2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Adds a function-group permission chosen in frmDokumentberechtigung. The dialog receives the
    ''' document type, the partner and the confidentiality state.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim frmBerechtigung As New frmDokumentberechtigung
        frmBerechtigung.Dokumenttyp = Dokumenttypnr
        frmBerechtigung.Partnernr = Partnernr
        frmBerechtigung.Vertraulich = cvertraulich.Checked
        frmBerechtigung.ShowDialog()
        If frmBerechtigung.DialogResult = Windows.Forms.DialogResult.OK Then

            With DokumentFunktionen.Rows
                ' The row layout is: no id yet (DBNull), group name, group number, the four rights
                ' flags, aktiv True, creation time Now and the creating employee.
                Dim values(DokumentFunktionenList.Columns.Count - 1) As Object
                values(0) = DBNull.Value
                values(1) = frmBerechtigung.Funktionsgruppebezeichnung
                values(2) = frmBerechtigung.Funktionsgruppenr
                values(3) = frmBerechtigung.Anzeigen
                values(4) = frmBerechtigung.Bearbeiten
                values(5) = frmBerechtigung.Loeschen
                values(6) = frmBerechtigung.Abschliessen
                values(7) = True
                values(8) = Now
                values(9) = MitarbeiterNr
                Dim Row As DataRow = .Add(values)


                DokumentFunktionenList.Refresh()
                ' Moves the grid bookmark to the row whose bezeichnung matches the new group. If
                ' names repeat, the last matching row wins.
                For i = 0 To DokumentFunktionenList.Splits(0).Rows.Count - 1
                    If DokumentFunktionenList.Columns("bezeichnung").CellText(i) = frmBerechtigung.Funktionsgruppebezeichnung Then
                        DokumentFunktionenList.Bookmark = i
                    End If
                Next

                ' The active groups changed, so the eligible responsible staff are recalculated.
                FillMcbVerantwortlich()


            End With
        End If

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Column 7 is the aktiv flag set to True in MenuItem3_Click. Clearing it deactivates the
        ' function group without removing its row.
        DokumentFunktionenList.Columns(7).Value = False
        DokumentFunktionenList.Refresh()

        Button3.Focus()

        DokumentFunktionenList.Focus()

        ' Refills the responsible list so the deactivated group no longer widens the set of
        ' eligible staff.
        FillMcbVerantwortlich()


    End Sub

    ''' <summary>
    ''' Uses the same picker setup as MnuDokZuordnungAdd_Click. The chosen document is added to
    ''' Dokumentersetzen only if Check_Dokumentersetzen approves it.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Globals.profilnr = Profilnr
        Dim list As New frmTrefferliste
        list.OnlySelect = True
        list.txtnrpar00.Text = txtPartnerInhaberNr.Text
        list.Partner_Eingegeben = True
        list.ToolBar1.Visible = False
        list.txtnrpar00.Visible = False
        list.tvstruktur.ContextMenu = Nothing
        list.Text = "Dokument für Dokumentzuordnung auswählen"
        list.ImgCombo.Visible = False
        list.btnPartnersuche.Visible = False
        list.LblSearch.Visible = False
        list.DokList.ContextMenu = list.ContextMenu3
        list.SelectedDokumentid = ""
        list.DoRefresh = True
        list.ShowDialog()
        Try
            If Not list.SelectedDokumentid = "" Then
                If Check_Dokumentersetzen(Dokumenttypnr, list.SelectedDokumentid) = True Then
                    With Dokumentersetzen.Rows
                        Dim values(Dokumentersetzen.Columns.Count - 1) As Object
                        values(0) = DBNull.Value
                        values(1) = ""

                        ' For an existing document, column 1 links the replacement to the current
                        ' DokumentID. A new document has no id yet, so it stays empty.
                        If CreateDocument = True Then
                            values(1) = ""
                        Else
                            values(1) = DokumentID
                        End If
                        values(2) = list.SelectedDokumentid
                        values(3) = True
                        ' Columns 8 and 9 receive the picked document's designation and date.
                        ' Columns 4 to 7 keep their defaults.
                        values(8) = list.Dokumentbezeichnung
                        values(9) = list.dokumentdatum
                        Dim Row As DataRow = .Add(values)


                        ColdList.Refresh()

                    End With
                End If


            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        list.Dispose()
    End Sub
    Private Function Check_Dokumentersetzen(ByVal dokumenttypnr As Integer, ByVal dokumentid As String) As Boolean
        Dim mcommand As New SqlCommand
        Dim errormessage As String
        Dim mtable As New DataTable 'vom befehl benoetigt
        Dim mdatadapter As New SqlDataAdapter(mcommand)
        mcommand.CommandText = "dbo.sp_dokumentbearbeitung_chcek_dokumentersetzen"
        mcommand.CommandType = CommandType.StoredProcedure
        ' The connection is not opened here. SqlDataAdapter.Fill opens a closed connection for the
        ' call and closes it again afterwards.
        mcommand.Connection = Globals.conn.scoDBConnection
        Try
            'Create paramters

            mcommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumenttypnr))
            mcommand.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mcommand.Parameters.Add(New SqlParameter("@errormessage", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))

            'fill the table via dataadapter
            mdatadapter.Fill(mtable)
            ' Output parameters are populated only once the command has finished, so the value is
            ' read after Fill. Val("235") yields 235, while text that is not numeric yields
            ' message number 0.
            errormessage = mcommand.Parameters("@errormessage").Value()
            If Not errormessage = "" Then
                MyMsg.show_standardmessage(Val(errormessage), MsgBoxStyle.Critical)
                Return False
            Else
                Return True
            End If

        Catch u As Exception
            Throw New Exception("::Error occured." & u.Message, u)
        Finally
            mcommand.Dispose()
            mdatadapter.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' refresh_team runs even if reading the selected value fails, in which case the previous
    ''' teamzustaendig is kept.
    ''' </summary>
    Private Sub cbKube_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            teamzustaendig = mcbkube.SelectedValue
        Catch
        End Try
        refresh_team()
    End Sub

    ''' <summary>
    ''' Unlike cbKube_SelectedIndexChanged, refresh_team is skipped when reading the selected value
    ''' fails.
    ''' </summary>
    Private Sub cbzust_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            teamzustaendig = mcbzust.SelectedValue

            refresh_team()
        Catch

        End Try
    End Sub

    Private Sub DokWertList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokWertList.Click

    End Sub

    ''' <summary>
    ''' Rows whose typ is 1 are drawn in CadetBlue. ContextMenu4_Popup blocks deleting these same
    ''' rows.
    ''' </summary>
    Private Sub InfoMeldungList_FetchRowStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchRowStyleEventArgs)


        Try


            If InfoMeldungList.Columns("typ").CellValue(e.Row) = 1 Then
                e.CellStyle.BackColor = Color.CadetBlue
            End If
        Catch
        End Try
    End Sub

    Private Sub ContextMenu7_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu7.Popup
        ' When replacing is not allowed, both the add and the remove items are disabled.
        If Not ErsetzenMoeglich Then
            MenuItem5.Enabled = False
            MenuItem6.Enabled = False

        Else

            Try
                ' Remove is offered only when ColdList shows at least one row.
                If ColdList.Splits(0).Rows.Count = 0 Then
                    MenuItem6.Enabled = False
                Else
                    MenuItem6.Enabled = True
                End If
            Catch
            End Try


        End If
    End Sub

    Private Sub ContextMenu4_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu4.Popup
        Try
            ' Deletion is disabled on typ-1 rows. The row-count check comes after it, so an empty
            ' grid disables deletion in every case.
            If InfoMeldungList.Columns("typ").Value = 1 Then
                mnuInfoEmpfaengerDelete.Enabled = False
            Else
                mnuInfoEmpfaengerDelete.Enabled = True

            End If
            If InfoMeldungList.Splits(0).Rows.Count = 0 Then
                mnuInfoEmpfaengerDelete.Enabled = False
            End If
        Catch

        End Try

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Soft delete: the replacement row stays in the table with aktiv set to False.
        ColdList.Columns("aktiv").Value = False
    End Sub

    Private Sub txtZustelladresse_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DokWertList_AfterColEdit(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColEventArgs) Handles DokWertList.AfterColEdit
        ' Commits each cell edit to the underlying data as soon as the edit ends.
        DokWertList.Update()
    End Sub


    ''' <summary>
    ''' Loads the partner nrpar00. If its NRPAR00 and NRPARAD differ as text, it loads the partner
    ''' numbered NRPARAD and returns that partner's NRPARAD and BKPAR00 joined by a space. For
    ''' example, partner 100 with NRPARAD 200 leads to partner 200's values. An empty string is
    ''' returned when both numbers match or the second lookup fails.
    ''' </summary>
    Private Function get_partnerzusteller(ByVal nrpar00 As Integer) As String
        Dim Partner As New edokadb.clsPartner
        Dim Partner2 As New edokadb.clsPartner
        Dim zustelladresse As String = ""

        Partner.cpMainConnectionProvider = conn
        Partner.iNRPAR00 = New SqlTypes.SqlInt32(nrpar00)
        Partner.SelectOne()
        If Not Partner.iNRPAR00.ToString = Partner.sNRPARAD.ToString Then
            Try
                Partner2.cpMainConnectionProvider = conn
                Partner2.iNRPAR00 = New SqlTypes.SqlInt32(Partner.sNRPARAD.Value)
                Partner2.SelectOne()
                zustelladresse = Partner2.sNRPARAD.ToString + " " + Partner2.sBKPAR00.Value
            Catch
                zustelladresse = ""
            End Try
        End If
        Partner.Dispose()
        Partner2.Dispose()
        Return zustelladresse
    End Function

    Private Sub cbmoeglicheStati_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.DropDown
        ' The status combo is widened to 200 while open and collapsed back to width 21 on leave or
        ' selection; the save button is visible only while the list is open.
        cbmoeglicheStati.Width = 200
        cbsave.Visible = True
    End Sub

    Private Sub cbmoeglicheStati_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.Leave
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
    End Sub

    ''' <summary>
    ''' Shows the picked status in txtstatus. If the pick equals the current mcbstatus text, the
    ''' status field is hidden and selectedstatus is 0. Otherwise selectedstatus takes the nr of the
    ''' moeglichestati row whose bezeichnung matches, and the last match wins.
    ''' </summary>
    Private Sub cbmoeglicheStati_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbmoeglicheStati.SelectedValueChanged
        cbsave.Visible = False
        cbmoeglicheStati.Width = 21
        txtstatus.Text = cbmoeglicheStati.Text

        Label3.Visible = True
        txtstatus.Visible = True
        Dim i As Integer

        If txtstatus.Text = mcbstatus.Text Then
            Label3.Visible = False
            txtstatus.Visible = False
            funktionsliste = ""
            selectedstatus = 0
        Else
            For i = 0 To moeglichestati.Rows.Count - 1
                If txtstatus.Text = moeglichestati.Rows(i)("bezeichnung") Then
                    selectedstatus = moeglichestati.Rows(i)("nr")
                End If
            Next

        End If

        ' funktionsliste is rebuilt from Generic_Select(16) in both branches, so the empty value
        ' set above does not last. For example, function numbers 3 and 15 give "3;15".
        funktionsliste = ""
        Dim table As DataTable = Generic_Select(16)
        For i = 0 To table.Rows.Count - 1
            If funktionsliste <> "" Then
                funktionsliste = funktionsliste & ";"
            End If
            funktionsliste = funktionsliste & LTrim$(table.Rows(i)!funktionnr)
        Next
        ' Refills the responsible list for the new function list and reselects
        ' saveverantwortlicher if that person is still present.
        fill_mcbmitarbeiter()
        mcbverantwortlich.SelectedValue = saveverantwortlicher
        mcbverantwortlich.Focus()
    End Sub

    ''' <summary>
    ''' Unlike FillMcbVerantwortlich, this passes 0 for the document type and partner and filters by
    ''' DokumentID and funktionsliste. It also makes a selection mandatory, using text 18 as the
    ''' message.
    ''' </summary>
    Private Sub fill_mcbmitarbeiter()

        mcbverantwortlich.DataSource = Nothing
        mcbverantwortlich.Items.Clear()
        mcbverantwortlich.CheckNullValue = True
        mcbverantwortlich.NullValueMessage = Globals.MyTxt.gettext(18)
        mcbverantwortlich.DisplayColumnName = "mitarbeiter"
        mcbverantwortlich.ValueColumnName = "mitarbeiternr"
        mcbverantwortlich.Fill_Data(DivFnkt.Berechtigte_Mitarbeiter(0, 0, 0, DokumentID, 3, 0, 0, 0, funktionsliste), False)
    End Sub

    ''' <summary>
    ''' The remark dialog always starts empty. Only OK stores its text in
    ''' txtBemerkungVerantwortlicher, so Cancel keeps the earlier remark.
    ''' </summary>
    Private Sub btntxtBemerkung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntxtBemerkung.Click
        Dim frmtxt As New frmtxtBemerkung
        frmtxt.txtBemerkung.Text = ""
        frmtxt.ShowDialog()
        If frmtxt.DialogResult = Windows.Forms.DialogResult.OK Then
            txtBemerkungVerantwortlicher = frmtxt.txtBemerkung.Text
        End If
        frmtxt.Dispose()
    End Sub
    Private Sub DokWertList_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles DokWertList.BeforeColUpdate
        ' When Datenherkunft contains "VV" (a case-sensitive match), a feldwert longer than 16
        ' characters is rejected with message 235. A 16-character value passes, and a 17-character
        ' value cancels the update.
        If InStr(DokWertList.Columns("Datenherkunft").Text, "VV", CompareMethod.Binary) > 0 Then


            If Len(DokWertList.Columns("feldwert").Text) > 16 Then

                MyMsg.show_standardmessage(235, MsgBoxStyle.Critical)
                e.Cancel = True
            End If
        End If
        ' Updates to column index 1 are always cancelled, which keeps that column read-only.
        If e.ColIndex = 1 Then

            e.Cancel = True
        End If


    End Sub

    ''' <summary>
    ''' Bound to Button2.Click and performs the same steps as Button2_Click: the address and
    ''' salutation are taken only when a partner was chosen.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim Partnersuche As New FrmPartnersuche
        Partnersuche.Dokumenttypnrnr = Dokumenttypnr
        Partnersuche.ShowDialog()
        If Not Partnersuche.PartnerNr = 0 Then
            txtZustelladresse.Text = Partnersuche.zustelladresse
            txtAnredeZusteller.Text = Partnersuche.Anrede
            txtZustelladresse.Focus()
        End If
    End Sub
End Class
