''' <summary>
''' Shows a dialog where the user picks a date range in one of five modes and returns it both as the
''' text "BETWEEN &lt;from&gt; AND &lt;to&gt;" and as a semicolon-separated parameter string that
''' can be passed back in to restore the same choice. The caller sets datenherkunft before the form
''' loads, because the setter parses that string into the shared mode, date and day-count fields
''' that Load then reads. Load and ShowGroupBox decide which pickers or day combos are visible and
''' fill them. GetDatumVon and GetDatumBis compute the two label texts and copy them into the
''' pickers. On OK, cmdOK_Click rebuilds the parameter string from the controls and builds the
''' result from the labels.
''' </summary>
Public Class frmDatumSelect
#Region "Declaration"
    ''' <summary>
    ''' Parameter string laid out as "mode;value1;label;value2"; the setter reads it and cmdOK_Click
    ''' writes it in the same layout.
    ''' </summary>
    Dim m_sdatenherkunft As String
    ''' <summary>
    ''' Stays unchanged unless OK is clicked; cancelling leaves whatever was there before.
    ''' </summary>
    Dim m_sResult As String
    ''' <summary>
    ''' Assigned from "dd.MM.yyyy" strings, so VB's implicit string-to-Date conversion runs here and
    ''' no time of day is kept.
    ''' </summary>
    Dim m_dDatumVon, m_dDatumBis As Date
    ''' <summary>
    ''' In Tage_Bis_Heute the Von value is a count of days back from today; in the current-month
    ''' modes both values are days of the month.
    ''' </summary>
    Dim m_iAnzahlTageVon, m_iAnzahlTageBis As Integer
    ''' <summary>
    ''' Day count of the current month, taken from Now; it limits the month list and gives the "last
    ''' day" end date.
    ''' </summary>
    Dim m_iLastDayAktuellerMonat As Integer
    Dim m_sDislpayResult As String
    Dim m_sNavigationResult As String
    ''' <summary>
    ''' Its numeric value doubles as the index in cboDateRange, because Load adds the items in enum
    ''' order.
    ''' </summary>
    Dim m_iDatumberich As Enum_Datumbereich
    Dim iCnt As Integer

#Region "Eigenschaften"
    Public Property NavigationResult() As String
        Get
            Return m_sResult
        End Get
        Set(ByVal value As String)
            m_sResult = value
        End Set
    End Property

    ''' <summary>
    ''' Replace is case-sensitive by default and swaps every match, so "BETWEEN a AND b" becomes
    ''' "Zwischen a und b"; the setter's value is overwritten on the next get.
    ''' </summary>
    Public Property DislpayResult() As String
        Get
            m_sDislpayResult = Replace(m_sResult, "BETWEEN", "Zwischen")
            m_sDislpayResult = Replace(m_sDislpayResult, "AND", "und")
            Return m_sDislpayResult
        End Get
        Set(ByVal value As String)
            Me.m_sDislpayResult = value
        End Set
    End Property

    ''' <summary>
    ''' Typed Object, so a setter value is converted implicitly to the enum.
    ''' </summary>
    Public Property Datumsbereich() As Object
        Get
            Return m_iDatumberich
        End Get
        Set(ByVal Value As Object)
            m_iDatumberich = Value
        End Set
    End Property

    Public Property datenherkunft() As Object
        Get
            Return m_sdatenherkunft
        End Get
        Set(ByVal Value As Object)
            m_sdatenherkunft = Value
            ' Field 0 is the mode, 1 the first value, 2 a label the parser ignores, 3 the second
            ' value.
            Dim sa As String() = Split(m_sdatenherkunft, ";")
            m_iLastDayAktuellerMonat = getlastDayInMonth(Now)
            ' A string without a semicolon, the empty string included, takes the else branch: both
            ' dates become today and the mode keeps its previous value.
            If UBound(sa) > 0 Then
                m_iDatumberich = sa(0)
                Select Case m_iDatumberich
                    Case Enum_Datumbereich.Von_Bis
                        m_dDatumVon = sa(1)
                        m_dDatumBis = sa(3)
                    Case Enum_Datumbereich.Datum_Bis_Heute
                        m_dDatumVon = sa(1)
                        ' Format yields text that is converted back to Date, which drops the
                        ' current time.
                        m_dDatumBis = Format(Now, "dd.MM.yyyy")
                    Case Enum_Datumbereich.Tage_Bis_Heute
                        m_iAnzahlTageVon = sa(1)
                        m_dDatumBis = Format(Now, "dd.MM.yyyy")
                    Case Enum_Datumbereich.Aktueller_Monat
                        ' For this mode cmdOK_Click writes 1 and 0, which Load later uses as
                        ' indexes into the single-item combos.
                        m_iAnzahlTageVon = sa(1)
                        m_iAnzahlTageBis = sa(3)
                    Case Enum_Datumbereich.Aktueller_MonatVon_Bis
                        m_iAnzahlTageVon = sa(1)
                        ' "Letzter Tag" first becomes 31 and is then clamped below, so in a 30-day
                        ' month it ends up as 30; any other non-numeric text leaves the previous
                        ' value in place.
                        If sa(3) = "Letzter Tag" Then
                            m_iAnzahlTageBis = 31
                        ElseIf IsNumeric(sa(3)) Then
                            m_iAnzahlTageBis = CInt(sa(3))
                        End If
                        If m_iAnzahlTageBis > m_iLastDayAktuellerMonat Then m_iAnzahlTageBis = m_iLastDayAktuellerMonat
                End Select
            Else
                m_dDatumVon = Format(Now, "dd.MM.yyyy")
                m_dDatumBis = Format(Now, "dd.MM.yyyy")
            End If
        End Set
    End Property
