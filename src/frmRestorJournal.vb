Imports System.Data.SqlClient

''' <summary>
''' The restore journal, newest first: which problem documents were saved to the database or
''' dropped, by whom (clsPerformance.Insert_DocRestore writes it).
''' </summary>
Public Class frmRestorJournal

    Private Sub frmRestorJournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Daten_Laden()
    End Sub

    Private Sub btnAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualisieren.Click
        Daten_Laden()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Close()
    End Sub

    Private Sub Daten_Laden()
        Dim cmd As New SqlCommand("dbo.sp_dokumentrestore", conn.scoDBConnection)
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable("dokumentrestore")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add(New SqlParameter("@mitarbeiternr", SqlDbType.Int)).Value = MitarbeiterNr
        cmd.Parameters.Add(New SqlParameter("@meldung", SqlDbType.VarChar, 255)).Value = ""
        cmd.Parameters.Add(New SqlParameter("@fnkt", SqlDbType.VarChar, 255)).Value = 2
        Try
            da.Fill(dt)
            JournalList.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            cmd.Dispose()
            da.Dispose()
        End Try
    End Sub

End Class
