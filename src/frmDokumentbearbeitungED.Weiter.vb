' Manages the grid of document field values on the document editing form and the step that starts
' document creation. Double-clicking a value row, or the select menu, fills its feldwert cell
' according to the row's feldtyp and Datenherkunft: a calendar for the date types, a partner
' search, or a value selector that may need a partner number taken from another row. The Weiter
' button runs a fixed chain of checks, and the first one that fails shows a standard message and
' stops. Only when every check passes is the button disabled, Dokument_Bearbeiten called and
' Apphandle set.
Imports EDOKALib.EDOKA
Imports System.Data.SqlClient




Partial Public Class frmDokumentbearbeitungED
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read only in btnWeiter_Click, where a selected value of 0 counts as no team chosen.
    ''' </summary>
    Private WithEvents mcbteam As MultiComboBox

    Private Sub Notizlist_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notizlist.MouseDown
        'Die Zeile unter dem Cursor wird zur aktuellen Zeile gemacht
        Notizlist.Bookmark = Notizlist.RowContaining(e.Y)
    End Sub

    ''' <summary>
    ''' Writes into the feldwert cell of the current row. Types other than the three date kinds and
    ''' TEXT change nothing, and the wait cursor is reset on every exit path.
    ''' </summary>
    Private Sub MnuValueSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DokWertList.DoubleClick, MnuValueSelect.Click
        Me.Cursor = Cursors.WaitCursor
        Dim MyDate As String

        ' UCase makes the match case-insensitive, so a stored "datumshort" still opens the
        ' calendar.
        Select Case UCase(DokWertList.Columns("feldtyp").Value)
            Case "DATUMSHORT"
                ' --- Kann selbst erledigt werden
                Dim frmKalender As New frmCalendar
                frmKalender.ShowDialog()
                'Anzeige im Short-Format
                If frmKalender.DialogResult = Windows.Forms.DialogResult.OK Then
                    MyDate = frmKalender.MonthCalendar1.SelectionStart.ToShortDateString
                    DokWertList.Columns("feldwert").Value = MyDate

                End If
                ' A form shown with ShowDialog is not disposed when it closes, so each branch
                ' disposes its dialog itself.
                frmKalender.Dispose()
            Case "DATUMMEDIUM"
                ' --- Kann selbst erledigt werden
                Dim frmKalender As New frmCalendar
                frmKalender.ShowDialog()
                'Ausgabe in langer Form (24.Maerz 2006)
                If frmKalender.DialogResult = Windows.Forms.DialogResult.OK Then
                    MyDate = frmKalender.MonthCalendar1.SelectionStart
                    ' The pattern gives a two-digit day, a period, the month name in the current
                    ' culture and a four-digit year.
                    MyDate = Format(frmKalender.MonthCalendar1.SelectionStart, "dd. MMMM yyyy")
                    DokWertList.Columns("feldwert").Value = MyDate

                End If
                frmKalender.Dispose()

            Case "DATUMLONG"
                Dim frmKalender As New frmCalendar
                frmKalender.ShowDialog()
                'Ausgabe in langer Form (Mittwoch, 24.Maerz 2006)
                If frmKalender.DialogResult = Windows.Forms.DialogResult.OK Then
                    MyDate = frmKalender.MonthCalendar1.SelectionStart.ToLongDateString
                    DokWertList.Columns("feldwert").Value = MyDate
                End If
                frmKalender.Dispose()
            Case "TEXT"
                ' Any source beginning with the 8 characters "&Partner" opens the partner search,
                ' including "&Partner&" and "&Partner3&".
                If (Strings.Left(DokWertList.Columns("Datenherkunft").Value, 8)) = "&Partner" Then
                    ' EDOKA-Partnernummer abfragen
                    Dim ftpsearch As New FrmPartnersuche
                    ftpsearch.ShowDialog()
                    If ftpsearch.PartnerNr <> 0 Then
                        ' Str adds a leading space for positive numbers, so partner 1234 is stored
                        ' as " 1234-" plus the short name. This is why the number is LTrim'd when
                        ' it is parsed back.
                        DokWertList.Columns("feldwert").Value = Str(ftpsearch.PartnerNr) & "-" & ftpsearch.PartnerKurzbezeichnnung
                    End If
                    ftpsearch.Dispose()
                Else
                    ' Other sources starting with "&" use the generic selector, and sources
                    ' without "&" do nothing.
                    If (Strings.Left(DokWertList.Columns("Datenherkunft").Value, 1)) = "&" Then
                        Dim foresearch As New frmValueSelector()
                        If DokWertList.Columns("Datenherkunft").Value = "&SekPartnerVV&" Then
                            Dim Mystring As String
                            Dim MyPos As Integer
                            ' Every row is scanned and the last "&Partner&" row wins. With no
                            ' match, Mystring stays Nothing, InStr returns 0 and the method exits.
                            For i = 0 To DokWertList.Splits(0).Rows.Count - 1
                                If DokWertList.Columns("datenherkunft").CellValue(i) = "&Partner&" Then
                                    Mystring = DokWertList.Columns("feldwert").CellText(i)
                                End If
                            Next i
                            MyPos = InStr(Mystring, "-")
                            ' A missing hyphen means no partner has been chosen in that row yet,
                            ' so there is no number to pass on.
                            If MyPos < 1 Then
                                foresearch.Dispose()
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            ' Example: " 1234-Name" gives MyPos 6, Left of 5 characters " 1234"
                            ' and, after LTrim, "1234".
                            foresearch.Partnernr = LTrim(Strings.Left(Mystring, MyPos - 1))
                        ElseIf DokWertList.Columns("Datenherkunft").Value = "&TerPartnerVV&" Then
                            Dim Mystring As String
                            Dim MyPos As Integer
                            For i = 0 To DokWertList.Splits(0).Rows.Count - 1
                                ' Same lookup as the secondary partner, but the number comes from
                                ' the "&Partner3&" row.
                                If DokWertList.Columns("datenherkunft").CellValue(i) = "&Partner3&" Then
                                    Mystring = DokWertList.Columns("feldwert").CellText(i)
                                End If
                            Next i
                            MyPos = InStr(Mystring, "-")
                            If MyPos < 1 Then
                                foresearch.Dispose()
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            foresearch.Partnernr = LTrim(Strings.Left(Mystring, MyPos - 1))

                        Else
                            ' Any other "&" source uses the document owner's partner number.
                            foresearch.Partnernr = txtPartnerInhaberNr.Text
                        End If

                        foresearch.Text += DokWertList.Columns(0).Value
                        foresearch.Datenherkunft = DokWertList.Columns("Datenherkunft").Value
                        ' Partnernr and Datenherkunft must be set before LoadData. If it finds no
                        ' data, no dialog is shown and the cell stays unchanged.
                        foresearch.LoadData()

                        If foresearch.Datenvorhanden = True Then
                            foresearch.ShowDialog()
                            If foresearch.DialogResult = Windows.Forms.DialogResult.OK Then
                                DokWertList.Columns("feldwert").Value = foresearch.SelWert
                            End If
                            If DokWertList.Columns("Validierungsregel").Text <> "" Then
                                If Not DivFnkt.Check_Fieldvalue(DokWertList.Columns("feldwert").Text, DokWertList.Columns("Validierungsregel").Text) Then

                                End If
                            End If
                        End If
                        foresearch.Dispose()

                    End If
                End If

            Case Else

        End Select
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Each row carries its own input mask in eingabeformat, so the feldwert mask is replaced on
    ''' every row change. Any exception is swallowed and leaves the previous mask in place.
    ''' </summary>
    Private Sub DokwertList_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DokWertList.RowColChange
        'Reset editmask
        Try
            DokWertList.Columns("feldwert").EditMask = DokWertList.Columns("eingabeformat").Value
            DokWertList.Columns("feldwert").EditMaskUpdate = True
        Catch
        End Try
    End Sub

    Private Sub btnWeiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeiter.Click
        Dim TN As Integer
        ' Interessent partners must first be allowed this document type for partner kind 3.
        If DivFnkt.PartnerTyp(Val(txtPartnerInhaberNr.Text)) = EDOKA.clsDivFnkt.ENUM_Partnertyp.EDOKA_Interessent Then
            If DivFnkt.EDOKA_Partner_Dokument(3, Dokumenttypnr) = False Then
                MyMsg.show_standardmessage(110, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' Erstellung_Erlaubt returns 0 for allowed, while 1 and 2 refuse with messages 60000
            ' and 60001. Any other value passes.
            Select Case DivFnkt.Erstellung_Erlaubt(txtPartnerInhaberNr.Text, Dokumenttypnr)
                Case 0
                Case 1
                    MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                    Exit Sub
                Case 2
                    MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                    Exit Sub
            End Select
        End If
        Try
            ' This second evaluation applies to every partner type, and an exception counts as
            ' allowed.
            TN = DivFnkt.Erstellung_Erlaubt(txtPartnerInhaberNr.Text, Dokumenttypnr)
        Catch
            TN = 0
        End Try
        Select Case TN
            Case 0
            Case 1
                MyMsg.show_standardmessage(60000, MsgBoxStyle.Critical)
                Exit Sub
            Case 2
                MyMsg.show_standardmessage(60001, MsgBoxStyle.Critical)
                Exit Sub
        End Select


        Dim RecDx As Integer
        ' When check_existing_address is set, a delivery address must be entered.
        If check_existing_address = True And Trim(txtZustelladresse.Text) = "" Then
            MyMsg.show_standardmessage(610, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Check if payed partner cancel document
        Try
            Dim partner As New edokadb.clsPartner
            partner.cpMainConnectionProvider = conn
            partner.iNRPAR00 = New System.Data.SqlTypes.SqlInt32(CInt(Trim(txtPartnerInhaberNr.Text)))
            partner.SelectOne()
            If partner.bSaldiert.Value Then
                Dim dokTyp As New ElneVex.edokadb.clsDokumenttyp
                dokTyp.cpMainConnectionProvider = conn
                dokTyp.iDokumenttypnr = New System.Data.SqlTypes.SqlInt32(CInt(Dokumenttypnr))
                dokTyp.SelectOne()
                If dokTyp.bVertrag.Value Then
                    MyMsg.show_standardmessage(234, MsgBoxStyle.Critical)
                    dokTyp.Dispose()
                    partner.Dispose()
                    Exit Sub
                End If
                dokTyp.Dispose()
            End If
            partner.Dispose()
        Catch
        End Try


        ' An empty owner name falls back to placeholder partner 9999999. Because this runs after
        ' the settled-partner lookup, the placeholder is never looked up there.
        If txtPartnerInhaber.Text = "" Then
            txtPartnerInhaber.Text = "9999999"
            txtPartnerInhaberNr.Text = "9999999"
        End If


        'Dokumentfunktionen: Müssen vollständig sein, da sonst am ende ein leerer Ergebnis-Datensatz auszugeben ist
        If Not Check_Dokumentfunktionen() Then

            Exit Sub
        End If

        ' databound-Feldern auf fehlende eingabe überprüfen!!
        Dim DT As DataTable
        ' Rows whose zwingend is DBNull jump to continueloop. A row with zwingend True needs a
        ' feldwert that is neither DBNull nor empty, otherwise message 206 appears and focus moves
        ' to the grid.
        DT = DataSet1.Tables(0)
        RecDx = DT.Rows.Count
        For i = 0 To RecDx - 1
            If DT.Rows(i).Item("zwingend") Is System.DBNull.Value Then
                GoTo continueloop
            End If
            If DT.Rows(i).Item("zwingend") = True Then
                If DT.Rows(i).Item("feldwert") Is System.DBNull.Value OrElse DT.Rows(i).Item("feldwert") = "" Then
                    MyMsg.show_standardmessage(206, MsgBoxStyle.Critical)
                    DokWertList.Focus()
                    DT.Dispose()
                    Exit Sub
                End If
            End If
continueloop:

        Next i
        If mcbteam.SelectedValue = 0 Then
            MyMsg.show_standardmessage(207, MsgBoxStyle.Critical)
            mcbteam.Focus()
            Exit Sub
        End If

        DT.Dispose()


        ' Disabled before processing starts, so a second click cannot start creation again.
        btnWeiter.Enabled = False

        Dokument_Bearbeiten(CreateDocument)
        ' Immer setzen
        Try
            Dim myprozids As Process()
            myprozids = System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)
            Dim p As Process
            For Each p In myprozids
                If p.Id = System.Diagnostics.Process.GetCurrentProcess.Id Then
                    Apphandle = p.MainWindowHandle
                End If

            Next
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Returns True when the list is hidden or no function is active. Otherwise the active
    ''' functions must include at least one with bearbeiten and at least one with abschliessen, and
    ''' these may be different rows.
    ''' </summary>
    Private Function Check_Dokumentfunktionen() As Boolean
        Dim i As Integer
        Dim statusbearbeiten As Boolean = False
        Dim statusabschliessen As Boolean = False

        Dim UsedFunctions As Integer
        Check_Dokumentfunktionen = True
        If DokumentFunktionenList.Visible = False Then Exit Function
        UsedFunctions = 0

        For i = 0 To DokumentFunktionen.Rows.Count - 1
            ' aktiv is compared with 1, and only active rows count.
            If DokumentFunktionen.Rows(i).Item("aktiv") = 1 Then
                If DokumentFunktionen.Rows(i).Item("bearbeiten") = True Then statusbearbeiten = True
                If DokumentFunktionen.Rows(i).Item("abschliessen") = True Then statusabschliessen = True
                UsedFunctions += 1
            End If
        Next i
        If UsedFunctions = 0 Then
            Check_Dokumentfunktionen = True
            Exit Function
        End If

        ' Example: with one active row marked bearbeiten only and nothing else active,
        ' statusabschliessen stays False, message 35 appears and the result is False. If both
        ' flags are missing, messages 34 and 35 both appear.
        If Not statusbearbeiten Or Not statusabschliessen Then
            If Not statusbearbeiten Then
                'Dokument kann niemals erstellt werden, da nicht vollständig!!
                MyMsg.show_standardmessage(34, MsgBoxStyle.Critical)
                Check_Dokumentfunktionen = False
            End If
            If Not statusabschliessen Then
                'Dokument kann niemals erstellt werden, da nicht vollständig!!
                MyMsg.show_standardmessage(35, MsgBoxStyle.Critical)
                Check_Dokumentfunktionen = False
            End If
        End If


    End Function

End Class