#End Region

#Region "Enumerationen"
    ''' <summary>
    ''' Selects which list fillCbo builds: days of the current month, 0 to 366 days back, or just
    ''' "Heute".
    ''' </summary>
    Enum Enum_Filltype
        Monat = 0
        Jahr = 1
        Heute = 2
    End Enum

    ''' <summary>
    ''' Values match both the cboDateRange indexes and the first field of datenherkunft.
    ''' </summary>
    Enum Enum_Datumbereich
        Von_Bis = 0
        Datum_Bis_Heute = 1
        Tage_Bis_Heute = 2
        Aktueller_Monat = 3
        Aktueller_MonatVon_Bis = 4
    End Enum

#End Region
#End Region

#Region "Form Events"
    Private Sub frmDatumSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_iLastDayAktuellerMonat = getlastDayInMonth(Now)
        ' Each day combo sits exactly over its date picker, so ShowGroupBox can show one of each
        ' pair in the same place.
        cboAnzTageVon.Top = dpVon.Top
        cboAnzTageVon.Left = dpVon.Left
        cboAnzTageVon.ColumnHeaders = False
        cboAnzTageBis.Top = dpBis.Top
        cboAnzTageBis.Left = dpBis.Left
        cboAnzTageBis.ColumnHeaders = False
        cboDateRange.ColumnHeaders = False
        With cboDateRange
            .AddItem("Von Bis")
            .AddItem("Datum Bis Heute")
            .AddItem("Tage Bis Heute")
            .AddItem("Aktueller Monat")
            .AddItem("Aktueller Monat Von Bis")
            .SelectedIndex = m_iDatumberich
        End With

        ' ShowGroupBox refills the combos, so it must run before the SelectedIndex assignments
        ' below or they would be lost.
        ShowGroupBox(m_iDatumberich)
        Select Case m_iDatumberich
            Case Enum_Datumbereich.Von_Bis

            Case Enum_Datumbereich.Datum_Bis_Heute

            Case Enum_Datumbereich.Tage_Bis_Heute
                ' The 0-to-366 list puts each value at its own index, so the day count is used
                ' directly.
                cboAnzTageVon.SelectedIndex = m_iAnzahlTageVon
                dpBis.Text = m_dDatumBis
            Case Enum_Datumbereich.Aktueller_Monat
                ' The month list starts at 1, so day 5 sits at index 4.
                cboAnzTageVon.SelectedIndex = m_iAnzahlTageVon - 1
                ' In the Von_Bis month mode the Bis list starts with "Letzter Tag" at index 0, so
                ' day n sits at index n; a clamped "Letzter Tag" lands on the last day's index,
                ' which gives the same end date as index 0.
                cboAnzTageBis.SelectedIndex = m_iAnzahlTageBis
            Case Enum_Datumbereich.Aktueller_MonatVon_Bis
                cboAnzTageVon.SelectedIndex = m_iAnzahlTageVon - 1
                cboAnzTageBis.SelectedIndex = m_iAnzahlTageBis
        End Select

        ' Both calls write the labels and then the pickers, which the OK result is built from.
        GetDatumBis()
        GetDatumVon()

        cboDateRange.Splits(0).DisplayColumns(0).Width = cboDateRange.Width - 20
    End Sub

    ''' <summary>
    ''' The labels, not the pickers, supply the OK result, so every picker change is mirrored here.
    ''' </summary>
    Private Sub dpBis_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpBis.ValueChanged
        lblBisDatum.Text = dpBis.Text
    End Sub

    Private Sub dpVon_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpVon.ValueChanged
        lblVonDatum.Text = dpVon.Text
    End Sub

    Private Sub cboAnzTageVon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAnzTageVon.TextChanged
        GetDatumVon()
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the combo until its text exactly matches a list entry.
    ''' </summary>
    Private Sub cboAnzTageVon_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboAnzTageVon.Validating
        Dim bOK As Boolean = ValidateComboInput(cboAnzTageVon)
        If Not bOK Then
            MessageBox.Show(MyTxt.gettext(18), "Eingabe von Datum", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            e.Cancel = (Not bOK)
        End If
    End Sub

    Private Sub cboAnzTageVon_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAnzTageVon.Validated
        GetDatumVon()
    End Sub

    Private Sub cboAnzTageBis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAnzTageBis.TextChanged
        GetDatumBis()
    End Sub

    Private Sub cboAnzTageBis_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboAnzTageBis.Validating
        Dim bOK As Boolean = ValidateComboInput(cboAnzTageBis)
        If Not bOK Then
            MessageBox.Show(MyTxt.gettext(18), "Eingabe bis Datum", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            e.Cancel = (Not bOK)
        End If
    End Sub

    Private Sub cboAnzTageBis_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAnzTageBis.Validated
        GetDatumBis()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The first field is the mode index. For example, mode 2 with 30 entered gives
    ''' "2;30;Tage_Bis_Heute;Heute", which the setter parses back.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        m_iDatumberich = cboDateRange.SelectedIndex
        Select Case cboDateRange.SelectedIndex
            Case 0
                m_sdatenherkunft = m_iDatumberich & ";" & dpVon.Text & ";Von_Bis;" & dpBis.Text
            Case 1
                m_sdatenherkunft = m_iDatumberich & ";" & dpVon.Text & ";Datum_Bis_Heute;" & "Heute"
            Case 2
                m_sdatenherkunft = m_iDatumberich & ";" & cboAnzTageVon.Text & ";Tage_Bis_Heute;" & "Heute"
            Case 3
                m_sdatenherkunft = m_iDatumberich & ";" & 1 & ";AktuellerMonat;" & "0"
            Case 4
                ' The Bis text may be "Letzter Tag"; the setter recognises that string and turns
                ' it into the month's last day.
                m_sdatenherkunft = m_iDatumberich & ";" & cboAnzTageVon.Text & ";AktuellerMonat;" & cboAnzTageBis.Text
        End Select
        ' Built from the label texts, so whatever GetDatumVon, GetDatumBis or the pickers last
        ' wrote there is returned.
        m_sResult = "BETWEEN " & lblVonDatum.Text & " AND " & lblBisDatum.Text
        Me.Close()
    End Sub
