' Handles the menu and button actions of the hit-list form, which read the current row of the
' document grid DokList by column name and hand those values to other forms or to an external
' program. Modal dialogs are created, filled through their properties, shown and then disposed,
' while non-modal forms are shown and left open. Grid filters are captured as Filterclass pairs of
' data field and filter text: filtercollection keeps them when the keep-filter option is turned
' on, and tmpfiltercollection carries them across the reload after a multi-delete, together with
' the saved sort. The drag state in _dragRow and _ptStartDrag is read by the grid's MouseMove
' handler and reset when multi-select is switched off.
Imports EDOKALib.Common.Enumerations
Imports ALLGEMEIN.UI.UIFuncs
Imports ALLGEMEIN.UI
Imports System.Object
Imports ALLGEMEIN.DivFunk
Imports System.Security.Cryptography
Imports TKBLib.Errorhandling.v1

Partial Public Class frmTrefferliste
    Inherits System.Windows.Forms.Form


    'neu: Drag & Drop

    '02.06.2011 neu

    Public Delegate Sub Dokument_ErstellenEventHandler(ByVal profilnr As Integer)

#Region " Eigenschaften"

    ''' <summary>
    ''' DruckMetaDaten maps each value except sDefault to one checkbox of frmMetaDatenSelector;
    ''' sDefault has no Case there, so no checkbox is ticked in code.
    ''' </summary>
    Friend Enum EnumMetaDatenDruckTyp
        'Lfd. Nummer der Druckseite im Report
        sDefault = 0
        AllgemeineInformationen = 1
        DokumentStatus = 2
        Notizen = 3
        DokumentZuordnungen = 4
        DokumentWerte = 5
        Informationsmeldungen = 6
        Berechtigungsaeinschränkung = 7
        ErsetzteDokumente = 8
    End Enum

#End Region

#Region "Functions"

#Region "Deklarationen"


#End Region

#Region "Funktionen Menüeinträge"

#Region "Freitextsuche"

    ''' <summary>
    ''' An empty term ends the method, and InputBox also returns an empty string on Cancel. Both
    ''' filters can run: the UVM filter then works on the table the HOST filter produced.
    ''' </summary>
    Private Sub mnuFreitextSuche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFreitextSuche.Click

        Dim suchbegriff As String = InputBox("Suchbegriff", "EDOKA-Freitextsuche")
        If suchbegriff = "" Then Exit Sub

        ' Text of a column is the cell text of the current row, so which filter runs depends on
        ' the selected document.
        If DokList.Columns.Item("partnernr_inhaber").Text <> "" Then
            Dim dta As DataTable
            Dim swr As New frmcoldview
            dta = swr.Freitextsuche(DokList.DataSource, suchbegriff, "HOST")
            DokList.DataSource = dta
            swr.Dispose()
        End If

        ' Any exception in this second step is swallowed and the grid keeps whatever it showed
        ' before the step. The first step has no Try and passes its exceptions on to the caller.
        Try
            If DokList.Columns.Item("nrauf00").Text <> "" Then
                Dim dta As DataTable
                Dim swr As New frmcoldview
                dta = swr.Freitextsuche(DokList.DataSource, suchbegriff, "UVM")
                DokList.DataSource = dta
                swr.Dispose()
            End If
        Catch
        End Try

    End Sub

#End Region

