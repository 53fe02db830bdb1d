Imports System.Data.SqlClient

''' <summary>
''' The program's trace (table errorlog) of a period, newest first; the full message of the current
''' line shows below the list.
''' </summary>
Public Class frmLog

    Private Sub frmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtVon.Value = Today.AddDays(-7)
        dtBis.Value = Today
        Daten_Laden()
    End Sub

    Private Sub btnAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnzeigen.Click
        Daten_Laden()
    End Sub

    Private Sub Daten_Laden()
        Dim cmd As New SqlCommand("dbo.sp_log_select", conn.scoDBConnection)
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable("errorlog")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add(New SqlParameter("@von", SqlDbType.DateTime)).Value = dtVon.Value.Date
        cmd.Parameters.Add(New SqlParameter("@bis", SqlDbType.DateTime)).Value = dtBis.Value.Date
        Me.Cursor = Cursors.WaitCursor
        Try
            da.Fill(dt)
            LogList.DataSource = dt
            Meldung_Anzeigen()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cmd.Dispose()
            da.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub LogList_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles LogList.RowColChange
        Meldung_Anzeigen()
    End Sub

    Private Sub Meldung_Anzeigen()
        If LogList.DataSource Is Nothing Then Exit Sub
        Dim wert As Object = LogList.Columns("meldung").Value
        If wert Is Nothing OrElse IsDBNull(wert) Then txtMeldung.Text = "" Else txtMeldung.Text = CStr(wert)
    End Sub

End Class