#End Region

#Region "Private Functions"
#Region "C1 Combo Functions"
    ''' <summary>
    ''' Clears the combo, puts "Letzter Tag" first if asked, adds the list for FillTyp and selects
    ''' the first entry.
    ''' </summary>
    Private Sub fillCbo(ByRef cbo As C1.Win.C1List.C1Combo, ByVal Datum As Date, ByVal FillTyp As Enum_Filltype, ByVal inklLetzterTag As Boolean)

        With cbo
            .ClearItems()

            If inklLetzterTag Then .AddItem("Letzter Tag")

            Select Case FillTyp
                Case Enum_Filltype.Heute
                    .AddItem("Heute")
                    .SelectedIndex = 0

                Case Enum_Filltype.Jahr
                    Me.Cursor = Cursors.WaitCursor
                    ' Runs 0 through 366 inclusive, 367 entries, so each index equals its value.
                    For icnt As Integer = 0 To 366
                        .AddItem(icnt)
                    Next
                    .SelectedIndex = 0
                    Me.Cursor = Cursors.Default
                Case Enum_Filltype.Monat
                    Dim i As Integer
                    Dim anzTage As Integer = m_iLastDayAktuellerMonat
                    For i = 1 To anzTage
                        .AddItem(i)
                    Next
                    Try
                        .SelectedIndex = 0
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Looks for an entry that exactly matches the typed text; if one is found it selects that
    ''' entry and returns True, otherwise it returns False and leaves the selection alone.
    ''' </summary>
    Private Function ValidateComboInput(ByRef cbo As C1.Win.C1List.C1Combo) As Boolean
        Dim bReturn As Boolean

        Dim index As Integer = cbo.FindStringExact(cbo.Text, 0, 0)
        If index > -1 Then
            bReturn = True
            Try
                cbo.SelectedIndex = index
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            bReturn = False
        End If
        ValidateComboInput = bReturn
    End Function

    ''' <summary>
    ''' Goes to the first day of the next month and steps back one day; DateSerial rolls month 13
    ''' into January, so December gives 31 and February in a leap year gives 29.
    ''' </summary>
    Private Function getlastDayInMonth(ByVal Datum As Date) As Integer
        Dim imonat As Integer = DatePart(DateInterval.Month, Datum, FirstDayOfWeek.Monday)
        Dim dDatum As DateTime = DateSerial(DatePart(DateInterval.Year, Datum, FirstDayOfWeek.Monday), imonat + 1, 1)
        getlastDayInMonth = DatePart(DateInterval.Day, DateAdd(DateInterval.Day, -1, dDatum), FirstDayOfWeek.Monday)
    End Function

