' Lets the user view and edit the periodic-delivery settings of the record whose key is NRPar00,
' reading and writing them through SQL Server stored procedures on the shared connection. On load,
' the interval combo is filled from get_periode and any existing schedule from get_peridata is
' copied into the controls; without one, default dates are set. While On_Load is True, the change
' handlers skip marking edits, and has_changes is cleared at the end of Load, so only user edits
' count. Saving runs from the toolbar or from the closing prompt, and in both cases only after
' IsInputValid passes. NRPar00 must be set before the form loads, because Load reads it.
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1List
Imports System
Imports EDOKALib.DatabaseFramework
Imports EDOKALib.BusinessObjects
Imports EDOKALib.BusinessFacade
Imports EDOKALib.Common.DataDictionary
Imports QUAVARELLib.Errorhandling
Imports System.Data.SqlClient

Public Class frmblkundenparameter

#Region "Membervariables and Properties"
    Private m_nrpar00 As Integer
    Public Property NRPar00() As Integer
        Get
            Return Me.m_nrpar00
        End Get
        Set(ByVal Value As Integer)
            Me.m_nrpar00 = Value
        End Set
    End Property

    Private tblblkunde As New DataTable
    ''' <summary>
    ''' Result of get_peridata; only its first row is read, and a row count above zero means a
    ''' schedule already exists.
    ''' </summary>
    Private tblperi As New DataTable
    ''' <summary>
    ''' Stays True until the end of the Load handler, so values set there do not count as user
    ''' edits.
    ''' </summary>
    Private On_Load As Boolean = True
    ''' <summary>
    ''' Set by the control handlers, cleared after loading and after a successful save; while True,
    ''' closing asks whether to save.
    ''' </summary>
    Private has_changes As Boolean = False
    ''' <summary>
    ''' Stays DateTime.MinValue unless the loaded row has a non-null naechstes_ereignis;
    ''' IsInputValid uses that to tell a new schedule from an existing one.
    ''' </summary>
    Private _naechsteAusfuehrung As DateTime
#End Region

