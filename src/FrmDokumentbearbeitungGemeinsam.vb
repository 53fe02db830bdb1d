Imports System.Data.SqlClient
Imports C1.Win.C1TrueDBGrid

''' <summary>What frmDokumentbearbeitung, frmDokumentbearbeitungBC and frmDokumentInfoEdit do alike.</summary>
Friend Module DokumentbearbeitungGemeinsam

    ''' <summary>The delivery partner ("nr name") when the partner's mail goes to another partner, else "".</summary>
    Friend Function get_partnerzusteller(ByVal nrpar00 As Integer) As String
        Dim Partner As New edokadb.clsPartner
        Dim Partner2 As New edokadb.clsPartner
        Dim zustelladresse As String = ""
        Partner.cpMainConnectionProvider = conn
        Partner.iNRPAR00 = New SqlTypes.SqlInt32(nrpar00)
        Partner.SelectOne()
        ' The partner's own number and its NRPARAD are compared as strings; when they are equal
        ' the partner is its own delivery address and "" is returned.
        If Not Partner.iNRPAR00.ToString = Partner.sNRPARAD.ToString Then
            Try
                Partner2.cpMainConnectionProvider = conn
                Partner2.iNRPAR00 = New SqlTypes.SqlInt32(Partner.sNRPARAD.Value)
                Partner2.SelectOne()
                ' The result joins Partner2's NRPARAD and BKPAR00 with a space, as "4711 Muster".
                zustelladresse = Partner2.sNRPARAD.ToString + " " + Partner2.sBKPAR00.Value
            Catch
                ' Any failure while reading the second partner, such as a null value being read
                ' through .Value, yields "".
                zustelladresse = ""
            End Try
        End If
        Partner.Dispose()
        ' Both partner objects are disposed, even when Partner2 was never loaded.
        Partner2.Dispose()
        Return zustelladresse
    End Function

    ''' <summary>The hit list of the partner, shown to pick one document (SelectedDokumentid; "" when none).</summary>
    Friend Function Dokument_Waehlen(ByVal profil As Long, ByVal partnernr As String, ByVal titel As String) As frmTrefferliste
        ' The profile is set globally before the hit list is created and shown.
        Globals.profilnr = profil
        Dim list As New frmTrefferliste
        ' The following settings make the list a pick-only view of one fixed partner: partner
        ' entry, search, toolbar and image combo are hidden and the tree loses its context menu.
        list.OnlySelect = True
        list.txtnrpar00.Text = partnernr
        list.Partner_Eingegeben = True
        list.ToolBar1.Visible = False
        list.txtnrpar00.Visible = False
        list.tvstruktur.ContextMenu = Nothing
        list.Text = titel
        list.ImgCombo.Visible = False
        list.btnPartnersuche.Visible = False
        list.LblSearch.Visible = False
        list.DokList.ContextMenu = list.ContextMenu3
        ' Reset so that a caller sees "" when the dialog closes without a pick.
        list.SelectedDokumentid = ""
        list.DoRefresh = True
        list.ShowDialog()
        ' The list is returned undisposed so its selection can be read; callers dispose it
        ' afterwards.
        Return list
    End Function

    Friend Sub Dokument_Anzeigen(ByVal dokumentid As String)
        Dim dokument As New edokadb.clsDokument
        Dim docmgmt As New DocMgmt
        dokument.cpMainConnectionProvider = conn
        dokument.sDokumentid = New SqlTypes.SqlString(dokumentid)
        dokument.SelectOne()
        ' The same local file name is used both as the target of the download and as the file Word
        ' opens.
        Dim dokumentdateiname As String = DivFnkt.Get_Filename(dokument.sDokumentname.Value, "")
        docmgmt.Get_From_DB(dokument.sDokumentid.Value, dokumentdateiname, "")
        dokument.Dispose()
        Dim word As New WordLib
        word.ShowDoc(dokumentdateiname)
    End Sub

    ''' <summary>False, after its message, when a document of type typnr may not replace the document dokumentid.</summary>
    Friend Function Check_Dokumentersetzen(ByVal typnr As Integer, ByVal dokumentid As String) As Boolean
        Dim mcommand As New SqlCommand
        Dim mdatadapter As New SqlDataAdapter(mcommand)
        mcommand.CommandText = "dbo.sp_dokumentbearbeitung_chcek_dokumentersetzen"
        mcommand.CommandType = CommandType.StoredProcedure
        mcommand.Connection = conn.scoDBConnection
        Try
            ' The parameters are passed explicitly with their SQL types and sizes; the document id
            ' is limited to 22 characters.
            mcommand.Parameters.Add(New SqlParameter("@dokumenttypnr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, typnr))
            mcommand.Parameters.Add(New SqlParameter("@dokumentid", SqlDbType.VarChar, 22, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dokumentid))
            mcommand.Parameters.Add(New SqlParameter("@errormessage", SqlDbType.VarChar, 255, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, ""))
            ' Fill executes the procedure; the output parameter can be read only after it has run.
            mdatadapter.Fill(New DataTable)
            Dim errormessage As String = mcommand.Parameters("@errormessage").Value.ToString
            If errormessage <> "" Then
                ' A non-empty error message holds the number of a standard message; Val turns
                ' "123" into 123, and text without a leading number into 0.
                MyMsg.show_standardmessage(Val(errormessage), MsgBoxStyle.Critical)
                Return False
            End If
            Return True
        Finally
            mcommand.Dispose()
            mdatadapter.Dispose()
        End Try
    End Function

    ''' <summary>The details of the partner: of an interested party in frmInteressent, else in frmPartnerDetails.</summary>
    Friend Sub Partner_Anzeigen(ByVal partnernr As String)
        Try
            ' Val turns a non-numeric partner number into 0 before the type is checked.
            If DivFnkt.PartnerTyp(Val(partnernr)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
                Dim interessent As New frmInteressent
                interessent.Partnernr = partnernr
                interessent.Display = True
                interessent.ShowDialog()
                interessent.Dispose()
            Else
                Dim frmpartnerdetails As New frmPartnerDetails
                frmpartnerdetails.Partnernr = partnernr
                frmpartnerdetails.ShowDialog()
                frmpartnerdetails.Dispose()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>The active function groups of the permission list, separated by ";".</summary>
    Friend Function Aktive_Funktionsgruppen(ByVal funktionen As DataTable) As String
        Dim s As String = ""
        Try
            ' Only rows whose aktiv equals 1 count; with groups 3 and 12 active the result is
            ' "3;12". Str puts a leading space before positive numbers, hence LTrim. If funktionen
            ' is Nothing or a row fails, the text built so far is returned.
            For i = 0 To funktionen.Rows.Count - 1
                If funktionen.Rows(i)("aktiv") = 1 Then
                    If s <> "" Then s = s & ";"
                    s = s & LTrim(Str(funktionen.Rows(i)("funktionsgruppenr")))
                End If
            Next
        Catch
        End Try
        Return s
    End Function

    ''' <summary>Fills the list of responsible persons with those permitted; the selection (else the employee) stays.</summary>
    Friend Sub Verantwortliche_Fuellen(ByVal mcb As MultiComboBox, ByVal funktionen As DataTable, ByVal typnr As Long, ByVal partnernr As String, ByVal vertraulich As Boolean)
        Dim Table As New DataTable
        Dim strFunktionen As String = Aktive_Funktionsgruppen(funktionen)
        Try
            ' The current selection is remembered before the list is rebuilt; an empty selection
            ' converts to 0 and is replaced by the employee's own number.
            Dim nr As Integer = mcb.SelectedValue
            If nr = 0 Then nr = MitarbeiterNr
            mcb.DataSource = Nothing
            mcb.Items.Clear()
            ' The confidentiality flag is passed as 1 or 0, together with the active function
            ' groups.
            Table = DivFnkt.Berechtigte_Mitarbeiter(typnr, 0, partnernr, "", 3, 0, 0, IIf(vertraulich, 1, 0), strFunktionen)
            mcb.Fill_Data(Table, False)
            ' Restores the remembered employee when that employee is still among those permitted.
            mcb.SelectedValue = nr
            ' An empty list has no null check; a filled list demands a choice and shows text 18
            ' when none is made.
            If mcb.Items.Count = 0 Then
                mcb.Text = ""
                mcb.CheckNullValue = False
            Else
                mcb.CheckNullValue = True
                mcb.NullValueMessage = MyTxt.gettext(18)
            End If
        Catch
        Finally
            Table.Dispose()
        End Try
    End Sub

    ''' <summary>Shows the permission restriction when the employee may assign functions (abfrage: the form's Generic_Select).</summary>
    Friend Sub Dokumentfunktionen_Einlesen(ByVal abfrage As Func(Of Integer, DataTable), ByVal verbindung As SqlConnection, ByVal adapter As SqlDataAdapter,
        ByVal ds3 As DataSet, ByVal ds4 As DataSet, ByVal grid As C1TrueDBGrid, ByVal panel As Control, ByVal w As WordLib, ByRef funktionen As DataTable)
        ' The restriction panel is shown only when abfrage(5) returns at least one row.
        Dim dt As DataTable = abfrage(5)
        If dt.Rows.Count > 0 Then
            verbindung.ConnectionString = sConnectionString
            ' The mandant number selects the rows loaded into ds3, which is cleared first so they
            ' are not appended twice.
            adapter.SelectCommand.Parameters.Item("@mandantnr").Value = MandantNr
            ds3.Clear()
            adapter.Fill(ds3)
            funktionen = abfrage(6)
            ' abfrage(6) is called once for the grid's table and once for the WordLib.
            w.Save_DokumentFunktionen = abfrage(6)
            ' The grid is bound to the first table of ds4, so this table has to be the first one
            ' added to it.
            ds4.Tables.Add(funktionen)
            grid.DataSource = ds4
            grid.DataMember = ds4.Tables(0).TableName
            grid.Columns("aktiv").FilterText = True
            grid.FilterBar = False
            ' Column titles are set from funktionen under the key "berechtigungseinschraenkung".
            DivFnkt.SpaltenTitel_Aktualisieren(grid, funktionen, "berechtigungseinschraenkung")
        Else
            ' With the panel hidden, Check_Dokumentfunktionen later returns True without checking
            ' anything.
            panel.Visible = False
        End If
        dt.Dispose()
    End Sub

    ''' <summary>Shows those permitted on the document; with formular, the wait cursor shows while it fills.</summary>
    Friend Sub Berechtigungen_Anzeigen(ByVal typnr As Long, ByVal partnernr As String, ByVal vertraulich As Boolean, ByVal funktionen As DataTable, Optional ByVal formular As Form = Nothing)
        Dim sFunktionen As String = Aktive_Funktionsgruppen(funktionen)
        ' The wait cursor covers only the filling and is reset before the modal dialog opens.
        If Not formular Is Nothing Then formular.Cursor = Cursors.WaitCursor
        Dim berechtigungen As New frmBerechtigungen
        berechtigungen.Fill_Berechtigungen(typnr, partnernr, IIf(vertraulich, 1, 0), sFunktionen)
        If Not formular Is Nothing Then formular.Cursor = Cursors.Default
        berechtigungen.ShowDialog()
        berechtigungen.Dispose()
    End Sub

    ''' <summary>Adds a function group to the permission list; True when the dialog was confirmed.</summary>
    Friend Function Berechtigung_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable, ByVal typnr As Long, ByVal partnernr As String, ByVal vertraulich As Boolean) As Boolean
        Dim frmBerechtigung As New frmDokumentberechtigung
        frmBerechtigung.Dokumenttyp = typnr
        frmBerechtigung.Partnernr = Val(partnernr)
        frmBerechtigung.Vertraulich = vertraulich
        frmBerechtigung.ShowDialog()
        ' Assigning to the function name sets the return value; it is True only for OK.
        Berechtigung_Hinzufuegen = frmBerechtigung.DialogResult = Windows.Forms.DialogResult.OK
        If Berechtigung_Hinzufuegen Then
            ' The row is built by position, so tabelle needs at least 10 columns in this order;
            ' the first value is DBNull and columns past the ninth stay unset.
            Dim values(tabelle.Columns.Count - 1) As Object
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
            tabelle.Rows.Add(values)
            grid.Refresh()
        End If
        frmBerechtigung.Dispose()
    End Function

    ''' <summary>Assigns a document of the partner; with meldung, an error is shown as a message.</summary>
    Friend Sub Zuordnung_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable, ByVal profil As Long, ByVal partnernr As String, ByVal meldung As Boolean)
        ' The document is chosen from the partner's hit list; an empty id means the user picked
        ' nothing.
        Dim list As frmTrefferliste = Dokument_Waehlen(profil, partnernr, "Dokument für Dokumentzuordnung auswählen")
        Try
            If Not list.SelectedDokumentid = "" Then
                ' Only positions 0, 2, 6, 8 and 10 are filled, so tabelle needs at least 11
                ' columns; the other columns get no value.
                Dim values(tabelle.Columns.Count - 1) As Object
                values(0) = 0
                values(2) = 1
                values(6) = 1
                values(8) = list.SelectedDokumentid
                values(10) = list.Dokumentbezeichnung
                tabelle.Rows.Add(values)
                grid.Refresh()
            End If
        Catch ex As Exception When meldung
            MsgBox(ex.Message)
        End Try
        list.Dispose()
    End Sub

    ''' <summary>Adds a document to be replaced; with meldung, an error is shown as a message.</summary>
    Friend Sub Ersetzen_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable, ByVal typnr As Long, ByVal hauptdokumentid As String,
        ByVal profil As Long, ByVal partnernr As String, ByVal titel As String, ByVal meldung As Boolean)
        Dim list As frmTrefferliste = Dokument_Waehlen(profil, partnernr, titel)
        Try
            If Not list.SelectedDokumentid = "" Then
                ' Check_Dokumentersetzen shows its own message when the replacement is refused,
                ' and then no row is added.
                If Check_Dokumentersetzen(typnr, list.SelectedDokumentid) Then
                    Dim values(tabelle.Columns.Count - 1) As Object
                    values(0) = DBNull.Value
                    values(1) = hauptdokumentid
                    values(2) = list.SelectedDokumentid
                    values(3) = True
                    ' The row holds the main document, the replaced document, True, and the chosen
                    ' document's description and date at positions 8 and 9.
                    values(8) = list.Dokumentbezeichnung
                    values(9) = list.dokumentdatum
                    tabelle.Rows.Add(values)
                    grid.Refresh()
                End If
            End If
        Catch ex As Exception When meldung
            MsgBox(ex.Message)
        End Try
        list.Dispose()
    End Sub

    ''' <summary>Adds an information recipient (ausDokumenttyp: chosen from the document type's, else from the document's).</summary>
    Friend Sub InfoEmpfaenger_Hinzufuegen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable, ByVal typnr As Long, ByVal dokumentid As String, ByVal ausDokumenttyp As Boolean)
        Dim empfaenger As New frmInformationsEmpfaenger
        empfaenger.Dokumenttypnr = typnr
        If ausDokumenttyp Then
            empfaenger.fromDokumenttyp = True
        Else
            empfaenger.fromDokumenttyp = False
            empfaenger.dokumentid = dokumentid
        End If
        empfaenger.ShowDialog()
        If empfaenger.DialogResult = Windows.Forms.DialogResult.OK Then
            ' A non-empty remark gets a line break, a dashed separator line and a blank line
            ' appended, ready for text that follows it.
            If Len(empfaenger.Bemerkung) > 0 Then
                empfaenger.Bemerkung = empfaenger.Bemerkung & vbCrLf & "----------------------" & vbCrLf & vbCrLf
            End If
            ' Ten values in fixed column order; the first two are 0 and the last is 1.
            tabelle.Rows.Add(New Object() {0, 0, empfaenger.Empfaenger, empfaenger.Empaengertext, empfaenger.Meldungsnr, empfaenger.Meldung,
                empfaenger.Bemerkung, empfaenger.Statusnr, empfaenger.Statustext, 1})
            grid.Refresh()
        End If
        empfaenger.Dispose()
    End Sub

    ''' <summary>Records a new note in tabelle and binds it to grid again; returns its subject (Nothing when cancelled).</summary>
    Friend Function Notiz_Erfassen(ByVal grid As C1TrueDBGrid, ByVal tabelle As DataTable) As String
        Dim newnotizen As New frmNotizen
        newnotizen.Mutierer = MitarbeiterNr.ToString
        ' The dialog starts empty for a new note.
        newnotizen.Notiz = ""
        newnotizen.Betreff = ""
        newnotizen.ShowDialog()
        If newnotizen.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim dr As DataRow = tabelle.NewRow
            dr("betreff") = newnotizen.Betreff
            dr("notiz") = newnotizen.Notiz
            dr("aktiv") = True
            dr("erstellt_am") = Now
            dr("mutiert_am") = Now
            dr("mutierer") = MitarbeiterNr
            dr("ersteller") = MitarbeiterNr
            tabelle.Rows.Add(dr)
            ' Resetting the data source and binding it again makes the grid show the added row.
            grid.DataSource = Nothing
            grid.DataSource = tabelle
            ' On cancel the return value is never assigned and stays Nothing.
            Notiz_Erfassen = newnotizen.Betreff
        End If
        newnotizen.Dispose()
    End Function

    ''' <summary>Edits the current note of grid (nothing when anzahl is 0).</summary>
    Friend Sub Notiz_Aendern(ByVal grid As C1TrueDBGrid, ByVal anzahl As Integer)
        ' With no notes the grid has no current row to read from, so nothing is opened.
        If anzahl = 0 Then Exit Sub
        Dim editNotizen As New frmNotizen
        editNotizen.Betreff = grid.Columns("betreff").Value
        editNotizen.Notiz = grid.Columns("Notiz").Value
        editNotizen.Mutierer = grid.Columns("Mutierer").Text
        editNotizen.MutiertAm = grid.Columns("Mutiert_Am").Text
        editNotizen.ShowDialog()
        If editNotizen.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The current row is changed only on OK; mutierer and date are then set to the current
            ' employee and time.
            grid.Columns("betreff").Value = editNotizen.Betreff
            grid.Columns("notiz").Value = editNotizen.Notiz
            grid.Columns("Mutierer").Value = MitarbeiterNr
            grid.Columns("Mutiert_Am").Value = Now
        End If
        editNotizen.Dispose()
    End Sub

    Friend Sub Notiz_Loeschen(ByVal grid As C1TrueDBGrid)
        Try
            ' Deleting is soft: the row stays and only aktiv becomes False.
            grid.Columns("aktiv").Value = False
            grid.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>False, after its message, when a required value is missing or no team is chosen.</summary>
    Friend Function Pflichtwerte_Erfasst(ByVal werte As DataTable, ByVal grid As Control, ByVal team As MultiComboBox) As Boolean
        For i = 0 To werte.Rows.Count - 1
            ' A null zwingend counts as optional; for required rows a null or empty feldwert shows
            ' message 206, and the check stops at the first such row.
            If werte.Rows(i).Item("zwingend") Is DBNull.Value Then Continue For
            If werte.Rows(i).Item("zwingend") = True Then
                If werte.Rows(i).Item("feldwert") Is DBNull.Value OrElse werte.Rows(i).Item("feldwert") = "" Then
                    MyMsg.show_standardmessage(206, MsgBoxStyle.Critical)
                    grid.Focus()
                    Return False
                End If
            End If
        Next
        ' A team value of 0 means no team is chosen; the value check runs first, so only one
        ' message is shown.
        If team.SelectedValue = 0 Then
            MyMsg.show_standardmessage(207, MsgBoxStyle.Critical)
            team.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>False, after its message, when no document of this type may be created for the partner.</summary>
    Friend Function Erstellung_Moeglich(ByVal partnernr As String, ByVal typnr As Long) As Boolean
        ' Interested parties need an extra check for the document type before the general check.
        If DivFnkt.PartnerTyp(Val(partnernr)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
            If DivFnkt.EDOKA_Partner_Dokument(3, typnr) = False Then
                MyMsg.show_standardmessage(110, MsgBoxStyle.Critical)
                Return False
            End If
        End If
        Dim TN As Integer
        Try
            ' A failing check counts as 0, which allows creation.
            TN = DivFnkt.Erstellung_Erlaubt(partnernr, typnr)
        Catch
            TN = 0
        End Try
        ' Only 1 and 2 refuse creation, with messages 60000 and 60001; any other value allows it.
        Select Case TN
            Case 1
                MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                Return False
            Case 2
                MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                Return False
        End Select
        Return True
    End Function

    ''' <summary>False, after its message, when the active functions allow nobody to edit or close the document.</summary>
    Friend Function Check_Dokumentfunktionen(ByVal panel As Control, ByVal funktionen As DataTable) As Boolean
        Dim statusbearbeiten As Boolean = False
        Dim statusabschliessen As Boolean = False
        Dim UsedFunctions As Integer = 0
        ' The result starts True; a hidden panel or a missing table returns True without checks.
        Check_Dokumentfunktionen = True
        If panel.Visible = False Or funktionen Is Nothing Then Exit Function
        For i = 0 To funktionen.Rows.Count - 1
            ' Active rows are counted, and editing and closing are tracked separately over all of
            ' them.
            If funktionen.Rows(i).Item("aktiv") = 1 Then
                If funktionen.Rows(i).Item("bearbeiten") = True Then statusbearbeiten = True
                If funktionen.Rows(i).Item("abschliessen") = True Then statusabschliessen = True
                UsedFunctions += 1
            End If
        Next
        ' With no active function, no restriction applies and the result stays True.
        If UsedFunctions = 0 Then Exit Function
        ' Both checks run, so both messages can appear; an active row allowing editing but none
        ' allowing closing gives message 35 and False.
        If Not statusbearbeiten Then
            MyMsg.show_standardmessage(34, MsgBoxStyle.Critical)
            Check_Dokumentfunktionen = False
        End If
        If Not statusabschliessen Then
            MyMsg.show_standardmessage(35, MsgBoxStyle.Critical)
            Check_Dokumentfunktionen = False
        End If
    End Function

    Friend Function Banklagernd_Pruefen(ByVal nrpar00 As Object) As Integer
        Dim cmd As New SqlCommand
        Dim dsReturn As New DataTable
        Dim sda As New SqlDataAdapter(cmd)
        cmd.CommandText = "dbo.sp_check_banklagernd"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn.scoDBConnection
        Try
            cmd.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            cmd.Parameters.Add(New SqlParameter("@banklagernd", SqlDbType.Int, 4, ParameterDirection.Output, True, 10, 0, "", DataRowVersion.Proposed, 0))
            sda.Fill(dsReturn)
            ' The output parameter is returned from inside Try; the Finally still disposes the
            ' command and adapter.
            Return cmd.Parameters.Item("@banklagernd").Value
        Catch ex As Exception
            ' Any error is rethrown with the procedure name in the message and the original
            ' exception as inner exception.
            Throw New Exception("Dokument_Information_Wert::" & cmd.CommandText & "::Error occured." & ex.Message, ex)
        Finally
            cmd.Dispose()
            sda.Dispose()
        End Try
    End Function

    ''' <summary>The partner's owner and delivery address (lines d1-d7 and h1-h7 from Partner_Detail).</summary>
    Friend Sub Adressen_Anzeigen(ByVal nrpar00 As String, ByVal txtInhaber As Control, ByVal txtZusteller As Control)
        Try
            Dim mypart As New edokadb.clsMyPartner
            Dim dt1 As DataTable = mypart.Partner_Detail(nrpar00)
            Dim s As String = ""
            For i = 1 To 7
                ' Lines d1 to d7 are joined, each followed by a line break; an empty result table
                ' raises an error that the empty Catch swallows.
                s = s + dt1.Rows(0).Item("d" & i).ToString + vbCrLf
            Next
            txtInhaber.Text = s
            ' Only h1 to h4 decide whether a separate delivery address exists.
            Dim hpan As String = dt1.Rows(0).Item("h1").ToString + dt1.Rows(0).Item("h2").ToString + dt1.Rows(0).Item("h3").ToString + dt1.Rows(0).Item("h4").ToString
            If hpan = "" Then
                ' Without one, the owner address is copied only into an empty delivery field, so
                ' an address already entered is kept.
                If txtZusteller.Text = "" Then txtZusteller.Text = txtInhaber.Text
            Else
                s = ""
                For i = 1 To 7
                    s = s + dt1.Rows(0).Item("h" & i).ToString + vbCrLf
                Next
                txtZusteller.Text = s
            End If
        Catch
        End Try
    End Sub

    ''' <summary>Shows only name, required (as a check box) and value of the value list, filtered to the fields of the user interface.</summary>
    Friend Sub Dokumentwerte_Anzeigen(ByVal grid As C1TrueDBGrid)
        ' Only the first three columns stay visible: name, required and value.
        For i = 3 To grid.Columns.Count - 1
            grid.Splits(0).DisplayColumns(i).Visible = False
        Next
        grid.AllowFilter = True
        grid.FilterActive = False
        For i = 0 To grid.Columns.Count - 1
            grid.Columns(i).FilterText = ""
            ' Every filter text is cleared except the one on the userinterface column.
            If grid.Columns(i).DataField = "userinterface" Then grid.Columns(i).FilterText = True
        Next
        grid.Splits(0).DisplayColumns(0).Width = 110
        grid.Splits(0).DisplayColumns(1).Width = 60
        ' The second column (required) is drawn as a check box.
        grid.Columns.Item(1).ValueItems.Presentation = PresentationEnum.CheckBox
        grid.Splits(0).DisplayColumns(0).Locked = True
        grid.Splits(0).DisplayColumns(2).Width = 160
    End Sub

    Friend Sub Zuordnungen_Anzeigen(ByVal grid As C1TrueDBGrid)
        grid.Columns("zuordnungnr").ValueItems.Presentation = PresentationEnum.ComboBox
        ' The adapter uses its own connection built from the connection string, which it opens and
        ' closes for the fill.
        Dim zuordnungsadapter As New SqlDataAdapter("Select zuordnungnr, bezeichnung from zuordnung", sConnectionString)
        Dim zuordnungsvaluedataset As New DataSet
        zuordnungsadapter.Fill(zuordnungsvaluedataset, "dd")
        For i = 0 To zuordnungsvaluedataset.Tables(0).Rows.Count - 1
            Dim vi As New ValueItem
            vi.DisplayValue = zuordnungsvaluedataset.Tables(0).Rows(i).Item("bezeichnung")
            vi.Value = zuordnungsvaluedataset.Tables(0).Rows(i).Item("zuordnungnr")
            ' Each item maps a stored zuordnungnr to its bezeichnung.
            grid.Columns.Item("zuordnungnr").ValueItems.Values.Add(vi)
        Next
        ' With Translate on, the grid shows the bezeichnung in place of the stored number.
        grid.Columns.Item("zuordnungnr").ValueItems.Translate = True
        zuordnungsadapter.Dispose()
    End Sub

    ''' <summary>The document's team into mcbteam (else the first) and its dates into the date fields (date 01.01.1900: empty).</summary>
    Friend Sub Dokumentdaten_Anzeigen(ByVal dok As edokadb.clsDokument, ByVal mcbteam As MultiComboBox, ByVal erstellt As DateTimePicker,
        ByVal archiviert As DateTimePicker, ByVal termin As C1.Win.C1Input.C1DateEdit)
        Try
            ' Reading .Value of a null SQL value throws, so a document without a team selects the
            ' first entry.
            mcbteam.SelectedValue = dok.iMutierertieam.Value
        Catch
            mcbteam.SelectedIndex = 0
        End Try
        Try
            erstellt.Value = dok.daErstellungsdatum.Value
        Catch
            ' A missing creation date becomes now; a missing archive date takes the creation date.
            erstellt.Value = Now
        End Try
        Try
            archiviert.Value = dok.daArchivierungsdatum.Value
        Catch
            archiviert.Value = erstellt.Value
        End Try
        Try
            ' 01.01.1900 marks an empty date, so the field is cleared instead of showing it.
            If dok.daTermin.Value = CDate("01.01.1900") Then
                termin.ResetText()
                termin.Value = DBNull.Value
            Else
                termin.Value = dok.daTermin.Value
            End If
        Catch
            termin.Value = DBNull.Value
        End Try
    End Sub

    ''' <summary>The chosen next status (selectedstatus, 0 for the current one) and the functions that may work on it (liste).</summary>
    Friend Sub Folgestatus_Waehlen(ByVal cbmoeglicheStati As ComboBox, ByVal cbsave As Control, ByVal txtstatus As Control, ByVal Label11 As Control, ByVal mcbstatus As MultiComboBox,
        ByVal moeglichestati As DataTable, ByRef selectedstatus As Integer, ByRef liste As String, ByVal abfrage As Func(Of Integer, DataTable))
        cbsave.Visible = False
        ' The status combo is narrowed to its drop-down button, and the chosen text is shown in
        ' txtstatus instead.
        cbmoeglicheStati.Width = 21
        txtstatus.Text = cbmoeglicheStati.Text
        Label11.Visible = True
        txtstatus.Visible = True
        ' Choosing the current status hides the display and gives 0, meaning no status change.
        If txtstatus.Text = mcbstatus.Text Then
            Label11.Visible = False
            txtstatus.Visible = False
            selectedstatus = 0
        Else
            ' Every row is checked, so with duplicate descriptions the last match wins; with no
            ' match selectedstatus keeps its previous value.
            For i = 0 To moeglichestati.Rows.Count - 1
                If txtstatus.Text = moeglichestati.Rows(i)("bezeichnung") Then
                    selectedstatus = moeglichestati.Rows(i)("nr")
                End If
            Next
        End If
        ' The function list is rebuilt in both cases from the rows of abfrage(16), joined as
        ' "4;7".
        liste = ""
        Dim table As DataTable = abfrage(16)
        For i = 0 To table.Rows.Count - 1
            If liste <> "" Then liste = liste & ";"
            liste = liste & LTrim(table.Rows(i)("funktionnr").ToString)
        Next
    End Sub

    ''' <summary>Takes over the delivery address and salutation of a partner searched for.</summary>
    Friend Sub Zusteller_Suchen(ByVal typnr As Long, ByVal txtZustelladresse As Control, ByVal txtAnredeZusteller As Control)
        Dim Partnersuche As New FrmPartnersuche
        Partnersuche.Dokumenttypnrnr = typnr
        Partnersuche.ShowDialog()
        ' A PartnerNr of 0 means the search was closed without a choice, and the fields stay
        ' unchanged.
        If Not Partnersuche.PartnerNr = 0 Then
            txtZustelladresse.Text = Partnersuche.zustelladresse
            txtAnredeZusteller.Text = Partnersuche.Anrede
            txtZustelladresse.Focus()
        End If
        Partnersuche.Dispose()
    End Sub

    ''' <summary>Sets the current row's value to a date chosen in the calendar, in the format of its field type.</summary>
    Friend Sub Datum_Waehlen(ByVal grid As C1TrueDBGrid)
        Dim frmKalender As New frmCalendar
        frmKalender.ShowDialog()
        If frmKalender.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim d As Date = frmKalender.MonthCalendar1.SelectionStart
            ' The field type is compared in upper case, so any casing of DATUMSHORT or DATUMMEDIUM
            ' matches.
            Select Case UCase(grid.Columns("feldtyp").Value.ToString)
                Case "DATUMSHORT"
                    grid.Columns("feldwert").Value = d.ToShortDateString
                Case "DATUMMEDIUM"
                    ' The medium format gives a two-digit day, a period, the full month name and
                    ' the year, with the month name taken from the current culture.
                    grid.Columns("feldwert").Value = Format(d, "dd. MMMM yyyy")
                Case Else
                    ' Any other field type, including an empty one, gets the culture's long date
                    ' format.
                    grid.Columns("feldwert").Value = d.ToLongDateString
            End Select
        End If
        frmKalender.Dispose()
    End Sub
End Module
