Imports System.Data.SqlClient

''' <summary>
''' How many documents of each document type of the tenant were created in a period.
''' </summary>
Public Class frmDokumentStatistik

    Private Sub frmDokumentStatistik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtVon.Value = New Date(Today.Year, 1, 1)
        dtBis.Value = Today
        Daten_Laden()
    End Sub

    Private Sub btnAnzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnzeigen.Click
        Daten_Laden()
    End Sub

    Private Sub Daten_Laden()
        Dim cmd As New SqlCommand("dbo.sp_dokumentstatistik", conn.scoDBConnection)
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable("statistik")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add(New SqlParameter("@von", SqlDbType.DateTime)).Value = dtVon.Value.Date
        cmd.Parameters.Add(New SqlParameter("@bis", SqlDbType.DateTime)).Value = dtBis.Value.Date
        cmd.Parameters.Add(New SqlParameter("@mandantnr", SqlDbType.Int)).Value = MandantNr
        Me.Cursor = Cursors.WaitCursor
        Try
            da.Fill(dt)
            StatistikList.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cmd.Dispose()
            da.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