#Region "PostMessage"

    ''' <summary>
    ''' Meldungen is created before the dialog and disposed at the end whether or not a message is
    ''' sent. Only a recipient number above zero leads to sending; zero or less means nothing is
    ''' sent.
    ''' </summary>
    Private Sub mnuSendMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSendMessage.Click
        Dim Meldungen As New frmMeldungen
        Dim SendMessage As New frmMessageWeiterleitung
        ' TextBox2 receives the subject and TextBox1 the message text, as the reads after the
        ' dialog show, so both are cleared before showing.
        SendMessage.TextBox1.Text = ""
        SendMessage.TextBox2.Text = ""
        SendMessage.propBezeichnung = DokList.Columns("Bezeichnung").Value
        SendMessage.propINFO = DokList.Columns("Erstellungsdatum").Value
        SendMessage.propPartnerNR = DokList.Columns("partnernr").Value
        SendMessage.TextBox2.Enabled = True
        SendMessage.ShowDialog()
        If SendMessage.Empfaenger > 0 Then
            Meldungen.propWithDokID = True
            Meldungen.propDokID = DokList.Columns("dokumentid").Value
            Meldungen.propBetreff = SendMessage.TextBox2.Text
            Meldungen.propEmpfaenger = SendMessage.Empfaenger
            Meldungen.propMeldungText = SendMessage.TextBox1.Text
            Meldungen.Generic_Select(5)
        End If
        ' Forms shown with ShowDialog are not disposed on close, so both are disposed here.
        SendMessage.Dispose()
        Meldungen.Dispose()
    End Sub

#End Region

    Private Sub tvstruktur_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvstruktur.MouseEnter
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        Globals.HTMLHelp.ShowHelpToc("Trefferliste")
    End Sub

#Region "Dokument kopieren in andere Profile"

    ''' <summary>
    ''' The form is shown non-modally and is not disposed here. TopMost is set after Show to keep it
    ''' above the hit list. A non-numeric Partnernr makes CInt throw, and the error text is then
    ''' shown in a message box.
    ''' </summary>
    Private Sub mnuDokKopieren_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDokKopieren.Click
        Try
            Dim KopierForm As New frmDokumentKopieren(CInt(Partnernr))
            KopierForm.propDokumentID = DokList.Columns("dokumentid").Value
            KopierForm.propDokumentTyp = DokList.Columns("dokumenttypnr").Value
            KopierForm.propProfilDataTable = Me.DataSet1.Tables(0)
            KopierForm.propProfilNr = Me.Profilnr
            KopierForm.propDokumentBez = DokList.Columns("Bezeichnung").Value
            KopierForm.propDokumentDatum = DokList.Columns("Erstellungsdatum").Value
            KopierForm.Show()
            KopierForm.TopMost = True
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

#End Region