#End Region

    ''' <summary>
    ''' Hides and disables all four inputs, then shows the ones the mode needs; each call refills
    ''' the combos, so an earlier selection is lost.
    ''' </summary>
    Private Sub ShowGroupBox(ByVal Auswahltyp As Enum_Datumbereich)
        Try
            cboAnzTageVon.Visible = False
            cboAnzTageBis.Visible = False
            dpVon.Visible = False
            dpBis.Visible = False

            dpVon.Enabled = False
            dpBis.Enabled = False

            lblAuswahlBis.Visible = True
            lblAuswahlVon.Visible = True

            Select Case Auswahltyp
                Case Enum_Datumbereich.Von_Bis
                    dpVon.Visible = True
                    dpBis.Visible = True
                    dpVon.Enabled = True
                    dpBis.Enabled = True
                Case Enum_Datumbereich.Datum_Bis_Heute
                    fillCbo(cboAnzTageBis, Now, Enum_Filltype.Heute, False)
                    dpVon.Visible = True
                    dpVon.Enabled = True
                    cboAnzTageBis.Visible = True
                Case Enum_Datumbereich.Tage_Bis_Heute
                    fillCbo(cboAnzTageVon, Now, Enum_Filltype.Jahr, False)
                    fillCbo(cboAnzTageBis, Now, Enum_Filltype.Heute, False)
                    cboAnzTageVon.Visible = True
                    cboAnzTageBis.Visible = True
                Case Enum_Datumbereich.Aktueller_Monat
                    ' The combos hold only "Heute" and stay hidden; the pickers are shown but stay
                    ' disabled, so they only display the computed first and last day.
                    fillCbo(cboAnzTageVon, Now, Enum_Filltype.Heute, False)
                    fillCbo(cboAnzTageBis, Now, Enum_Filltype.Heute, False)
                    dpVon.Visible = True
                    dpBis.Visible = True
                Case Enum_Datumbereich.Aktueller_MonatVon_Bis
                    fillCbo(cboAnzTageVon, Now, Enum_Filltype.Monat, False)
                    fillCbo(cboAnzTageBis, Now, Enum_Filltype.Monat, True)
                    cboAnzTageVon.Visible = True
                    cboAnzTageBis.Visible = True
            End Select

            If cboAnzTageVon.Visible Then cboAnzTageVon.Splits(0).DisplayColumns(0).Width = cboAnzTageVon.Width - 20
            If cboAnzTageBis.Visible Then cboAnzTageBis.Splits(0).DisplayColumns(0).Width = cboAnzTageBis.Width - 20

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the start label for the current mode and copies it into dpVon; for mode 2 it
    ''' becomes today minus the number of days typed, so 30 gives the date 30 days ago.
    ''' </summary>
    Private Sub GetDatumVon()
        Try
            Select Case cboDateRange.SelectedIndex
                Case 0
                    lblVonDatum.Text = m_dDatumVon
                Case 1
                    lblVonDatum.Text = m_dDatumVon
                Case 2
                    ' And binds tighter than Or, so this rejects non-numeric non-empty text or any
                    ' text longer than four characters; it then exits without touching the label
                    ' or the picker.
                    If Not IsNumeric(cboAnzTageVon.Text) And Len(cboAnzTageVon.Text) > 0 Or Len(cboAnzTageVon.Text) > 4 Then
                        MessageBox.Show(MyTxt.gettext(18), "Eingabe von Datum", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    ElseIf cboAnzTageVon.Text <> "" Then
                        m_dDatumVon = Format(DateAdd(DateInterval.Day, -CInt(cboAnzTageVon.Text), Now), "dd.MM.yyyy")
                    Else
                        m_dDatumVon = Format(DateAdd(DateInterval.Day, 0, Now), "dd.MM.yyyy")
                    End If
                    lblVonDatum.Text = m_dDatumVon
                Case 3
                    ' Mode 3 always starts on the first of the current month.
                    lblVonDatum.Text = Format(DateSerial(DatePart(DateInterval.Year, Now), DatePart(DateInterval.Month, Now), 1), "dd.MM.yyyy")
                Case 4
                    If cboAnzTageVon.Text <> "" Then
                        ' Day n of the current month; text that is not a number throws here, and
                        ' the Catch below shows the message.
                        m_dDatumVon = Format(DateSerial(DatePart(DateInterval.Year, Now), DatePart(DateInterval.Month, Now), CType(cboAnzTageVon.Text, Integer)), "dd.MM.yyyy")
                    Else
                        m_dDatumVon = Format(DateAdd(DateInterval.Day, 0, Now), "dd.MM.yyyy")
                    End If
                    lblVonDatum.Text = m_dDatumVon
            End Select
            ' Setting the picker raises dpVon_ValueChanged, which writes the picker text back into
            ' the label.
            dpVon.Text = lblVonDatum.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the end label for the current mode and copies it into dpBis; unlike GetDatumVon it
    ''' has no exception handler.
    ''' </summary>
    Private Sub GetDatumBis()

        Select Case cboDateRange.SelectedIndex
            Case 0
                lblBisDatum.Text = m_dDatumBis
            Case 1
                lblBisDatum.Text = m_dDatumBis
            Case 2
                ' In mode 2 the end is always today.
                m_dDatumBis = Format(DateAdd(DateInterval.Day, 0, Now), "dd.MM.yyyy")
                lblBisDatum.Text = m_dDatumBis
            Case 3
                lblBisDatum.Text = Format(DateSerial(DatePart(DateInterval.Year, Now), DatePart(DateInterval.Month, Now), m_iLastDayAktuellerMonat), "dd.MM.yyyy")
            Case 4
                ' Uses the index, not the text: index 0 is "Letzter Tag" and gives the month's
                ' last day; because that entry shifts the list by one, index 15 is day 15.
                Select Case cboAnzTageBis.SelectedIndex
                    Case 0
                        lblBisDatum.Text = Format(DateSerial(DatePart(DateInterval.Year, Now), DatePart(DateInterval.Month, Now), m_iLastDayAktuellerMonat), "dd.MM.yyyy")
                    Case Else
                        lblBisDatum.Text = Format(DateSerial(DatePart(DateInterval.Year, Now), DatePart(DateInterval.Month, Now), cboAnzTageBis.SelectedIndex), "dd.MM.yyyy")
                End Select
        End Select
        dpBis.Text = lblBisDatum.Text
    End Sub
#End Region

#Region "cbo Events"
    Private Sub cboDateRange_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDateRange.Enter
    End Sub

    Private Sub cboAnzTageBis_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAnzTageBis.Enter
        cboAnzTageBis.Columns(0).Caption = ""
    End Sub

    Private Sub cboAnzTageVon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAnzTageVon.Enter
        cboAnzTageVon.Columns(0).Caption = ""
    End Sub

    ''' <summary>
    ''' A mode change rebuilds the visible inputs first, so both dates are then computed from
    ''' freshly filled combos.
    ''' </summary>
    Private Sub cboDateRange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDateRange.TextChanged
        ShowGroupBox(cboDateRange.SelectedIndex)
        GetDatumVon()
        GetDatumBis()
    End Sub
#End Region
End Class
