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
        Try
            JournalList.DataSource = Statushandling.Prozedur("dbo.sp_sicherungsjournal_select")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