#Region "DokumentInformation"

    ''' <summary>
    ''' The Key receives the document type number of the current row. Errors are swallowed, and
    ''' Finally disposes the dialog in every case.
    ''' </summary>
    Private Sub mnuDokTypInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDokTypInfo.Click
        Dim DoktypInfo As New frmDokumenttypInfo

        Try

            DoktypInfo.Key = DokList.Columns("dokumenttypnr").Value
            DoktypInfo.Text = DokList.Columns("Bezeichnung").Value
            DoktypInfo.ShowDialog()
        Catch
        Finally
            DoktypInfo.Dispose()
        End Try

    End Sub

    Private Sub Splitter2_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter2.Move

    End Sub

    ''' <summary>
    ''' Declared without a return type, so the function returns Nothing and callers ignore the
    ''' result. For example, Notizen (3) ticks only cbxNotizen before the dialog opens. Errors are
    ''' shown as a message and Finally always disposes the dialog.
    ''' </summary>
    Private Function DruckMetaDaten(ByVal iTyp As EnumMetaDatenDruckTyp)

        Dim frmReport As New frmMetaDatenSelector
        Try

            Select Case iTyp
                Case EnumMetaDatenDruckTyp.AllgemeineInformationen
                    frmReport.cbxAllg.Checked = True
                Case EnumMetaDatenDruckTyp.Berechtigungsaeinschränkung
                    frmReport.cbxBerEinschr.Checked = True
                Case EnumMetaDatenDruckTyp.DokumentStatus
                    frmReport.cbxDokStatus.Checked = True
                Case EnumMetaDatenDruckTyp.DokumentWerte
                    frmReport.cbxDokWerte.Checked = True
                Case EnumMetaDatenDruckTyp.DokumentZuordnungen
                    frmReport.cbxDokZuordnung.Checked = True
                Case EnumMetaDatenDruckTyp.ErsetzteDokumente
                    frmReport.cbxErsetzteDok.Checked = True
                Case EnumMetaDatenDruckTyp.Informationsmeldungen
                    frmReport.cbxInfomeldung.Checked = True
                Case EnumMetaDatenDruckTyp.Notizen
                    frmReport.cbxNotizen.Checked = True
            End Select

            'Dokumenten-ID an Formular übergeben
            frmReport.Prop_DokumentID = DokList.Columns("dokumentid").Value

            'Dialog-Modal aufrufen
            frmReport.ShowDialog()

            ' A dialog closed with Cancel or the close box produces no report. With OK, the report
            ' is built from the parameters the user chose, with the parent form as owner.
            If frmReport.DialogResult = DialogResult.OK Then
                frmReport.genReport(frmReport.Prop_DruckParameter, Me.ParentForm)
            End If

        Catch E As Exception
            MsgBox(E.Message)
        Finally
            frmReport.Dispose()
        End Try

    End Function

#Region "Metadatenauswahl drucken"

    ''' <summary>
    ''' Each print handler below passes one enum value; DruckMetaDaten catches its own errors, so
    ''' these outer Catch blocks only see failures outside it.
    ''' </summary>
    Private Sub mnuDruckNotizen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckNotizen.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.Notizen)
        Catch

        End Try
    End Sub

    Private Sub mnuDruckDokumentwerte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckDokumentwerte.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.DokumentWerte)
        Catch

        End Try
    End Sub

    Private Sub mnuDruckErsetzte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckErsetzte.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.ErsetzteDokumente)
        Catch

        End Try
    End Sub

    Private Sub mnuDruckInfoMeldung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckInfoMeldung.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.Informationsmeldungen)
        Catch

        End Try
    End Sub

    Private Sub mnuDruckZuordnung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckZuordnung.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.DokumentZuordnungen)
        Catch

        End Try
    End Sub

    Private Sub mnuDruckDokStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckDokStatus.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.DokumentStatus)
        Catch

        End Try
    End Sub

    Private Sub mnuDruckBerechtigung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckBerechtigung.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.Berechtigungsaeinschränkung)
        Catch

        End Try
    End Sub

    Private Sub mnuDruckAllgemein_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDruckAllgemein.Click
        Try
            DruckMetaDaten(EnumMetaDatenDruckTyp.AllgemeineInformationen)
        Catch
        End Try
    End Sub

#End Region

#End Region

#End Region

#End Region

#Region "Button-Anklicken, etc"

    ''' <summary>
    ''' The dossier opens as a non-modal child of the same MDI parent as this form, for the form's
    ''' Partnernr and Profilnr.
    ''' </summary>
    Private Sub mnublkunde_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnublkunde.Click
        Dim Dossierfrm As New frmBLDossier
        Dossierfrm.NRPar00 = Partnernr
        Dossierfrm.MdiParent = Me.MdiParent
        Dossierfrm.Profilnr = Profilnr
        Dossierfrm.Show()
    End Sub

#End Region

    Private Sub frmTrefferliste_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    ''' <summary>
    ''' The click toggles the check mark. Turning it on rebuilds filtercollection from every column
    ''' whose filter text is not empty, so the list always matches the grid at the moment of the
    ''' click. Turning it off empties the list. For example, one filtered column gives one
    ''' Filterclass holding its DataField and filter text.
    ''' </summary>
    Private Sub mnuFilterbeibehalten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilterbeibehalten.Click

        If mnuFilterbeibehalten.Checked = False Then
            mnuFilterbeibehalten.Checked = True
            filtercollection.Clear()


            Dim i As Integer
            For i = 0 To DokList.Columns.Count - 1
                If DokList.Columns(i).FilterText.ToString <> "" Then
                    Dim fcls As New Filterclass
                    ' A failure for one column is swallowed so the loop still records the
                    ' remaining columns.
                    Try
                        fcls.add(DokList.Columns(i).DataField.ToString, DokList.Columns(i).FilterText.ToString)
                        filtercollection.Add(New Filterclass(DokList.Columns(i).DataField.ToString, DokList.Columns(i).FilterText.ToString))
                    Catch ex As Exception
                    End Try
                End If

            Next
        Else
            mnuFilterbeibehalten.Checked = False
            filtercollection.Clear()
        End If

    End Sub

    Private Sub DokList_FilterChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokList.FilterChange

    End Sub

    ''' <summary>
    ''' The splitter ends at its old position, because the +1 and -1 cancel out. tvhwnd keeps the
    ''' tree's window handle for the scroll-bar call.
    ''' </summary>
    Private Sub Remove_Scrollbar()

        'When this line executes a new anchor occurs and does not cause an update bug with the ScrollBar
        Splitter1.SplitPosition += 1

        'Allow the display of the TreeView to process (process the update messages to the ScrollBar)
        Application.DoEvents()

        'Now set back the amount you moved by.
        Splitter1.SplitPosition -= 1

        'Get the Handle for the TreeView
        tvhwnd = tvstruktur.Handle

        'Call the API to change the ScrollBar 
        Try : SetScrollPos(tvhwnd, 0, 1, False) : Catch ex As Exception : End Try ' user32 is not there on Mono
    End Sub

    ''' <summary>
    ''' A dialog closed with Abort leaves through Exit Sub, but Finally still disposes it. Errors
    ''' while filling the fields are swallowed.
    ''' </summary>
    Private Sub mnuHostNotizenAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHostNotizenAnzeigen.Click

        Dim notizfrm As New frmHostNotiz

        Try
            notizfrm.lblPartner.Text = DokList.Columns("Inhaber").Value
            notizfrm.lblDokumentID.Text = DokList.Columns("Dokumentid").Value
            notizfrm.txtNotiz.Text = DokList.Columns("Notiz").Value

            notizfrm.Show_Abbruch_Weiter = False


            If notizfrm.ShowDialog = DialogResult.Abort Then

                Exit Sub

            End If

        Catch

        Finally
            notizfrm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Finally restores the cursor even if creating or showing the dossier fails. This form's
    ''' window handle is passed to the dossier as parentid.
    ''' </summary>
    Private Sub btnDossier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDossier.Click
        Try
            Cursor = Cursors.WaitCursor

            Dim dossfrm As New frmKundendossier
            dossfrm.MdiParent = Me.MdiParent
            dossfrm.Parnternr = Partnernr
            dossfrm.parentid = Me.Handle
            dossfrm.Show()

        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Extended lets the grid select several rows. Switching back to None also clears the drag
    ''' state: Nothing makes _ptStartDrag equal Point.Empty, so MouseMove starts no drag from an old
    ''' point.
    ''' </summary>
    Private Sub cbmultiselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbmultiselect.CheckedChanged
        If cbmultiselect.Checked Then
            DokList.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.Extended
        Else
            DokList.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
            _dragRow = -1
            _ptStartDrag = Nothing
        End If
    End Sub

    ''' <summary>
    ''' DragDrop_Enabled is the flag MouseMove checks. Row selection is turned off while dragging is
    ''' on and turned back on when dragging is off.
    ''' </summary>
    Private Sub cbdragdrop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbdragdrop.CheckedChanged
        If cbdragdrop.Checked Then
            DragDrop_Enabled = True
            DokList.AllowDrag = True
            DokList.AllowRowSelect = False
        Else
            DragDrop_Enabled = False
            DokList.AllowDrag = False
            DokList.AllowRowSelect = True
        End If
    End Sub

    ''' <summary>
    ''' The menu only flips the checkbox; its CheckedChanged handler does the work, so the menu and
    ''' the checkbox cannot disagree.
    ''' </summary>
    Private Sub MnuElektrDossierMultiSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuElektrDossierMultiSelect.Click
        If Not cbmultiselect.Checked Then
            cbmultiselect.Checked = True
        Else
            cbmultiselect.Checked = False
        End If
    End Sub

    Private Sub MnuElektrDossierDragDrop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuElektrDossierDragDrop.Click
        If Not cbdragdrop.Checked Then
            cbdragdrop.Checked = True
        Else
            cbdragdrop.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The three menu entries for multi-select and drag-and-drop are visible exactly while the
    ''' panel is visible.
    ''' </summary>
    Private Sub PnlElektr_Dossier_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PnlElektr_Dossier.VisibleChanged
        If PnlElektr_Dossier.Visible Then
            MnuElektrDossierTrenner.Visible = True
            MnuElektrDossierDragDrop.Visible = True
            MnuElektrDossierMultiSelect.Visible = True
        Else
            MnuElektrDossierTrenner.Visible = False
            MnuElektrDossierDragDrop.Visible = False
            MnuElektrDossierMultiSelect.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' A drag starts only once the pointer leaves a small box around the start point. Inflate(2,2)
    ''' on a zero-size rectangle at (100,50) gives X 98 to 102 and Y 48 to 52, right and bottom
    ''' excluded, so a move to (102,50) starts the drag.
    ''' </summary>
    Private Sub C1TrueDBGrid1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DokList.MouseMove
        If Not DragDrop_Enabled Then Exit Sub

        If Not _ptStartDrag.IsEmpty Then
            Dim rcDragBounds As New Rectangle(_ptStartDrag, Size.Empty)
            rcDragBounds.Inflate(2, 2)

            If Not rcDragBounds.Contains(e.X, e.Y) Then
                ' The grid's current row is set to the row noted at the start point before the
                ' grid itself is passed as the drag data with the Copy effect.
                DokList.Row = _dragRow
                DokList.DoDragDrop(DokList, DragDropEffects.Copy)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no tree node selected, reading SelectedNode.Tag throws; the empty Catch swallows this
    ''' and Finally restores the cursor.
    ''' </summary>
    Private Sub MnuEigenerDokumentordner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEigenerDokumentordner.Click
        Try
            Cursor = Cursors.WaitCursor

            Dim Dokumentordner As New FrmDokartFolder
            Dokumentordner.Partnernr = Partnernr
            Dokumentordner.Dokart = tvstruktur.SelectedNode.Tag
            Dokumentordner.MdiParent = Me.MdiParent
            Dokumentordner.Show()

        Catch ex As Exception

        Finally

            Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' A drag from the tree offers only Move, while a drag from the grid offers only Copy.
    ''' </summary>
    Private Sub tvstruktur_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvstruktur.ItemDrag
        'Starten der Drag & Drop Aktion und Vorbereituneg der Aktion
        If cbdragdrop.Checked Then
            Me.DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click

        ' @@@ für parameterübergabe an aufgerufene Exe, muss anschliessend wieder zurückgewandelt werden, da in der exe
        'gleich parameter in der aufrufzeile übergeben und mit kommunikationsbefehl an edoka2mail übergeben werden
        Dim arguments As String
        Dim pfadformat As String

        If tvstruktur.SelectedNode Is Nothing Then Exit Sub
        pfadformat = tvstruktur.SelectedNode.Tag.ToString
        pfadformat = pfadformat.Replace(" ", "@@@")

        Dim tgnummerformat As String = Globals.TGNummer
        tgnummerformat = tgnummerformat.Replace(" ", "@@@")

        '21.05.2008 aktuellen Pfad mit übergeben
        arguments = tgnummerformat + " ShowDoc " & DokList.Columns("partnernr").Value.ToString & " " & DokList.Columns("dokumentid").Value.ToString & " " & pfadformat

        Process.Start(Globals.DivFnkt.EDOKA2Mail_Get_Path_To_Exec(), arguments)
    End Sub

    ''' <summary>
    ''' Same command line as MenuItem55_Click, but with the command word PosDoc.
    ''' </summary>
    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click

        ' @@@ für parameterübergabe an aufgerufene Exe, muss anschliessend wieder zurückgewandelt werden, da in der exe
        'gleich parameter in der aufrufzeile übergeben und mit kommunikationsbefehl an edoka2mail übergeben werden
        Dim arguments As String
        Dim pfadformat As String

        If tvstruktur.SelectedNode Is Nothing Then Exit Sub
        pfadformat = tvstruktur.SelectedNode.Tag.ToString
        pfadformat = pfadformat.Replace(" ", "@@@")

        Dim tgnummerformat As String = Globals.TGNummer
        tgnummerformat = tgnummerformat.Replace(" ", "@@@")

        '21.05.2008 aktuellen Pfad mit übergeben
        arguments = tgnummerformat + " PosDoc " & DokList.Columns("partnernr").Value.ToString & " " & DokList.Columns("dokumentid").Value.ToString & " " & pfadformat

        Process.Start(Globals.DivFnkt.EDOKA2Mail_Get_Path_To_Exec(), arguments)

    End Sub


    ''' <summary>
    ''' Unlike the other two, this command takes the form's Partnernr instead of the grid row and
    ''' passes the escaped node path as both of its last two arguments.
    ''' </summary>
    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click


        ' @@@ für parameterübergabe an aufgerufene Exe, muss anschliessend wieder zurückgewandelt werden, da in der exe
        'gleich parameter in der aufrufzeile übergeben und mit kommunikationsbefehl an edoka2mail übergeben werden
        Dim arguments As String
        Dim pfadformat As String

        If tvstruktur.SelectedNode Is Nothing Then Exit Sub
        pfadformat = tvstruktur.SelectedNode.Tag.ToString
        pfadformat = pfadformat.Replace(" ", "@@@")

        Dim tgnummerformat As String = Globals.TGNummer
        tgnummerformat = tgnummerformat.Replace(" ", "@@@")

        '21.05.2008 aktuellen Pfad mit übergeben
        arguments = tgnummerformat + " PosFolder " & Partnernr.ToString & " " & pfadformat & " " & pfadformat

        Process.Start(Globals.DivFnkt.EDOKA2Mail_Get_Path_To_Exec(), arguments)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' The current sort and filters are saved, frmMultiDelete works on the selected rows, and then
    ''' the grid is reloaded and the saved sort and filters are put back on it.
    ''' </summary>
    Private Sub mnuDokumenteAufhebenLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDokumenteAufhebenLoeschen.Click

        Dim wieselected As New Collection
        Dim wirows As C1.Win.C1TrueDBGrid.SelectedRowCollection = DokList.SelectedRows

        Dim lay As String = ""
        Dim laycol As String = ""

        lay = Globals.DivFnkt.Get_Filename("mdlayout.lyt", "")


        Dim i As Integer

        ' sortcolumn keeps the column caption, which is used later to index the column, and
        ' sortfield keeps the data field for sorting the data view. If several columns are sorted,
        ' the last one in column order wins.
        sortcolumn = 0
        sortdir = ""
        Dim sortfield As String = ""

        tmpfiltercollection.Clear()

        For i = 0 To DokList.Columns.Count - 1

            If DokList.Columns(i).SortDirection <> C1.Win.C1TrueDBGrid.SortDirEnum.None Then
                sortcolumn = DokList.Columns(i).Caption
                sortfield = DokList.Columns(i).DataField.ToString
                ' The enum is stored in the string sortdir as its number, which is why CDbl is
                ' applied to it later.
                sortdir = DokList.Columns(i).SortDirection
            End If

            If DokList.Columns(i).FilterText.ToString <> "" Then
                Dim fcls As New Filterclass
                Try
                    fcls.add(DokList.Columns(i).DataField.ToString, DokList.Columns(i).FilterText.ToString)
                    tmpfiltercollection.Add(New Filterclass(DokList.Columns(i).DataField.ToString, DokList.Columns(i).FilterText.ToString))
                Catch ex As Exception
                End Try
            End If
        Next


        Dim mfrm As New frmMultiDelete
        mfrm.ColRows = wirows
        mfrm.dlist = DokList
        mfrm.ShowDialog()
        mfrm.Dispose()

        Try


            'refresh wieder performant machen
            Cursor = Cursors.WaitCursor

            ' When PreviewAlleDokumente is set, AlleDokumente is true only for this reload and is
            ' reset right after it.
            If PreviewAlleDokumente = True Then
                AlleDokumente = True
            End If

            Update_Doklist()

            AlleDokumente = False


            'filter wieder herstellen
            For i = 1 To tmpfiltercollection.Count
                Dim fcls As New Filterclass
                fcls = tmpfiltercollection.Item(i)

                Dim k As Integer
                For k = 0 To DokList.Columns.Count - 1
                    If DokList.Columns(k).DataField.ToString = fcls.Columname Then
                        DokList.Columns(k).FilterText = fcls.FilterValue
                        Exit For
                    End If
                Next
            Next


            'Sortdirection neu setzen (alter code gekürzt und geändert)
            If sortdir <> "" And sortcolumn <> "" And Not DokList.DataSource Is Nothing Then

                ' The sort direction was kept as the enum's number in a string, so CDbl turns it
                ' back into a number to compare with the enum values; the data view is then sorted
                ' by the saved data field.
                If CDbl(sortdir) = C1.Win.C1TrueDBGrid.SortDirEnum.Ascending Then
                    ' DokList.DataSource is used late-bound here, so it must be an object with a
                    ' DefaultView, such as a DataTable.
                    DokList.DataSource.defaultview.sort = sortfield & " asc"
                End If
                If CDbl(sortdir) = C1.Win.C1TrueDBGrid.SortDirEnum.Descending Then
                    DokList.DataSource.defaultview.sort = sortfield & " desc"
                End If

                ' Setting the direction on the column again restores the grid's sort indicator, in
                ' addition to the sort of the data view.
                DokList.Columns(sortcolumn).SortDirection = CType(CInt(CDbl(sortdir)), C1.Win.C1TrueDBGrid.SortDirEnum)
            End If

            ' The context menu is assigned again after the reload.
            DokList.ContextMenu = ContextMenu1

            Cursor = Cursors.Default


        Catch ex As System.Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try

    End Sub

End Class


''' <summary>
''' Holds one grid filter as the pair of a column's data field and its filter text, for later
''' reapplication by matching the data field.
''' </summary>
Public Class Filterclass
    Private m_columname As String

    Public Property Columname() As String
        Get
            Return Me.m_columname
        End Get
        Set(ByVal Value As String)
            Me.m_columname = Value
        End Set
    End Property

    Private m_filtervalue As String

    Public Property FilterValue() As String
        Get
            Return Me.m_filtervalue
        End Get
        Set(ByVal Value As String)
            Me.m_filtervalue = Value
        End Set
    End Property

    Public Sub New(ByVal columname As String, ByVal filtervalue As String)
        MyBase.New()

        Me.Columname = columname
        Me.FilterValue = filtervalue

    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Sets both values like the two-argument constructor, for an instance built without arguments.
    ''' </summary>
    Public Sub [add](ByVal columname As String, ByVal filtervalue As String)
        Me.Columname = columname
        Me.FilterValue = filtervalue
    End Sub
End Class
