Imports System.Data.SqlClient

''' <summary>
''' The backup journal, newest first: when an emergency backup was made, by whom, into which folder.
''' </summary>
Public Class frmSicherungsjournal

    Private Sub frmSicherungsjournal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Daten_Laden()
    End Sub

    Private Sub btnAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualisieren.Click
        Daten_Laden()
    End Sub

    Private Sub Daten_Laden()
        Dim cmd As New SqlCommand("dbo.sp_sicherungsjournal_select", conn.scoDBConnection)
        Dim da As New SqlDataAdapter(cmd)
        Dim dt As New DataTable("sicherungsjournal")
        cmd.CommandType = CommandType.StoredProcedure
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