#Region "Form Events"
    Private Sub blkundenparameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim result As New DataTable

        result = get_periode()
        ' With ValueMember periodenr, SelectedValue works with period numbers such as the 5 and 6
        ' used below.
        cbPeriodizitaet.DataSource = result
        cbPeriodizitaet.DisplayMember = "Periode"
        cbPeriodizitaet.ValueMember = "periodenr"

        tblperi = get_peridata()
        If tblperi.Rows.Count > 0 Then
            Me.cbhatPeriodischeAuslieferung.Checked = True
            dterstmalsam.Value = tblperi.Rows(0).Item("erstmals_am")
            dtgueltigbis.Value = tblperi.Rows(0).Item("ende")
            Try
                ' If the stored intervall cannot be applied to the combo, the period falls back to
                ' value 5.
                cbPeriodizitaet.SelectedValue = tblperi.Rows(0).Item("intervall")
            Catch
                cbPeriodizitaet.SelectedValue = 5
            End Try
            Try
                ' intervall1 is stored 1-based while SelectedIndex is 0-based, so a stored 2
                ' selects index 1; a null or non-numeric value throws and leaves the detail combo
                ' as it is.
                Dim i As Integer = CInt(tblperi.Rows(0).Item("intervall1"))
                cbPeridiozitaetDetail.SelectedIndex = i - 1
            Catch
                'don't change anything
            End Try
            Try
                dtperiodischeAuslieferung.Value = tblperi.Rows(0).Item("auftragsdatum")

                ' The next execution is only shown and remembered when the database supplies one.
                If Not tblperi.Rows(0).Item("naechstes_ereignis") Is DBNull.Value Then
                    _naechsteAusfuehrung = Convert.ToDateTime(tblperi.Rows(0).Item("naechstes_ereignis"))
                    lblNaechteAusfuehrung.Text = _naechsteAusfuehrung.ToShortDateString
                End If
            Catch
                'don't change anything
            End Try
        Else
            Me.cbhatPeriodischeAuslieferung.Checked = False
            ' Defaults for a new schedule: first delivery tomorrow and validity one year after
            ' that, e.g. opening on 10 March gives 11 March and 11 March of the next year.
            Dim datum As DateTime = DateAdd(DateInterval.Day, 1, Now)
            dterstmalsam.Value = datum
            datum = DateAdd(DateInterval.Year, 1, datum)
            dtgueltigbis.Value = datum
            cbPeriodizitaet.SelectedValue = 6 'Jahr
        End If
        ' Setting the checkbox above raises a handler that marks a change without checking
        ' On_Load, so the flag is reset here.
        has_changes = False
        On_Load = False
    End Sub


    ''' <summary>
    ''' Runs sp_edex_bl_get_bldata for the given key and returns the filled table.
    ''' </summary>
    Private Function get_bldata(ByVal nrpar00 As Integer) As DataTable
        Dim cmdLoad As New SqlCommand
        cmdLoad.CommandText = "dbo.sp_edex_bl_get_bldata"
        cmdLoad.CommandType = CommandType.StoredProcedure
        Dim dtSelect As New DataTable
        Dim da As New SqlDataAdapter(cmdLoad)
        Try
            cmdLoad.Connection = conn.scoDBConnection
            ' Int input parameter of size 4, nullable, precision 10 and scale 0, with no source
            ' column, carrying the key value.
            cmdLoad.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, nrpar00))
            da.Fill(dtSelect)
            Return dtSelect
        Catch ex As Exception
        Finally
            cmdLoad.Dispose()
            da.Dispose()
            dtSelect.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' On a database error, logs the message and stack trace, shows the message, and returns an
    ''' empty table so Load takes the default branch.
    ''' </summary>
    Private Function get_peridata() As DataTable
        Dim cmdLoad As New SqlCommand
        cmdLoad.CommandText = "dbo.sp_edex_bl_get_peridata"
        cmdLoad.CommandType = CommandType.StoredProcedure
        Dim dtSelect As New DataTable
        Dim da As New SqlDataAdapter(cmdLoad)
        Try
            cmdLoad.Connection = conn.scoDBConnection
            cmdLoad.Parameters.Add(New SqlParameter("@blkundenr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NRPar00))
            da.Fill(dtSelect)
            Return dtSelect
        Catch ex As Exception
            TraceHelper.Msg("ElneVex.frmblkundenparameter.get_peridata: ", ex.Message & " StackTrance: " & ex.StackTrace, TraceLevel.Error)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return New DataTable
        Finally
            cmdLoad.Dispose()
            da.Dispose()
            dtSelect.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Takes no parameters; its rows become the data source of the interval combo.
    ''' </summary>
    Private Function get_periode() As DataTable
        Dim cmdLoad As New SqlCommand
        cmdLoad.CommandText = "dbo.sp_edex_bl_get_periode"
        cmdLoad.CommandType = CommandType.StoredProcedure
        Dim dtSelect As New DataTable
        Dim da As New SqlDataAdapter(cmdLoad)
        Try
            cmdLoad.Connection = conn.scoDBConnection
            da.Fill(dtSelect)
            Return dtSelect
        Catch ex As Exception
        Finally
            cmdLoad.Dispose()
            da.Dispose()
            dtSelect.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Also handles changes to the first-delivery date, so the detail combo is re-evaluated when
    ''' either the interval or the date changes. For the four month-based intervals, the detail is
    ''' enabled, with index 1 preselected, only when the first date is the last day of its month:
    ''' monthly with 31 January enables it, and monthly with 15 January disables and clears it. The
    ''' match uses the displayed text, so it depends on the exact Periode strings returned by the
    ''' database.
    ''' </summary>
    Private Sub cbPeriodizitaet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPeriodizitaet.SelectedIndexChanged, dterstmalsam.ValueChanged
        If Me.On_Load Then Return
        Me.has_changes = True
        Try
            Select Case cbPeriodizitaet.Text
                Case "monatlich", "zwei-monatlich", "viertel-jährlich", "halb-jährlich"
                    If Last_Day_Of_Period(Me.dterstmalsam.Value) Then
                        Me.cbPeridiozitaetDetail.Enabled = True
                        Me.cbPeridiozitaetDetail.SelectedIndex = 1
                    Else
                        Me.cbPeridiozitaetDetail.Enabled = False
                        Me.cbPeridiozitaetDetail.SelectedIndex = -1
                        Me.cbPeridiozitaetDetail.SelectedText = ""

                    End If
                Case Else
                    Me.cbPeridiozitaetDetail.Enabled = False
                    Me.cbPeridiozitaetDetail.SelectedIndex = -1
                    Me.cbPeridiozitaetDetail.SelectedText = ""

            End Select

        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Works on dterstmalsam.Value: if adding one day moves into another month, the date is a
    ''' month's last day. For example, 28 Feb 2023 becomes 1 Mar and returns True, while 28 Feb 2024
    ''' becomes 29 Feb and returns False.
    ''' </summary>
    Private Function Last_Day_Of_Period(ByVal Datum As DateTime) As Boolean
        Dim testmonth As Integer = Month(Me.dterstmalsam.Value)
        Dim UltimoGiorno As DateTime = Me.dterstmalsam.Value
        UltimoGiorno = Me.dterstmalsam.Value.AddDays(1)

        If Month(UltimoGiorno) <> Month(Me.dterstmalsam.Value) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Enables or disables the schedule group and the order date together with the checkbox; both
    ''' directions count as a change.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbhatPeriodischeAuslieferung.CheckedChanged
        If cbhatPeriodischeAuslieferung.Checked = True Then
            Me.GroupBox3.Enabled = True
            Me.dtperiodischeAuslieferung.Enabled = True
            Me.has_changes = True
        Else
            Me.GroupBox3.Enabled = False
            Me.dtperiodischeAuslieferung.Enabled = False
            Me.has_changes = True
        End If
    End Sub
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by position: index 0 closes the form and index 1 validates and
        ' saves, so reordering the toolbar changes the behaviour.
        Select Case ToolBar1.Buttons.IndexOf(e.Button)
            Case 0 'Beenden
                Me.Close()
            Case 1 'Save
                If IsInputValid() Then
                    save_bldata()
                End If
        End Select
    End Sub

    Private Function save_bldata()
        Dim cmdLoad As New SqlCommand
        cmdLoad.CommandText = "dbo.sp_edex_bl_save_bldata"
        cmdLoad.CommandType = CommandType.StoredProcedure
        Dim dtSelect As New DataTable
        Dim da As New SqlDataAdapter(cmdLoad)
        Try
            cmdLoad.Connection = conn.scoDBConnection

            cmdLoad.Parameters.Add(New SqlParameter("@nrpar00", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, NRPar00))
            If Me.cbhatPeriodischeAuslieferung.Checked = False Then
                'hier wird eine periodische Auslieferung gelöscht
                cmdLoad.Parameters.Add(New SqlParameter("@periauftrag", SqlDbType.DateTime, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.dtperiodischeAuslieferung.Value))
                cmdLoad.Parameters.Add(New SqlParameter("@periode", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 0))
                cmdLoad.Parameters.Add(New SqlParameter("@erstmal", SqlDbType.DateTime, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dterstmalsam.Value))
                cmdLoad.Parameters.Add(New SqlParameter("@gueltig", SqlDbType.DateTime, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dtgueltigbis.Value))
                cmdLoad.Parameters.Add(New SqlParameter("@Periodizitaet", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                cmdLoad.Parameters.Add(New SqlParameter("@Periodizitaetdetail", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
            Else
                cmdLoad.Parameters.Add(New SqlParameter("@periauftrag", SqlDbType.DateTime, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, Me.dtperiodischeAuslieferung.Value))
                cmdLoad.Parameters.Add(New SqlParameter("@periode", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                cmdLoad.Parameters.Add(New SqlParameter("@erstmal", SqlDbType.DateTime, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dterstmalsam.Value))
                cmdLoad.Parameters.Add(New SqlParameter("@gueltig", SqlDbType.DateTime, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, dtgueltigbis.Value))
                cmdLoad.Parameters.Add(New SqlParameter("@Periodizitaet", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, cbPeriodizitaet.Text))

                Try
                    ' With no detail selected, SelectedIndex is -1, so Items(-1) throws and the
                    ' catch sends an empty string instead.
                    cmdLoad.Parameters.Add(New SqlParameter("@Periodizitaetdetail", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, (cbPeridiozitaetDetail.Items(cbPeridiozitaetDetail.SelectedIndex))))
                Catch
                    cmdLoad.Parameters.Add(New SqlParameter("@Periodizitaetdetail", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, ""))
                End Try

            End If

            ' The employee number is appended in both branches.
            cmdLoad.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int, 4, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, MitarbeiterNr))
            da.Fill(dtSelect)
            ' Reached only when the procedure ran without an exception; after a failure
            ' has_changes stays True, which the closing handler relies on.
            has_changes = False

            Return dtSelect
        Catch ex As Exception
            TraceHelper.Msg("ElneVex.frmblkundenparameter.save_bldata: ", ex.Message & " StackTrance: " & ex.StackTrace, TraceLevel.Error)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cmdLoad.Dispose()
            da.Dispose()
            dtSelect.Dispose()
        End Try
    End Function

    Private Sub cbblerklaerung_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbblerklaerung.CheckedChanged
        If cbblerklaerung.Checked = True Then
            dtblerklaerung.Enabled = True
        Else
            dtblerklaerung.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only prompts when there are unsaved changes. Answering No closes without saving; answering
    ''' Yes closes only if validation and saving both succeed.
    ''' </summary>
    Private Sub frmblkundenparameter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If has_changes Then
            Dim Result As DialogResult
            Result = MessageBox.Show("Die Daten wurden verändert. Möchten Sie die Änderungen speichern?", "Änderungen Speichern", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Result = System.Windows.Forms.DialogResult.Yes Then
                If IsInputValid() Then
                    save_bldata()
                    ' A failed save leaves has_changes True, so closing is cancelled and the user
                    ' keeps the form.
                    If has_changes Then e.Cancel = True
                Else
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks run only when periodic delivery is checked, so an unchecked box always passes. All
    ''' failures are gathered into one message box, and the control focused last is the one from the
    ''' last failing check.
    ''' </summary>
    Private Function IsInputValid() As Boolean
        Try
            Dim _ErrorString As String = ""
            If cbhatPeriodischeAuslieferung.Checked = True Then
                ' The future-date rule applies only to a new schedule. For example, with today as
                ' 10 March, a first date of 10 March gives a comparison of 0 and fails.
                If _naechsteAusfuehrung = DateTime.MinValue Then
                    If Not (DateTime.Compare(Me.dterstmalsam.Value.Date, DateTime.Today) > 0) Then
                        ' A line break goes before every message after the first one.
                        If _ErrorString.Length > 1 Then _ErrorString &= vbCrLf
                        _ErrorString &= "- Das 'erstmals am' muss grösser sein als das aktuelle Datum"
                        Me.dterstmalsam.Focus()
                    End If
                End If

                If IsNothing(cbPeriodizitaet.SelectedValue) Then
                    If _ErrorString.Length > 1 Then _ErrorString &= vbCrLf
                    _ErrorString &= "- Es muss eine Periodizität ausgewhält werden"
                    Me.dterstmalsam.Focus()
                End If

                ' The order date may equal the valid-until or first-delivery date but must not be
                ' later than either.
                If DateTime.Compare(dtperiodischeAuslieferung.Value, dtgueltigbis.Value) > 0 Then
                    If _ErrorString.Length > 1 Then _ErrorString &= vbCrLf
                    _ErrorString &= "- Das Auftragsdatum kann nicht grösser als das Gültigbis-Datum sein."
                    Me.dtperiodischeAuslieferung.Focus()
                End If

                If DateTime.Compare(dtperiodischeAuslieferung.Value, dterstmalsam.Value) > 0 Then
                    If _ErrorString.Length > 1 Then _ErrorString &= vbCrLf
                    _ErrorString &= "- Das Auftragsdatum kann nicht grösser als das 'Erstmals am'-Datum sein"
                    Me.dtperiodischeAuslieferung.Focus()
                End If

                ' Unlike the checks above, equal dates fail here: the first delivery must be
                ' strictly earlier than the valid-until date.
                If Not (DateTime.Compare(dterstmalsam.Value, dtgueltigbis.Value) < 0) Then
                    If _ErrorString.Length > 1 Then _ErrorString &= vbCrLf
                    _ErrorString &= "Das Datum 'Erstmals am' liegt nach dem Gültig-Bis-Datum."
                End If
            End If
            If _ErrorString.Length > 0 Then
                _ErrorString = "Folgende Fehler sind vorhanden:" & vbCrLf & _ErrorString
                MsgBox(_ErrorString, MsgBoxStyle.Critical)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ' After logging, the function ends without a Return, so it yields False by default and
            ' no save runs.
            TraceHelper.Msg("ElneVex.frmblkundenparameter.ValidateInput: ", ex.Message & " StackTrance: " & ex.StackTrace, TraceLevel.Error)
        End Try
    End Function

    ''' <summary>
    ''' Marks a change only after loading has finished.
    ''' </summary>
    Private Sub cbPeridiozitaetDetail_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPeridiozitaetDetail.SelectedIndexChanged
        If Me.On_Load Then Return
        Me.has_changes = True
    End Sub
#End Region


    Private Sub dtgueltigbis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtgueltigbis.ValueChanged
        If Me.On_Load Then Return
        Me.has_changes = True
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        ' Opens the help table of contents at the periodischeaushndigung topic.
        ElneVex.Globals.HTMLHelp.ShowHelpToc("periodischeaushndigung")

    End Sub

    Private Sub dtperiodischeAuslieferung_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtperiodischeAuslieferung.ValueChanged
        ' Unlike the other handlers, it has no On_Load check; the reset at the end of Load clears
        ' any flag set during loading.
        Me.has_changes = True
    End Sub
End Class
