''' <summary>
''' The program's trace (table errorlog) of a period, newest first; the full message of the current
''' line shows below the list.
''' </summary>
Public Class frmLog

    Private Sub frmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default period is the last seven days, from a week ago up to and including today.
        dtVon.Value = Today.AddDays(-7)
        dtBis.Value = Today
        Daten_Laden()
    End Sub

    Private Sub btnAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnzeigen.Click
        Daten_Laden()
    End Sub

    ''' <summary>
    ''' Shared by Load and the Anzeigen button; the wait cursor is reset in Finally even when the
    ''' query fails.
    ''' </summary>
    Private Sub Daten_Laden()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' .Date drops the time of day, so both ends of the period are passed as midnight of
            ' the chosen days.
            LogList.DataSource = Statushandling.Prozedur("dbo.sp_log_select", "@von", dtVon.Value.Date, "@bis", dtBis.Value.Date)
            ' The message box is refreshed straight after loading as well as on row changes.
            Meldung_Anzeigen()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub LogList_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles LogList.RowColChange
        Meldung_Anzeigen()
    End Sub

    Private Sub Meldung_Anzeigen()
        ' Nothing is shown until a load has succeeded; a null message clears the box.
        If LogList.DataSource Is Nothing Then Exit Sub
        Dim wert As Object = LogList.Columns("meldung").Value
        If wert Is Nothing OrElse IsDBNull(wert) Then txtMeldung.Text = "" Else txtMeldung.Text = CStr(wert)
    End Sub

End Class
