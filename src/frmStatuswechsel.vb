''' <summary>
''' Changes the status of document Dokumentid (to one of the other statuses of its status type) and the employee
''' responsible for it (Mitarbeiternr), who is told with the remark; currentstatus is its status number now.
''' </summary>
Public Class frmStatuswechsel

    ''' <summary>
    ''' Read through Val, so a non-numeric value counts as status 0.
    ''' </summary>
    Public currentstatus As String = ""
    Public Dokumentid As String = ""
    Public Mitarbeiternr As Integer

    Private Sub frmStatuswechsel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' With no row returned, the label and caption stay as designed.
        Dim info As DataTable = Statushandling.Prozedur("sp_status_dokumentinfo", "@dokumentid", Dokumentid, "@statusnr", CInt(Val(currentstatus)))
        If info.Rows.Count > 0 Then
            lblStatus.Text = info.Rows(0)("status").ToString
            Text = Text & ": " & info.Rows(0)("bezeichnung").ToString
        End If
        Dim stati As DataTable = Statushandling.Prozedur("sp_dokumentbearbeitung_statuswechsel", "@dokumentid", Dokumentid, "@fnkt", 1)
        ' Row 0 with nr 0 becomes the default choice and means "keep the current status".
        Dim keiner As DataRow = stati.NewRow()
        keiner("nr") = 0
        keiner("bezeichnung") = "(unverändert)"
        stati.Rows.InsertAt(keiner, 0)
        cboStatus.DataSource = stati
        cboStatus.DisplayMember = "bezeichnung"
        cboStatus.ValueMember = "nr"
        cboVerantwortlich.DataSource = Statushandling.Prozedur("SP_Dokumentbearbeitung_Mitarbeiter")
        cboVerantwortlich.DisplayMember = "name"
        cboVerantwortlich.ValueMember = "mitarbeiternr"
        ' The current responsible employee is preselected, so leaving the list alone changes
        ' nothing.
        cboVerantwortlich.SelectedValue = Mitarbeiternr
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim statusnr As Integer = CInt(cboStatus.SelectedValue)
        Dim verantwortlich As Integer = Mitarbeiternr
        If Not cboVerantwortlich.SelectedValue Is Nothing Then verantwortlich = CInt(cboVerantwortlich.SelectedValue)
        ' When neither the status nor the responsible employee changed, nothing is written and the
        ' dialog returns Cancel.
        If statusnr = 0 And verantwortlich = Mitarbeiternr Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
        Dim sh As New Statushandling
        ' The document row is reloaded and updated only when the responsible employee changed.
        If verantwortlich <> Mitarbeiternr Then
            Dim dok As New edokadb.clsDokument
            dok.cpMainConnectionProvider = conn
            dok.sDokumentid = New SqlTypes.SqlString(Dokumentid)
            dok.SelectOne()
            dok.iVerantwortlich = New SqlTypes.SqlInt32(verantwortlich)
            dok.iMutierer = New SqlTypes.SqlInt32(CInt(MitarbeiterNr))
            dok.daMutiertam = New SqlTypes.SqlDateTime(Now)
            conn.OpenConnection()
            dok.Update()
            conn.CloseConnection(True)
            dok.Dispose()
        End If
        ' A status history entry is written even when only the responsible employee changed. For
        ' example, with currentstatus "5" and "(unverändert)" selected, status 5 is recorded with
        ' the new responsible employee.
        If statusnr = 0 Then statusnr = CInt(Val(currentstatus))
        sh.insert_history_status(statusnr, Dokumentid, verantwortlich)
        ' Notification errors are swallowed; the history entry and document update are already
        ' written.
        Try
            If verantwortlich <> Mitarbeiternr Then
                sh.BemerkungVerantwortlicher = txtBemerkung.Text
                sh.Meldung_Verantwortlicher(Dokumentid, verantwortlich)
            End If
            ' The status message goes out only when the status really differs.
            If statusnr <> CInt(Val(currentstatus)) Then sh.Meldung_Status(Dokumentid, statusnr)
        Catch
        End Try
        sh.Dispose()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
